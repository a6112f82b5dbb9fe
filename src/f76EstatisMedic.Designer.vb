Partial Class f76EstatisMedic
	Inherits VBLibrary.VB6Form

#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f76EstatisMedic))
		Me.CmdDialog_old = New VBLibrary.VB6CommonDialog()
		Me.Picture1 = New VBLibrary.VB6PictureBox()
		Me.lblTitulo = New VBLibrary.VB6Label()
		Me.lblDescricao = New VBLibrary.VB6Label()
		Me.Frame4 = New VBLibrary.VB6Frame()
		Me.txDenomFicha = New VBLibrary.VB6TextBox()
		Me.txCodFicha = New VBLibrary.VB6TextBox()
		Me.cmdPList_002 = New VBLibrary.VB6CommandButton()
		Me.mskDtInicio = New VBLibrary.VB6MaskEdBox()
		Me.mskDtFim = New VBLibrary.VB6MaskEdBox()
		Me.Label5 = New VBLibrary.VB6Label()
		Me.Label4 = New VBLibrary.VB6Label()
		Me.Label3 = New VBLibrary.VB6Label()
		Me.Denominacao = New VBLibrary.VB6Label()
		Me.SSTab1 = New VBLibrary.VB6SSTab()
		Me.SSTab1_TabPage0 = New System.Windows.Forms.TabPage()
		Me.txNomeLotacao = New VBLibrary.VB6TextBox()
		Me.cmdPList_004 = New VBLibrary.VB6CommandButton()
		Me.txLotacao = New VBLibrary.VB6TextBox()
		Me.txNomeArea = New VBLibrary.VB6TextBox()
		Me.cmdPList_003 = New VBLibrary.VB6CommandButton()
		Me.txArea = New VBLibrary.VB6TextBox()
		Me.cbFilial = New VBLibrary.VB6ComboBox()
		Me.frOpcao = New VBLibrary.VB6Frame()
		Me.optRel_003 = New VBLibrary.VB6OptionButton()
		Me.optRel_002 = New VBLibrary.VB6OptionButton()
		Me.optRel_001 = New VBLibrary.VB6OptionButton()
		Me.optRel_000 = New VBLibrary.VB6OptionButton()
		Me.Frame2 = New VBLibrary.VB6Frame()
		Me.OptImp_000 = New VBLibrary.VB6OptionButton()
		Me.OptImp_001 = New VBLibrary.VB6OptionButton()
		Me.OptImp_002 = New VBLibrary.VB6OptionButton()
		Me.OptImp_003 = New VBLibrary.VB6OptionButton()
		Me.frTipoPessoa = New VBLibrary.VB6Frame()
		Me.LstTpPes = New VBLibrary.VB6CheckedListBox()
		Me.frQuesitos = New VBLibrary.VB6Frame()
		Me.LstQuesitos = New VBLibrary.VB6CheckedListBox()
		Me.PL1 = New CRPLst80.PL()
		Me.Label8 = New VBLibrary.VB6Label()
		Me.Label7 = New VBLibrary.VB6Label()
		Me.Label2 = New VBLibrary.VB6Label()
		Me.SSTab1_TabPage1 = New System.Windows.Forms.TabPage()
		Me.Frame1 = New VBLibrary.VB6Frame()
		Me.cbCampo = New VBLibrary.VB6ComboBox()
		Me.cmdPList_000 = New VBLibrary.VB6CommandButton()
		Me.cbCond1 = New VBLibrary.VB6ComboBox()
		Me.cmdPList_001 = New VBLibrary.VB6CommandButton()
		Me.cbCond2 = New VBLibrary.VB6ComboBox()
		Me.cmdRegistra = New VBLibrary.VB6CommandButton()
		Me.cmdLimpa = New VBLibrary.VB6CommandButton()
		Me.txOpcao2_000 = New VBLibrary.VB6MaskEdBox()
		Me.txOpcao1_000 = New VBLibrary.VB6MaskEdBox()
		Me.grCot = New VBLibrary.VB6MSFlexGrid()
		Me.txOpcao1_001 = New VBLibrary.VB6MaskEdBox()
		Me.txOpcao1_003 = New VBLibrary.VB6MaskEdBox()
		Me.txOpcao1_004 = New VBLibrary.VB6MaskEdBox()
		Me.txOpcao1_005 = New VBLibrary.VB6MaskEdBox()
		Me.txOpcao2_001 = New VBLibrary.VB6MaskEdBox()
		Me.txOpcao2_003 = New VBLibrary.VB6MaskEdBox()
		Me.txOpcao2_004 = New VBLibrary.VB6MaskEdBox()
		Me.txOpcao2_005 = New VBLibrary.VB6MaskEdBox()
		Me.SSTab1_TabPage2 = New System.Windows.Forms.TabPage()
		Me.Frame8 = New VBLibrary.VB6Frame()
		Me.cmdPList_008 = New VBLibrary.VB6CommandButton()
		Me.txGlicemia = New VBLibrary.VB6TextBox()
		Me.cmdPList_007 = New VBLibrary.VB6CommandButton()
		Me.txTriglicerides = New VBLibrary.VB6TextBox()
		Me.cmdPList_006 = New VBLibrary.VB6CommandButton()
		Me.txColesterol = New VBLibrary.VB6TextBox()
		Me.cmdPList_005 = New VBLibrary.VB6CommandButton()
		Me.txTabagismo = New VBLibrary.VB6TextBox()
		Me.lblGlicemia = New VBLibrary.VB6Label()
		Me.lblColesterol = New VBLibrary.VB6Label()
		Me.lblTriglicerides = New VBLibrary.VB6Label()
		Me.lblTabagismo = New VBLibrary.VB6Label()
		Me.Label12 = New VBLibrary.VB6Label()
		Me.Label11 = New VBLibrary.VB6Label()
		Me.Label10 = New VBLibrary.VB6Label()
		Me.Label9 = New VBLibrary.VB6Label()
		Me.frGrafico = New VBLibrary.VB6Frame()
		Me.chkGraf_009 = New VBLibrary.VB6CheckBox()
		Me.chkGraf_008 = New VBLibrary.VB6CheckBox()
		Me.chkGraf_007 = New VBLibrary.VB6CheckBox()
		Me.chkGraf_006 = New VBLibrary.VB6CheckBox()
		Me.chkGraf_005 = New VBLibrary.VB6CheckBox()
		Me.chkGraf_004 = New VBLibrary.VB6CheckBox()
		Me.chkGraf_003 = New VBLibrary.VB6CheckBox()
		Me.chkGraf_002 = New VBLibrary.VB6CheckBox()
		Me.chkGraf_001 = New VBLibrary.VB6CheckBox()
		Me.CRTBAR1 = New CRToolBar80.CRTBAR()
		CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.Picture1.SuspendLayout()
		Me.Frame4.SuspendLayout()
		CType(Me.SSTab1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SSTab1.SuspendLayout()
		Me.SSTab1_TabPage0.SuspendLayout()
		Me.frOpcao.SuspendLayout()
		Me.Frame2.SuspendLayout()
		Me.frTipoPessoa.SuspendLayout()
		Me.frQuesitos.SuspendLayout()
		CType(Me.PL1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SSTab1_TabPage1.SuspendLayout()
		Me.Frame1.SuspendLayout()
		CType(Me.grCot, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SSTab1_TabPage2.SuspendLayout()
		Me.Frame8.SuspendLayout()
		Me.frGrafico.SuspendLayout()
		CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'CmdDialog_old
		'
		Me.CmdDialog_old.ColorDialog = Nothing
		Me.CmdDialog_old.FontDialog = Nothing
		Me.CmdDialog_old.FontSize = 8.0!
		Me.CmdDialog_old.Name = "CmdDialog"
		Me.CmdDialog_old.Name6 = "CmdDialog"
		Me.CmdDialog_old.OpenFileDialog = Nothing
		Me.CmdDialog_old.ParentForm = Me
		Me.CmdDialog_old.PrintDialog = Nothing
		Me.CmdDialog_old.SaveFileDialog = Nothing
		'
		'Picture1
		'
		Me.Picture1.BackColor = System.Drawing.SystemColors.Window
		Me.Picture1.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbFixedSingle
		Me.Picture1.Controls.Add(Me.lblTitulo)
		Me.Picture1.Controls.Add(Me.lblDescricao)
		Me.Picture1.Dock = System.Windows.Forms.DockStyle.Top
		Me.Picture1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Picture1.Location = New System.Drawing.Point(0, 0)
		Me.Picture1.Name = "Picture1"
		Me.Picture1.Size = New System.Drawing.Size(629, 49)
		Me.Picture1.TabIndex = 42
		'
		'lblTitulo
		'
		Me.lblTitulo.AutoSize = True
		Me.lblTitulo.BackColor = System.Drawing.SystemColors.Control
		Me.lblTitulo.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.lblTitulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblTitulo.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblTitulo.Location = New System.Drawing.Point(8, 4)
		Me.lblTitulo.Name = "lblTitulo"
		Me.lblTitulo.Size = New System.Drawing.Size(125, 13)
		Me.lblTitulo.TabIndex = 44
		Me.lblTitulo.Text = "Estatísticas Médicas"
		'
		'lblDescricao
		'
		Me.lblDescricao.AutoSize = True
		Me.lblDescricao.BackColor = System.Drawing.SystemColors.Control
		Me.lblDescricao.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.lblDescricao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblDescricao.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblDescricao.Location = New System.Drawing.Point(32, 24)
		Me.lblDescricao.Name = "lblDescricao"
		Me.lblDescricao.Size = New System.Drawing.Size(308, 13)
		Me.lblDescricao.TabIndex = 43
		Me.lblDescricao.Text = "Emissão de relatório e/ou arquivo texto de estatísticas médicas."
		'
		'Frame4
		'
		Me.Frame4.BackColor = System.Drawing.SystemColors.Control
		Me.Frame4.Controls.Add(Me.txDenomFicha)
		Me.Frame4.Controls.Add(Me.txCodFicha)
		Me.Frame4.Controls.Add(Me.cmdPList_002)
		Me.Frame4.Controls.Add(Me.mskDtInicio)
		Me.Frame4.Controls.Add(Me.mskDtFim)
		Me.Frame4.Controls.Add(Me.Label5)
		Me.Frame4.Controls.Add(Me.Label4)
		Me.Frame4.Controls.Add(Me.Label3)
		Me.Frame4.Controls.Add(Me.Denominacao)
		Me.Frame4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame4.Location = New System.Drawing.Point(12, 96)
		Me.Frame4.Name = "Frame4"
		Me.Frame4.Size = New System.Drawing.Size(605, 65)
		Me.Frame4.TabIndex = 27
		Me.Frame4.TabStop = False
		Me.Frame4.Text = "<>"
		'
		'txDenomFicha
		'
		Me.txDenomFicha.Enabled = False
		Me.txDenomFicha.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txDenomFicha.Location = New System.Drawing.Point(119, 36)
		Me.txDenomFicha.MaxLength = 30
		Me.txDenomFicha.Name = "txDenomFicha"
		Me.txDenomFicha.Size = New System.Drawing.Size(291, 20)
		Me.txDenomFicha.TabIndex = 2
		'
		'txCodFicha
		'
		Me.txCodFicha.Enabled = False
		Me.txCodFicha.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txCodFicha.Location = New System.Drawing.Point(8, 36)
		Me.txCodFicha.MaxLength = 8
		Me.txCodFicha.Name = "txCodFicha"
		Me.txCodFicha.Size = New System.Drawing.Size(79, 20)
		Me.txCodFicha.TabIndex = 0
		'
		'cmdPList_002
		'
		Me.cmdPList_002.BackColor = System.Drawing.SystemColors.Control
		Me.cmdPList_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdPList_002.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdPList_002.Location = New System.Drawing.Point(90, 35)
		Me.cmdPList_002.Name = "cmdPList_002"
		Me.cmdPList_002.Size = New System.Drawing.Size(24, 22)
		Me.cmdPList_002.TabIndex = 1
		Me.cmdPList_002.Text = "..."
		Me.cmdPList_002.UseVisualStyleBackColor = False
		'
		'mskDtInicio
		'
		Me.mskDtInicio.AllowPromptAsInput = False
		Me.mskDtInicio.ClipMode = VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
		Me.mskDtInicio.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
		Me.mskDtInicio.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.mskDtInicio.HidePromptOnLeave = True
		Me.mskDtInicio.Location = New System.Drawing.Point(416, 36)
		Me.mskDtInicio.Mask = "##/##/####"
		Me.mskDtInicio.Name = "mskDtInicio"
		Me.mskDtInicio.ResetOnPrompt = False
		Me.mskDtInicio.ResetOnSpace = False
		Me.mskDtInicio.Size = New System.Drawing.Size(81, 20)
		Me.mskDtInicio.TabIndex = 3
		Me.mskDtInicio.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
		'
		'mskDtFim
		'
		Me.mskDtFim.AllowPromptAsInput = False
		Me.mskDtFim.ClipMode = VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
		Me.mskDtFim.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
		Me.mskDtFim.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.mskDtFim.HidePromptOnLeave = True
		Me.mskDtFim.Location = New System.Drawing.Point(504, 36)
		Me.mskDtFim.Mask = "##/##/####"
		Me.mskDtFim.Name = "mskDtFim"
		Me.mskDtFim.ResetOnPrompt = False
		Me.mskDtFim.ResetOnSpace = False
		Me.mskDtFim.Size = New System.Drawing.Size(81, 20)
		Me.mskDtFim.TabIndex = 4
		Me.mskDtFim.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
		'
		'Label5
		'
		Me.Label5.AutoSize = True
		Me.Label5.BackColor = System.Drawing.SystemColors.Control
		Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label5.Location = New System.Drawing.Point(501, 19)
		Me.Label5.Name = "Label5"
		Me.Label5.Size = New System.Drawing.Size(55, 13)
		Me.Label5.TabIndex = 31
		Me.Label5.Text = "Data Final"
		'
		'Label4
		'
		Me.Label4.AutoSize = True
		Me.Label4.BackColor = System.Drawing.SystemColors.Control
		Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label4.Location = New System.Drawing.Point(413, 19)
		Me.Label4.Name = "Label4"
		Me.Label4.Size = New System.Drawing.Size(60, 13)
		Me.Label4.TabIndex = 30
		Me.Label4.Text = "Data Inicial"
		'
		'Label3
		'
		Me.Label3.AutoSize = True
		Me.Label3.BackColor = System.Drawing.SystemColors.Control
		Me.Label3.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label3.Location = New System.Drawing.Point(5, 19)
		Me.Label3.Name = "Label3"
		Me.Label3.Size = New System.Drawing.Size(84, 13)
		Me.Label3.TabIndex = 29
		Me.Label3.Text = "Código da Ficha"
		'
		'Denominacao
		'
		Me.Denominacao.AutoSize = True
		Me.Denominacao.BackColor = System.Drawing.SystemColors.Control
		Me.Denominacao.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Denominacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Denominacao.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Denominacao.Location = New System.Drawing.Point(116, 19)
		Me.Denominacao.Name = "Denominacao"
		Me.Denominacao.Size = New System.Drawing.Size(73, 13)
		Me.Denominacao.TabIndex = 28
		Me.Denominacao.Text = "Denominação"
		'
		'SSTab1
		'
		Me.SSTab1.Controls.Add(Me.SSTab1_TabPage0)
		Me.SSTab1.Controls.Add(Me.SSTab1_TabPage1)
		Me.SSTab1.Controls.Add(Me.SSTab1_TabPage2)
		Me.SSTab1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.SSTab1.ItemSize = New System.Drawing.Size(62, 20)
		Me.SSTab1.Location = New System.Drawing.Point(12, 172)
		Me.SSTab1.Multiline = True
		Me.SSTab1.Name = "SSTab1"
		Me.SSTab1.SelectedIndex = 0
		Me.SSTab1.ShowToolTips = True
		Me.SSTab1.Size = New System.Drawing.Size(609, 433)
		Me.SSTab1.SizeMode = System.Windows.Forms.TabSizeMode.FillToRight
		Me.SSTab1.Tab = 0S
		Me.SSTab1.TabCaptionAlignment = System.Drawing.StringAlignment.Center
		Me.SSTab1.TabIndex = 5
		Me.SSTab1.TabMaxWidth = 0!
		'
		'SSTab1_TabPage0
		'
		Me.SSTab1_TabPage0.BackColor = System.Drawing.SystemColors.Control
		Me.SSTab1_TabPage0.Controls.Add(Me.txNomeLotacao)
		Me.SSTab1_TabPage0.Controls.Add(Me.cmdPList_004)
		Me.SSTab1_TabPage0.Controls.Add(Me.txLotacao)
		Me.SSTab1_TabPage0.Controls.Add(Me.txNomeArea)
		Me.SSTab1_TabPage0.Controls.Add(Me.cmdPList_003)
		Me.SSTab1_TabPage0.Controls.Add(Me.txArea)
		Me.SSTab1_TabPage0.Controls.Add(Me.cbFilial)
		Me.SSTab1_TabPage0.Controls.Add(Me.frOpcao)
		Me.SSTab1_TabPage0.Controls.Add(Me.Frame2)
		Me.SSTab1_TabPage0.Controls.Add(Me.frTipoPessoa)
		Me.SSTab1_TabPage0.Controls.Add(Me.frQuesitos)
		Me.SSTab1_TabPage0.Controls.Add(Me.PL1)
		Me.SSTab1_TabPage0.Controls.Add(Me.Label8)
		Me.SSTab1_TabPage0.Controls.Add(Me.Label7)
		Me.SSTab1_TabPage0.Controls.Add(Me.Label2)
		Me.SSTab1_TabPage0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.SSTab1_TabPage0.Location = New System.Drawing.Point(4, 24)
		Me.SSTab1_TabPage0.Name = "SSTab1_TabPage0"
		Me.SSTab1_TabPage0.Size = New System.Drawing.Size(601, 405)
		Me.SSTab1_TabPage0.TabIndex = 0
		Me.SSTab1_TabPage0.Text = "Parametrização"
		'
		'txNomeLotacao
		'
		Me.txNomeLotacao.Enabled = False
		Me.txNomeLotacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txNomeLotacao.Location = New System.Drawing.Point(155, 100)
		Me.txNomeLotacao.Name = "txNomeLotacao"
		Me.txNomeLotacao.Size = New System.Drawing.Size(270, 20)
		Me.txNomeLotacao.TabIndex = 55
		'
		'cmdPList_004
		'
		Me.cmdPList_004.BackColor = System.Drawing.SystemColors.Control
		Me.cmdPList_004.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdPList_004.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdPList_004.Location = New System.Drawing.Point(125, 99)
		Me.cmdPList_004.Name = "cmdPList_004"
		Me.cmdPList_004.Size = New System.Drawing.Size(24, 22)
		Me.cmdPList_004.TabIndex = 54
		Me.cmdPList_004.Text = "..."
		Me.cmdPList_004.UseVisualStyleBackColor = False
		'
		'txLotacao
		'
		Me.txLotacao.Enabled = False
		Me.txLotacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txLotacao.Location = New System.Drawing.Point(9, 100)
		Me.txLotacao.Name = "txLotacao"
		Me.txLotacao.Size = New System.Drawing.Size(113, 20)
		Me.txLotacao.TabIndex = 52
		'
		'txNomeArea
		'
		Me.txNomeArea.Enabled = False
		Me.txNomeArea.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txNomeArea.Location = New System.Drawing.Point(155, 61)
		Me.txNomeArea.Name = "txNomeArea"
		Me.txNomeArea.Size = New System.Drawing.Size(270, 20)
		Me.txNomeArea.TabIndex = 51
		'
		'cmdPList_003
		'
		Me.cmdPList_003.BackColor = System.Drawing.SystemColors.Control
		Me.cmdPList_003.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdPList_003.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdPList_003.Location = New System.Drawing.Point(125, 60)
		Me.cmdPList_003.Name = "cmdPList_003"
		Me.cmdPList_003.Size = New System.Drawing.Size(24, 22)
		Me.cmdPList_003.TabIndex = 50
		Me.cmdPList_003.Text = "..."
		Me.cmdPList_003.UseVisualStyleBackColor = False
		'
		'txArea
		'
		Me.txArea.Enabled = False
		Me.txArea.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txArea.Location = New System.Drawing.Point(9, 61)
		Me.txArea.Name = "txArea"
		Me.txArea.Size = New System.Drawing.Size(113, 20)
		Me.txArea.TabIndex = 48
		'
		'cbFilial
		'
		Me.cbFilial.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cbFilial.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cbFilial.Location = New System.Drawing.Point(9, 20)
		Me.cbFilial.Name = "cbFilial"
		Me.cbFilial.Size = New System.Drawing.Size(416, 21)
		Me.cbFilial.Style = VBLibrary.VBRUN.ComboBoxConstants.vbComboDropDownList
		Me.cbFilial.TabIndex = 47
		'
		'frOpcao
		'
		Me.frOpcao.BackColor = System.Drawing.SystemColors.Control
		Me.frOpcao.Controls.Add(Me.optRel_003)
		Me.frOpcao.Controls.Add(Me.optRel_002)
		Me.frOpcao.Controls.Add(Me.optRel_001)
		Me.frOpcao.Controls.Add(Me.optRel_000)
		Me.frOpcao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.frOpcao.ForeColor = System.Drawing.SystemColors.ControlText
		Me.frOpcao.Location = New System.Drawing.Point(432, 124)
		Me.frOpcao.Name = "frOpcao"
		Me.frOpcao.Size = New System.Drawing.Size(161, 109)
		Me.frOpcao.TabIndex = 39
		Me.frOpcao.TabStop = False
		Me.frOpcao.Text = "Opções de Impressão"
		'
		'optRel_003
		'
		Me.optRel_003.BackColor = System.Drawing.SystemColors.Control
		Me.optRel_003.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.optRel_003.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optRel_003.Location = New System.Drawing.Point(8, 86)
		Me.optRel_003.Name = "optRel_003"
		Me.optRel_003.Size = New System.Drawing.Size(148, 16)
		Me.optRel_003.TabIndex = 84
		Me.optRel_003.TabStop = True
		Me.optRel_003.Text = "Gráficos Perfil Estatístico"
		Me.optRel_003.UseVisualStyleBackColor = False
		'
		'optRel_002
		'
		Me.optRel_002.BackColor = System.Drawing.SystemColors.Control
		Me.optRel_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.optRel_002.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optRel_002.Location = New System.Drawing.Point(8, 65)
		Me.optRel_002.Name = "optRel_002"
		Me.optRel_002.Size = New System.Drawing.Size(116, 16)
		Me.optRel_002.TabIndex = 83
		Me.optRel_002.TabStop = True
		Me.optRel_002.Text = "Perfil Estatístico"
		Me.optRel_002.UseVisualStyleBackColor = False
		'
		'optRel_001
		'
		Me.optRel_001.BackColor = System.Drawing.SystemColors.Control
		Me.optRel_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.optRel_001.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optRel_001.Location = New System.Drawing.Point(8, 43)
		Me.optRel_001.Name = "optRel_001"
		Me.optRel_001.Size = New System.Drawing.Size(140, 16)
		Me.optRel_001.TabIndex = 41
		Me.optRel_001.TabStop = True
		Me.optRel_001.Text = "Qual. de Vida (Arquivo)"
		Me.optRel_001.UseVisualStyleBackColor = False
		'
		'optRel_000
		'
		Me.optRel_000.BackColor = System.Drawing.SystemColors.Control
		Me.optRel_000.Checked = True
		Me.optRel_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.optRel_000.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optRel_000.Location = New System.Drawing.Point(8, 22)
		Me.optRel_000.Name = "optRel_000"
		Me.optRel_000.Size = New System.Drawing.Size(131, 16)
		Me.optRel_000.TabIndex = 40
		Me.optRel_000.TabStop = True
		Me.optRel_000.Text = "Qualidade de Vida"
		Me.optRel_000.UseVisualStyleBackColor = False
		'
		'Frame2
		'
		Me.Frame2.BackColor = System.Drawing.SystemColors.Control
		Me.Frame2.Controls.Add(Me.OptImp_000)
		Me.Frame2.Controls.Add(Me.OptImp_001)
		Me.Frame2.Controls.Add(Me.OptImp_002)
		Me.Frame2.Controls.Add(Me.OptImp_003)
		Me.Frame2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame2.Location = New System.Drawing.Point(432, 12)
		Me.Frame2.Name = "Frame2"
		Me.Frame2.Size = New System.Drawing.Size(161, 109)
		Me.Frame2.TabIndex = 34
		Me.Frame2.TabStop = False
		Me.Frame2.Text = "Opção de Quebra"
		'
		'OptImp_000
		'
		Me.OptImp_000.BackColor = System.Drawing.SystemColors.Control
		Me.OptImp_000.Checked = True
		Me.OptImp_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.OptImp_000.ForeColor = System.Drawing.SystemColors.ControlText
		Me.OptImp_000.Location = New System.Drawing.Point(8, 24)
		Me.OptImp_000.Name = "OptImp_000"
		Me.OptImp_000.Size = New System.Drawing.Size(77, 17)
		Me.OptImp_000.TabIndex = 38
		Me.OptImp_000.TabStop = True
		Me.OptImp_000.Text = "Empresa"
		Me.OptImp_000.UseVisualStyleBackColor = False
		'
		'OptImp_001
		'
		Me.OptImp_001.BackColor = System.Drawing.SystemColors.Control
		Me.OptImp_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.OptImp_001.ForeColor = System.Drawing.SystemColors.ControlText
		Me.OptImp_001.Location = New System.Drawing.Point(8, 43)
		Me.OptImp_001.Name = "OptImp_001"
		Me.OptImp_001.Size = New System.Drawing.Size(49, 17)
		Me.OptImp_001.TabIndex = 37
		Me.OptImp_001.TabStop = True
		Me.OptImp_001.Text = "Filial"
		Me.OptImp_001.UseVisualStyleBackColor = False
		'
		'OptImp_002
		'
		Me.OptImp_002.BackColor = System.Drawing.SystemColors.Control
		Me.OptImp_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.OptImp_002.ForeColor = System.Drawing.SystemColors.ControlText
		Me.OptImp_002.Location = New System.Drawing.Point(8, 61)
		Me.OptImp_002.Name = "OptImp_002"
		Me.OptImp_002.Size = New System.Drawing.Size(53, 17)
		Me.OptImp_002.TabIndex = 36
		Me.OptImp_002.TabStop = True
		Me.OptImp_002.Text = "Área"
		Me.OptImp_002.UseVisualStyleBackColor = False
		'
		'OptImp_003
		'
		Me.OptImp_003.BackColor = System.Drawing.SystemColors.Control
		Me.OptImp_003.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.OptImp_003.ForeColor = System.Drawing.SystemColors.ControlText
		Me.OptImp_003.Location = New System.Drawing.Point(8, 80)
		Me.OptImp_003.Name = "OptImp_003"
		Me.OptImp_003.Size = New System.Drawing.Size(73, 17)
		Me.OptImp_003.TabIndex = 35
		Me.OptImp_003.TabStop = True
		Me.OptImp_003.Text = "Lotação"
		Me.OptImp_003.UseVisualStyleBackColor = False
		'
		'frTipoPessoa
		'
		Me.frTipoPessoa.BackColor = System.Drawing.SystemColors.Control
		Me.frTipoPessoa.Controls.Add(Me.LstTpPes)
		Me.frTipoPessoa.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.frTipoPessoa.ForeColor = System.Drawing.SystemColors.ControlText
		Me.frTipoPessoa.Location = New System.Drawing.Point(8, 124)
		Me.frTipoPessoa.Name = "frTipoPessoa"
		Me.frTipoPessoa.Size = New System.Drawing.Size(417, 121)
		Me.frTipoPessoa.TabIndex = 32
		Me.frTipoPessoa.TabStop = False
		Me.frTipoPessoa.Text = "Tipos de Pessoa"
		'
		'LstTpPes
		'
		Me.LstTpPes.CheckOnClick = True
		Me.LstTpPes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.LstTpPes.Location = New System.Drawing.Point(8, 16)
		Me.LstTpPes.Name = "LstTpPes"
		Me.LstTpPes.Size = New System.Drawing.Size(401, 94)
		Me.LstTpPes.TabIndex = 33
		'
		'frQuesitos
		'
		Me.frQuesitos.BackColor = System.Drawing.SystemColors.Control
		Me.frQuesitos.Controls.Add(Me.LstQuesitos)
		Me.frQuesitos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.frQuesitos.ForeColor = System.Drawing.SystemColors.ControlText
		Me.frQuesitos.Location = New System.Drawing.Point(8, 248)
		Me.frQuesitos.Name = "frQuesitos"
		Me.frQuesitos.Size = New System.Drawing.Size(417, 150)
		Me.frQuesitos.TabIndex = 17
		Me.frQuesitos.TabStop = False
		Me.frQuesitos.Text = "Quesitos"
		'
		'LstQuesitos
		'
		Me.LstQuesitos.CheckOnClick = True
		Me.LstQuesitos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.LstQuesitos.Location = New System.Drawing.Point(8, 16)
		Me.LstQuesitos.Name = "LstQuesitos"
		Me.LstQuesitos.Size = New System.Drawing.Size(401, 124)
		Me.LstQuesitos.TabIndex = 18
		'
		'PL1
		'
		Me.PL1.BackColor = System.Drawing.SystemColors.Control
		Me.PL1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.PL1.InvisibleAtRuntime = True
		Me.PL1.KeyPreview = True
		Me.PL1.Location = New System.Drawing.Point(576, -25)
		Me.PL1.Name = "PL1"
		Me.PL1.Size = New System.Drawing.Size(22, 22)
		Me.PL1.TabIndex = 56
		'
		'Label8
		'
		Me.Label8.BackColor = System.Drawing.SystemColors.Control
		Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label8.Location = New System.Drawing.Point(7, 84)
		Me.Label8.Name = "Label8"
		Me.Label8.Size = New System.Drawing.Size(89, 17)
		Me.Label8.TabIndex = 53
		Me.Label8.Text = "Lotação"
		'
		'Label7
		'
		Me.Label7.BackColor = System.Drawing.SystemColors.Control
		Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label7.Location = New System.Drawing.Point(7, 44)
		Me.Label7.Name = "Label7"
		Me.Label7.Size = New System.Drawing.Size(89, 17)
		Me.Label7.TabIndex = 49
		Me.Label7.Text = "Área"
		'
		'Label2
		'
		Me.Label2.BackColor = System.Drawing.SystemColors.Control
		Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label2.Location = New System.Drawing.Point(7, 4)
		Me.Label2.Name = "Label2"
		Me.Label2.Size = New System.Drawing.Size(217, 17)
		Me.Label2.TabIndex = 46
		Me.Label2.Text = "Filial"
		'
		'SSTab1_TabPage1
		'
		Me.SSTab1_TabPage1.BackColor = System.Drawing.SystemColors.Control
		Me.SSTab1_TabPage1.Controls.Add(Me.Frame1)
		Me.SSTab1_TabPage1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.SSTab1_TabPage1.Location = New System.Drawing.Point(4, 24)
		Me.SSTab1_TabPage1.Name = "SSTab1_TabPage1"
		Me.SSTab1_TabPage1.Size = New System.Drawing.Size(601, 405)
		Me.SSTab1_TabPage1.TabIndex = 1
		Me.SSTab1_TabPage1.Text = "Seleção"
		'
		'Frame1
		'
		Me.Frame1.BackColor = System.Drawing.SystemColors.Control
		Me.Frame1.Controls.Add(Me.cbCampo)
		Me.Frame1.Controls.Add(Me.cmdPList_000)
		Me.Frame1.Controls.Add(Me.cbCond1)
		Me.Frame1.Controls.Add(Me.cmdPList_001)
		Me.Frame1.Controls.Add(Me.cbCond2)
		Me.Frame1.Controls.Add(Me.cmdRegistra)
		Me.Frame1.Controls.Add(Me.cmdLimpa)
		Me.Frame1.Controls.Add(Me.txOpcao2_000)
		Me.Frame1.Controls.Add(Me.txOpcao1_000)
		Me.Frame1.Controls.Add(Me.grCot)
		Me.Frame1.Controls.Add(Me.txOpcao1_001)
		Me.Frame1.Controls.Add(Me.txOpcao1_003)
		Me.Frame1.Controls.Add(Me.txOpcao1_004)
		Me.Frame1.Controls.Add(Me.txOpcao1_005)
		Me.Frame1.Controls.Add(Me.txOpcao2_001)
		Me.Frame1.Controls.Add(Me.txOpcao2_003)
		Me.Frame1.Controls.Add(Me.txOpcao2_004)
		Me.Frame1.Controls.Add(Me.txOpcao2_005)
		Me.Frame1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame1.Location = New System.Drawing.Point(8, 16)
		Me.Frame1.Name = "Frame1"
		Me.Frame1.Size = New System.Drawing.Size(589, 389)
		Me.Frame1.TabIndex = 6
		Me.Frame1.TabStop = False
		Me.Frame1.Text = "Filtros de Seleção "
		'
		'cbCampo
		'
		Me.cbCampo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cbCampo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cbCampo.Location = New System.Drawing.Point(18, 268)
		Me.cbCampo.Name = "cbCampo"
		Me.cbCampo.Size = New System.Drawing.Size(393, 21)
		Me.cbCampo.Style = VBLibrary.VBRUN.ComboBoxConstants.vbComboDropDownList
		Me.cbCampo.TabIndex = 16
		'
		'cmdPList_000
		'
		Me.cmdPList_000.BackColor = System.Drawing.SystemColors.Control
		Me.cmdPList_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdPList_000.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdPList_000.Location = New System.Drawing.Point(524, 294)
		Me.cmdPList_000.Name = "cmdPList_000"
		Me.cmdPList_000.Size = New System.Drawing.Size(24, 22)
		Me.cmdPList_000.TabIndex = 15
		Me.cmdPList_000.Text = "..."
		Me.cmdPList_000.UseVisualStyleBackColor = False
		'
		'cbCond1
		'
		Me.cbCond1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cbCond1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cbCond1.Location = New System.Drawing.Point(18, 294)
		Me.cbCond1.Name = "cbCond1"
		Me.cbCond1.Size = New System.Drawing.Size(177, 21)
		Me.cbCond1.Style = VBLibrary.VBRUN.ComboBoxConstants.vbComboDropDownList
		Me.cbCond1.TabIndex = 14
		'
		'cmdPList_001
		'
		Me.cmdPList_001.BackColor = System.Drawing.SystemColors.Control
		Me.cmdPList_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdPList_001.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdPList_001.Location = New System.Drawing.Point(524, 319)
		Me.cmdPList_001.Name = "cmdPList_001"
		Me.cmdPList_001.Size = New System.Drawing.Size(24, 22)
		Me.cmdPList_001.TabIndex = 13
		Me.cmdPList_001.Text = "..."
		Me.cmdPList_001.UseVisualStyleBackColor = False
		'
		'cbCond2
		'
		Me.cbCond2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cbCond2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cbCond2.Location = New System.Drawing.Point(18, 320)
		Me.cbCond2.Name = "cbCond2"
		Me.cbCond2.Size = New System.Drawing.Size(177, 21)
		Me.cbCond2.Style = VBLibrary.VBRUN.ComboBoxConstants.vbComboDropDownList
		Me.cbCond2.TabIndex = 12
		'
		'cmdRegistra
		'
		Me.cmdRegistra.BackColor = System.Drawing.SystemColors.Control
		Me.cmdRegistra.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdRegistra.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdRegistra.Location = New System.Drawing.Point(199, 352)
		Me.cmdRegistra.Name = "cmdRegistra"
		Me.cmdRegistra.Size = New System.Drawing.Size(84, 24)
		Me.cmdRegistra.TabIndex = 11
		Me.cmdRegistra.Text = "&Registra"
		Me.cmdRegistra.UseVisualStyleBackColor = False
		'
		'cmdLimpa
		'
		Me.cmdLimpa.BackColor = System.Drawing.SystemColors.Control
		Me.cmdLimpa.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdLimpa.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdLimpa.Location = New System.Drawing.Point(287, 352)
		Me.cmdLimpa.Name = "cmdLimpa"
		Me.cmdLimpa.Size = New System.Drawing.Size(84, 24)
		Me.cmdLimpa.TabIndex = 10
		Me.cmdLimpa.TabStop = False
		Me.cmdLimpa.Text = "Limpa Filtros"
		Me.cmdLimpa.UseVisualStyleBackColor = False
		'
		'txOpcao2_000
		'
		Me.txOpcao2_000.AllowPromptAsInput = False
		Me.txOpcao2_000.ClipMode = VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
		Me.txOpcao2_000.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
		Me.txOpcao2_000.Enabled = False
		Me.txOpcao2_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txOpcao2_000.HidePromptOnLeave = True
		Me.txOpcao2_000.Location = New System.Drawing.Point(200, 320)
		Me.txOpcao2_000.Name = "txOpcao2_000"
		Me.txOpcao2_000.ResetOnPrompt = False
		Me.txOpcao2_000.ResetOnSpace = False
		Me.txOpcao2_000.Size = New System.Drawing.Size(321, 20)
		Me.txOpcao2_000.TabIndex = 7
		Me.txOpcao2_000.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
		'
		'txOpcao1_000
		'
		Me.txOpcao1_000.AllowPromptAsInput = False
		Me.txOpcao1_000.ClipMode = VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
		Me.txOpcao1_000.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
		Me.txOpcao1_000.Enabled = False
		Me.txOpcao1_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txOpcao1_000.HidePromptOnLeave = True
		Me.txOpcao1_000.Location = New System.Drawing.Point(200, 295)
		Me.txOpcao1_000.Name = "txOpcao1_000"
		Me.txOpcao1_000.ResetOnPrompt = False
		Me.txOpcao1_000.ResetOnSpace = False
		Me.txOpcao1_000.Size = New System.Drawing.Size(321, 20)
		Me.txOpcao1_000.TabIndex = 8
		Me.txOpcao1_000.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
		'
		'grCot
		'
		Me.grCot.AllowBigSelection = False
		Me.grCot.AllowUserResizing = VBLibrary.MSFlexGridLib.AllowUserResizeSettings.flexResizeColumns
		Me.grCot.Appearance = VBLibrary.MSFlexGridLib.AppearanceSettings.flexFlat
		Me.grCot.BackColorBkg = System.Drawing.Color.Empty
		Me.grCot.BackColorFixed = System.Drawing.Color.Empty
		Me.grCot.BackColorSel = System.Drawing.Color.Empty
		Me.grCot.BorderStyle = VBLibrary.MSFlexGridLib.BorderStyleSettings.flexBorderNone
		Me.grCot.FocusRect = VBLibrary.MSFlexGridLib.FocusRectSettings.flexFocusNone
		Me.grCot.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.grCot.ForeColorFixed = System.Drawing.Color.Empty
		Me.grCot.ForeColorSel = System.Drawing.Color.Empty
		Me.grCot.FormatString = Nothing
		Me.grCot.GridColor = System.Drawing.Color.Empty
		Me.grCot.GridColorFixed = System.Drawing.Color.Empty
		Me.grCot.GridLines = VBLibrary.MSFlexGridLib.GridLineSettings.flexGridNone
		Me.grCot.GridLinesFixed = VBLibrary.MSFlexGridLib.GridLineSettings.flexGridNone
		Me.grCot.GridLineWidth = CType(0, Short)
		Me.grCot.HighLight = VBLibrary.MSFlexGridLib.HighLightSettings.flexHighlightNever
		Me.grCot.Location = New System.Drawing.Point(8, 16)
		Me.grCot.Name = "grCot"
		Me.grCot.Redraw = False
		Me.grCot.Size = New System.Drawing.Size(577, 241)
		Me.grCot.TabIndex = 9
		'
		'txOpcao1_001
		'
		Me.txOpcao1_001.AllowPromptAsInput = False
		Me.txOpcao1_001.ClipMode = VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
		Me.txOpcao1_001.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
		Me.txOpcao1_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txOpcao1_001.HidePromptOnLeave = True
		Me.txOpcao1_001.Location = New System.Drawing.Point(200, 295)
		Me.txOpcao1_001.Name = "txOpcao1_001"
		Me.txOpcao1_001.ResetOnPrompt = False
		Me.txOpcao1_001.ResetOnSpace = False
		Me.txOpcao1_001.Size = New System.Drawing.Size(321, 20)
		Me.txOpcao1_001.TabIndex = 19
		Me.txOpcao1_001.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
		'
		'txOpcao1_003
		'
		Me.txOpcao1_003.AllowPromptAsInput = False
		Me.txOpcao1_003.ClipMode = VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
		Me.txOpcao1_003.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
		Me.txOpcao1_003.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txOpcao1_003.HidePromptOnLeave = True
		Me.txOpcao1_003.Location = New System.Drawing.Point(200, 295)
		Me.txOpcao1_003.Name = "txOpcao1_003"
		Me.txOpcao1_003.ResetOnPrompt = False
		Me.txOpcao1_003.ResetOnSpace = False
		Me.txOpcao1_003.Size = New System.Drawing.Size(321, 20)
		Me.txOpcao1_003.TabIndex = 20
		Me.txOpcao1_003.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
		'
		'txOpcao1_004
		'
		Me.txOpcao1_004.AllowPromptAsInput = False
		Me.txOpcao1_004.ClipMode = VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
		Me.txOpcao1_004.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
		Me.txOpcao1_004.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txOpcao1_004.HidePromptOnLeave = True
		Me.txOpcao1_004.Location = New System.Drawing.Point(200, 295)
		Me.txOpcao1_004.Name = "txOpcao1_004"
		Me.txOpcao1_004.ResetOnPrompt = False
		Me.txOpcao1_004.ResetOnSpace = False
		Me.txOpcao1_004.Size = New System.Drawing.Size(321, 20)
		Me.txOpcao1_004.TabIndex = 21
		Me.txOpcao1_004.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
		'
		'txOpcao1_005
		'
		Me.txOpcao1_005.AllowPromptAsInput = False
		Me.txOpcao1_005.ClipMode = VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
		Me.txOpcao1_005.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
		Me.txOpcao1_005.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txOpcao1_005.HidePromptOnLeave = True
		Me.txOpcao1_005.Location = New System.Drawing.Point(200, 295)
		Me.txOpcao1_005.Name = "txOpcao1_005"
		Me.txOpcao1_005.ResetOnPrompt = False
		Me.txOpcao1_005.ResetOnSpace = False
		Me.txOpcao1_005.Size = New System.Drawing.Size(321, 20)
		Me.txOpcao1_005.TabIndex = 22
		Me.txOpcao1_005.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
		'
		'txOpcao2_001
		'
		Me.txOpcao2_001.AllowPromptAsInput = False
		Me.txOpcao2_001.ClipMode = VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
		Me.txOpcao2_001.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
		Me.txOpcao2_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txOpcao2_001.HidePromptOnLeave = True
		Me.txOpcao2_001.Location = New System.Drawing.Point(200, 320)
		Me.txOpcao2_001.Name = "txOpcao2_001"
		Me.txOpcao2_001.ResetOnPrompt = False
		Me.txOpcao2_001.ResetOnSpace = False
		Me.txOpcao2_001.Size = New System.Drawing.Size(321, 20)
		Me.txOpcao2_001.TabIndex = 23
		Me.txOpcao2_001.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
		'
		'txOpcao2_003
		'
		Me.txOpcao2_003.AllowPromptAsInput = False
		Me.txOpcao2_003.ClipMode = VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
		Me.txOpcao2_003.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
		Me.txOpcao2_003.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txOpcao2_003.HidePromptOnLeave = True
		Me.txOpcao2_003.Location = New System.Drawing.Point(200, 320)
		Me.txOpcao2_003.Name = "txOpcao2_003"
		Me.txOpcao2_003.ResetOnPrompt = False
		Me.txOpcao2_003.ResetOnSpace = False
		Me.txOpcao2_003.Size = New System.Drawing.Size(321, 20)
		Me.txOpcao2_003.TabIndex = 24
		Me.txOpcao2_003.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
		'
		'txOpcao2_004
		'
		Me.txOpcao2_004.AllowPromptAsInput = False
		Me.txOpcao2_004.ClipMode = VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
		Me.txOpcao2_004.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
		Me.txOpcao2_004.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txOpcao2_004.HidePromptOnLeave = True
		Me.txOpcao2_004.Location = New System.Drawing.Point(200, 320)
		Me.txOpcao2_004.Name = "txOpcao2_004"
		Me.txOpcao2_004.ResetOnPrompt = False
		Me.txOpcao2_004.ResetOnSpace = False
		Me.txOpcao2_004.Size = New System.Drawing.Size(321, 20)
		Me.txOpcao2_004.TabIndex = 25
		Me.txOpcao2_004.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
		'
		'txOpcao2_005
		'
		Me.txOpcao2_005.AllowPromptAsInput = False
		Me.txOpcao2_005.ClipMode = VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
		Me.txOpcao2_005.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
		Me.txOpcao2_005.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txOpcao2_005.HidePromptOnLeave = True
		Me.txOpcao2_005.Location = New System.Drawing.Point(200, 320)
		Me.txOpcao2_005.Name = "txOpcao2_005"
		Me.txOpcao2_005.ResetOnPrompt = False
		Me.txOpcao2_005.ResetOnSpace = False
		Me.txOpcao2_005.Size = New System.Drawing.Size(321, 20)
		Me.txOpcao2_005.TabIndex = 26
		Me.txOpcao2_005.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
		'
		'SSTab1_TabPage2
		'
		Me.SSTab1_TabPage2.BackColor = System.Drawing.SystemColors.Control
		Me.SSTab1_TabPage2.Controls.Add(Me.Frame8)
		Me.SSTab1_TabPage2.Controls.Add(Me.frGrafico)
		Me.SSTab1_TabPage2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.SSTab1_TabPage2.Location = New System.Drawing.Point(4, 24)
		Me.SSTab1_TabPage2.Name = "SSTab1_TabPage2"
		Me.SSTab1_TabPage2.Size = New System.Drawing.Size(601, 405)
		Me.SSTab1_TabPage2.TabIndex = 2
		Me.SSTab1_TabPage2.Text = "Perfil Estatístico"
		'
		'Frame8
		'
		Me.Frame8.BackColor = System.Drawing.SystemColors.Control
		Me.Frame8.Controls.Add(Me.cmdPList_008)
		Me.Frame8.Controls.Add(Me.txGlicemia)
		Me.Frame8.Controls.Add(Me.cmdPList_007)
		Me.Frame8.Controls.Add(Me.txTriglicerides)
		Me.Frame8.Controls.Add(Me.cmdPList_006)
		Me.Frame8.Controls.Add(Me.txColesterol)
		Me.Frame8.Controls.Add(Me.cmdPList_005)
		Me.Frame8.Controls.Add(Me.txTabagismo)
		Me.Frame8.Controls.Add(Me.lblGlicemia)
		Me.Frame8.Controls.Add(Me.lblColesterol)
		Me.Frame8.Controls.Add(Me.lblTriglicerides)
		Me.Frame8.Controls.Add(Me.lblTabagismo)
		Me.Frame8.Controls.Add(Me.Label12)
		Me.Frame8.Controls.Add(Me.Label11)
		Me.Frame8.Controls.Add(Me.Label10)
		Me.Frame8.Controls.Add(Me.Label9)
		Me.Frame8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame8.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame8.Location = New System.Drawing.Point(16, 20)
		Me.Frame8.Name = "Frame8"
		Me.Frame8.Size = New System.Drawing.Size(577, 177)
		Me.Frame8.TabIndex = 56
		Me.Frame8.TabStop = False
		Me.Frame8.Text = "Indicação dos códigos de quesitos"
		'
		'cmdPList_008
		'
		Me.cmdPList_008.BackColor = System.Drawing.SystemColors.Control
		Me.cmdPList_008.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdPList_008.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdPList_008.Location = New System.Drawing.Point(435, 120)
		Me.cmdPList_008.Name = "cmdPList_008"
		Me.cmdPList_008.Size = New System.Drawing.Size(24, 22)
		Me.cmdPList_008.TabIndex = 64
		Me.cmdPList_008.Text = "..."
		Me.cmdPList_008.UseVisualStyleBackColor = False
		'
		'txGlicemia
		'
		Me.txGlicemia.Enabled = False
		Me.txGlicemia.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txGlicemia.Location = New System.Drawing.Point(296, 120)
		Me.txGlicemia.Name = "txGlicemia"
		Me.txGlicemia.Size = New System.Drawing.Size(135, 20)
		Me.txGlicemia.TabIndex = 63
		'
		'cmdPList_007
		'
		Me.cmdPList_007.BackColor = System.Drawing.SystemColors.Control
		Me.cmdPList_007.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdPList_007.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdPList_007.Location = New System.Drawing.Point(435, 40)
		Me.cmdPList_007.Name = "cmdPList_007"
		Me.cmdPList_007.Size = New System.Drawing.Size(24, 22)
		Me.cmdPList_007.TabIndex = 62
		Me.cmdPList_007.Text = "..."
		Me.cmdPList_007.UseVisualStyleBackColor = False
		'
		'txTriglicerides
		'
		Me.txTriglicerides.Enabled = False
		Me.txTriglicerides.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txTriglicerides.Location = New System.Drawing.Point(296, 40)
		Me.txTriglicerides.Name = "txTriglicerides"
		Me.txTriglicerides.Size = New System.Drawing.Size(135, 20)
		Me.txTriglicerides.TabIndex = 61
		'
		'cmdPList_006
		'
		Me.cmdPList_006.BackColor = System.Drawing.SystemColors.Control
		Me.cmdPList_006.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdPList_006.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdPList_006.Location = New System.Drawing.Point(155, 120)
		Me.cmdPList_006.Name = "cmdPList_006"
		Me.cmdPList_006.Size = New System.Drawing.Size(24, 22)
		Me.cmdPList_006.TabIndex = 60
		Me.cmdPList_006.Text = "..."
		Me.cmdPList_006.UseVisualStyleBackColor = False
		'
		'txColesterol
		'
		Me.txColesterol.Enabled = False
		Me.txColesterol.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txColesterol.Location = New System.Drawing.Point(16, 120)
		Me.txColesterol.Name = "txColesterol"
		Me.txColesterol.Size = New System.Drawing.Size(135, 20)
		Me.txColesterol.TabIndex = 59
		'
		'cmdPList_005
		'
		Me.cmdPList_005.BackColor = System.Drawing.SystemColors.Control
		Me.cmdPList_005.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdPList_005.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdPList_005.Location = New System.Drawing.Point(155, 40)
		Me.cmdPList_005.Name = "cmdPList_005"
		Me.cmdPList_005.Size = New System.Drawing.Size(24, 22)
		Me.cmdPList_005.TabIndex = 58
		Me.cmdPList_005.Text = "..."
		Me.cmdPList_005.UseVisualStyleBackColor = False
		'
		'txTabagismo
		'
		Me.txTabagismo.Enabled = False
		Me.txTabagismo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txTabagismo.Location = New System.Drawing.Point(16, 40)
		Me.txTabagismo.Name = "txTabagismo"
		Me.txTabagismo.Size = New System.Drawing.Size(135, 20)
		Me.txTabagismo.TabIndex = 57
		'
		'lblGlicemia
		'
		Me.lblGlicemia.BackColor = System.Drawing.SystemColors.Control
		Me.lblGlicemia.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbFixedSingle
		Me.lblGlicemia.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblGlicemia.ForeColor = System.Drawing.Color.Blue
		Me.lblGlicemia.Location = New System.Drawing.Point(296, 144)
		Me.lblGlicemia.Name = "lblGlicemia"
		Me.lblGlicemia.Size = New System.Drawing.Size(265, 19)
		Me.lblGlicemia.TabIndex = 72
		'
		'lblColesterol
		'
		Me.lblColesterol.BackColor = System.Drawing.SystemColors.Control
		Me.lblColesterol.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbFixedSingle
		Me.lblColesterol.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblColesterol.ForeColor = System.Drawing.Color.Blue
		Me.lblColesterol.Location = New System.Drawing.Point(16, 144)
		Me.lblColesterol.Name = "lblColesterol"
		Me.lblColesterol.Size = New System.Drawing.Size(265, 19)
		Me.lblColesterol.TabIndex = 71
		'
		'lblTriglicerides
		'
		Me.lblTriglicerides.BackColor = System.Drawing.SystemColors.Control
		Me.lblTriglicerides.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbFixedSingle
		Me.lblTriglicerides.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblTriglicerides.ForeColor = System.Drawing.Color.Blue
		Me.lblTriglicerides.Location = New System.Drawing.Point(296, 64)
		Me.lblTriglicerides.Name = "lblTriglicerides"
		Me.lblTriglicerides.Size = New System.Drawing.Size(265, 19)
		Me.lblTriglicerides.TabIndex = 70
		'
		'lblTabagismo
		'
		Me.lblTabagismo.BackColor = System.Drawing.SystemColors.Control
		Me.lblTabagismo.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbFixedSingle
		Me.lblTabagismo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblTabagismo.ForeColor = System.Drawing.Color.Blue
		Me.lblTabagismo.Location = New System.Drawing.Point(16, 64)
		Me.lblTabagismo.Name = "lblTabagismo"
		Me.lblTabagismo.Size = New System.Drawing.Size(265, 19)
		Me.lblTabagismo.TabIndex = 69
		'
		'Label12
		'
		Me.Label12.BackColor = System.Drawing.SystemColors.Control
		Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label12.Location = New System.Drawing.Point(293, 104)
		Me.Label12.Name = "Label12"
		Me.Label12.Size = New System.Drawing.Size(81, 17)
		Me.Label12.TabIndex = 68
		Me.Label12.Text = "Glicemia"
		'
		'Label11
		'
		Me.Label11.BackColor = System.Drawing.SystemColors.Control
		Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label11.Location = New System.Drawing.Point(293, 24)
		Me.Label11.Name = "Label11"
		Me.Label11.Size = New System.Drawing.Size(81, 17)
		Me.Label11.TabIndex = 67
		Me.Label11.Text = "Triglicérides"
		'
		'Label10
		'
		Me.Label10.BackColor = System.Drawing.SystemColors.Control
		Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label10.Location = New System.Drawing.Point(13, 104)
		Me.Label10.Name = "Label10"
		Me.Label10.Size = New System.Drawing.Size(81, 17)
		Me.Label10.TabIndex = 66
		Me.Label10.Text = "Colesterol"
		'
		'Label9
		'
		Me.Label9.BackColor = System.Drawing.SystemColors.Control
		Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label9.Location = New System.Drawing.Point(13, 24)
		Me.Label9.Name = "Label9"
		Me.Label9.Size = New System.Drawing.Size(81, 17)
		Me.Label9.TabIndex = 65
		Me.Label9.Text = "Tabagismo"
		'
		'frGrafico
		'
		Me.frGrafico.BackColor = System.Drawing.SystemColors.Control
		Me.frGrafico.Controls.Add(Me.chkGraf_009)
		Me.frGrafico.Controls.Add(Me.chkGraf_008)
		Me.frGrafico.Controls.Add(Me.chkGraf_007)
		Me.frGrafico.Controls.Add(Me.chkGraf_006)
		Me.frGrafico.Controls.Add(Me.chkGraf_005)
		Me.frGrafico.Controls.Add(Me.chkGraf_004)
		Me.frGrafico.Controls.Add(Me.chkGraf_003)
		Me.frGrafico.Controls.Add(Me.chkGraf_002)
		Me.frGrafico.Controls.Add(Me.chkGraf_001)
		Me.frGrafico.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.frGrafico.ForeColor = System.Drawing.SystemColors.ControlText
		Me.frGrafico.Location = New System.Drawing.Point(16, 204)
		Me.frGrafico.Name = "frGrafico"
		Me.frGrafico.Size = New System.Drawing.Size(577, 153)
		Me.frGrafico.TabIndex = 73
		Me.frGrafico.TabStop = False
		Me.frGrafico.Text = "Opções de Gráfico"
		'
		'chkGraf_009
		'
		Me.chkGraf_009.BackColor = System.Drawing.SystemColors.Control
		Me.chkGraf_009.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkGraf_009.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkGraf_009.Location = New System.Drawing.Point(296, 102)
		Me.chkGraf_009.Name = "chkGraf_009"
		Me.chkGraf_009.Size = New System.Drawing.Size(177, 17)
		Me.chkGraf_009.TabIndex = 82
		Me.chkGraf_009.Text = "Glicemia"
		Me.chkGraf_009.UseVisualStyleBackColor = False
		'
		'chkGraf_008
		'
		Me.chkGraf_008.BackColor = System.Drawing.SystemColors.Control
		Me.chkGraf_008.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkGraf_008.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkGraf_008.Location = New System.Drawing.Point(296, 76)
		Me.chkGraf_008.Name = "chkGraf_008"
		Me.chkGraf_008.Size = New System.Drawing.Size(177, 17)
		Me.chkGraf_008.TabIndex = 81
		Me.chkGraf_008.Text = "Colesterol"
		Me.chkGraf_008.UseVisualStyleBackColor = False
		'
		'chkGraf_007
		'
		Me.chkGraf_007.BackColor = System.Drawing.SystemColors.Control
		Me.chkGraf_007.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkGraf_007.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkGraf_007.Location = New System.Drawing.Point(296, 50)
		Me.chkGraf_007.Name = "chkGraf_007"
		Me.chkGraf_007.Size = New System.Drawing.Size(177, 17)
		Me.chkGraf_007.TabIndex = 80
		Me.chkGraf_007.Text = "Triglicérides"
		Me.chkGraf_007.UseVisualStyleBackColor = False
		'
		'chkGraf_006
		'
		Me.chkGraf_006.BackColor = System.Drawing.SystemColors.Control
		Me.chkGraf_006.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkGraf_006.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkGraf_006.Location = New System.Drawing.Point(296, 24)
		Me.chkGraf_006.Name = "chkGraf_006"
		Me.chkGraf_006.Size = New System.Drawing.Size(177, 17)
		Me.chkGraf_006.TabIndex = 79
		Me.chkGraf_006.Text = "Tabagismo"
		Me.chkGraf_006.UseVisualStyleBackColor = False
		'
		'chkGraf_005
		'
		Me.chkGraf_005.BackColor = System.Drawing.SystemColors.Control
		Me.chkGraf_005.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkGraf_005.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkGraf_005.Location = New System.Drawing.Point(16, 128)
		Me.chkGraf_005.Name = "chkGraf_005"
		Me.chkGraf_005.Size = New System.Drawing.Size(177, 17)
		Me.chkGraf_005.TabIndex = 78
		Me.chkGraf_005.Text = "Peso"
		Me.chkGraf_005.UseVisualStyleBackColor = False
		'
		'chkGraf_004
		'
		Me.chkGraf_004.BackColor = System.Drawing.SystemColors.Control
		Me.chkGraf_004.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkGraf_004.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkGraf_004.Location = New System.Drawing.Point(16, 102)
		Me.chkGraf_004.Name = "chkGraf_004"
		Me.chkGraf_004.Size = New System.Drawing.Size(177, 17)
		Me.chkGraf_004.TabIndex = 77
		Me.chkGraf_004.Text = "Índice de Massa Corporal (IMC)"
		Me.chkGraf_004.UseVisualStyleBackColor = False
		'
		'chkGraf_003
		'
		Me.chkGraf_003.BackColor = System.Drawing.SystemColors.Control
		Me.chkGraf_003.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkGraf_003.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkGraf_003.Location = New System.Drawing.Point(16, 76)
		Me.chkGraf_003.Name = "chkGraf_003"
		Me.chkGraf_003.Size = New System.Drawing.Size(177, 17)
		Me.chkGraf_003.TabIndex = 76
		Me.chkGraf_003.Text = "Idade"
		Me.chkGraf_003.UseVisualStyleBackColor = False
		'
		'chkGraf_002
		'
		Me.chkGraf_002.BackColor = System.Drawing.SystemColors.Control
		Me.chkGraf_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkGraf_002.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkGraf_002.Location = New System.Drawing.Point(16, 50)
		Me.chkGraf_002.Name = "chkGraf_002"
		Me.chkGraf_002.Size = New System.Drawing.Size(177, 17)
		Me.chkGraf_002.TabIndex = 75
		Me.chkGraf_002.Text = "Sexo"
		Me.chkGraf_002.UseVisualStyleBackColor = False
		'
		'chkGraf_001
		'
		Me.chkGraf_001.BackColor = System.Drawing.SystemColors.Control
		Me.chkGraf_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkGraf_001.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkGraf_001.Location = New System.Drawing.Point(16, 24)
		Me.chkGraf_001.Name = "chkGraf_001"
		Me.chkGraf_001.Size = New System.Drawing.Size(177, 17)
		Me.chkGraf_001.TabIndex = 74
		Me.chkGraf_001.Text = "Pressão Arterial"
		Me.chkGraf_001.UseVisualStyleBackColor = False
		'
		'CRTBAR1
		'
		Me.CRTBAR1.Align = VBLibrary.VBRUN.AlignConstants.vbAlignTop
		Me.CRTBAR1.BackColor = System.Drawing.SystemColors.Control
		Me.CRTBAR1.Dock = System.Windows.Forms.DockStyle.Top
		Me.CRTBAR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CRTBAR1.Location = New System.Drawing.Point(0, 49)
		Me.CRTBAR1.Name = "CRTBAR1"
		Me.CRTBAR1.Size = New System.Drawing.Size(629, 39)
		Me.CRTBAR1.TabIndex = 45
		'
		'f76EstatisMedic
		'
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
		Me.AutoSize = True
		Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
		Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.vbFixedSingle
		Me.ClientSize = New System.Drawing.Size(629, 613)
		Me.Controls.Add(Me.CRTBAR1)
		Me.Controls.Add(Me.Picture1)
		Me.Controls.Add(Me.Frame4)
		Me.Controls.Add(Me.SSTab1)
		Me.HelpContextID = 634005
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Location = New System.Drawing.Point(56, 43)
		Me.MaxButton = False
		Me.MDIChild = True
		Me.MinButton = False
		Me.MinimizeBox = False
		Me.Name = "f76EstatisMedic"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
		Me.Text = "Estatísticas Médicas"
		CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.Picture1.ResumeLayout(False)
		Me.Picture1.PerformLayout()
		Me.Frame4.ResumeLayout(False)
		Me.Frame4.PerformLayout()
		CType(Me.SSTab1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.SSTab1.ResumeLayout(False)
		Me.SSTab1_TabPage0.ResumeLayout(False)
		Me.SSTab1_TabPage0.PerformLayout()
		Me.frOpcao.ResumeLayout(False)
		Me.Frame2.ResumeLayout(False)
		Me.frTipoPessoa.ResumeLayout(False)
		Me.frQuesitos.ResumeLayout(False)
		CType(Me.PL1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.SSTab1_TabPage1.ResumeLayout(False)
		Me.Frame1.ResumeLayout(False)
		Me.Frame1.PerformLayout()
		CType(Me.grCot, System.ComponentModel.ISupportInitialize).EndInit()
		Me.SSTab1_TabPage2.ResumeLayout(False)
		Me.Frame8.ResumeLayout(False)
		Me.Frame8.PerformLayout()
		Me.frGrafico.ResumeLayout(False)
		CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)

	End Sub
#End Region 
End Class
