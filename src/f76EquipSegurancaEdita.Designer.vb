Partial Class f76EquipSegurancaEdita
	Inherits VBLibrary.VB6Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f76EquipSegurancaEdita))
		Me.Frame8 = New VBLibrary.VB6Frame()
		Me.opTpEquip_002 = New VBLibrary.VB6OptionButton()
		Me.opTpEquip_001 = New VBLibrary.VB6OptionButton()
		Me.opTpEquip_000 = New VBLibrary.VB6OptionButton()
		Me.SSTab1 = New VBLibrary.VB6SSTab()
		Me.SSTab1_TabPage0 = New System.Windows.Forms.TabPage()
		Me.txDescrEquip = New VBLibrary.VB6TextBox()
		Me.frMangueira = New VBLibrary.VB6Frame()
		Me.txMangueira = New VBLibrary.VB6TextBox()
		Me.Frame5 = New VBLibrary.VB6Frame()
		Me.opMangTpValidadeTH_001 = New VBLibrary.VB6OptionButton()
		Me.opMangTpValidadeTH_000 = New VBLibrary.VB6OptionButton()
		Me.txMangValidadeTH = New VBLibrary.VB6TextBox()
		Me.Frame6 = New VBLibrary.VB6Frame()
		Me.opMangTpValidadeInspecao_000 = New VBLibrary.VB6OptionButton()
		Me.opMangTpValidadeInspecao_001 = New VBLibrary.VB6OptionButton()
		Me.txMangValidadeInspecao = New VBLibrary.VB6TextBox()
		Me.Label6 = New VBLibrary.VB6Label()
		Me.Label7 = New VBLibrary.VB6Label()
		Me.Label9 = New VBLibrary.VB6Label()
		Me.frExtintor = New VBLibrary.VB6Frame()
		Me.txNroCilindro = New VBLibrary.VB6TextBox()
		Me.txCapacidade = New VBLibrary.VB6TextBox()
		Me.cbTpCapacidade = New VBLibrary.VB6ComboBox()
		Me.txTipoAgente = New VBLibrary.VB6TextBox()
		Me.cmdPlst_003 = New VBLibrary.VB6CommandButton()
		Me.txClasseUso = New VBLibrary.VB6TextBox()
		Me.cmdPlst_004 = New VBLibrary.VB6CommandButton()
		Me.txExtValidadeCil = New VBLibrary.VB6TextBox()
		Me.Frame2 = New VBLibrary.VB6Frame()
		Me.opExtTpValidadeCil_001 = New VBLibrary.VB6OptionButton()
		Me.opExtTpValidadeCil_000 = New VBLibrary.VB6OptionButton()
		Me.txExtValidadeTH = New VBLibrary.VB6TextBox()
		Me.Frame3 = New VBLibrary.VB6Frame()
		Me.opExtTpValidadeTH_000 = New VBLibrary.VB6OptionButton()
		Me.opExtTpValidadeTH_001 = New VBLibrary.VB6OptionButton()
		Me.Frame4 = New VBLibrary.VB6Frame()
		Me.opExtTpValidadeInspecao_001 = New VBLibrary.VB6OptionButton()
		Me.opExtTpValidadeInspecao_000 = New VBLibrary.VB6OptionButton()
		Me.txExtValidadeInspecao = New VBLibrary.VB6TextBox()
		Me.txeFabricacao = New VBLibrary.VB6MaskEdBox()
		Me.Label17 = New VBLibrary.VB6Label()
		Me.Label18 = New VBLibrary.VB6Label()
		Me.Label19 = New VBLibrary.VB6Label()
		Me.Label20 = New VBLibrary.VB6Label()
		Me.lblTipoAgente = New VBLibrary.VB6Label()
		Me.Label22 = New VBLibrary.VB6Label()
		Me.lblClasseUso = New VBLibrary.VB6Label()
		Me.Label3 = New VBLibrary.VB6Label()
		Me.Label4 = New VBLibrary.VB6Label()
		Me.Label5 = New VBLibrary.VB6Label()
		Me.Label16 = New VBLibrary.VB6Label()
		Me.SSTab1_TabPage1 = New System.Windows.Forms.TabPage()
		Me.Frame7 = New VBLibrary.VB6Frame()
		Me.txLO_009 = New VBLibrary.VB6TextBox()
		Me.txLO_008 = New VBLibrary.VB6TextBox()
		Me.txLA_009 = New VBLibrary.VB6TextBox()
		Me.txLA_008 = New VBLibrary.VB6TextBox()
		Me.txLA_000 = New VBLibrary.VB6TextBox()
		Me.txLA_001 = New VBLibrary.VB6TextBox()
		Me.txLA_002 = New VBLibrary.VB6TextBox()
		Me.txLA_003 = New VBLibrary.VB6TextBox()
		Me.txLA_004 = New VBLibrary.VB6TextBox()
		Me.txLA_005 = New VBLibrary.VB6TextBox()
		Me.txLA_006 = New VBLibrary.VB6TextBox()
		Me.txLO_000 = New VBLibrary.VB6TextBox()
		Me.txLO_001 = New VBLibrary.VB6TextBox()
		Me.txLO_002 = New VBLibrary.VB6TextBox()
		Me.txLO_003 = New VBLibrary.VB6TextBox()
		Me.txLO_004 = New VBLibrary.VB6TextBox()
		Me.txLO_005 = New VBLibrary.VB6TextBox()
		Me.txLO_006 = New VBLibrary.VB6TextBox()
		Me.txLA_007 = New VBLibrary.VB6TextBox()
		Me.txLO_007 = New VBLibrary.VB6TextBox()
		Me.Label25 = New VBLibrary.VB6Label()
		Me.Label24 = New VBLibrary.VB6Label()
		Me.lblLimOsseo = New VBLibrary.VB6Label()
		Me.Label23 = New VBLibrary.VB6Label()
		Me.Line1 = New VBLibrary.VB6Line()
		Me.Picture1 = New VBLibrary.VB6PictureBox()
		Me.Label15 = New VBLibrary.VB6Label()
		Me.Label21 = New VBLibrary.VB6Label()
		Me.chkDesabilitada = New VBLibrary.VB6CheckBox()
		Me.cmdIncProx = New VBLibrary.VB6CommandButton()
		Me.cmdPlst_002 = New VBLibrary.VB6CommandButton()
		Me.txTipoQuantidade = New VBLibrary.VB6TextBox()
		Me.cmdPlst_001 = New VBLibrary.VB6CommandButton()
		Me.txCodFabricante = New VBLibrary.VB6TextBox()
		Me.txNroCA = New VBLibrary.VB6TextBox()
		Me.txNroCRF = New VBLibrary.VB6TextBox()
		Me.txNroCRI = New VBLibrary.VB6TextBox()
		Me.Frame1 = New VBLibrary.VB6Frame()
		Me.opTpValidade_001 = New VBLibrary.VB6OptionButton()
		Me.opTpValidade_000 = New VBLibrary.VB6OptionButton()
		Me.txValidade = New VBLibrary.VB6TextBox()
		Me.txTipEquip = New VBLibrary.VB6TextBox()
		Me.txDenominacao = New VBLibrary.VB6TextBox()
		Me.txCodEquip = New VBLibrary.VB6TextBox()
		Me.cmdPlst_000 = New VBLibrary.VB6CommandButton()
		Me.txObservacao = New VBLibrary.VB6TextBox()
		Me.txeValidadeCRF = New VBLibrary.VB6MaskEdBox()
		Me.txeValidadeCRI = New VBLibrary.VB6MaskEdBox()
		Me.txeValidadeCA = New VBLibrary.VB6MaskEdBox()
		Me.PL1 = New CRPLst80.PL()
		Me.txeUltAfericao = New VBLibrary.VB6MaskEdBox()
		Me.CRTBAR1 = New CRToolBar80.CRTBAR()
		Me.lblTipoEquipamento = New VBLibrary.VB6Label()
		Me.lblTipoQuantidade = New VBLibrary.VB6Label()
		Me.Label10 = New VBLibrary.VB6Label()
		Me.lblUltAfericao = New VBLibrary.VB6Label()
		Me.lblFabricante = New VBLibrary.VB6Label()
		Me.Label1 = New VBLibrary.VB6Label()
		Me.Label11 = New VBLibrary.VB6Label()
		Me.Label8 = New VBLibrary.VB6Label()
		Me.Label28 = New VBLibrary.VB6Label()
		Me.Label29 = New VBLibrary.VB6Label()
		Me.Label30 = New VBLibrary.VB6Label()
		Me.Label31 = New VBLibrary.VB6Label()
		Me.lblValidade = New VBLibrary.VB6Label()
		Me.Label14 = New VBLibrary.VB6Label()
		Me.Label13 = New VBLibrary.VB6Label()
		Me.Label12 = New VBLibrary.VB6Label()
		Me.Label2 = New VBLibrary.VB6Label()
		Me.Frame8.SuspendLayout()
		CType(Me.SSTab1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SSTab1.SuspendLayout()
		Me.SSTab1_TabPage0.SuspendLayout()
		Me.frMangueira.SuspendLayout()
		Me.Frame5.SuspendLayout()
		Me.Frame6.SuspendLayout()
		Me.frExtintor.SuspendLayout()
		Me.Frame2.SuspendLayout()
		Me.Frame3.SuspendLayout()
		Me.Frame4.SuspendLayout()
		Me.SSTab1_TabPage1.SuspendLayout()
		Me.Frame7.SuspendLayout()
		CType(Me.Line1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.Picture1.SuspendLayout()
		Me.Frame1.SuspendLayout()
		CType(Me.PL1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'Frame8
		'
		Me.Frame8.BackColor = System.Drawing.SystemColors.Control
		Me.Frame8.Controls.Add(Me.opTpEquip_002)
		Me.Frame8.Controls.Add(Me.opTpEquip_001)
		Me.Frame8.Controls.Add(Me.opTpEquip_000)
		Me.Frame8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame8.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame8.Location = New System.Drawing.Point(352, 128)
		Me.Frame8.Name = "Frame8"
		Me.Frame8.Size = New System.Drawing.Size(233, 29)
		Me.Frame8.TabIndex = 115
		Me.Frame8.TabStop = False
		'
		'opTpEquip_002
		'
		Me.opTpEquip_002.BackColor = System.Drawing.SystemColors.Control
		Me.opTpEquip_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.opTpEquip_002.ForeColor = System.Drawing.SystemColors.ControlText
		Me.opTpEquip_002.Location = New System.Drawing.Point(148, 9)
		Me.opTpEquip_002.Name = "opTpEquip_002"
		Me.opTpEquip_002.Size = New System.Drawing.Size(68, 16)
		Me.opTpEquip_002.TabIndex = 118
		Me.opTpEquip_002.TabStop = True
		Me.opTpEquip_002.Text = "Outros"
		Me.opTpEquip_002.UseVisualStyleBackColor = False
		'
		'opTpEquip_001
		'
		Me.opTpEquip_001.BackColor = System.Drawing.SystemColors.Control
		Me.opTpEquip_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.opTpEquip_001.ForeColor = System.Drawing.SystemColors.ControlText
		Me.opTpEquip_001.Location = New System.Drawing.Point(72, 9)
		Me.opTpEquip_001.Name = "opTpEquip_001"
		Me.opTpEquip_001.Size = New System.Drawing.Size(56, 16)
		Me.opTpEquip_001.TabIndex = 117
		Me.opTpEquip_001.TabStop = True
		Me.opTpEquip_001.Text = "EPC"
		Me.opTpEquip_001.UseVisualStyleBackColor = False
		'
		'opTpEquip_000
		'
		Me.opTpEquip_000.BackColor = System.Drawing.SystemColors.Control
		Me.opTpEquip_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.opTpEquip_000.ForeColor = System.Drawing.SystemColors.ControlText
		Me.opTpEquip_000.Location = New System.Drawing.Point(12, 9)
		Me.opTpEquip_000.Name = "opTpEquip_000"
		Me.opTpEquip_000.Size = New System.Drawing.Size(56, 16)
		Me.opTpEquip_000.TabIndex = 116
		Me.opTpEquip_000.TabStop = True
		Me.opTpEquip_000.Text = "EPI"
		Me.opTpEquip_000.UseVisualStyleBackColor = False
		'
		'SSTab1
		'
		Me.SSTab1.Controls.Add(Me.SSTab1_TabPage0)
		Me.SSTab1.Controls.Add(Me.SSTab1_TabPage1)
		Me.SSTab1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.SSTab1.ItemSize = New System.Drawing.Size(62, 20)
		Me.SSTab1.Location = New System.Drawing.Point(8, 220)
		Me.SSTab1.Multiline = True
		Me.SSTab1.Name = "SSTab1"
		Me.SSTab1.SelectedIndex = 0
		Me.SSTab1.ShowToolTips = True
		Me.SSTab1.Size = New System.Drawing.Size(582, 264)
		Me.SSTab1.SizeMode = System.Windows.Forms.TabSizeMode.FillToRight
		Me.SSTab1.Tab = 0
		Me.SSTab1.TabCaptionAlignment = System.Drawing.StringAlignment.Center
		Me.SSTab1.TabIndex = 43
		Me.SSTab1.TabMaxWidth = 0
		'
		'SSTab1_TabPage0
		'
		Me.SSTab1_TabPage0.BackColor = System.Drawing.SystemColors.Control
		Me.SSTab1_TabPage0.Controls.Add(Me.txDescrEquip)
		Me.SSTab1_TabPage0.Controls.Add(Me.frMangueira)
		Me.SSTab1_TabPage0.Controls.Add(Me.frExtintor)
		Me.SSTab1_TabPage0.Controls.Add(Me.Label16)
		Me.SSTab1_TabPage0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.SSTab1_TabPage0.Location = New System.Drawing.Point(4, 24)
		Me.SSTab1_TabPage0.Name = "SSTab1_TabPage0"
		Me.SSTab1_TabPage0.Size = New System.Drawing.Size(574, 236)
		Me.SSTab1_TabPage0.TabIndex = 0
		Me.SSTab1_TabPage0.Text = "Geral"
		'
		'txDescrEquip
		'
		Me.txDescrEquip.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txDescrEquip.Location = New System.Drawing.Point(12, 24)
		Me.txDescrEquip.MaxLength = 990
		Me.txDescrEquip.Multiline = True
		Me.txDescrEquip.Name = "txDescrEquip"
		Me.txDescrEquip.ScrollBars = CType(VBLibrary.VBRUN.ScrollBarConstants.vbVertical, VBLibrary.VBRUN.ScrollBarConstants)
		Me.txDescrEquip.Size = New System.Drawing.Size(553, 61)
		Me.txDescrEquip.TabIndex = 57
		'
		'frMangueira
		'
		Me.frMangueira.BackColor = System.Drawing.SystemColors.Control
		Me.frMangueira.Controls.Add(Me.txMangueira)
		Me.frMangueira.Controls.Add(Me.Frame5)
		Me.frMangueira.Controls.Add(Me.txMangValidadeTH)
		Me.frMangueira.Controls.Add(Me.Frame6)
		Me.frMangueira.Controls.Add(Me.txMangValidadeInspecao)
		Me.frMangueira.Controls.Add(Me.Label6)
		Me.frMangueira.Controls.Add(Me.Label7)
		Me.frMangueira.Controls.Add(Me.Label9)
		Me.frMangueira.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.frMangueira.ForeColor = System.Drawing.SystemColors.ControlText
		Me.frMangueira.Location = New System.Drawing.Point(12, 88)
		Me.frMangueira.Name = "frMangueira"
		Me.frMangueira.Size = New System.Drawing.Size(257, 141)
		Me.frMangueira.TabIndex = 44
		Me.frMangueira.TabStop = False
		Me.frMangueira.Text = "Mangueira"
		'
		'txMangueira
		'
		Me.txMangueira.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txMangueira.Location = New System.Drawing.Point(12, 32)
		Me.txMangueira.MaxLength = 20
		Me.txMangueira.Name = "txMangueira"
		Me.txMangueira.Size = New System.Drawing.Size(97, 20)
		Me.txMangueira.TabIndex = 53
		'
		'Frame5
		'
		Me.Frame5.BackColor = System.Drawing.SystemColors.Control
		Me.Frame5.Controls.Add(Me.opMangTpValidadeTH_001)
		Me.Frame5.Controls.Add(Me.opMangTpValidadeTH_000)
		Me.Frame5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame5.Location = New System.Drawing.Point(104, 61)
		Me.Frame5.Name = "Frame5"
		Me.Frame5.Size = New System.Drawing.Size(117, 32)
		Me.Frame5.TabIndex = 50
		Me.Frame5.TabStop = False
		'
		'opMangTpValidadeTH_001
		'
		Me.opMangTpValidadeTH_001.BackColor = System.Drawing.SystemColors.Control
		Me.opMangTpValidadeTH_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.opMangTpValidadeTH_001.ForeColor = System.Drawing.SystemColors.ControlText
		Me.opMangTpValidadeTH_001.Location = New System.Drawing.Point(56, 11)
		Me.opMangTpValidadeTH_001.Name = "opMangTpValidadeTH_001"
		Me.opMangTpValidadeTH_001.Size = New System.Drawing.Size(58, 17)
		Me.opMangTpValidadeTH_001.TabIndex = 52
		Me.opMangTpValidadeTH_001.TabStop = True
		Me.opMangTpValidadeTH_001.Text = "Meses"
		Me.opMangTpValidadeTH_001.UseVisualStyleBackColor = False
		'
		'opMangTpValidadeTH_000
		'
		Me.opMangTpValidadeTH_000.BackColor = System.Drawing.SystemColors.Control
		Me.opMangTpValidadeTH_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.opMangTpValidadeTH_000.ForeColor = System.Drawing.SystemColors.ControlText
		Me.opMangTpValidadeTH_000.Location = New System.Drawing.Point(4, 11)
		Me.opMangTpValidadeTH_000.Name = "opMangTpValidadeTH_000"
		Me.opMangTpValidadeTH_000.Size = New System.Drawing.Size(50, 17)
		Me.opMangTpValidadeTH_000.TabIndex = 51
		Me.opMangTpValidadeTH_000.TabStop = True
		Me.opMangTpValidadeTH_000.Text = "Dias"
		Me.opMangTpValidadeTH_000.UseVisualStyleBackColor = False
		'
		'txMangValidadeTH
		'
		Me.txMangValidadeTH.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txMangValidadeTH.Location = New System.Drawing.Point(12, 72)
		Me.txMangValidadeTH.MaxLength = 5
		Me.txMangValidadeTH.Name = "txMangValidadeTH"
		Me.txMangValidadeTH.Size = New System.Drawing.Size(81, 20)
		Me.txMangValidadeTH.TabIndex = 49
		'
		'Frame6
		'
		Me.Frame6.BackColor = System.Drawing.SystemColors.Control
		Me.Frame6.Controls.Add(Me.opMangTpValidadeInspecao_000)
		Me.Frame6.Controls.Add(Me.opMangTpValidadeInspecao_001)
		Me.Frame6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame6.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame6.Location = New System.Drawing.Point(104, 101)
		Me.Frame6.Name = "Frame6"
		Me.Frame6.Size = New System.Drawing.Size(117, 32)
		Me.Frame6.TabIndex = 46
		Me.Frame6.TabStop = False
		'
		'opMangTpValidadeInspecao_000
		'
		Me.opMangTpValidadeInspecao_000.BackColor = System.Drawing.SystemColors.Control
		Me.opMangTpValidadeInspecao_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.opMangTpValidadeInspecao_000.ForeColor = System.Drawing.SystemColors.ControlText
		Me.opMangTpValidadeInspecao_000.Location = New System.Drawing.Point(4, 11)
		Me.opMangTpValidadeInspecao_000.Name = "opMangTpValidadeInspecao_000"
		Me.opMangTpValidadeInspecao_000.Size = New System.Drawing.Size(50, 17)
		Me.opMangTpValidadeInspecao_000.TabIndex = 48
		Me.opMangTpValidadeInspecao_000.TabStop = True
		Me.opMangTpValidadeInspecao_000.Text = "Dias"
		Me.opMangTpValidadeInspecao_000.UseVisualStyleBackColor = False
		'
		'opMangTpValidadeInspecao_001
		'
		Me.opMangTpValidadeInspecao_001.BackColor = System.Drawing.SystemColors.Control
		Me.opMangTpValidadeInspecao_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.opMangTpValidadeInspecao_001.ForeColor = System.Drawing.SystemColors.ControlText
		Me.opMangTpValidadeInspecao_001.Location = New System.Drawing.Point(56, 11)
		Me.opMangTpValidadeInspecao_001.Name = "opMangTpValidadeInspecao_001"
		Me.opMangTpValidadeInspecao_001.Size = New System.Drawing.Size(58, 17)
		Me.opMangTpValidadeInspecao_001.TabIndex = 47
		Me.opMangTpValidadeInspecao_001.TabStop = True
		Me.opMangTpValidadeInspecao_001.Text = "Meses"
		Me.opMangTpValidadeInspecao_001.UseVisualStyleBackColor = False
		'
		'txMangValidadeInspecao
		'
		Me.txMangValidadeInspecao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txMangValidadeInspecao.Location = New System.Drawing.Point(12, 112)
		Me.txMangValidadeInspecao.MaxLength = 5
		Me.txMangValidadeInspecao.Name = "txMangValidadeInspecao"
		Me.txMangValidadeInspecao.Size = New System.Drawing.Size(81, 20)
		Me.txMangValidadeInspecao.TabIndex = 45
		'
		'Label6
		'
		Me.Label6.AutoSize = True
		Me.Label6.BackColor = System.Drawing.SystemColors.Control
		Me.Label6.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label6.Location = New System.Drawing.Point(9, 16)
		Me.Label6.Name = "Label6"
		Me.Label6.Size = New System.Drawing.Size(102, 13)
		Me.Label6.TabIndex = 56
		Me.Label6.Text = "Diâmetro Mangueira"
		'
		'Label7
		'
		Me.Label7.Appearance = VBLibrary.VB6AppearanceConstants.vbFlat
		Me.Label7.AutoSize = True
		Me.Label7.BackColor = System.Drawing.SystemColors.Window
		Me.Label7.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label7.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Label7.Location = New System.Drawing.Point(9, 56)
		Me.Label7.Name = "Label7"
		Me.Label7.Size = New System.Drawing.Size(93, 13)
		Me.Label7.TabIndex = 55
		Me.Label7.Text = "Teste Hidrostático"
		'
		'Label9
		'
		Me.Label9.Appearance = VBLibrary.VB6AppearanceConstants.vbFlat
		Me.Label9.AutoSize = True
		Me.Label9.BackColor = System.Drawing.SystemColors.Window
		Me.Label9.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label9.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Label9.Location = New System.Drawing.Point(9, 96)
		Me.Label9.Name = "Label9"
		Me.Label9.Size = New System.Drawing.Size(95, 13)
		Me.Label9.TabIndex = 54
		Me.Label9.Text = "Validade Inspeção"
		'
		'frExtintor
		'
		Me.frExtintor.BackColor = System.Drawing.SystemColors.Control
		Me.frExtintor.Controls.Add(Me.txNroCilindro)
		Me.frExtintor.Controls.Add(Me.txCapacidade)
		Me.frExtintor.Controls.Add(Me.cbTpCapacidade)
		Me.frExtintor.Controls.Add(Me.txTipoAgente)
		Me.frExtintor.Controls.Add(Me.cmdPlst_003)
		Me.frExtintor.Controls.Add(Me.txClasseUso)
		Me.frExtintor.Controls.Add(Me.cmdPlst_004)
		Me.frExtintor.Controls.Add(Me.txExtValidadeCil)
		Me.frExtintor.Controls.Add(Me.Frame2)
		Me.frExtintor.Controls.Add(Me.txExtValidadeTH)
		Me.frExtintor.Controls.Add(Me.Frame3)
		Me.frExtintor.Controls.Add(Me.Frame4)
		Me.frExtintor.Controls.Add(Me.txExtValidadeInspecao)
		Me.frExtintor.Controls.Add(Me.txeFabricacao)
		Me.frExtintor.Controls.Add(Me.Label17)
		Me.frExtintor.Controls.Add(Me.Label18)
		Me.frExtintor.Controls.Add(Me.Label19)
		Me.frExtintor.Controls.Add(Me.Label20)
		Me.frExtintor.Controls.Add(Me.lblTipoAgente)
		Me.frExtintor.Controls.Add(Me.Label22)
		Me.frExtintor.Controls.Add(Me.lblClasseUso)
		Me.frExtintor.Controls.Add(Me.Label3)
		Me.frExtintor.Controls.Add(Me.Label4)
		Me.frExtintor.Controls.Add(Me.Label5)
		Me.frExtintor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.frExtintor.ForeColor = System.Drawing.SystemColors.ControlText
		Me.frExtintor.Location = New System.Drawing.Point(12, 88)
		Me.frExtintor.Name = "frExtintor"
		Me.frExtintor.Size = New System.Drawing.Size(553, 141)
		Me.frExtintor.TabIndex = 58
		Me.frExtintor.TabStop = False
		Me.frExtintor.Text = "Extintor de Incêndio"
		'
		'txNroCilindro
		'
		Me.txNroCilindro.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txNroCilindro.Location = New System.Drawing.Point(12, 32)
		Me.txNroCilindro.MaxLength = 20
		Me.txNroCilindro.Name = "txNroCilindro"
		Me.txNroCilindro.Size = New System.Drawing.Size(93, 20)
		Me.txNroCilindro.TabIndex = 77
		'
		'txCapacidade
		'
		Me.txCapacidade.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txCapacidade.Location = New System.Drawing.Point(116, 32)
		Me.txCapacidade.MaxLength = 15
		Me.txCapacidade.Name = "txCapacidade"
		Me.txCapacidade.Size = New System.Drawing.Size(81, 20)
		Me.txCapacidade.TabIndex = 76
		'
		'cbTpCapacidade
		'
		Me.cbTpCapacidade.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cbTpCapacidade.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.cbTpCapacidade.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cbTpCapacidade.Location = New System.Drawing.Point(196, 32)
		Me.cbTpCapacidade.Name = "cbTpCapacidade"
		Me.cbTpCapacidade.Size = New System.Drawing.Size(45, 21)
		Me.cbTpCapacidade.Style = VBLibrary.VBRUN.ComboBoxConstants.vbComboDropDownList
		Me.cbTpCapacidade.TabIndex = 75
		'
		'txTipoAgente
		'
		Me.txTipoAgente.Enabled = False
		Me.txTipoAgente.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txTipoAgente.Location = New System.Drawing.Point(12, 72)
		Me.txTipoAgente.MaxLength = 35
		Me.txTipoAgente.Name = "txTipoAgente"
		Me.txTipoAgente.Size = New System.Drawing.Size(80, 20)
		Me.txTipoAgente.TabIndex = 74
		Me.txTipoAgente.TabStop = False
		'
		'cmdPlst_003
		'
		Me.cmdPlst_003.BackColor = System.Drawing.SystemColors.Control
		Me.cmdPlst_003.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdPlst_003.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdPlst_003.Location = New System.Drawing.Point(96, 71)
		Me.cmdPlst_003.Name = "cmdPlst_003"
		Me.cmdPlst_003.Picture = CType(resources.GetObject("cmdPlst_003.Picture"), System.Drawing.Image)
		Me.cmdPlst_003.Size = New System.Drawing.Size(24, 22)
		Me.cmdPlst_003.TabIndex = 73
		Me.cmdPlst_003.Text = "..."
		Me.cmdPlst_003.UseVisualStyleBackColor = False
		'
		'txClasseUso
		'
		Me.txClasseUso.Enabled = False
		Me.txClasseUso.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txClasseUso.Location = New System.Drawing.Point(12, 112)
		Me.txClasseUso.MaxLength = 35
		Me.txClasseUso.Name = "txClasseUso"
		Me.txClasseUso.Size = New System.Drawing.Size(80, 20)
		Me.txClasseUso.TabIndex = 72
		Me.txClasseUso.TabStop = False
		'
		'cmdPlst_004
		'
		Me.cmdPlst_004.BackColor = System.Drawing.SystemColors.Control
		Me.cmdPlst_004.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdPlst_004.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdPlst_004.Location = New System.Drawing.Point(96, 111)
		Me.cmdPlst_004.Name = "cmdPlst_004"
		Me.cmdPlst_004.Picture = CType(resources.GetObject("cmdPlst_004.Picture"), System.Drawing.Image)
		Me.cmdPlst_004.Size = New System.Drawing.Size(24, 22)
		Me.cmdPlst_004.TabIndex = 71
		Me.cmdPlst_004.Text = "..."
		Me.cmdPlst_004.UseVisualStyleBackColor = False
		'
		'txExtValidadeCil
		'
		Me.txExtValidadeCil.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txExtValidadeCil.Location = New System.Drawing.Point(341, 32)
		Me.txExtValidadeCil.MaxLength = 5
		Me.txExtValidadeCil.Name = "txExtValidadeCil"
		Me.txExtValidadeCil.Size = New System.Drawing.Size(81, 20)
		Me.txExtValidadeCil.TabIndex = 70
		'
		'Frame2
		'
		Me.Frame2.BackColor = System.Drawing.SystemColors.Control
		Me.Frame2.Controls.Add(Me.opExtTpValidadeCil_001)
		Me.Frame2.Controls.Add(Me.opExtTpValidadeCil_000)
		Me.Frame2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame2.Location = New System.Drawing.Point(434, 24)
		Me.Frame2.Name = "Frame2"
		Me.Frame2.Size = New System.Drawing.Size(113, 29)
		Me.Frame2.TabIndex = 67
		Me.Frame2.TabStop = False
		'
		'opExtTpValidadeCil_001
		'
		Me.opExtTpValidadeCil_001.BackColor = System.Drawing.SystemColors.Control
		Me.opExtTpValidadeCil_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.opExtTpValidadeCil_001.ForeColor = System.Drawing.SystemColors.ControlText
		Me.opExtTpValidadeCil_001.Location = New System.Drawing.Point(53, 8)
		Me.opExtTpValidadeCil_001.Name = "opExtTpValidadeCil_001"
		Me.opExtTpValidadeCil_001.Size = New System.Drawing.Size(57, 17)
		Me.opExtTpValidadeCil_001.TabIndex = 69
		Me.opExtTpValidadeCil_001.TabStop = True
		Me.opExtTpValidadeCil_001.Text = "Meses"
		Me.opExtTpValidadeCil_001.UseVisualStyleBackColor = False
		'
		'opExtTpValidadeCil_000
		'
		Me.opExtTpValidadeCil_000.BackColor = System.Drawing.SystemColors.Control
		Me.opExtTpValidadeCil_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.opExtTpValidadeCil_000.ForeColor = System.Drawing.SystemColors.ControlText
		Me.opExtTpValidadeCil_000.Location = New System.Drawing.Point(4, 8)
		Me.opExtTpValidadeCil_000.Name = "opExtTpValidadeCil_000"
		Me.opExtTpValidadeCil_000.Size = New System.Drawing.Size(49, 17)
		Me.opExtTpValidadeCil_000.TabIndex = 68
		Me.opExtTpValidadeCil_000.TabStop = True
		Me.opExtTpValidadeCil_000.Text = "Dias"
		Me.opExtTpValidadeCil_000.UseVisualStyleBackColor = False
		'
		'txExtValidadeTH
		'
		Me.txExtValidadeTH.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txExtValidadeTH.Location = New System.Drawing.Point(341, 72)
		Me.txExtValidadeTH.MaxLength = 5
		Me.txExtValidadeTH.Name = "txExtValidadeTH"
		Me.txExtValidadeTH.Size = New System.Drawing.Size(81, 20)
		Me.txExtValidadeTH.TabIndex = 66
		'
		'Frame3
		'
		Me.Frame3.BackColor = System.Drawing.SystemColors.Control
		Me.Frame3.Controls.Add(Me.opExtTpValidadeTH_000)
		Me.Frame3.Controls.Add(Me.opExtTpValidadeTH_001)
		Me.Frame3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame3.Location = New System.Drawing.Point(434, 64)
		Me.Frame3.Name = "Frame3"
		Me.Frame3.Size = New System.Drawing.Size(113, 29)
		Me.Frame3.TabIndex = 63
		Me.Frame3.TabStop = False
		'
		'opExtTpValidadeTH_000
		'
		Me.opExtTpValidadeTH_000.BackColor = System.Drawing.SystemColors.Control
		Me.opExtTpValidadeTH_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.opExtTpValidadeTH_000.ForeColor = System.Drawing.SystemColors.ControlText
		Me.opExtTpValidadeTH_000.Location = New System.Drawing.Point(4, 8)
		Me.opExtTpValidadeTH_000.Name = "opExtTpValidadeTH_000"
		Me.opExtTpValidadeTH_000.Size = New System.Drawing.Size(49, 17)
		Me.opExtTpValidadeTH_000.TabIndex = 65
		Me.opExtTpValidadeTH_000.TabStop = True
		Me.opExtTpValidadeTH_000.Text = "Dias"
		Me.opExtTpValidadeTH_000.UseVisualStyleBackColor = False
		'
		'opExtTpValidadeTH_001
		'
		Me.opExtTpValidadeTH_001.BackColor = System.Drawing.SystemColors.Control
		Me.opExtTpValidadeTH_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.opExtTpValidadeTH_001.ForeColor = System.Drawing.SystemColors.ControlText
		Me.opExtTpValidadeTH_001.Location = New System.Drawing.Point(53, 8)
		Me.opExtTpValidadeTH_001.Name = "opExtTpValidadeTH_001"
		Me.opExtTpValidadeTH_001.Size = New System.Drawing.Size(57, 17)
		Me.opExtTpValidadeTH_001.TabIndex = 64
		Me.opExtTpValidadeTH_001.TabStop = True
		Me.opExtTpValidadeTH_001.Text = "Meses"
		Me.opExtTpValidadeTH_001.UseVisualStyleBackColor = False
		'
		'Frame4
		'
		Me.Frame4.BackColor = System.Drawing.SystemColors.Control
		Me.Frame4.Controls.Add(Me.opExtTpValidadeInspecao_001)
		Me.Frame4.Controls.Add(Me.opExtTpValidadeInspecao_000)
		Me.Frame4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame4.Location = New System.Drawing.Point(434, 104)
		Me.Frame4.Name = "Frame4"
		Me.Frame4.Size = New System.Drawing.Size(113, 29)
		Me.Frame4.TabIndex = 60
		Me.Frame4.TabStop = False
		'
		'opExtTpValidadeInspecao_001
		'
		Me.opExtTpValidadeInspecao_001.BackColor = System.Drawing.SystemColors.Control
		Me.opExtTpValidadeInspecao_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.opExtTpValidadeInspecao_001.ForeColor = System.Drawing.SystemColors.ControlText
		Me.opExtTpValidadeInspecao_001.Location = New System.Drawing.Point(53, 8)
		Me.opExtTpValidadeInspecao_001.Name = "opExtTpValidadeInspecao_001"
		Me.opExtTpValidadeInspecao_001.Size = New System.Drawing.Size(57, 17)
		Me.opExtTpValidadeInspecao_001.TabIndex = 62
		Me.opExtTpValidadeInspecao_001.TabStop = True
		Me.opExtTpValidadeInspecao_001.Text = "Meses"
		Me.opExtTpValidadeInspecao_001.UseVisualStyleBackColor = False
		'
		'opExtTpValidadeInspecao_000
		'
		Me.opExtTpValidadeInspecao_000.BackColor = System.Drawing.SystemColors.Control
		Me.opExtTpValidadeInspecao_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.opExtTpValidadeInspecao_000.ForeColor = System.Drawing.SystemColors.ControlText
		Me.opExtTpValidadeInspecao_000.Location = New System.Drawing.Point(4, 8)
		Me.opExtTpValidadeInspecao_000.Name = "opExtTpValidadeInspecao_000"
		Me.opExtTpValidadeInspecao_000.Size = New System.Drawing.Size(49, 17)
		Me.opExtTpValidadeInspecao_000.TabIndex = 61
		Me.opExtTpValidadeInspecao_000.TabStop = True
		Me.opExtTpValidadeInspecao_000.Text = "Dias"
		Me.opExtTpValidadeInspecao_000.UseVisualStyleBackColor = False
		'
		'txExtValidadeInspecao
		'
		Me.txExtValidadeInspecao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txExtValidadeInspecao.Location = New System.Drawing.Point(341, 112)
		Me.txExtValidadeInspecao.MaxLength = 5
		Me.txExtValidadeInspecao.Name = "txExtValidadeInspecao"
		Me.txExtValidadeInspecao.Size = New System.Drawing.Size(81, 20)
		Me.txExtValidadeInspecao.TabIndex = 59
		'
		'txeFabricacao
		'
		Me.txeFabricacao.AllowPromptAsInput = False
		Me.txeFabricacao.ClipMode = VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
		Me.txeFabricacao.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
		Me.txeFabricacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txeFabricacao.HidePromptOnLeave = True
		Me.txeFabricacao.Location = New System.Drawing.Point(257, 32)
		Me.txeFabricacao.Mask = "##/##/####"
		Me.txeFabricacao.Name = "txeFabricacao"
		Me.txeFabricacao.ResetOnPrompt = False
		Me.txeFabricacao.ResetOnSpace = False
		Me.txeFabricacao.Size = New System.Drawing.Size(81, 20)
		Me.txeFabricacao.TabIndex = 78
		Me.txeFabricacao.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
		'
		'Label17
		'
		Me.Label17.AutoSize = True
		Me.Label17.BackColor = System.Drawing.SystemColors.Control
		Me.Label17.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label17.Location = New System.Drawing.Point(9, 16)
		Me.Label17.Name = "Label17"
		Me.Label17.Size = New System.Drawing.Size(96, 13)
		Me.Label17.TabIndex = 88
		Me.Label17.Text = "Número do Cilindro"
		'
		'Label18
		'
		Me.Label18.AutoSize = True
		Me.Label18.BackColor = System.Drawing.SystemColors.Control
		Me.Label18.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label18.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label18.Location = New System.Drawing.Point(113, 16)
		Me.Label18.Name = "Label18"
		Me.Label18.Size = New System.Drawing.Size(64, 13)
		Me.Label18.TabIndex = 87
		Me.Label18.Text = "Capacidade"
		'
		'Label19
		'
		Me.Label19.AutoSize = True
		Me.Label19.BackColor = System.Drawing.SystemColors.Control
		Me.Label19.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label19.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label19.Location = New System.Drawing.Point(260, 16)
		Me.Label19.Name = "Label19"
		Me.Label19.Size = New System.Drawing.Size(60, 13)
		Me.Label19.TabIndex = 86
		Me.Label19.Text = "Fabricação"
		'
		'Label20
		'
		Me.Label20.AutoSize = True
		Me.Label20.BackColor = System.Drawing.SystemColors.Control
		Me.Label20.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label20.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label20.Location = New System.Drawing.Point(9, 56)
		Me.Label20.Name = "Label20"
		Me.Label20.Size = New System.Drawing.Size(80, 13)
		Me.Label20.TabIndex = 85
		Me.Label20.Text = "Tipo de Agente"
		'
		'lblTipoAgente
		'
		Me.lblTipoAgente.AutoSize = True
		Me.lblTipoAgente.BackColor = System.Drawing.SystemColors.Control
		Me.lblTipoAgente.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.lblTipoAgente.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblTipoAgente.ForeColor = System.Drawing.Color.Blue
		Me.lblTipoAgente.Location = New System.Drawing.Point(124, 76)
		Me.lblTipoAgente.Name = "lblTipoAgente"
		Me.lblTipoAgente.Size = New System.Drawing.Size(72, 13)
		Me.lblTipoAgente.TabIndex = 84
		Me.lblTipoAgente.Text = "lblTipoAgente"
		'
		'Label22
		'
		Me.Label22.AutoSize = True
		Me.Label22.BackColor = System.Drawing.SystemColors.Control
		Me.Label22.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label22.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label22.Location = New System.Drawing.Point(9, 96)
		Me.Label22.Name = "Label22"
		Me.Label22.Size = New System.Drawing.Size(75, 13)
		Me.Label22.TabIndex = 83
		Me.Label22.Text = "Classe de Uso"
		'
		'lblClasseUso
		'
		Me.lblClasseUso.AutoSize = True
		Me.lblClasseUso.BackColor = System.Drawing.SystemColors.Control
		Me.lblClasseUso.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.lblClasseUso.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblClasseUso.ForeColor = System.Drawing.Color.Blue
		Me.lblClasseUso.Location = New System.Drawing.Point(124, 116)
		Me.lblClasseUso.Name = "lblClasseUso"
		Me.lblClasseUso.Size = New System.Drawing.Size(67, 13)
		Me.lblClasseUso.TabIndex = 82
		Me.lblClasseUso.Text = "lblClasseUso"
		'
		'Label3
		'
		Me.Label3.Appearance = VBLibrary.VB6AppearanceConstants.vbFlat
		Me.Label3.AutoSize = True
		Me.Label3.BackColor = System.Drawing.SystemColors.Window
		Me.Label3.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label3.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Label3.Location = New System.Drawing.Point(338, 16)
		Me.Label3.Name = "Label3"
		Me.Label3.Size = New System.Drawing.Size(85, 13)
		Me.Label3.TabIndex = 81
		Me.Label3.Text = "Validade Cilindro"
		'
		'Label4
		'
		Me.Label4.Appearance = VBLibrary.VB6AppearanceConstants.vbFlat
		Me.Label4.AutoSize = True
		Me.Label4.BackColor = System.Drawing.SystemColors.Window
		Me.Label4.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label4.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Label4.Location = New System.Drawing.Point(338, 56)
		Me.Label4.Name = "Label4"
		Me.Label4.Size = New System.Drawing.Size(93, 13)
		Me.Label4.TabIndex = 80
		Me.Label4.Text = "Teste Hidrostático"
		'
		'Label5
		'
		Me.Label5.Appearance = VBLibrary.VB6AppearanceConstants.vbFlat
		Me.Label5.AutoSize = True
		Me.Label5.BackColor = System.Drawing.SystemColors.Window
		Me.Label5.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label5.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Label5.Location = New System.Drawing.Point(338, 96)
		Me.Label5.Name = "Label5"
		Me.Label5.Size = New System.Drawing.Size(95, 13)
		Me.Label5.TabIndex = 79
		Me.Label5.Text = "Validade Inspeção"
		'
		'Label16
		'
		Me.Label16.AutoSize = True
		Me.Label16.BackColor = System.Drawing.SystemColors.Control
		Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label16.Location = New System.Drawing.Point(10, 8)
		Me.Label16.Name = "Label16"
		Me.Label16.Size = New System.Drawing.Size(135, 13)
		Me.Label16.TabIndex = 89
		Me.Label16.Text = "Descrição do Equipamento"
		'
		'SSTab1_TabPage1
		'
		Me.SSTab1_TabPage1.BackColor = System.Drawing.SystemColors.Control
		Me.SSTab1_TabPage1.Controls.Add(Me.Frame7)
		Me.SSTab1_TabPage1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.SSTab1_TabPage1.Location = New System.Drawing.Point(4, 24)
		Me.SSTab1_TabPage1.Name = "SSTab1_TabPage1"
		Me.SSTab1_TabPage1.Size = New System.Drawing.Size(574, 236)
		Me.SSTab1_TabPage1.TabIndex = 1
		Me.SSTab1_TabPage1.Text = "Limites Audiômetro"
		'
		'Frame7
		'
		Me.Frame7.BackColor = System.Drawing.SystemColors.Control
		Me.Frame7.Controls.Add(Me.txLO_009)
		Me.Frame7.Controls.Add(Me.txLO_008)
		Me.Frame7.Controls.Add(Me.txLA_009)
		Me.Frame7.Controls.Add(Me.txLA_008)
		Me.Frame7.Controls.Add(Me.txLA_000)
		Me.Frame7.Controls.Add(Me.txLA_001)
		Me.Frame7.Controls.Add(Me.txLA_002)
		Me.Frame7.Controls.Add(Me.txLA_003)
		Me.Frame7.Controls.Add(Me.txLA_004)
		Me.Frame7.Controls.Add(Me.txLA_005)
		Me.Frame7.Controls.Add(Me.txLA_006)
		Me.Frame7.Controls.Add(Me.txLO_000)
		Me.Frame7.Controls.Add(Me.txLO_001)
		Me.Frame7.Controls.Add(Me.txLO_002)
		Me.Frame7.Controls.Add(Me.txLO_003)
		Me.Frame7.Controls.Add(Me.txLO_004)
		Me.Frame7.Controls.Add(Me.txLO_005)
		Me.Frame7.Controls.Add(Me.txLO_006)
		Me.Frame7.Controls.Add(Me.txLA_007)
		Me.Frame7.Controls.Add(Me.txLO_007)
		Me.Frame7.Controls.Add(Me.Label25)
		Me.Frame7.Controls.Add(Me.Label24)
		Me.Frame7.Controls.Add(Me.lblLimOsseo)
		Me.Frame7.Controls.Add(Me.Label23)
		Me.Frame7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame7.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame7.Location = New System.Drawing.Point(16, 44)
		Me.Frame7.Name = "Frame7"
		Me.Frame7.Size = New System.Drawing.Size(541, 133)
		Me.Frame7.TabIndex = 90
		Me.Frame7.TabStop = False
		Me.Frame7.Text = "Limites Superiores do Audiômetro"
		'
		'txLO_009
		'
		Me.txLO_009.BackColor = System.Drawing.Color.Silver
		Me.txLO_009.Enabled = False
		Me.txLO_009.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txLO_009.Location = New System.Drawing.Point(492, 96)
		Me.txLO_009.MaxLength = 3
		Me.txLO_009.Name = "txLO_009"
		Me.txLO_009.Size = New System.Drawing.Size(31, 20)
		Me.txLO_009.TabIndex = 110
		'
		'txLO_008
		'
		Me.txLO_008.BackColor = System.Drawing.Color.Silver
		Me.txLO_008.Enabled = False
		Me.txLO_008.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txLO_008.Location = New System.Drawing.Point(448, 96)
		Me.txLO_008.MaxLength = 3
		Me.txLO_008.Name = "txLO_008"
		Me.txLO_008.Size = New System.Drawing.Size(31, 20)
		Me.txLO_008.TabIndex = 109
		'
		'txLA_009
		'
		Me.txLA_009.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txLA_009.Location = New System.Drawing.Point(492, 48)
		Me.txLA_009.MaxLength = 3
		Me.txLA_009.Name = "txLA_009"
		Me.txLA_009.Size = New System.Drawing.Size(31, 20)
		Me.txLA_009.TabIndex = 100
		'
		'txLA_008
		'
		Me.txLA_008.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txLA_008.Location = New System.Drawing.Point(448, 48)
		Me.txLA_008.MaxLength = 3
		Me.txLA_008.Name = "txLA_008"
		Me.txLA_008.Size = New System.Drawing.Size(31, 20)
		Me.txLA_008.TabIndex = 99
		'
		'txLA_000
		'
		Me.txLA_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txLA_000.Location = New System.Drawing.Point(96, 48)
		Me.txLA_000.MaxLength = 3
		Me.txLA_000.Name = "txLA_000"
		Me.txLA_000.Size = New System.Drawing.Size(31, 20)
		Me.txLA_000.TabIndex = 91
		'
		'txLA_001
		'
		Me.txLA_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txLA_001.Location = New System.Drawing.Point(140, 48)
		Me.txLA_001.MaxLength = 3
		Me.txLA_001.Name = "txLA_001"
		Me.txLA_001.Size = New System.Drawing.Size(31, 20)
		Me.txLA_001.TabIndex = 92
		'
		'txLA_002
		'
		Me.txLA_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txLA_002.Location = New System.Drawing.Point(184, 48)
		Me.txLA_002.MaxLength = 3
		Me.txLA_002.Name = "txLA_002"
		Me.txLA_002.Size = New System.Drawing.Size(31, 20)
		Me.txLA_002.TabIndex = 93
		'
		'txLA_003
		'
		Me.txLA_003.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txLA_003.Location = New System.Drawing.Point(228, 48)
		Me.txLA_003.MaxLength = 3
		Me.txLA_003.Name = "txLA_003"
		Me.txLA_003.Size = New System.Drawing.Size(31, 20)
		Me.txLA_003.TabIndex = 94
		'
		'txLA_004
		'
		Me.txLA_004.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txLA_004.Location = New System.Drawing.Point(272, 48)
		Me.txLA_004.MaxLength = 3
		Me.txLA_004.Name = "txLA_004"
		Me.txLA_004.Size = New System.Drawing.Size(31, 20)
		Me.txLA_004.TabIndex = 95
		'
		'txLA_005
		'
		Me.txLA_005.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txLA_005.Location = New System.Drawing.Point(316, 48)
		Me.txLA_005.MaxLength = 3
		Me.txLA_005.Name = "txLA_005"
		Me.txLA_005.Size = New System.Drawing.Size(31, 20)
		Me.txLA_005.TabIndex = 96
		'
		'txLA_006
		'
		Me.txLA_006.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txLA_006.Location = New System.Drawing.Point(360, 48)
		Me.txLA_006.MaxLength = 3
		Me.txLA_006.Name = "txLA_006"
		Me.txLA_006.Size = New System.Drawing.Size(31, 20)
		Me.txLA_006.TabIndex = 97
		'
		'txLO_000
		'
		Me.txLO_000.BackColor = System.Drawing.Color.Silver
		Me.txLO_000.Enabled = False
		Me.txLO_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txLO_000.Location = New System.Drawing.Point(96, 96)
		Me.txLO_000.MaxLength = 3
		Me.txLO_000.Name = "txLO_000"
		Me.txLO_000.Size = New System.Drawing.Size(31, 20)
		Me.txLO_000.TabIndex = 101
		'
		'txLO_001
		'
		Me.txLO_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txLO_001.Location = New System.Drawing.Point(140, 96)
		Me.txLO_001.MaxLength = 3
		Me.txLO_001.Name = "txLO_001"
		Me.txLO_001.Size = New System.Drawing.Size(31, 20)
		Me.txLO_001.TabIndex = 102
		'
		'txLO_002
		'
		Me.txLO_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txLO_002.Location = New System.Drawing.Point(184, 96)
		Me.txLO_002.MaxLength = 3
		Me.txLO_002.Name = "txLO_002"
		Me.txLO_002.Size = New System.Drawing.Size(31, 20)
		Me.txLO_002.TabIndex = 103
		'
		'txLO_003
		'
		Me.txLO_003.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txLO_003.Location = New System.Drawing.Point(228, 96)
		Me.txLO_003.MaxLength = 3
		Me.txLO_003.Name = "txLO_003"
		Me.txLO_003.Size = New System.Drawing.Size(31, 20)
		Me.txLO_003.TabIndex = 104
		'
		'txLO_004
		'
		Me.txLO_004.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txLO_004.Location = New System.Drawing.Point(272, 96)
		Me.txLO_004.MaxLength = 3
		Me.txLO_004.Name = "txLO_004"
		Me.txLO_004.Size = New System.Drawing.Size(31, 20)
		Me.txLO_004.TabIndex = 105
		'
		'txLO_005
		'
		Me.txLO_005.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txLO_005.Location = New System.Drawing.Point(316, 96)
		Me.txLO_005.MaxLength = 3
		Me.txLO_005.Name = "txLO_005"
		Me.txLO_005.Size = New System.Drawing.Size(31, 20)
		Me.txLO_005.TabIndex = 106
		'
		'txLO_006
		'
		Me.txLO_006.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txLO_006.Location = New System.Drawing.Point(360, 96)
		Me.txLO_006.MaxLength = 3
		Me.txLO_006.Name = "txLO_006"
		Me.txLO_006.Size = New System.Drawing.Size(31, 20)
		Me.txLO_006.TabIndex = 107
		'
		'txLA_007
		'
		Me.txLA_007.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txLA_007.Location = New System.Drawing.Point(404, 48)
		Me.txLA_007.MaxLength = 3
		Me.txLA_007.Name = "txLA_007"
		Me.txLA_007.Size = New System.Drawing.Size(31, 20)
		Me.txLA_007.TabIndex = 98
		'
		'txLO_007
		'
		Me.txLO_007.BackColor = System.Drawing.Color.Silver
		Me.txLO_007.Enabled = False
		Me.txLO_007.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txLO_007.Location = New System.Drawing.Point(404, 96)
		Me.txLO_007.MaxLength = 3
		Me.txLO_007.Name = "txLO_007"
		Me.txLO_007.Size = New System.Drawing.Size(31, 20)
		Me.txLO_007.TabIndex = 108
		'
		'Label25
		'
		Me.Label25.AutoSize = True
		Me.Label25.BackColor = System.Drawing.SystemColors.Control
		Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label25.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label25.Location = New System.Drawing.Point(100, 32)
		Me.Label25.Name = "Label25"
		Me.Label25.Size = New System.Drawing.Size(424, 13)
		Me.Label25.TabIndex = 114
		Me.Label25.Text = "0.25         0.5          1.0          2.0         3.0          4.0          6.0         8.0         12.0       16.0"
		'
		'Label24
		'
		Me.Label24.AutoSize = True
		Me.Label24.BackColor = System.Drawing.SystemColors.Control
		Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label24.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label24.Location = New System.Drawing.Point(8, 48)
		Me.Label24.Name = "Label24"
		Me.Label24.Size = New System.Drawing.Size(84, 13)
		Me.Label24.TabIndex = 113
		Me.Label24.Text = "Limiares Aéreos "
		'
		'lblLimOsseo
		'
		Me.lblLimOsseo.AutoSize = True
		Me.lblLimOsseo.BackColor = System.Drawing.SystemColors.Control
		Me.lblLimOsseo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblLimOsseo.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblLimOsseo.Location = New System.Drawing.Point(8, 96)
		Me.lblLimOsseo.Name = "lblLimOsseo"
		Me.lblLimOsseo.Size = New System.Drawing.Size(83, 13)
		Me.lblLimOsseo.TabIndex = 112
		Me.lblLimOsseo.Text = "Limiares Ósseos"
		'
		'Label23
		'
		Me.Label23.AutoSize = True
		Me.Label23.BackColor = System.Drawing.SystemColors.Control
		Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label23.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label23.Location = New System.Drawing.Point(56, 32)
		Me.Label23.Name = "Label23"
		Me.Label23.Size = New System.Drawing.Size(33, 13)
		Me.Label23.TabIndex = 111
		Me.Label23.Text = "(KHz)"
		'
		'Line1
		'
		Me.Line1.Container = Me.Frame7
		Me.Line1.Name = "Line1"
		Me.Line1.Name6 = "Line1"
		Me.Line1.ParentForm = Me
		Me.Line1.X1 = 1440.0!
		Me.Line1.X2 = 7860.0!
		Me.Line1.Y1 = 1200.0!
		Me.Line1.Y2 = 1200.0!
		'
		'Picture1
		'
		Me.Picture1.AutoRedraw = True
		Me.Picture1.AutoSize = True
		Me.Picture1.BackColor = System.Drawing.SystemColors.Window
		Me.Picture1.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbFixedSingle
		Me.Picture1.Controls.Add(Me.Label15)
		Me.Picture1.Controls.Add(Me.Label21)
		Me.Picture1.Dock = System.Windows.Forms.DockStyle.Top
		Me.Picture1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Picture1.Location = New System.Drawing.Point(0, 0)
		Me.Picture1.Name = "Picture1"
		Me.Picture1.Size = New System.Drawing.Size(594, 49)
		Me.Picture1.TabIndex = 39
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
		Me.Label15.Size = New System.Drawing.Size(232, 13)
		Me.Label15.TabIndex = 40
		Me.Label15.Text = "Manutenção Cadastro de Equipamentos"
		'
		'Label21
		'
		Me.Label21.AutoSize = True
		Me.Label21.BackColor = System.Drawing.SystemColors.Control
		Me.Label21.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label21.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label21.Location = New System.Drawing.Point(24, 24)
		Me.Label21.Name = "Label21"
		Me.Label21.Size = New System.Drawing.Size(186, 13)
		Me.Label21.TabIndex = 41
		Me.Label21.Text = "Edição do cadastro de equipamentos."
		'
		'chkDesabilitada
		'
		Me.chkDesabilitada.BackColor = System.Drawing.SystemColors.Control
		Me.chkDesabilitada.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkDesabilitada.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkDesabilitada.Location = New System.Drawing.Point(435, 86)
		Me.chkDesabilitada.Name = "chkDesabilitada"
		Me.chkDesabilitada.Size = New System.Drawing.Size(154, 16)
		Me.chkDesabilitada.TabIndex = 37
		Me.chkDesabilitada.Text = "Equipamento Desabilitado"
		Me.chkDesabilitada.UseVisualStyleBackColor = False
		'
		'cmdIncProx
		'
		Me.cmdIncProx.BackColor = System.Drawing.SystemColors.Control
		Me.cmdIncProx.Enabled = False
		Me.cmdIncProx.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdIncProx.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdIncProx.Location = New System.Drawing.Point(492, 577)
		Me.cmdIncProx.Name = "cmdIncProx"
		Me.cmdIncProx.Size = New System.Drawing.Size(94, 22)
		Me.cmdIncProx.TabIndex = 36
		Me.cmdIncProx.Text = "&Inclui Próximo"
		Me.cmdIncProx.UseVisualStyleBackColor = False
		'
		'cmdPlst_002
		'
		Me.cmdPlst_002.BackColor = System.Drawing.SystemColors.Control
		Me.cmdPlst_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdPlst_002.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdPlst_002.Location = New System.Drawing.Point(179, 575)
		Me.cmdPlst_002.Name = "cmdPlst_002"
		Me.cmdPlst_002.Picture = CType(resources.GetObject("cmdPlst_002.Picture"), System.Drawing.Image)
		Me.cmdPlst_002.Size = New System.Drawing.Size(24, 22)
		Me.cmdPlst_002.TabIndex = 13
		Me.cmdPlst_002.Text = "..."
		Me.cmdPlst_002.UseVisualStyleBackColor = False
		'
		'txTipoQuantidade
		'
		Me.txTipoQuantidade.Enabled = False
		Me.txTipoQuantidade.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txTipoQuantidade.Location = New System.Drawing.Point(108, 576)
		Me.txTipoQuantidade.MaxLength = 35
		Me.txTipoQuantidade.Name = "txTipoQuantidade"
		Me.txTipoQuantidade.Size = New System.Drawing.Size(67, 20)
		Me.txTipoQuantidade.TabIndex = 33
		Me.txTipoQuantidade.TabStop = False
		'
		'cmdPlst_001
		'
		Me.cmdPlst_001.BackColor = System.Drawing.SystemColors.Control
		Me.cmdPlst_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdPlst_001.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdPlst_001.Location = New System.Drawing.Point(160, 483)
		Me.cmdPlst_001.Name = "cmdPlst_001"
		Me.cmdPlst_001.Picture = CType(resources.GetObject("cmdPlst_001.Picture"), System.Drawing.Image)
		Me.cmdPlst_001.Size = New System.Drawing.Size(24, 22)
		Me.cmdPlst_001.TabIndex = 11
		Me.cmdPlst_001.Text = "..."
		Me.cmdPlst_001.UseVisualStyleBackColor = False
		'
		'txCodFabricante
		'
		Me.txCodFabricante.Enabled = False
		Me.txCodFabricante.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txCodFabricante.Location = New System.Drawing.Point(68, 484)
		Me.txCodFabricante.MaxLength = 35
		Me.txCodFabricante.Name = "txCodFabricante"
		Me.txCodFabricante.Size = New System.Drawing.Size(88, 20)
		Me.txCodFabricante.TabIndex = 29
		Me.txCodFabricante.TabStop = False
		'
		'txNroCA
		'
		Me.txNroCA.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txNroCA.Location = New System.Drawing.Point(160, 196)
		Me.txNroCA.MaxLength = 20
		Me.txNroCA.Name = "txNroCA"
		Me.txNroCA.Size = New System.Drawing.Size(113, 20)
		Me.txNroCA.TabIndex = 4
		'
		'txNroCRF
		'
		Me.txNroCRF.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txNroCRF.Location = New System.Drawing.Point(752, 204)
		Me.txNroCRF.MaxLength = 20
		Me.txNroCRF.Name = "txNroCRF"
		Me.txNroCRF.Size = New System.Drawing.Size(129, 20)
		Me.txNroCRF.TabIndex = 6
		'
		'txNroCRI
		'
		Me.txNroCRI.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txNroCRI.Location = New System.Drawing.Point(752, 224)
		Me.txNroCRI.MaxLength = 20
		Me.txNroCRI.Name = "txNroCRI"
		Me.txNroCRI.Size = New System.Drawing.Size(129, 20)
		Me.txNroCRI.TabIndex = 8
		'
		'Frame1
		'
		Me.Frame1.BackColor = System.Drawing.SystemColors.Control
		Me.Frame1.Controls.Add(Me.opTpValidade_001)
		Me.Frame1.Controls.Add(Me.opTpValidade_000)
		Me.Frame1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame1.Location = New System.Drawing.Point(472, 157)
		Me.Frame1.Name = "Frame1"
		Me.Frame1.Size = New System.Drawing.Size(113, 29)
		Me.Frame1.TabIndex = 20
		Me.Frame1.TabStop = False
		'
		'opTpValidade_001
		'
		Me.opTpValidade_001.BackColor = System.Drawing.SystemColors.Control
		Me.opTpValidade_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.opTpValidade_001.ForeColor = System.Drawing.SystemColors.ControlText
		Me.opTpValidade_001.Location = New System.Drawing.Point(53, 8)
		Me.opTpValidade_001.Name = "opTpValidade_001"
		Me.opTpValidade_001.Size = New System.Drawing.Size(57, 17)
		Me.opTpValidade_001.TabIndex = 22
		Me.opTpValidade_001.TabStop = True
		Me.opTpValidade_001.Text = "Meses"
		Me.opTpValidade_001.UseVisualStyleBackColor = False
		'
		'opTpValidade_000
		'
		Me.opTpValidade_000.BackColor = System.Drawing.SystemColors.Control
		Me.opTpValidade_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.opTpValidade_000.ForeColor = System.Drawing.SystemColors.ControlText
		Me.opTpValidade_000.Location = New System.Drawing.Point(3, 8)
		Me.opTpValidade_000.Name = "opTpValidade_000"
		Me.opTpValidade_000.Size = New System.Drawing.Size(47, 17)
		Me.opTpValidade_000.TabIndex = 21
		Me.opTpValidade_000.TabStop = True
		Me.opTpValidade_000.Text = "Dias"
		Me.opTpValidade_000.UseVisualStyleBackColor = False
		'
		'txValidade
		'
		Me.txValidade.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txValidade.Location = New System.Drawing.Point(384, 164)
		Me.txValidade.MaxLength = 5
		Me.txValidade.Name = "txValidade"
		Me.txValidade.Size = New System.Drawing.Size(81, 20)
		Me.txValidade.TabIndex = 3
		'
		'txTipEquip
		'
		Me.txTipEquip.Enabled = False
		Me.txTipEquip.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txTipEquip.Location = New System.Drawing.Point(8, 165)
		Me.txTipEquip.MaxLength = 8
		Me.txTipEquip.Name = "txTipEquip"
		Me.txTipEquip.Size = New System.Drawing.Size(81, 20)
		Me.txTipEquip.TabIndex = 15
		'
		'txDenominacao
		'
		Me.txDenominacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txDenominacao.Location = New System.Drawing.Point(124, 105)
		Me.txDenominacao.MaxLength = 60
		Me.txDenominacao.Name = "txDenominacao"
		Me.txDenominacao.Size = New System.Drawing.Size(461, 20)
		Me.txDenominacao.TabIndex = 1
		'
		'txCodEquip
		'
		Me.txCodEquip.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txCodEquip.Location = New System.Drawing.Point(8, 105)
		Me.txCodEquip.MaxLength = 10
		Me.txCodEquip.Name = "txCodEquip"
		Me.txCodEquip.Size = New System.Drawing.Size(101, 20)
		Me.txCodEquip.TabIndex = 0
		'
		'cmdPlst_000
		'
		Me.cmdPlst_000.BackColor = System.Drawing.SystemColors.Control
		Me.cmdPlst_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdPlst_000.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdPlst_000.Location = New System.Drawing.Point(92, 164)
		Me.cmdPlst_000.Name = "cmdPlst_000"
		Me.cmdPlst_000.Picture = CType(resources.GetObject("cmdPlst_000.Picture"), System.Drawing.Image)
		Me.cmdPlst_000.Size = New System.Drawing.Size(24, 22)
		Me.cmdPlst_000.TabIndex = 2
		Me.cmdPlst_000.Text = "..."
		Me.cmdPlst_000.UseVisualStyleBackColor = False
		'
		'txObservacao
		'
		Me.txObservacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txObservacao.Location = New System.Drawing.Point(8, 520)
		Me.txObservacao.MaxLength = 990
		Me.txObservacao.Multiline = True
		Me.txObservacao.Name = "txObservacao"
		Me.txObservacao.ScrollBars = CType(VBLibrary.VBRUN.ScrollBarConstants.vbVertical, VBLibrary.VBRUN.ScrollBarConstants)
		Me.txObservacao.Size = New System.Drawing.Size(577, 49)
		Me.txObservacao.TabIndex = 12
		'
		'txeValidadeCRF
		'
		Me.txeValidadeCRF.AllowPromptAsInput = False
		Me.txeValidadeCRF.ClipMode = VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
		Me.txeValidadeCRF.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
		Me.txeValidadeCRF.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txeValidadeCRF.HidePromptOnLeave = True
		Me.txeValidadeCRF.Location = New System.Drawing.Point(976, 200)
		Me.txeValidadeCRF.Mask = "##/##/####"
		Me.txeValidadeCRF.Name = "txeValidadeCRF"
		Me.txeValidadeCRF.ResetOnPrompt = False
		Me.txeValidadeCRF.ResetOnSpace = False
		Me.txeValidadeCRF.Size = New System.Drawing.Size(81, 20)
		Me.txeValidadeCRF.TabIndex = 7
		Me.txeValidadeCRF.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
		'
		'txeValidadeCRI
		'
		Me.txeValidadeCRI.AllowPromptAsInput = False
		Me.txeValidadeCRI.ClipMode = VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
		Me.txeValidadeCRI.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
		Me.txeValidadeCRI.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txeValidadeCRI.HidePromptOnLeave = True
		Me.txeValidadeCRI.Location = New System.Drawing.Point(976, 220)
		Me.txeValidadeCRI.Mask = "##/##/####"
		Me.txeValidadeCRI.Name = "txeValidadeCRI"
		Me.txeValidadeCRI.ResetOnPrompt = False
		Me.txeValidadeCRI.ResetOnSpace = False
		Me.txeValidadeCRI.Size = New System.Drawing.Size(81, 20)
		Me.txeValidadeCRI.TabIndex = 9
		Me.txeValidadeCRI.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
		'
		'txeValidadeCA
		'
		Me.txeValidadeCA.AllowPromptAsInput = False
		Me.txeValidadeCA.ClipMode = VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
		Me.txeValidadeCA.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
		Me.txeValidadeCA.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txeValidadeCA.HidePromptOnLeave = True
		Me.txeValidadeCA.Location = New System.Drawing.Point(344, 196)
		Me.txeValidadeCA.Mask = "##/##/####"
		Me.txeValidadeCA.Name = "txeValidadeCA"
		Me.txeValidadeCA.ResetOnPrompt = False
		Me.txeValidadeCA.ResetOnSpace = False
		Me.txeValidadeCA.Size = New System.Drawing.Size(81, 20)
		Me.txeValidadeCA.TabIndex = 5
		Me.txeValidadeCA.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
		'
		'PL1
		'
		Me.PL1.BackColor = System.Drawing.SystemColors.Control
		Me.PL1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.PL1.InvisibleAtRuntime = True
		Me.PL1.KeyPreview = True
		Me.PL1.Location = New System.Drawing.Point(408, 576)
		Me.PL1.Name = "PL1"
		Me.PL1.Size = New System.Drawing.Size(22, 22)
		Me.PL1.TabIndex = 116
		'
		'txeUltAfericao
		'
		Me.txeUltAfericao.AllowPromptAsInput = False
		Me.txeUltAfericao.ClipMode = VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
		Me.txeUltAfericao.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
		Me.txeUltAfericao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txeUltAfericao.HidePromptOnLeave = True
		Me.txeUltAfericao.Location = New System.Drawing.Point(504, 196)
		Me.txeUltAfericao.Mask = "##/##/####"
		Me.txeUltAfericao.Name = "txeUltAfericao"
		Me.txeUltAfericao.ResetOnPrompt = False
		Me.txeUltAfericao.ResetOnSpace = False
		Me.txeUltAfericao.Size = New System.Drawing.Size(81, 20)
		Me.txeUltAfericao.TabIndex = 10
		Me.txeUltAfericao.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
		'
		'CRTBAR1
		'
		Me.CRTBAR1.Align = VBLibrary.VBRUN.AlignConstants.vbAlignTop
		Me.CRTBAR1.BackColor = System.Drawing.SystemColors.Control
		Me.CRTBAR1.Dock = System.Windows.Forms.DockStyle.Top
		Me.CRTBAR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CRTBAR1.Location = New System.Drawing.Point(0, 49)
		Me.CRTBAR1.Name = "CRTBAR1"
		Me.CRTBAR1.Size = New System.Drawing.Size(594, 39)
		Me.CRTBAR1.TabIndex = 117
		'
		'lblTipoEquipamento
		'
		Me.lblTipoEquipamento.BackColor = System.Drawing.SystemColors.Control
		Me.lblTipoEquipamento.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblTipoEquipamento.ForeColor = System.Drawing.Color.Blue
		Me.lblTipoEquipamento.Location = New System.Drawing.Point(118, 168)
		Me.lblTipoEquipamento.Name = "lblTipoEquipamento"
		Me.lblTipoEquipamento.Size = New System.Drawing.Size(202, 13)
		Me.lblTipoEquipamento.TabIndex = 38
		Me.lblTipoEquipamento.Text = "lblTipoEquipamento"
		'
		'lblTipoQuantidade
		'
		Me.lblTipoQuantidade.AutoSize = True
		Me.lblTipoQuantidade.BackColor = System.Drawing.SystemColors.Control
		Me.lblTipoQuantidade.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblTipoQuantidade.ForeColor = System.Drawing.Color.Blue
		Me.lblTipoQuantidade.Location = New System.Drawing.Point(207, 580)
		Me.lblTipoQuantidade.Name = "lblTipoQuantidade"
		Me.lblTipoQuantidade.Size = New System.Drawing.Size(93, 13)
		Me.lblTipoQuantidade.TabIndex = 35
		Me.lblTipoQuantidade.Text = "lblTipoQuantidade"
		'
		'Label10
		'
		Me.Label10.AutoSize = True
		Me.Label10.BackColor = System.Drawing.SystemColors.Control
		Me.Label10.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label10.Location = New System.Drawing.Point(8, 579)
		Me.Label10.Name = "Label10"
		Me.Label10.Size = New System.Drawing.Size(97, 13)
		Me.Label10.TabIndex = 34
		Me.Label10.Text = "Tipo Quant. (Unid.)"
		'
		'lblUltAfericao
		'
		Me.lblUltAfericao.AutoSize = True
		Me.lblUltAfericao.BackColor = System.Drawing.SystemColors.Control
		Me.lblUltAfericao.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.lblUltAfericao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblUltAfericao.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblUltAfericao.Location = New System.Drawing.Point(426, 199)
		Me.lblUltAfericao.Name = "lblUltAfericao"
		Me.lblUltAfericao.Size = New System.Drawing.Size(78, 13)
		Me.lblUltAfericao.TabIndex = 32
		Me.lblUltAfericao.Text = "Última Aferição"
		'
		'lblFabricante
		'
		Me.lblFabricante.AutoSize = True
		Me.lblFabricante.BackColor = System.Drawing.SystemColors.Control
		Me.lblFabricante.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.lblFabricante.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblFabricante.ForeColor = System.Drawing.Color.Blue
		Me.lblFabricante.Location = New System.Drawing.Point(188, 487)
		Me.lblFabricante.Name = "lblFabricante"
		Me.lblFabricante.Size = New System.Drawing.Size(67, 13)
		Me.lblFabricante.TabIndex = 31
		Me.lblFabricante.Text = "lblFabricante"
		'
		'Label1
		'
		Me.Label1.AutoSize = True
		Me.Label1.BackColor = System.Drawing.SystemColors.Control
		Me.Label1.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.Location = New System.Drawing.Point(8, 487)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(57, 13)
		Me.Label1.TabIndex = 30
		Me.Label1.Text = "Fabricante"
		'
		'Label11
		'
		Me.Label11.AutoSize = True
		Me.Label11.BackColor = System.Drawing.SystemColors.Control
		Me.Label11.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label11.Location = New System.Drawing.Point(6, 199)
		Me.Label11.Name = "Label11"
		Me.Label11.Size = New System.Drawing.Size(150, 13)
		Me.Label11.TabIndex = 28
		Me.Label11.Text = "Certificado de Aprovação (CA)"
		'
		'Label8
		'
		Me.Label8.AutoSize = True
		Me.Label8.BackColor = System.Drawing.SystemColors.Control
		Me.Label8.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label8.Location = New System.Drawing.Point(276, 199)
		Me.Label8.Name = "Label8"
		Me.Label8.Size = New System.Drawing.Size(65, 13)
		Me.Label8.TabIndex = 27
		Me.Label8.Text = "Validade CA"
		'
		'Label28
		'
		Me.Label28.AutoSize = True
		Me.Label28.BackColor = System.Drawing.SystemColors.Control
		Me.Label28.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label28.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label28.Location = New System.Drawing.Point(620, 204)
		Me.Label28.Name = "Label28"
		Me.Label28.Size = New System.Drawing.Size(129, 13)
		Me.Label28.TabIndex = 26
		Me.Label28.Text = "Registro Fabricante (CRF)"
		'
		'Label29
		'
		Me.Label29.AutoSize = True
		Me.Label29.BackColor = System.Drawing.SystemColors.Control
		Me.Label29.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label29.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label29.Location = New System.Drawing.Point(628, 224)
		Me.Label29.Name = "Label29"
		Me.Label29.Size = New System.Drawing.Size(123, 13)
		Me.Label29.TabIndex = 25
		Me.Label29.Text = "Registro Importador(CRI)"
		'
		'Label30
		'
		Me.Label30.AutoSize = True
		Me.Label30.BackColor = System.Drawing.SystemColors.Control
		Me.Label30.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label30.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label30.Location = New System.Drawing.Point(904, 204)
		Me.Label30.Name = "Label30"
		Me.Label30.Size = New System.Drawing.Size(72, 13)
		Me.Label30.TabIndex = 24
		Me.Label30.Text = "Validade CRF"
		'
		'Label31
		'
		Me.Label31.AutoSize = True
		Me.Label31.BackColor = System.Drawing.SystemColors.Control
		Me.Label31.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label31.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label31.Location = New System.Drawing.Point(908, 224)
		Me.Label31.Name = "Label31"
		Me.Label31.Size = New System.Drawing.Size(69, 13)
		Me.Label31.TabIndex = 23
		Me.Label31.Text = "Validade CRI"
		'
		'lblValidade
		'
		Me.lblValidade.Appearance = VBLibrary.VB6AppearanceConstants.vbFlat
		Me.lblValidade.AutoSize = True
		Me.lblValidade.BackColor = System.Drawing.SystemColors.Window
		Me.lblValidade.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.lblValidade.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblValidade.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lblValidade.Location = New System.Drawing.Point(330, 167)
		Me.lblValidade.Name = "lblValidade"
		Me.lblValidade.Size = New System.Drawing.Size(51, 13)
		Me.lblValidade.TabIndex = 19
		Me.lblValidade.Text = "Validade "
		Me.lblValidade.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Label14
		'
		Me.Label14.Appearance = VBLibrary.VB6AppearanceConstants.vbFlat
		Me.Label14.AutoSize = True
		Me.Label14.BackColor = System.Drawing.SystemColors.Window
		Me.Label14.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label14.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Label14.Location = New System.Drawing.Point(5, 149)
		Me.Label14.Name = "Label14"
		Me.Label14.Size = New System.Drawing.Size(108, 13)
		Me.Label14.TabIndex = 18
		Me.Label14.Text = "Tipo de Equipamento"
		'
		'Label13
		'
		Me.Label13.Appearance = VBLibrary.VB6AppearanceConstants.vbFlat
		Me.Label13.AutoSize = True
		Me.Label13.BackColor = System.Drawing.SystemColors.Window
		Me.Label13.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label13.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Label13.Location = New System.Drawing.Point(6, 89)
		Me.Label13.Name = "Label13"
		Me.Label13.Size = New System.Drawing.Size(109, 13)
		Me.Label13.TabIndex = 17
		Me.Label13.Text = "Cód. do Equipamento"
		'
		'Label12
		'
		Me.Label12.Appearance = VBLibrary.VB6AppearanceConstants.vbFlat
		Me.Label12.AutoSize = True
		Me.Label12.BackColor = System.Drawing.SystemColors.Window
		Me.Label12.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label12.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Label12.Location = New System.Drawing.Point(121, 89)
		Me.Label12.Name = "Label12"
		Me.Label12.Size = New System.Drawing.Size(73, 13)
		Me.Label12.TabIndex = 16
		Me.Label12.Text = "Denominação"
		'
		'Label2
		'
		Me.Label2.Appearance = VBLibrary.VB6AppearanceConstants.vbFlat
		Me.Label2.AutoSize = True
		Me.Label2.BackColor = System.Drawing.SystemColors.Window
		Me.Label2.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label2.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Label2.Location = New System.Drawing.Point(5, 504)
		Me.Label2.Name = "Label2"
		Me.Label2.Size = New System.Drawing.Size(65, 13)
		Me.Label2.TabIndex = 14
		Me.Label2.Text = "Observação"
		'
		'f76EquipSegurancaEdita
		'
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
		Me.AutoSize = False
		Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
		Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.vbFixedSingle
		Me.ClientSize = New System.Drawing.Size(594, 607)
		Me.Controls.Add(Me.Frame8)
		Me.Controls.Add(Me.SSTab1)
		Me.Controls.Add(Me.chkDesabilitada)
		Me.Controls.Add(Me.cmdIncProx)
		Me.Controls.Add(Me.cmdPlst_002)
		Me.Controls.Add(Me.txTipoQuantidade)
		Me.Controls.Add(Me.cmdPlst_001)
		Me.Controls.Add(Me.txCodFabricante)
		Me.Controls.Add(Me.txNroCA)
		Me.Controls.Add(Me.txNroCRF)
		Me.Controls.Add(Me.txNroCRI)
		Me.Controls.Add(Me.Frame1)
		Me.Controls.Add(Me.txValidade)
		Me.Controls.Add(Me.txTipEquip)
		Me.Controls.Add(Me.txDenominacao)
		Me.Controls.Add(Me.txCodEquip)
		Me.Controls.Add(Me.cmdPlst_000)
		Me.Controls.Add(Me.txObservacao)
		Me.Controls.Add(Me.txeValidadeCRF)
		Me.Controls.Add(Me.txeValidadeCRI)
		Me.Controls.Add(Me.txeValidadeCA)
		Me.Controls.Add(Me.PL1)
		Me.Controls.Add(Me.txeUltAfericao)
		Me.Controls.Add(Me.CRTBAR1)
		Me.Controls.Add(Me.lblTipoEquipamento)
		Me.Controls.Add(Me.lblTipoQuantidade)
		Me.Controls.Add(Me.Label10)
		Me.Controls.Add(Me.lblUltAfericao)
		Me.Controls.Add(Me.lblFabricante)
		Me.Controls.Add(Me.Label1)
		Me.Controls.Add(Me.Label11)
		Me.Controls.Add(Me.Label8)
		Me.Controls.Add(Me.Label28)
		Me.Controls.Add(Me.Label29)
		Me.Controls.Add(Me.Label30)
		Me.Controls.Add(Me.Label31)
		Me.Controls.Add(Me.lblValidade)
		Me.Controls.Add(Me.Label14)
		Me.Controls.Add(Me.Label13)
		Me.Controls.Add(Me.Label12)
		Me.Controls.Add(Me.Label2)
		Me.Controls.Add(Me.Picture1)
		Me.HelpContextID = 70107100
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Location = New System.Drawing.Point(0, -3)
		Me.MaxButton = False
		Me.MinButton = False
		Me.MinimizeBox = False
		Me.Name = "f76EquipSegurancaEdita"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
		Me.Tag = "8302000"
		Me.Text = "Cadastro de Equipamentos"
		Me.Frame8.ResumeLayout(False)
		CType(Me.SSTab1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.SSTab1.ResumeLayout(False)
		Me.SSTab1_TabPage0.ResumeLayout(False)
		Me.SSTab1_TabPage0.PerformLayout()
		Me.frMangueira.ResumeLayout(False)
		Me.frMangueira.PerformLayout()
		Me.Frame5.ResumeLayout(False)
		Me.Frame6.ResumeLayout(False)
		Me.frExtintor.ResumeLayout(False)
		Me.frExtintor.PerformLayout()
		Me.Frame2.ResumeLayout(False)
		Me.Frame3.ResumeLayout(False)
		Me.Frame4.ResumeLayout(False)
		Me.SSTab1_TabPage1.ResumeLayout(False)
		Me.Frame7.ResumeLayout(False)
		Me.Frame7.PerformLayout()
		CType(Me.Line1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.Picture1.ResumeLayout(False)
		Me.Picture1.PerformLayout()
		Me.Frame1.ResumeLayout(False)
		CType(Me.PL1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
#End Region 
End Class
