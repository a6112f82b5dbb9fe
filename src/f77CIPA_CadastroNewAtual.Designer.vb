Partial Friend Class f77CIPA_CadastroNewAtual
    Inherits VBLibrary.VB6Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f77CIPA_CadastroNewAtual))
        Me.frEdicao = New VBLibrary.VB6Frame()
        Me.Frame5 = New VBLibrary.VB6Frame()
        Me.txtNroColaboradores = New VBLibrary.VB6TextBox()
        Me.TxtCnae = New VBLibrary.VB6TextBox()
        Me.TxtGrupoCipa = New VBLibrary.VB6TextBox()
        Me.txtNroSuplentes = New VBLibrary.VB6TextBox()
        Me.txtNroTitulares = New VBLibrary.VB6TextBox()
        Me.Label28 = New VBLibrary.VB6Label()
        Me.Label26 = New VBLibrary.VB6Label()
        Me.Label27 = New VBLibrary.VB6Label()
        Me.Label25 = New VBLibrary.VB6Label()
        Me.Label1 = New VBLibrary.VB6Label()
        Me.frmRel1 = New VBLibrary.VB6Frame()
        Me.frm4 = New VBLibrary.VB6Frame()
        Me.txtOcorrencia = New VBLibrary.VB6TextBox()
        Me.txtPresenca = New VBLibrary.VB6TextBox()
        Me.txtHrIni = New VBLibrary.VB6MaskEdBox()
        Me.txtHrFim = New VBLibrary.VB6MaskEdBox()
        Me.Label24 = New VBLibrary.VB6Label()
        Me.Label22 = New VBLibrary.VB6Label()
        Me.Label17 = New VBLibrary.VB6Label()
        Me.Label18 = New VBLibrary.VB6Label()
        Me.frm6 = New VBLibrary.VB6Frame()
        Me.txtEleicao = New VBLibrary.VB6TextBox()
        Me.Label23 = New VBLibrary.VB6Label()
        Me.frm2 = New VBLibrary.VB6Frame()
        Me.txtLocalEleicao = New VBLibrary.VB6TextBox()
        Me.txtDataConvocacao = New VBLibrary.VB6MaskEdBox()
        Me.txtHrconvocacao = New VBLibrary.VB6MaskEdBox()
        Me.txtDataInsc = New VBLibrary.VB6MaskEdBox()
        Me.Label20 = New VBLibrary.VB6Label()
        Me.Label13 = New VBLibrary.VB6Label()
        Me.lblHrR = New VBLibrary.VB6Label()
        Me.Label12 = New VBLibrary.VB6Label()
        Me.frm3 = New VBLibrary.VB6Frame()
        Me.txtdataFicha = New VBLibrary.VB6MaskEdBox()
        Me.txtFimFicha = New VBLibrary.VB6MaskEdBox()
        Me.txtIniFicha = New VBLibrary.VB6MaskEdBox()
        Me.Label15 = New VBLibrary.VB6Label()
        Me.Label14 = New VBLibrary.VB6Label()
        Me.Label16 = New VBLibrary.VB6Label()
        Me.frm5 = New VBLibrary.VB6Frame()
        Me.txtTreinamento = New VBLibrary.VB6TextBox()
        Me.txtDataAta = New VBLibrary.VB6MaskEdBox()
        Me.Label21 = New VBLibrary.VB6Label()
        Me.Label19 = New VBLibrary.VB6Label()
        Me.frm1 = New VBLibrary.VB6Frame()
        Me.txtDataEditalComissao = New VBLibrary.VB6MaskEdBox()
        Me.Label4 = New VBLibrary.VB6Label()
        Me.opProcEleitoral_001 = New VBLibrary.VB6OptionButton()
        Me.opProcEleitoral_002 = New VBLibrary.VB6OptionButton()
        Me.opProcEleitoral_003 = New VBLibrary.VB6OptionButton()
        Me.opProcEleitoral_004 = New VBLibrary.VB6OptionButton()
        Me.opProcEleitoral_005 = New VBLibrary.VB6OptionButton()
        Me.opProcEleitoral_006 = New VBLibrary.VB6OptionButton()
        Me.opProcEleitoral_007 = New VBLibrary.VB6OptionButton()
        Me.opProcEleitoral_008 = New VBLibrary.VB6OptionButton()
        Me.opProcEleitoral_009 = New VBLibrary.VB6OptionButton()
        Me.opProcEleitoral_010 = New VBLibrary.VB6OptionButton()
        Me.frmRel2 = New VBLibrary.VB6Frame()
        Me.Frame6 = New VBLibrary.VB6Frame()
        Me.frm7 = New VBLibrary.VB6Frame()
        Me.cmdPlst_002 = New VBLibrary.VB6CommandButton()
        Me.txtDataReuOrd = New VBLibrary.VB6MaskEdBox()
        Me.lblDataReu = New VBLibrary.VB6Label()
        Me.opGestaoCipa_003 = New VBLibrary.VB6OptionButton()
        Me.opGestaoCipa_004 = New VBLibrary.VB6OptionButton()
        Me.opGestaoCipa_005 = New VBLibrary.VB6OptionButton()
        Me.opGestaoCipa_006 = New VBLibrary.VB6OptionButton()
        Me.opGestaoCipa_000 = New VBLibrary.VB6OptionButton()
        Me.opGestaoCipa_001 = New VBLibrary.VB6OptionButton()
        Me.opGestaoCipa_002 = New VBLibrary.VB6OptionButton()
        Me.Frame4 = New VBLibrary.VB6Frame()
        Me.txtDataVotacao = New VBLibrary.VB6MaskEdBox()
        Me.Label11 = New VBLibrary.VB6Label()
        Me.Frame2 = New VBLibrary.VB6Frame()
        Me.cmdMembros = New VBLibrary.VB6CommandButton()
        Me.cmdSipat = New VBLibrary.VB6CommandButton()
        Me.cmdPresenca = New VBLibrary.VB6CommandButton()
        Me.cmdAtaOrd = New VBLibrary.VB6CommandButton()
        Me.cmdAtaExtraOrd = New VBLibrary.VB6CommandButton()
        Me.cmdReuOrd = New VBLibrary.VB6CommandButton()
        Me.cmdAtividades = New VBLibrary.VB6CommandButton()
        Me.frProcessoEleitoral = New VBLibrary.VB6Frame()
        Me.Frame3 = New VBLibrary.VB6Frame()
        Me.txVotosNulos = New VBLibrary.VB6TextBox()
        Me.txVotosBrancos = New VBLibrary.VB6TextBox()
        Me.Label8 = New VBLibrary.VB6Label()
        Me.Label9 = New VBLibrary.VB6Label()
        Me.cmdPlst_001 = New VBLibrary.VB6CommandButton()
        Me.txCodAnteriorCIPA = New VBLibrary.VB6TextBox()
        Me.cmdCandidatos = New VBLibrary.VB6CommandButton()
        Me.cmdComiEle = New VBLibrary.VB6CommandButton()
        Me.cmdCronograma = New VBLibrary.VB6CommandButton()
        Me.lblNomAnteriorCIPA = New VBLibrary.VB6Label()
        Me.Label7 = New VBLibrary.VB6Label()
        Me.Frame1 = New VBLibrary.VB6Frame()
        Me.txeDataFim = New VBLibrary.VB6MaskEdBox()
        Me.txeDataInicio = New VBLibrary.VB6MaskEdBox()
        Me.Label10 = New VBLibrary.VB6Label()
        Me.cmdPlst_000 = New VBLibrary.VB6CommandButton()
        Me.txCodLotac = New VBLibrary.VB6TextBox()
        Me.txDescricao = New VBLibrary.VB6TextBox()
        Me.txCodCIPA = New VBLibrary.VB6TextBox()
        Me.cbFilial = New VBLibrary.VB6ComboBox()
        Me.lblLotacao = New VBLibrary.VB6Label()
        Me.Label3 = New VBLibrary.VB6Label()
        Me.Label2 = New VBLibrary.VB6Label()
        Me.lbLotacao = New VBLibrary.VB6Label()
        Me.lbFilial = New VBLibrary.VB6Label()
        Me.CRTBAR1 = New CRToolBar80.CRTBAR()
        Me.Picture1 = New VBLibrary.VB6PictureBox()
        Me.Label5 = New VBLibrary.VB6Label()
        Me.Label6 = New VBLibrary.VB6Label()
        Me.grCIPA = New VBLibrary.VB6MSFlexGrid()
        Me.PL1 = New CRPLst80.PL()
        Me.frEdicao.SuspendLayout()
        Me.Frame5.SuspendLayout()
        Me.frmRel1.SuspendLayout()
        Me.frm4.SuspendLayout()
        Me.frm6.SuspendLayout()
        Me.frm2.SuspendLayout()
        Me.frm3.SuspendLayout()
        Me.frm5.SuspendLayout()
        Me.frm1.SuspendLayout()
        Me.frmRel2.SuspendLayout()
        Me.Frame6.SuspendLayout()
        Me.frm7.SuspendLayout()
        Me.Frame4.SuspendLayout()
        Me.Frame2.SuspendLayout()
        Me.frProcessoEleitoral.SuspendLayout()
        Me.Frame3.SuspendLayout()
        Me.Frame1.SuspendLayout()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Picture1.SuspendLayout()
        CType(Me.grCIPA, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PL1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'frEdicao
        '
        Me.frEdicao.BackColor = System.Drawing.SystemColors.Control
        Me.frEdicao.Controls.Add(Me.Frame5)
        Me.frEdicao.Controls.Add(Me.frmRel1)
        Me.frEdicao.Controls.Add(Me.frmRel2)
        Me.frEdicao.Controls.Add(Me.Frame4)
        Me.frEdicao.Controls.Add(Me.Frame2)
        Me.frEdicao.Controls.Add(Me.frProcessoEleitoral)
        Me.frEdicao.Controls.Add(Me.Frame1)
        Me.frEdicao.Controls.Add(Me.cmdPlst_000)
        Me.frEdicao.Controls.Add(Me.txCodLotac)
        Me.frEdicao.Controls.Add(Me.txDescricao)
        Me.frEdicao.Controls.Add(Me.txCodCIPA)
        Me.frEdicao.Controls.Add(Me.cbFilial)
        Me.frEdicao.Controls.Add(Me.lblLotacao)
        Me.frEdicao.Controls.Add(Me.Label3)
        Me.frEdicao.Controls.Add(Me.Label2)
        Me.frEdicao.Controls.Add(Me.lbLotacao)
        Me.frEdicao.Controls.Add(Me.lbFilial)
        Me.frEdicao.Enabled = False
        Me.frEdicao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frEdicao.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frEdicao.Location = New System.Drawing.Point(372, 84)
        Me.frEdicao.Name = "frEdicao"
        Me.frEdicao.Size = New System.Drawing.Size(607, 514)
        Me.frEdicao.TabIndex = 8
        Me.frEdicao.TabStop = False
        '
        'Frame5
        '
        Me.Frame5.BackColor = System.Drawing.SystemColors.Control
        Me.Frame5.Controls.Add(Me.txtNroColaboradores)
        Me.Frame5.Controls.Add(Me.TxtCnae)
        Me.Frame5.Controls.Add(Me.TxtGrupoCipa)
        Me.Frame5.Controls.Add(Me.txtNroSuplentes)
        Me.Frame5.Controls.Add(Me.txtNroTitulares)
        Me.Frame5.Controls.Add(Me.Label28)
        Me.Frame5.Controls.Add(Me.Label26)
        Me.Frame5.Controls.Add(Me.Label27)
        Me.Frame5.Controls.Add(Me.Label25)
        Me.Frame5.Controls.Add(Me.Label1)
        Me.Frame5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame5.Location = New System.Drawing.Point(10, 440)
        Me.Frame5.Name = "Frame5"
        Me.Frame5.Size = New System.Drawing.Size(331, 61)
        Me.Frame5.TabIndex = 104
        Me.Frame5.TabStop = False
        Me.Frame5.Text = "Grupo e Dimensionamento da CIPA"
        '
        'txtNroColaboradores
        '
        Me.txtNroColaboradores.Enabled = False
        Me.txtNroColaboradores.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNroColaboradores.Location = New System.Drawing.Point(245, 33)
        Me.txtNroColaboradores.MaxLength = 8
        Me.txtNroColaboradores.Name = "txtNroColaboradores"
        Me.txtNroColaboradores.Size = New System.Drawing.Size(73, 20)
        Me.txtNroColaboradores.TabIndex = 113
        Me.txtNroColaboradores.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.txtNroColaboradores, "Colaboradores em Regime de CLT")
        '
        'TxtCnae
        '
        Me.TxtCnae.Enabled = False
        Me.TxtCnae.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtCnae.Location = New System.Drawing.Point(10, 33)
        Me.TxtCnae.MaxLength = 60
        Me.TxtCnae.Name = "TxtCnae"
        Me.TxtCnae.Size = New System.Drawing.Size(60, 20)
        Me.TxtCnae.TabIndex = 111
        Me.TxtCnae.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TxtGrupoCipa
        '
        Me.TxtGrupoCipa.Enabled = False
        Me.TxtGrupoCipa.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtGrupoCipa.Location = New System.Drawing.Point(75, 33)
        Me.TxtGrupoCipa.MaxLength = 60
        Me.TxtGrupoCipa.Name = "TxtGrupoCipa"
        Me.TxtGrupoCipa.Size = New System.Drawing.Size(50, 20)
        Me.TxtGrupoCipa.TabIndex = 109
        Me.TxtGrupoCipa.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtNroSuplentes
        '
        Me.txtNroSuplentes.Enabled = False
        Me.txtNroSuplentes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNroSuplentes.Location = New System.Drawing.Point(187, 33)
        Me.txtNroSuplentes.MaxLength = 8
        Me.txtNroSuplentes.Name = "txtNroSuplentes"
        Me.txtNroSuplentes.Size = New System.Drawing.Size(53, 20)
        Me.txtNroSuplentes.TabIndex = 106
        Me.txtNroSuplentes.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtNroTitulares
        '
        Me.txtNroTitulares.Enabled = False
        Me.txtNroTitulares.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNroTitulares.Location = New System.Drawing.Point(130, 33)
        Me.txtNroTitulares.MaxLength = 8
        Me.txtNroTitulares.Name = "txtNroTitulares"
        Me.txtNroTitulares.Size = New System.Drawing.Size(53, 20)
        Me.txtNroTitulares.TabIndex = 105
        Me.txtNroTitulares.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label28
        '
        Me.Label28.Appearance = VBLibrary.VB6AppearanceConstants.vbFlat
        Me.Label28.AutoSize = True
        Me.Label28.BackColor = System.Drawing.SystemColors.Window
        Me.Label28.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label28.Location = New System.Drawing.Point(243, 18)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(75, 13)
        Me.Label28.TabIndex = 114
        Me.Label28.Text = "Colaboradores"
        Me.ToolTip1.SetToolTip(Me.Label28, "Colaboradores em Regime de CLT")
        '
        'Label26
        '
        Me.Label26.Appearance = VBLibrary.VB6AppearanceConstants.vbFlat
        Me.Label26.AutoSize = True
        Me.Label26.BackColor = System.Drawing.SystemColors.Window
        Me.Label26.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label26.Location = New System.Drawing.Point(8, 18)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(36, 13)
        Me.Label26.TabIndex = 112
        Me.Label26.Text = "CNAE"
        Me.ToolTip1.SetToolTip(Me.Label26, "Parâmetro de filiais número 40")
        '
        'Label27
        '
        Me.Label27.Appearance = VBLibrary.VB6AppearanceConstants.vbFlat
        Me.Label27.AutoSize = True
        Me.Label27.BackColor = System.Drawing.SystemColors.Window
        Me.Label27.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label27.Location = New System.Drawing.Point(72, 18)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(36, 13)
        Me.Label27.TabIndex = 110
        Me.Label27.Text = "Grupo"
        '
        'Label25
        '
        Me.Label25.Appearance = VBLibrary.VB6AppearanceConstants.vbFlat
        Me.Label25.AutoSize = True
        Me.Label25.BackColor = System.Drawing.SystemColors.Window
        Me.Label25.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label25.Location = New System.Drawing.Point(127, 18)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(47, 13)
        Me.Label25.TabIndex = 108
        Me.Label25.Text = "Titulares"
        '
        'Label1
        '
        Me.Label1.Appearance = VBLibrary.VB6AppearanceConstants.vbFlat
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Window
        Me.Label1.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label1.Location = New System.Drawing.Point(184, 18)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(54, 13)
        Me.Label1.TabIndex = 107
        Me.Label1.Text = "Suplentes"
        '
        'frmRel1
        '
        Me.frmRel1.BackColor = System.Drawing.SystemColors.Control
        Me.frmRel1.Controls.Add(Me.frm4)
        Me.frmRel1.Controls.Add(Me.frm6)
        Me.frmRel1.Controls.Add(Me.frm2)
        Me.frmRel1.Controls.Add(Me.frm3)
        Me.frmRel1.Controls.Add(Me.frm5)
        Me.frmRel1.Controls.Add(Me.frm1)
        Me.frmRel1.Controls.Add(Me.opProcEleitoral_001)
        Me.frmRel1.Controls.Add(Me.opProcEleitoral_002)
        Me.frmRel1.Controls.Add(Me.opProcEleitoral_003)
        Me.frmRel1.Controls.Add(Me.opProcEleitoral_004)
        Me.frmRel1.Controls.Add(Me.opProcEleitoral_005)
        Me.frmRel1.Controls.Add(Me.opProcEleitoral_006)
        Me.frmRel1.Controls.Add(Me.opProcEleitoral_007)
        Me.frmRel1.Controls.Add(Me.opProcEleitoral_008)
        Me.frmRel1.Controls.Add(Me.opProcEleitoral_009)
        Me.frmRel1.Controls.Add(Me.opProcEleitoral_010)
        Me.frmRel1.Enabled = False
        Me.frmRel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frmRel1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frmRel1.Location = New System.Drawing.Point(350, 20)
        Me.frmRel1.Name = "frmRel1"
        Me.frmRel1.Size = New System.Drawing.Size(245, 237)
        Me.frmRel1.TabIndex = 44
        Me.frmRel1.TabStop = False
        Me.frmRel1.Text = "Relatórios do processo eleitoral"
        '
        'frm4
        '
        Me.frm4.BackColor = System.Drawing.SystemColors.Control
        Me.frm4.Controls.Add(Me.txtOcorrencia)
        Me.frm4.Controls.Add(Me.txtPresenca)
        Me.frm4.Controls.Add(Me.txtHrIni)
        Me.frm4.Controls.Add(Me.txtHrFim)
        Me.frm4.Controls.Add(Me.Label24)
        Me.frm4.Controls.Add(Me.Label22)
        Me.frm4.Controls.Add(Me.Label17)
        Me.frm4.Controls.Add(Me.Label18)
        Me.frm4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frm4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frm4.Location = New System.Drawing.Point(44, 20)
        Me.frm4.Name = "frm4"
        Me.frm4.Size = New System.Drawing.Size(191, 106)
        Me.frm4.TabIndex = 86
        Me.frm4.TabStop = False
        Me.frm4.Text = "Ata de Eleição"
        Me.frm4.Visible = False
        '
        'txtOcorrencia
        '
        Me.txtOcorrencia.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOcorrencia.Location = New System.Drawing.Point(11, 72)
        Me.txtOcorrencia.MaxLength = 250
        Me.txtOcorrencia.Name = "txtOcorrencia"
        Me.txtOcorrencia.Size = New System.Drawing.Size(170, 20)
        Me.txtOcorrencia.TabIndex = 91
        '
        'txtPresenca
        '
        Me.txtPresenca.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPresenca.Location = New System.Drawing.Point(121, 33)
        Me.txtPresenca.MaxLength = 8
        Me.txtPresenca.Name = "txtPresenca"
        Me.txtPresenca.Size = New System.Drawing.Size(58, 20)
        Me.txtPresenca.TabIndex = 90
        Me.txtPresenca.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtHrIni
        '
        Me.txtHrIni.ClipMode = VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
        Me.txtHrIni.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.txtHrIni.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHrIni.HidePromptOnLeave = True
        Me.txtHrIni.Location = New System.Drawing.Point(10, 33)
        Me.txtHrIni.Mask = "##:##"
        Me.txtHrIni.Name = "txtHrIni"
        Me.txtHrIni.ResetOnPrompt = False
        Me.txtHrIni.ResetOnSpace = False
        Me.txtHrIni.Size = New System.Drawing.Size(47, 20)
        Me.txtHrIni.TabIndex = 87
        Me.txtHrIni.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'txtHrFim
        '
        Me.txtHrFim.ClipMode = VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
        Me.txtHrFim.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.txtHrFim.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHrFim.HidePromptOnLeave = True
        Me.txtHrFim.Location = New System.Drawing.Point(65, 33)
        Me.txtHrFim.Mask = "##:##"
        Me.txtHrFim.Name = "txtHrFim"
        Me.txtHrFim.ResetOnPrompt = False
        Me.txtHrFim.ResetOnSpace = False
        Me.txtHrFim.Size = New System.Drawing.Size(47, 20)
        Me.txtHrFim.TabIndex = 89
        Me.txtHrFim.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.BackColor = System.Drawing.SystemColors.Control
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label24.Location = New System.Drawing.Point(7, 56)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(64, 13)
        Me.Label24.TabIndex = 103
        Me.Label24.Text = "Ocorrencias"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.BackColor = System.Drawing.SystemColors.Control
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label22.Location = New System.Drawing.Point(118, 17)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(52, 13)
        Me.Label22.TabIndex = 102
        Me.Label22.Text = "Presença"
        '
        'Label17
        '
        Me.Label17.Appearance = VBLibrary.VB6AppearanceConstants.vbFlat
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.SystemColors.Window
        Me.Label17.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label17.Location = New System.Drawing.Point(62, 17)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(49, 13)
        Me.Label17.TabIndex = 92
        Me.Label17.Text = "Hora Fim"
        '
        'Label18
        '
        Me.Label18.Appearance = VBLibrary.VB6AppearanceConstants.vbFlat
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.SystemColors.Window
        Me.Label18.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label18.Location = New System.Drawing.Point(7, 17)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(44, 13)
        Me.Label18.TabIndex = 88
        Me.Label18.Text = "Hora Ini"
        '
        'frm6
        '
        Me.frm6.BackColor = System.Drawing.SystemColors.Control
        Me.frm6.Controls.Add(Me.txtEleicao)
        Me.frm6.Controls.Add(Me.Label23)
        Me.frm6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frm6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frm6.Location = New System.Drawing.Point(44, 20)
        Me.frm6.Name = "frm6"
        Me.frm6.Size = New System.Drawing.Size(191, 66)
        Me.frm6.TabIndex = 99
        Me.frm6.TabStop = False
        Me.frm6.Text = "Edital Convocação da Eleição"
        Me.frm6.Visible = False
        '
        'txtEleicao
        '
        Me.txtEleicao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEleicao.Location = New System.Drawing.Point(10, 32)
        Me.txtEleicao.MaxLength = 60
        Me.txtEleicao.Name = "txtEleicao"
        Me.txtEleicao.Size = New System.Drawing.Size(170, 20)
        Me.txtEleicao.TabIndex = 100
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.BackColor = System.Drawing.SystemColors.Control
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label23.Location = New System.Drawing.Point(10, 20)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(86, 13)
        Me.Label23.TabIndex = 101
        Me.Label23.Text = "Local da Eleição"
        '
        'frm2
        '
        Me.frm2.BackColor = System.Drawing.SystemColors.Control
        Me.frm2.Controls.Add(Me.txtLocalEleicao)
        Me.frm2.Controls.Add(Me.txtDataConvocacao)
        Me.frm2.Controls.Add(Me.txtHrconvocacao)
        Me.frm2.Controls.Add(Me.txtDataInsc)
        Me.frm2.Controls.Add(Me.Label20)
        Me.frm2.Controls.Add(Me.Label13)
        Me.frm2.Controls.Add(Me.lblHrR)
        Me.frm2.Controls.Add(Me.Label12)
        Me.frm2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frm2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frm2.Location = New System.Drawing.Point(44, 20)
        Me.frm2.Name = "frm2"
        Me.frm2.Size = New System.Drawing.Size(191, 111)
        Me.frm2.TabIndex = 71
        Me.frm2.TabStop = False
        Me.frm2.Text = "Edital Convocação Candidatos"
        Me.frm2.Visible = False
        '
        'txtLocalEleicao
        '
        Me.txtLocalEleicao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLocalEleicao.Location = New System.Drawing.Point(10, 77)
        Me.txtLocalEleicao.MaxLength = 60
        Me.txtLocalEleicao.Name = "txtLocalEleicao"
        Me.txtLocalEleicao.Size = New System.Drawing.Size(125, 20)
        Me.txtLocalEleicao.TabIndex = 74
        '
        'txtDataConvocacao
        '
        Me.txtDataConvocacao.AllowPromptAsInput = False
        Me.txtDataConvocacao.ClipMode = VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
        Me.txtDataConvocacao.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.txtDataConvocacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDataConvocacao.HidePromptOnLeave = True
        Me.txtDataConvocacao.Location = New System.Drawing.Point(10, 33)
        Me.txtDataConvocacao.Mask = "##/##/####"
        Me.txtDataConvocacao.Name = "txtDataConvocacao"
        Me.txtDataConvocacao.ResetOnPrompt = False
        Me.txtDataConvocacao.ResetOnSpace = False
        Me.txtDataConvocacao.Size = New System.Drawing.Size(82, 20)
        Me.txtDataConvocacao.TabIndex = 72
        Me.txtDataConvocacao.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'txtHrconvocacao
        '
        Me.txtHrconvocacao.ClipMode = VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
        Me.txtHrconvocacao.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.txtHrconvocacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHrconvocacao.Format = "hh:mm"
        Me.txtHrconvocacao.HidePromptOnLeave = True
        Me.txtHrconvocacao.Location = New System.Drawing.Point(140, 78)
        Me.txtHrconvocacao.Mask = "##:##"
        Me.txtHrconvocacao.Name = "txtHrconvocacao"
        Me.txtHrconvocacao.ResetOnPrompt = False
        Me.txtHrconvocacao.ResetOnSpace = False
        Me.txtHrconvocacao.Size = New System.Drawing.Size(42, 20)
        Me.txtHrconvocacao.TabIndex = 75
        Me.txtHrconvocacao.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'txtDataInsc
        '
        Me.txtDataInsc.AllowPromptAsInput = False
        Me.txtDataInsc.ClipMode = VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
        Me.txtDataInsc.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.txtDataInsc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDataInsc.HidePromptOnLeave = True
        Me.txtDataInsc.Location = New System.Drawing.Point(100, 33)
        Me.txtDataInsc.Mask = "##/##/####"
        Me.txtDataInsc.Name = "txtDataInsc"
        Me.txtDataInsc.ResetOnPrompt = False
        Me.txtDataInsc.ResetOnSpace = False
        Me.txtDataInsc.Size = New System.Drawing.Size(82, 20)
        Me.txtDataInsc.TabIndex = 73
        Me.txtDataInsc.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'Label20
        '
        Me.Label20.BackColor = System.Drawing.SystemColors.Control
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label20.Location = New System.Drawing.Point(100, 20)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(81, 21)
        Me.Label20.TabIndex = 98
        Me.Label20.Text = "Data Inscrição"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.SystemColors.Control
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(10, 65)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(94, 13)
        Me.Label13.TabIndex = 78
        Me.Label13.Text = "Local da Inscrição"
        '
        'lblHrR
        '
        Me.lblHrR.Appearance = VBLibrary.VB6AppearanceConstants.vbFlat
        Me.lblHrR.AutoSize = True
        Me.lblHrR.BackColor = System.Drawing.SystemColors.Window
        Me.lblHrR.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.lblHrR.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHrR.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblHrR.Location = New System.Drawing.Point(140, 65)
        Me.lblHrR.Name = "lblHrR"
        Me.lblHrR.Size = New System.Drawing.Size(30, 13)
        Me.lblHrR.TabIndex = 77
        Me.lblHrR.Text = "Hora"
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.SystemColors.Control
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(10, 20)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(76, 21)
        Me.Label12.TabIndex = 76
        Me.Label12.Text = "Data do Edital"
        '
        'frm3
        '
        Me.frm3.BackColor = System.Drawing.SystemColors.Control
        Me.frm3.Controls.Add(Me.txtdataFicha)
        Me.frm3.Controls.Add(Me.txtFimFicha)
        Me.frm3.Controls.Add(Me.txtIniFicha)
        Me.frm3.Controls.Add(Me.Label15)
        Me.frm3.Controls.Add(Me.Label14)
        Me.frm3.Controls.Add(Me.Label16)
        Me.frm3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frm3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frm3.Location = New System.Drawing.Point(44, 20)
        Me.frm3.Name = "frm3"
        Me.frm3.Size = New System.Drawing.Size(191, 111)
        Me.frm3.TabIndex = 79
        Me.frm3.TabStop = False
        Me.frm3.Text = "Ficha de Inscrição"
        Me.frm3.Visible = False
        '
        'txtdataFicha
        '
        Me.txtdataFicha.AllowPromptAsInput = False
        Me.txtdataFicha.ClipMode = VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
        Me.txtdataFicha.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.txtdataFicha.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtdataFicha.HidePromptOnLeave = True
        Me.txtdataFicha.Location = New System.Drawing.Point(10, 38)
        Me.txtdataFicha.Mask = "##/##/####"
        Me.txtdataFicha.Name = "txtdataFicha"
        Me.txtdataFicha.ResetOnPrompt = False
        Me.txtdataFicha.ResetOnSpace = False
        Me.txtdataFicha.Size = New System.Drawing.Size(77, 20)
        Me.txtdataFicha.TabIndex = 80
        Me.txtdataFicha.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'txtFimFicha
        '
        Me.txtFimFicha.AllowPromptAsInput = False
        Me.txtFimFicha.ClipMode = VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
        Me.txtFimFicha.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.txtFimFicha.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFimFicha.HidePromptOnLeave = True
        Me.txtFimFicha.Location = New System.Drawing.Point(100, 78)
        Me.txtFimFicha.Mask = "##/##/####"
        Me.txtFimFicha.Name = "txtFimFicha"
        Me.txtFimFicha.ResetOnPrompt = False
        Me.txtFimFicha.ResetOnSpace = False
        Me.txtFimFicha.Size = New System.Drawing.Size(77, 20)
        Me.txtFimFicha.TabIndex = 82
        Me.txtFimFicha.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'txtIniFicha
        '
        Me.txtIniFicha.AllowPromptAsInput = False
        Me.txtIniFicha.ClipMode = VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
        Me.txtIniFicha.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.txtIniFicha.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIniFicha.HidePromptOnLeave = True
        Me.txtIniFicha.Location = New System.Drawing.Point(10, 78)
        Me.txtIniFicha.Mask = "##/##/####"
        Me.txtIniFicha.Name = "txtIniFicha"
        Me.txtIniFicha.ResetOnPrompt = False
        Me.txtIniFicha.ResetOnSpace = False
        Me.txtIniFicha.Size = New System.Drawing.Size(77, 20)
        Me.txtIniFicha.TabIndex = 81
        Me.txtIniFicha.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.SystemColors.Control
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label15.Location = New System.Drawing.Point(10, 65)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(76, 21)
        Me.Label15.TabIndex = 85
        Me.Label15.Text = "Ini. Inscrição"
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.SystemColors.Control
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.Location = New System.Drawing.Point(100, 65)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(76, 21)
        Me.Label14.TabIndex = 84
        Me.Label14.Text = "Fim Inscrição"
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.SystemColors.Control
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label16.Location = New System.Drawing.Point(10, 25)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(76, 21)
        Me.Label16.TabIndex = 83
        Me.Label16.Text = "Data da Ficha"
        '
        'frm5
        '
        Me.frm5.BackColor = System.Drawing.SystemColors.Control
        Me.frm5.Controls.Add(Me.txtTreinamento)
        Me.frm5.Controls.Add(Me.txtDataAta)
        Me.frm5.Controls.Add(Me.Label21)
        Me.frm5.Controls.Add(Me.Label19)
        Me.frm5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frm5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frm5.Location = New System.Drawing.Point(44, 20)
        Me.frm5.Name = "frm5"
        Me.frm5.Size = New System.Drawing.Size(191, 111)
        Me.frm5.TabIndex = 93
        Me.frm5.TabStop = False
        Me.frm5.Text = "Ata de treinamento"
        Me.frm5.Visible = False
        '
        'txtTreinamento
        '
        Me.txtTreinamento.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTreinamento.Location = New System.Drawing.Point(10, 80)
        Me.txtTreinamento.MaxLength = 60
        Me.txtTreinamento.Name = "txtTreinamento"
        Me.txtTreinamento.Size = New System.Drawing.Size(170, 20)
        Me.txtTreinamento.TabIndex = 97
        '
        'txtDataAta
        '
        Me.txtDataAta.AllowPromptAsInput = False
        Me.txtDataAta.ClipMode = VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
        Me.txtDataAta.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.txtDataAta.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDataAta.HidePromptOnLeave = True
        Me.txtDataAta.Location = New System.Drawing.Point(10, 38)
        Me.txtDataAta.Mask = "##/##/####"
        Me.txtDataAta.Name = "txtDataAta"
        Me.txtDataAta.ResetOnPrompt = False
        Me.txtDataAta.ResetOnSpace = False
        Me.txtDataAta.Size = New System.Drawing.Size(77, 20)
        Me.txtDataAta.TabIndex = 94
        Me.txtDataAta.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'Label21
        '
        Me.Label21.BackColor = System.Drawing.SystemColors.Control
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label21.Location = New System.Drawing.Point(10, 25)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(76, 21)
        Me.Label21.TabIndex = 96
        Me.Label21.Text = "Data da ata"
        '
        'Label19
        '
        Me.Label19.BackColor = System.Drawing.SystemColors.Control
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label19.Location = New System.Drawing.Point(10, 65)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(176, 21)
        Me.Label19.TabIndex = 95
        Me.Label19.Text = "Periodo de treinamento"
        '
        'frm1
        '
        Me.frm1.BackColor = System.Drawing.SystemColors.Control
        Me.frm1.Controls.Add(Me.txtDataEditalComissao)
        Me.frm1.Controls.Add(Me.Label4)
        Me.frm1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frm1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frm1.Location = New System.Drawing.Point(44, 20)
        Me.frm1.Name = "frm1"
        Me.frm1.Size = New System.Drawing.Size(191, 66)
        Me.frm1.TabIndex = 68
        Me.frm1.TabStop = False
        Me.frm1.Text = "Edital Comissão Eleitoral"
        Me.frm1.Visible = False
        '
        'txtDataEditalComissao
        '
        Me.txtDataEditalComissao.AllowPromptAsInput = False
        Me.txtDataEditalComissao.ClipMode = VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
        Me.txtDataEditalComissao.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.txtDataEditalComissao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDataEditalComissao.HidePromptOnLeave = True
        Me.txtDataEditalComissao.Location = New System.Drawing.Point(10, 35)
        Me.txtDataEditalComissao.Mask = "##/##/####"
        Me.txtDataEditalComissao.Name = "txtDataEditalComissao"
        Me.txtDataEditalComissao.ResetOnPrompt = False
        Me.txtDataEditalComissao.ResetOnSpace = False
        Me.txtDataEditalComissao.Size = New System.Drawing.Size(77, 20)
        Me.txtDataEditalComissao.TabIndex = 69
        Me.txtDataEditalComissao.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(10, 22)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(76, 21)
        Me.Label4.TabIndex = 70
        Me.Label4.Text = "Data do edital"
        '
        'opProcEleitoral_001
        '
        Me.opProcEleitoral_001.BackColor = System.Drawing.SystemColors.Control
        Me.opProcEleitoral_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opProcEleitoral_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opProcEleitoral_001.Location = New System.Drawing.Point(10, 20)
        Me.opProcEleitoral_001.Name = "opProcEleitoral_001"
        Me.opProcEleitoral_001.Size = New System.Drawing.Size(233, 17)
        Me.opProcEleitoral_001.TabIndex = 54
        Me.opProcEleitoral_001.TabStop = True
        Me.opProcEleitoral_001.Text = "1 - Edital de Constituição Comissão Eleitoral"
        Me.opProcEleitoral_001.UseVisualStyleBackColor = False
        '
        'opProcEleitoral_002
        '
        Me.opProcEleitoral_002.BackColor = System.Drawing.SystemColors.Control
        Me.opProcEleitoral_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opProcEleitoral_002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opProcEleitoral_002.Location = New System.Drawing.Point(10, 41)
        Me.opProcEleitoral_002.Name = "opProcEleitoral_002"
        Me.opProcEleitoral_002.Size = New System.Drawing.Size(225, 17)
        Me.opProcEleitoral_002.TabIndex = 53
        Me.opProcEleitoral_002.TabStop = True
        Me.opProcEleitoral_002.Text = "2 - Edital de Convocação de Candidatos"
        Me.opProcEleitoral_002.UseVisualStyleBackColor = False
        '
        'opProcEleitoral_003
        '
        Me.opProcEleitoral_003.BackColor = System.Drawing.SystemColors.Control
        Me.opProcEleitoral_003.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opProcEleitoral_003.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opProcEleitoral_003.Location = New System.Drawing.Point(10, 84)
        Me.opProcEleitoral_003.Name = "opProcEleitoral_003"
        Me.opProcEleitoral_003.Size = New System.Drawing.Size(229, 17)
        Me.opProcEleitoral_003.TabIndex = 52
        Me.opProcEleitoral_003.TabStop = True
        Me.opProcEleitoral_003.Text = "4 - Edital de Convocação para a Eleição"
        Me.opProcEleitoral_003.UseVisualStyleBackColor = False
        '
        'opProcEleitoral_004
        '
        Me.opProcEleitoral_004.BackColor = System.Drawing.SystemColors.Control
        Me.opProcEleitoral_004.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opProcEleitoral_004.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opProcEleitoral_004.Location = New System.Drawing.Point(10, 63)
        Me.opProcEleitoral_004.Name = "opProcEleitoral_004"
        Me.opProcEleitoral_004.Size = New System.Drawing.Size(230, 17)
        Me.opProcEleitoral_004.TabIndex = 51
        Me.opProcEleitoral_004.TabStop = True
        Me.opProcEleitoral_004.Text = "3 - Ficha de Inscrição do Candidato"
        Me.opProcEleitoral_004.UseVisualStyleBackColor = False
        '
        'opProcEleitoral_005
        '
        Me.opProcEleitoral_005.BackColor = System.Drawing.SystemColors.Control
        Me.opProcEleitoral_005.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opProcEleitoral_005.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opProcEleitoral_005.Location = New System.Drawing.Point(10, 127)
        Me.opProcEleitoral_005.Name = "opProcEleitoral_005"
        Me.opProcEleitoral_005.Size = New System.Drawing.Size(211, 17)
        Me.opProcEleitoral_005.TabIndex = 50
        Me.opProcEleitoral_005.TabStop = True
        Me.opProcEleitoral_005.Text = "6 - Lista de Presença dos Eleitores"
        Me.opProcEleitoral_005.UseVisualStyleBackColor = False
        '
        'opProcEleitoral_006
        '
        Me.opProcEleitoral_006.BackColor = System.Drawing.SystemColors.Control
        Me.opProcEleitoral_006.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opProcEleitoral_006.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opProcEleitoral_006.Location = New System.Drawing.Point(10, 105)
        Me.opProcEleitoral_006.Name = "opProcEleitoral_006"
        Me.opProcEleitoral_006.Size = New System.Drawing.Size(230, 17)
        Me.opProcEleitoral_006.TabIndex = 49
        Me.opProcEleitoral_006.TabStop = True
        Me.opProcEleitoral_006.Text = "5 - Impressão de Cédula de Eleitoral"
        Me.opProcEleitoral_006.UseVisualStyleBackColor = False
        '
        'opProcEleitoral_007
        '
        Me.opProcEleitoral_007.BackColor = System.Drawing.SystemColors.Control
        Me.opProcEleitoral_007.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opProcEleitoral_007.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opProcEleitoral_007.Location = New System.Drawing.Point(10, 148)
        Me.opProcEleitoral_007.Name = "opProcEleitoral_007"
        Me.opProcEleitoral_007.Size = New System.Drawing.Size(114, 17)
        Me.opProcEleitoral_007.TabIndex = 48
        Me.opProcEleitoral_007.TabStop = True
        Me.opProcEleitoral_007.Text = "7 - Ata da Eleição"
        Me.opProcEleitoral_007.UseVisualStyleBackColor = False
        '
        'opProcEleitoral_008
        '
        Me.opProcEleitoral_008.BackColor = System.Drawing.SystemColors.Control
        Me.opProcEleitoral_008.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opProcEleitoral_008.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opProcEleitoral_008.Location = New System.Drawing.Point(10, 169)
        Me.opProcEleitoral_008.Name = "opProcEleitoral_008"
        Me.opProcEleitoral_008.Size = New System.Drawing.Size(225, 17)
        Me.opProcEleitoral_008.TabIndex = 47
        Me.opProcEleitoral_008.TabStop = True
        Me.opProcEleitoral_008.Text = "8 - Edital de Divulgação da Eleição"
        Me.opProcEleitoral_008.UseVisualStyleBackColor = False
        '
        'opProcEleitoral_009
        '
        Me.opProcEleitoral_009.BackColor = System.Drawing.SystemColors.Control
        Me.opProcEleitoral_009.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opProcEleitoral_009.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opProcEleitoral_009.Location = New System.Drawing.Point(10, 191)
        Me.opProcEleitoral_009.Name = "opProcEleitoral_009"
        Me.opProcEleitoral_009.Size = New System.Drawing.Size(232, 17)
        Me.opProcEleitoral_009.TabIndex = 46
        Me.opProcEleitoral_009.TabStop = True
        Me.opProcEleitoral_009.Text = "9 - Ata de Treinamento CIPA"
        Me.opProcEleitoral_009.UseVisualStyleBackColor = False
        '
        'opProcEleitoral_010
        '
        Me.opProcEleitoral_010.BackColor = System.Drawing.SystemColors.Control
        Me.opProcEleitoral_010.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opProcEleitoral_010.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opProcEleitoral_010.Location = New System.Drawing.Point(10, 212)
        Me.opProcEleitoral_010.Name = "opProcEleitoral_010"
        Me.opProcEleitoral_010.Size = New System.Drawing.Size(203, 17)
        Me.opProcEleitoral_010.TabIndex = 45
        Me.opProcEleitoral_010.TabStop = True
        Me.opProcEleitoral_010.Text = "10 - Ata de Instalação e Posse"
        Me.opProcEleitoral_010.UseVisualStyleBackColor = False
        '
        'frmRel2
        '
        Me.frmRel2.BackColor = System.Drawing.SystemColors.Control
        Me.frmRel2.Controls.Add(Me.Frame6)
        Me.frmRel2.Controls.Add(Me.opGestaoCipa_000)
        Me.frmRel2.Controls.Add(Me.opGestaoCipa_001)
        Me.frmRel2.Controls.Add(Me.opGestaoCipa_002)
        Me.frmRel2.Enabled = False
        Me.frmRel2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frmRel2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frmRel2.Location = New System.Drawing.Point(350, 265)
        Me.frmRel2.Name = "frmRel2"
        Me.frmRel2.Size = New System.Drawing.Size(245, 236)
        Me.frmRel2.TabIndex = 55
        Me.frmRel2.TabStop = False
        Me.frmRel2.Text = "Relatórios de gestão da CIPA"
        '
        'Frame6
        '
        Me.Frame6.BackColor = System.Drawing.SystemColors.Control
        Me.Frame6.Controls.Add(Me.frm7)
        Me.Frame6.Controls.Add(Me.opGestaoCipa_003)
        Me.Frame6.Controls.Add(Me.opGestaoCipa_004)
        Me.Frame6.Controls.Add(Me.opGestaoCipa_005)
        Me.Frame6.Controls.Add(Me.opGestaoCipa_006)
        Me.Frame6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame6.Location = New System.Drawing.Point(10, 90)
        Me.Frame6.Name = "Frame6"
        Me.Frame6.Size = New System.Drawing.Size(223, 136)
        Me.Frame6.TabIndex = 59
        Me.Frame6.TabStop = False
        '
        'frm7
        '
        Me.frm7.BackColor = System.Drawing.SystemColors.Control
        Me.frm7.Controls.Add(Me.cmdPlst_002)
        Me.frm7.Controls.Add(Me.txtDataReuOrd)
        Me.frm7.Controls.Add(Me.lblDataReu)
        Me.frm7.Enabled = False
        Me.frm7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frm7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frm7.Location = New System.Drawing.Point(9, 10)
        Me.frm7.Name = "frm7"
        Me.frm7.Size = New System.Drawing.Size(205, 42)
        Me.frm7.TabIndex = 64
        Me.frm7.TabStop = False
        '
        'cmdPlst_002
        '
        Me.cmdPlst_002.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPlst_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPlst_002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPlst_002.Location = New System.Drawing.Point(176, 14)
        Me.cmdPlst_002.Name = "cmdPlst_002"
        Me.cmdPlst_002.Picture = CType(resources.GetObject("cmdPlst_002.Picture"), System.Drawing.Image)
        Me.cmdPlst_002.Size = New System.Drawing.Size(24, 22)
        Me.cmdPlst_002.TabIndex = 65
        Me.cmdPlst_002.Text = "..."
        Me.cmdPlst_002.UseVisualStyleBackColor = False
        '
        'txtDataReuOrd
        '
        Me.txtDataReuOrd.AllowPromptAsInput = False
        Me.txtDataReuOrd.ClipMode = VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
        Me.txtDataReuOrd.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.txtDataReuOrd.Enabled = False
        Me.txtDataReuOrd.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDataReuOrd.HidePromptOnLeave = True
        Me.txtDataReuOrd.Location = New System.Drawing.Point(96, 15)
        Me.txtDataReuOrd.Mask = "##/##/####"
        Me.txtDataReuOrd.Name = "txtDataReuOrd"
        Me.txtDataReuOrd.ResetOnPrompt = False
        Me.txtDataReuOrd.ResetOnSpace = False
        Me.txtDataReuOrd.Size = New System.Drawing.Size(77, 20)
        Me.txtDataReuOrd.TabIndex = 66
        Me.txtDataReuOrd.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'lblDataReu
        '
        Me.lblDataReu.Appearance = VBLibrary.VB6AppearanceConstants.vbFlat
        Me.lblDataReu.AutoSize = True
        Me.lblDataReu.BackColor = System.Drawing.SystemColors.Window
        Me.lblDataReu.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.lblDataReu.Enabled = False
        Me.lblDataReu.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDataReu.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblDataReu.Location = New System.Drawing.Point(5, 18)
        Me.lblDataReu.Name = "lblDataReu"
        Me.lblDataReu.Size = New System.Drawing.Size(88, 13)
        Me.lblDataReu.TabIndex = 67
        Me.lblDataReu.Text = "Data da Reunião"
        '
        'opGestaoCipa_003
        '
        Me.opGestaoCipa_003.BackColor = System.Drawing.SystemColors.Control
        Me.opGestaoCipa_003.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opGestaoCipa_003.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opGestaoCipa_003.Location = New System.Drawing.Point(12, 54)
        Me.opGestaoCipa_003.Name = "opGestaoCipa_003"
        Me.opGestaoCipa_003.Size = New System.Drawing.Size(203, 17)
        Me.opGestaoCipa_003.TabIndex = 63
        Me.opGestaoCipa_003.TabStop = True
        Me.opGestaoCipa_003.Text = "Convocação para Reunião Ordinária"
        Me.opGestaoCipa_003.UseVisualStyleBackColor = False
        '
        'opGestaoCipa_004
        '
        Me.opGestaoCipa_004.BackColor = System.Drawing.SystemColors.Control
        Me.opGestaoCipa_004.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opGestaoCipa_004.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opGestaoCipa_004.Location = New System.Drawing.Point(12, 91)
        Me.opGestaoCipa_004.Name = "opGestaoCipa_004"
        Me.opGestaoCipa_004.Size = New System.Drawing.Size(197, 17)
        Me.opGestaoCipa_004.TabIndex = 62
        Me.opGestaoCipa_004.TabStop = True
        Me.opGestaoCipa_004.Text = "Ata de Reunião Ordinária"
        Me.opGestaoCipa_004.UseVisualStyleBackColor = False
        '
        'opGestaoCipa_005
        '
        Me.opGestaoCipa_005.BackColor = System.Drawing.SystemColors.Control
        Me.opGestaoCipa_005.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opGestaoCipa_005.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opGestaoCipa_005.Location = New System.Drawing.Point(12, 109)
        Me.opGestaoCipa_005.Name = "opGestaoCipa_005"
        Me.opGestaoCipa_005.Size = New System.Drawing.Size(194, 17)
        Me.opGestaoCipa_005.TabIndex = 61
        Me.opGestaoCipa_005.TabStop = True
        Me.opGestaoCipa_005.Text = "Ata de Reunião Extraordinária"
        Me.opGestaoCipa_005.UseVisualStyleBackColor = False
        '
        'opGestaoCipa_006
        '
        Me.opGestaoCipa_006.BackColor = System.Drawing.SystemColors.Control
        Me.opGestaoCipa_006.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opGestaoCipa_006.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opGestaoCipa_006.Location = New System.Drawing.Point(12, 72)
        Me.opGestaoCipa_006.Name = "opGestaoCipa_006"
        Me.opGestaoCipa_006.Size = New System.Drawing.Size(202, 17)
        Me.opGestaoCipa_006.TabIndex = 60
        Me.opGestaoCipa_006.TabStop = True
        Me.opGestaoCipa_006.Text = "Controle de Frequência às Reuniões"
        Me.opGestaoCipa_006.UseVisualStyleBackColor = False
        '
        'opGestaoCipa_000
        '
        Me.opGestaoCipa_000.BackColor = System.Drawing.SystemColors.Control
        Me.opGestaoCipa_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opGestaoCipa_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opGestaoCipa_000.Location = New System.Drawing.Point(11, 23)
        Me.opGestaoCipa_000.Name = "opGestaoCipa_000"
        Me.opGestaoCipa_000.Size = New System.Drawing.Size(169, 17)
        Me.opGestaoCipa_000.TabIndex = 58
        Me.opGestaoCipa_000.TabStop = True
        Me.opGestaoCipa_000.Text = "Cronograma de Atividades"
        Me.opGestaoCipa_000.UseVisualStyleBackColor = False
        '
        'opGestaoCipa_001
        '
        Me.opGestaoCipa_001.BackColor = System.Drawing.SystemColors.Control
        Me.opGestaoCipa_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opGestaoCipa_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opGestaoCipa_001.Location = New System.Drawing.Point(11, 44)
        Me.opGestaoCipa_001.Name = "opGestaoCipa_001"
        Me.opGestaoCipa_001.Size = New System.Drawing.Size(166, 17)
        Me.opGestaoCipa_001.TabIndex = 57
        Me.opGestaoCipa_001.TabStop = True
        Me.opGestaoCipa_001.Text = "Calendário de Reuniões"
        Me.opGestaoCipa_001.UseVisualStyleBackColor = False
        '
        'opGestaoCipa_002
        '
        Me.opGestaoCipa_002.BackColor = System.Drawing.SystemColors.Control
        Me.opGestaoCipa_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opGestaoCipa_002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opGestaoCipa_002.Location = New System.Drawing.Point(11, 65)
        Me.opGestaoCipa_002.Name = "opGestaoCipa_002"
        Me.opGestaoCipa_002.Size = New System.Drawing.Size(134, 17)
        Me.opGestaoCipa_002.TabIndex = 56
        Me.opGestaoCipa_002.TabStop = True
        Me.opGestaoCipa_002.Text = "Requerimento à DRT"
        Me.opGestaoCipa_002.UseVisualStyleBackColor = False
        '
        'Frame4
        '
        Me.Frame4.BackColor = System.Drawing.SystemColors.Control
        Me.Frame4.Controls.Add(Me.txtDataVotacao)
        Me.Frame4.Controls.Add(Me.Label11)
        Me.Frame4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame4.Location = New System.Drawing.Point(220, 139)
        Me.Frame4.Name = "Frame4"
        Me.Frame4.Size = New System.Drawing.Size(122, 49)
        Me.Frame4.TabIndex = 41
        Me.Frame4.TabStop = False
        Me.Frame4.Text = "Eleição"
        '
        'txtDataVotacao
        '
        Me.txtDataVotacao.ClipMode = VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
        Me.txtDataVotacao.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.txtDataVotacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDataVotacao.HidePromptOnLeave = True
        Me.txtDataVotacao.Location = New System.Drawing.Point(35, 20)
        Me.txtDataVotacao.Mask = "##/##/####"
        Me.txtDataVotacao.Name = "txtDataVotacao"
        Me.txtDataVotacao.ResetOnPrompt = False
        Me.txtDataVotacao.ResetOnSpace = False
        Me.txtDataVotacao.Size = New System.Drawing.Size(77, 20)
        Me.txtDataVotacao.TabIndex = 10
        Me.txtDataVotacao.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'Label11
        '
        Me.Label11.Appearance = VBLibrary.VB6AppearanceConstants.vbFlat
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.SystemColors.Window
        Me.Label11.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label11.Location = New System.Drawing.Point(8, 23)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(23, 13)
        Me.Label11.TabIndex = 42
        Me.Label11.Text = "Dia"
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.cmdMembros)
        Me.Frame2.Controls.Add(Me.cmdSipat)
        Me.Frame2.Controls.Add(Me.cmdPresenca)
        Me.Frame2.Controls.Add(Me.cmdAtaOrd)
        Me.Frame2.Controls.Add(Me.cmdAtaExtraOrd)
        Me.Frame2.Controls.Add(Me.cmdReuOrd)
        Me.Frame2.Controls.Add(Me.cmdAtividades)
        Me.Frame2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(181, 195)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Size = New System.Drawing.Size(161, 239)
        Me.Frame2.TabIndex = 36
        Me.Frame2.TabStop = False
        Me.Frame2.Text = "Gestão CIPA"
        '
        'cmdMembros
        '
        Me.cmdMembros.BackColor = System.Drawing.SystemColors.Control
        Me.cmdMembros.Enabled = False
        Me.cmdMembros.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdMembros.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdMembros.Location = New System.Drawing.Point(8, 19)
        Me.cmdMembros.Name = "cmdMembros"
        Me.cmdMembros.Size = New System.Drawing.Size(146, 22)
        Me.cmdMembros.TabIndex = 19
        Me.cmdMembros.Text = "Membros"
        Me.cmdMembros.UseVisualStyleBackColor = False
        '
        'cmdSipat
        '
        Me.cmdSipat.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSipat.Enabled = False
        Me.cmdSipat.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSipat.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSipat.Location = New System.Drawing.Point(8, 206)
        Me.cmdSipat.Name = "cmdSipat"
        Me.cmdSipat.Size = New System.Drawing.Size(146, 22)
        Me.cmdSipat.TabIndex = 25
        Me.cmdSipat.Text = "SIPAT"
        Me.cmdSipat.UseVisualStyleBackColor = False
        '
        'cmdPresenca
        '
        Me.cmdPresenca.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPresenca.Enabled = False
        Me.cmdPresenca.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPresenca.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPresenca.Location = New System.Drawing.Point(8, 112)
        Me.cmdPresenca.Name = "cmdPresenca"
        Me.cmdPresenca.Size = New System.Drawing.Size(146, 22)
        Me.cmdPresenca.TabIndex = 22
        Me.cmdPresenca.Text = "Presença nas Reuniões"
        Me.cmdPresenca.UseVisualStyleBackColor = False
        '
        'cmdAtaOrd
        '
        Me.cmdAtaOrd.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAtaOrd.Enabled = False
        Me.cmdAtaOrd.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAtaOrd.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAtaOrd.Location = New System.Drawing.Point(8, 144)
        Me.cmdAtaOrd.Name = "cmdAtaOrd"
        Me.cmdAtaOrd.Size = New System.Drawing.Size(146, 22)
        Me.cmdAtaOrd.TabIndex = 23
        Me.cmdAtaOrd.Text = "Ata Reuniões Ordinárias"
        Me.cmdAtaOrd.UseVisualStyleBackColor = False
        '
        'cmdAtaExtraOrd
        '
        Me.cmdAtaExtraOrd.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAtaExtraOrd.Enabled = False
        Me.cmdAtaExtraOrd.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAtaExtraOrd.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAtaExtraOrd.Location = New System.Drawing.Point(8, 175)
        Me.cmdAtaExtraOrd.Name = "cmdAtaExtraOrd"
        Me.cmdAtaExtraOrd.Size = New System.Drawing.Size(146, 22)
        Me.cmdAtaExtraOrd.TabIndex = 24
        Me.cmdAtaExtraOrd.Text = "Atas Reuniões Extra"
        Me.cmdAtaExtraOrd.UseVisualStyleBackColor = False
        '
        'cmdReuOrd
        '
        Me.cmdReuOrd.BackColor = System.Drawing.SystemColors.Control
        Me.cmdReuOrd.Enabled = False
        Me.cmdReuOrd.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdReuOrd.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdReuOrd.Location = New System.Drawing.Point(8, 81)
        Me.cmdReuOrd.Name = "cmdReuOrd"
        Me.cmdReuOrd.Size = New System.Drawing.Size(146, 22)
        Me.cmdReuOrd.TabIndex = 21
        Me.cmdReuOrd.Text = "Calendário de Reuniões"
        Me.cmdReuOrd.UseVisualStyleBackColor = False
        '
        'cmdAtividades
        '
        Me.cmdAtividades.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAtividades.Enabled = False
        Me.cmdAtividades.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAtividades.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAtividades.Location = New System.Drawing.Point(8, 50)
        Me.cmdAtividades.Name = "cmdAtividades"
        Me.cmdAtividades.Size = New System.Drawing.Size(146, 22)
        Me.cmdAtividades.TabIndex = 20
        Me.cmdAtividades.Text = "Atividades de Trabalho"
        Me.cmdAtividades.UseVisualStyleBackColor = False
        '
        'frProcessoEleitoral
        '
        Me.frProcessoEleitoral.BackColor = System.Drawing.SystemColors.Control
        Me.frProcessoEleitoral.Controls.Add(Me.Frame3)
        Me.frProcessoEleitoral.Controls.Add(Me.cmdPlst_001)
        Me.frProcessoEleitoral.Controls.Add(Me.txCodAnteriorCIPA)
        Me.frProcessoEleitoral.Controls.Add(Me.cmdCandidatos)
        Me.frProcessoEleitoral.Controls.Add(Me.cmdComiEle)
        Me.frProcessoEleitoral.Controls.Add(Me.cmdCronograma)
        Me.frProcessoEleitoral.Controls.Add(Me.lblNomAnteriorCIPA)
        Me.frProcessoEleitoral.Controls.Add(Me.Label7)
        Me.frProcessoEleitoral.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frProcessoEleitoral.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frProcessoEleitoral.Location = New System.Drawing.Point(10, 195)
        Me.frProcessoEleitoral.Name = "frProcessoEleitoral"
        Me.frProcessoEleitoral.Size = New System.Drawing.Size(163, 239)
        Me.frProcessoEleitoral.TabIndex = 35
        Me.frProcessoEleitoral.TabStop = False
        Me.frProcessoEleitoral.Text = "Processo Eleitoral"
        '
        'Frame3
        '
        Me.Frame3.BackColor = System.Drawing.SystemColors.Control
        Me.Frame3.Controls.Add(Me.txVotosNulos)
        Me.Frame3.Controls.Add(Me.txVotosBrancos)
        Me.Frame3.Controls.Add(Me.Label8)
        Me.Frame3.Controls.Add(Me.Label9)
        Me.Frame3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame3.Location = New System.Drawing.Point(12, 166)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.Size = New System.Drawing.Size(140, 61)
        Me.Frame3.TabIndex = 38
        Me.Frame3.TabStop = False
        Me.Frame3.Text = "Eleição"
        '
        'txVotosNulos
        '
        Me.txVotosNulos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txVotosNulos.Location = New System.Drawing.Point(87, 36)
        Me.txVotosNulos.MaxLength = 8
        Me.txVotosNulos.Name = "txVotosNulos"
        Me.txVotosNulos.Size = New System.Drawing.Size(43, 20)
        Me.txVotosNulos.TabIndex = 18
        Me.txVotosNulos.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txVotosBrancos
        '
        Me.txVotosBrancos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txVotosBrancos.Location = New System.Drawing.Point(87, 15)
        Me.txVotosBrancos.MaxLength = 8
        Me.txVotosBrancos.Name = "txVotosBrancos"
        Me.txVotosBrancos.Size = New System.Drawing.Size(43, 20)
        Me.txVotosBrancos.TabIndex = 17
        Me.txVotosBrancos.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(8, 39)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(64, 13)
        Me.Label8.TabIndex = 40
        Me.Label8.Text = "Votos Nulos"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(8, 18)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(76, 13)
        Me.Label9.TabIndex = 39
        Me.Label9.Text = "Votos Brancos"
        '
        'cmdPlst_001
        '
        Me.cmdPlst_001.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPlst_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPlst_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPlst_001.Location = New System.Drawing.Point(127, 36)
        Me.cmdPlst_001.Name = "cmdPlst_001"
        Me.cmdPlst_001.Picture = CType(resources.GetObject("cmdPlst_001.Picture"), System.Drawing.Image)
        Me.cmdPlst_001.Size = New System.Drawing.Size(24, 22)
        Me.cmdPlst_001.TabIndex = 12
        Me.cmdPlst_001.Text = "..."
        Me.cmdPlst_001.UseVisualStyleBackColor = False
        '
        'txCodAnteriorCIPA
        '
        Me.txCodAnteriorCIPA.Enabled = False
        Me.txCodAnteriorCIPA.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txCodAnteriorCIPA.Location = New System.Drawing.Point(12, 37)
        Me.txCodAnteriorCIPA.MaxLength = 8
        Me.txCodAnteriorCIPA.Name = "txCodAnteriorCIPA"
        Me.txCodAnteriorCIPA.Size = New System.Drawing.Size(112, 20)
        Me.txCodAnteriorCIPA.TabIndex = 11
        '
        'cmdCandidatos
        '
        Me.cmdCandidatos.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCandidatos.Enabled = False
        Me.cmdCandidatos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCandidatos.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCandidatos.Location = New System.Drawing.Point(12, 142)
        Me.cmdCandidatos.Name = "cmdCandidatos"
        Me.cmdCandidatos.Size = New System.Drawing.Size(139, 22)
        Me.cmdCandidatos.TabIndex = 16
        Me.cmdCandidatos.Text = "Candidatos"
        Me.cmdCandidatos.UseVisualStyleBackColor = False
        '
        'cmdComiEle
        '
        Me.cmdComiEle.BackColor = System.Drawing.SystemColors.Control
        Me.cmdComiEle.Enabled = False
        Me.cmdComiEle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdComiEle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdComiEle.Location = New System.Drawing.Point(12, 115)
        Me.cmdComiEle.Name = "cmdComiEle"
        Me.cmdComiEle.Size = New System.Drawing.Size(139, 22)
        Me.cmdComiEle.TabIndex = 15
        Me.cmdComiEle.Text = "Comissão Eleitoral"
        Me.cmdComiEle.UseVisualStyleBackColor = False
        '
        'cmdCronograma
        '
        Me.cmdCronograma.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCronograma.Enabled = False
        Me.cmdCronograma.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCronograma.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCronograma.Location = New System.Drawing.Point(12, 89)
        Me.cmdCronograma.Name = "cmdCronograma"
        Me.cmdCronograma.Size = New System.Drawing.Size(139, 22)
        Me.cmdCronograma.TabIndex = 14
        Me.cmdCronograma.Text = "Cronograma"
        Me.cmdCronograma.UseVisualStyleBackColor = False
        '
        'lblNomAnteriorCIPA
        '
        Me.lblNomAnteriorCIPA.BackColor = System.Drawing.SystemColors.Control
        Me.lblNomAnteriorCIPA.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbFixedSingle
        Me.lblNomAnteriorCIPA.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNomAnteriorCIPA.ForeColor = System.Drawing.Color.Blue
        Me.lblNomAnteriorCIPA.Location = New System.Drawing.Point(12, 61)
        Me.lblNomAnteriorCIPA.Name = "lblNomAnteriorCIPA"
        Me.lblNomAnteriorCIPA.Size = New System.Drawing.Size(138, 21)
        Me.lblNomAnteriorCIPA.TabIndex = 13
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(9, 21)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(70, 13)
        Me.Label7.TabIndex = 37
        Me.Label7.Text = "CIPA Anterior"
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.txeDataFim)
        Me.Frame1.Controls.Add(Me.txeDataInicio)
        Me.Frame1.Controls.Add(Me.Label10)
        Me.Frame1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(10, 139)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Size = New System.Drawing.Size(202, 49)
        Me.Frame1.TabIndex = 30
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Vigência"
        '
        'txeDataFim
        '
        Me.txeDataFim.ClipMode = VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
        Me.txeDataFim.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.txeDataFim.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txeDataFim.HidePromptOnLeave = True
        Me.txeDataFim.Location = New System.Drawing.Point(110, 20)
        Me.txeDataFim.Mask = "##/##/####"
        Me.txeDataFim.Name = "txeDataFim"
        Me.txeDataFim.ResetOnPrompt = False
        Me.txeDataFim.ResetOnSpace = False
        Me.txeDataFim.Size = New System.Drawing.Size(77, 20)
        Me.txeDataFim.TabIndex = 9
        Me.txeDataFim.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'txeDataInicio
        '
        Me.txeDataInicio.ClipMode = VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
        Me.txeDataInicio.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.txeDataInicio.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txeDataInicio.HidePromptOnLeave = True
        Me.txeDataInicio.Location = New System.Drawing.Point(15, 20)
        Me.txeDataInicio.Mask = "##/##/####"
        Me.txeDataInicio.Name = "txeDataInicio"
        Me.txeDataInicio.ResetOnPrompt = False
        Me.txeDataInicio.ResetOnSpace = False
        Me.txeDataInicio.Size = New System.Drawing.Size(77, 20)
        Me.txeDataInicio.TabIndex = 7
        Me.txeDataInicio.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(95, 23)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(16, 21)
        Me.Label10.TabIndex = 43
        Me.Label10.Text = "a"
        '
        'cmdPlst_000
        '
        Me.cmdPlst_000.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPlst_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPlst_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPlst_000.Location = New System.Drawing.Point(113, 109)
        Me.cmdPlst_000.Name = "cmdPlst_000"
        Me.cmdPlst_000.Picture = CType(resources.GetObject("cmdPlst_000.Picture"), System.Drawing.Image)
        Me.cmdPlst_000.Size = New System.Drawing.Size(24, 22)
        Me.cmdPlst_000.TabIndex = 5
        Me.cmdPlst_000.Text = "..."
        Me.cmdPlst_000.UseVisualStyleBackColor = False
        '
        'txCodLotac
        '
        Me.txCodLotac.Enabled = False
        Me.txCodLotac.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txCodLotac.Location = New System.Drawing.Point(11, 110)
        Me.txCodLotac.Name = "txCodLotac"
        Me.txCodLotac.Size = New System.Drawing.Size(99, 20)
        Me.txCodLotac.TabIndex = 4
        Me.txCodLotac.TabStop = False
        '
        'txDescricao
        '
        Me.txDescricao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txDescricao.Location = New System.Drawing.Point(76, 29)
        Me.txDescricao.MaxLength = 60
        Me.txDescricao.Name = "txDescricao"
        Me.txDescricao.Size = New System.Drawing.Size(265, 20)
        Me.txDescricao.TabIndex = 2
        '
        'txCodCIPA
        '
        Me.txCodCIPA.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txCodCIPA.Location = New System.Drawing.Point(11, 29)
        Me.txCodCIPA.MaxLength = 8
        Me.txCodCIPA.Name = "txCodCIPA"
        Me.txCodCIPA.Size = New System.Drawing.Size(60, 20)
        Me.txCodCIPA.TabIndex = 1
        '
        'cbFilial
        '
        Me.cbFilial.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbFilial.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbFilial.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbFilial.Location = New System.Drawing.Point(11, 70)
        Me.cbFilial.Name = "cbFilial"
        Me.cbFilial.Size = New System.Drawing.Size(330, 21)
        Me.cbFilial.Style = VBLibrary.VBRUN.ComboBoxConstants.vbComboDropdownList
        Me.cbFilial.TabIndex = 3
        '
        'lblLotacao
        '
        Me.lblLotacao.BackColor = System.Drawing.SystemColors.Control
        Me.lblLotacao.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbFixedSingle
        Me.lblLotacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLotacao.ForeColor = System.Drawing.Color.Blue
        Me.lblLotacao.Location = New System.Drawing.Point(136, 110)
        Me.lblLotacao.Name = "lblLotacao"
        Me.lblLotacao.Size = New System.Drawing.Size(206, 21)
        Me.lblLotacao.TabIndex = 6
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(72, 13)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(55, 13)
        Me.Label3.TabIndex = 29
        Me.Label3.Text = "Descrição"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(8, 13)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(40, 13)
        Me.Label2.TabIndex = 28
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
        Me.lbLotacao.Location = New System.Drawing.Point(9, 94)
        Me.lbLotacao.Name = "lbLotacao"
        Me.lbLotacao.Size = New System.Drawing.Size(46, 13)
        Me.lbLotacao.TabIndex = 27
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
        Me.lbFilial.Location = New System.Drawing.Point(7, 53)
        Me.lbFilial.Name = "lbFilial"
        Me.lbFilial.Size = New System.Drawing.Size(57, 13)
        Me.lbFilial.TabIndex = 26
        Me.lbFilial.Text = "Filial CNPJ"
        '
        'CRTBAR1
        '
        Me.CRTBAR1.Align = VBLibrary.VBRUN.AlignConstants.vbAlignTop
        Me.CRTBAR1.BackColor = System.Drawing.SystemColors.Control
        Me.CRTBAR1.Dock = System.Windows.Forms.DockStyle.Top
        Me.CRTBAR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CRTBAR1.Location = New System.Drawing.Point(0, 49)
        Me.CRTBAR1.Name = "CRTBAR1"
        Me.CRTBAR1.Size = New System.Drawing.Size(984, 39)
        Me.CRTBAR1.TabIndex = 32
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
        Me.Picture1.Size = New System.Drawing.Size(984, 49)
        Me.Picture1.TabIndex = 31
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
        Me.Label5.Size = New System.Drawing.Size(107, 13)
        Me.Label5.TabIndex = 33
        Me.Label5.Text = "Cadastro da CIPA"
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
        Me.Label6.Size = New System.Drawing.Size(332, 13)
        Me.Label6.TabIndex = 34
        Me.Label6.Text = "Informações da CIPA - Comissão Interna de Prevenção de Acidentes"
        '
        'grCIPA
        '
        Me.grCIPA.AllowBigSelection = False
        Me.grCIPA.AllowUserResizing = VBLibrary.MSFlexGridLib.AllowUserResizeSettings.flexResizeColumns
        Me.grCIPA.Appearance = VBLibrary.MSFlexGridLib.AppearanceSettings.flexFlat
        Me.grCIPA.BackColorBkg = System.Drawing.Color.Empty
        Me.grCIPA.BackColorFixed = System.Drawing.Color.Empty
        Me.grCIPA.BackColorSel = System.Drawing.Color.Empty
        Me.grCIPA.BorderStyle = VBLibrary.MSFlexGridLib.BorderStyleSettings.flexBorderNone
        Me.grCIPA.FixedCols = 0
        Me.grCIPA.FocusRect = VBLibrary.MSFlexGridLib.FocusRectSettings.flexFocusNone
        Me.grCIPA.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grCIPA.ForeColorFixed = System.Drawing.Color.Empty
        Me.grCIPA.ForeColorSel = System.Drawing.Color.Empty
        Me.grCIPA.FormatString = Nothing
        Me.grCIPA.GridColor = System.Drawing.Color.Empty
        Me.grCIPA.GridColorFixed = System.Drawing.Color.Empty
        Me.grCIPA.GridLines = VBLibrary.MSFlexGridLib.GridLineSettings.flexGridNone
        Me.grCIPA.GridLinesFixed = VBLibrary.MSFlexGridLib.GridLineSettings.flexGridNone
        Me.grCIPA.GridLineWidth = CType(0, Short)
        Me.grCIPA.HighLight = VBLibrary.MSFlexGridLib.HighLightSettings.flexHighlightNever
        Me.grCIPA.Location = New System.Drawing.Point(5, 90)
        Me.grCIPA.Name = "grCIPA"
        Me.grCIPA.Redraw = False
        Me.grCIPA.SelectionMode = VBLibrary.MSFlexGridLib.SelectionModeSettings.flexSelectionByRow
        Me.grCIPA.Size = New System.Drawing.Size(361, 507)
        Me.grCIPA.TabIndex = 0
        '
        'PL1
        '
        Me.PL1.BackColor = System.Drawing.SystemColors.Control
        Me.PL1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PL1.InvisibleAtRuntime = True
        Me.PL1.KeyPreview = True
        Me.PL1.Location = New System.Drawing.Point(348, 500)
        Me.PL1.Name = "PL1"
        Me.PL1.Size = New System.Drawing.Size(22, 22)
        Me.PL1.TabIndex = 33
        '
        'f77CIPA_CadastroNewAtual
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.vbFixedSingle
        Me.ClientSize = New System.Drawing.Size(984, 605)
        Me.Controls.Add(Me.CRTBAR1)
        Me.Controls.Add(Me.Picture1)
        Me.Controls.Add(Me.frEdicao)
        Me.Controls.Add(Me.grCIPA)
        Me.Controls.Add(Me.PL1)
        Me.HelpContextID = 70110000
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(112, 96)
        Me.MaxButton = False
        Me.MDIChild = True
        Me.Name = "f77CIPA_CadastroNewAtual"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Tag = "7103000"
        Me.Text = "Cadastros"
        Me.frEdicao.ResumeLayout(False)
        Me.frEdicao.PerformLayout()
        Me.Frame5.ResumeLayout(False)
        Me.Frame5.PerformLayout()
        Me.frmRel1.ResumeLayout(False)
        Me.frm4.ResumeLayout(False)
        Me.frm4.PerformLayout()
        Me.frm6.ResumeLayout(False)
        Me.frm6.PerformLayout()
        Me.frm2.ResumeLayout(False)
        Me.frm2.PerformLayout()
        Me.frm3.ResumeLayout(False)
        Me.frm3.PerformLayout()
        Me.frm5.ResumeLayout(False)
        Me.frm5.PerformLayout()
        Me.frm1.ResumeLayout(False)
        Me.frm1.PerformLayout()
        Me.frmRel2.ResumeLayout(False)
        Me.Frame6.ResumeLayout(False)
        Me.frm7.ResumeLayout(False)
        Me.frm7.PerformLayout()
        Me.Frame4.ResumeLayout(False)
        Me.Frame4.PerformLayout()
        Me.Frame2.ResumeLayout(False)
        Me.frProcessoEleitoral.ResumeLayout(False)
        Me.frProcessoEleitoral.PerformLayout()
        Me.Frame3.ResumeLayout(False)
        Me.Frame3.PerformLayout()
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Picture1.ResumeLayout(False)
        Me.Picture1.PerformLayout()
        CType(Me.grCIPA, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PL1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
