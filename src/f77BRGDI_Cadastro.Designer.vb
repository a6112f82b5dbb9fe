Partial Class f77BRGDI_Cadastro
    Inherits VBLibrary.VB6Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f77BRGDI_Cadastro))
        Me.SSTab1 = New VBLibrary.VB6SSTab()
        Me.SSTab1_TabPage0 = New System.Windows.Forms.TabPage()
        Me.frEdicao = New VBLibrary.VB6Frame()
        Me.frm_028 = New VBLibrary.VB6Frame()
        Me.txtDataFormacao = New VBLibrary.VB6MaskEdBox()
        Me.frm_029 = New VBLibrary.VB6Frame()
        Me.txeDataFim = New VBLibrary.VB6MaskEdBox()
        Me.txeDataInicio = New VBLibrary.VB6MaskEdBox()
        Me.Label10 = New VBLibrary.VB6Label()
        Me.Label1 = New VBLibrary.VB6Label()
        Me.cmdPlst_000 = New VBLibrary.VB6CommandButton()
        Me.txCodLotac = New VBLibrary.VB6TextBox()
        Me.txDescricao = New VBLibrary.VB6TextBox()
        Me.txCodBrigada = New VBLibrary.VB6TextBox()
        Me.cbFilial = New VBLibrary.VB6ComboBox()
        Me.cmdPlst_001 = New VBLibrary.VB6CommandButton()
        Me.txCodTime = New VBLibrary.VB6TextBox()
        Me.lblLotacao = New VBLibrary.VB6Label()
        Me.Label3 = New VBLibrary.VB6Label()
        Me.Label2 = New VBLibrary.VB6Label()
        Me.lbLotacao = New VBLibrary.VB6Label()
        Me.lbFilial = New VBLibrary.VB6Label()
        Me.lblTime = New VBLibrary.VB6Label()
        Me.Label7 = New VBLibrary.VB6Label()
        Me.SSTab1_TabPage1 = New System.Windows.Forms.TabPage()
        Me.frm_026 = New VBLibrary.VB6Frame()
        Me.frm_013 = New VBLibrary.VB6Frame()
        Me.frm_017 = New VBLibrary.VB6Frame()
        Me.txtDescRel = New VBLibrary.VB6TextBox()
        Me.cmdPlst_007 = New VBLibrary.VB6CommandButton()
        Me.mskDataRel = New VBLibrary.VB6MaskEdBox()
        Me.optRelatorios_003 = New VBLibrary.VB6OptionButton()
        Me.optRelatorios_002 = New VBLibrary.VB6OptionButton()
        Me.optRelatorios_001 = New VBLibrary.VB6OptionButton()
        Me.optRelatorios_000 = New VBLibrary.VB6OptionButton()
        Me.frm_025 = New VBLibrary.VB6Frame()
        Me.grdBrigada = New VBLibrary.VB6MSFlexGrid()
        Me.CRTBAR1 = New CRToolBar80.CRTBAR()
        Me.Picture1 = New VBLibrary.VB6PictureBox()
        Me.Label5 = New VBLibrary.VB6Label()
        Me.Label6 = New VBLibrary.VB6Label()
        Me.PL1 = New CRPLst80.PL()
        Me.SSTab2 = New VBLibrary.VB6SSTab()
        Me.SSTab2_TabPage0 = New System.Windows.Forms.TabPage()
        Me.frmMembros = New VBLibrary.VB6Frame()
        Me.txtCodMotivo = New VBLibrary.VB6TextBox()
        Me.txtCodFuncao = New VBLibrary.VB6TextBox()
        Me.txtObsMembro = New VBLibrary.VB6TextBox()
        Me.cmdPlst_003 = New VBLibrary.VB6CommandButton()
        Me.cmdPlst_002 = New VBLibrary.VB6CommandButton()
        Me.frm_027 = New VBLibrary.VB6Frame()
        Me.mskEngaj = New VBLibrary.VB6MaskEdBox()
        Me.mskSaida = New VBLibrary.VB6MaskEdBox()
        Me.Label9 = New VBLibrary.VB6Label()
        Me.Label8 = New VBLibrary.VB6Label()
        Me.frm_001 = New VBLibrary.VB6Frame()
        Me.grdMembros = New VBLibrary.VB6MSFlexGrid()
        Me.CRMATR1 = New CRSelMat80.CRMATR()
        Me.Label16 = New VBLibrary.VB6Label()
        Me.Label15 = New VBLibrary.VB6Label()
        Me.lblDescMotivo = New VBLibrary.VB6Label()
        Me.Label13 = New VBLibrary.VB6Label()
        Me.lblDescFuncao = New VBLibrary.VB6Label()
        Me.SSTab2_TabPage1 = New System.Windows.Forms.TabPage()
        Me.frmAtividades = New VBLibrary.VB6Frame()
        Me.txtObsAtiv = New VBLibrary.VB6TextBox()
        Me.frm_002 = New VBLibrary.VB6Frame()
        Me.cmdPlst_004 = New VBLibrary.VB6CommandButton()
        Me.txtAtividade = New VBLibrary.VB6TextBox()
        Me.frm_003 = New VBLibrary.VB6Frame()
        Me.txtCusto = New VBLibrary.VB6TextBox()
        Me.cboRespAtividade = New VBLibrary.VB6ComboBox()
        Me.txtLocAtividade = New VBLibrary.VB6TextBox()
        Me.mskDtRegistroAtiv = New VBLibrary.VB6MaskEdBox()
        Me.Label11 = New VBLibrary.VB6Label()
        Me.Label23 = New VBLibrary.VB6Label()
        Me.Label21 = New VBLibrary.VB6Label()
        Me.Label20 = New VBLibrary.VB6Label()
        Me.frm_005 = New VBLibrary.VB6Frame()
        Me.optAtivconcluida_001 = New VBLibrary.VB6OptionButton()
        Me.optAtivconcluida_000 = New VBLibrary.VB6OptionButton()
        Me.frm_004 = New VBLibrary.VB6Frame()
        Me.mskDtPrivFim = New VBLibrary.VB6MaskEdBox()
        Me.mskDtPrivIni = New VBLibrary.VB6MaskEdBox()
        Me.mskHrPrevIni = New VBLibrary.VB6MaskEdBox()
        Me.mskHrPrevFim = New VBLibrary.VB6MaskEdBox()
        Me.Label19 = New VBLibrary.VB6Label()
        Me.Label18 = New VBLibrary.VB6Label()
        Me.grdAtividades = New VBLibrary.VB6MSFlexGrid()
        Me.Label22 = New VBLibrary.VB6Label()
        Me.SSTab2_TabPage2 = New System.Windows.Forms.TabPage()
        Me.frmCalendario = New VBLibrary.VB6Frame()
        Me.frm_009 = New VBLibrary.VB6Frame()
        Me.frm_010 = New VBLibrary.VB6Frame()
        Me.optRealizadaNao = New VBLibrary.VB6OptionButton()
        Me.optRealizadaSim = New VBLibrary.VB6OptionButton()
        Me.frm_011 = New VBLibrary.VB6Frame()
        Me.txtDtReuRealizada = New VBLibrary.VB6MaskEdBox()
        Me.Label17 = New VBLibrary.VB6Label()
        Me.frm_007 = New VBLibrary.VB6Frame()
        Me.txtObserv = New VBLibrary.VB6TextBox()
        Me.frm_008 = New VBLibrary.VB6Frame()
        Me.txtHrPrevReu = New VBLibrary.VB6MaskEdBox()
        Me.txtDtPrevReu = New VBLibrary.VB6MaskEdBox()
        Me.lblDtR = New VBLibrary.VB6Label()
        Me.lblHrR = New VBLibrary.VB6Label()
        Me.frm_006 = New VBLibrary.VB6Frame()
        Me.txtNro = New VBLibrary.VB6TextBox()
        Me.txtLocal = New VBLibrary.VB6TextBox()
        Me.txtDescricao = New VBLibrary.VB6TextBox()
        Me.Label24 = New VBLibrary.VB6Label()
        Me.Label25 = New VBLibrary.VB6Label()
        Me.Label26 = New VBLibrary.VB6Label()
        Me.grdCalendario = New VBLibrary.VB6MSFlexGrid()
        Me.SSTab2_TabPage3 = New System.Windows.Forms.TabPage()
        Me.frmReunioes = New VBLibrary.VB6Frame()
        Me.frm_014 = New VBLibrary.VB6Frame()
        Me.picBoxReunioes = New System.Windows.Forms.PictureBox()
        Me.Command1 = New VBLibrary.VB6CommandButton()
        Me.lstReuAnexos_000 = New VBLibrary.VB6ListBox()
        Me.cmdAtaReu = New VBLibrary.VB6CommandButton()
        Me.cmdRemovAnexoReu = New VBLibrary.VB6CommandButton()
        Me.cmdAdicAnexoReu = New VBLibrary.VB6CommandButton()
        Me.frm_012 = New VBLibrary.VB6Frame()
        Me.cmdPlst_006 = New VBLibrary.VB6CommandButton()
        Me.optTpReu_000 = New VBLibrary.VB6OptionButton()
        Me.optTpReu_001 = New VBLibrary.VB6OptionButton()
        Me.mskDtReuOrd = New VBLibrary.VB6MaskEdBox()
        Me.Label4 = New VBLibrary.VB6Label()
        Me.lblReuOrd = New VBLibrary.VB6Label()
        Me.grdReunioes = New VBLibrary.VB6MSFlexGrid()
        Me.SSTab2_TabPage4 = New System.Windows.Forms.TabPage()
        Me.frmPresencas = New VBLibrary.VB6Frame()
        Me.frmOptPrese_000 = New VBLibrary.VB6Frame()
        Me.optPresenteNao = New VBLibrary.VB6OptionButton()
        Me.optPresenteSim = New VBLibrary.VB6OptionButton()
        Me.frm_016 = New VBLibrary.VB6Frame()
        Me.txtMembroPresenca = New VBLibrary.VB6TextBox()
        Me.txtNrReuPres = New VBLibrary.VB6TextBox()
        Me.txtDescPresenca = New VBLibrary.VB6TextBox()
        Me.txtFuncPresenca = New VBLibrary.VB6TextBox()
        Me.mskDtReuPresenca = New VBLibrary.VB6MaskEdBox()
        Me.Label27 = New VBLibrary.VB6Label()
        Me.Label28 = New VBLibrary.VB6Label()
        Me.Label29 = New VBLibrary.VB6Label()
        Me.Label30 = New VBLibrary.VB6Label()
        Me.Label31 = New VBLibrary.VB6Label()
        Me.frm_015 = New VBLibrary.VB6Frame()
        Me.chkMarcaTodos = New VBLibrary.VB6CheckBox()
        Me.grdPresencaMembro = New VBLibrary.VB6MSFlexGrid()
        Me.frm_000 = New VBLibrary.VB6Frame()
        Me.OptTpReuPresenca_002 = New VBLibrary.VB6OptionButton()
        Me.OptTpReuPresenca_001 = New VBLibrary.VB6OptionButton()
        Me.OptTpReuPresenca_000 = New VBLibrary.VB6OptionButton()
        Me.grdPresencaReu = New VBLibrary.VB6MSFlexGrid()
        Me.SSTab2_TabPage5 = New System.Windows.Forms.TabPage()
        Me.frmSimulado = New VBLibrary.VB6Frame()
        Me.frm_021 = New VBLibrary.VB6Frame()
        Me.picBoxSimulado = New System.Windows.Forms.PictureBox()
        Me.lstSimuladoAnexos_000 = New VBLibrary.VB6ListBox()
        Me.cmdExportaAnexoSimu = New VBLibrary.VB6CommandButton()
        Me.cmdAdicAnexoSimu = New VBLibrary.VB6CommandButton()
        Me.cmdRemovAnexoSimu = New VBLibrary.VB6CommandButton()
        Me.cmdDescAtaSimulado = New VBLibrary.VB6CommandButton()
        Me.frm_022 = New VBLibrary.VB6Frame()
        Me.mskDtSimulado = New VBLibrary.VB6MaskEdBox()
        Me.frm_019 = New VBLibrary.VB6Frame()
        Me.chkMarcaParticipantes = New VBLibrary.VB6CheckBox()
        Me.lstSimuladoPart = New VBLibrary.VB6CheckedListBox()
        Me.frm_018 = New VBLibrary.VB6Frame()
        Me.grdSimulado = New VBLibrary.VB6MSFlexGrid()
        Me.frm_020 = New VBLibrary.VB6Frame()
        Me.txtNroSimulado = New VBLibrary.VB6TextBox()
        Me.txtDescSimulado = New VBLibrary.VB6TextBox()
        Me.cmdPlst_005 = New VBLibrary.VB6CommandButton()
        Me.SSTab2_TabPage6 = New System.Windows.Forms.TabPage()
        Me.frmCadAux = New VBLibrary.VB6Frame()
        Me.frm_024 = New VBLibrary.VB6Frame()
        Me.txtDesSumAux = New VBLibrary.VB6TextBox()
        Me.txtDescAux = New VBLibrary.VB6TextBox()
        Me.txtCodDescAux = New VBLibrary.VB6TextBox()
        Me.Label34 = New VBLibrary.VB6Label()
        Me.Label33 = New VBLibrary.VB6Label()
        Me.Label32 = New VBLibrary.VB6Label()
        Me.frm_023 = New VBLibrary.VB6Frame()
        Me.lstTpCad = New VBLibrary.VB6ListBox()
        Me.grdCadAux = New VBLibrary.VB6MSFlexGrid()
        Me.CommonDialog1_old = New VBLibrary.VB6CommonDialog()
        CType(Me.SSTab1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SSTab1.SuspendLayout()
        Me.SSTab1_TabPage0.SuspendLayout()
        Me.frEdicao.SuspendLayout()
        Me.frm_028.SuspendLayout()
        Me.frm_029.SuspendLayout()
        Me.SSTab1_TabPage1.SuspendLayout()
        Me.frm_026.SuspendLayout()
        Me.frm_013.SuspendLayout()
        Me.frm_017.SuspendLayout()
        Me.frm_025.SuspendLayout()
        CType(Me.grdBrigada, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Picture1.SuspendLayout()
        CType(Me.PL1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SSTab2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SSTab2.SuspendLayout()
        Me.SSTab2_TabPage0.SuspendLayout()
        Me.frmMembros.SuspendLayout()
        Me.frm_027.SuspendLayout()
        Me.frm_001.SuspendLayout()
        CType(Me.grdMembros, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CRMATR1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SSTab2_TabPage1.SuspendLayout()
        Me.frmAtividades.SuspendLayout()
        Me.frm_002.SuspendLayout()
        Me.frm_003.SuspendLayout()
        Me.frm_005.SuspendLayout()
        Me.frm_004.SuspendLayout()
        CType(Me.grdAtividades, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SSTab2_TabPage2.SuspendLayout()
        Me.frmCalendario.SuspendLayout()
        Me.frm_009.SuspendLayout()
        Me.frm_010.SuspendLayout()
        Me.frm_011.SuspendLayout()
        Me.frm_007.SuspendLayout()
        Me.frm_008.SuspendLayout()
        Me.frm_006.SuspendLayout()
        CType(Me.grdCalendario, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SSTab2_TabPage3.SuspendLayout()
        Me.frmReunioes.SuspendLayout()
        Me.frm_014.SuspendLayout()
        CType(Me.picBoxReunioes, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.frm_012.SuspendLayout()
        CType(Me.grdReunioes, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SSTab2_TabPage4.SuspendLayout()
        Me.frmPresencas.SuspendLayout()
        Me.frmOptPrese_000.SuspendLayout()
        Me.frm_016.SuspendLayout()
        Me.frm_015.SuspendLayout()
        CType(Me.grdPresencaMembro, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.frm_000.SuspendLayout()
        CType(Me.grdPresencaReu, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SSTab2_TabPage5.SuspendLayout()
        Me.frmSimulado.SuspendLayout()
        Me.frm_021.SuspendLayout()
        CType(Me.picBoxSimulado, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.frm_022.SuspendLayout()
        Me.frm_019.SuspendLayout()
        Me.frm_018.SuspendLayout()
        CType(Me.grdSimulado, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.frm_020.SuspendLayout()
        Me.SSTab2_TabPage6.SuspendLayout()
        Me.frmCadAux.SuspendLayout()
        Me.frm_024.SuspendLayout()
        Me.frm_023.SuspendLayout()
        CType(Me.grdCadAux, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'SSTab1
        '
        Me.SSTab1.Controls.Add(Me.SSTab1_TabPage0)
        Me.SSTab1.Controls.Add(Me.SSTab1_TabPage1)
        Me.SSTab1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1.ItemSize = New System.Drawing.Size(62, 20)
        Me.SSTab1.Location = New System.Drawing.Point(384, 95)
        Me.SSTab1.Multiline = True
        Me.SSTab1.Name = "SSTab1"
        Me.SSTab1.SelectedIndex = 0
        Me.SSTab1.ShowToolTips = True
        Me.SSTab1.Size = New System.Drawing.Size(585, 217)
        Me.SSTab1.SizeMode = System.Windows.Forms.TabSizeMode.FillToRight
        Me.SSTab1.Tab = 1
        Me.SSTab1.TabCaptionAlignment = System.Drawing.StringAlignment.Center
        Me.SSTab1.TabIndex = 4
        Me.SSTab1.TabMaxWidth = 0.0!
        '
        'SSTab1_TabPage0
        '
        Me.SSTab1_TabPage0.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage0.Controls.Add(Me.frEdicao)
        Me.SSTab1_TabPage0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage0.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage0.Name = "SSTab1_TabPage0"
        Me.SSTab1_TabPage0.Size = New System.Drawing.Size(577, 189)
        Me.SSTab1_TabPage0.TabIndex = 0
        Me.SSTab1_TabPage0.Text = "Gestão"
        '
        'frEdicao
        '
        Me.frEdicao.BackColor = System.Drawing.SystemColors.Control
        Me.frEdicao.Controls.Add(Me.frm_028)
        Me.frEdicao.Controls.Add(Me.frm_029)
        Me.frEdicao.Controls.Add(Me.cmdPlst_000)
        Me.frEdicao.Controls.Add(Me.txCodLotac)
        Me.frEdicao.Controls.Add(Me.txDescricao)
        Me.frEdicao.Controls.Add(Me.txCodBrigada)
        Me.frEdicao.Controls.Add(Me.cbFilial)
        Me.frEdicao.Controls.Add(Me.cmdPlst_001)
        Me.frEdicao.Controls.Add(Me.txCodTime)
        Me.frEdicao.Controls.Add(Me.lblLotacao)
        Me.frEdicao.Controls.Add(Me.Label3)
        Me.frEdicao.Controls.Add(Me.Label2)
        Me.frEdicao.Controls.Add(Me.lbLotacao)
        Me.frEdicao.Controls.Add(Me.lbFilial)
        Me.frEdicao.Controls.Add(Me.lblTime)
        Me.frEdicao.Controls.Add(Me.Label7)
        Me.frEdicao.Enabled = False
        Me.frEdicao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frEdicao.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frEdicao.Location = New System.Drawing.Point(12, 4)
        Me.frEdicao.Name = "frEdicao"
        Me.frEdicao.Size = New System.Drawing.Size(559, 179)
        Me.frEdicao.TabIndex = 5
        Me.frEdicao.TabStop = False
        '
        'frm_028
        '
        Me.frm_028.BackColor = System.Drawing.SystemColors.Control
        Me.frm_028.Controls.Add(Me.txtDataFormacao)
        Me.frm_028.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frm_028.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frm_028.Location = New System.Drawing.Point(448, 118)
        Me.frm_028.Name = "frm_028"
        Me.frm_028.Size = New System.Drawing.Size(98, 53)
        Me.frm_028.TabIndex = 18
        Me.frm_028.TabStop = False
        Me.frm_028.Text = "Formação"
        '
        'txtDataFormacao
        '
        Me.txtDataFormacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDataFormacao.HidePromptOnLeave = True
        Me.txtDataFormacao.Location = New System.Drawing.Point(11, 20)
        Me.txtDataFormacao.Mask = "##/##/####"
        Me.txtDataFormacao.Name = "txtDataFormacao"
        Me.txtDataFormacao.ResetOnPrompt = False
        Me.txtDataFormacao.ResetOnSpace = False
        Me.txtDataFormacao.Size = New System.Drawing.Size(77, 20)
        Me.txtDataFormacao.TabIndex = 19
        Me.txtDataFormacao.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'frm_029
        '
        Me.frm_029.BackColor = System.Drawing.SystemColors.Control
        Me.frm_029.Controls.Add(Me.txeDataFim)
        Me.frm_029.Controls.Add(Me.txeDataInicio)
        Me.frm_029.Controls.Add(Me.Label10)
        Me.frm_029.Controls.Add(Me.Label1)
        Me.frm_029.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frm_029.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frm_029.Location = New System.Drawing.Point(448, 15)
        Me.frm_029.Name = "frm_029"
        Me.frm_029.Size = New System.Drawing.Size(98, 97)
        Me.frm_029.TabIndex = 13
        Me.frm_029.TabStop = False
        Me.frm_029.Text = "Vigência"
        '
        'txeDataFim
        '
        Me.txeDataFim.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txeDataFim.HidePromptOnLeave = True
        Me.txeDataFim.Location = New System.Drawing.Point(11, 72)
        Me.txeDataFim.Mask = "##/##/####"
        Me.txeDataFim.Name = "txeDataFim"
        Me.txeDataFim.ResetOnPrompt = False
        Me.txeDataFim.ResetOnSpace = False
        Me.txeDataFim.Size = New System.Drawing.Size(77, 20)
        Me.txeDataFim.TabIndex = 14
        Me.txeDataFim.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'txeDataInicio
        '
        Me.txeDataInicio.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txeDataInicio.HidePromptOnLeave = True
        Me.txeDataInicio.Location = New System.Drawing.Point(11, 33)
        Me.txeDataInicio.Mask = "##/##/####"
        Me.txeDataInicio.Name = "txeDataInicio"
        Me.txeDataInicio.ResetOnPrompt = False
        Me.txeDataInicio.ResetOnSpace = False
        Me.txeDataInicio.Size = New System.Drawing.Size(77, 20)
        Me.txeDataInicio.TabIndex = 15
        Me.txeDataInicio.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(7, 17)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(32, 13)
        Me.Label10.TabIndex = 17
        Me.Label10.Text = "Inicio"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(8, 56)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(23, 13)
        Me.Label1.TabIndex = 16
        Me.Label1.Text = "Fim"
        '
        'cmdPlst_000
        '
        Me.cmdPlst_000.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPlst_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPlst_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPlst_000.Location = New System.Drawing.Point(117, 108)
        Me.cmdPlst_000.Name = "cmdPlst_000"
        Me.cmdPlst_000.Picture = CType(resources.GetObject("cmdPlst_000.Picture"), System.Drawing.Image)
        Me.cmdPlst_000.Size = New System.Drawing.Size(24, 23)
        Me.cmdPlst_000.TabIndex = 12
        Me.cmdPlst_000.Text = "..."
        Me.cmdPlst_000.UseVisualStyleBackColor = False
        '
        'txCodLotac
        '
        Me.txCodLotac.Enabled = False
        Me.txCodLotac.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txCodLotac.Location = New System.Drawing.Point(15, 109)
        Me.txCodLotac.Name = "txCodLotac"
        Me.txCodLotac.Size = New System.Drawing.Size(99, 20)
        Me.txCodLotac.TabIndex = 11
        Me.txCodLotac.TabStop = False
        '
        'txDescricao
        '
        Me.txDescricao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txDescricao.Location = New System.Drawing.Point(104, 29)
        Me.txDescricao.MaxLength = 60
        Me.txDescricao.Name = "txDescricao"
        Me.txDescricao.Size = New System.Drawing.Size(333, 20)
        Me.txDescricao.TabIndex = 10
        '
        'txCodBrigada
        '
        Me.txCodBrigada.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txCodBrigada.Location = New System.Drawing.Point(15, 30)
        Me.txCodBrigada.MaxLength = 8
        Me.txCodBrigada.Name = "txCodBrigada"
        Me.txCodBrigada.Size = New System.Drawing.Size(80, 20)
        Me.txCodBrigada.TabIndex = 9
        '
        'cbFilial
        '
        Me.cbFilial.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbFilial.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbFilial.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbFilial.Location = New System.Drawing.Point(15, 70)
        Me.cbFilial.Name = "cbFilial"
        Me.cbFilial.Size = New System.Drawing.Size(422, 21)
        Me.cbFilial.Style = VBLibrary.VBRUN.ComboBoxConstants.vbComboDropdownList
        Me.cbFilial.TabIndex = 8
        '
        'cmdPlst_001
        '
        Me.cmdPlst_001.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPlst_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPlst_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPlst_001.Location = New System.Drawing.Point(117, 149)
        Me.cmdPlst_001.Name = "cmdPlst_001"
        Me.cmdPlst_001.Picture = CType(resources.GetObject("cmdPlst_001.Picture"), System.Drawing.Image)
        Me.cmdPlst_001.Size = New System.Drawing.Size(25, 23)
        Me.cmdPlst_001.TabIndex = 7
        Me.cmdPlst_001.Text = "..."
        Me.cmdPlst_001.UseVisualStyleBackColor = False
        '
        'txCodTime
        '
        Me.txCodTime.Enabled = False
        Me.txCodTime.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txCodTime.Location = New System.Drawing.Point(15, 150)
        Me.txCodTime.Name = "txCodTime"
        Me.txCodTime.Size = New System.Drawing.Size(99, 20)
        Me.txCodTime.TabIndex = 6
        Me.txCodTime.TabStop = False
        '
        'lblLotacao
        '
        Me.lblLotacao.BackColor = System.Drawing.SystemColors.Control
        Me.lblLotacao.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbFixedSingle
        Me.lblLotacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLotacao.ForeColor = System.Drawing.Color.Blue
        Me.lblLotacao.Location = New System.Drawing.Point(145, 109)
        Me.lblLotacao.Name = "lblLotacao"
        Me.lblLotacao.Size = New System.Drawing.Size(291, 21)
        Me.lblLotacao.TabIndex = 26
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(100, 14)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(55, 13)
        Me.Label3.TabIndex = 25
        Me.Label3.Text = "Descrição"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(12, 14)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(40, 13)
        Me.Label2.TabIndex = 24
        Me.Label2.Text = "Código"
        '
        'lbLotacao
        '
        Me.lbLotacao.Appearance = VBLibrary.VB6AppearanceConstants.vbFlat
        Me.lbLotacao.AutoSize = True
        Me.lbLotacao.BackColor = System.Drawing.SystemColors.Window
        Me.lbLotacao.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.lbLotacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbLotacao.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lbLotacao.Location = New System.Drawing.Point(13, 93)
        Me.lbLotacao.Name = "lbLotacao"
        Me.lbLotacao.Size = New System.Drawing.Size(46, 13)
        Me.lbLotacao.TabIndex = 23
        Me.lbLotacao.Text = "Lotação"
        '
        'lbFilial
        '
        Me.lbFilial.Appearance = VBLibrary.VB6AppearanceConstants.vbFlat
        Me.lbFilial.AutoSize = True
        Me.lbFilial.BackColor = System.Drawing.SystemColors.Window
        Me.lbFilial.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.lbFilial.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbFilial.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lbFilial.Location = New System.Drawing.Point(11, 55)
        Me.lbFilial.Name = "lbFilial"
        Me.lbFilial.Size = New System.Drawing.Size(57, 13)
        Me.lbFilial.TabIndex = 22
        Me.lbFilial.Text = "Filial CNPJ"
        '
        'lblTime
        '
        Me.lblTime.BackColor = System.Drawing.SystemColors.Control
        Me.lblTime.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbFixedSingle
        Me.lblTime.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTime.ForeColor = System.Drawing.Color.Blue
        Me.lblTime.Location = New System.Drawing.Point(146, 150)
        Me.lblTime.Name = "lblTime"
        Me.lblTime.Size = New System.Drawing.Size(291, 21)
        Me.lblTime.TabIndex = 21
        '
        'Label7
        '
        Me.Label7.Appearance = VBLibrary.VB6AppearanceConstants.vbFlat
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.SystemColors.Window
        Me.Label7.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label7.Location = New System.Drawing.Point(12, 134)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(30, 13)
        Me.Label7.TabIndex = 20
        Me.Label7.Text = "Time"
        '
        'SSTab1_TabPage1
        '
        Me.SSTab1_TabPage1.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage1.Controls.Add(Me.frm_026)
        Me.SSTab1_TabPage1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage1.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage1.Name = "SSTab1_TabPage1"
        Me.SSTab1_TabPage1.Size = New System.Drawing.Size(577, 189)
        Me.SSTab1_TabPage1.TabIndex = 1
        Me.SSTab1_TabPage1.Text = "Relatórios"
        '
        'frm_026
        '
        Me.frm_026.BackColor = System.Drawing.SystemColors.Control
        Me.frm_026.Controls.Add(Me.frm_013)
        Me.frm_026.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frm_026.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frm_026.Location = New System.Drawing.Point(12, 4)
        Me.frm_026.Name = "frm_026"
        Me.frm_026.Size = New System.Drawing.Size(559, 179)
        Me.frm_026.TabIndex = 37
        Me.frm_026.TabStop = False
        '
        'frm_013
        '
        Me.frm_013.BackColor = System.Drawing.SystemColors.Control
        Me.frm_013.Controls.Add(Me.frm_017)
        Me.frm_013.Controls.Add(Me.optRelatorios_003)
        Me.frm_013.Controls.Add(Me.optRelatorios_002)
        Me.frm_013.Controls.Add(Me.optRelatorios_001)
        Me.frm_013.Controls.Add(Me.optRelatorios_000)
        Me.frm_013.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frm_013.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frm_013.Location = New System.Drawing.Point(12, 16)
        Me.frm_013.Name = "frm_013"
        Me.frm_013.Size = New System.Drawing.Size(540, 150)
        Me.frm_013.TabIndex = 168
        Me.frm_013.TabStop = False
        Me.frm_013.Text = "Tipo de Relatório"
        '
        'frm_017
        '
        Me.frm_017.BackColor = System.Drawing.SystemColors.Control
        Me.frm_017.Controls.Add(Me.txtDescRel)
        Me.frm_017.Controls.Add(Me.cmdPlst_007)
        Me.frm_017.Controls.Add(Me.mskDataRel)
        Me.frm_017.Enabled = False
        Me.frm_017.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frm_017.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frm_017.Location = New System.Drawing.Point(12, 84)
        Me.frm_017.Name = "frm_017"
        Me.frm_017.Size = New System.Drawing.Size(509, 53)
        Me.frm_017.TabIndex = 173
        Me.frm_017.TabStop = False
        Me.frm_017.Text = "Filtro"
        '
        'txtDescRel
        '
        Me.txtDescRel.Enabled = False
        Me.txtDescRel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDescRel.Location = New System.Drawing.Point(97, 20)
        Me.txtDescRel.MaxLength = 60
        Me.txtDescRel.Name = "txtDescRel"
        Me.txtDescRel.Size = New System.Drawing.Size(373, 20)
        Me.txtDescRel.TabIndex = 175
        '
        'cmdPlst_007
        '
        Me.cmdPlst_007.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPlst_007.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPlst_007.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPlst_007.Location = New System.Drawing.Point(475, 19)
        Me.cmdPlst_007.Name = "cmdPlst_007"
        Me.cmdPlst_007.Picture = CType(resources.GetObject("cmdPlst_007.Picture"), System.Drawing.Image)
        Me.cmdPlst_007.Size = New System.Drawing.Size(24, 22)
        Me.cmdPlst_007.TabIndex = 174
        Me.cmdPlst_007.Text = "..."
        Me.cmdPlst_007.UseVisualStyleBackColor = False
        '
        'mskDataRel
        '
        Me.mskDataRel.Enabled = False
        Me.mskDataRel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskDataRel.HidePromptOnLeave = True
        Me.mskDataRel.Location = New System.Drawing.Point(12, 20)
        Me.mskDataRel.Mask = "##/##/####"
        Me.mskDataRel.Name = "mskDataRel"
        Me.mskDataRel.ResetOnPrompt = False
        Me.mskDataRel.ResetOnSpace = False
        Me.mskDataRel.Size = New System.Drawing.Size(77, 20)
        Me.mskDataRel.TabIndex = 176
        Me.mskDataRel.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'optRelatorios_003
        '
        Me.optRelatorios_003.BackColor = System.Drawing.SystemColors.Control
        Me.optRelatorios_003.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optRelatorios_003.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optRelatorios_003.Location = New System.Drawing.Point(12, 44)
        Me.optRelatorios_003.Name = "optRelatorios_003"
        Me.optRelatorios_003.Size = New System.Drawing.Size(208, 25)
        Me.optRelatorios_003.TabIndex = 172
        Me.optRelatorios_003.TabStop = True
        Me.optRelatorios_003.Text = "Exercício simulado de emergência"
        Me.optRelatorios_003.UseVisualStyleBackColor = False
        '
        'optRelatorios_002
        '
        Me.optRelatorios_002.BackColor = System.Drawing.SystemColors.Control
        Me.optRelatorios_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optRelatorios_002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optRelatorios_002.Location = New System.Drawing.Point(427, 20)
        Me.optRelatorios_002.Name = "optRelatorios_002"
        Me.optRelatorios_002.Size = New System.Drawing.Size(109, 25)
        Me.optRelatorios_002.TabIndex = 171
        Me.optRelatorios_002.TabStop = True
        Me.optRelatorios_002.Text = "Ata de Reunião"
        Me.optRelatorios_002.UseVisualStyleBackColor = False
        '
        'optRelatorios_001
        '
        Me.optRelatorios_001.BackColor = System.Drawing.SystemColors.Control
        Me.optRelatorios_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optRelatorios_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optRelatorios_001.Location = New System.Drawing.Point(218, 20)
        Me.optRelatorios_001.Name = "optRelatorios_001"
        Me.optRelatorios_001.Size = New System.Drawing.Size(206, 25)
        Me.optRelatorios_001.TabIndex = 170
        Me.optRelatorios_001.TabStop = True
        Me.optRelatorios_001.Text = "Controle de frequência nas reuniões"
        Me.optRelatorios_001.UseVisualStyleBackColor = False
        '
        'optRelatorios_000
        '
        Me.optRelatorios_000.BackColor = System.Drawing.SystemColors.Control
        Me.optRelatorios_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optRelatorios_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optRelatorios_000.Location = New System.Drawing.Point(12, 20)
        Me.optRelatorios_000.Name = "optRelatorios_000"
        Me.optRelatorios_000.Size = New System.Drawing.Size(201, 25)
        Me.optRelatorios_000.TabIndex = 169
        Me.optRelatorios_000.TabStop = True
        Me.optRelatorios_000.Text = "Convocação para reunião ordinária"
        Me.optRelatorios_000.UseVisualStyleBackColor = False
        '
        'frm_025
        '
        Me.frm_025.BackColor = System.Drawing.SystemColors.Control
        Me.frm_025.Controls.Add(Me.grdBrigada)
        Me.frm_025.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frm_025.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frm_025.Location = New System.Drawing.Point(8, 90)
        Me.frm_025.Name = "frm_025"
        Me.frm_025.Size = New System.Drawing.Size(367, 221)
        Me.frm_025.TabIndex = 28
        Me.frm_025.TabStop = False
        Me.frm_025.Text = "Brigada de Incêndio"
        '
        'grdBrigada
        '
        Me.grdBrigada.AllowBigSelection = False
        Me.grdBrigada.AllowUserResizing = VBLibrary.MSFlexGridLib.AllowUserResizeSettings.flexResizeColumns
        Me.grdBrigada.Appearance = VBLibrary.MSFlexGridLib.AppearanceSettings.flexFlat
        Me.grdBrigada.BackColorBkg = System.Drawing.Color.Empty
        Me.grdBrigada.BackColorFixed = System.Drawing.Color.Empty
        Me.grdBrigada.BackColorSel = System.Drawing.Color.Empty
        Me.grdBrigada.BorderStyle = VBLibrary.MSFlexGridLib.BorderStyleSettings.flexBorderNone
        Me.grdBrigada.FixedCols = 0
        Me.grdBrigada.FocusRect = VBLibrary.MSFlexGridLib.FocusRectSettings.flexFocusNone
        Me.grdBrigada.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grdBrigada.ForeColorFixed = System.Drawing.Color.Empty
        Me.grdBrigada.ForeColorSel = System.Drawing.Color.Empty
        Me.grdBrigada.FormatString = Nothing
        Me.grdBrigada.GridColor = System.Drawing.Color.Empty
        Me.grdBrigada.GridColorFixed = System.Drawing.Color.Empty
        Me.grdBrigada.GridLines = VBLibrary.MSFlexGridLib.GridLineSettings.flexGridNone
        Me.grdBrigada.GridLinesFixed = VBLibrary.MSFlexGridLib.GridLineSettings.flexGridNone
        Me.grdBrigada.GridLineWidth = CType(0, Short)
        Me.grdBrigada.HighLight = VBLibrary.MSFlexGridLib.HighLightSettings.flexHighlightNever
        Me.grdBrigada.Location = New System.Drawing.Point(11, 24)
        Me.grdBrigada.Name = "grdBrigada"
        Me.grdBrigada.Redraw = False
        Me.grdBrigada.SelectionMode = VBLibrary.MSFlexGridLib.SelectionModeSettings.flexSelectionByRow
        Me.grdBrigada.Size = New System.Drawing.Size(345, 183)
        Me.grdBrigada.TabIndex = 29
        '
        'CRTBAR1
        '
        Me.CRTBAR1.Align = VBLibrary.VBRUN.AlignConstants.vbAlignTop
        Me.CRTBAR1.BackColor = System.Drawing.SystemColors.Control
        Me.CRTBAR1.Dock = System.Windows.Forms.DockStyle.Top
        Me.CRTBAR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CRTBAR1.Location = New System.Drawing.Point(0, 49)
        Me.CRTBAR1.Name = "CRTBAR1"
        Me.CRTBAR1.Size = New System.Drawing.Size(978, 39)
        Me.CRTBAR1.TabIndex = 1
        '
        'Picture1
        '
        Me.Picture1.BackColor = System.Drawing.SystemColors.Window
        Me.Picture1.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbFixedSingle
        Me.Picture1.Controls.Add(Me.Label5)
        Me.Picture1.Controls.Add(Me.Label6)
        Me.Picture1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Picture1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Picture1.Location = New System.Drawing.Point(0, 0)
        Me.Picture1.Name = "Picture1"
        Me.Picture1.Size = New System.Drawing.Size(978, 49)
        Me.Picture1.TabIndex = 0
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(8, 4)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(193, 13)
        Me.Label5.TabIndex = 2
        Me.Label5.Text = "Cadastro da Brigada de Incêndio"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(32, 24)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(235, 13)
        Me.Label6.TabIndex = 3
        Me.Label6.Text = "Gestão das Informações da Brigada de Incêndio"
        '
        'PL1
        '
        Me.PL1.BackColor = System.Drawing.SystemColors.Control
        Me.PL1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PL1.InvisibleAtRuntime = True
        Me.PL1.KeyPreview = True
        Me.PL1.Location = New System.Drawing.Point(364, 84)
        Me.PL1.Name = "PL1"
        Me.PL1.Size = New System.Drawing.Size(22, 22)
        Me.PL1.TabIndex = 29
        '
        'SSTab2
        '
        Me.SSTab2.Controls.Add(Me.SSTab2_TabPage0)
        Me.SSTab2.Controls.Add(Me.SSTab2_TabPage1)
        Me.SSTab2.Controls.Add(Me.SSTab2_TabPage2)
        Me.SSTab2.Controls.Add(Me.SSTab2_TabPage3)
        Me.SSTab2.Controls.Add(Me.SSTab2_TabPage4)
        Me.SSTab2.Controls.Add(Me.SSTab2_TabPage5)
        Me.SSTab2.Controls.Add(Me.SSTab2_TabPage6)
        Me.SSTab2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab2.ItemSize = New System.Drawing.Size(62, 20)
        Me.SSTab2.Location = New System.Drawing.Point(8, 320)
        Me.SSTab2.Multiline = True
        Me.SSTab2.Name = "SSTab2"
        Me.SSTab2.SelectedIndex = 0
        Me.SSTab2.ShowToolTips = True
        Me.SSTab2.Size = New System.Drawing.Size(961, 285)
        Me.SSTab2.SizeMode = System.Windows.Forms.TabSizeMode.FillToRight
        Me.SSTab2.Tab = 1
        Me.SSTab2.TabCaptionAlignment = System.Drawing.StringAlignment.Center
        Me.SSTab2.TabIndex = 27
        Me.SSTab2.TabMaxWidth = 0.0!
        '
        'SSTab2_TabPage0
        '
        Me.SSTab2_TabPage0.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab2_TabPage0.Controls.Add(Me.frmMembros)
        Me.SSTab2_TabPage0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab2_TabPage0.Location = New System.Drawing.Point(4, 24)
        Me.SSTab2_TabPage0.Name = "SSTab2_TabPage0"
        Me.SSTab2_TabPage0.Size = New System.Drawing.Size(953, 257)
        Me.SSTab2_TabPage0.TabIndex = 0
        Me.SSTab2_TabPage0.Text = "Membros"
        '
        'frmMembros
        '
        Me.frmMembros.BackColor = System.Drawing.SystemColors.Control
        Me.frmMembros.Controls.Add(Me.txtCodMotivo)
        Me.frmMembros.Controls.Add(Me.txtCodFuncao)
        Me.frmMembros.Controls.Add(Me.txtObsMembro)
        Me.frmMembros.Controls.Add(Me.cmdPlst_003)
        Me.frmMembros.Controls.Add(Me.cmdPlst_002)
        Me.frmMembros.Controls.Add(Me.frm_027)
        Me.frmMembros.Controls.Add(Me.frm_001)
        Me.frmMembros.Controls.Add(Me.CRMATR1)
        Me.frmMembros.Controls.Add(Me.Label16)
        Me.frmMembros.Controls.Add(Me.Label15)
        Me.frmMembros.Controls.Add(Me.lblDescMotivo)
        Me.frmMembros.Controls.Add(Me.Label13)
        Me.frmMembros.Controls.Add(Me.lblDescFuncao)
        Me.frmMembros.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frmMembros.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frmMembros.Location = New System.Drawing.Point(12, 4)
        Me.frmMembros.Name = "frmMembros"
        Me.frmMembros.Size = New System.Drawing.Size(937, 249)
        Me.frmMembros.TabIndex = 30
        Me.frmMembros.TabStop = False
        '
        'txtCodMotivo
        '
        Me.txtCodMotivo.Enabled = False
        Me.txtCodMotivo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCodMotivo.Location = New System.Drawing.Point(452, 139)
        Me.txtCodMotivo.Name = "txtCodMotivo"
        Me.txtCodMotivo.Size = New System.Drawing.Size(99, 20)
        Me.txtCodMotivo.TabIndex = 51
        Me.txtCodMotivo.TabStop = False
        '
        'txtCodFuncao
        '
        Me.txtCodFuncao.Enabled = False
        Me.txtCodFuncao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCodFuncao.Location = New System.Drawing.Point(452, 100)
        Me.txtCodFuncao.Name = "txtCodFuncao"
        Me.txtCodFuncao.Size = New System.Drawing.Size(99, 20)
        Me.txtCodFuncao.TabIndex = 47
        Me.txtCodFuncao.TabStop = False
        '
        'txtObsMembro
        '
        Me.txtObsMembro.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtObsMembro.Location = New System.Drawing.Point(452, 178)
        Me.txtObsMembro.MaxLength = 1000
        Me.txtObsMembro.Multiline = True
        Me.txtObsMembro.Name = "txtObsMembro"
        Me.txtObsMembro.ScrollBars = VBLibrary.VBRUN.ScrollBarConstants.vbVertical
        Me.txtObsMembro.Size = New System.Drawing.Size(362, 62)
        Me.txtObsMembro.TabIndex = 77
        '
        'cmdPlst_003
        '
        Me.cmdPlst_003.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPlst_003.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPlst_003.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPlst_003.Location = New System.Drawing.Point(554, 138)
        Me.cmdPlst_003.Name = "cmdPlst_003"
        Me.cmdPlst_003.Picture = CType(resources.GetObject("cmdPlst_003.Picture"), System.Drawing.Image)
        Me.cmdPlst_003.Size = New System.Drawing.Size(24, 22)
        Me.cmdPlst_003.TabIndex = 50
        Me.cmdPlst_003.Text = "..."
        Me.cmdPlst_003.UseVisualStyleBackColor = False
        '
        'cmdPlst_002
        '
        Me.cmdPlst_002.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPlst_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPlst_002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPlst_002.Location = New System.Drawing.Point(554, 99)
        Me.cmdPlst_002.Name = "cmdPlst_002"
        Me.cmdPlst_002.Picture = CType(resources.GetObject("cmdPlst_002.Picture"), System.Drawing.Image)
        Me.cmdPlst_002.Size = New System.Drawing.Size(24, 22)
        Me.cmdPlst_002.TabIndex = 46
        Me.cmdPlst_002.Text = "..."
        Me.cmdPlst_002.UseVisualStyleBackColor = False
        '
        'frm_027
        '
        Me.frm_027.BackColor = System.Drawing.SystemColors.Control
        Me.frm_027.Controls.Add(Me.mskEngaj)
        Me.frm_027.Controls.Add(Me.mskSaida)
        Me.frm_027.Controls.Add(Me.Label9)
        Me.frm_027.Controls.Add(Me.Label8)
        Me.frm_027.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frm_027.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frm_027.Location = New System.Drawing.Point(824, 124)
        Me.frm_027.Name = "frm_027"
        Me.frm_027.Size = New System.Drawing.Size(102, 116)
        Me.frm_027.TabIndex = 41
        Me.frm_027.TabStop = False
        '
        'mskEngaj
        '
        Me.mskEngaj.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskEngaj.HidePromptOnLeave = True
        Me.mskEngaj.Location = New System.Drawing.Point(11, 32)
        Me.mskEngaj.Mask = "##/##/####"
        Me.mskEngaj.Name = "mskEngaj"
        Me.mskEngaj.ResetOnPrompt = False
        Me.mskEngaj.ResetOnSpace = False
        Me.mskEngaj.Size = New System.Drawing.Size(77, 20)
        Me.mskEngaj.TabIndex = 42
        Me.mskEngaj.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'mskSaida
        '
        Me.mskSaida.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskSaida.HidePromptOnLeave = True
        Me.mskSaida.Location = New System.Drawing.Point(12, 79)
        Me.mskSaida.Mask = "##/##/####"
        Me.mskSaida.Name = "mskSaida"
        Me.mskSaida.ResetOnPrompt = False
        Me.mskSaida.ResetOnSpace = False
        Me.mskSaida.Size = New System.Drawing.Size(77, 20)
        Me.mskSaida.TabIndex = 44
        Me.mskSaida.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'Label9
        '
        Me.Label9.Appearance = VBLibrary.VB6AppearanceConstants.vbFlat
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.SystemColors.Window
        Me.Label9.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label9.Location = New System.Drawing.Point(9, 63)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(36, 13)
        Me.Label9.TabIndex = 45
        Me.Label9.Text = "Saída"
        '
        'Label8
        '
        Me.Label8.Appearance = VBLibrary.VB6AppearanceConstants.vbFlat
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.SystemColors.Window
        Me.Label8.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label8.Location = New System.Drawing.Point(8, 16)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(69, 13)
        Me.Label8.TabIndex = 43
        Me.Label8.Text = "Engajamento"
        '
        'frm_001
        '
        Me.frm_001.BackColor = System.Drawing.SystemColors.Control
        Me.frm_001.Controls.Add(Me.grdMembros)
        Me.frm_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frm_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frm_001.Location = New System.Drawing.Point(12, 12)
        Me.frm_001.Name = "frm_001"
        Me.frm_001.Size = New System.Drawing.Size(429, 229)
        Me.frm_001.TabIndex = 38
        Me.frm_001.TabStop = False
        Me.frm_001.Text = "Brigadistas"
        '
        'grdMembros
        '
        Me.grdMembros.AllowBigSelection = False
        Me.grdMembros.Appearance = VBLibrary.MSFlexGridLib.AppearanceSettings.flexFlat
        Me.grdMembros.BackColorBkg = System.Drawing.Color.Empty
        Me.grdMembros.BackColorFixed = System.Drawing.Color.Empty
        Me.grdMembros.BackColorSel = System.Drawing.Color.Empty
        Me.grdMembros.BorderStyle = VBLibrary.MSFlexGridLib.BorderStyleSettings.flexBorderNone
        Me.grdMembros.FixedCols = 0
        Me.grdMembros.FocusRect = VBLibrary.MSFlexGridLib.FocusRectSettings.flexFocusNone
        Me.grdMembros.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grdMembros.ForeColorFixed = System.Drawing.Color.Empty
        Me.grdMembros.ForeColorSel = System.Drawing.Color.Empty
        Me.grdMembros.FormatString = Nothing
        Me.grdMembros.GridColor = System.Drawing.Color.Empty
        Me.grdMembros.GridColorFixed = System.Drawing.Color.Empty
        Me.grdMembros.GridLines = VBLibrary.MSFlexGridLib.GridLineSettings.flexGridNone
        Me.grdMembros.GridLinesFixed = VBLibrary.MSFlexGridLib.GridLineSettings.flexGridNone
        Me.grdMembros.GridLineWidth = CType(0, Short)
        Me.grdMembros.HighLight = VBLibrary.MSFlexGridLib.HighLightSettings.flexHighlightNever
        Me.grdMembros.Location = New System.Drawing.Point(12, 24)
        Me.grdMembros.Name = "grdMembros"
        Me.grdMembros.Redraw = False
        Me.grdMembros.SelectionMode = VBLibrary.MSFlexGridLib.SelectionModeSettings.flexSelectionByRow
        Me.grdMembros.Size = New System.Drawing.Size(405, 191)
        Me.grdMembros.TabIndex = 39
        '
        'CRMATR1
        '
        Me.CRMATR1.BackColor = System.Drawing.SystemColors.Control
        Me.CRMATR1.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.CRMATR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CRMATR1.Location = New System.Drawing.Point(447, 8)
        Me.CRMATR1.MaximumSize = New System.Drawing.Size(694, 98)
        Me.CRMATR1.MinimumSize = New System.Drawing.Size(414, 76)
        Me.CRMATR1.Name = "CRMATR1"
        Me.CRMATR1.ScaleMode = VBLibrary.VBRUN.ScaleModeConstants.vbPixels
        Me.CRMATR1.Size = New System.Drawing.Size(478, 76)
        Me.CRMATR1.TabIndex = 78
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.SystemColors.Control
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label16.Location = New System.Drawing.Point(450, 162)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(70, 13)
        Me.Label16.TabIndex = 54
        Me.Label16.Text = "Observações"
        '
        'Label15
        '
        Me.Label15.Appearance = VBLibrary.VB6AppearanceConstants.vbFlat
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.SystemColors.Window
        Me.Label15.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label15.Location = New System.Drawing.Point(449, 123)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(86, 13)
        Me.Label15.TabIndex = 53
        Me.Label15.Text = "Motivo da Saída"
        '
        'lblDescMotivo
        '
        Me.lblDescMotivo.BackColor = System.Drawing.SystemColors.Control
        Me.lblDescMotivo.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbFixedSingle
        Me.lblDescMotivo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDescMotivo.ForeColor = System.Drawing.Color.Blue
        Me.lblDescMotivo.Location = New System.Drawing.Point(583, 139)
        Me.lblDescMotivo.Name = "lblDescMotivo"
        Me.lblDescMotivo.Size = New System.Drawing.Size(230, 21)
        Me.lblDescMotivo.TabIndex = 52
        '
        'Label13
        '
        Me.Label13.Appearance = VBLibrary.VB6AppearanceConstants.vbFlat
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.SystemColors.Window
        Me.Label13.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label13.Location = New System.Drawing.Point(449, 85)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(82, 13)
        Me.Label13.TabIndex = 49
        Me.Label13.Text = "Função Brigada"
        '
        'lblDescFuncao
        '
        Me.lblDescFuncao.BackColor = System.Drawing.SystemColors.Control
        Me.lblDescFuncao.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbFixedSingle
        Me.lblDescFuncao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDescFuncao.ForeColor = System.Drawing.Color.Blue
        Me.lblDescFuncao.Location = New System.Drawing.Point(582, 100)
        Me.lblDescFuncao.Name = "lblDescFuncao"
        Me.lblDescFuncao.Size = New System.Drawing.Size(343, 21)
        Me.lblDescFuncao.TabIndex = 48
        '
        'SSTab2_TabPage1
        '
        Me.SSTab2_TabPage1.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab2_TabPage1.Controls.Add(Me.frmAtividades)
        Me.SSTab2_TabPage1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab2_TabPage1.Location = New System.Drawing.Point(4, 24)
        Me.SSTab2_TabPage1.Name = "SSTab2_TabPage1"
        Me.SSTab2_TabPage1.Size = New System.Drawing.Size(953, 257)
        Me.SSTab2_TabPage1.TabIndex = 1
        Me.SSTab2_TabPage1.Text = "Atividades"
        '
        'frmAtividades
        '
        Me.frmAtividades.BackColor = System.Drawing.SystemColors.Control
        Me.frmAtividades.Controls.Add(Me.txtObsAtiv)
        Me.frmAtividades.Controls.Add(Me.frm_002)
        Me.frmAtividades.Controls.Add(Me.frm_003)
        Me.frmAtividades.Controls.Add(Me.frm_005)
        Me.frmAtividades.Controls.Add(Me.frm_004)
        Me.frmAtividades.Controls.Add(Me.grdAtividades)
        Me.frmAtividades.Controls.Add(Me.Label22)
        Me.frmAtividades.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frmAtividades.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frmAtividades.Location = New System.Drawing.Point(12, 4)
        Me.frmAtividades.Name = "frmAtividades"
        Me.frmAtividades.Size = New System.Drawing.Size(937, 249)
        Me.frmAtividades.TabIndex = 31
        Me.frmAtividades.TabStop = False
        '
        'txtObsAtiv
        '
        Me.txtObsAtiv.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtObsAtiv.Location = New System.Drawing.Point(12, 196)
        Me.txtObsAtiv.MaxLength = 1000
        Me.txtObsAtiv.Multiline = True
        Me.txtObsAtiv.Name = "txtObsAtiv"
        Me.txtObsAtiv.ScrollBars = VBLibrary.VBRUN.ScrollBarConstants.vbVertical
        Me.txtObsAtiv.Size = New System.Drawing.Size(494, 45)
        Me.txtObsAtiv.TabIndex = 78
        '
        'frm_002
        '
        Me.frm_002.BackColor = System.Drawing.SystemColors.Control
        Me.frm_002.Controls.Add(Me.cmdPlst_004)
        Me.frm_002.Controls.Add(Me.txtAtividade)
        Me.frm_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frm_002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frm_002.Location = New System.Drawing.Point(12, 124)
        Me.frm_002.Name = "frm_002"
        Me.frm_002.Size = New System.Drawing.Size(341, 53)
        Me.frm_002.TabIndex = 74
        Me.frm_002.TabStop = False
        Me.frm_002.Text = "Descrição da Atividade"
        '
        'cmdPlst_004
        '
        Me.cmdPlst_004.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPlst_004.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPlst_004.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPlst_004.Location = New System.Drawing.Point(308, 19)
        Me.cmdPlst_004.Name = "cmdPlst_004"
        Me.cmdPlst_004.Picture = CType(resources.GetObject("cmdPlst_004.Picture"), System.Drawing.Image)
        Me.cmdPlst_004.Size = New System.Drawing.Size(26, 22)
        Me.cmdPlst_004.TabIndex = 76
        Me.cmdPlst_004.Text = "..."
        Me.cmdPlst_004.UseVisualStyleBackColor = False
        '
        'txtAtividade
        '
        Me.txtAtividade.Enabled = False
        Me.txtAtividade.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAtividade.Location = New System.Drawing.Point(13, 20)
        Me.txtAtividade.MaxLength = 60
        Me.txtAtividade.Name = "txtAtividade"
        Me.txtAtividade.Size = New System.Drawing.Size(293, 20)
        Me.txtAtividade.TabIndex = 75
        '
        'frm_003
        '
        Me.frm_003.BackColor = System.Drawing.SystemColors.Control
        Me.frm_003.Controls.Add(Me.txtCusto)
        Me.frm_003.Controls.Add(Me.cboRespAtividade)
        Me.frm_003.Controls.Add(Me.txtLocAtividade)
        Me.frm_003.Controls.Add(Me.mskDtRegistroAtiv)
        Me.frm_003.Controls.Add(Me.Label11)
        Me.frm_003.Controls.Add(Me.Label23)
        Me.frm_003.Controls.Add(Me.Label21)
        Me.frm_003.Controls.Add(Me.Label20)
        Me.frm_003.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frm_003.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frm_003.Location = New System.Drawing.Point(516, 124)
        Me.frm_003.Name = "frm_003"
        Me.frm_003.Size = New System.Drawing.Size(409, 116)
        Me.frm_003.TabIndex = 65
        Me.frm_003.TabStop = False
        Me.frm_003.Text = "Aplicação"
        '
        'txtCusto
        '
        Me.txtCusto.BackColor = System.Drawing.Color.White
        Me.txtCusto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCusto.Location = New System.Drawing.Point(248, 76)
        Me.txtCusto.Name = "txtCusto"
        Me.txtCusto.Size = New System.Drawing.Size(66, 20)
        Me.txtCusto.TabIndex = 64
        Me.txtCusto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cboRespAtividade
        '
        Me.cboRespAtividade.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboRespAtividade.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboRespAtividade.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboRespAtividade.Location = New System.Drawing.Point(13, 76)
        Me.cboRespAtividade.Name = "cboRespAtividade"
        Me.cboRespAtividade.Size = New System.Drawing.Size(230, 21)
        Me.cboRespAtividade.Style = VBLibrary.VBRUN.ComboBoxConstants.vbComboDropdownList
        Me.cboRespAtividade.TabIndex = 63
        '
        'txtLocAtividade
        '
        Me.txtLocAtividade.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLocAtividade.Location = New System.Drawing.Point(13, 32)
        Me.txtLocAtividade.MaxLength = 60
        Me.txtLocAtividade.Name = "txtLocAtividade"
        Me.txtLocAtividade.Size = New System.Drawing.Size(385, 20)
        Me.txtLocAtividade.TabIndex = 62
        '
        'mskDtRegistroAtiv
        '
        Me.mskDtRegistroAtiv.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskDtRegistroAtiv.HidePromptOnLeave = True
        Me.mskDtRegistroAtiv.Location = New System.Drawing.Point(320, 76)
        Me.mskDtRegistroAtiv.Mask = "##/##/####"
        Me.mskDtRegistroAtiv.Name = "mskDtRegistroAtiv"
        Me.mskDtRegistroAtiv.ResetOnPrompt = False
        Me.mskDtRegistroAtiv.ResetOnSpace = False
        Me.mskDtRegistroAtiv.Size = New System.Drawing.Size(77, 20)
        Me.mskDtRegistroAtiv.TabIndex = 65
        Me.mskDtRegistroAtiv.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'Label11
        '
        Me.Label11.Appearance = VBLibrary.VB6AppearanceConstants.vbFlat
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.SystemColors.Window
        Me.Label11.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label11.Location = New System.Drawing.Point(320, 60)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(46, 13)
        Me.Label11.TabIndex = 73
        Me.Label11.Text = "Registro"
        '
        'Label23
        '
        Me.Label23.Appearance = VBLibrary.VB6AppearanceConstants.vbFlat
        Me.Label23.AutoSize = True
        Me.Label23.BackColor = System.Drawing.SystemColors.Window
        Me.Label23.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label23.Location = New System.Drawing.Point(248, 60)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(51, 13)
        Me.Label23.TabIndex = 71
        Me.Label23.Text = "Custo R$"
        '
        'Label21
        '
        Me.Label21.Appearance = VBLibrary.VB6AppearanceConstants.vbFlat
        Me.Label21.AutoSize = True
        Me.Label21.BackColor = System.Drawing.SystemColors.Window
        Me.Label21.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label21.Location = New System.Drawing.Point(9, 59)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(69, 13)
        Me.Label21.TabIndex = 69
        Me.Label21.Text = "Responsável"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.BackColor = System.Drawing.SystemColors.Control
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label20.Location = New System.Drawing.Point(9, 16)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(33, 13)
        Me.Label20.TabIndex = 67
        Me.Label20.Text = "Local"
        '
        'frm_005
        '
        Me.frm_005.BackColor = System.Drawing.SystemColors.Control
        Me.frm_005.Controls.Add(Me.optAtivconcluida_001)
        Me.frm_005.Controls.Add(Me.optAtivconcluida_000)
        Me.frm_005.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frm_005.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frm_005.Location = New System.Drawing.Point(357, 124)
        Me.frm_005.Name = "frm_005"
        Me.frm_005.Size = New System.Drawing.Size(150, 53)
        Me.frm_005.TabIndex = 61
        Me.frm_005.TabStop = False
        Me.frm_005.Text = "Atividade Concluída?"
        '
        'optAtivconcluida_001
        '
        Me.optAtivconcluida_001.BackColor = System.Drawing.SystemColors.Control
        Me.optAtivconcluida_001.Checked = True
        Me.optAtivconcluida_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optAtivconcluida_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optAtivconcluida_001.Location = New System.Drawing.Point(76, 24)
        Me.optAtivconcluida_001.Name = "optAtivconcluida_001"
        Me.optAtivconcluida_001.Size = New System.Drawing.Size(50, 16)
        Me.optAtivconcluida_001.TabIndex = 63
        Me.optAtivconcluida_001.TabStop = True
        Me.optAtivconcluida_001.Text = "Não"
        Me.optAtivconcluida_001.UseVisualStyleBackColor = False
        '
        'optAtivconcluida_000
        '
        Me.optAtivconcluida_000.BackColor = System.Drawing.SystemColors.Control
        Me.optAtivconcluida_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optAtivconcluida_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optAtivconcluida_000.Location = New System.Drawing.Point(20, 24)
        Me.optAtivconcluida_000.Name = "optAtivconcluida_000"
        Me.optAtivconcluida_000.Size = New System.Drawing.Size(50, 16)
        Me.optAtivconcluida_000.TabIndex = 62
        Me.optAtivconcluida_000.TabStop = True
        Me.optAtivconcluida_000.Text = "Sim"
        Me.optAtivconcluida_000.UseVisualStyleBackColor = False
        '
        'frm_004
        '
        Me.frm_004.BackColor = System.Drawing.SystemColors.Control
        Me.frm_004.Controls.Add(Me.mskDtPrivFim)
        Me.frm_004.Controls.Add(Me.mskDtPrivIni)
        Me.frm_004.Controls.Add(Me.mskHrPrevIni)
        Me.frm_004.Controls.Add(Me.mskHrPrevFim)
        Me.frm_004.Controls.Add(Me.Label19)
        Me.frm_004.Controls.Add(Me.Label18)
        Me.frm_004.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frm_004.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frm_004.Location = New System.Drawing.Point(780, 12)
        Me.frm_004.Name = "frm_004"
        Me.frm_004.Size = New System.Drawing.Size(146, 108)
        Me.frm_004.TabIndex = 56
        Me.frm_004.TabStop = False
        Me.frm_004.Text = "Previsão"
        '
        'mskDtPrivFim
        '
        Me.mskDtPrivFim.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskDtPrivFim.HidePromptOnLeave = True
        Me.mskDtPrivFim.Location = New System.Drawing.Point(11, 78)
        Me.mskDtPrivFim.Mask = "##/##/####"
        Me.mskDtPrivFim.Name = "mskDtPrivFim"
        Me.mskDtPrivFim.ResetOnPrompt = False
        Me.mskDtPrivFim.ResetOnSpace = False
        Me.mskDtPrivFim.Size = New System.Drawing.Size(77, 20)
        Me.mskDtPrivFim.TabIndex = 60
        Me.mskDtPrivFim.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'mskDtPrivIni
        '
        Me.mskDtPrivIni.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskDtPrivIni.HidePromptOnLeave = True
        Me.mskDtPrivIni.Location = New System.Drawing.Point(11, 34)
        Me.mskDtPrivIni.Mask = "##/##/####"
        Me.mskDtPrivIni.Name = "mskDtPrivIni"
        Me.mskDtPrivIni.ResetOnPrompt = False
        Me.mskDtPrivIni.ResetOnSpace = False
        Me.mskDtPrivIni.Size = New System.Drawing.Size(77, 20)
        Me.mskDtPrivIni.TabIndex = 58
        Me.mskDtPrivIni.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'mskHrPrevIni
        '
        Me.mskHrPrevIni.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskHrPrevIni.HidePromptOnLeave = True
        Me.mskHrPrevIni.Location = New System.Drawing.Point(92, 34)
        Me.mskHrPrevIni.Mask = "##:##"
        Me.mskHrPrevIni.Name = "mskHrPrevIni"
        Me.mskHrPrevIni.ResetOnPrompt = False
        Me.mskHrPrevIni.ResetOnSpace = False
        Me.mskHrPrevIni.Size = New System.Drawing.Size(42, 20)
        Me.mskHrPrevIni.TabIndex = 59
        Me.mskHrPrevIni.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'mskHrPrevFim
        '
        Me.mskHrPrevFim.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskHrPrevFim.HidePromptOnLeave = True
        Me.mskHrPrevFim.Location = New System.Drawing.Point(92, 78)
        Me.mskHrPrevFim.Mask = "##:##"
        Me.mskHrPrevFim.Name = "mskHrPrevFim"
        Me.mskHrPrevFim.ResetOnPrompt = False
        Me.mskHrPrevFim.ResetOnSpace = False
        Me.mskHrPrevFim.Size = New System.Drawing.Size(42, 20)
        Me.mskHrPrevFim.TabIndex = 61
        Me.mskHrPrevFim.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.BackColor = System.Drawing.SystemColors.Control
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label19.Location = New System.Drawing.Point(8, 62)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(23, 13)
        Me.Label19.TabIndex = 60
        Me.Label19.Text = "Fim"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.SystemColors.Control
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label18.Location = New System.Drawing.Point(8, 18)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(32, 13)
        Me.Label18.TabIndex = 59
        Me.Label18.Text = "Inicio"
        '
        'grdAtividades
        '
        Me.grdAtividades.AllowBigSelection = False
        Me.grdAtividades.Appearance = VBLibrary.MSFlexGridLib.AppearanceSettings.flexFlat
        Me.grdAtividades.BackColorBkg = System.Drawing.Color.Empty
        Me.grdAtividades.BackColorFixed = System.Drawing.Color.Empty
        Me.grdAtividades.BackColorSel = System.Drawing.Color.Empty
        Me.grdAtividades.BorderStyle = VBLibrary.MSFlexGridLib.BorderStyleSettings.flexBorderNone
        Me.grdAtividades.FixedCols = 0
        Me.grdAtividades.FocusRect = VBLibrary.MSFlexGridLib.FocusRectSettings.flexFocusNone
        Me.grdAtividades.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grdAtividades.ForeColorFixed = System.Drawing.Color.Empty
        Me.grdAtividades.ForeColorSel = System.Drawing.Color.Empty
        Me.grdAtividades.FormatString = Nothing
        Me.grdAtividades.GridColor = System.Drawing.Color.Empty
        Me.grdAtividades.GridColorFixed = System.Drawing.Color.Empty
        Me.grdAtividades.GridLines = VBLibrary.MSFlexGridLib.GridLineSettings.flexGridNone
        Me.grdAtividades.GridLinesFixed = VBLibrary.MSFlexGridLib.GridLineSettings.flexGridNone
        Me.grdAtividades.GridLineWidth = CType(0, Short)
        Me.grdAtividades.HighLight = VBLibrary.MSFlexGridLib.HighLightSettings.flexHighlightNever
        Me.grdAtividades.Location = New System.Drawing.Point(12, 17)
        Me.grdAtividades.Name = "grdAtividades"
        Me.grdAtividades.Redraw = False
        Me.grdAtividades.SelectionMode = VBLibrary.MSFlexGridLib.SelectionModeSettings.flexSelectionByRow
        Me.grdAtividades.Size = New System.Drawing.Size(761, 103)
        Me.grdAtividades.TabIndex = 55
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.BackColor = System.Drawing.SystemColors.Control
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label22.Location = New System.Drawing.Point(10, 180)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(70, 13)
        Me.Label22.TabIndex = 64
        Me.Label22.Text = "Observações"
        '
        'SSTab2_TabPage2
        '
        Me.SSTab2_TabPage2.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab2_TabPage2.Controls.Add(Me.frmCalendario)
        Me.SSTab2_TabPage2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab2_TabPage2.Location = New System.Drawing.Point(4, 24)
        Me.SSTab2_TabPage2.Name = "SSTab2_TabPage2"
        Me.SSTab2_TabPage2.Size = New System.Drawing.Size(953, 257)
        Me.SSTab2_TabPage2.TabIndex = 2
        Me.SSTab2_TabPage2.Text = "Calendário"
        '
        'frmCalendario
        '
        Me.frmCalendario.BackColor = System.Drawing.SystemColors.Control
        Me.frmCalendario.Controls.Add(Me.frm_009)
        Me.frmCalendario.Controls.Add(Me.frm_007)
        Me.frmCalendario.Controls.Add(Me.frm_008)
        Me.frmCalendario.Controls.Add(Me.frm_006)
        Me.frmCalendario.Controls.Add(Me.grdCalendario)
        Me.frmCalendario.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frmCalendario.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frmCalendario.Location = New System.Drawing.Point(12, 4)
        Me.frmCalendario.Name = "frmCalendario"
        Me.frmCalendario.Size = New System.Drawing.Size(937, 249)
        Me.frmCalendario.TabIndex = 32
        Me.frmCalendario.TabStop = False
        '
        'frm_009
        '
        Me.frm_009.BackColor = System.Drawing.SystemColors.Control
        Me.frm_009.Controls.Add(Me.frm_010)
        Me.frm_009.Controls.Add(Me.frm_011)
        Me.frm_009.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frm_009.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frm_009.Location = New System.Drawing.Point(784, 88)
        Me.frm_009.Name = "frm_009"
        Me.frm_009.Size = New System.Drawing.Size(141, 149)
        Me.frm_009.TabIndex = 96
        Me.frm_009.TabStop = False
        Me.frm_009.Text = "Conclusão"
        '
        'frm_010
        '
        Me.frm_010.BackColor = System.Drawing.SystemColors.Control
        Me.frm_010.Controls.Add(Me.optRealizadaNao)
        Me.frm_010.Controls.Add(Me.optRealizadaSim)
        Me.frm_010.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frm_010.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frm_010.Location = New System.Drawing.Point(12, 20)
        Me.frm_010.Name = "frm_010"
        Me.frm_010.Size = New System.Drawing.Size(117, 49)
        Me.frm_010.TabIndex = 100
        Me.frm_010.TabStop = False
        Me.frm_010.Text = "Reunião realizada?"
        '
        'optRealizadaNao
        '
        Me.optRealizadaNao.BackColor = System.Drawing.SystemColors.Control
        Me.optRealizadaNao.Checked = True
        Me.optRealizadaNao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optRealizadaNao.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optRealizadaNao.Location = New System.Drawing.Point(65, 22)
        Me.optRealizadaNao.Name = "optRealizadaNao"
        Me.optRealizadaNao.Size = New System.Drawing.Size(48, 17)
        Me.optRealizadaNao.TabIndex = 102
        Me.optRealizadaNao.TabStop = True
        Me.optRealizadaNao.Text = "Não"
        Me.optRealizadaNao.UseVisualStyleBackColor = False
        '
        'optRealizadaSim
        '
        Me.optRealizadaSim.BackColor = System.Drawing.SystemColors.Control
        Me.optRealizadaSim.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optRealizadaSim.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optRealizadaSim.Location = New System.Drawing.Point(15, 22)
        Me.optRealizadaSim.Name = "optRealizadaSim"
        Me.optRealizadaSim.Size = New System.Drawing.Size(44, 17)
        Me.optRealizadaSim.TabIndex = 101
        Me.optRealizadaSim.TabStop = True
        Me.optRealizadaSim.Text = "Sim"
        Me.optRealizadaSim.UseVisualStyleBackColor = False
        '
        'frm_011
        '
        Me.frm_011.BackColor = System.Drawing.SystemColors.Control
        Me.frm_011.Controls.Add(Me.txtDtReuRealizada)
        Me.frm_011.Controls.Add(Me.Label17)
        Me.frm_011.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frm_011.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frm_011.Location = New System.Drawing.Point(12, 76)
        Me.frm_011.Name = "frm_011"
        Me.frm_011.Size = New System.Drawing.Size(116, 61)
        Me.frm_011.TabIndex = 97
        Me.frm_011.TabStop = False
        Me.frm_011.Text = "Realização Efetiva"
        '
        'txtDtReuRealizada
        '
        Me.txtDtReuRealizada.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDtReuRealizada.HidePromptOnLeave = True
        Me.txtDtReuRealizada.Location = New System.Drawing.Point(17, 34)
        Me.txtDtReuRealizada.Mask = "##/##/####"
        Me.txtDtReuRealizada.Name = "txtDtReuRealizada"
        Me.txtDtReuRealizada.ResetOnPrompt = False
        Me.txtDtReuRealizada.ResetOnSpace = False
        Me.txtDtReuRealizada.Size = New System.Drawing.Size(77, 20)
        Me.txtDtReuRealizada.TabIndex = 98
        Me.txtDtReuRealizada.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'Label17
        '
        Me.Label17.Appearance = VBLibrary.VB6AppearanceConstants.vbFlat
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.SystemColors.Control
        Me.Label17.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label17.Location = New System.Drawing.Point(13, 18)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(30, 13)
        Me.Label17.TabIndex = 99
        Me.Label17.Text = "Data"
        '
        'frm_007
        '
        Me.frm_007.BackColor = System.Drawing.SystemColors.Control
        Me.frm_007.Controls.Add(Me.txtObserv)
        Me.frm_007.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frm_007.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frm_007.Location = New System.Drawing.Point(396, 12)
        Me.frm_007.Name = "frm_007"
        Me.frm_007.Size = New System.Drawing.Size(379, 227)
        Me.frm_007.TabIndex = 94
        Me.frm_007.TabStop = False
        Me.frm_007.Text = "Pauta"
        '
        'txtObserv
        '
        Me.txtObserv.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtObserv.Location = New System.Drawing.Point(10, 22)
        Me.txtObserv.MaxLength = 1999
        Me.txtObserv.Multiline = True
        Me.txtObserv.Name = "txtObserv"
        Me.txtObserv.ScrollBars = VBLibrary.VBRUN.ScrollBarConstants.vbVertical
        Me.txtObserv.Size = New System.Drawing.Size(358, 192)
        Me.txtObserv.TabIndex = 95
        '
        'frm_008
        '
        Me.frm_008.BackColor = System.Drawing.SystemColors.Control
        Me.frm_008.Controls.Add(Me.txtHrPrevReu)
        Me.frm_008.Controls.Add(Me.txtDtPrevReu)
        Me.frm_008.Controls.Add(Me.lblDtR)
        Me.frm_008.Controls.Add(Me.lblHrR)
        Me.frm_008.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frm_008.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frm_008.Location = New System.Drawing.Point(784, 12)
        Me.frm_008.Name = "frm_008"
        Me.frm_008.Size = New System.Drawing.Size(141, 69)
        Me.frm_008.TabIndex = 87
        Me.frm_008.TabStop = False
        Me.frm_008.Text = "Previsão realização"
        '
        'txtHrPrevReu
        '
        Me.txtHrPrevReu.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHrPrevReu.HidePromptOnLeave = True
        Me.txtHrPrevReu.Location = New System.Drawing.Point(90, 36)
        Me.txtHrPrevReu.Mask = "##:##"
        Me.txtHrPrevReu.Name = "txtHrPrevReu"
        Me.txtHrPrevReu.ResetOnPrompt = False
        Me.txtHrPrevReu.ResetOnSpace = False
        Me.txtHrPrevReu.Size = New System.Drawing.Size(42, 20)
        Me.txtHrPrevReu.TabIndex = 88
        Me.txtHrPrevReu.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'txtDtPrevReu
        '
        Me.txtDtPrevReu.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDtPrevReu.HidePromptOnLeave = True
        Me.txtDtPrevReu.Location = New System.Drawing.Point(9, 36)
        Me.txtDtPrevReu.Mask = "##/##/####"
        Me.txtDtPrevReu.Name = "txtDtPrevReu"
        Me.txtDtPrevReu.ResetOnPrompt = False
        Me.txtDtPrevReu.ResetOnSpace = False
        Me.txtDtPrevReu.Size = New System.Drawing.Size(77, 20)
        Me.txtDtPrevReu.TabIndex = 89
        Me.txtDtPrevReu.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'lblDtR
        '
        Me.lblDtR.Appearance = VBLibrary.VB6AppearanceConstants.vbFlat
        Me.lblDtR.AutoSize = True
        Me.lblDtR.BackColor = System.Drawing.SystemColors.Control
        Me.lblDtR.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.lblDtR.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDtR.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblDtR.Location = New System.Drawing.Point(6, 20)
        Me.lblDtR.Name = "lblDtR"
        Me.lblDtR.Size = New System.Drawing.Size(30, 13)
        Me.lblDtR.TabIndex = 91
        Me.lblDtR.Text = "Data"
        '
        'lblHrR
        '
        Me.lblHrR.Appearance = VBLibrary.VB6AppearanceConstants.vbFlat
        Me.lblHrR.AutoSize = True
        Me.lblHrR.BackColor = System.Drawing.SystemColors.Window
        Me.lblHrR.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.lblHrR.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHrR.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblHrR.Location = New System.Drawing.Point(87, 20)
        Me.lblHrR.Name = "lblHrR"
        Me.lblHrR.Size = New System.Drawing.Size(30, 13)
        Me.lblHrR.TabIndex = 90
        Me.lblHrR.Text = "Hora"
        '
        'frm_006
        '
        Me.frm_006.BackColor = System.Drawing.SystemColors.Control
        Me.frm_006.Controls.Add(Me.txtNro)
        Me.frm_006.Controls.Add(Me.txtLocal)
        Me.frm_006.Controls.Add(Me.txtDescricao)
        Me.frm_006.Controls.Add(Me.Label24)
        Me.frm_006.Controls.Add(Me.Label25)
        Me.frm_006.Controls.Add(Me.Label26)
        Me.frm_006.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frm_006.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frm_006.Location = New System.Drawing.Point(12, 136)
        Me.frm_006.Name = "frm_006"
        Me.frm_006.Size = New System.Drawing.Size(376, 101)
        Me.frm_006.TabIndex = 80
        Me.frm_006.TabStop = False
        Me.frm_006.Text = "Descrição"
        '
        'txtNro
        '
        Me.txtNro.BackColor = System.Drawing.SystemColors.Menu
        Me.txtNro.Enabled = False
        Me.txtNro.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNro.Location = New System.Drawing.Point(10, 32)
        Me.txtNro.Name = "txtNro"
        Me.txtNro.Size = New System.Drawing.Size(36, 20)
        Me.txtNro.TabIndex = 83
        Me.txtNro.TabStop = False
        Me.txtNro.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtLocal
        '
        Me.txtLocal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLocal.Location = New System.Drawing.Point(10, 74)
        Me.txtLocal.MaxLength = 249
        Me.txtLocal.Name = "txtLocal"
        Me.txtLocal.Size = New System.Drawing.Size(356, 20)
        Me.txtLocal.TabIndex = 82
        '
        'txtDescricao
        '
        Me.txtDescricao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDescricao.Location = New System.Drawing.Point(55, 32)
        Me.txtDescricao.Name = "txtDescricao"
        Me.txtDescricao.Size = New System.Drawing.Size(311, 20)
        Me.txtDescricao.TabIndex = 81
        Me.txtDescricao.TabStop = False
        '
        'Label24
        '
        Me.Label24.Appearance = VBLibrary.VB6AppearanceConstants.vbFlat
        Me.Label24.AutoSize = True
        Me.Label24.BackColor = System.Drawing.SystemColors.Window
        Me.Label24.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label24.Location = New System.Drawing.Point(7, 16)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(27, 13)
        Me.Label24.TabIndex = 86
        Me.Label24.Text = "Nro."
        '
        'Label25
        '
        Me.Label25.Appearance = VBLibrary.VB6AppearanceConstants.vbFlat
        Me.Label25.AutoSize = True
        Me.Label25.BackColor = System.Drawing.SystemColors.Window
        Me.Label25.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label25.Location = New System.Drawing.Point(7, 58)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(108, 13)
        Me.Label25.TabIndex = 85
        Me.Label25.Text = "Local para realização"
        '
        'Label26
        '
        Me.Label26.Appearance = VBLibrary.VB6AppearanceConstants.vbFlat
        Me.Label26.AutoSize = True
        Me.Label26.BackColor = System.Drawing.SystemColors.Window
        Me.Label26.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label26.Location = New System.Drawing.Point(52, 16)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(55, 13)
        Me.Label26.TabIndex = 84
        Me.Label26.Text = "Descrição"
        '
        'grdCalendario
        '
        Me.grdCalendario.AllowBigSelection = False
        Me.grdCalendario.Appearance = VBLibrary.MSFlexGridLib.AppearanceSettings.flexFlat
        Me.grdCalendario.BackColorBkg = System.Drawing.Color.Empty
        Me.grdCalendario.BackColorFixed = System.Drawing.Color.Empty
        Me.grdCalendario.BackColorSel = System.Drawing.Color.Empty
        Me.grdCalendario.BorderStyle = VBLibrary.MSFlexGridLib.BorderStyleSettings.flexBorderNone
        Me.grdCalendario.FixedCols = 0
        Me.grdCalendario.FocusRect = VBLibrary.MSFlexGridLib.FocusRectSettings.flexFocusNone
        Me.grdCalendario.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grdCalendario.ForeColorFixed = System.Drawing.Color.Empty
        Me.grdCalendario.ForeColorSel = System.Drawing.Color.Empty
        Me.grdCalendario.FormatString = Nothing
        Me.grdCalendario.GridColor = System.Drawing.Color.Empty
        Me.grdCalendario.GridColorFixed = System.Drawing.Color.Empty
        Me.grdCalendario.GridLines = VBLibrary.MSFlexGridLib.GridLineSettings.flexGridNone
        Me.grdCalendario.GridLinesFixed = VBLibrary.MSFlexGridLib.GridLineSettings.flexGridNone
        Me.grdCalendario.GridLineWidth = CType(0, Short)
        Me.grdCalendario.HighLight = VBLibrary.MSFlexGridLib.HighLightSettings.flexHighlightNever
        Me.grdCalendario.Location = New System.Drawing.Point(12, 16)
        Me.grdCalendario.Name = "grdCalendario"
        Me.grdCalendario.Redraw = False
        Me.grdCalendario.SelectionMode = VBLibrary.MSFlexGridLib.SelectionModeSettings.flexSelectionByRow
        Me.grdCalendario.Size = New System.Drawing.Size(377, 115)
        Me.grdCalendario.TabIndex = 79
        '
        'SSTab2_TabPage3
        '
        Me.SSTab2_TabPage3.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab2_TabPage3.Controls.Add(Me.frmReunioes)
        Me.SSTab2_TabPage3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab2_TabPage3.Location = New System.Drawing.Point(4, 24)
        Me.SSTab2_TabPage3.Name = "SSTab2_TabPage3"
        Me.SSTab2_TabPage3.Size = New System.Drawing.Size(953, 257)
        Me.SSTab2_TabPage3.TabIndex = 3
        Me.SSTab2_TabPage3.Text = "Reuniões"
        '
        'frmReunioes
        '
        Me.frmReunioes.BackColor = System.Drawing.SystemColors.Control
        Me.frmReunioes.Controls.Add(Me.frm_014)
        Me.frmReunioes.Controls.Add(Me.frm_012)
        Me.frmReunioes.Controls.Add(Me.grdReunioes)
        Me.frmReunioes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frmReunioes.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frmReunioes.Location = New System.Drawing.Point(12, 4)
        Me.frmReunioes.Name = "frmReunioes"
        Me.frmReunioes.Size = New System.Drawing.Size(937, 249)
        Me.frmReunioes.TabIndex = 33
        Me.frmReunioes.TabStop = False
        '
        'frm_014
        '
        Me.frm_014.BackColor = System.Drawing.SystemColors.Control
        Me.frm_014.Controls.Add(Me.picBoxReunioes)
        Me.frm_014.Controls.Add(Me.Command1)
        Me.frm_014.Controls.Add(Me.lstReuAnexos_000)
        Me.frm_014.Controls.Add(Me.cmdAtaReu)
        Me.frm_014.Controls.Add(Me.cmdRemovAnexoReu)
        Me.frm_014.Controls.Add(Me.cmdAdicAnexoReu)
        Me.frm_014.Enabled = False
        Me.frm_014.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frm_014.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frm_014.Location = New System.Drawing.Point(408, 16)
        Me.frm_014.Name = "frm_014"
        Me.frm_014.Size = New System.Drawing.Size(517, 221)
        Me.frm_014.TabIndex = 125
        Me.frm_014.TabStop = False
        Me.frm_014.Text = "Anexos"
        '
        'picBoxReunioes
        '
        Me.picBoxReunioes.BackColor = System.Drawing.SystemColors.Control
        Me.picBoxReunioes.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picBoxReunioes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picBoxReunioes.ForeColor = System.Drawing.SystemColors.ControlText
        Me.picBoxReunioes.Location = New System.Drawing.Point(252, 20)
        Me.picBoxReunioes.Name = "picBoxReunioes"
        Me.picBoxReunioes.Size = New System.Drawing.Size(253, 185)
        Me.picBoxReunioes.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picBoxReunioes.TabIndex = 164
        Me.picBoxReunioes.TabStop = False
        '
        'Command1
        '
        Me.Command1.BackColor = System.Drawing.SystemColors.Control
        Me.Command1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Command1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command1.Location = New System.Drawing.Point(12, 184)
        Me.Command1.Name = "Command1"
        Me.Command1.Size = New System.Drawing.Size(230, 21)
        Me.Command1.TabIndex = 161
        Me.Command1.Text = "Exportar para arquivo..."
        Me.Command1.UseVisualStyleBackColor = False
        '
        'lstReuAnexos_000
        '
        Me.lstReuAnexos_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstReuAnexos_000.ItemDataValues = "lstReuAnexos\r0"
        Me.lstReuAnexos_000.Location = New System.Drawing.Point(12, 20)
        Me.lstReuAnexos_000.Name = "lstReuAnexos_000"
        Me.lstReuAnexos_000.Size = New System.Drawing.Size(229, 134)
        Me.lstReuAnexos_000.TabIndex = 157
        '
        'cmdAtaReu
        '
        Me.cmdAtaReu.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAtaReu.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAtaReu.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAtaReu.Location = New System.Drawing.Point(169, 156)
        Me.cmdAtaReu.Name = "cmdAtaReu"
        Me.cmdAtaReu.Size = New System.Drawing.Size(73, 21)
        Me.cmdAtaReu.TabIndex = 128
        Me.cmdAtaReu.Text = "Ata"
        Me.cmdAtaReu.UseVisualStyleBackColor = False
        '
        'cmdRemovAnexoReu
        '
        Me.cmdRemovAnexoReu.BackColor = System.Drawing.SystemColors.Control
        Me.cmdRemovAnexoReu.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdRemovAnexoReu.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdRemovAnexoReu.Location = New System.Drawing.Point(90, 156)
        Me.cmdRemovAnexoReu.Name = "cmdRemovAnexoReu"
        Me.cmdRemovAnexoReu.Size = New System.Drawing.Size(73, 21)
        Me.cmdRemovAnexoReu.TabIndex = 127
        Me.cmdRemovAnexoReu.Text = "Remover"
        Me.cmdRemovAnexoReu.UseVisualStyleBackColor = False
        '
        'cmdAdicAnexoReu
        '
        Me.cmdAdicAnexoReu.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAdicAnexoReu.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAdicAnexoReu.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAdicAnexoReu.Location = New System.Drawing.Point(12, 156)
        Me.cmdAdicAnexoReu.Name = "cmdAdicAnexoReu"
        Me.cmdAdicAnexoReu.Size = New System.Drawing.Size(73, 21)
        Me.cmdAdicAnexoReu.TabIndex = 126
        Me.cmdAdicAnexoReu.Text = "Adicionar"
        Me.cmdAdicAnexoReu.UseVisualStyleBackColor = False
        '
        'frm_012
        '
        Me.frm_012.BackColor = System.Drawing.SystemColors.Control
        Me.frm_012.Controls.Add(Me.cmdPlst_006)
        Me.frm_012.Controls.Add(Me.optTpReu_000)
        Me.frm_012.Controls.Add(Me.optTpReu_001)
        Me.frm_012.Controls.Add(Me.mskDtReuOrd)
        Me.frm_012.Controls.Add(Me.Label4)
        Me.frm_012.Controls.Add(Me.lblReuOrd)
        Me.frm_012.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frm_012.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frm_012.Location = New System.Drawing.Point(12, 16)
        Me.frm_012.Name = "frm_012"
        Me.frm_012.Size = New System.Drawing.Size(385, 69)
        Me.frm_012.TabIndex = 121
        Me.frm_012.TabStop = False
        Me.frm_012.Text = "Tipo de Reunião"
        '
        'cmdPlst_006
        '
        Me.cmdPlst_006.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPlst_006.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPlst_006.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPlst_006.Location = New System.Drawing.Point(266, 39)
        Me.cmdPlst_006.Name = "cmdPlst_006"
        Me.cmdPlst_006.Picture = CType(resources.GetObject("cmdPlst_006.Picture"), System.Drawing.Image)
        Me.cmdPlst_006.Size = New System.Drawing.Size(24, 22)
        Me.cmdPlst_006.TabIndex = 155
        Me.cmdPlst_006.Text = "..."
        Me.cmdPlst_006.UseVisualStyleBackColor = False
        '
        'optTpReu_000
        '
        Me.optTpReu_000.BackColor = System.Drawing.SystemColors.Control
        Me.optTpReu_000.Checked = True
        Me.optTpReu_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optTpReu_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optTpReu_000.Location = New System.Drawing.Point(11, 19)
        Me.optTpReu_000.Name = "optTpReu_000"
        Me.optTpReu_000.Size = New System.Drawing.Size(76, 17)
        Me.optTpReu_000.TabIndex = 123
        Me.optTpReu_000.TabStop = True
        Me.optTpReu_000.Text = "Ordinária"
        Me.optTpReu_000.UseVisualStyleBackColor = False
        '
        'optTpReu_001
        '
        Me.optTpReu_001.BackColor = System.Drawing.SystemColors.Control
        Me.optTpReu_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optTpReu_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optTpReu_001.Location = New System.Drawing.Point(95, 19)
        Me.optTpReu_001.Name = "optTpReu_001"
        Me.optTpReu_001.Size = New System.Drawing.Size(97, 17)
        Me.optTpReu_001.TabIndex = 122
        Me.optTpReu_001.TabStop = True
        Me.optTpReu_001.Text = "Extraordinária"
        Me.optTpReu_001.UseVisualStyleBackColor = False
        '
        'mskDtReuOrd
        '
        Me.mskDtReuOrd.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskDtReuOrd.HidePromptOnLeave = True
        Me.mskDtReuOrd.Location = New System.Drawing.Point(296, 40)
        Me.mskDtReuOrd.Mask = "##/##/####"
        Me.mskDtReuOrd.Name = "mskDtReuOrd"
        Me.mskDtReuOrd.ResetOnPrompt = False
        Me.mskDtReuOrd.ResetOnSpace = False
        Me.mskDtReuOrd.Size = New System.Drawing.Size(77, 20)
        Me.mskDtReuOrd.TabIndex = 154
        Me.mskDtReuOrd.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'Label4
        '
        Me.Label4.Appearance = VBLibrary.VB6AppearanceConstants.vbFlat
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Window
        Me.Label4.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label4.Location = New System.Drawing.Point(293, 24)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(60, 13)
        Me.Label4.TabIndex = 156
        Me.Label4.Text = "Realização"
        '
        'lblReuOrd
        '
        Me.lblReuOrd.BackColor = System.Drawing.SystemColors.Control
        Me.lblReuOrd.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbFixedSingle
        Me.lblReuOrd.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblReuOrd.ForeColor = System.Drawing.Color.Blue
        Me.lblReuOrd.Location = New System.Drawing.Point(12, 40)
        Me.lblReuOrd.Name = "lblReuOrd"
        Me.lblReuOrd.Size = New System.Drawing.Size(250, 21)
        Me.lblReuOrd.TabIndex = 153
        '
        'grdReunioes
        '
        Me.grdReunioes.AllowBigSelection = False
        Me.grdReunioes.Appearance = VBLibrary.MSFlexGridLib.AppearanceSettings.flexFlat
        Me.grdReunioes.BackColorBkg = System.Drawing.Color.Empty
        Me.grdReunioes.BackColorFixed = System.Drawing.Color.Empty
        Me.grdReunioes.BackColorSel = System.Drawing.Color.Empty
        Me.grdReunioes.BorderStyle = VBLibrary.MSFlexGridLib.BorderStyleSettings.flexBorderNone
        Me.grdReunioes.FixedCols = 0
        Me.grdReunioes.FocusRect = VBLibrary.MSFlexGridLib.FocusRectSettings.flexFocusNone
        Me.grdReunioes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grdReunioes.ForeColorFixed = System.Drawing.Color.Empty
        Me.grdReunioes.ForeColorSel = System.Drawing.Color.Empty
        Me.grdReunioes.FormatString = Nothing
        Me.grdReunioes.GridColor = System.Drawing.Color.Empty
        Me.grdReunioes.GridColorFixed = System.Drawing.Color.Empty
        Me.grdReunioes.GridLines = VBLibrary.MSFlexGridLib.GridLineSettings.flexGridNone
        Me.grdReunioes.GridLinesFixed = VBLibrary.MSFlexGridLib.GridLineSettings.flexGridNone
        Me.grdReunioes.GridLineWidth = CType(0, Short)
        Me.grdReunioes.HighLight = VBLibrary.MSFlexGridLib.HighLightSettings.flexHighlightNever
        Me.grdReunioes.Location = New System.Drawing.Point(12, 96)
        Me.grdReunioes.Name = "grdReunioes"
        Me.grdReunioes.Redraw = False
        Me.grdReunioes.SelectionMode = VBLibrary.MSFlexGridLib.SelectionModeSettings.flexSelectionByRow
        Me.grdReunioes.Size = New System.Drawing.Size(387, 143)
        Me.grdReunioes.TabIndex = 124
        '
        'SSTab2_TabPage4
        '
        Me.SSTab2_TabPage4.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab2_TabPage4.Controls.Add(Me.frmPresencas)
        Me.SSTab2_TabPage4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab2_TabPage4.Location = New System.Drawing.Point(4, 24)
        Me.SSTab2_TabPage4.Name = "SSTab2_TabPage4"
        Me.SSTab2_TabPage4.Size = New System.Drawing.Size(953, 257)
        Me.SSTab2_TabPage4.TabIndex = 4
        Me.SSTab2_TabPage4.Text = "Presenças"
        '
        'frmPresencas
        '
        Me.frmPresencas.BackColor = System.Drawing.SystemColors.Control
        Me.frmPresencas.Controls.Add(Me.frmOptPrese_000)
        Me.frmPresencas.Controls.Add(Me.frm_016)
        Me.frmPresencas.Controls.Add(Me.frm_015)
        Me.frmPresencas.Controls.Add(Me.frm_000)
        Me.frmPresencas.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frmPresencas.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frmPresencas.Location = New System.Drawing.Point(12, 4)
        Me.frmPresencas.Name = "frmPresencas"
        Me.frmPresencas.Size = New System.Drawing.Size(937, 249)
        Me.frmPresencas.TabIndex = 34
        Me.frmPresencas.TabStop = False
        '
        'frmOptPrese_000
        '
        Me.frmOptPrese_000.BackColor = System.Drawing.SystemColors.Control
        Me.frmOptPrese_000.Controls.Add(Me.optPresenteNao)
        Me.frmOptPrese_000.Controls.Add(Me.optPresenteSim)
        Me.frmOptPrese_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frmOptPrese_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frmOptPrese_000.Location = New System.Drawing.Point(844, 176)
        Me.frmOptPrese_000.Name = "frmOptPrese_000"
        Me.frmOptPrese_000.Size = New System.Drawing.Size(83, 62)
        Me.frmOptPrese_000.TabIndex = 118
        Me.frmOptPrese_000.TabStop = False
        Me.frmOptPrese_000.Text = "Presente?"
        '
        'optPresenteNao
        '
        Me.optPresenteNao.BackColor = System.Drawing.SystemColors.Control
        Me.optPresenteNao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optPresenteNao.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optPresenteNao.Location = New System.Drawing.Point(15, 40)
        Me.optPresenteNao.Name = "optPresenteNao"
        Me.optPresenteNao.Size = New System.Drawing.Size(60, 16)
        Me.optPresenteNao.TabIndex = 120
        Me.optPresenteNao.TabStop = True
        Me.optPresenteNao.Text = "Não"
        Me.optPresenteNao.UseVisualStyleBackColor = False
        '
        'optPresenteSim
        '
        Me.optPresenteSim.BackColor = System.Drawing.SystemColors.Control
        Me.optPresenteSim.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optPresenteSim.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optPresenteSim.Location = New System.Drawing.Point(15, 20)
        Me.optPresenteSim.Name = "optPresenteSim"
        Me.optPresenteSim.Size = New System.Drawing.Size(55, 16)
        Me.optPresenteSim.TabIndex = 119
        Me.optPresenteSim.TabStop = True
        Me.optPresenteSim.Text = "Sim"
        Me.optPresenteSim.UseVisualStyleBackColor = False
        '
        'frm_016
        '
        Me.frm_016.BackColor = System.Drawing.SystemColors.Control
        Me.frm_016.Controls.Add(Me.txtMembroPresenca)
        Me.frm_016.Controls.Add(Me.txtNrReuPres)
        Me.frm_016.Controls.Add(Me.txtDescPresenca)
        Me.frm_016.Controls.Add(Me.txtFuncPresenca)
        Me.frm_016.Controls.Add(Me.mskDtReuPresenca)
        Me.frm_016.Controls.Add(Me.Label27)
        Me.frm_016.Controls.Add(Me.Label28)
        Me.frm_016.Controls.Add(Me.Label29)
        Me.frm_016.Controls.Add(Me.Label30)
        Me.frm_016.Controls.Add(Me.Label31)
        Me.frm_016.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frm_016.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frm_016.Location = New System.Drawing.Point(12, 176)
        Me.frm_016.Name = "frm_016"
        Me.frm_016.Size = New System.Drawing.Size(822, 62)
        Me.frm_016.TabIndex = 107
        Me.frm_016.TabStop = False
        Me.frm_016.Text = "Descrição"
        '
        'txtMembroPresenca
        '
        Me.txtMembroPresenca.BackColor = System.Drawing.SystemColors.Menu
        Me.txtMembroPresenca.Enabled = False
        Me.txtMembroPresenca.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMembroPresenca.Location = New System.Drawing.Point(372, 34)
        Me.txtMembroPresenca.Name = "txtMembroPresenca"
        Me.txtMembroPresenca.Size = New System.Drawing.Size(227, 20)
        Me.txtMembroPresenca.TabIndex = 111
        Me.txtMembroPresenca.TabStop = False
        '
        'txtNrReuPres
        '
        Me.txtNrReuPres.BackColor = System.Drawing.SystemColors.Menu
        Me.txtNrReuPres.Enabled = False
        Me.txtNrReuPres.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNrReuPres.Location = New System.Drawing.Point(10, 34)
        Me.txtNrReuPres.Name = "txtNrReuPres"
        Me.txtNrReuPres.Size = New System.Drawing.Size(36, 20)
        Me.txtNrReuPres.TabIndex = 110
        Me.txtNrReuPres.TabStop = False
        Me.txtNrReuPres.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtDescPresenca
        '
        Me.txtDescPresenca.BackColor = System.Drawing.SystemColors.Menu
        Me.txtDescPresenca.Enabled = False
        Me.txtDescPresenca.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDescPresenca.Location = New System.Drawing.Point(51, 34)
        Me.txtDescPresenca.Name = "txtDescPresenca"
        Me.txtDescPresenca.Size = New System.Drawing.Size(223, 20)
        Me.txtDescPresenca.TabIndex = 109
        Me.txtDescPresenca.TabStop = False
        '
        'txtFuncPresenca
        '
        Me.txtFuncPresenca.BackColor = System.Drawing.SystemColors.Menu
        Me.txtFuncPresenca.Enabled = False
        Me.txtFuncPresenca.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFuncPresenca.Location = New System.Drawing.Point(606, 34)
        Me.txtFuncPresenca.Name = "txtFuncPresenca"
        Me.txtFuncPresenca.Size = New System.Drawing.Size(206, 20)
        Me.txtFuncPresenca.TabIndex = 108
        Me.txtFuncPresenca.TabStop = False
        '
        'mskDtReuPresenca
        '
        Me.mskDtReuPresenca.BackColor = System.Drawing.SystemColors.Menu
        Me.mskDtReuPresenca.Enabled = False
        Me.mskDtReuPresenca.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskDtReuPresenca.HidePromptOnLeave = True
        Me.mskDtReuPresenca.Location = New System.Drawing.Point(280, 34)
        Me.mskDtReuPresenca.Mask = "##/##/####"
        Me.mskDtReuPresenca.Name = "mskDtReuPresenca"
        Me.mskDtReuPresenca.ResetOnPrompt = False
        Me.mskDtReuPresenca.ResetOnSpace = False
        Me.mskDtReuPresenca.Size = New System.Drawing.Size(85, 20)
        Me.mskDtReuPresenca.TabIndex = 112
        Me.mskDtReuPresenca.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'Label27
        '
        Me.Label27.Appearance = VBLibrary.VB6AppearanceConstants.vbFlat
        Me.Label27.AutoSize = True
        Me.Label27.BackColor = System.Drawing.SystemColors.Window
        Me.Label27.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label27.Location = New System.Drawing.Point(369, 18)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(45, 13)
        Me.Label27.TabIndex = 117
        Me.Label27.Text = "Membro"
        '
        'Label28
        '
        Me.Label28.Appearance = VBLibrary.VB6AppearanceConstants.vbFlat
        Me.Label28.AutoSize = True
        Me.Label28.BackColor = System.Drawing.SystemColors.Control
        Me.Label28.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label28.Location = New System.Drawing.Point(277, 18)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(30, 13)
        Me.Label28.TabIndex = 116
        Me.Label28.Text = "Data"
        '
        'Label29
        '
        Me.Label29.Appearance = VBLibrary.VB6AppearanceConstants.vbFlat
        Me.Label29.AutoSize = True
        Me.Label29.BackColor = System.Drawing.SystemColors.Window
        Me.Label29.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label29.Location = New System.Drawing.Point(7, 18)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(27, 13)
        Me.Label29.TabIndex = 115
        Me.Label29.Text = "Nro."
        '
        'Label30
        '
        Me.Label30.Appearance = VBLibrary.VB6AppearanceConstants.vbFlat
        Me.Label30.AutoSize = True
        Me.Label30.BackColor = System.Drawing.SystemColors.Window
        Me.Label30.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label30.Location = New System.Drawing.Point(48, 18)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(55, 13)
        Me.Label30.TabIndex = 114
        Me.Label30.Text = "Descrição"
        '
        'Label31
        '
        Me.Label31.Appearance = VBLibrary.VB6AppearanceConstants.vbFlat
        Me.Label31.AutoSize = True
        Me.Label31.BackColor = System.Drawing.SystemColors.Window
        Me.Label31.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label31.Location = New System.Drawing.Point(603, 18)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(43, 13)
        Me.Label31.TabIndex = 113
        Me.Label31.Text = "Função"
        '
        'frm_015
        '
        Me.frm_015.BackColor = System.Drawing.SystemColors.Control
        Me.frm_015.Controls.Add(Me.chkMarcaTodos)
        Me.frm_015.Controls.Add(Me.grdPresencaMembro)
        Me.frm_015.Enabled = False
        Me.frm_015.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frm_015.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frm_015.Location = New System.Drawing.Point(432, 12)
        Me.frm_015.Name = "frm_015"
        Me.frm_015.Size = New System.Drawing.Size(494, 158)
        Me.frm_015.TabIndex = 105
        Me.frm_015.TabStop = False
        Me.frm_015.Text = "Membros"
        '
        'chkMarcaTodos
        '
        Me.chkMarcaTodos.BackColor = System.Drawing.SystemColors.Control
        Me.chkMarcaTodos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkMarcaTodos.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkMarcaTodos.Location = New System.Drawing.Point(392, 0)
        Me.chkMarcaTodos.Name = "chkMarcaTodos"
        Me.chkMarcaTodos.Size = New System.Drawing.Size(99, 16)
        Me.chkMarcaTodos.TabIndex = 163
        Me.chkMarcaTodos.Text = "Marcar Todos"
        Me.chkMarcaTodos.UseVisualStyleBackColor = False
        '
        'grdPresencaMembro
        '
        Me.grdPresencaMembro.AllowBigSelection = False
        Me.grdPresencaMembro.AllowUserResizing = VBLibrary.MSFlexGridLib.AllowUserResizeSettings.flexResizeColumns
        Me.grdPresencaMembro.Appearance = VBLibrary.MSFlexGridLib.AppearanceSettings.flexFlat
        Me.grdPresencaMembro.BackColorBkg = System.Drawing.Color.Empty
        Me.grdPresencaMembro.BackColorFixed = System.Drawing.Color.Empty
        Me.grdPresencaMembro.BackColorSel = System.Drawing.Color.Empty
        Me.grdPresencaMembro.BorderStyle = VBLibrary.MSFlexGridLib.BorderStyleSettings.flexBorderNone
        Me.grdPresencaMembro.Enabled = False
        Me.grdPresencaMembro.FixedCols = 0
        Me.grdPresencaMembro.FocusRect = VBLibrary.MSFlexGridLib.FocusRectSettings.flexFocusNone
        Me.grdPresencaMembro.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grdPresencaMembro.ForeColorFixed = System.Drawing.Color.Empty
        Me.grdPresencaMembro.ForeColorSel = System.Drawing.Color.Empty
        Me.grdPresencaMembro.FormatString = Nothing
        Me.grdPresencaMembro.GridColor = System.Drawing.Color.Empty
        Me.grdPresencaMembro.GridColorFixed = System.Drawing.Color.Empty
        Me.grdPresencaMembro.GridLines = VBLibrary.MSFlexGridLib.GridLineSettings.flexGridNone
        Me.grdPresencaMembro.GridLinesFixed = VBLibrary.MSFlexGridLib.GridLineSettings.flexGridNone
        Me.grdPresencaMembro.GridLineWidth = CType(0, Short)
        Me.grdPresencaMembro.HighLight = VBLibrary.MSFlexGridLib.HighLightSettings.flexHighlightNever
        Me.grdPresencaMembro.Location = New System.Drawing.Point(12, 20)
        Me.grdPresencaMembro.Name = "grdPresencaMembro"
        Me.grdPresencaMembro.Redraw = False
        Me.grdPresencaMembro.SelectionMode = VBLibrary.MSFlexGridLib.SelectionModeSettings.flexSelectionByRow
        Me.grdPresencaMembro.Size = New System.Drawing.Size(472, 128)
        Me.grdPresencaMembro.TabIndex = 106
        '
        'frm_000
        '
        Me.frm_000.BackColor = System.Drawing.SystemColors.Control
        Me.frm_000.Controls.Add(Me.OptTpReuPresenca_002)
        Me.frm_000.Controls.Add(Me.OptTpReuPresenca_001)
        Me.frm_000.Controls.Add(Me.OptTpReuPresenca_000)
        Me.frm_000.Controls.Add(Me.grdPresencaReu)
        Me.frm_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frm_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frm_000.Location = New System.Drawing.Point(12, 12)
        Me.frm_000.Name = "frm_000"
        Me.frm_000.Size = New System.Drawing.Size(410, 158)
        Me.frm_000.TabIndex = 103
        Me.frm_000.TabStop = False
        Me.frm_000.Text = "Reuniões Realizadas"
        '
        'OptTpReuPresenca_002
        '
        Me.OptTpReuPresenca_002.BackColor = System.Drawing.SystemColors.Control
        Me.OptTpReuPresenca_002.Checked = True
        Me.OptTpReuPresenca_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptTpReuPresenca_002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptTpReuPresenca_002.Location = New System.Drawing.Point(344, 0)
        Me.OptTpReuPresenca_002.Name = "OptTpReuPresenca_002"
        Me.OptTpReuPresenca_002.Size = New System.Drawing.Size(60, 17)
        Me.OptTpReuPresenca_002.TabIndex = 160
        Me.OptTpReuPresenca_002.TabStop = True
        Me.OptTpReuPresenca_002.Text = "Ambas"
        Me.OptTpReuPresenca_002.UseVisualStyleBackColor = False
        '
        'OptTpReuPresenca_001
        '
        Me.OptTpReuPresenca_001.BackColor = System.Drawing.SystemColors.Control
        Me.OptTpReuPresenca_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptTpReuPresenca_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptTpReuPresenca_001.Location = New System.Drawing.Point(244, 0)
        Me.OptTpReuPresenca_001.Name = "OptTpReuPresenca_001"
        Me.OptTpReuPresenca_001.Size = New System.Drawing.Size(97, 17)
        Me.OptTpReuPresenca_001.TabIndex = 159
        Me.OptTpReuPresenca_001.TabStop = True
        Me.OptTpReuPresenca_001.Text = "Extraordinárias"
        Me.OptTpReuPresenca_001.UseVisualStyleBackColor = False
        '
        'OptTpReuPresenca_000
        '
        Me.OptTpReuPresenca_000.BackColor = System.Drawing.SystemColors.Control
        Me.OptTpReuPresenca_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptTpReuPresenca_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptTpReuPresenca_000.Location = New System.Drawing.Point(164, 0)
        Me.OptTpReuPresenca_000.Name = "OptTpReuPresenca_000"
        Me.OptTpReuPresenca_000.Size = New System.Drawing.Size(77, 17)
        Me.OptTpReuPresenca_000.TabIndex = 158
        Me.OptTpReuPresenca_000.TabStop = True
        Me.OptTpReuPresenca_000.Text = "Ordinárias"
        Me.OptTpReuPresenca_000.UseVisualStyleBackColor = False
        '
        'grdPresencaReu
        '
        Me.grdPresencaReu.AllowBigSelection = False
        Me.grdPresencaReu.AllowUserResizing = VBLibrary.MSFlexGridLib.AllowUserResizeSettings.flexResizeColumns
        Me.grdPresencaReu.Appearance = VBLibrary.MSFlexGridLib.AppearanceSettings.flexFlat
        Me.grdPresencaReu.BackColorBkg = System.Drawing.Color.Empty
        Me.grdPresencaReu.BackColorFixed = System.Drawing.Color.Empty
        Me.grdPresencaReu.BackColorSel = System.Drawing.Color.Empty
        Me.grdPresencaReu.BorderStyle = VBLibrary.MSFlexGridLib.BorderStyleSettings.flexBorderNone
        Me.grdPresencaReu.FixedCols = 0
        Me.grdPresencaReu.FocusRect = VBLibrary.MSFlexGridLib.FocusRectSettings.flexFocusNone
        Me.grdPresencaReu.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grdPresencaReu.ForeColorFixed = System.Drawing.Color.Empty
        Me.grdPresencaReu.ForeColorSel = System.Drawing.Color.Empty
        Me.grdPresencaReu.FormatString = Nothing
        Me.grdPresencaReu.GridColor = System.Drawing.Color.Empty
        Me.grdPresencaReu.GridColorFixed = System.Drawing.Color.Empty
        Me.grdPresencaReu.GridLines = VBLibrary.MSFlexGridLib.GridLineSettings.flexGridNone
        Me.grdPresencaReu.GridLinesFixed = VBLibrary.MSFlexGridLib.GridLineSettings.flexGridNone
        Me.grdPresencaReu.GridLineWidth = CType(0, Short)
        Me.grdPresencaReu.HighLight = VBLibrary.MSFlexGridLib.HighLightSettings.flexHighlightNever
        Me.grdPresencaReu.Location = New System.Drawing.Point(12, 20)
        Me.grdPresencaReu.Name = "grdPresencaReu"
        Me.grdPresencaReu.Redraw = False
        Me.grdPresencaReu.SelectionMode = VBLibrary.MSFlexGridLib.SelectionModeSettings.flexSelectionByRow
        Me.grdPresencaReu.Size = New System.Drawing.Size(388, 128)
        Me.grdPresencaReu.TabIndex = 104
        '
        'SSTab2_TabPage5
        '
        Me.SSTab2_TabPage5.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab2_TabPage5.Controls.Add(Me.frmSimulado)
        Me.SSTab2_TabPage5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab2_TabPage5.Location = New System.Drawing.Point(4, 24)
        Me.SSTab2_TabPage5.Name = "SSTab2_TabPage5"
        Me.SSTab2_TabPage5.Size = New System.Drawing.Size(953, 257)
        Me.SSTab2_TabPage5.TabIndex = 5
        Me.SSTab2_TabPage5.Text = "Simulado"
        '
        'frmSimulado
        '
        Me.frmSimulado.BackColor = System.Drawing.SystemColors.Control
        Me.frmSimulado.Controls.Add(Me.frm_021)
        Me.frmSimulado.Controls.Add(Me.frm_022)
        Me.frmSimulado.Controls.Add(Me.frm_019)
        Me.frmSimulado.Controls.Add(Me.frm_018)
        Me.frmSimulado.Controls.Add(Me.frm_020)
        Me.frmSimulado.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frmSimulado.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frmSimulado.Location = New System.Drawing.Point(12, 4)
        Me.frmSimulado.Name = "frmSimulado"
        Me.frmSimulado.Size = New System.Drawing.Size(937, 249)
        Me.frmSimulado.TabIndex = 35
        Me.frmSimulado.TabStop = False
        '
        'frm_021
        '
        Me.frm_021.BackColor = System.Drawing.SystemColors.Control
        Me.frm_021.Controls.Add(Me.picBoxSimulado)
        Me.frm_021.Controls.Add(Me.lstSimuladoAnexos_000)
        Me.frm_021.Controls.Add(Me.cmdExportaAnexoSimu)
        Me.frm_021.Controls.Add(Me.cmdAdicAnexoSimu)
        Me.frm_021.Controls.Add(Me.cmdRemovAnexoSimu)
        Me.frm_021.Controls.Add(Me.cmdDescAtaSimulado)
        Me.frm_021.Enabled = False
        Me.frm_021.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frm_021.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frm_021.Location = New System.Drawing.Point(404, 68)
        Me.frm_021.Name = "frm_021"
        Me.frm_021.Size = New System.Drawing.Size(521, 169)
        Me.frm_021.TabIndex = 138
        Me.frm_021.TabStop = False
        Me.frm_021.Text = "Anexos"
        '
        'picBoxSimulado
        '
        Me.picBoxSimulado.BackColor = System.Drawing.SystemColors.Control
        Me.picBoxSimulado.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picBoxSimulado.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picBoxSimulado.ForeColor = System.Drawing.SystemColors.ControlText
        Me.picBoxSimulado.Location = New System.Drawing.Point(300, 20)
        Me.picBoxSimulado.Name = "picBoxSimulado"
        Me.picBoxSimulado.Size = New System.Drawing.Size(212, 136)
        Me.picBoxSimulado.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picBoxSimulado.TabIndex = 166
        Me.picBoxSimulado.TabStop = False
        '
        'lstSimuladoAnexos_000
        '
        Me.lstSimuladoAnexos_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstSimuladoAnexos_000.ItemDataValues = "lstSimuladoAnexos\r0"
        Me.lstSimuladoAnexos_000.Location = New System.Drawing.Point(12, 20)
        Me.lstSimuladoAnexos_000.Name = "lstSimuladoAnexos_000"
        Me.lstSimuladoAnexos_000.Size = New System.Drawing.Size(281, 108)
        Me.lstSimuladoAnexos_000.TabIndex = 165
        '
        'cmdExportaAnexoSimu
        '
        Me.cmdExportaAnexoSimu.BackColor = System.Drawing.SystemColors.Control
        Me.cmdExportaAnexoSimu.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdExportaAnexoSimu.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdExportaAnexoSimu.Location = New System.Drawing.Point(156, 136)
        Me.cmdExportaAnexoSimu.Name = "cmdExportaAnexoSimu"
        Me.cmdExportaAnexoSimu.Size = New System.Drawing.Size(65, 21)
        Me.cmdExportaAnexoSimu.TabIndex = 162
        Me.cmdExportaAnexoSimu.Text = "Exportar"
        Me.cmdExportaAnexoSimu.UseVisualStyleBackColor = False
        '
        'cmdAdicAnexoSimu
        '
        Me.cmdAdicAnexoSimu.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAdicAnexoSimu.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAdicAnexoSimu.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAdicAnexoSimu.Location = New System.Drawing.Point(12, 136)
        Me.cmdAdicAnexoSimu.Name = "cmdAdicAnexoSimu"
        Me.cmdAdicAnexoSimu.Size = New System.Drawing.Size(69, 21)
        Me.cmdAdicAnexoSimu.TabIndex = 142
        Me.cmdAdicAnexoSimu.Text = "Adicionar"
        Me.cmdAdicAnexoSimu.UseVisualStyleBackColor = False
        '
        'cmdRemovAnexoSimu
        '
        Me.cmdRemovAnexoSimu.BackColor = System.Drawing.SystemColors.Control
        Me.cmdRemovAnexoSimu.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdRemovAnexoSimu.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdRemovAnexoSimu.Location = New System.Drawing.Point(84, 136)
        Me.cmdRemovAnexoSimu.Name = "cmdRemovAnexoSimu"
        Me.cmdRemovAnexoSimu.Size = New System.Drawing.Size(69, 21)
        Me.cmdRemovAnexoSimu.TabIndex = 141
        Me.cmdRemovAnexoSimu.Text = "Remover"
        Me.cmdRemovAnexoSimu.UseVisualStyleBackColor = False
        '
        'cmdDescAtaSimulado
        '
        Me.cmdDescAtaSimulado.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDescAtaSimulado.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDescAtaSimulado.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDescAtaSimulado.Location = New System.Drawing.Point(224, 136)
        Me.cmdDescAtaSimulado.Name = "cmdDescAtaSimulado"
        Me.cmdDescAtaSimulado.Size = New System.Drawing.Size(69, 21)
        Me.cmdDescAtaSimulado.TabIndex = 140
        Me.cmdDescAtaSimulado.Text = "Descrição"
        Me.cmdDescAtaSimulado.UseVisualStyleBackColor = False
        '
        'frm_022
        '
        Me.frm_022.BackColor = System.Drawing.SystemColors.Control
        Me.frm_022.Controls.Add(Me.mskDtSimulado)
        Me.frm_022.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frm_022.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frm_022.Location = New System.Drawing.Point(824, 12)
        Me.frm_022.Name = "frm_022"
        Me.frm_022.Size = New System.Drawing.Size(100, 53)
        Me.frm_022.TabIndex = 136
        Me.frm_022.TabStop = False
        Me.frm_022.Text = "Realização"
        '
        'mskDtSimulado
        '
        Me.mskDtSimulado.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskDtSimulado.HidePromptOnLeave = True
        Me.mskDtSimulado.Location = New System.Drawing.Point(13, 20)
        Me.mskDtSimulado.Mask = "##/##/####"
        Me.mskDtSimulado.Name = "mskDtSimulado"
        Me.mskDtSimulado.ResetOnPrompt = False
        Me.mskDtSimulado.ResetOnSpace = False
        Me.mskDtSimulado.Size = New System.Drawing.Size(77, 20)
        Me.mskDtSimulado.TabIndex = 137
        Me.mskDtSimulado.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'frm_019
        '
        Me.frm_019.BackColor = System.Drawing.SystemColors.Control
        Me.frm_019.Controls.Add(Me.chkMarcaParticipantes)
        Me.frm_019.Controls.Add(Me.lstSimuladoPart)
        Me.frm_019.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frm_019.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frm_019.Location = New System.Drawing.Point(12, 140)
        Me.frm_019.Name = "frm_019"
        Me.frm_019.Size = New System.Drawing.Size(381, 97)
        Me.frm_019.TabIndex = 134
        Me.frm_019.TabStop = False
        Me.frm_019.Text = "Participantes"
        '
        'chkMarcaParticipantes
        '
        Me.chkMarcaParticipantes.BackColor = System.Drawing.SystemColors.Control
        Me.chkMarcaParticipantes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkMarcaParticipantes.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkMarcaParticipantes.Location = New System.Drawing.Point(279, 0)
        Me.chkMarcaParticipantes.Name = "chkMarcaParticipantes"
        Me.chkMarcaParticipantes.Size = New System.Drawing.Size(98, 16)
        Me.chkMarcaParticipantes.TabIndex = 167
        Me.chkMarcaParticipantes.Text = "Marcar Todos"
        Me.chkMarcaParticipantes.UseVisualStyleBackColor = False
        '
        'lstSimuladoPart
        '
        Me.lstSimuladoPart.CheckOnClick = True
        Me.lstSimuladoPart.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstSimuladoPart.ItemDataValues = "lstSimuladoPart\r0"
        Me.lstSimuladoPart.Location = New System.Drawing.Point(12, 20)
        Me.lstSimuladoPart.Name = "lstSimuladoPart"
        Me.lstSimuladoPart.Size = New System.Drawing.Size(358, 64)
        Me.lstSimuladoPart.TabIndex = 135
        '
        'frm_018
        '
        Me.frm_018.BackColor = System.Drawing.SystemColors.Control
        Me.frm_018.Controls.Add(Me.grdSimulado)
        Me.frm_018.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frm_018.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frm_018.Location = New System.Drawing.Point(12, 12)
        Me.frm_018.Name = "frm_018"
        Me.frm_018.Size = New System.Drawing.Size(381, 121)
        Me.frm_018.TabIndex = 132
        Me.frm_018.TabStop = False
        Me.frm_018.Text = "Simulados"
        '
        'grdSimulado
        '
        Me.grdSimulado.AllowBigSelection = False
        Me.grdSimulado.Appearance = VBLibrary.MSFlexGridLib.AppearanceSettings.flexFlat
        Me.grdSimulado.BackColorBkg = System.Drawing.Color.Empty
        Me.grdSimulado.BackColorFixed = System.Drawing.Color.Empty
        Me.grdSimulado.BackColorSel = System.Drawing.Color.Empty
        Me.grdSimulado.BorderStyle = VBLibrary.MSFlexGridLib.BorderStyleSettings.flexBorderNone
        Me.grdSimulado.FixedCols = 0
        Me.grdSimulado.FocusRect = VBLibrary.MSFlexGridLib.FocusRectSettings.flexFocusNone
        Me.grdSimulado.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grdSimulado.ForeColorFixed = System.Drawing.Color.Empty
        Me.grdSimulado.ForeColorSel = System.Drawing.Color.Empty
        Me.grdSimulado.FormatString = Nothing
        Me.grdSimulado.GridColor = System.Drawing.Color.Empty
        Me.grdSimulado.GridColorFixed = System.Drawing.Color.Empty
        Me.grdSimulado.GridLines = VBLibrary.MSFlexGridLib.GridLineSettings.flexGridNone
        Me.grdSimulado.GridLinesFixed = VBLibrary.MSFlexGridLib.GridLineSettings.flexGridNone
        Me.grdSimulado.GridLineWidth = CType(0, Short)
        Me.grdSimulado.HighLight = VBLibrary.MSFlexGridLib.HighLightSettings.flexHighlightNever
        Me.grdSimulado.Location = New System.Drawing.Point(12, 20)
        Me.grdSimulado.Name = "grdSimulado"
        Me.grdSimulado.Redraw = False
        Me.grdSimulado.SelectionMode = VBLibrary.MSFlexGridLib.SelectionModeSettings.flexSelectionByRow
        Me.grdSimulado.Size = New System.Drawing.Size(361, 91)
        Me.grdSimulado.TabIndex = 133
        '
        'frm_020
        '
        Me.frm_020.BackColor = System.Drawing.SystemColors.Control
        Me.frm_020.Controls.Add(Me.txtNroSimulado)
        Me.frm_020.Controls.Add(Me.txtDescSimulado)
        Me.frm_020.Controls.Add(Me.cmdPlst_005)
        Me.frm_020.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frm_020.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frm_020.Location = New System.Drawing.Point(404, 12)
        Me.frm_020.Name = "frm_020"
        Me.frm_020.Size = New System.Drawing.Size(413, 53)
        Me.frm_020.TabIndex = 129
        Me.frm_020.TabStop = False
        Me.frm_020.Text = "Descrição do Simulado"
        '
        'txtNroSimulado
        '
        Me.txtNroSimulado.BackColor = System.Drawing.SystemColors.Menu
        Me.txtNroSimulado.Enabled = False
        Me.txtNroSimulado.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNroSimulado.Location = New System.Drawing.Point(12, 20)
        Me.txtNroSimulado.Name = "txtNroSimulado"
        Me.txtNroSimulado.Size = New System.Drawing.Size(36, 20)
        Me.txtNroSimulado.TabIndex = 166
        Me.txtNroSimulado.TabStop = False
        Me.txtNroSimulado.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtDescSimulado
        '
        Me.txtDescSimulado.Enabled = False
        Me.txtDescSimulado.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDescSimulado.Location = New System.Drawing.Point(53, 20)
        Me.txtDescSimulado.MaxLength = 60
        Me.txtDescSimulado.Name = "txtDescSimulado"
        Me.txtDescSimulado.Size = New System.Drawing.Size(325, 20)
        Me.txtDescSimulado.TabIndex = 131
        '
        'cmdPlst_005
        '
        Me.cmdPlst_005.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPlst_005.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPlst_005.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPlst_005.Location = New System.Drawing.Point(381, 19)
        Me.cmdPlst_005.Name = "cmdPlst_005"
        Me.cmdPlst_005.Picture = CType(resources.GetObject("cmdPlst_005.Picture"), System.Drawing.Image)
        Me.cmdPlst_005.Size = New System.Drawing.Size(24, 22)
        Me.cmdPlst_005.TabIndex = 130
        Me.cmdPlst_005.Text = "..."
        Me.cmdPlst_005.UseVisualStyleBackColor = False
        '
        'SSTab2_TabPage6
        '
        Me.SSTab2_TabPage6.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab2_TabPage6.Controls.Add(Me.frmCadAux)
        Me.SSTab2_TabPage6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab2_TabPage6.Location = New System.Drawing.Point(4, 24)
        Me.SSTab2_TabPage6.Name = "SSTab2_TabPage6"
        Me.SSTab2_TabPage6.Size = New System.Drawing.Size(953, 257)
        Me.SSTab2_TabPage6.TabIndex = 6
        Me.SSTab2_TabPage6.Text = "Cadastros Aux."
        '
        'frmCadAux
        '
        Me.frmCadAux.BackColor = System.Drawing.SystemColors.Control
        Me.frmCadAux.Controls.Add(Me.frm_024)
        Me.frmCadAux.Controls.Add(Me.frm_023)
        Me.frmCadAux.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frmCadAux.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frmCadAux.Location = New System.Drawing.Point(12, 4)
        Me.frmCadAux.Name = "frmCadAux"
        Me.frmCadAux.Size = New System.Drawing.Size(937, 249)
        Me.frmCadAux.TabIndex = 36
        Me.frmCadAux.TabStop = False
        '
        'frm_024
        '
        Me.frm_024.BackColor = System.Drawing.SystemColors.Control
        Me.frm_024.Controls.Add(Me.txtDesSumAux)
        Me.frm_024.Controls.Add(Me.txtDescAux)
        Me.frm_024.Controls.Add(Me.txtCodDescAux)
        Me.frm_024.Controls.Add(Me.Label34)
        Me.frm_024.Controls.Add(Me.Label33)
        Me.frm_024.Controls.Add(Me.Label32)
        Me.frm_024.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frm_024.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frm_024.Location = New System.Drawing.Point(384, 16)
        Me.frm_024.Name = "frm_024"
        Me.frm_024.Size = New System.Drawing.Size(540, 221)
        Me.frm_024.TabIndex = 145
        Me.frm_024.TabStop = False
        Me.frm_024.Text = "Descrição"
        '
        'txtDesSumAux
        '
        Me.txtDesSumAux.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDesSumAux.Location = New System.Drawing.Point(12, 73)
        Me.txtDesSumAux.MaxLength = 2999
        Me.txtDesSumAux.Multiline = True
        Me.txtDesSumAux.Name = "txtDesSumAux"
        Me.txtDesSumAux.ScrollBars = VBLibrary.VBRUN.ScrollBarConstants.vbVertical
        Me.txtDesSumAux.Size = New System.Drawing.Size(514, 140)
        Me.txtDesSumAux.TabIndex = 150
        '
        'txtDescAux
        '
        Me.txtDescAux.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDescAux.Location = New System.Drawing.Point(95, 33)
        Me.txtDescAux.MaxLength = 249
        Me.txtDescAux.Name = "txtDescAux"
        Me.txtDescAux.Size = New System.Drawing.Size(431, 20)
        Me.txtDescAux.TabIndex = 147
        Me.txtDescAux.TabStop = False
        '
        'txtCodDescAux
        '
        Me.txtCodDescAux.BackColor = System.Drawing.SystemColors.Menu
        Me.txtCodDescAux.Enabled = False
        Me.txtCodDescAux.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCodDescAux.Location = New System.Drawing.Point(12, 33)
        Me.txtCodDescAux.MaxLength = 49
        Me.txtCodDescAux.Name = "txtCodDescAux"
        Me.txtCodDescAux.Size = New System.Drawing.Size(76, 20)
        Me.txtCodDescAux.TabIndex = 146
        Me.txtCodDescAux.TabStop = False
        Me.txtCodDescAux.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label34
        '
        Me.Label34.Appearance = VBLibrary.VB6AppearanceConstants.vbFlat
        Me.Label34.AutoSize = True
        Me.Label34.BackColor = System.Drawing.SystemColors.Window
        Me.Label34.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label34.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label34.Location = New System.Drawing.Point(92, 17)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(55, 13)
        Me.Label34.TabIndex = 151
        Me.Label34.Text = "Descrição"
        '
        'Label33
        '
        Me.Label33.Appearance = VBLibrary.VB6AppearanceConstants.vbFlat
        Me.Label33.AutoSize = True
        Me.Label33.BackColor = System.Drawing.SystemColors.Window
        Me.Label33.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label33.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label33.Location = New System.Drawing.Point(10, 57)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(96, 13)
        Me.Label33.TabIndex = 149
        Me.Label33.Text = "Descrição Sumária"
        '
        'Label32
        '
        Me.Label32.Appearance = VBLibrary.VB6AppearanceConstants.vbFlat
        Me.Label32.AutoSize = True
        Me.Label32.BackColor = System.Drawing.SystemColors.Window
        Me.Label32.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label32.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label32.Location = New System.Drawing.Point(9, 17)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(57, 13)
        Me.Label32.TabIndex = 148
        Me.Label32.Text = "Cód.Desc."
        '
        'frm_023
        '
        Me.frm_023.BackColor = System.Drawing.SystemColors.Control
        Me.frm_023.Controls.Add(Me.lstTpCad)
        Me.frm_023.Controls.Add(Me.grdCadAux)
        Me.frm_023.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frm_023.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frm_023.Location = New System.Drawing.Point(12, 16)
        Me.frm_023.Name = "frm_023"
        Me.frm_023.Size = New System.Drawing.Size(361, 221)
        Me.frm_023.TabIndex = 143
        Me.frm_023.TabStop = False
        Me.frm_023.Text = "Tipo de Cadastro"
        '
        'lstTpCad
        '
        Me.lstTpCad.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstTpCad.ItemDataValues = "Função/Cargo\ do\ Brigadista\r0\rMotivo\ da\ Saída\r0\rDescrição\ da\ Atividade\r0" &
    "\rDescrição\ do\ Simulado\r0"
        Me.lstTpCad.Location = New System.Drawing.Point(12, 22)
        Me.lstTpCad.Name = "lstTpCad"
        Me.lstTpCad.Size = New System.Drawing.Size(337, 56)
        Me.lstTpCad.TabIndex = 144
        '
        'grdCadAux
        '
        Me.grdCadAux.AllowBigSelection = False
        Me.grdCadAux.Appearance = VBLibrary.MSFlexGridLib.AppearanceSettings.flexFlat
        Me.grdCadAux.BackColorBkg = System.Drawing.Color.Empty
        Me.grdCadAux.BackColorFixed = System.Drawing.Color.Empty
        Me.grdCadAux.BackColorSel = System.Drawing.Color.Empty
        Me.grdCadAux.BorderStyle = VBLibrary.MSFlexGridLib.BorderStyleSettings.flexBorderNone
        Me.grdCadAux.FixedCols = 0
        Me.grdCadAux.FocusRect = VBLibrary.MSFlexGridLib.FocusRectSettings.flexFocusNone
        Me.grdCadAux.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grdCadAux.ForeColorFixed = System.Drawing.Color.Empty
        Me.grdCadAux.ForeColorSel = System.Drawing.Color.Empty
        Me.grdCadAux.FormatString = Nothing
        Me.grdCadAux.GridColor = System.Drawing.Color.Empty
        Me.grdCadAux.GridColorFixed = System.Drawing.Color.Empty
        Me.grdCadAux.GridLines = VBLibrary.MSFlexGridLib.GridLineSettings.flexGridNone
        Me.grdCadAux.GridLinesFixed = VBLibrary.MSFlexGridLib.GridLineSettings.flexGridNone
        Me.grdCadAux.GridLineWidth = CType(0, Short)
        Me.grdCadAux.HighLight = VBLibrary.MSFlexGridLib.HighLightSettings.flexHighlightNever
        Me.grdCadAux.Location = New System.Drawing.Point(12, 89)
        Me.grdCadAux.Name = "grdCadAux"
        Me.grdCadAux.Redraw = False
        Me.grdCadAux.SelectionMode = VBLibrary.MSFlexGridLib.SelectionModeSettings.flexSelectionByRow
        Me.grdCadAux.Size = New System.Drawing.Size(338, 123)
        Me.grdCadAux.TabIndex = 152
        '
        'CommonDialog1_old
        '
        Me.CommonDialog1_old.ColorDialog = Nothing
        Me.CommonDialog1_old.FontDialog = Nothing
        Me.CommonDialog1_old.FontSize = 8.0!
        Me.CommonDialog1_old.Name = "CommonDialog1"
        Me.CommonDialog1_old.Name6 = "CommonDialog1"
        Me.CommonDialog1_old.OpenFileDialog = Nothing
        Me.CommonDialog1_old.ParentForm = Me
        Me.CommonDialog1_old.PrintDialog = Nothing
        Me.CommonDialog1_old.SaveFileDialog = Nothing
        '
        'f77BRGDI_Cadastro
        '
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.vbFixedSingle
        Me.ClientSize = New System.Drawing.Size(978, 609)
        Me.Controls.Add(Me.CRTBAR1)
        Me.Controls.Add(Me.Picture1)
        Me.Controls.Add(Me.SSTab1)
        Me.Controls.Add(Me.frm_025)
        Me.Controls.Add(Me.PL1)
        Me.Controls.Add(Me.SSTab2)
        Me.HelpContextID = 70110000
        Me.MaxButton = False
        Me.MDIChild = True
        Me.Name = "f77BRGDI_Cadastro"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Tag = "7103000"
        Me.Text = "Cadastros"
        CType(Me.SSTab1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SSTab1.ResumeLayout(False)
        Me.SSTab1_TabPage0.ResumeLayout(False)
        Me.frEdicao.ResumeLayout(False)
        Me.frEdicao.PerformLayout()
        Me.frm_028.ResumeLayout(False)
        Me.frm_028.PerformLayout()
        Me.frm_029.ResumeLayout(False)
        Me.frm_029.PerformLayout()
        Me.SSTab1_TabPage1.ResumeLayout(False)
        Me.frm_026.ResumeLayout(False)
        Me.frm_013.ResumeLayout(False)
        Me.frm_017.ResumeLayout(False)
        Me.frm_017.PerformLayout()
        Me.frm_025.ResumeLayout(False)
        CType(Me.grdBrigada, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Picture1.ResumeLayout(False)
        Me.Picture1.PerformLayout()
        CType(Me.PL1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SSTab2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SSTab2.ResumeLayout(False)
        Me.SSTab2_TabPage0.ResumeLayout(False)
        Me.frmMembros.ResumeLayout(False)
        Me.frmMembros.PerformLayout()
        Me.frm_027.ResumeLayout(False)
        Me.frm_027.PerformLayout()
        Me.frm_001.ResumeLayout(False)
        CType(Me.grdMembros, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CRMATR1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SSTab2_TabPage1.ResumeLayout(False)
        Me.frmAtividades.ResumeLayout(False)
        Me.frmAtividades.PerformLayout()
        Me.frm_002.ResumeLayout(False)
        Me.frm_002.PerformLayout()
        Me.frm_003.ResumeLayout(False)
        Me.frm_003.PerformLayout()
        Me.frm_005.ResumeLayout(False)
        Me.frm_004.ResumeLayout(False)
        Me.frm_004.PerformLayout()
        CType(Me.grdAtividades, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SSTab2_TabPage2.ResumeLayout(False)
        Me.frmCalendario.ResumeLayout(False)
        Me.frm_009.ResumeLayout(False)
        Me.frm_010.ResumeLayout(False)
        Me.frm_011.ResumeLayout(False)
        Me.frm_011.PerformLayout()
        Me.frm_007.ResumeLayout(False)
        Me.frm_007.PerformLayout()
        Me.frm_008.ResumeLayout(False)
        Me.frm_008.PerformLayout()
        Me.frm_006.ResumeLayout(False)
        Me.frm_006.PerformLayout()
        CType(Me.grdCalendario, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SSTab2_TabPage3.ResumeLayout(False)
        Me.frmReunioes.ResumeLayout(False)
        Me.frm_014.ResumeLayout(False)
        CType(Me.picBoxReunioes, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frm_012.ResumeLayout(False)
        Me.frm_012.PerformLayout()
        CType(Me.grdReunioes, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SSTab2_TabPage4.ResumeLayout(False)
        Me.frmPresencas.ResumeLayout(False)
        Me.frmOptPrese_000.ResumeLayout(False)
        Me.frm_016.ResumeLayout(False)
        Me.frm_016.PerformLayout()
        Me.frm_015.ResumeLayout(False)
        CType(Me.grdPresencaMembro, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frm_000.ResumeLayout(False)
        CType(Me.grdPresencaReu, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SSTab2_TabPage5.ResumeLayout(False)
        Me.frmSimulado.ResumeLayout(False)
        Me.frm_021.ResumeLayout(False)
        CType(Me.picBoxSimulado, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frm_022.ResumeLayout(False)
        Me.frm_022.PerformLayout()
        Me.frm_019.ResumeLayout(False)
        Me.frm_018.ResumeLayout(False)
        CType(Me.grdSimulado, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frm_020.ResumeLayout(False)
        Me.frm_020.PerformLayout()
        Me.SSTab2_TabPage6.ResumeLayout(False)
        Me.frmCadAux.ResumeLayout(False)
        Me.frm_024.ResumeLayout(False)
        Me.frm_024.PerformLayout()
        Me.frm_023.ResumeLayout(False)
        CType(Me.grdCadAux, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
