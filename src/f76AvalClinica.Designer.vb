Partial Class f76AvalClinica
	Inherits VBLibrary.VB6Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f76AvalClinica))
		Me.Picture1 = New VBLibrary.VB6PictureBox()
		Me.Label15 = New VBLibrary.VB6Label()
		Me.Label14 = New VBLibrary.VB6Label()
		Me.Frame3 = New VBLibrary.VB6Frame()
		Me.txExameMedico = New VBLibrary.VB6TextBox()
		Me.txTpExmOcup = New VBLibrary.VB6TextBox()
		Me.txeDataExame = New VBLibrary.VB6MaskEdBox()
		Me.PL1 = New CRPLst80.PL()
		Me.SSTab1 = New VBLibrary.VB6SSTab()
		Me.SSTab1_TabPage0 = New System.Windows.Forms.TabPage()
		Me.txCodFicha = New VBLibrary.VB6TextBox()
		Me.cmdPLst_004 = New VBLibrary.VB6CommandButton()
		Me.txCodMedico = New VBLibrary.VB6TextBox()
		Me.cmdPLst_003 = New VBLibrary.VB6CommandButton()
		Me.txTemperatura = New VBLibrary.VB6TextBox()
		Me.txPulso = New VBLibrary.VB6TextBox()
		Me.txTArtB = New VBLibrary.VB6TextBox()
		Me.txTArtA = New VBLibrary.VB6TextBox()
		Me.txIdade = New VBLibrary.VB6TextBox()
		Me.txPeso = New VBLibrary.VB6TextBox()
		Me.txAltura = New VBLibrary.VB6TextBox()
		Me.txCodFuncao = New VBLibrary.VB6TextBox()
		Me.cmdPLst_002 = New VBLibrary.VB6CommandButton()
		Me.txCodCargo = New VBLibrary.VB6TextBox()
		Me.cmdPLst_001 = New VBLibrary.VB6CommandButton()
		Me.cmdPLst_000 = New VBLibrary.VB6CommandButton()
		Me.txCodLotacao = New VBLibrary.VB6TextBox()
		Me.txObservacao = New VBLibrary.VB6TextBox()
		Me.Label35 = New VBLibrary.VB6Label()
		Me.lblNomeFicha = New VBLibrary.VB6Label()
		Me.Label34 = New VBLibrary.VB6Label()
		Me.lblNomeMedico = New VBLibrary.VB6Label()
		Me.Label32 = New VBLibrary.VB6Label()
		Me.Label31 = New VBLibrary.VB6Label()
		Me.Label30 = New VBLibrary.VB6Label()
		Me.Label28 = New VBLibrary.VB6Label()
		Me.Label27 = New VBLibrary.VB6Label()
		Me.Label25 = New VBLibrary.VB6Label()
		Me.Label22 = New VBLibrary.VB6Label()
		Me.Label23 = New VBLibrary.VB6Label()
		Me.lblNomeFuncao = New VBLibrary.VB6Label()
		Me.Label2 = New VBLibrary.VB6Label()
		Me.lblNomeCargo = New VBLibrary.VB6Label()
		Me.Label1 = New VBLibrary.VB6Label()
		Me.lblNomeLotacao = New VBLibrary.VB6Label()
		Me.Label11 = New VBLibrary.VB6Label()
		Me.SSTab1_TabPage1 = New System.Windows.Forms.TabPage()
		Me.TWFuncao = New VBLibrary.VB6TreeView()
		Me.frRespTextoCurta = New VBLibrary.VB6Frame()
		Me.txRespTextoCurta = New VBLibrary.VB6TextBox()
		Me.Label4 = New VBLibrary.VB6Label()
		Me.frRespData = New VBLibrary.VB6Frame()
		Me.txeRespData = New VBLibrary.VB6MaskEdBox()
		Me.Label13 = New VBLibrary.VB6Label()
		Me.frRespTextoLongo = New VBLibrary.VB6Frame()
		Me.txRespTextoLongo = New VBLibrary.VB6TextBox()
		Me.frRespInteiro = New VBLibrary.VB6Frame()
		Me.txRespInteiro = New VBLibrary.VB6TextBox()
		Me.Label9 = New VBLibrary.VB6Label()
		Me.frRespDecimal = New VBLibrary.VB6Frame()
		Me.txRespDecimal = New VBLibrary.VB6TextBox()
		Me.Label10 = New VBLibrary.VB6Label()
		Me.frRespCodigo = New VBLibrary.VB6Frame()
		Me.cmdPLst_005 = New VBLibrary.VB6CommandButton()
		Me.txTituloColuna = New VBLibrary.VB6TextBox()
		Me.lblTituloColuna = New VBLibrary.VB6Label()
		Me.Label3 = New VBLibrary.VB6Label()
		Me.cmdAtlTela = New VBLibrary.VB6CommandButton()
		Me.chkAtlTela = New VBLibrary.VB6CheckBox()
		Me.cmdSalvaAvl = New VBLibrary.VB6CommandButton()
		Me.CRTBAR1 = New CRToolBar80.CRTBAR()
		CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.Picture1.SuspendLayout()
		Me.Frame3.SuspendLayout()
		CType(Me.PL1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.SSTab1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SSTab1.SuspendLayout()
		Me.SSTab1_TabPage0.SuspendLayout()
		Me.SSTab1_TabPage1.SuspendLayout()
		Me.frRespTextoCurta.SuspendLayout()
		Me.frRespData.SuspendLayout()
		Me.frRespTextoLongo.SuspendLayout()
		Me.frRespInteiro.SuspendLayout()
		Me.frRespDecimal.SuspendLayout()
		Me.frRespCodigo.SuspendLayout()
		CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'Picture1
		'
		Me.Picture1.AutoRedraw = True
		Me.Picture1.AutoSize = True
		Me.Picture1.BackColor = System.Drawing.SystemColors.Window
		Me.Picture1.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbFixedSingle
		Me.Picture1.Controls.Add(Me.Label15)
		Me.Picture1.Controls.Add(Me.Label14)
		Me.Picture1.Dock = System.Windows.Forms.DockStyle.Top
		Me.Picture1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Picture1.Location = New System.Drawing.Point(0, 0)
		Me.Picture1.Name = "Picture1"
		Me.Picture1.Size = New System.Drawing.Size(664, 49)
		Me.Picture1.TabIndex = 84
		'
		'Label15
		'
		Me.Label15.AutoSize = True
		Me.Label15.BackColor = System.Drawing.SystemColors.Control
		Me.Label15.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label15.Location = New System.Drawing.Point(8, 4)
		Me.Label15.Name = "Label15"
		Me.Label15.Size = New System.Drawing.Size(161, 13)
		Me.Label15.TabIndex = 86
		Me.Label15.Text = "Ficha de Avaliação Médica"
		'
		'Label14
		'
		Me.Label14.AutoSize = True
		Me.Label14.BackColor = System.Drawing.SystemColors.Control
		Me.Label14.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label14.Location = New System.Drawing.Point(24, 24)
		Me.Label14.Name = "Label14"
		Me.Label14.Size = New System.Drawing.Size(190, 13)
		Me.Label14.TabIndex = 85
		Me.Label14.Text = "Edição da Ficha de Avaliação Médica."
		'
		'Frame3
		'
		Me.Frame3.BackColor = System.Drawing.SystemColors.Control
		Me.Frame3.Controls.Add(Me.txExameMedico)
		Me.Frame3.Controls.Add(Me.txTpExmOcup)
		Me.Frame3.Controls.Add(Me.txeDataExame)
		Me.Frame3.Enabled = False
		Me.Frame3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame3.Location = New System.Drawing.Point(8, 88)
		Me.Frame3.Name = "Frame3"
		Me.Frame3.Size = New System.Drawing.Size(645, 41)
		Me.Frame3.TabIndex = 64
		Me.Frame3.TabStop = False
		'
		'txExameMedico
		'
		Me.txExameMedico.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txExameMedico.ForeColor = System.Drawing.Color.Black
		Me.txExameMedico.Location = New System.Drawing.Point(8, 16)
		Me.txExameMedico.Name = "txExameMedico"
		Me.txExameMedico.Size = New System.Drawing.Size(405, 20)
		Me.txExameMedico.TabIndex = 66
		'
		'txTpExmOcup
		'
		Me.txTpExmOcup.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txTpExmOcup.ForeColor = System.Drawing.Color.Black
		Me.txTpExmOcup.Location = New System.Drawing.Point(508, 16)
		Me.txTpExmOcup.Name = "txTpExmOcup"
		Me.txTpExmOcup.Size = New System.Drawing.Size(129, 20)
		Me.txTpExmOcup.TabIndex = 65
		'
		'txeDataExame
		'
		Me.txeDataExame.AllowPromptAsInput = False
		Me.txeDataExame.ClipMode = VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
		Me.txeDataExame.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
		Me.txeDataExame.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txeDataExame.ForeColor = System.Drawing.Color.Black
		Me.txeDataExame.HidePromptOnLeave = True
		Me.txeDataExame.Location = New System.Drawing.Point(416, 16)
		Me.txeDataExame.Name = "txeDataExame"
		Me.txeDataExame.ResetOnPrompt = False
		Me.txeDataExame.ResetOnSpace = False
		Me.txeDataExame.Size = New System.Drawing.Size(89, 20)
		Me.txeDataExame.TabIndex = 67
		Me.txeDataExame.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
		'
		'PL1
		'
		Me.PL1.BackColor = System.Drawing.SystemColors.Control
		Me.PL1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.PL1.InvisibleAtRuntime = True
		Me.PL1.KeyPreview = True
		Me.PL1.Location = New System.Drawing.Point(635, 130)
		Me.PL1.Name = "PL1"
		Me.PL1.Size = New System.Drawing.Size(22, 22)
		Me.PL1.TabIndex = 85
		'
		'SSTab1
		'
		Me.SSTab1.Controls.Add(Me.SSTab1_TabPage0)
		Me.SSTab1.Controls.Add(Me.SSTab1_TabPage1)
		Me.SSTab1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.SSTab1.ItemSize = New System.Drawing.Size(62, 20)
		Me.SSTab1.Location = New System.Drawing.Point(8, 136)
		Me.SSTab1.Multiline = True
		Me.SSTab1.Name = "SSTab1"
		Me.SSTab1.SelectedIndex = 0
		Me.SSTab1.ShowToolTips = True
		Me.SSTab1.Size = New System.Drawing.Size(649, 361)
		Me.SSTab1.SizeMode = System.Windows.Forms.TabSizeMode.FillToRight
		Me.SSTab1.Tab = 0
		Me.SSTab1.TabCaptionAlignment = System.Drawing.StringAlignment.Center
		Me.SSTab1.TabIndex = 19
		Me.SSTab1.TabMaxWidth = 0
		'
		'SSTab1_TabPage0
		'
		Me.SSTab1_TabPage0.BackColor = System.Drawing.SystemColors.Control
		Me.SSTab1_TabPage0.Controls.Add(Me.txCodFicha)
		Me.SSTab1_TabPage0.Controls.Add(Me.cmdPLst_004)
		Me.SSTab1_TabPage0.Controls.Add(Me.txCodMedico)
		Me.SSTab1_TabPage0.Controls.Add(Me.cmdPLst_003)
		Me.SSTab1_TabPage0.Controls.Add(Me.txTemperatura)
		Me.SSTab1_TabPage0.Controls.Add(Me.txPulso)
		Me.SSTab1_TabPage0.Controls.Add(Me.txTArtB)
		Me.SSTab1_TabPage0.Controls.Add(Me.txTArtA)
		Me.SSTab1_TabPage0.Controls.Add(Me.txIdade)
		Me.SSTab1_TabPage0.Controls.Add(Me.txPeso)
		Me.SSTab1_TabPage0.Controls.Add(Me.txAltura)
		Me.SSTab1_TabPage0.Controls.Add(Me.txCodFuncao)
		Me.SSTab1_TabPage0.Controls.Add(Me.cmdPLst_002)
		Me.SSTab1_TabPage0.Controls.Add(Me.txCodCargo)
		Me.SSTab1_TabPage0.Controls.Add(Me.cmdPLst_001)
		Me.SSTab1_TabPage0.Controls.Add(Me.cmdPLst_000)
		Me.SSTab1_TabPage0.Controls.Add(Me.txCodLotacao)
		Me.SSTab1_TabPage0.Controls.Add(Me.txObservacao)
		Me.SSTab1_TabPage0.Controls.Add(Me.Label35)
		Me.SSTab1_TabPage0.Controls.Add(Me.lblNomeFicha)
		Me.SSTab1_TabPage0.Controls.Add(Me.Label34)
		Me.SSTab1_TabPage0.Controls.Add(Me.lblNomeMedico)
		Me.SSTab1_TabPage0.Controls.Add(Me.Label32)
		Me.SSTab1_TabPage0.Controls.Add(Me.Label31)
		Me.SSTab1_TabPage0.Controls.Add(Me.Label30)
		Me.SSTab1_TabPage0.Controls.Add(Me.Label28)
		Me.SSTab1_TabPage0.Controls.Add(Me.Label27)
		Me.SSTab1_TabPage0.Controls.Add(Me.Label25)
		Me.SSTab1_TabPage0.Controls.Add(Me.Label22)
		Me.SSTab1_TabPage0.Controls.Add(Me.Label23)
		Me.SSTab1_TabPage0.Controls.Add(Me.lblNomeFuncao)
		Me.SSTab1_TabPage0.Controls.Add(Me.Label2)
		Me.SSTab1_TabPage0.Controls.Add(Me.lblNomeCargo)
		Me.SSTab1_TabPage0.Controls.Add(Me.Label1)
		Me.SSTab1_TabPage0.Controls.Add(Me.lblNomeLotacao)
		Me.SSTab1_TabPage0.Controls.Add(Me.Label11)
		Me.SSTab1_TabPage0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.SSTab1_TabPage0.Location = New System.Drawing.Point(4, 24)
		Me.SSTab1_TabPage0.Name = "SSTab1_TabPage0"
		Me.SSTab1_TabPage0.Size = New System.Drawing.Size(641, 333)
		Me.SSTab1_TabPage0.TabIndex = 0
		Me.SSTab1_TabPage0.Text = "Informações Gerais"
		'
		'txCodFicha
		'
		Me.txCodFicha.Enabled = False
		Me.txCodFicha.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txCodFicha.Location = New System.Drawing.Point(348, 140)
		Me.txCodFicha.Name = "txCodFicha"
		Me.txCodFicha.Size = New System.Drawing.Size(65, 20)
		Me.txCodFicha.TabIndex = 60
		'
		'cmdPLst_004
		'
		Me.cmdPLst_004.BackColor = System.Drawing.SystemColors.Control
		Me.cmdPLst_004.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdPLst_004.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdPLst_004.Location = New System.Drawing.Point(416, 139)
		Me.cmdPLst_004.Name = "cmdPLst_004"
		Me.cmdPLst_004.Picture = CType(resources.GetObject("cmdPLst_004.Picture"), System.Drawing.Image)
		Me.cmdPLst_004.Size = New System.Drawing.Size(24, 22)
		Me.cmdPLst_004.TabIndex = 11
		Me.cmdPLst_004.Text = "..."
		Me.cmdPLst_004.UseVisualStyleBackColor = False
		'
		'txCodMedico
		'
		Me.txCodMedico.Enabled = False
		Me.txCodMedico.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txCodMedico.Location = New System.Drawing.Point(12, 140)
		Me.txCodMedico.Name = "txCodMedico"
		Me.txCodMedico.Size = New System.Drawing.Size(65, 20)
		Me.txCodMedico.TabIndex = 57
		'
		'cmdPLst_003
		'
		Me.cmdPLst_003.BackColor = System.Drawing.SystemColors.Control
		Me.cmdPLst_003.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdPLst_003.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdPLst_003.Location = New System.Drawing.Point(80, 139)
		Me.cmdPLst_003.Name = "cmdPLst_003"
		Me.cmdPLst_003.Picture = CType(resources.GetObject("cmdPLst_003.Picture"), System.Drawing.Image)
		Me.cmdPLst_003.Size = New System.Drawing.Size(24, 22)
		Me.cmdPLst_003.TabIndex = 10
		Me.cmdPLst_003.Text = "..."
		Me.cmdPLst_003.UseVisualStyleBackColor = False
		'
		'txTemperatura
		'
		Me.txTemperatura.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txTemperatura.Location = New System.Drawing.Point(417, 96)
		Me.txTemperatura.MaxLength = 6
		Me.txTemperatura.Name = "txTemperatura"
		Me.txTemperatura.Size = New System.Drawing.Size(57, 20)
		Me.txTemperatura.TabIndex = 9
		'
		'txPulso
		'
		Me.txPulso.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txPulso.Location = New System.Drawing.Point(348, 96)
		Me.txPulso.MaxLength = 6
		Me.txPulso.Name = "txPulso"
		Me.txPulso.Size = New System.Drawing.Size(33, 20)
		Me.txPulso.TabIndex = 8
		'
		'txTArtB
		'
		Me.txTArtB.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txTArtB.Location = New System.Drawing.Point(291, 96)
		Me.txTArtB.MaxLength = 6
		Me.txTArtB.Name = "txTArtB"
		Me.txTArtB.Size = New System.Drawing.Size(25, 20)
		Me.txTArtB.TabIndex = 7
		'
		'txTArtA
		'
		Me.txTArtA.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txTArtA.Location = New System.Drawing.Point(254, 96)
		Me.txTArtA.MaxLength = 6
		Me.txTArtA.Name = "txTArtA"
		Me.txTArtA.Size = New System.Drawing.Size(25, 20)
		Me.txTArtA.TabIndex = 6
		'
		'txIdade
		'
		Me.txIdade.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txIdade.Location = New System.Drawing.Point(180, 96)
		Me.txIdade.MaxLength = 6
		Me.txIdade.Name = "txIdade"
		Me.txIdade.Size = New System.Drawing.Size(45, 20)
		Me.txIdade.TabIndex = 5
		'
		'txPeso
		'
		Me.txPeso.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txPeso.Location = New System.Drawing.Point(96, 96)
		Me.txPeso.MaxLength = 6
		Me.txPeso.Name = "txPeso"
		Me.txPeso.Size = New System.Drawing.Size(53, 20)
		Me.txPeso.TabIndex = 4
		'
		'txAltura
		'
		Me.txAltura.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txAltura.Location = New System.Drawing.Point(12, 96)
		Me.txAltura.MaxLength = 6
		Me.txAltura.Name = "txAltura"
		Me.txAltura.Size = New System.Drawing.Size(57, 20)
		Me.txAltura.TabIndex = 3
		'
		'txCodFuncao
		'
		Me.txCodFuncao.Enabled = False
		Me.txCodFuncao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txCodFuncao.Location = New System.Drawing.Point(348, 52)
		Me.txCodFuncao.Name = "txCodFuncao"
		Me.txCodFuncao.Size = New System.Drawing.Size(65, 20)
		Me.txCodFuncao.TabIndex = 47
		'
		'cmdPLst_002
		'
		Me.cmdPLst_002.BackColor = System.Drawing.SystemColors.Control
		Me.cmdPLst_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdPLst_002.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdPLst_002.Location = New System.Drawing.Point(416, 51)
		Me.cmdPLst_002.Name = "cmdPLst_002"
		Me.cmdPLst_002.Picture = CType(resources.GetObject("cmdPLst_002.Picture"), System.Drawing.Image)
		Me.cmdPLst_002.Size = New System.Drawing.Size(24, 22)
		Me.cmdPLst_002.TabIndex = 2
		Me.cmdPLst_002.Text = "..."
		Me.cmdPLst_002.UseVisualStyleBackColor = False
		'
		'txCodCargo
		'
		Me.txCodCargo.Enabled = False
		Me.txCodCargo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txCodCargo.Location = New System.Drawing.Point(12, 52)
		Me.txCodCargo.Name = "txCodCargo"
		Me.txCodCargo.Size = New System.Drawing.Size(65, 20)
		Me.txCodCargo.TabIndex = 44
		'
		'cmdPLst_001
		'
		Me.cmdPLst_001.BackColor = System.Drawing.SystemColors.Control
		Me.cmdPLst_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdPLst_001.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdPLst_001.Location = New System.Drawing.Point(80, 51)
		Me.cmdPLst_001.Name = "cmdPLst_001"
		Me.cmdPLst_001.Picture = CType(resources.GetObject("cmdPLst_001.Picture"), System.Drawing.Image)
		Me.cmdPLst_001.Size = New System.Drawing.Size(24, 22)
		Me.cmdPLst_001.TabIndex = 1
		Me.cmdPLst_001.Text = "..."
		Me.cmdPLst_001.UseVisualStyleBackColor = False
		'
		'cmdPLst_000
		'
		Me.cmdPLst_000.BackColor = System.Drawing.SystemColors.Control
		Me.cmdPLst_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdPLst_000.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdPLst_000.Location = New System.Drawing.Point(228, 11)
		Me.cmdPLst_000.Name = "cmdPLst_000"
		Me.cmdPLst_000.Picture = CType(resources.GetObject("cmdPLst_000.Picture"), System.Drawing.Image)
		Me.cmdPLst_000.Size = New System.Drawing.Size(24, 22)
		Me.cmdPLst_000.TabIndex = 0
		Me.cmdPLst_000.Text = "..."
		Me.cmdPLst_000.UseVisualStyleBackColor = False
		'
		'txCodLotacao
		'
		Me.txCodLotacao.Enabled = False
		Me.txCodLotacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txCodLotacao.Location = New System.Drawing.Point(56, 12)
		Me.txCodLotacao.Name = "txCodLotacao"
		Me.txCodLotacao.Size = New System.Drawing.Size(169, 20)
		Me.txCodLotacao.TabIndex = 41
		'
		'txObservacao
		'
		Me.txObservacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txObservacao.Location = New System.Drawing.Point(12, 192)
		Me.txObservacao.MaxLength = 250
		Me.txObservacao.Multiline = True
		Me.txObservacao.Name = "txObservacao"
		Me.txObservacao.ScrollBars = VBLibrary.VBRUN.ScrollBarConstants.vbVertical
		Me.txObservacao.Size = New System.Drawing.Size(625, 121)
		Me.txObservacao.TabIndex = 12
		'
		'Label35
		'
		Me.Label35.AutoSize = True
		Me.Label35.BackColor = System.Drawing.SystemColors.Control
		Me.Label35.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label35.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label35.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label35.Location = New System.Drawing.Point(345, 124)
		Me.Label35.Name = "Label35"
		Me.Label35.Size = New System.Drawing.Size(98, 13)
		Me.Label35.TabIndex = 62
		Me.Label35.Text = "Ficha de Avaliação"
		'
		'lblNomeFicha
		'
		Me.lblNomeFicha.AutoSize = True
		Me.lblNomeFicha.BackColor = System.Drawing.SystemColors.Control
		Me.lblNomeFicha.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblNomeFicha.ForeColor = System.Drawing.Color.Blue
		Me.lblNomeFicha.Location = New System.Drawing.Point(444, 143)
		Me.lblNomeFicha.Name = "lblNomeFicha"
		Me.lblNomeFicha.Size = New System.Drawing.Size(71, 13)
		Me.lblNomeFicha.TabIndex = 61
		Me.lblNomeFicha.Text = "lblNomeFicha"
		'
		'Label34
		'
		Me.Label34.AutoSize = True
		Me.Label34.BackColor = System.Drawing.SystemColors.Control
		Me.Label34.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label34.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label34.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label34.Location = New System.Drawing.Point(9, 124)
		Me.Label34.Name = "Label34"
		Me.Label34.Size = New System.Drawing.Size(42, 13)
		Me.Label34.TabIndex = 59
		Me.Label34.Text = "Médico"
		'
		'lblNomeMedico
		'
		Me.lblNomeMedico.AutoSize = True
		Me.lblNomeMedico.BackColor = System.Drawing.SystemColors.Control
		Me.lblNomeMedico.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblNomeMedico.ForeColor = System.Drawing.Color.Blue
		Me.lblNomeMedico.Location = New System.Drawing.Point(108, 144)
		Me.lblNomeMedico.Name = "lblNomeMedico"
		Me.lblNomeMedico.Size = New System.Drawing.Size(80, 13)
		Me.lblNomeMedico.TabIndex = 58
		Me.lblNomeMedico.Text = "lblNomeMedico"
		'
		'Label32
		'
		Me.Label32.AutoSize = True
		Me.Label32.BackColor = System.Drawing.SystemColors.Control
		Me.Label32.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label32.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label32.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label32.Location = New System.Drawing.Point(414, 80)
		Me.Label32.Name = "Label32"
		Me.Label32.Size = New System.Drawing.Size(67, 13)
		Me.Label32.TabIndex = 56
		Me.Label32.Text = "Temperatura"
		'
		'Label31
		'
		Me.Label31.AutoSize = True
		Me.Label31.BackColor = System.Drawing.SystemColors.Control
		Me.Label31.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label31.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label31.Location = New System.Drawing.Point(345, 80)
		Me.Label31.Name = "Label31"
		Me.Label31.Size = New System.Drawing.Size(33, 13)
		Me.Label31.TabIndex = 55
		Me.Label31.Text = "Pulso"
		'
		'Label30
		'
		Me.Label30.AutoSize = True
		Me.Label30.BackColor = System.Drawing.SystemColors.Control
		Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label30.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label30.Location = New System.Drawing.Point(280, 100)
		Me.Label30.Name = "Label30"
		Me.Label30.Size = New System.Drawing.Size(12, 13)
		Me.Label30.TabIndex = 54
		Me.Label30.Text = "/"
		'
		'Label28
		'
		Me.Label28.AutoSize = True
		Me.Label28.BackColor = System.Drawing.SystemColors.Control
		Me.Label28.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label28.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label28.Location = New System.Drawing.Point(251, 80)
		Me.Label28.Name = "Label28"
		Me.Label28.Size = New System.Drawing.Size(80, 13)
		Me.Label28.TabIndex = 53
		Me.Label28.Text = "Pressão Arterial"
		'
		'Label27
		'
		Me.Label27.AutoSize = True
		Me.Label27.BackColor = System.Drawing.SystemColors.Control
		Me.Label27.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label27.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label27.Location = New System.Drawing.Point(177, 80)
		Me.Label27.Name = "Label27"
		Me.Label27.Size = New System.Drawing.Size(34, 13)
		Me.Label27.TabIndex = 52
		Me.Label27.Text = "Idade"
		'
		'Label25
		'
		Me.Label25.AutoSize = True
		Me.Label25.BackColor = System.Drawing.SystemColors.Control
		Me.Label25.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label25.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label25.Location = New System.Drawing.Point(93, 80)
		Me.Label25.Name = "Label25"
		Me.Label25.Size = New System.Drawing.Size(52, 13)
		Me.Label25.TabIndex = 51
		Me.Label25.Text = "Peso (kg)"
		'
		'Label22
		'
		Me.Label22.AutoSize = True
		Me.Label22.BackColor = System.Drawing.SystemColors.Control
		Me.Label22.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label22.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label22.Location = New System.Drawing.Point(9, 80)
		Me.Label22.Name = "Label22"
		Me.Label22.Size = New System.Drawing.Size(51, 13)
		Me.Label22.TabIndex = 50
		Me.Label22.Text = "Altura (m)"
		'
		'Label23
		'
		Me.Label23.AutoSize = True
		Me.Label23.BackColor = System.Drawing.SystemColors.Control
		Me.Label23.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label23.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label23.Location = New System.Drawing.Point(345, 36)
		Me.Label23.Name = "Label23"
		Me.Label23.Size = New System.Drawing.Size(43, 13)
		Me.Label23.TabIndex = 49
		Me.Label23.Text = "Função"
		'
		'lblNomeFuncao
		'
		Me.lblNomeFuncao.AutoSize = True
		Me.lblNomeFuncao.BackColor = System.Drawing.SystemColors.Control
		Me.lblNomeFuncao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblNomeFuncao.ForeColor = System.Drawing.Color.Blue
		Me.lblNomeFuncao.Location = New System.Drawing.Point(444, 56)
		Me.lblNomeFuncao.Name = "lblNomeFuncao"
		Me.lblNomeFuncao.Size = New System.Drawing.Size(81, 13)
		Me.lblNomeFuncao.TabIndex = 48
		Me.lblNomeFuncao.Text = "lblNomeFuncao"
		'
		'Label2
		'
		Me.Label2.AutoSize = True
		Me.Label2.BackColor = System.Drawing.SystemColors.Control
		Me.Label2.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label2.Location = New System.Drawing.Point(9, 36)
		Me.Label2.Name = "Label2"
		Me.Label2.Size = New System.Drawing.Size(35, 13)
		Me.Label2.TabIndex = 46
		Me.Label2.Text = "Cargo"
		'
		'lblNomeCargo
		'
		Me.lblNomeCargo.AutoSize = True
		Me.lblNomeCargo.BackColor = System.Drawing.SystemColors.Control
		Me.lblNomeCargo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblNomeCargo.ForeColor = System.Drawing.Color.Blue
		Me.lblNomeCargo.Location = New System.Drawing.Point(108, 56)
		Me.lblNomeCargo.Name = "lblNomeCargo"
		Me.lblNomeCargo.Size = New System.Drawing.Size(73, 13)
		Me.lblNomeCargo.TabIndex = 45
		Me.lblNomeCargo.Text = "lblNomeCargo"
		'
		'Label1
		'
		Me.Label1.AutoSize = True
		Me.Label1.BackColor = System.Drawing.SystemColors.Control
		Me.Label1.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.Location = New System.Drawing.Point(7, 15)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(46, 13)
		Me.Label1.TabIndex = 43
		Me.Label1.Text = "Lotação"
		'
		'lblNomeLotacao
		'
		Me.lblNomeLotacao.AutoSize = True
		Me.lblNomeLotacao.BackColor = System.Drawing.SystemColors.Control
		Me.lblNomeLotacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblNomeLotacao.ForeColor = System.Drawing.Color.Blue
		Me.lblNomeLotacao.Location = New System.Drawing.Point(256, 16)
		Me.lblNomeLotacao.Name = "lblNomeLotacao"
		Me.lblNomeLotacao.Size = New System.Drawing.Size(84, 13)
		Me.lblNomeLotacao.TabIndex = 42
		Me.lblNomeLotacao.Text = "lblNomeLotacao"
		'
		'Label11
		'
		Me.Label11.AutoSize = True
		Me.Label11.BackColor = System.Drawing.SystemColors.Control
		Me.Label11.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label11.Location = New System.Drawing.Point(9, 176)
		Me.Label11.Name = "Label11"
		Me.Label11.Size = New System.Drawing.Size(65, 13)
		Me.Label11.TabIndex = 40
		Me.Label11.Text = "Observação"
		'
		'SSTab1_TabPage1
		'
		Me.SSTab1_TabPage1.BackColor = System.Drawing.SystemColors.Control
		Me.SSTab1_TabPage1.Controls.Add(Me.TWFuncao)
		Me.SSTab1_TabPage1.Controls.Add(Me.frRespTextoCurta)
		Me.SSTab1_TabPage1.Controls.Add(Me.frRespData)
		Me.SSTab1_TabPage1.Controls.Add(Me.frRespTextoLongo)
		Me.SSTab1_TabPage1.Controls.Add(Me.frRespInteiro)
		Me.SSTab1_TabPage1.Controls.Add(Me.frRespDecimal)
		Me.SSTab1_TabPage1.Controls.Add(Me.frRespCodigo)
		Me.SSTab1_TabPage1.Controls.Add(Me.cmdAtlTela)
		Me.SSTab1_TabPage1.Controls.Add(Me.chkAtlTela)
		Me.SSTab1_TabPage1.Controls.Add(Me.cmdSalvaAvl)
		Me.SSTab1_TabPage1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.SSTab1_TabPage1.Location = New System.Drawing.Point(4, 24)
		Me.SSTab1_TabPage1.Name = "SSTab1_TabPage1"
		Me.SSTab1_TabPage1.Size = New System.Drawing.Size(641, 333)
		Me.SSTab1_TabPage1.TabIndex = 1
		Me.SSTab1_TabPage1.Text = "Quesitos de Avaliação"
		'
		'TWFuncao
		'
		Me.TWFuncao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.TWFuncao.Indent = 38
		Me.TWFuncao.LabelEdit = VBLibrary.MSComctlLib.LabelEditConstants.tvwAutomatic
		Me.TWFuncao.Location = New System.Drawing.Point(12, 12)
		Me.TWFuncao.Name = "TWFuncao"
		Me.TWFuncao.ShowRootLines = False
		Me.TWFuncao.Size = New System.Drawing.Size(625, 253)
		Me.TWFuncao.TabIndex = 63
		'
		'frRespTextoCurta
		'
		Me.frRespTextoCurta.BackColor = System.Drawing.SystemColors.Control
		Me.frRespTextoCurta.Controls.Add(Me.txRespTextoCurta)
		Me.frRespTextoCurta.Controls.Add(Me.Label4)
		Me.frRespTextoCurta.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.frRespTextoCurta.ForeColor = System.Drawing.SystemColors.ControlText
		Me.frRespTextoCurta.Location = New System.Drawing.Point(12, 267)
		Me.frRespTextoCurta.Name = "frRespTextoCurta"
		Me.frRespTextoCurta.Size = New System.Drawing.Size(449, 61)
		Me.frRespTextoCurta.TabIndex = 73
		Me.frRespTextoCurta.TabStop = False
		'
		'txRespTextoCurta
		'
		Me.txRespTextoCurta.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txRespTextoCurta.Location = New System.Drawing.Point(16, 32)
		Me.txRespTextoCurta.MaxLength = 50
		Me.txRespTextoCurta.Name = "txRespTextoCurta"
		Me.txRespTextoCurta.Size = New System.Drawing.Size(417, 20)
		Me.txRespTextoCurta.TabIndex = 15
		'
		'Label4
		'
		Me.Label4.AutoSize = True
		Me.Label4.BackColor = System.Drawing.SystemColors.Control
		Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label4.Location = New System.Drawing.Point(13, 16)
		Me.Label4.Name = "Label4"
		Me.Label4.Size = New System.Drawing.Size(52, 13)
		Me.Label4.TabIndex = 74
		Me.Label4.Text = "Resposta"
		'
		'frRespData
		'
		Me.frRespData.BackColor = System.Drawing.SystemColors.Control
		Me.frRespData.Controls.Add(Me.txeRespData)
		Me.frRespData.Controls.Add(Me.Label13)
		Me.frRespData.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.frRespData.ForeColor = System.Drawing.SystemColors.ControlText
		Me.frRespData.Location = New System.Drawing.Point(12, 264)
		Me.frRespData.Name = "frRespData"
		Me.frRespData.Size = New System.Drawing.Size(267, 61)
		Me.frRespData.TabIndex = 79
		Me.frRespData.TabStop = False
		'
		'txeRespData
		'
		Me.txeRespData.AllowPromptAsInput = False
		Me.txeRespData.ClipMode = VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
		Me.txeRespData.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
		Me.txeRespData.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txeRespData.HidePromptOnLeave = True
		Me.txeRespData.Location = New System.Drawing.Point(16, 32)
		Me.txeRespData.Name = "txeRespData"
		Me.txeRespData.ResetOnPrompt = False
		Me.txeRespData.ResetOnSpace = False
		Me.txeRespData.Size = New System.Drawing.Size(89, 20)
		Me.txeRespData.TabIndex = 14
		Me.txeRespData.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
		'
		'Label13
		'
		Me.Label13.AutoSize = True
		Me.Label13.BackColor = System.Drawing.SystemColors.Control
		Me.Label13.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label13.Location = New System.Drawing.Point(20, 16)
		Me.Label13.Name = "Label13"
		Me.Label13.Size = New System.Drawing.Size(52, 13)
		Me.Label13.TabIndex = 80
		Me.Label13.Text = "Resposta"
		'
		'frRespTextoLongo
		'
		Me.frRespTextoLongo.BackColor = System.Drawing.SystemColors.Control
		Me.frRespTextoLongo.Controls.Add(Me.txRespTextoLongo)
		Me.frRespTextoLongo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.frRespTextoLongo.ForeColor = System.Drawing.SystemColors.ControlText
		Me.frRespTextoLongo.Location = New System.Drawing.Point(12, 264)
		Me.frRespTextoLongo.Name = "frRespTextoLongo"
		Me.frRespTextoLongo.Size = New System.Drawing.Size(449, 61)
		Me.frRespTextoLongo.TabIndex = 68
		Me.frRespTextoLongo.TabStop = False
		'
		'txRespTextoLongo
		'
		Me.txRespTextoLongo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txRespTextoLongo.Location = New System.Drawing.Point(16, 16)
		Me.txRespTextoLongo.MaxLength = 250
		Me.txRespTextoLongo.Multiline = True
		Me.txRespTextoLongo.Name = "txRespTextoLongo"
		Me.txRespTextoLongo.ScrollBars = VBLibrary.VBRUN.ScrollBarConstants.vbVertical
		Me.txRespTextoLongo.Size = New System.Drawing.Size(417, 37)
		Me.txRespTextoLongo.TabIndex = 13
		'
		'frRespInteiro
		'
		Me.frRespInteiro.BackColor = System.Drawing.SystemColors.Control
		Me.frRespInteiro.Controls.Add(Me.txRespInteiro)
		Me.frRespInteiro.Controls.Add(Me.Label9)
		Me.frRespInteiro.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.frRespInteiro.ForeColor = System.Drawing.SystemColors.ControlText
		Me.frRespInteiro.Location = New System.Drawing.Point(12, 264)
		Me.frRespInteiro.Name = "frRespInteiro"
		Me.frRespInteiro.Size = New System.Drawing.Size(267, 61)
		Me.frRespInteiro.TabIndex = 75
		Me.frRespInteiro.TabStop = False
		'
		'txRespInteiro
		'
		Me.txRespInteiro.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txRespInteiro.Location = New System.Drawing.Point(16, 32)
		Me.txRespInteiro.MaxLength = 6
		Me.txRespInteiro.Name = "txRespInteiro"
		Me.txRespInteiro.Size = New System.Drawing.Size(121, 20)
		Me.txRespInteiro.TabIndex = 18
		'
		'Label9
		'
		Me.Label9.AutoSize = True
		Me.Label9.BackColor = System.Drawing.SystemColors.Control
		Me.Label9.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label9.Location = New System.Drawing.Point(16, 16)
		Me.Label9.Name = "Label9"
		Me.Label9.Size = New System.Drawing.Size(52, 13)
		Me.Label9.TabIndex = 76
		Me.Label9.Text = "Resposta"
		'
		'frRespDecimal
		'
		Me.frRespDecimal.BackColor = System.Drawing.SystemColors.Control
		Me.frRespDecimal.Controls.Add(Me.txRespDecimal)
		Me.frRespDecimal.Controls.Add(Me.Label10)
		Me.frRespDecimal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.frRespDecimal.ForeColor = System.Drawing.SystemColors.ControlText
		Me.frRespDecimal.Location = New System.Drawing.Point(12, 264)
		Me.frRespDecimal.Name = "frRespDecimal"
		Me.frRespDecimal.Size = New System.Drawing.Size(267, 61)
		Me.frRespDecimal.TabIndex = 77
		Me.frRespDecimal.TabStop = False
		'
		'txRespDecimal
		'
		Me.txRespDecimal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txRespDecimal.Location = New System.Drawing.Point(16, 32)
		Me.txRespDecimal.MaxLength = 16
		Me.txRespDecimal.Name = "txRespDecimal"
		Me.txRespDecimal.Size = New System.Drawing.Size(121, 20)
		Me.txRespDecimal.TabIndex = 17
		'
		'Label10
		'
		Me.Label10.AutoSize = True
		Me.Label10.BackColor = System.Drawing.SystemColors.Control
		Me.Label10.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label10.Location = New System.Drawing.Point(16, 16)
		Me.Label10.Name = "Label10"
		Me.Label10.Size = New System.Drawing.Size(52, 13)
		Me.Label10.TabIndex = 78
		Me.Label10.Text = "Resposta"
		'
		'frRespCodigo
		'
		Me.frRespCodigo.BackColor = System.Drawing.SystemColors.Control
		Me.frRespCodigo.Controls.Add(Me.cmdPLst_005)
		Me.frRespCodigo.Controls.Add(Me.txTituloColuna)
		Me.frRespCodigo.Controls.Add(Me.lblTituloColuna)
		Me.frRespCodigo.Controls.Add(Me.Label3)
		Me.frRespCodigo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.frRespCodigo.ForeColor = System.Drawing.SystemColors.ControlText
		Me.frRespCodigo.Location = New System.Drawing.Point(12, 264)
		Me.frRespCodigo.Name = "frRespCodigo"
		Me.frRespCodigo.Size = New System.Drawing.Size(449, 61)
		Me.frRespCodigo.TabIndex = 69
		Me.frRespCodigo.TabStop = False
		'
		'cmdPLst_005
		'
		Me.cmdPLst_005.BackColor = System.Drawing.SystemColors.Control
		Me.cmdPLst_005.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdPLst_005.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdPLst_005.Location = New System.Drawing.Point(92, 32)
		Me.cmdPLst_005.Name = "cmdPLst_005"
		Me.cmdPLst_005.Picture = CType(resources.GetObject("cmdPLst_005.Picture"), System.Drawing.Image)
		Me.cmdPLst_005.Size = New System.Drawing.Size(24, 22)
		Me.cmdPLst_005.TabIndex = 16
		Me.cmdPLst_005.Text = "..."
		Me.cmdPLst_005.UseVisualStyleBackColor = False
		'
		'txTituloColuna
		'
		Me.txTituloColuna.Enabled = False
		Me.txTituloColuna.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txTituloColuna.Location = New System.Drawing.Point(16, 32)
		Me.txTituloColuna.Name = "txTituloColuna"
		Me.txTituloColuna.Size = New System.Drawing.Size(73, 20)
		Me.txTituloColuna.TabIndex = 70
		'
		'lblTituloColuna
		'
		Me.lblTituloColuna.AutoSize = True
		Me.lblTituloColuna.BackColor = System.Drawing.SystemColors.Control
		Me.lblTituloColuna.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblTituloColuna.ForeColor = System.Drawing.Color.Blue
		Me.lblTituloColuna.Location = New System.Drawing.Point(120, 36)
		Me.lblTituloColuna.Name = "lblTituloColuna"
		Me.lblTituloColuna.Size = New System.Drawing.Size(76, 13)
		Me.lblTituloColuna.TabIndex = 72
		Me.lblTituloColuna.Text = "lblTituloColuna"
		'
		'Label3
		'
		Me.Label3.AutoSize = True
		Me.Label3.BackColor = System.Drawing.SystemColors.Control
		Me.Label3.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label3.Location = New System.Drawing.Point(16, 16)
		Me.Label3.Name = "Label3"
		Me.Label3.Size = New System.Drawing.Size(52, 13)
		Me.Label3.TabIndex = 71
		Me.Label3.Text = "Resposta"
		'
		'cmdAtlTela
		'
		Me.cmdAtlTela.BackColor = System.Drawing.SystemColors.Control
		Me.cmdAtlTela.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdAtlTela.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdAtlTela.Location = New System.Drawing.Point(556, 304)
		Me.cmdAtlTela.Name = "cmdAtlTela"
		Me.cmdAtlTela.Size = New System.Drawing.Size(81, 22)
		Me.cmdAtlTela.TabIndex = 81
		Me.cmdAtlTela.Text = "Atualiza Tela"
		Me.cmdAtlTela.UseVisualStyleBackColor = False
		'
		'chkAtlTela
		'
		Me.chkAtlTela.BackColor = System.Drawing.SystemColors.Control
		Me.chkAtlTela.Checked = True
		Me.chkAtlTela.CheckState = System.Windows.Forms.CheckState.Checked
		Me.chkAtlTela.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkAtlTela.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkAtlTela.Location = New System.Drawing.Point(466, 276)
		Me.chkAtlTela.Name = "chkAtlTela"
		Me.chkAtlTela.Size = New System.Drawing.Size(174, 17)
		Me.chkAtlTela.TabIndex = 82
		Me.chkAtlTela.Text = "Atualiza a tela a cada resposta"
		Me.chkAtlTela.UseVisualStyleBackColor = False
		'
		'cmdSalvaAvl
		'
		Me.cmdSalvaAvl.BackColor = System.Drawing.SystemColors.Control
		Me.cmdSalvaAvl.Enabled = False
		Me.cmdSalvaAvl.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdSalvaAvl.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdSalvaAvl.Location = New System.Drawing.Point(472, 304)
		Me.cmdSalvaAvl.Name = "cmdSalvaAvl"
		Me.cmdSalvaAvl.Size = New System.Drawing.Size(73, 22)
		Me.cmdSalvaAvl.TabIndex = 83
		Me.cmdSalvaAvl.Text = "Salva"
		Me.cmdSalvaAvl.UseVisualStyleBackColor = False
		'
		'CRTBAR1
		'
		Me.CRTBAR1.Align = VBLibrary.VBRUN.AlignConstants.vbAlignTop
		Me.CRTBAR1.BackColor = System.Drawing.SystemColors.Control
		Me.CRTBAR1.Dock = System.Windows.Forms.DockStyle.Top
		Me.CRTBAR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CRTBAR1.Location = New System.Drawing.Point(0, 49)
		Me.CRTBAR1.Name = "CRTBAR1"
		Me.CRTBAR1.Size = New System.Drawing.Size(664, 39)
		Me.CRTBAR1.TabIndex = 87
		'
		'f76AvalClinica
		'
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
		Me.AutoSize = True
		Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
		Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.vbFixedSingle
		Me.ClientSize = New System.Drawing.Size(664, 510)
		Me.Controls.Add(Me.CRTBAR1)
		Me.Controls.Add(Me.Picture1)
		Me.Controls.Add(Me.Frame3)
		Me.Controls.Add(Me.PL1)
		Me.Controls.Add(Me.SSTab1)
		Me.HelpContextID = 70205200
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Location = New System.Drawing.Point(67, 60)
		Me.MaxButton = False
		Me.MinButton = False
		Me.MinimizeBox = False
		Me.Name = "f76AvalClinica"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
		Me.Tag = "0103000"
		Me.Text = "Exames Médicos por Colaborador/Candidato"
		CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.Picture1.ResumeLayout(False)
		Me.Picture1.PerformLayout()
		Me.Frame3.ResumeLayout(False)
		Me.Frame3.PerformLayout()
		CType(Me.PL1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.SSTab1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.SSTab1.ResumeLayout(False)
		Me.SSTab1_TabPage0.ResumeLayout(False)
		Me.SSTab1_TabPage0.PerformLayout()
		Me.SSTab1_TabPage1.ResumeLayout(False)
		Me.frRespTextoCurta.ResumeLayout(False)
		Me.frRespTextoCurta.PerformLayout()
		Me.frRespData.ResumeLayout(False)
		Me.frRespData.PerformLayout()
		Me.frRespTextoLongo.ResumeLayout(False)
		Me.frRespTextoLongo.PerformLayout()
		Me.frRespInteiro.ResumeLayout(False)
		Me.frRespInteiro.PerformLayout()
		Me.frRespDecimal.ResumeLayout(False)
		Me.frRespDecimal.PerformLayout()
		Me.frRespCodigo.ResumeLayout(False)
		Me.frRespCodigo.PerformLayout()
		CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
#End Region 
End Class
