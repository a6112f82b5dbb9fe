Partial Friend Class f77MapaRiscoIndivEditaNew
    Inherits VBLibrary.VB6Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f77MapaRiscoIndivEditaNew))
        Me.frDtRegistro = New VBLibrary.VB6Frame()
        Me.txeData = New VBLibrary.VB6MaskEdBox()
        Me.Label10 = New VBLibrary.VB6Label()
        Me.Frame1 = New VBLibrary.VB6Frame()
        Me.cbFilial = New VBLibrary.VB6ComboBox()
        Me.Label13 = New VBLibrary.VB6Label()
        Me.SSTab1 = New VBLibrary.VB6SSTab()
        Me.SSTab1_TabPage0 = New System.Windows.Forms.TabPage()
        Me.SSTab2 = New VBLibrary.VB6SSTab()
        Me.SSTab2_TabPage0 = New System.Windows.Forms.TabPage()
        Me.Frame6 = New VBLibrary.VB6Frame()
        Me.chkRiscoElim = New VBLibrary.VB6CheckBox()
        Me.txeDataEliminacao = New VBLibrary.VB6MaskEdBox()
        Me.Label9 = New VBLibrary.VB6Label()
        Me.Frame2 = New VBLibrary.VB6Frame()
        Me.Label50 = New VBLibrary.VB6Label()
        Me.txIntensConcentracao = New VBLibrary.VB6TextBox()
        Me.cmdPLst_002 = New VBLibrary.VB6CommandButton()
        Me.txDenomTecnica = New VBLibrary.VB6TextBox()
        Me.Label25 = New VBLibrary.VB6Label()
        Me.Label26 = New VBLibrary.VB6Label()
        Me.frGerExp = New VBLibrary.VB6Frame()
        Me.opGerExp_000 = New VBLibrary.VB6OptionButton()
        Me.opGerExp_001 = New VBLibrary.VB6OptionButton()
        Me.SSTab2_TabPage1 = New System.Windows.Forms.TabPage()
        Me.frEpc = New VBLibrary.VB6Frame()
        Me.chkEpcNaoUsado = New VBLibrary.VB6CheckBox()
        Me.chkEPCNA = New VBLibrary.VB6CheckBox()
        Me.chkProtEficaz = New VBLibrary.VB6CheckBox()
        Me.frEpi = New VBLibrary.VB6Frame()
        Me.chkEpiNaoUsado = New VBLibrary.VB6CheckBox()
        Me.chkEPINA = New VBLibrary.VB6CheckBox()
        Me.chkEpiEficaz = New VBLibrary.VB6CheckBox()
        Me.Frame7 = New VBLibrary.VB6Frame()
        Me.chkAposEsp = New VBLibrary.VB6CheckBox()
        Me.chkPeric = New VBLibrary.VB6CheckBox()
        Me.chkInsal = New VBLibrary.VB6CheckBox()
        Me.Label3 = New VBLibrary.VB6Label()
        Me.SSTab2_TabPage2 = New System.Windows.Forms.TabPage()
        Me.txDescrRisco = New VBLibrary.VB6TextBox()
        Me.Label2 = New VBLibrary.VB6Label()
        Me.Frame5 = New VBLibrary.VB6Frame()
        Me.optCond_001 = New VBLibrary.VB6OptionButton()
        Me.optCond_000 = New VBLibrary.VB6OptionButton()
        Me.cmdPlist_000 = New VBLibrary.VB6CommandButton()
        Me.txPRCodCurso = New VBLibrary.VB6TextBox()
        Me.lblCursoR = New VBLibrary.VB6Label()
        Me.Label5 = New VBLibrary.VB6Label()
        Me.Label19 = New VBLibrary.VB6Label()
        Me.Label20 = New VBLibrary.VB6Label()
        Me.SSTab1_TabPage1 = New System.Windows.Forms.TabPage()
        Me.SSTab1_TabPage2 = New System.Windows.Forms.TabPage()
        Me.SSTab1_TabPage3 = New System.Windows.Forms.TabPage()
        Me.SSTab1_TabPage4 = New System.Windows.Forms.TabPage()
        Me.SSTab1_TabPage5 = New System.Windows.Forms.TabPage()
        Me.SSTab1_TabPage6 = New System.Windows.Forms.TabPage()
        Me.SSTab1_TabPage7 = New System.Windows.Forms.TabPage()
        Me.SSTab1_TabPage8 = New System.Windows.Forms.TabPage()
        Me.SSTab1_TabPage9 = New System.Windows.Forms.TabPage()
        Me.SSTab1_TabPage10 = New System.Windows.Forms.TabPage()
        Me.SSTab1_TabPage11 = New System.Windows.Forms.TabPage()
        Me.Frame30 = New VBLibrary.VB6Frame()
        Me.txCausaRisco = New VBLibrary.VB6TextBox()
        Me.Label1 = New VBLibrary.VB6Label()
        Me.SSTab1_TabPage12 = New System.Windows.Forms.TabPage()
        Me.Frame31 = New VBLibrary.VB6Frame()
        Me.txObserv = New VBLibrary.VB6TextBox()
        Me.SSTab1_TabPage13 = New System.Windows.Forms.TabPage()
        Me.Frame32 = New VBLibrary.VB6Frame()
        Me.cmdInclui = New VBLibrary.VB6CommandButton()
        Me.cmdExclui = New VBLibrary.VB6CommandButton()
        Me.grEquip = New VBLibrary.VB6MSFlexGrid()
        Me.Label6 = New VBLibrary.VB6Label()
        Me.frRiscos = New VBLibrary.VB6Frame()
        Me.cbGrupoRisco = New VBLibrary.VB6ComboBox()
        Me.txCodRisco = New VBLibrary.VB6TextBox()
        Me.cmdPLst_001 = New VBLibrary.VB6CommandButton()
        Me.Label4 = New VBLibrary.VB6Label()
        Me.Label8 = New VBLibrary.VB6Label()
        Me.lblNomeRisco = New VBLibrary.VB6Label()
        Me.Picture1 = New VBLibrary.VB6PictureBox()
        Me.Label31 = New VBLibrary.VB6Label()
        Me.Label30 = New VBLibrary.VB6Label()
        Me.PL1 = New CRPLst80.PL()
        Me.CRTBAR1 = New CRToolBar80.CRTBAR()
        Me.CRMATR1 = New CRSelMat80.CRMATR()
        Me.TWMpRsc = New VBLibrary.VB6TreeView()
        Me.lblNomeCargo = New VBLibrary.VB6Label()
        Me.lblCodCargo = New VBLibrary.VB6Label()
        Me.lblCodLotacao = New VBLibrary.VB6Label()
        Me.lblNomeLotacao = New VBLibrary.VB6Label()
        Me.frDtRegistro.SuspendLayout()
        Me.Frame1.SuspendLayout()
        CType(Me.SSTab1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SSTab1.SuspendLayout()
        Me.SSTab1_TabPage0.SuspendLayout()
        CType(Me.SSTab2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SSTab2.SuspendLayout()
        Me.SSTab2_TabPage0.SuspendLayout()
        Me.Frame6.SuspendLayout()
        Me.Frame2.SuspendLayout()
        Me.frGerExp.SuspendLayout()
        Me.SSTab2_TabPage1.SuspendLayout()
        Me.frEpc.SuspendLayout()
        Me.frEpi.SuspendLayout()
        Me.Frame7.SuspendLayout()
        Me.SSTab2_TabPage2.SuspendLayout()
        Me.Frame5.SuspendLayout()
        Me.SSTab1_TabPage11.SuspendLayout()
        Me.Frame30.SuspendLayout()
        Me.SSTab1_TabPage12.SuspendLayout()
        Me.Frame31.SuspendLayout()
        Me.SSTab1_TabPage13.SuspendLayout()
        Me.Frame32.SuspendLayout()
        CType(Me.grEquip, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.frRiscos.SuspendLayout()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Picture1.SuspendLayout()
        CType(Me.PL1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CRMATR1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'frDtRegistro
        '
        Me.frDtRegistro.BackColor = System.Drawing.SystemColors.Control
        Me.frDtRegistro.Controls.Add(Me.txeData)
        Me.frDtRegistro.Controls.Add(Me.Label10)
        Me.frDtRegistro.Enabled = False
        Me.frDtRegistro.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frDtRegistro.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frDtRegistro.Location = New System.Drawing.Point(156, 92)
        Me.frDtRegistro.Name = "frDtRegistro"
        Me.frDtRegistro.Size = New System.Drawing.Size(229, 37)
        Me.frDtRegistro.TabIndex = 65
        Me.frDtRegistro.TabStop = False
        '
        'txeData
        '
        Me.txeData.AllowPromptAsInput = False
        Me.txeData.ClipMode = VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
        Me.txeData.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.txeData.Enabled = False
        Me.txeData.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txeData.HidePromptOnLeave = True
        Me.txeData.Location = New System.Drawing.Point(136, 12)
        Me.txeData.Mask = "##/##/####"
        Me.txeData.Name = "txeData"
        Me.txeData.ResetOnPrompt = False
        Me.txeData.ResetOnSpace = False
        Me.txeData.Size = New System.Drawing.Size(81, 20)
        Me.txeData.TabIndex = 69
        Me.txeData.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Location = New System.Drawing.Point(8, 15)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(121, 13)
        Me.Label10.TabIndex = 66
        Me.Label10.Text = "Data Registro Ambiental"
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.cbFilial)
        Me.Frame1.Controls.Add(Me.Label13)
        Me.Frame1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(8, 92)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Size = New System.Drawing.Size(137, 37)
        Me.Frame1.TabIndex = 62
        Me.Frame1.TabStop = False
        '
        'cbFilial
        '
        Me.cbFilial.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbFilial.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbFilial.Location = New System.Drawing.Point(44, 12)
        Me.cbFilial.Name = "cbFilial"
        Me.cbFilial.Size = New System.Drawing.Size(81, 21)
        Me.cbFilial.Style = VBLibrary.VBRUN.ComboBoxConstants.vbComboDropdownList
        Me.cbFilial.TabIndex = 63
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.SystemColors.Control
        Me.Label13.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(12, 15)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(27, 13)
        Me.Label13.TabIndex = 64
        Me.Label13.Text = "Filial"
        '
        'SSTab1
        '
        Me.SSTab1.Controls.Add(Me.SSTab1_TabPage0)
        Me.SSTab1.Controls.Add(Me.SSTab1_TabPage1)
        Me.SSTab1.Controls.Add(Me.SSTab1_TabPage2)
        Me.SSTab1.Controls.Add(Me.SSTab1_TabPage3)
        Me.SSTab1.Controls.Add(Me.SSTab1_TabPage4)
        Me.SSTab1.Controls.Add(Me.SSTab1_TabPage5)
        Me.SSTab1.Controls.Add(Me.SSTab1_TabPage6)
        Me.SSTab1.Controls.Add(Me.SSTab1_TabPage7)
        Me.SSTab1.Controls.Add(Me.SSTab1_TabPage8)
        Me.SSTab1.Controls.Add(Me.SSTab1_TabPage9)
        Me.SSTab1.Controls.Add(Me.SSTab1_TabPage10)
        Me.SSTab1.Controls.Add(Me.SSTab1_TabPage11)
        Me.SSTab1.Controls.Add(Me.SSTab1_TabPage12)
        Me.SSTab1.Controls.Add(Me.SSTab1_TabPage13)
        Me.SSTab1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1.ItemSize = New System.Drawing.Size(62, 20)
        Me.SSTab1.Location = New System.Drawing.Point(396, 276)
        Me.SSTab1.Multiline = True
        Me.SSTab1.Name = "SSTab1"
        Me.SSTab1.SelectedIndex = 0
        Me.SSTab1.ShowToolTips = True
        Me.SSTab1.Size = New System.Drawing.Size(582, 215)
        Me.SSTab1.SizeMode = System.Windows.Forms.TabSizeMode.FillToRight
        Me.SSTab1.Tab = 0
        Me.SSTab1.TabCaptionAlignment = System.Drawing.StringAlignment.Center
        Me.SSTab1.TabIndex = 12
        Me.SSTab1.TabMaxWidth = 0.0!
        '
        'SSTab1_TabPage0
        '
        Me.SSTab1_TabPage0.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage0.Controls.Add(Me.SSTab2)
        Me.SSTab1_TabPage0.Controls.Add(Me.Frame5)
        Me.SSTab1_TabPage0.Controls.Add(Me.Label20)
        Me.SSTab1_TabPage0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage0.Location = New System.Drawing.Point(4, 44)
        Me.SSTab1_TabPage0.Name = "SSTab1_TabPage0"
        Me.SSTab1_TabPage0.Size = New System.Drawing.Size(574, 167)
        Me.SSTab1_TabPage0.TabIndex = 0
        Me.SSTab1_TabPage0.Text = "Assinalamentos Especiais"
        '
        'SSTab2
        '
        Me.SSTab2.Controls.Add(Me.SSTab2_TabPage0)
        Me.SSTab2.Controls.Add(Me.SSTab2_TabPage1)
        Me.SSTab2.Controls.Add(Me.SSTab2_TabPage2)
        Me.SSTab2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab2.ItemSize = New System.Drawing.Size(62, 20)
        Me.SSTab2.Location = New System.Drawing.Point(7, 4)
        Me.SSTab2.Multiline = True
        Me.SSTab2.Name = "SSTab2"
        Me.SSTab2.SelectedIndex = 0
        Me.SSTab2.ShowToolTips = True
        Me.SSTab2.Size = New System.Drawing.Size(564, 160)
        Me.SSTab2.SizeMode = System.Windows.Forms.TabSizeMode.FillToRight
        Me.SSTab2.Tab = 0
        Me.SSTab2.TabCaptionAlignment = System.Drawing.StringAlignment.Center
        Me.SSTab2.TabIndex = 32
        Me.SSTab2.TabMaxWidth = 0.0!
        '
        'SSTab2_TabPage0
        '
        Me.SSTab2_TabPage0.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab2_TabPage0.Controls.Add(Me.Frame6)
        Me.SSTab2_TabPage0.Controls.Add(Me.Frame2)
        Me.SSTab2_TabPage0.Controls.Add(Me.frGerExp)
        Me.SSTab2_TabPage0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab2_TabPage0.Location = New System.Drawing.Point(4, 24)
        Me.SSTab2_TabPage0.Name = "SSTab2_TabPage0"
        Me.SSTab2_TabPage0.Size = New System.Drawing.Size(556, 132)
        Me.SSTab2_TabPage0.TabIndex = 0
        Me.SSTab2_TabPage0.Text = "Medição"
        '
        'Frame6
        '
        Me.Frame6.BackColor = System.Drawing.SystemColors.Control
        Me.Frame6.Controls.Add(Me.chkRiscoElim)
        Me.Frame6.Controls.Add(Me.txeDataEliminacao)
        Me.Frame6.Controls.Add(Me.Label9)
        Me.Frame6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame6.Location = New System.Drawing.Point(352, 54)
        Me.Frame6.Name = "Frame6"
        Me.Frame6.Size = New System.Drawing.Size(181, 69)
        Me.Frame6.TabIndex = 44
        Me.Frame6.TabStop = False
        '
        'chkRiscoElim
        '
        Me.chkRiscoElim.BackColor = System.Drawing.SystemColors.Control
        Me.chkRiscoElim.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkRiscoElim.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkRiscoElim.Location = New System.Drawing.Point(8, 12)
        Me.chkRiscoElim.Name = "chkRiscoElim"
        Me.chkRiscoElim.Size = New System.Drawing.Size(97, 17)
        Me.chkRiscoElim.TabIndex = 45
        Me.chkRiscoElim.Text = "Risco Eliminado"
        Me.chkRiscoElim.UseVisualStyleBackColor = False
        '
        'txeDataEliminacao
        '
        Me.txeDataEliminacao.AllowPromptAsInput = False
        Me.txeDataEliminacao.ClipMode = VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
        Me.txeDataEliminacao.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.txeDataEliminacao.Enabled = False
        Me.txeDataEliminacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txeDataEliminacao.HidePromptOnLeave = True
        Me.txeDataEliminacao.Location = New System.Drawing.Point(92, 36)
        Me.txeDataEliminacao.Mask = "##/##/####"
        Me.txeDataEliminacao.Name = "txeDataEliminacao"
        Me.txeDataEliminacao.ResetOnPrompt = False
        Me.txeDataEliminacao.ResetOnSpace = False
        Me.txeDataEliminacao.Size = New System.Drawing.Size(77, 20)
        Me.txeDataEliminacao.TabIndex = 46
        Me.txeDataEliminacao.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'Label9
        '
        Me.Label9.Appearance = VBLibrary.VB6AppearanceConstants.vbFlat
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.SystemColors.Window
        Me.Label9.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label9.Location = New System.Drawing.Point(4, 39)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(84, 13)
        Me.Label9.TabIndex = 47
        Me.Label9.Text = "Data Eliminação"
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.Label50)
        Me.Frame2.Controls.Add(Me.txIntensConcentracao)
        Me.Frame2.Controls.Add(Me.cmdPLst_002)
        Me.Frame2.Controls.Add(Me.txDenomTecnica)
        Me.Frame2.Controls.Add(Me.Label25)
        Me.Frame2.Controls.Add(Me.Label26)
        Me.Frame2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(12, 12)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Size = New System.Drawing.Size(325, 111)
        Me.Frame2.TabIndex = 38
        Me.Frame2.TabStop = False
        Me.Frame2.Text = "Perfil Profissiográfico Previdenciário"
        '
        'Label50
        '
        Me.Label50.BackColor = System.Drawing.SystemColors.Control
        Me.Label50.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label50.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label50.ForeColor = System.Drawing.Color.Blue
        Me.Label50.Location = New System.Drawing.Point(209, 19)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(113, 45)
        Me.Label50.TabIndex = 74
        Me.Label50.Text = "(Informe somente números ou separado por vírgula.)"
        '
        'txIntensConcentracao
        '
        Me.txIntensConcentracao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txIntensConcentracao.Location = New System.Drawing.Point(12, 36)
        Me.txIntensConcentracao.MaxLength = 40
        Me.txIntensConcentracao.Name = "txIntensConcentracao"
        Me.txIntensConcentracao.Size = New System.Drawing.Size(191, 20)
        Me.txIntensConcentracao.TabIndex = 41
        '
        'cmdPLst_002
        '
        Me.cmdPLst_002.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPLst_002.DisabledPicture = CType(resources.GetObject("cmdPLst_002.DisabledPicture"), System.Drawing.Image)
        Me.cmdPLst_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPLst_002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPLst_002.Location = New System.Drawing.Point(292, 83)
        Me.cmdPLst_002.Name = "cmdPLst_002"
        Me.cmdPLst_002.Picture = CType(resources.GetObject("cmdPLst_002.Picture"), System.Drawing.Image)
        Me.cmdPLst_002.Size = New System.Drawing.Size(24, 22)
        Me.cmdPLst_002.TabIndex = 40
        Me.cmdPLst_002.Text = "..."
        Me.cmdPLst_002.UseVisualStyleBackColor = False
        '
        'txDenomTecnica
        '
        Me.txDenomTecnica.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txDenomTecnica.Location = New System.Drawing.Point(12, 84)
        Me.txDenomTecnica.MaxLength = 50
        Me.txDenomTecnica.Name = "txDenomTecnica"
        Me.txDenomTecnica.Size = New System.Drawing.Size(277, 20)
        Me.txDenomTecnica.TabIndex = 39
        '
        'Label25
        '
        Me.Label25.Appearance = VBLibrary.VB6AppearanceConstants.vbFlat
        Me.Label25.AutoSize = True
        Me.Label25.BackColor = System.Drawing.SystemColors.Window
        Me.Label25.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label25.Location = New System.Drawing.Point(9, 20)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(134, 13)
        Me.Label25.TabIndex = 43
        Me.Label25.Text = "Intensidade/Concentração"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.BackColor = System.Drawing.SystemColors.Control
        Me.Label26.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label26.Location = New System.Drawing.Point(9, 68)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(89, 13)
        Me.Label26.TabIndex = 42
        Me.Label26.Text = "Técnica Utilizada"
        '
        'frGerExp
        '
        Me.frGerExp.BackColor = System.Drawing.SystemColors.Control
        Me.frGerExp.Controls.Add(Me.opGerExp_000)
        Me.frGerExp.Controls.Add(Me.opGerExp_001)
        Me.frGerExp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frGerExp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frGerExp.Location = New System.Drawing.Point(352, 12)
        Me.frGerExp.Name = "frGerExp"
        Me.frGerExp.Size = New System.Drawing.Size(181, 39)
        Me.frGerExp.TabIndex = 35
        Me.frGerExp.TabStop = False
        Me.frGerExp.Text = "Exposição"
        '
        'opGerExp_000
        '
        Me.opGerExp_000.BackColor = System.Drawing.SystemColors.Control
        Me.opGerExp_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opGerExp_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opGerExp_000.Location = New System.Drawing.Point(12, 16)
        Me.opGerExp_000.Name = "opGerExp_000"
        Me.opGerExp_000.Size = New System.Drawing.Size(71, 16)
        Me.opGerExp_000.TabIndex = 37
        Me.opGerExp_000.TabStop = True
        Me.opGerExp_000.Text = "Eventual"
        Me.opGerExp_000.UseVisualStyleBackColor = False
        '
        'opGerExp_001
        '
        Me.opGerExp_001.BackColor = System.Drawing.SystemColors.Control
        Me.opGerExp_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opGerExp_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opGerExp_001.Location = New System.Drawing.Point(89, 16)
        Me.opGerExp_001.Name = "opGerExp_001"
        Me.opGerExp_001.Size = New System.Drawing.Size(85, 16)
        Me.opGerExp_001.TabIndex = 36
        Me.opGerExp_001.TabStop = True
        Me.opGerExp_001.Text = "Permanente"
        Me.opGerExp_001.UseVisualStyleBackColor = False
        '
        'SSTab2_TabPage1
        '
        Me.SSTab2_TabPage1.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab2_TabPage1.Controls.Add(Me.frEpc)
        Me.SSTab2_TabPage1.Controls.Add(Me.frEpi)
        Me.SSTab2_TabPage1.Controls.Add(Me.Frame7)
        Me.SSTab2_TabPage1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab2_TabPage1.Location = New System.Drawing.Point(4, 24)
        Me.SSTab2_TabPage1.Name = "SSTab2_TabPage1"
        Me.SSTab2_TabPage1.Size = New System.Drawing.Size(556, 132)
        Me.SSTab2_TabPage1.TabIndex = 1
        Me.SSTab2_TabPage1.Text = "Assinalamentos Especiais"
        '
        'frEpc
        '
        Me.frEpc.BackColor = System.Drawing.SystemColors.Control
        Me.frEpc.Controls.Add(Me.chkEpcNaoUsado)
        Me.frEpc.Controls.Add(Me.chkEPCNA)
        Me.frEpc.Controls.Add(Me.chkProtEficaz)
        Me.frEpc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frEpc.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frEpc.Location = New System.Drawing.Point(9, 69)
        Me.frEpc.Name = "frEpc"
        Me.frEpc.Size = New System.Drawing.Size(538, 50)
        Me.frEpc.TabIndex = 52
        Me.frEpc.TabStop = False
        '
        'chkEpcNaoUsado
        '
        Me.chkEpcNaoUsado.BackColor = System.Drawing.SystemColors.Control
        Me.chkEpcNaoUsado.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkEpcNaoUsado.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkEpcNaoUsado.Location = New System.Drawing.Point(393, 20)
        Me.chkEpcNaoUsado.Name = "chkEpcNaoUsado"
        Me.chkEpcNaoUsado.Size = New System.Drawing.Size(96, 16)
        Me.chkEpcNaoUsado.TabIndex = 55
        Me.chkEpcNaoUsado.Text = "Não Utilizado"
        Me.chkEpcNaoUsado.UseVisualStyleBackColor = False
        '
        'chkEPCNA
        '
        Me.chkEPCNA.BackColor = System.Drawing.SystemColors.Control
        Me.chkEPCNA.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkEPCNA.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkEPCNA.Location = New System.Drawing.Point(209, 20)
        Me.chkEPCNA.Name = "chkEPCNA"
        Me.chkEPCNA.Size = New System.Drawing.Size(92, 17)
        Me.chkEPCNA.TabIndex = 54
        Me.chkEPCNA.Text = "Não se Aplica"
        Me.chkEPCNA.UseVisualStyleBackColor = False
        '
        'chkProtEficaz
        '
        Me.chkProtEficaz.BackColor = System.Drawing.SystemColors.Control
        Me.chkProtEficaz.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkProtEficaz.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkProtEficaz.Location = New System.Drawing.Point(19, 20)
        Me.chkProtEficaz.Name = "chkProtEficaz"
        Me.chkProtEficaz.Size = New System.Drawing.Size(83, 16)
        Me.chkProtEficaz.TabIndex = 53
        Me.chkProtEficaz.Text = "EPC Eficaz"
        Me.chkProtEficaz.UseVisualStyleBackColor = False
        '
        'frEpi
        '
        Me.frEpi.BackColor = System.Drawing.SystemColors.Control
        Me.frEpi.Controls.Add(Me.chkEpiNaoUsado)
        Me.frEpi.Controls.Add(Me.chkEPINA)
        Me.frEpi.Controls.Add(Me.chkEpiEficaz)
        Me.frEpi.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frEpi.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frEpi.Location = New System.Drawing.Point(8, 14)
        Me.frEpi.Name = "frEpi"
        Me.frEpi.Size = New System.Drawing.Size(540, 49)
        Me.frEpi.TabIndex = 48
        Me.frEpi.TabStop = False
        '
        'chkEpiNaoUsado
        '
        Me.chkEpiNaoUsado.BackColor = System.Drawing.SystemColors.Control
        Me.chkEpiNaoUsado.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkEpiNaoUsado.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkEpiNaoUsado.Location = New System.Drawing.Point(394, 21)
        Me.chkEpiNaoUsado.Name = "chkEpiNaoUsado"
        Me.chkEpiNaoUsado.Size = New System.Drawing.Size(90, 16)
        Me.chkEpiNaoUsado.TabIndex = 51
        Me.chkEpiNaoUsado.Text = "Não Utilizado"
        Me.chkEpiNaoUsado.UseVisualStyleBackColor = False
        '
        'chkEPINA
        '
        Me.chkEPINA.BackColor = System.Drawing.SystemColors.Control
        Me.chkEPINA.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkEPINA.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkEPINA.Location = New System.Drawing.Point(210, 20)
        Me.chkEPINA.Name = "chkEPINA"
        Me.chkEPINA.Size = New System.Drawing.Size(92, 17)
        Me.chkEPINA.TabIndex = 50
        Me.chkEPINA.Text = "Não se Aplica"
        Me.chkEPINA.UseVisualStyleBackColor = False
        '
        'chkEpiEficaz
        '
        Me.chkEpiEficaz.BackColor = System.Drawing.SystemColors.Control
        Me.chkEpiEficaz.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkEpiEficaz.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkEpiEficaz.Location = New System.Drawing.Point(23, 20)
        Me.chkEpiEficaz.Name = "chkEpiEficaz"
        Me.chkEpiEficaz.Size = New System.Drawing.Size(120, 16)
        Me.chkEpiEficaz.TabIndex = 49
        Me.chkEpiEficaz.Text = "EPI Eficaz"
        Me.chkEpiEficaz.UseVisualStyleBackColor = False
        '
        'Frame7
        '
        Me.Frame7.BackColor = System.Drawing.SystemColors.Control
        Me.Frame7.Controls.Add(Me.chkAposEsp)
        Me.Frame7.Controls.Add(Me.chkPeric)
        Me.Frame7.Controls.Add(Me.chkInsal)
        Me.Frame7.Controls.Add(Me.Label3)
        Me.Frame7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame7.Location = New System.Drawing.Point(8, 44)
        Me.Frame7.Name = "Frame7"
        Me.Frame7.Size = New System.Drawing.Size(545, 81)
        Me.Frame7.TabIndex = 56
        Me.Frame7.TabStop = False
        Me.Frame7.Text = "Insalubridade/Periculosidade/Aposentadoria Especial (eSocial)"
        Me.Frame7.Visible = False
        '
        'chkAposEsp
        '
        Me.chkAposEsp.BackColor = System.Drawing.SystemColors.Control
        Me.chkAposEsp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkAposEsp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkAposEsp.Location = New System.Drawing.Point(364, 18)
        Me.chkAposEsp.Name = "chkAposEsp"
        Me.chkAposEsp.Size = New System.Drawing.Size(150, 16)
        Me.chkAposEsp.TabIndex = 59
        Me.chkAposEsp.Text = "Aposentadoria Especial"
        Me.chkAposEsp.UseVisualStyleBackColor = False
        '
        'chkPeric
        '
        Me.chkPeric.BackColor = System.Drawing.SystemColors.Control
        Me.chkPeric.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkPeric.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkPeric.Location = New System.Drawing.Point(180, 18)
        Me.chkPeric.Name = "chkPeric"
        Me.chkPeric.Size = New System.Drawing.Size(110, 16)
        Me.chkPeric.TabIndex = 58
        Me.chkPeric.Text = "Periculosidade"
        Me.chkPeric.UseVisualStyleBackColor = False
        '
        'chkInsal
        '
        Me.chkInsal.BackColor = System.Drawing.SystemColors.Control
        Me.chkInsal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkInsal.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkInsal.Location = New System.Drawing.Point(12, 18)
        Me.chkInsal.Name = "chkInsal"
        Me.chkInsal.Size = New System.Drawing.Size(102, 16)
        Me.chkInsal.TabIndex = 57
        Me.chkInsal.Text = "Insalubridade"
        Me.chkInsal.UseVisualStyleBackColor = False
        '
        'Label3
        '
        Me.Label3.Appearance = VBLibrary.VB6AppearanceConstants.vbFlat
        Me.Label3.BackColor = System.Drawing.SystemColors.Window
        Me.Label3.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Blue
        Me.Label3.Location = New System.Drawing.Point(12, 36)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(521, 40)
        Me.Label3.TabIndex = 71
        Me.Label3.Text = resources.GetString("Label3.Text")
        '
        'SSTab2_TabPage2
        '
        Me.SSTab2_TabPage2.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab2_TabPage2.Controls.Add(Me.txDescrRisco)
        Me.SSTab2_TabPage2.Controls.Add(Me.Label2)
        Me.SSTab2_TabPage2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab2_TabPage2.Location = New System.Drawing.Point(4, 24)
        Me.SSTab2_TabPage2.Name = "SSTab2_TabPage2"
        Me.SSTab2_TabPage2.Size = New System.Drawing.Size(556, 132)
        Me.SSTab2_TabPage2.TabIndex = 2
        Me.SSTab2_TabPage2.Text = "Descrição do Risco"
        '
        'txDescrRisco
        '
        Me.txDescrRisco.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txDescrRisco.Location = New System.Drawing.Point(12, 21)
        Me.txDescrRisco.MaxLength = 1480
        Me.txDescrRisco.Multiline = True
        Me.txDescrRisco.Name = "txDescrRisco"
        Me.txDescrRisco.ScrollBars = VBLibrary.VBRUN.ScrollBarConstants.vbVertical
        Me.txDescrRisco.Size = New System.Drawing.Size(521, 104)
        Me.txDescrRisco.TabIndex = 33
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(12, 6)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(100, 13)
        Me.Label2.TabIndex = 34
        Me.Label2.Text = "Descrição do Risco"
        '
        'Frame5
        '
        Me.Frame5.BackColor = System.Drawing.SystemColors.Control
        Me.Frame5.Controls.Add(Me.optCond_001)
        Me.Frame5.Controls.Add(Me.optCond_000)
        Me.Frame5.Controls.Add(Me.cmdPlist_000)
        Me.Frame5.Controls.Add(Me.txPRCodCurso)
        Me.Frame5.Controls.Add(Me.lblCursoR)
        Me.Frame5.Controls.Add(Me.Label5)
        Me.Frame5.Controls.Add(Me.Label19)
        Me.Frame5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame5.Location = New System.Drawing.Point(368, 8)
        Me.Frame5.Name = "Frame5"
        Me.Frame5.Size = New System.Drawing.Size(133, 153)
        Me.Frame5.TabIndex = 22
        Me.Frame5.TabStop = False
        '
        'optCond_001
        '
        Me.optCond_001.BackColor = System.Drawing.SystemColors.Control
        Me.optCond_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optCond_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optCond_001.Location = New System.Drawing.Point(8, 52)
        Me.optCond_001.Name = "optCond_001"
        Me.optCond_001.Size = New System.Drawing.Size(109, 13)
        Me.optCond_001.TabIndex = 26
        Me.optCond_001.TabStop = True
        Me.optCond_001.Text = "Alternativo (OU) à"
        Me.optCond_001.UseVisualStyleBackColor = False
        '
        'optCond_000
        '
        Me.optCond_000.BackColor = System.Drawing.SystemColors.Control
        Me.optCond_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optCond_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optCond_000.Location = New System.Drawing.Point(8, 32)
        Me.optCond_000.Name = "optCond_000"
        Me.optCond_000.Size = New System.Drawing.Size(105, 13)
        Me.optCond_000.TabIndex = 25
        Me.optCond_000.TabStop = True
        Me.optCond_000.Text = "Exigido (E)"
        Me.optCond_000.UseVisualStyleBackColor = False
        '
        'cmdPlist_000
        '
        Me.cmdPlist_000.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPlist_000.Enabled = False
        Me.cmdPlist_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPlist_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPlist_000.Image = CType(resources.GetObject("cmdPlist_000.Image"), System.Drawing.Image)
        Me.cmdPlist_000.Location = New System.Drawing.Point(7, 33)
        Me.cmdPlist_000.Name = "cmdPlist_000"
        Me.cmdPlist_000.Picture = CType(resources.GetObject("cmdPlist_000.Picture"), System.Drawing.Image)
        Me.cmdPlist_000.Size = New System.Drawing.Size(17, 19)
        Me.cmdPlist_000.Style = VBLibrary.VBRUN.ButtonConstants.vbButtonGraphical
        Me.cmdPlist_000.TabIndex = 24
        Me.cmdPlist_000.UseVisualStyleBackColor = False
        '
        'txPRCodCurso
        '
        Me.txPRCodCurso.Enabled = False
        Me.txPRCodCurso.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txPRCodCurso.Location = New System.Drawing.Point(0, 33)
        Me.txPRCodCurso.Name = "txPRCodCurso"
        Me.txPRCodCurso.Size = New System.Drawing.Size(89, 20)
        Me.txPRCodCurso.TabIndex = 23
        '
        'lblCursoR
        '
        Me.lblCursoR.BackColor = System.Drawing.SystemColors.Control
        Me.lblCursoR.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbFixedSingle
        Me.lblCursoR.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCursoR.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCursoR.Location = New System.Drawing.Point(28, 72)
        Me.lblCursoR.Name = "lblCursoR"
        Me.lblCursoR.Size = New System.Drawing.Size(61, 17)
        Me.lblCursoR.TabIndex = 29
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(8, 16)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(76, 13)
        Me.Label5.TabIndex = 28
        Me.Label5.Text = "Subordinação:"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.BackColor = System.Drawing.SystemColors.Control
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label19.Location = New System.Drawing.Point(12, 104)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(74, 13)
        Me.Label19.TabIndex = 27
        Me.Label19.Text = "Cód. do Curso"
        '
        'Label20
        '
        Me.Label20.BackColor = System.Drawing.SystemColors.Control
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.Blue
        Me.Label20.Location = New System.Drawing.Point(352, 16)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(153, 45)
        Me.Label20.TabIndex = 31
        Me.Label20.Text = "Conjunto das Habilidades e/ou Conhecimentos desenvolvidos por este curso"
        '
        'SSTab1_TabPage1
        '
        Me.SSTab1_TabPage1.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage1.Location = New System.Drawing.Point(4, 44)
        Me.SSTab1_TabPage1.Name = "SSTab1_TabPage1"
        Me.SSTab1_TabPage1.Size = New System.Drawing.Size(574, 167)
        Me.SSTab1_TabPage1.TabIndex = 1
        Me.SSTab1_TabPage1.Text = "1"
        '
        'SSTab1_TabPage2
        '
        Me.SSTab1_TabPage2.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage2.Location = New System.Drawing.Point(4, 44)
        Me.SSTab1_TabPage2.Name = "SSTab1_TabPage2"
        Me.SSTab1_TabPage2.Size = New System.Drawing.Size(574, 167)
        Me.SSTab1_TabPage2.TabIndex = 2
        Me.SSTab1_TabPage2.Text = "2"
        '
        'SSTab1_TabPage3
        '
        Me.SSTab1_TabPage3.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage3.Location = New System.Drawing.Point(4, 44)
        Me.SSTab1_TabPage3.Name = "SSTab1_TabPage3"
        Me.SSTab1_TabPage3.Size = New System.Drawing.Size(574, 167)
        Me.SSTab1_TabPage3.TabIndex = 3
        Me.SSTab1_TabPage3.Text = "3"
        '
        'SSTab1_TabPage4
        '
        Me.SSTab1_TabPage4.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage4.Location = New System.Drawing.Point(4, 44)
        Me.SSTab1_TabPage4.Name = "SSTab1_TabPage4"
        Me.SSTab1_TabPage4.Size = New System.Drawing.Size(574, 167)
        Me.SSTab1_TabPage4.TabIndex = 4
        Me.SSTab1_TabPage4.Text = "4"
        '
        'SSTab1_TabPage5
        '
        Me.SSTab1_TabPage5.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage5.Location = New System.Drawing.Point(4, 44)
        Me.SSTab1_TabPage5.Name = "SSTab1_TabPage5"
        Me.SSTab1_TabPage5.Size = New System.Drawing.Size(574, 167)
        Me.SSTab1_TabPage5.TabIndex = 5
        Me.SSTab1_TabPage5.Text = "5"
        '
        'SSTab1_TabPage6
        '
        Me.SSTab1_TabPage6.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage6.Location = New System.Drawing.Point(4, 44)
        Me.SSTab1_TabPage6.Name = "SSTab1_TabPage6"
        Me.SSTab1_TabPage6.Size = New System.Drawing.Size(574, 167)
        Me.SSTab1_TabPage6.TabIndex = 6
        Me.SSTab1_TabPage6.Text = "6"
        '
        'SSTab1_TabPage7
        '
        Me.SSTab1_TabPage7.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage7.Location = New System.Drawing.Point(4, 44)
        Me.SSTab1_TabPage7.Name = "SSTab1_TabPage7"
        Me.SSTab1_TabPage7.Size = New System.Drawing.Size(574, 167)
        Me.SSTab1_TabPage7.TabIndex = 7
        Me.SSTab1_TabPage7.Text = "7"
        '
        'SSTab1_TabPage8
        '
        Me.SSTab1_TabPage8.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage8.Location = New System.Drawing.Point(4, 44)
        Me.SSTab1_TabPage8.Name = "SSTab1_TabPage8"
        Me.SSTab1_TabPage8.Size = New System.Drawing.Size(574, 167)
        Me.SSTab1_TabPage8.TabIndex = 8
        Me.SSTab1_TabPage8.Text = "8"
        '
        'SSTab1_TabPage9
        '
        Me.SSTab1_TabPage9.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage9.Location = New System.Drawing.Point(4, 44)
        Me.SSTab1_TabPage9.Name = "SSTab1_TabPage9"
        Me.SSTab1_TabPage9.Size = New System.Drawing.Size(574, 167)
        Me.SSTab1_TabPage9.TabIndex = 9
        Me.SSTab1_TabPage9.Text = "9"
        '
        'SSTab1_TabPage10
        '
        Me.SSTab1_TabPage10.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage10.Location = New System.Drawing.Point(4, 44)
        Me.SSTab1_TabPage10.Name = "SSTab1_TabPage10"
        Me.SSTab1_TabPage10.Size = New System.Drawing.Size(574, 167)
        Me.SSTab1_TabPage10.TabIndex = 10
        Me.SSTab1_TabPage10.Text = "10"
        '
        'SSTab1_TabPage11
        '
        Me.SSTab1_TabPage11.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage11.Controls.Add(Me.Frame30)
        Me.SSTab1_TabPage11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage11.Location = New System.Drawing.Point(4, 44)
        Me.SSTab1_TabPage11.Name = "SSTab1_TabPage11"
        Me.SSTab1_TabPage11.Size = New System.Drawing.Size(574, 167)
        Me.SSTab1_TabPage11.TabIndex = 11
        Me.SSTab1_TabPage11.Text = "Causa"
        '
        'Frame30
        '
        Me.Frame30.BackColor = System.Drawing.SystemColors.Control
        Me.Frame30.Controls.Add(Me.txCausaRisco)
        Me.Frame30.Controls.Add(Me.Label1)
        Me.Frame30.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame30.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame30.Location = New System.Drawing.Point(12, 8)
        Me.Frame30.Name = "Frame30"
        Me.Frame30.Size = New System.Drawing.Size(553, 153)
        Me.Frame30.TabIndex = 19
        Me.Frame30.TabStop = False
        '
        'txCausaRisco
        '
        Me.txCausaRisco.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txCausaRisco.Location = New System.Drawing.Point(16, 20)
        Me.txCausaRisco.MaxLength = 1480
        Me.txCausaRisco.Multiline = True
        Me.txCausaRisco.Name = "txCausaRisco"
        Me.txCausaRisco.ScrollBars = VBLibrary.VBRUN.ScrollBarConstants.vbVertical
        Me.txCausaRisco.Size = New System.Drawing.Size(517, 126)
        Me.txCausaRisco.TabIndex = 20
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(0, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(82, 13)
        Me.Label1.TabIndex = 21
        Me.Label1.Text = "Causa do Risco"
        '
        'SSTab1_TabPage12
        '
        Me.SSTab1_TabPage12.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage12.Controls.Add(Me.Frame31)
        Me.SSTab1_TabPage12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage12.Location = New System.Drawing.Point(4, 44)
        Me.SSTab1_TabPage12.Name = "SSTab1_TabPage12"
        Me.SSTab1_TabPage12.Size = New System.Drawing.Size(574, 167)
        Me.SSTab1_TabPage12.TabIndex = 12
        Me.SSTab1_TabPage12.Text = "Observação"
        '
        'Frame31
        '
        Me.Frame31.BackColor = System.Drawing.SystemColors.Control
        Me.Frame31.Controls.Add(Me.txObserv)
        Me.Frame31.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame31.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame31.Location = New System.Drawing.Point(12, 8)
        Me.Frame31.Name = "Frame31"
        Me.Frame31.Size = New System.Drawing.Size(553, 153)
        Me.Frame31.TabIndex = 17
        Me.Frame31.TabStop = False
        Me.Frame31.Text = "Observação"
        '
        'txObserv
        '
        Me.txObserv.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txObserv.Location = New System.Drawing.Point(16, 20)
        Me.txObserv.MaxLength = 1480
        Me.txObserv.Multiline = True
        Me.txObserv.Name = "txObserv"
        Me.txObserv.ScrollBars = VBLibrary.VBRUN.ScrollBarConstants.vbVertical
        Me.txObserv.Size = New System.Drawing.Size(517, 126)
        Me.txObserv.TabIndex = 18
        '
        'SSTab1_TabPage13
        '
        Me.SSTab1_TabPage13.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage13.Controls.Add(Me.Frame32)
        Me.SSTab1_TabPage13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage13.Location = New System.Drawing.Point(4, 44)
        Me.SSTab1_TabPage13.Name = "SSTab1_TabPage13"
        Me.SSTab1_TabPage13.Size = New System.Drawing.Size(574, 167)
        Me.SSTab1_TabPage13.TabIndex = 13
        Me.SSTab1_TabPage13.Text = "EPI's/EPC's Associados"
        '
        'Frame32
        '
        Me.Frame32.BackColor = System.Drawing.SystemColors.Control
        Me.Frame32.Controls.Add(Me.cmdInclui)
        Me.Frame32.Controls.Add(Me.cmdExclui)
        Me.Frame32.Controls.Add(Me.grEquip)
        Me.Frame32.Controls.Add(Me.Label6)
        Me.Frame32.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame32.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame32.Location = New System.Drawing.Point(12, 8)
        Me.Frame32.Name = "Frame32"
        Me.Frame32.Size = New System.Drawing.Size(553, 153)
        Me.Frame32.TabIndex = 13
        Me.Frame32.TabStop = False
        Me.Frame32.Text = "EPI's Associados"
        '
        'cmdInclui
        '
        Me.cmdInclui.BackColor = System.Drawing.SystemColors.Control
        Me.cmdInclui.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdInclui.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdInclui.Location = New System.Drawing.Point(391, 124)
        Me.cmdInclui.Name = "cmdInclui"
        Me.cmdInclui.Size = New System.Drawing.Size(77, 22)
        Me.cmdInclui.TabIndex = 15
        Me.cmdInclui.Text = "&Inclui"
        Me.cmdInclui.UseVisualStyleBackColor = False
        '
        'cmdExclui
        '
        Me.cmdExclui.BackColor = System.Drawing.SystemColors.Control
        Me.cmdExclui.Enabled = False
        Me.cmdExclui.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdExclui.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdExclui.Location = New System.Drawing.Point(472, 124)
        Me.cmdExclui.Name = "cmdExclui"
        Me.cmdExclui.Size = New System.Drawing.Size(73, 22)
        Me.cmdExclui.TabIndex = 14
        Me.cmdExclui.TabStop = False
        Me.cmdExclui.Text = "&Exclui"
        Me.cmdExclui.UseVisualStyleBackColor = False
        '
        'grEquip
        '
        Me.grEquip.AllowBigSelection = False
        Me.grEquip.AllowUserResizing = VBLibrary.MSFlexGridLib.AllowUserResizeSettings.flexResizeColumns
        Me.grEquip.Appearance = VBLibrary.MSFlexGridLib.AppearanceSettings.flexFlat
        Me.grEquip.BackColorBkg = System.Drawing.Color.Empty
        Me.grEquip.BackColorFixed = System.Drawing.Color.Empty
        Me.grEquip.BackColorSel = System.Drawing.Color.Empty
        Me.grEquip.BorderStyle = VBLibrary.MSFlexGridLib.BorderStyleSettings.flexBorderNone
        Me.grEquip.Cols = 3
        Me.grEquip.FixedCols = 0
        Me.grEquip.FocusRect = VBLibrary.MSFlexGridLib.FocusRectSettings.flexFocusHeavy
        Me.grEquip.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grEquip.ForeColorFixed = System.Drawing.Color.Empty
        Me.grEquip.ForeColorSel = System.Drawing.Color.Empty
        Me.grEquip.FormatString = Nothing
        Me.grEquip.GridColor = System.Drawing.Color.Empty
        Me.grEquip.GridColorFixed = System.Drawing.Color.Empty
        Me.grEquip.GridLines = VBLibrary.MSFlexGridLib.GridLineSettings.flexGridNone
        Me.grEquip.GridLinesFixed = VBLibrary.MSFlexGridLib.GridLineSettings.flexGridNone
        Me.grEquip.GridLineWidth = 0
        Me.grEquip.HighLight = VBLibrary.MSFlexGridLib.HighLightSettings.flexHighlightWithFocus
        Me.grEquip.Location = New System.Drawing.Point(12, 20)
        Me.grEquip.Name = "grEquip"
        Me.grEquip.Redraw = False
        Me.grEquip.Rows = 3
        Me.grEquip.SelectionMode = VBLibrary.MSFlexGridLib.SelectionModeSettings.flexSelectionByRow
        Me.grEquip.Size = New System.Drawing.Size(531, 101)
        Me.grEquip.TabIndex = 16
        Me.grEquip.WordWrap = True
        '
        'Label6
        '
        Me.Label6.Appearance = VBLibrary.VB6AppearanceConstants.vbFlat
        Me.Label6.BackColor = System.Drawing.SystemColors.Window
        Me.Label6.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Blue
        Me.Label6.Location = New System.Drawing.Point(12, 123)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(342, 31)
        Me.Label6.TabIndex = 72
        Me.Label6.Text = "Caso haja vinculação específica de Epi/EPc ao colaborador, estes substituem integr" & _
    "almente os equipamentos vinculados ao ambiente."
        '
        'frRiscos
        '
        Me.frRiscos.BackColor = System.Drawing.SystemColors.Control
        Me.frRiscos.Controls.Add(Me.cbGrupoRisco)
        Me.frRiscos.Controls.Add(Me.txCodRisco)
        Me.frRiscos.Controls.Add(Me.cmdPLst_001)
        Me.frRiscos.Controls.Add(Me.Label4)
        Me.frRiscos.Controls.Add(Me.Label8)
        Me.frRiscos.Controls.Add(Me.lblNomeRisco)
        Me.frRiscos.Enabled = False
        Me.frRiscos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frRiscos.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frRiscos.Location = New System.Drawing.Point(398, 164)
        Me.frRiscos.Name = "frRiscos"
        Me.frRiscos.Size = New System.Drawing.Size(576, 105)
        Me.frRiscos.TabIndex = 7
        Me.frRiscos.TabStop = False
        Me.frRiscos.Text = "Riscos"
        '
        'cbGrupoRisco
        '
        Me.cbGrupoRisco.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbGrupoRisco.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbGrupoRisco.Location = New System.Drawing.Point(8, 32)
        Me.cbGrupoRisco.Name = "cbGrupoRisco"
        Me.cbGrupoRisco.Size = New System.Drawing.Size(561, 21)
        Me.cbGrupoRisco.Style = VBLibrary.VBRUN.ComboBoxConstants.vbComboDropdownList
        Me.cbGrupoRisco.TabIndex = 60
        '
        'txCodRisco
        '
        Me.txCodRisco.Enabled = False
        Me.txCodRisco.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txCodRisco.Location = New System.Drawing.Point(8, 73)
        Me.txCodRisco.MaxLength = 5
        Me.txCodRisco.Name = "txCodRisco"
        Me.txCodRisco.Size = New System.Drawing.Size(71, 20)
        Me.txCodRisco.TabIndex = 9
        '
        'cmdPLst_001
        '
        Me.cmdPLst_001.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPLst_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPLst_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPLst_001.Location = New System.Drawing.Point(83, 72)
        Me.cmdPLst_001.Name = "cmdPLst_001"
        Me.cmdPLst_001.Picture = CType(resources.GetObject("cmdPLst_001.Picture"), System.Drawing.Image)
        Me.cmdPLst_001.Size = New System.Drawing.Size(24, 22)
        Me.cmdPLst_001.TabIndex = 8
        Me.cmdPLst_001.Text = "..."
        Me.cmdPLst_001.UseVisualStyleBackColor = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(5, 16)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(81, 13)
        Me.Label4.TabIndex = 61
        Me.Label4.Text = "Grupo de Risco"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(5, 57)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(85, 13)
        Me.Label8.TabIndex = 11
        Me.Label8.Text = "Código do Risco"
        '
        'lblNomeRisco
        '
        Me.lblNomeRisco.BackColor = System.Drawing.SystemColors.Control
        Me.lblNomeRisco.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.lblNomeRisco.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbFixedSingle
        Me.lblNomeRisco.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNomeRisco.ForeColor = System.Drawing.Color.Red
        Me.lblNomeRisco.Location = New System.Drawing.Point(113, 73)
        Me.lblNomeRisco.Name = "lblNomeRisco"
        Me.lblNomeRisco.Size = New System.Drawing.Size(457, 19)
        Me.lblNomeRisco.TabIndex = 10
        '
        'Picture1
        '
        Me.Picture1.AutoRedraw = True
        Me.Picture1.AutoSize = True
        Me.Picture1.BackColor = System.Drawing.SystemColors.Window
        Me.Picture1.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbFixedSingle
        Me.Picture1.Controls.Add(Me.Label31)
        Me.Picture1.Controls.Add(Me.Label30)
        Me.Picture1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Picture1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Picture1.Location = New System.Drawing.Point(0, 0)
        Me.Picture1.Name = "Picture1"
        Me.Picture1.Size = New System.Drawing.Size(985, 49)
        Me.Picture1.TabIndex = 2
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.BackColor = System.Drawing.SystemColors.Control
        Me.Label31.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label31.Location = New System.Drawing.Point(8, 4)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(163, 13)
        Me.Label31.TabIndex = 4
        Me.Label31.Text = "Mapa de Riscos Individuais"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.BackColor = System.Drawing.SystemColors.Control
        Me.Label30.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label30.Location = New System.Drawing.Point(24, 24)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(211, 13)
        Me.Label30.TabIndex = 3
        Me.Label30.Text = "Manutenção do mapa de riscos individuais."
        '
        'PL1
        '
        Me.PL1.BackColor = System.Drawing.SystemColors.Control
        Me.PL1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PL1.InvisibleAtRuntime = True
        Me.PL1.KeyPreview = True
        Me.PL1.Location = New System.Drawing.Point(952, 256)
        Me.PL1.Name = "PL1"
        Me.PL1.Size = New System.Drawing.Size(22, 22)
        Me.PL1.TabIndex = 66
        '
        'CRTBAR1
        '
        Me.CRTBAR1.Align = VBLibrary.VBRUN.AlignConstants.vbAlignTop
        Me.CRTBAR1.BackColor = System.Drawing.SystemColors.Control
        Me.CRTBAR1.Dock = System.Windows.Forms.DockStyle.Top
        Me.CRTBAR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CRTBAR1.Location = New System.Drawing.Point(0, 49)
        Me.CRTBAR1.Name = "CRTBAR1"
        Me.CRTBAR1.Size = New System.Drawing.Size(985, 39)
        Me.CRTBAR1.TabIndex = 5
        '
        'CRMATR1
        '
        Me.CRMATR1.BackColor = System.Drawing.SystemColors.Control
        Me.CRMATR1.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.CRMATR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CRMATR1.Location = New System.Drawing.Point(393, 88)
        Me.CRMATR1.MaximumSize = New System.Drawing.Size(694, 98)
        Me.CRMATR1.MinimumSize = New System.Drawing.Size(414, 76)
        Me.CRMATR1.Name = "CRMATR1"
        Me.CRMATR1.ScaleMode = VBLibrary.VBRUN.ScaleModeConstants.vbPixels
        Me.CRMATR1.Size = New System.Drawing.Size(582, 76)
        Me.CRMATR1.TabIndex = 6
        '
        'TWMpRsc
        '
        Me.TWMpRsc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TWMpRsc.Indent = 38
        Me.TWMpRsc.LabelEdit = VBLibrary.MSComctlLib.LabelEditConstants.tvwAutomatic
        Me.TWMpRsc.Location = New System.Drawing.Point(8, 232)
        Me.TWMpRsc.Name = "TWMpRsc"
        Me.TWMpRsc.ShowRootLines = False
        Me.TWMpRsc.Size = New System.Drawing.Size(377, 256)
        Me.TWMpRsc.TabIndex = 70
        '
        'lblNomeCargo
        '
        Me.lblNomeCargo.BackColor = System.Drawing.SystemColors.Control
        Me.lblNomeCargo.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbFixedSingle
        Me.lblNomeCargo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNomeCargo.ForeColor = System.Drawing.Color.Blue
        Me.lblNomeCargo.Location = New System.Drawing.Point(8, 208)
        Me.lblNomeCargo.Name = "lblNomeCargo"
        Me.lblNomeCargo.Size = New System.Drawing.Size(377, 19)
        Me.lblNomeCargo.TabIndex = 68
        Me.lblNomeCargo.Text = "lblNomeCargo"
        '
        'lblCodCargo
        '
        Me.lblCodCargo.BackColor = System.Drawing.SystemColors.Control
        Me.lblCodCargo.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbFixedSingle
        Me.lblCodCargo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCodCargo.ForeColor = System.Drawing.Color.Blue
        Me.lblCodCargo.Location = New System.Drawing.Point(8, 184)
        Me.lblCodCargo.Name = "lblCodCargo"
        Me.lblCodCargo.Size = New System.Drawing.Size(377, 19)
        Me.lblCodCargo.TabIndex = 67
        Me.lblCodCargo.Text = "lblCargoCargo"
        '
        'lblCodLotacao
        '
        Me.lblCodLotacao.BackColor = System.Drawing.SystemColors.Control
        Me.lblCodLotacao.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbFixedSingle
        Me.lblCodLotacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCodLotacao.ForeColor = System.Drawing.Color.Blue
        Me.lblCodLotacao.Location = New System.Drawing.Point(8, 136)
        Me.lblCodLotacao.Name = "lblCodLotacao"
        Me.lblCodLotacao.Size = New System.Drawing.Size(377, 19)
        Me.lblCodLotacao.TabIndex = 1
        Me.lblCodLotacao.Text = "lblCodLotacao"
        '
        'lblNomeLotacao
        '
        Me.lblNomeLotacao.BackColor = System.Drawing.SystemColors.Control
        Me.lblNomeLotacao.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbFixedSingle
        Me.lblNomeLotacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNomeLotacao.ForeColor = System.Drawing.Color.Blue
        Me.lblNomeLotacao.Location = New System.Drawing.Point(8, 160)
        Me.lblNomeLotacao.Name = "lblNomeLotacao"
        Me.lblNomeLotacao.Size = New System.Drawing.Size(377, 19)
        Me.lblNomeLotacao.TabIndex = 0
        Me.lblNomeLotacao.Text = "lblNomeLotacao"
        '
        'f77MapaRiscoIndivEditaNew
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.vbFixedSingle
        Me.ClientSize = New System.Drawing.Size(985, 499)
        Me.Controls.Add(Me.CRTBAR1)
        Me.Controls.Add(Me.Picture1)
        Me.Controls.Add(Me.frDtRegistro)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.SSTab1)
        Me.Controls.Add(Me.frRiscos)
        Me.Controls.Add(Me.PL1)
        Me.Controls.Add(Me.CRMATR1)
        Me.Controls.Add(Me.TWMpRsc)
        Me.Controls.Add(Me.lblNomeCargo)
        Me.Controls.Add(Me.lblCodCargo)
        Me.Controls.Add(Me.lblCodLotacao)
        Me.Controls.Add(Me.lblNomeLotacao)
        Me.HelpContextID = 70201100
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(112, 90)
        Me.MaxButton = False
        Me.MinButton = False
        Me.MinimizeBox = False
        Me.Name = "f77MapaRiscoIndivEditaNew"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Tag = "8302000"
        Me.Text = "Edição Mapa de Risco Individual"
        Me.frDtRegistro.ResumeLayout(False)
        Me.frDtRegistro.PerformLayout()
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        CType(Me.SSTab1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SSTab1.ResumeLayout(False)
        Me.SSTab1_TabPage0.ResumeLayout(False)
        CType(Me.SSTab2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SSTab2.ResumeLayout(False)
        Me.SSTab2_TabPage0.ResumeLayout(False)
        Me.Frame6.ResumeLayout(False)
        Me.Frame6.PerformLayout()
        Me.Frame2.ResumeLayout(False)
        Me.Frame2.PerformLayout()
        Me.frGerExp.ResumeLayout(False)
        Me.SSTab2_TabPage1.ResumeLayout(False)
        Me.frEpc.ResumeLayout(False)
        Me.frEpi.ResumeLayout(False)
        Me.Frame7.ResumeLayout(False)
        Me.SSTab2_TabPage2.ResumeLayout(False)
        Me.SSTab2_TabPage2.PerformLayout()
        Me.Frame5.ResumeLayout(False)
        Me.Frame5.PerformLayout()
        Me.SSTab1_TabPage11.ResumeLayout(False)
        Me.Frame30.ResumeLayout(False)
        Me.Frame30.PerformLayout()
        Me.SSTab1_TabPage12.ResumeLayout(False)
        Me.Frame31.ResumeLayout(False)
        Me.Frame31.PerformLayout()
        Me.SSTab1_TabPage13.ResumeLayout(False)
        Me.Frame32.ResumeLayout(False)
        CType(Me.grEquip, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frRiscos.ResumeLayout(False)
        Me.frRiscos.PerformLayout()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Picture1.ResumeLayout(False)
        Me.Picture1.PerformLayout()
        CType(Me.PL1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CRMATR1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region
End Class
