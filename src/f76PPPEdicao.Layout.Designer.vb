Partial Friend Class f76PPPEdicao
	Inherits VBLibrary.VB6Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f76PPPEdicao))
		Me.Picture1 = New VBLibrary.VB6PictureBox()
		Me.Label21 = New VBLibrary.VB6Label()
		Me.Label23 = New VBLibrary.VB6Label()
		Me.cmdAtendNR = New VBLibrary.VB6CommandButton()
		Me.cmdResp = New VBLibrary.VB6CommandButton()
		Me.cmdSalva = New VBLibrary.VB6CommandButton()
		Me.cmdExmMed = New VBLibrary.VB6CommandButton()
		Me.cmdExpAgNoc = New VBLibrary.VB6CommandButton()
		Me.cmdHistFunc = New VBLibrary.VB6CommandButton()
		Me.cmdCargosOcup = New VBLibrary.VB6CommandButton()
		Me.frGeraPPP = New VBLibrary.VB6Frame()
		Me.chkPerfilPre = New VBLibrary.VB6CheckBox()
		Me.Frame6 = New VBLibrary.VB6Frame()
		Me.optOpc_003 = New VBLibrary.VB6OptionButton()
		Me.optOpc_000 = New VBLibrary.VB6OptionButton()
		Me.optOpc_001 = New VBLibrary.VB6OptionButton()
		Me.optOpc_002 = New VBLibrary.VB6OptionButton()
		Me.chkPPPResc = New VBLibrary.VB6CheckBox()
		Me.frSelecResc = New VBLibrary.VB6Frame()
		Me.txIdProc = New VBLibrary.VB6TextBox()
		Me.cmdPLst_003 = New VBLibrary.VB6CommandButton()
		Me.Label13 = New VBLibrary.VB6Label()
		Me.frDatasResc = New VBLibrary.VB6Frame()
		Me.txeDataInicioE = New VBLibrary.VB6MaskEdBox()
		Me.txeDataFinalE = New VBLibrary.VB6MaskEdBox()
		Me.Label14 = New VBLibrary.VB6Label()
		Me.Label15 = New VBLibrary.VB6Label()
		Me.txCodLotacaoE = New VBLibrary.VB6TextBox()
		Me.cmdPLst_001 = New VBLibrary.VB6CommandButton()
		Me.cbFilialE = New VBLibrary.VB6ComboBox()
		Me.cbTpPessE = New VBLibrary.VB6ComboBox()
		Me.txMatr = New VBLibrary.VB6TextBox()
		Me.cmdPLst_002 = New VBLibrary.VB6CommandButton()
		Me.txeData = New VBLibrary.VB6MaskEdBox()
		Me.Label12 = New VBLibrary.VB6Label()
		Me.lblNomeLotacaoE = New VBLibrary.VB6Label()
		Me.Label11 = New VBLibrary.VB6Label()
		Me.Label7 = New VBLibrary.VB6Label()
		Me.Label22 = New VBLibrary.VB6Label()
		Me.lblNomeCol = New VBLibrary.VB6Label()
		Me.Label3 = New VBLibrary.VB6Label()
		Me.cmdBuscaPPP = New VBLibrary.VB6CommandButton()
		Me.cmdPLst_000 = New VBLibrary.VB6CommandButton()
		Me.txCodLotacao = New VBLibrary.VB6TextBox()
		Me.Frame3 = New VBLibrary.VB6Frame()
		Me.txeDataInicio = New VBLibrary.VB6MaskEdBox()
		Me.txeDataFinal = New VBLibrary.VB6MaskEdBox()
		Me.Label4 = New VBLibrary.VB6Label()
		Me.Label1 = New VBLibrary.VB6Label()
		Me.cmdCAT = New VBLibrary.VB6CommandButton()
		Me.SSTab1 = New VBLibrary.VB6SSTab()
		Me.SSTab1_TabPage0 = New System.Windows.Forms.TabPage()
		Me.cbFilial = New VBLibrary.VB6ComboBox()
		Me.cbTpPess = New VBLibrary.VB6ComboBox()
		Me.txQuantos = New VBLibrary.VB6TextBox()
		Me.Label5 = New VBLibrary.VB6Label()
		Me.Label2 = New VBLibrary.VB6Label()
		Me.Label8 = New VBLibrary.VB6Label()
		Me.SSTab1_TabPage1 = New System.Windows.Forms.TabPage()
		Me.lblFxMatr = New VBLibrary.VB6Label()
		Me.Label6 = New VBLibrary.VB6Label()
		Me.Frame1 = New VBLibrary.VB6Frame()
		Me.optBusca_001 = New VBLibrary.VB6OptionButton()
		Me.optBusca_000 = New VBLibrary.VB6OptionButton()
		Me.optBusca_002 = New VBLibrary.VB6OptionButton()
		Me.txMatrInicial = New VBLibrary.VB6TextBox()
		Me.cmdReset = New VBLibrary.VB6CommandButton()
		Me.cmdBusca = New VBLibrary.VB6CommandButton()
		Me.SSTab1_TabPage2 = New System.Windows.Forms.TabPage()
		Me.txArgumento = New VBLibrary.VB6TextBox()
		Me.lblArgIni = New VBLibrary.VB6Label()
		Me.Label9 = New VBLibrary.VB6Label()
		Me.optArgNome_001 = New VBLibrary.VB6OptionButton()
		Me.optArgNome_000 = New VBLibrary.VB6OptionButton()
		Me.cmdBuscaNome = New VBLibrary.VB6CommandButton()
		Me.SSTab1_TabPage3 = New System.Windows.Forms.TabPage()
		Me.Frame2 = New VBLibrary.VB6Frame()
		Me.opOrdem_000 = New VBLibrary.VB6OptionButton()
		Me.opOrdem_001 = New VBLibrary.VB6OptionButton()
		Me.frAtendNR = New VBLibrary.VB6Frame()
		Me.cmdFrAtendNR = New VBLibrary.VB6CommandButton()
		Me.frAtenNR5 = New VBLibrary.VB6Frame()
		Me.opAtenNR5_002 = New VBLibrary.VB6OptionButton()
		Me.opAtenNR5_001 = New VBLibrary.VB6OptionButton()
		Me.opAtenNR5_000 = New VBLibrary.VB6OptionButton()
		Me.frAtenNR4 = New VBLibrary.VB6Frame()
		Me.opAtenNR4_000 = New VBLibrary.VB6OptionButton()
		Me.opAtenNR4_001 = New VBLibrary.VB6OptionButton()
		Me.opAtenNR4_002 = New VBLibrary.VB6OptionButton()
		Me.frAtenNR3 = New VBLibrary.VB6Frame()
		Me.opAtenNR3_002 = New VBLibrary.VB6OptionButton()
		Me.opAtenNR3_001 = New VBLibrary.VB6OptionButton()
		Me.opAtenNR3_000 = New VBLibrary.VB6OptionButton()
		Me.frAtenNR2 = New VBLibrary.VB6Frame()
		Me.opAtenNR2_000 = New VBLibrary.VB6OptionButton()
		Me.opAtenNR2_001 = New VBLibrary.VB6OptionButton()
		Me.opAtenNR2_002 = New VBLibrary.VB6OptionButton()
		Me.frAtenNR1 = New VBLibrary.VB6Frame()
		Me.opAtenNR1_002 = New VBLibrary.VB6OptionButton()
		Me.opAtenNR1_001 = New VBLibrary.VB6OptionButton()
		Me.opAtenNR1_000 = New VBLibrary.VB6OptionButton()
		Me.Label20 = New VBLibrary.VB6Label()
		Me.Label19 = New VBLibrary.VB6Label()
		Me.Label18 = New VBLibrary.VB6Label()
		Me.Label17 = New VBLibrary.VB6Label()
		Me.Label16 = New VBLibrary.VB6Label()
		Me.LWMatr = New VBLibrary.VB6TreeView()
		Me.PL1 = New CRPLst80.PL()
		Me.CRTBAR1 = New CRToolBar80.CRTBAR()
		Me.Label10 = New VBLibrary.VB6Label()
		Me.lblNomeLotacao = New VBLibrary.VB6Label()
		CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.Picture1.SuspendLayout()
		Me.frGeraPPP.SuspendLayout()
		Me.Frame6.SuspendLayout()
		Me.frSelecResc.SuspendLayout()
		Me.frDatasResc.SuspendLayout()
		Me.Frame3.SuspendLayout()
		CType(Me.SSTab1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SSTab1.SuspendLayout()
		Me.SSTab1_TabPage0.SuspendLayout()
		Me.SSTab1_TabPage1.SuspendLayout()
		Me.Frame1.SuspendLayout()
		Me.SSTab1_TabPage2.SuspendLayout()
		Me.SSTab1_TabPage3.SuspendLayout()
		Me.Frame2.SuspendLayout()
		Me.frAtendNR.SuspendLayout()
		Me.frAtenNR5.SuspendLayout()
		Me.frAtenNR4.SuspendLayout()
		Me.frAtenNR3.SuspendLayout()
		Me.frAtenNR2.SuspendLayout()
		Me.frAtenNR1.SuspendLayout()
		CType(Me.PL1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'Picture1
		'
		Me.Picture1.AutoRedraw = True
		Me.Picture1.AutoSize = True
		Me.Picture1.BackColor = System.Drawing.SystemColors.Window
		Me.Picture1.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbFixedSingle
		Me.Picture1.Controls.Add(Me.Label21)
		Me.Picture1.Controls.Add(Me.Label23)
		Me.Picture1.Dock = System.Windows.Forms.DockStyle.Top
		Me.Picture1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Picture1.Location = New System.Drawing.Point(0, 0)
		Me.Picture1.Name = "Picture1"
		Me.Picture1.Size = New System.Drawing.Size(1427, 49)
		Me.Picture1.TabIndex = 102
		'
		'Label21
		'
		Me.Label21.AutoSize = True
		Me.Label21.BackColor = System.Drawing.SystemColors.Control
		Me.Label21.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label21.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label21.Location = New System.Drawing.Point(8, 4)
		Me.Label21.Name = "Label21"
		Me.Label21.Size = New System.Drawing.Size(330, 13)
		Me.Label21.TabIndex = 103
		Me.Label21.Text = "Geração do Perfil Profissiográfico Previdenciário - P.P.P."
		'
		'Label23
		'
		Me.Label23.AutoSize = True
		Me.Label23.BackColor = System.Drawing.SystemColors.Control
		Me.Label23.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label23.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label23.Location = New System.Drawing.Point(24, 24)
		Me.Label23.Name = "Label23"
		Me.Label23.Size = New System.Drawing.Size(363, 13)
		Me.Label23.TabIndex = 104
		Me.Label23.Text = "Rotina de geração e edição do Perfil Profissiográfico Previdenciário - P.P.P."
		'
		'cmdAtendNR
		'
		Me.cmdAtendNR.BackColor = System.Drawing.SystemColors.Control
		Me.cmdAtendNR.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdAtendNR.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdAtendNR.Location = New System.Drawing.Point(8, 492)
		Me.cmdAtendNR.Name = "cmdAtendNR"
		Me.cmdAtendNR.Size = New System.Drawing.Size(424, 22)
		Me.cmdAtendNR.TabIndex = 74
		Me.cmdAtendNR.Text = "Atendimento aos requisitos das NR-06 e NR-09 do MTE pelos EPI informados. "
		Me.cmdAtendNR.UseVisualStyleBackColor = False
		'
		'cmdResp
		'
		Me.cmdResp.BackColor = System.Drawing.SystemColors.Control
		Me.cmdResp.Enabled = False
		Me.cmdResp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdResp.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdResp.Location = New System.Drawing.Point(632, 524)
		Me.cmdResp.Name = "cmdResp"
		Me.cmdResp.Size = New System.Drawing.Size(78, 22)
		Me.cmdResp.TabIndex = 72
		Me.cmdResp.Text = "Elaboração"
		Me.cmdResp.UseVisualStyleBackColor = False
		'
		'cmdSalva
		'
		Me.cmdSalva.BackColor = System.Drawing.SystemColors.Control
		Me.cmdSalva.Enabled = False
		Me.cmdSalva.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdSalva.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdSalva.Location = New System.Drawing.Point(565, 492)
		Me.cmdSalva.Name = "cmdSalva"
		Me.cmdSalva.Size = New System.Drawing.Size(145, 22)
		Me.cmdSalva.TabIndex = 65
		Me.cmdSalva.Text = "&Geração PPP"
		Me.cmdSalva.UseVisualStyleBackColor = False
		'
		'cmdExmMed
		'
		Me.cmdExmMed.BackColor = System.Drawing.SystemColors.Control
		Me.cmdExmMed.Enabled = False
		Me.cmdExmMed.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdExmMed.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdExmMed.Location = New System.Drawing.Point(520, 524)
		Me.cmdExmMed.Name = "cmdExmMed"
		Me.cmdExmMed.Size = New System.Drawing.Size(109, 22)
		Me.cmdExmMed.TabIndex = 64
		Me.cmdExmMed.Text = "Exames Médicos"
		Me.cmdExmMed.UseVisualStyleBackColor = False
		'
		'cmdExpAgNoc
		'
		Me.cmdExpAgNoc.BackColor = System.Drawing.SystemColors.Control
		Me.cmdExpAgNoc.Enabled = False
		Me.cmdExpAgNoc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdExpAgNoc.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdExpAgNoc.Location = New System.Drawing.Point(435, 524)
		Me.cmdExpAgNoc.Name = "cmdExpAgNoc"
		Me.cmdExpAgNoc.Size = New System.Drawing.Size(81, 22)
		Me.cmdExpAgNoc.TabIndex = 63
		Me.cmdExpAgNoc.Text = "Exposição"
		Me.cmdExpAgNoc.UseVisualStyleBackColor = False
		'
		'cmdHistFunc
		'
		Me.cmdHistFunc.BackColor = System.Drawing.SystemColors.Control
		Me.cmdHistFunc.Enabled = False
		Me.cmdHistFunc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdHistFunc.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdHistFunc.Location = New System.Drawing.Point(311, 524)
		Me.cmdHistFunc.Name = "cmdHistFunc"
		Me.cmdHistFunc.Size = New System.Drawing.Size(121, 22)
		Me.cmdHistFunc.TabIndex = 62
		Me.cmdHistFunc.Text = "Histórico Profissional"
		Me.cmdHistFunc.UseVisualStyleBackColor = False
		'
		'cmdCargosOcup
		'
		Me.cmdCargosOcup.BackColor = System.Drawing.SystemColors.Control
		Me.cmdCargosOcup.Enabled = False
		Me.cmdCargosOcup.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdCargosOcup.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdCargosOcup.Location = New System.Drawing.Point(235, 524)
		Me.cmdCargosOcup.Name = "cmdCargosOcup"
		Me.cmdCargosOcup.Size = New System.Drawing.Size(73, 22)
		Me.cmdCargosOcup.TabIndex = 61
		Me.cmdCargosOcup.Text = "Cargos"
		Me.cmdCargosOcup.UseVisualStyleBackColor = False
		'
		'frGeraPPP
		'
		Me.frGeraPPP.BackColor = System.Drawing.SystemColors.Control
		Me.frGeraPPP.Controls.Add(Me.chkPerfilPre)
		Me.frGeraPPP.Controls.Add(Me.Frame6)
		Me.frGeraPPP.Controls.Add(Me.chkPPPResc)
		Me.frGeraPPP.Controls.Add(Me.frSelecResc)
		Me.frGeraPPP.Controls.Add(Me.frDatasResc)
		Me.frGeraPPP.Controls.Add(Me.txCodLotacaoE)
		Me.frGeraPPP.Controls.Add(Me.cmdPLst_001)
		Me.frGeraPPP.Controls.Add(Me.cbFilialE)
		Me.frGeraPPP.Controls.Add(Me.cbTpPessE)
		Me.frGeraPPP.Controls.Add(Me.txMatr)
		Me.frGeraPPP.Controls.Add(Me.cmdPLst_002)
		Me.frGeraPPP.Controls.Add(Me.txeData)
		Me.frGeraPPP.Controls.Add(Me.Label12)
		Me.frGeraPPP.Controls.Add(Me.lblNomeLotacaoE)
		Me.frGeraPPP.Controls.Add(Me.Label11)
		Me.frGeraPPP.Controls.Add(Me.Label7)
		Me.frGeraPPP.Controls.Add(Me.Label22)
		Me.frGeraPPP.Controls.Add(Me.lblNomeCol)
		Me.frGeraPPP.Controls.Add(Me.Label3)
		Me.frGeraPPP.Enabled = False
		Me.frGeraPPP.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.frGeraPPP.ForeColor = System.Drawing.SystemColors.ControlText
		Me.frGeraPPP.Location = New System.Drawing.Point(320, 204)
		Me.frGeraPPP.Name = "frGeraPPP"
		Me.frGeraPPP.Size = New System.Drawing.Size(389, 278)
		Me.frGeraPPP.TabIndex = 35
		Me.frGeraPPP.TabStop = False
		Me.frGeraPPP.Text = "Geração PPP"
		'
		'chkPerfilPre
		'
		Me.chkPerfilPre.BackColor = System.Drawing.SystemColors.Control
		Me.chkPerfilPre.Checked = True
		Me.chkPerfilPre.CheckState = System.Windows.Forms.CheckState.Checked
		Me.chkPerfilPre.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkPerfilPre.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkPerfilPre.Location = New System.Drawing.Point(176, 216)
		Me.chkPerfilPre.Name = "chkPerfilPre"
		Me.chkPerfilPre.Size = New System.Drawing.Size(194, 17)
		Me.chkPerfilPre.TabIndex = 71
		Me.chkPerfilPre.Text = "Preserva perfis pré-existentes"
		Me.chkPerfilPre.UseVisualStyleBackColor = False
		'
		'Frame6
		'
		Me.Frame6.BackColor = System.Drawing.SystemColors.Control
		Me.Frame6.Controls.Add(Me.optOpc_003)
		Me.Frame6.Controls.Add(Me.optOpc_000)
		Me.Frame6.Controls.Add(Me.optOpc_001)
		Me.Frame6.Controls.Add(Me.optOpc_002)
		Me.Frame6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame6.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame6.Location = New System.Drawing.Point(8, 232)
		Me.Frame6.Name = "Frame6"
		Me.Frame6.Size = New System.Drawing.Size(373, 39)
		Me.Frame6.TabIndex = 56
		Me.Frame6.TabStop = False
		Me.Frame6.Text = "Opções de Geração"
		'
		'optOpc_003
		'
		Me.optOpc_003.BackColor = System.Drawing.SystemColors.Control
		Me.optOpc_003.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.optOpc_003.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optOpc_003.Location = New System.Drawing.Point(260, 16)
		Me.optOpc_003.Name = "optOpc_003"
		Me.optOpc_003.Size = New System.Drawing.Size(110, 17)
		Me.optOpc_003.TabIndex = 60
		Me.optOpc_003.TabStop = True
		Me.optOpc_003.Text = "Individual Manual"
		Me.optOpc_003.UseVisualStyleBackColor = False
		'
		'optOpc_000
		'
		Me.optOpc_000.BackColor = System.Drawing.SystemColors.Control
		Me.optOpc_000.Checked = True
		Me.optOpc_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.optOpc_000.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optOpc_000.Location = New System.Drawing.Point(4, 16)
		Me.optOpc_000.Name = "optOpc_000"
		Me.optOpc_000.Size = New System.Drawing.Size(49, 17)
		Me.optOpc_000.TabIndex = 59
		Me.optOpc_000.TabStop = True
		Me.optOpc_000.Text = "Filial"
		Me.optOpc_000.UseVisualStyleBackColor = False
		'
		'optOpc_001
		'
		Me.optOpc_001.BackColor = System.Drawing.SystemColors.Control
		Me.optOpc_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.optOpc_001.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optOpc_001.Location = New System.Drawing.Point(55, 16)
		Me.optOpc_001.Name = "optOpc_001"
		Me.optOpc_001.Size = New System.Drawing.Size(67, 17)
		Me.optOpc_001.TabIndex = 58
		Me.optOpc_001.TabStop = True
		Me.optOpc_001.Text = "Lotação"
		Me.optOpc_001.UseVisualStyleBackColor = False
		'
		'optOpc_002
		'
		Me.optOpc_002.BackColor = System.Drawing.SystemColors.Control
		Me.optOpc_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.optOpc_002.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optOpc_002.Location = New System.Drawing.Point(126, 16)
		Me.optOpc_002.Name = "optOpc_002"
		Me.optOpc_002.Size = New System.Drawing.Size(131, 17)
		Me.optOpc_002.TabIndex = 57
		Me.optOpc_002.TabStop = True
		Me.optOpc_002.Text = "Individual Automático"
		Me.optOpc_002.UseVisualStyleBackColor = False
		'
		'chkPPPResc
		'
		Me.chkPPPResc.BackColor = System.Drawing.SystemColors.Control
		Me.chkPPPResc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkPPPResc.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkPPPResc.Location = New System.Drawing.Point(8, 123)
		Me.chkPPPResc.Name = "chkPPPResc"
		Me.chkPPPResc.Size = New System.Drawing.Size(121, 16)
		Me.chkPPPResc.TabIndex = 55
		Me.chkPPPResc.Text = "PPP para rescisões"
		Me.chkPPPResc.UseVisualStyleBackColor = False
		'
		'frSelecResc
		'
		Me.frSelecResc.BackColor = System.Drawing.SystemColors.Control
		Me.frSelecResc.Controls.Add(Me.txIdProc)
		Me.frSelecResc.Controls.Add(Me.cmdPLst_003)
		Me.frSelecResc.Controls.Add(Me.Label13)
		Me.frSelecResc.Enabled = False
		Me.frSelecResc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.frSelecResc.ForeColor = System.Drawing.SystemColors.ControlText
		Me.frSelecResc.Location = New System.Drawing.Point(212, 140)
		Me.frSelecResc.Name = "frSelecResc"
		Me.frSelecResc.Size = New System.Drawing.Size(169, 65)
		Me.frSelecResc.TabIndex = 51
		Me.frSelecResc.TabStop = False
		Me.frSelecResc.Text = "Identificação Seleção"
		'
		'txIdProc
		'
		Me.txIdProc.Enabled = False
		Me.txIdProc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txIdProc.Location = New System.Drawing.Point(8, 20)
		Me.txIdProc.MaxLength = 10
		Me.txIdProc.Name = "txIdProc"
		Me.txIdProc.Size = New System.Drawing.Size(117, 20)
		Me.txIdProc.TabIndex = 53
		'
		'cmdPLst_003
		'
		Me.cmdPLst_003.BackColor = System.Drawing.SystemColors.Control
		Me.cmdPLst_003.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdPLst_003.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdPLst_003.Location = New System.Drawing.Point(128, 19)
		Me.cmdPLst_003.Name = "cmdPLst_003"
		Me.cmdPLst_003.Picture = CType(resources.GetObject("cmdPLst_003.Picture"), System.Drawing.Image)
		Me.cmdPLst_003.Size = New System.Drawing.Size(24, 22)
		Me.cmdPLst_003.TabIndex = 52
		Me.cmdPLst_003.Text = "..."
		Me.cmdPLst_003.UseVisualStyleBackColor = False
		'
		'Label13
		'
		Me.Label13.AutoSize = True
		Me.Label13.BackColor = System.Drawing.SystemColors.Control
		Me.Label13.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label13.ForeColor = System.Drawing.Color.Blue
		Me.Label13.Location = New System.Drawing.Point(20, 45)
		Me.Label13.Name = "Label13"
		Me.Label13.Size = New System.Drawing.Size(98, 13)
		Me.Label13.TabIndex = 54
		Me.Label13.Text = "(Rescisão Coletiva)"
		'
		'frDatasResc
		'
		Me.frDatasResc.BackColor = System.Drawing.SystemColors.Control
		Me.frDatasResc.Controls.Add(Me.txeDataInicioE)
		Me.frDatasResc.Controls.Add(Me.txeDataFinalE)
		Me.frDatasResc.Controls.Add(Me.Label14)
		Me.frDatasResc.Controls.Add(Me.Label15)
		Me.frDatasResc.Enabled = False
		Me.frDatasResc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.frDatasResc.ForeColor = System.Drawing.SystemColors.ControlText
		Me.frDatasResc.Location = New System.Drawing.Point(8, 140)
		Me.frDatasResc.Name = "frDatasResc"
		Me.frDatasResc.Size = New System.Drawing.Size(197, 65)
		Me.frDatasResc.TabIndex = 48
		Me.frDatasResc.TabStop = False
		Me.frDatasResc.Text = "Intervalo de Datas de Rescisão"
		'
		'txeDataInicioE
		'
		Me.txeDataInicioE.AllowPromptAsInput = False
		Me.txeDataInicioE.ClipMode = VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
		Me.txeDataInicioE.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
		Me.txeDataInicioE.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txeDataInicioE.HidePromptOnLeave = True
		Me.txeDataInicioE.Location = New System.Drawing.Point(48, 16)
		Me.txeDataInicioE.Mask = "##/##/####"
		Me.txeDataInicioE.Name = "txeDataInicioE"
		Me.txeDataInicioE.ResetOnPrompt = False
		Me.txeDataInicioE.ResetOnSpace = False
		Me.txeDataInicioE.Size = New System.Drawing.Size(81, 20)
		Me.txeDataInicioE.TabIndex = 66
		Me.txeDataInicioE.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
		'
		'txeDataFinalE
		'
		Me.txeDataFinalE.AllowPromptAsInput = False
		Me.txeDataFinalE.ClipMode = VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
		Me.txeDataFinalE.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
		Me.txeDataFinalE.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txeDataFinalE.HidePromptOnLeave = True
		Me.txeDataFinalE.Location = New System.Drawing.Point(48, 40)
		Me.txeDataFinalE.Mask = "##/##/####"
		Me.txeDataFinalE.Name = "txeDataFinalE"
		Me.txeDataFinalE.ResetOnPrompt = False
		Me.txeDataFinalE.ResetOnSpace = False
		Me.txeDataFinalE.Size = New System.Drawing.Size(81, 20)
		Me.txeDataFinalE.TabIndex = 67
		Me.txeDataFinalE.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
		'
		'Label14
		'
		Me.Label14.Appearance = VBLibrary.VB6AppearanceConstants.vbFlat
		Me.Label14.AutoSize = True
		Me.Label14.BackColor = System.Drawing.SystemColors.Window
		Me.Label14.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label14.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Label14.Location = New System.Drawing.Point(10, 19)
		Me.Label14.Name = "Label14"
		Me.Label14.Size = New System.Drawing.Size(34, 13)
		Me.Label14.TabIndex = 50
		Me.Label14.Text = "Início"
		'
		'Label15
		'
		Me.Label15.Appearance = VBLibrary.VB6AppearanceConstants.vbFlat
		Me.Label15.AutoSize = True
		Me.Label15.BackColor = System.Drawing.SystemColors.Window
		Me.Label15.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label15.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Label15.Location = New System.Drawing.Point(15, 43)
		Me.Label15.Name = "Label15"
		Me.Label15.Size = New System.Drawing.Size(29, 13)
		Me.Label15.TabIndex = 49
		Me.Label15.Text = "Final"
		'
		'txCodLotacaoE
		'
		Me.txCodLotacaoE.Enabled = False
		Me.txCodLotacaoE.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txCodLotacaoE.Location = New System.Drawing.Point(108, 60)
		Me.txCodLotacaoE.Name = "txCodLotacaoE"
		Me.txCodLotacaoE.Size = New System.Drawing.Size(133, 20)
		Me.txCodLotacaoE.TabIndex = 45
		'
		'cmdPLst_001
		'
		Me.cmdPLst_001.BackColor = System.Drawing.SystemColors.Control
		Me.cmdPLst_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdPLst_001.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdPLst_001.Location = New System.Drawing.Point(244, 59)
		Me.cmdPLst_001.Name = "cmdPLst_001"
		Me.cmdPLst_001.Picture = CType(resources.GetObject("cmdPLst_001.Picture"), System.Drawing.Image)
		Me.cmdPLst_001.Size = New System.Drawing.Size(24, 22)
		Me.cmdPLst_001.TabIndex = 44
		Me.cmdPLst_001.Text = "..."
		Me.cmdPLst_001.UseVisualStyleBackColor = False
		'
		'cbFilialE
		'
		Me.cbFilialE.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cbFilialE.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cbFilialE.Location = New System.Drawing.Point(36, 20)
		Me.cbFilialE.Name = "cbFilialE"
		Me.cbFilialE.Size = New System.Drawing.Size(81, 21)
		Me.cbFilialE.Style = VBLibrary.VBRUN.ComboBoxConstants.vbComboDropdownList
		Me.cbFilialE.TabIndex = 39
		'
		'cbTpPessE
		'
		Me.cbTpPessE.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cbTpPessE.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cbTpPessE.Location = New System.Drawing.Point(200, 20)
		Me.cbTpPessE.Name = "cbTpPessE"
		Me.cbTpPessE.Size = New System.Drawing.Size(181, 21)
		Me.cbTpPessE.Style = VBLibrary.VBRUN.ComboBoxConstants.vbComboDropdownList
		Me.cbTpPessE.TabIndex = 38
		'
		'txMatr
		'
		Me.txMatr.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txMatr.Location = New System.Drawing.Point(60, 100)
		Me.txMatr.Name = "txMatr"
		Me.txMatr.Size = New System.Drawing.Size(89, 20)
		Me.txMatr.TabIndex = 37
		'
		'cmdPLst_002
		'
		Me.cmdPLst_002.BackColor = System.Drawing.SystemColors.Control
		Me.cmdPLst_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdPLst_002.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdPLst_002.Location = New System.Drawing.Point(152, 99)
		Me.cmdPLst_002.Name = "cmdPLst_002"
		Me.cmdPLst_002.Picture = CType(resources.GetObject("cmdPLst_002.Picture"), System.Drawing.Image)
		Me.cmdPLst_002.Size = New System.Drawing.Size(24, 22)
		Me.cmdPLst_002.TabIndex = 36
		Me.cmdPLst_002.Text = "..."
		Me.cmdPLst_002.UseVisualStyleBackColor = False
		'
		'txeData
		'
		Me.txeData.AllowPromptAsInput = False
		Me.txeData.ClipMode = VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
		Me.txeData.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
		Me.txeData.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txeData.HidePromptOnLeave = True
		Me.txeData.Location = New System.Drawing.Point(81, 211)
		Me.txeData.Mask = "##/##/####"
		Me.txeData.Name = "txeData"
		Me.txeData.ResetOnPrompt = False
		Me.txeData.ResetOnSpace = False
		Me.txeData.Size = New System.Drawing.Size(77, 20)
		Me.txeData.TabIndex = 69
		Me.txeData.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
		'
		'Label12
		'
		Me.Label12.AutoSize = True
		Me.Label12.BackColor = System.Drawing.SystemColors.Control
		Me.Label12.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label12.Location = New System.Drawing.Point(5, 214)
		Me.Label12.Name = "Label12"
		Me.Label12.Size = New System.Drawing.Size(72, 13)
		Me.Label12.TabIndex = 70
		Me.Label12.Text = "Data Emissão"
		'
		'lblNomeLotacaoE
		'
		Me.lblNomeLotacaoE.AutoSize = True
		Me.lblNomeLotacaoE.BackColor = System.Drawing.SystemColors.Control
		Me.lblNomeLotacaoE.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.lblNomeLotacaoE.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblNomeLotacaoE.ForeColor = System.Drawing.Color.Blue
		Me.lblNomeLotacaoE.Location = New System.Drawing.Point(8, 46)
		Me.lblNomeLotacaoE.Name = "lblNomeLotacaoE"
		Me.lblNomeLotacaoE.Size = New System.Drawing.Size(91, 13)
		Me.lblNomeLotacaoE.TabIndex = 47
		Me.lblNomeLotacaoE.Text = "lblNomeLotacaoE"
		'
		'Label11
		'
		Me.Label11.AutoSize = True
		Me.Label11.BackColor = System.Drawing.SystemColors.Control
		Me.Label11.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label11.Location = New System.Drawing.Point(5, 63)
		Me.Label11.Name = "Label11"
		Me.Label11.Size = New System.Drawing.Size(100, 13)
		Me.Label11.TabIndex = 46
		Me.Label11.Text = "Lotação Específica"
		'
		'Label7
		'
		Me.Label7.AutoSize = True
		Me.Label7.BackColor = System.Drawing.SystemColors.Control
		Me.Label7.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label7.Location = New System.Drawing.Point(4, 23)
		Me.Label7.Name = "Label7"
		Me.Label7.Size = New System.Drawing.Size(27, 13)
		Me.Label7.TabIndex = 43
		Me.Label7.Text = "Filial"
		'
		'Label22
		'
		Me.Label22.AutoSize = True
		Me.Label22.BackColor = System.Drawing.SystemColors.Control
		Me.Label22.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label22.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label22.Location = New System.Drawing.Point(130, 23)
		Me.Label22.Name = "Label22"
		Me.Label22.Size = New System.Drawing.Size(66, 13)
		Me.Label22.TabIndex = 42
		Me.Label22.Text = "Tipo Pessoa"
		'
		'lblNomeCol
		'
		Me.lblNomeCol.AutoSize = True
		Me.lblNomeCol.BackColor = System.Drawing.SystemColors.Control
		Me.lblNomeCol.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblNomeCol.ForeColor = System.Drawing.Color.Blue
		Me.lblNomeCol.Location = New System.Drawing.Point(8, 83)
		Me.lblNomeCol.Name = "lblNomeCol"
		Me.lblNomeCol.Size = New System.Drawing.Size(60, 13)
		Me.lblNomeCol.TabIndex = 41
		Me.lblNomeCol.Text = "lblNomeCol"
		'
		'Label3
		'
		Me.Label3.AutoSize = True
		Me.Label3.BackColor = System.Drawing.SystemColors.Control
		Me.Label3.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label3.Location = New System.Drawing.Point(5, 103)
		Me.Label3.Name = "Label3"
		Me.Label3.Size = New System.Drawing.Size(52, 13)
		Me.Label3.TabIndex = 40
		Me.Label3.Text = "Matrícula"
		'
		'cmdBuscaPPP
		'
		Me.cmdBuscaPPP.BackColor = System.Drawing.SystemColors.Control
		Me.cmdBuscaPPP.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdBuscaPPP.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdBuscaPPP.Location = New System.Drawing.Point(619, 167)
		Me.cmdBuscaPPP.Name = "cmdBuscaPPP"
		Me.cmdBuscaPPP.Size = New System.Drawing.Size(90, 21)
		Me.cmdBuscaPPP.TabIndex = 34
		Me.cmdBuscaPPP.Text = "Busca"
		Me.cmdBuscaPPP.UseVisualStyleBackColor = False
		'
		'cmdPLst_000
		'
		Me.cmdPLst_000.BackColor = System.Drawing.SystemColors.Control
		Me.cmdPLst_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdPLst_000.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdPLst_000.Location = New System.Drawing.Point(564, 167)
		Me.cmdPLst_000.Name = "cmdPLst_000"
		Me.cmdPLst_000.Picture = CType(resources.GetObject("cmdPLst_000.Picture"), System.Drawing.Image)
		Me.cmdPLst_000.Size = New System.Drawing.Size(24, 22)
		Me.cmdPLst_000.TabIndex = 2
		Me.cmdPLst_000.Text = "..."
		Me.cmdPLst_000.UseVisualStyleBackColor = False
		'
		'txCodLotacao
		'
		Me.txCodLotacao.Enabled = False
		Me.txCodLotacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txCodLotacao.Location = New System.Drawing.Point(428, 168)
		Me.txCodLotacao.Name = "txCodLotacao"
		Me.txCodLotacao.Size = New System.Drawing.Size(133, 20)
		Me.txCodLotacao.TabIndex = 31
		'
		'Frame3
		'
		Me.Frame3.BackColor = System.Drawing.SystemColors.Control
		Me.Frame3.Controls.Add(Me.txeDataInicio)
		Me.Frame3.Controls.Add(Me.txeDataFinal)
		Me.Frame3.Controls.Add(Me.Label4)
		Me.Frame3.Controls.Add(Me.Label1)
		Me.Frame3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame3.Location = New System.Drawing.Point(328, 100)
		Me.Frame3.Name = "Frame3"
		Me.Frame3.Size = New System.Drawing.Size(380, 45)
		Me.Frame3.TabIndex = 28
		Me.Frame3.TabStop = False
		Me.Frame3.Text = "Seleção de Datas de Emissão de PPP"
		'
		'txeDataInicio
		'
		Me.txeDataInicio.AllowPromptAsInput = False
		Me.txeDataInicio.ClipMode = VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
		Me.txeDataInicio.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
		Me.txeDataInicio.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txeDataInicio.HidePromptOnLeave = True
		Me.txeDataInicio.Location = New System.Drawing.Point(68, 20)
		Me.txeDataInicio.Mask = "##/##/####"
		Me.txeDataInicio.Name = "txeDataInicio"
		Me.txeDataInicio.ResetOnPrompt = False
		Me.txeDataInicio.ResetOnSpace = False
		Me.txeDataInicio.Size = New System.Drawing.Size(81, 20)
		Me.txeDataInicio.TabIndex = 0
		Me.txeDataInicio.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
		'
		'txeDataFinal
		'
		Me.txeDataFinal.AllowPromptAsInput = False
		Me.txeDataFinal.ClipMode = VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
		Me.txeDataFinal.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
		Me.txeDataFinal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txeDataFinal.HidePromptOnLeave = True
		Me.txeDataFinal.Location = New System.Drawing.Point(256, 20)
		Me.txeDataFinal.Mask = "##/##/####"
		Me.txeDataFinal.Name = "txeDataFinal"
		Me.txeDataFinal.ResetOnPrompt = False
		Me.txeDataFinal.ResetOnSpace = False
		Me.txeDataFinal.Size = New System.Drawing.Size(81, 20)
		Me.txeDataFinal.TabIndex = 1
		Me.txeDataFinal.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
		'
		'Label4
		'
		Me.Label4.Appearance = VBLibrary.VB6AppearanceConstants.vbFlat
		Me.Label4.AutoSize = True
		Me.Label4.BackColor = System.Drawing.SystemColors.Window
		Me.Label4.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label4.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Label4.Location = New System.Drawing.Point(29, 23)
		Me.Label4.Name = "Label4"
		Me.Label4.Size = New System.Drawing.Size(34, 13)
		Me.Label4.TabIndex = 30
		Me.Label4.Text = "Início"
		'
		'Label1
		'
		Me.Label1.Appearance = VBLibrary.VB6AppearanceConstants.vbFlat
		Me.Label1.AutoSize = True
		Me.Label1.BackColor = System.Drawing.SystemColors.Window
		Me.Label1.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Label1.Location = New System.Drawing.Point(222, 23)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(29, 13)
		Me.Label1.TabIndex = 29
		Me.Label1.Text = "Final"
		'
		'cmdCAT
		'
		Me.cmdCAT.BackColor = System.Drawing.SystemColors.Control
		Me.cmdCAT.Enabled = False
		Me.cmdCAT.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdCAT.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdCAT.Location = New System.Drawing.Point(159, 524)
		Me.cmdCAT.Name = "cmdCAT"
		Me.cmdCAT.Size = New System.Drawing.Size(73, 22)
		Me.cmdCAT.TabIndex = 3
		Me.cmdCAT.Text = "C.A.T."
		Me.cmdCAT.UseVisualStyleBackColor = False
		'
		'SSTab1
		'
		Me.SSTab1.Controls.Add(Me.SSTab1_TabPage0)
		Me.SSTab1.Controls.Add(Me.SSTab1_TabPage1)
		Me.SSTab1.Controls.Add(Me.SSTab1_TabPage2)
		Me.SSTab1.Controls.Add(Me.SSTab1_TabPage3)
		Me.SSTab1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.SSTab1.ItemSize = New System.Drawing.Size(62, 20)
		Me.SSTab1.Location = New System.Drawing.Point(8, 92)
		Me.SSTab1.Multiline = True
		Me.SSTab1.Name = "SSTab1"
		Me.SSTab1.SelectedIndex = 0
		Me.SSTab1.ShowToolTips = True
		Me.SSTab1.Size = New System.Drawing.Size(305, 111)
		Me.SSTab1.SizeMode = System.Windows.Forms.TabSizeMode.FillToRight
		Me.SSTab1.Tab = 0
		Me.SSTab1.TabCaptionAlignment = System.Drawing.StringAlignment.Center
		Me.SSTab1.TabIndex = 4
		Me.SSTab1.TabMaxWidth = 0.0!
		'
		'SSTab1_TabPage0
		'
		Me.SSTab1_TabPage0.BackColor = System.Drawing.SystemColors.Control
		Me.SSTab1_TabPage0.Controls.Add(Me.cbFilial)
		Me.SSTab1_TabPage0.Controls.Add(Me.cbTpPess)
		Me.SSTab1_TabPage0.Controls.Add(Me.txQuantos)
		Me.SSTab1_TabPage0.Controls.Add(Me.Label5)
		Me.SSTab1_TabPage0.Controls.Add(Me.Label2)
		Me.SSTab1_TabPage0.Controls.Add(Me.Label8)
		Me.SSTab1_TabPage0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.SSTab1_TabPage0.Location = New System.Drawing.Point(4, 24)
		Me.SSTab1_TabPage0.Name = "SSTab1_TabPage0"
		Me.SSTab1_TabPage0.Size = New System.Drawing.Size(297, 83)
		Me.SSTab1_TabPage0.TabIndex = 0
		Me.SSTab1_TabPage0.Text = "Geral"
		'
		'cbFilial
		'
		Me.cbFilial.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cbFilial.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cbFilial.Location = New System.Drawing.Point(109, 8)
		Me.cbFilial.Name = "cbFilial"
		Me.cbFilial.Size = New System.Drawing.Size(73, 21)
		Me.cbFilial.Style = VBLibrary.VBRUN.ComboBoxConstants.vbComboDropdownList
		Me.cbFilial.TabIndex = 14
		'
		'cbTpPess
		'
		Me.cbTpPess.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cbTpPess.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cbTpPess.Location = New System.Drawing.Point(109, 33)
		Me.cbTpPess.Name = "cbTpPess"
		Me.cbTpPess.Size = New System.Drawing.Size(177, 21)
		Me.cbTpPess.Style = VBLibrary.VBRUN.ComboBoxConstants.vbComboDropdownList
		Me.cbTpPess.TabIndex = 13
		'
		'txQuantos
		'
		Me.txQuantos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txQuantos.Location = New System.Drawing.Point(110, 58)
		Me.txQuantos.Name = "txQuantos"
		Me.txQuantos.Size = New System.Drawing.Size(40, 20)
		Me.txQuantos.TabIndex = 12
		Me.ToolTip1.SetToolTip(Me.txQuantos, "Tamanho do bloco de registros a ser buscado")
		'
		'Label5
		'
		Me.Label5.AutoSize = True
		Me.Label5.BackColor = System.Drawing.SystemColors.Control
		Me.Label5.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label5.Location = New System.Drawing.Point(78, 11)
		Me.Label5.Name = "Label5"
		Me.Label5.Size = New System.Drawing.Size(27, 13)
		Me.Label5.TabIndex = 22
		Me.Label5.Text = "Filial"
		'
		'Label2
		'
		Me.Label2.AutoSize = True
		Me.Label2.BackColor = System.Drawing.SystemColors.Control
		Me.Label2.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label2.Location = New System.Drawing.Point(23, 36)
		Me.Label2.Name = "Label2"
		Me.Label2.Size = New System.Drawing.Size(81, 13)
		Me.Label2.TabIndex = 21
		Me.Label2.Text = "Tipo de Pessoa"
		'
		'Label8
		'
		Me.Label8.AutoSize = True
		Me.Label8.BackColor = System.Drawing.SystemColors.Control
		Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label8.Location = New System.Drawing.Point(5, 61)
		Me.Label8.Name = "Label8"
		Me.Label8.Size = New System.Drawing.Size(101, 13)
		Me.Label8.TabIndex = 20
		Me.Label8.Text = "Nro. Regs. p/ bloco"
		'
		'SSTab1_TabPage1
		'
		Me.SSTab1_TabPage1.BackColor = System.Drawing.SystemColors.Control
		Me.SSTab1_TabPage1.Controls.Add(Me.lblFxMatr)
		Me.SSTab1_TabPage1.Controls.Add(Me.Label6)
		Me.SSTab1_TabPage1.Controls.Add(Me.Frame1)
		Me.SSTab1_TabPage1.Controls.Add(Me.txMatrInicial)
		Me.SSTab1_TabPage1.Controls.Add(Me.cmdReset)
		Me.SSTab1_TabPage1.Controls.Add(Me.cmdBusca)
		Me.SSTab1_TabPage1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.SSTab1_TabPage1.Location = New System.Drawing.Point(4, 24)
		Me.SSTab1_TabPage1.Name = "SSTab1_TabPage1"
		Me.SSTab1_TabPage1.Size = New System.Drawing.Size(297, 83)
		Me.SSTab1_TabPage1.TabIndex = 1
		Me.SSTab1_TabPage1.Text = "Busca p/ Matrícula"
		'
		'lblFxMatr
		'
		Me.lblFxMatr.BackColor = System.Drawing.SystemColors.Control
		Me.lblFxMatr.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblFxMatr.ForeColor = System.Drawing.Color.Blue
		Me.lblFxMatr.Location = New System.Drawing.Point(128, 68)
		Me.lblFxMatr.Name = "lblFxMatr"
		Me.lblFxMatr.Size = New System.Drawing.Size(165, 13)
		Me.lblFxMatr.TabIndex = 18
		Me.lblFxMatr.Text = "9999999999"
		'
		'Label6
		'
		Me.Label6.AutoSize = True
		Me.Label6.BackColor = System.Drawing.SystemColors.Control
		Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label6.Location = New System.Drawing.Point(125, 15)
		Me.Label6.Name = "Label6"
		Me.Label6.Size = New System.Drawing.Size(75, 13)
		Me.Label6.TabIndex = 23
		Me.Label6.Text = "Nro. Matrícula"
		'
		'Frame1
		'
		Me.Frame1.BackColor = System.Drawing.SystemColors.Control
		Me.Frame1.Controls.Add(Me.optBusca_001)
		Me.Frame1.Controls.Add(Me.optBusca_000)
		Me.Frame1.Controls.Add(Me.optBusca_002)
		Me.Frame1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame1.Location = New System.Drawing.Point(6, 4)
		Me.Frame1.Name = "Frame1"
		Me.Frame1.Size = New System.Drawing.Size(112, 72)
		Me.Frame1.TabIndex = 5
		Me.Frame1.TabStop = False
		'
		'optBusca_001
		'
		Me.optBusca_001.BackColor = System.Drawing.SystemColors.Control
		Me.optBusca_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.optBusca_001.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optBusca_001.Location = New System.Drawing.Point(8, 32)
		Me.optBusca_001.Name = "optBusca_001"
		Me.optBusca_001.Size = New System.Drawing.Size(95, 16)
		Me.optBusca_001.TabIndex = 8
		Me.optBusca_001.TabStop = True
		Me.optBusca_001.Text = "Próximo bloco"
		Me.ToolTip1.SetToolTip(Me.optBusca_001, "Busca próximo bloco de registros ")
		Me.optBusca_001.UseVisualStyleBackColor = False
		'
		'optBusca_000
		'
		Me.optBusca_000.BackColor = System.Drawing.SystemColors.Control
		Me.optBusca_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.optBusca_000.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optBusca_000.Location = New System.Drawing.Point(8, 13)
		Me.optBusca_000.Name = "optBusca_000"
		Me.optBusca_000.Size = New System.Drawing.Size(94, 16)
		Me.optBusca_000.TabIndex = 7
		Me.optBusca_000.TabStop = True
		Me.optBusca_000.Text = "Primeiro bloco"
		Me.ToolTip1.SetToolTip(Me.optBusca_000, "Permite busca pelo intervalo")
		Me.optBusca_000.UseVisualStyleBackColor = False
		'
		'optBusca_002
		'
		Me.optBusca_002.BackColor = System.Drawing.SystemColors.Control
		Me.optBusca_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.optBusca_002.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optBusca_002.Location = New System.Drawing.Point(8, 50)
		Me.optBusca_002.Name = "optBusca_002"
		Me.optBusca_002.Size = New System.Drawing.Size(78, 17)
		Me.optBusca_002.TabIndex = 6
		Me.optBusca_002.TabStop = True
		Me.optBusca_002.Text = "Matrícula"
		Me.optBusca_002.UseVisualStyleBackColor = False
		'
		'txMatrInicial
		'
		Me.txMatrInicial.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txMatrInicial.Location = New System.Drawing.Point(204, 12)
		Me.txMatrInicial.MaxLength = 10
		Me.txMatrInicial.Name = "txMatrInicial"
		Me.txMatrInicial.Size = New System.Drawing.Size(88, 20)
		Me.txMatrInicial.TabIndex = 15
		'
		'cmdReset
		'
		Me.cmdReset.BackColor = System.Drawing.SystemColors.Control
		Me.cmdReset.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdReset.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdReset.Location = New System.Drawing.Point(169, 36)
		Me.cmdReset.Name = "cmdReset"
		Me.cmdReset.Size = New System.Drawing.Size(65, 22)
		Me.cmdReset.TabIndex = 16
		Me.cmdReset.Text = "Restaura"
		Me.ToolTip1.SetToolTip(Me.cmdReset, "Reinicializa matrícula inicial e final ")
		Me.cmdReset.UseVisualStyleBackColor = False
		'
		'cmdBusca
		'
		Me.cmdBusca.BackColor = System.Drawing.SystemColors.Control
		Me.cmdBusca.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdBusca.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdBusca.Location = New System.Drawing.Point(237, 36)
		Me.cmdBusca.Name = "cmdBusca"
		Me.cmdBusca.Size = New System.Drawing.Size(56, 22)
		Me.cmdBusca.TabIndex = 68
		Me.cmdBusca.Text = "Busca"
		Me.cmdBusca.UseVisualStyleBackColor = False
		'
		'SSTab1_TabPage2
		'
		Me.SSTab1_TabPage2.BackColor = System.Drawing.SystemColors.Control
		Me.SSTab1_TabPage2.Controls.Add(Me.txArgumento)
		Me.SSTab1_TabPage2.Controls.Add(Me.lblArgIni)
		Me.SSTab1_TabPage2.Controls.Add(Me.Label9)
		Me.SSTab1_TabPage2.Controls.Add(Me.optArgNome_001)
		Me.SSTab1_TabPage2.Controls.Add(Me.optArgNome_000)
		Me.SSTab1_TabPage2.Controls.Add(Me.cmdBuscaNome)
		Me.SSTab1_TabPage2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.SSTab1_TabPage2.Location = New System.Drawing.Point(4, 24)
		Me.SSTab1_TabPage2.Name = "SSTab1_TabPage2"
		Me.SSTab1_TabPage2.Size = New System.Drawing.Size(297, 83)
		Me.SSTab1_TabPage2.TabIndex = 2
		Me.SSTab1_TabPage2.Text = "Busca p/ Nome"
		'
		'txArgumento
		'
		Me.txArgumento.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txArgumento.Location = New System.Drawing.Point(217, 24)
		Me.txArgumento.Name = "txArgumento"
		Me.txArgumento.Size = New System.Drawing.Size(75, 20)
		Me.txArgumento.TabIndex = 17
		'
		'lblArgIni
		'
		Me.lblArgIni.AutoSize = True
		Me.lblArgIni.BackColor = System.Drawing.SystemColors.Control
		Me.lblArgIni.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblArgIni.ForeColor = System.Drawing.Color.Blue
		Me.lblArgIni.Location = New System.Drawing.Point(15, 64)
		Me.lblArgIni.Name = "lblArgIni"
		Me.lblArgIni.Size = New System.Drawing.Size(84, 13)
		Me.lblArgIni.TabIndex = 19
		Me.lblArgIni.Text = "XXXXXXXXXXX"
		'
		'Label9
		'
		Me.Label9.AutoSize = True
		Me.Label9.BackColor = System.Drawing.SystemColors.Control
		Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label9.Location = New System.Drawing.Point(215, 8)
		Me.Label9.Name = "Label9"
		Me.Label9.Size = New System.Drawing.Size(58, 13)
		Me.Label9.TabIndex = 24
		Me.Label9.Text = "Argumento"
		'
		'optArgNome_001
		'
		Me.optArgNome_001.BackColor = System.Drawing.SystemColors.Control
		Me.optArgNome_001.Checked = True
		Me.optArgNome_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.optArgNome_001.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optArgNome_001.Location = New System.Drawing.Point(11, 33)
		Me.optArgNome_001.Name = "optArgNome_001"
		Me.optArgNome_001.Size = New System.Drawing.Size(198, 18)
		Me.optArgNome_001.TabIndex = 9
		Me.optArgNome_001.TabStop = True
		Me.optArgNome_001.Text = "Argumento em qq posição do nome"
		Me.optArgNome_001.UseVisualStyleBackColor = False
		'
		'optArgNome_000
		'
		Me.optArgNome_000.BackColor = System.Drawing.SystemColors.Control
		Me.optArgNome_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.optArgNome_000.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optArgNome_000.Location = New System.Drawing.Point(12, 13)
		Me.optArgNome_000.Name = "optArgNome_000"
		Me.optArgNome_000.Size = New System.Drawing.Size(176, 17)
		Me.optArgNome_000.TabIndex = 10
		Me.optArgNome_000.TabStop = True
		Me.optArgNome_000.Text = "Nome iniciando p/ argumento"
		Me.optArgNome_000.UseVisualStyleBackColor = False
		'
		'cmdBuscaNome
		'
		Me.cmdBuscaNome.BackColor = System.Drawing.SystemColors.Control
		Me.cmdBuscaNome.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdBuscaNome.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdBuscaNome.Location = New System.Drawing.Point(229, 52)
		Me.cmdBuscaNome.Name = "cmdBuscaNome"
		Me.cmdBuscaNome.Size = New System.Drawing.Size(64, 22)
		Me.cmdBuscaNome.TabIndex = 11
		Me.cmdBuscaNome.Text = "Busca"
		Me.cmdBuscaNome.UseVisualStyleBackColor = False
		'
		'SSTab1_TabPage3
		'
		Me.SSTab1_TabPage3.BackColor = System.Drawing.SystemColors.Control
		Me.SSTab1_TabPage3.Controls.Add(Me.Frame2)
		Me.SSTab1_TabPage3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.SSTab1_TabPage3.Location = New System.Drawing.Point(4, 24)
		Me.SSTab1_TabPage3.Name = "SSTab1_TabPage3"
		Me.SSTab1_TabPage3.Size = New System.Drawing.Size(297, 83)
		Me.SSTab1_TabPage3.TabIndex = 3
		Me.SSTab1_TabPage3.Text = "Ordem"
		'
		'Frame2
		'
		Me.Frame2.BackColor = System.Drawing.SystemColors.Control
		Me.Frame2.Controls.Add(Me.opOrdem_000)
		Me.Frame2.Controls.Add(Me.opOrdem_001)
		Me.Frame2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame2.Location = New System.Drawing.Point(20, 4)
		Me.Frame2.Name = "Frame2"
		Me.Frame2.Size = New System.Drawing.Size(145, 69)
		Me.Frame2.TabIndex = 25
		Me.Frame2.TabStop = False
		'
		'opOrdem_000
		'
		Me.opOrdem_000.BackColor = System.Drawing.SystemColors.Control
		Me.opOrdem_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.opOrdem_000.ForeColor = System.Drawing.SystemColors.ControlText
		Me.opOrdem_000.Location = New System.Drawing.Point(20, 17)
		Me.opOrdem_000.Name = "opOrdem_000"
		Me.opOrdem_000.Size = New System.Drawing.Size(82, 17)
		Me.opOrdem_000.TabIndex = 27
		Me.opOrdem_000.TabStop = True
		Me.opOrdem_000.Text = "Alfabética"
		Me.opOrdem_000.UseVisualStyleBackColor = False
		'
		'opOrdem_001
		'
		Me.opOrdem_001.BackColor = System.Drawing.SystemColors.Control
		Me.opOrdem_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.opOrdem_001.ForeColor = System.Drawing.SystemColors.ControlText
		Me.opOrdem_001.Location = New System.Drawing.Point(20, 41)
		Me.opOrdem_001.Name = "opOrdem_001"
		Me.opOrdem_001.Size = New System.Drawing.Size(82, 17)
		Me.opOrdem_001.TabIndex = 26
		Me.opOrdem_001.TabStop = True
		Me.opOrdem_001.Text = "Numérica"
		Me.opOrdem_001.UseVisualStyleBackColor = False
		'
		'frAtendNR
		'
		Me.frAtendNR.BackColor = System.Drawing.SystemColors.Control
		Me.frAtendNR.Controls.Add(Me.cmdFrAtendNR)
		Me.frAtendNR.Controls.Add(Me.frAtenNR5)
		Me.frAtendNR.Controls.Add(Me.frAtenNR4)
		Me.frAtendNR.Controls.Add(Me.frAtenNR3)
		Me.frAtendNR.Controls.Add(Me.frAtenNR2)
		Me.frAtendNR.Controls.Add(Me.frAtenNR1)
		Me.frAtendNR.Controls.Add(Me.Label20)
		Me.frAtendNR.Controls.Add(Me.Label19)
		Me.frAtendNR.Controls.Add(Me.Label18)
		Me.frAtendNR.Controls.Add(Me.Label17)
		Me.frAtendNR.Controls.Add(Me.Label16)
		Me.frAtendNR.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.frAtendNR.ForeColor = System.Drawing.SystemColors.ControlText
		Me.frAtendNR.Location = New System.Drawing.Point(718, 146)
		Me.frAtendNR.Name = "frAtendNR"
		Me.frAtendNR.Size = New System.Drawing.Size(701, 258)
		Me.frAtendNR.TabIndex = 75
		Me.frAtendNR.TabStop = False
		Me.frAtendNR.Text = "Atendimento aos requisitos das NR-06 e NR-09 do MTE pelos EPI informados. "
		Me.frAtendNR.Visible = False
		'
		'cmdFrAtendNR
		'
		Me.cmdFrAtendNR.BackColor = System.Drawing.SystemColors.Control
		Me.cmdFrAtendNR.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdFrAtendNR.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdFrAtendNR.Location = New System.Drawing.Point(601, 228)
		Me.cmdFrAtendNR.Name = "cmdFrAtendNR"
		Me.cmdFrAtendNR.Size = New System.Drawing.Size(89, 21)
		Me.cmdFrAtendNR.TabIndex = 101
		Me.cmdFrAtendNR.Text = "Fecha"
		Me.cmdFrAtendNR.UseVisualStyleBackColor = False
		'
		'frAtenNR5
		'
		Me.frAtenNR5.BackColor = System.Drawing.SystemColors.Control
		Me.frAtenNR5.Controls.Add(Me.opAtenNR5_002)
		Me.frAtenNR5.Controls.Add(Me.opAtenNR5_001)
		Me.frAtenNR5.Controls.Add(Me.opAtenNR5_000)
		Me.frAtenNR5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.frAtenNR5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.frAtenNR5.Location = New System.Drawing.Point(540, 185)
		Me.frAtenNR5.Name = "frAtenNR5"
		Me.frAtenNR5.Size = New System.Drawing.Size(149, 38)
		Me.frAtenNR5.TabIndex = 97
		Me.frAtenNR5.TabStop = False
		'
		'opAtenNR5_002
		'
		Me.opAtenNR5_002.BackColor = System.Drawing.SystemColors.Control
		Me.opAtenNR5_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.opAtenNR5_002.ForeColor = System.Drawing.SystemColors.ControlText
		Me.opAtenNR5_002.Location = New System.Drawing.Point(104, 16)
		Me.opAtenNR5_002.Name = "opAtenNR5_002"
		Me.opAtenNR5_002.Size = New System.Drawing.Size(42, 16)
		Me.opAtenNR5_002.TabIndex = 100
		Me.opAtenNR5_002.TabStop = True
		Me.opAtenNR5_002.Text = "BR"
		Me.ToolTip1.SetToolTip(Me.opAtenNR5_002, "Não preenchido.")
		Me.opAtenNR5_002.UseVisualStyleBackColor = False
		'
		'opAtenNR5_001
		'
		Me.opAtenNR5_001.BackColor = System.Drawing.SystemColors.Control
		Me.opAtenNR5_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.opAtenNR5_001.ForeColor = System.Drawing.SystemColors.ControlText
		Me.opAtenNR5_001.Location = New System.Drawing.Point(56, 16)
		Me.opAtenNR5_001.Name = "opAtenNR5_001"
		Me.opAtenNR5_001.Size = New System.Drawing.Size(45, 16)
		Me.opAtenNR5_001.TabIndex = 99
		Me.opAtenNR5_001.TabStop = True
		Me.opAtenNR5_001.Text = "Não"
		Me.opAtenNR5_001.UseVisualStyleBackColor = False
		'
		'opAtenNR5_000
		'
		Me.opAtenNR5_000.BackColor = System.Drawing.SystemColors.Control
		Me.opAtenNR5_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.opAtenNR5_000.ForeColor = System.Drawing.SystemColors.ControlText
		Me.opAtenNR5_000.Location = New System.Drawing.Point(8, 16)
		Me.opAtenNR5_000.Name = "opAtenNR5_000"
		Me.opAtenNR5_000.Size = New System.Drawing.Size(44, 16)
		Me.opAtenNR5_000.TabIndex = 98
		Me.opAtenNR5_000.TabStop = True
		Me.opAtenNR5_000.Text = "Sim"
		Me.opAtenNR5_000.UseVisualStyleBackColor = False
		'
		'frAtenNR4
		'
		Me.frAtenNR4.BackColor = System.Drawing.SystemColors.Control
		Me.frAtenNR4.Controls.Add(Me.opAtenNR4_000)
		Me.frAtenNR4.Controls.Add(Me.opAtenNR4_001)
		Me.frAtenNR4.Controls.Add(Me.opAtenNR4_002)
		Me.frAtenNR4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.frAtenNR4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.frAtenNR4.Location = New System.Drawing.Point(540, 144)
		Me.frAtenNR4.Name = "frAtenNR4"
		Me.frAtenNR4.Size = New System.Drawing.Size(149, 37)
		Me.frAtenNR4.TabIndex = 93
		Me.frAtenNR4.TabStop = False
		'
		'opAtenNR4_000
		'
		Me.opAtenNR4_000.BackColor = System.Drawing.SystemColors.Control
		Me.opAtenNR4_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.opAtenNR4_000.ForeColor = System.Drawing.SystemColors.ControlText
		Me.opAtenNR4_000.Location = New System.Drawing.Point(8, 16)
		Me.opAtenNR4_000.Name = "opAtenNR4_000"
		Me.opAtenNR4_000.Size = New System.Drawing.Size(44, 16)
		Me.opAtenNR4_000.TabIndex = 96
		Me.opAtenNR4_000.TabStop = True
		Me.opAtenNR4_000.Text = "Sim"
		Me.opAtenNR4_000.UseVisualStyleBackColor = False
		'
		'opAtenNR4_001
		'
		Me.opAtenNR4_001.BackColor = System.Drawing.SystemColors.Control
		Me.opAtenNR4_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.opAtenNR4_001.ForeColor = System.Drawing.SystemColors.ControlText
		Me.opAtenNR4_001.Location = New System.Drawing.Point(56, 16)
		Me.opAtenNR4_001.Name = "opAtenNR4_001"
		Me.opAtenNR4_001.Size = New System.Drawing.Size(45, 16)
		Me.opAtenNR4_001.TabIndex = 95
		Me.opAtenNR4_001.TabStop = True
		Me.opAtenNR4_001.Text = "Não"
		Me.opAtenNR4_001.UseVisualStyleBackColor = False
		'
		'opAtenNR4_002
		'
		Me.opAtenNR4_002.BackColor = System.Drawing.SystemColors.Control
		Me.opAtenNR4_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.opAtenNR4_002.ForeColor = System.Drawing.SystemColors.ControlText
		Me.opAtenNR4_002.Location = New System.Drawing.Point(104, 16)
		Me.opAtenNR4_002.Name = "opAtenNR4_002"
		Me.opAtenNR4_002.Size = New System.Drawing.Size(42, 16)
		Me.opAtenNR4_002.TabIndex = 94
		Me.opAtenNR4_002.TabStop = True
		Me.opAtenNR4_002.Text = "BR"
		Me.ToolTip1.SetToolTip(Me.opAtenNR4_002, "Não preenchido.")
		Me.opAtenNR4_002.UseVisualStyleBackColor = False
		'
		'frAtenNR3
		'
		Me.frAtenNR3.BackColor = System.Drawing.SystemColors.Control
		Me.frAtenNR3.Controls.Add(Me.opAtenNR3_002)
		Me.frAtenNR3.Controls.Add(Me.opAtenNR3_001)
		Me.frAtenNR3.Controls.Add(Me.opAtenNR3_000)
		Me.frAtenNR3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.frAtenNR3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.frAtenNR3.Location = New System.Drawing.Point(540, 105)
		Me.frAtenNR3.Name = "frAtenNR3"
		Me.frAtenNR3.Size = New System.Drawing.Size(149, 38)
		Me.frAtenNR3.TabIndex = 89
		Me.frAtenNR3.TabStop = False
		'
		'opAtenNR3_002
		'
		Me.opAtenNR3_002.BackColor = System.Drawing.SystemColors.Control
		Me.opAtenNR3_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.opAtenNR3_002.ForeColor = System.Drawing.SystemColors.ControlText
		Me.opAtenNR3_002.Location = New System.Drawing.Point(104, 16)
		Me.opAtenNR3_002.Name = "opAtenNR3_002"
		Me.opAtenNR3_002.Size = New System.Drawing.Size(42, 16)
		Me.opAtenNR3_002.TabIndex = 92
		Me.opAtenNR3_002.TabStop = True
		Me.opAtenNR3_002.Text = "BR"
		Me.ToolTip1.SetToolTip(Me.opAtenNR3_002, "Não preenchido.")
		Me.opAtenNR3_002.UseVisualStyleBackColor = False
		'
		'opAtenNR3_001
		'
		Me.opAtenNR3_001.BackColor = System.Drawing.SystemColors.Control
		Me.opAtenNR3_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.opAtenNR3_001.ForeColor = System.Drawing.SystemColors.ControlText
		Me.opAtenNR3_001.Location = New System.Drawing.Point(56, 16)
		Me.opAtenNR3_001.Name = "opAtenNR3_001"
		Me.opAtenNR3_001.Size = New System.Drawing.Size(45, 16)
		Me.opAtenNR3_001.TabIndex = 91
		Me.opAtenNR3_001.TabStop = True
		Me.opAtenNR3_001.Text = "Não"
		Me.opAtenNR3_001.UseVisualStyleBackColor = False
		'
		'opAtenNR3_000
		'
		Me.opAtenNR3_000.BackColor = System.Drawing.SystemColors.Control
		Me.opAtenNR3_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.opAtenNR3_000.ForeColor = System.Drawing.SystemColors.ControlText
		Me.opAtenNR3_000.Location = New System.Drawing.Point(8, 16)
		Me.opAtenNR3_000.Name = "opAtenNR3_000"
		Me.opAtenNR3_000.Size = New System.Drawing.Size(44, 16)
		Me.opAtenNR3_000.TabIndex = 90
		Me.opAtenNR3_000.TabStop = True
		Me.opAtenNR3_000.Text = "Sim"
		Me.opAtenNR3_000.UseVisualStyleBackColor = False
		'
		'frAtenNR2
		'
		Me.frAtenNR2.BackColor = System.Drawing.SystemColors.Control
		Me.frAtenNR2.Controls.Add(Me.opAtenNR2_000)
		Me.frAtenNR2.Controls.Add(Me.opAtenNR2_001)
		Me.frAtenNR2.Controls.Add(Me.opAtenNR2_002)
		Me.frAtenNR2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.frAtenNR2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.frAtenNR2.Location = New System.Drawing.Point(540, 63)
		Me.frAtenNR2.Name = "frAtenNR2"
		Me.frAtenNR2.Size = New System.Drawing.Size(149, 40)
		Me.frAtenNR2.TabIndex = 85
		Me.frAtenNR2.TabStop = False
		'
		'opAtenNR2_000
		'
		Me.opAtenNR2_000.BackColor = System.Drawing.SystemColors.Control
		Me.opAtenNR2_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.opAtenNR2_000.ForeColor = System.Drawing.SystemColors.ControlText
		Me.opAtenNR2_000.Location = New System.Drawing.Point(8, 16)
		Me.opAtenNR2_000.Name = "opAtenNR2_000"
		Me.opAtenNR2_000.Size = New System.Drawing.Size(44, 16)
		Me.opAtenNR2_000.TabIndex = 88
		Me.opAtenNR2_000.TabStop = True
		Me.opAtenNR2_000.Text = "Sim"
		Me.opAtenNR2_000.UseVisualStyleBackColor = False
		'
		'opAtenNR2_001
		'
		Me.opAtenNR2_001.BackColor = System.Drawing.SystemColors.Control
		Me.opAtenNR2_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.opAtenNR2_001.ForeColor = System.Drawing.SystemColors.ControlText
		Me.opAtenNR2_001.Location = New System.Drawing.Point(56, 16)
		Me.opAtenNR2_001.Name = "opAtenNR2_001"
		Me.opAtenNR2_001.Size = New System.Drawing.Size(45, 16)
		Me.opAtenNR2_001.TabIndex = 87
		Me.opAtenNR2_001.TabStop = True
		Me.opAtenNR2_001.Text = "Não"
		Me.opAtenNR2_001.UseVisualStyleBackColor = False
		'
		'opAtenNR2_002
		'
		Me.opAtenNR2_002.BackColor = System.Drawing.SystemColors.Control
		Me.opAtenNR2_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.opAtenNR2_002.ForeColor = System.Drawing.SystemColors.ControlText
		Me.opAtenNR2_002.Location = New System.Drawing.Point(104, 16)
		Me.opAtenNR2_002.Name = "opAtenNR2_002"
		Me.opAtenNR2_002.Size = New System.Drawing.Size(42, 16)
		Me.opAtenNR2_002.TabIndex = 86
		Me.opAtenNR2_002.TabStop = True
		Me.opAtenNR2_002.Text = "BR"
		Me.ToolTip1.SetToolTip(Me.opAtenNR2_002, "Não preenchido.")
		Me.opAtenNR2_002.UseVisualStyleBackColor = False
		'
		'frAtenNR1
		'
		Me.frAtenNR1.BackColor = System.Drawing.SystemColors.Control
		Me.frAtenNR1.Controls.Add(Me.opAtenNR1_002)
		Me.frAtenNR1.Controls.Add(Me.opAtenNR1_001)
		Me.frAtenNR1.Controls.Add(Me.opAtenNR1_000)
		Me.frAtenNR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.frAtenNR1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.frAtenNR1.Location = New System.Drawing.Point(540, 12)
		Me.frAtenNR1.Name = "frAtenNR1"
		Me.frAtenNR1.Size = New System.Drawing.Size(149, 39)
		Me.frAtenNR1.TabIndex = 81
		Me.frAtenNR1.TabStop = False
		'
		'opAtenNR1_002
		'
		Me.opAtenNR1_002.BackColor = System.Drawing.SystemColors.Control
		Me.opAtenNR1_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.opAtenNR1_002.ForeColor = System.Drawing.SystemColors.ControlText
		Me.opAtenNR1_002.Location = New System.Drawing.Point(104, 16)
		Me.opAtenNR1_002.Name = "opAtenNR1_002"
		Me.opAtenNR1_002.Size = New System.Drawing.Size(42, 16)
		Me.opAtenNR1_002.TabIndex = 84
		Me.opAtenNR1_002.TabStop = True
		Me.opAtenNR1_002.Text = "BR"
		Me.ToolTip1.SetToolTip(Me.opAtenNR1_002, "Não preenchido.")
		Me.opAtenNR1_002.UseVisualStyleBackColor = False
		'
		'opAtenNR1_001
		'
		Me.opAtenNR1_001.BackColor = System.Drawing.SystemColors.Control
		Me.opAtenNR1_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.opAtenNR1_001.ForeColor = System.Drawing.SystemColors.ControlText
		Me.opAtenNR1_001.Location = New System.Drawing.Point(56, 16)
		Me.opAtenNR1_001.Name = "opAtenNR1_001"
		Me.opAtenNR1_001.Size = New System.Drawing.Size(45, 16)
		Me.opAtenNR1_001.TabIndex = 83
		Me.opAtenNR1_001.TabStop = True
		Me.opAtenNR1_001.Text = "Não"
		Me.opAtenNR1_001.UseVisualStyleBackColor = False
		'
		'opAtenNR1_000
		'
		Me.opAtenNR1_000.BackColor = System.Drawing.SystemColors.Control
		Me.opAtenNR1_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.opAtenNR1_000.ForeColor = System.Drawing.SystemColors.ControlText
		Me.opAtenNR1_000.Location = New System.Drawing.Point(8, 16)
		Me.opAtenNR1_000.Name = "opAtenNR1_000"
		Me.opAtenNR1_000.Size = New System.Drawing.Size(44, 16)
		Me.opAtenNR1_000.TabIndex = 82
		Me.opAtenNR1_000.TabStop = True
		Me.opAtenNR1_000.Text = "Sim"
		Me.opAtenNR1_000.UseVisualStyleBackColor = False
		'
		'Label20
		'
		Me.Label20.BackColor = System.Drawing.SystemColors.Control
		Me.Label20.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label20.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label20.Location = New System.Drawing.Point(12, 192)
		Me.Label20.Name = "Label20"
		Me.Label20.Size = New System.Drawing.Size(526, 26)
		Me.Label20.TabIndex = 80
		Me.Label20.Text = "Foi observada a higienização."
		'
		'Label19
		'
		Me.Label19.BackColor = System.Drawing.SystemColors.Control
		Me.Label19.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label19.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label19.Location = New System.Drawing.Point(12, 152)
		Me.Label19.Name = "Label19"
		Me.Label19.Size = New System.Drawing.Size(526, 26)
		Me.Label19.TabIndex = 79
		Me.Label19.Text = "Foi observada a periodicidade de troca definida pelos programas ambientais, compro" & _
	"vada mediante recibo assinado pelo usuário em época própria."
		'
		'Label18
		'
		Me.Label18.BackColor = System.Drawing.SystemColors.Control
		Me.Label18.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label18.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label18.Location = New System.Drawing.Point(12, 113)
		Me.Label18.Name = "Label18"
		Me.Label18.Size = New System.Drawing.Size(526, 26)
		Me.Label18.TabIndex = 78
		Me.Label18.Text = "Foi observado o prazo de validade, conforme Certificado de Aprovação-CA do MTE."
		'
		'Label17
		'
		Me.Label17.BackColor = System.Drawing.SystemColors.Control
		Me.Label17.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label17.Location = New System.Drawing.Point(12, 71)
		Me.Label17.Name = "Label17"
		Me.Label17.Size = New System.Drawing.Size(523, 26)
		Me.Label17.TabIndex = 77
		Me.Label17.Text = "Foram observadas as condições de funcionamento e do uso ininterrupto do EPI ao lo" & _
	"ngo do tempo, conforme especificação técnica do fabricante, ajustada às condiçõ" & _
	"es de campo."
		'
		'Label16
		'
		Me.Label16.BackColor = System.Drawing.SystemColors.Control
		Me.Label16.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label16.Location = New System.Drawing.Point(12, 19)
		Me.Label16.Name = "Label16"
		Me.Label16.Size = New System.Drawing.Size(524, 43)
		Me.Label16.TabIndex = 76
		Me.Label16.Text = resources.GetString("Label16.Text")
		'
		'LWMatr
		'
		Me.LWMatr.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.LWMatr.Indent = 38
		Me.LWMatr.LabelEdit = VBLibrary.MSComctlLib.LabelEditConstants.tvwAutomatic
		Me.LWMatr.Location = New System.Drawing.Point(9, 208)
		Me.LWMatr.Name = "LWMatr"
		Me.LWMatr.ShowRootLines = False
		Me.LWMatr.Size = New System.Drawing.Size(300, 273)
		Me.LWMatr.TabIndex = 73
		'
		'PL1
		'
		Me.PL1.BackColor = System.Drawing.SystemColors.Control
		Me.PL1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.PL1.InvisibleAtRuntime = True
		Me.PL1.KeyPreview = True
		Me.PL1.Location = New System.Drawing.Point(472, 492)
		Me.PL1.Name = "PL1"
		Me.PL1.Size = New System.Drawing.Size(22, 22)
		Me.PL1.TabIndex = 103
		'
		'CRTBAR1
		'
		Me.CRTBAR1.Align = VBLibrary.VBRUN.AlignConstants.vbAlignTop
		Me.CRTBAR1.BackColor = System.Drawing.SystemColors.Control
		Me.CRTBAR1.Dock = System.Windows.Forms.DockStyle.Top
		Me.CRTBAR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CRTBAR1.Location = New System.Drawing.Point(0, 49)
		Me.CRTBAR1.Name = "CRTBAR1"
		Me.CRTBAR1.Size = New System.Drawing.Size(1427, 39)
		Me.CRTBAR1.TabIndex = 105
		'
		'Label10
		'
		Me.Label10.AutoSize = True
		Me.Label10.BackColor = System.Drawing.SystemColors.Control
		Me.Label10.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label10.Location = New System.Drawing.Point(324, 171)
		Me.Label10.Name = "Label10"
		Me.Label10.Size = New System.Drawing.Size(100, 13)
		Me.Label10.TabIndex = 33
		Me.Label10.Text = "Lotação Específica"
		'
		'lblNomeLotacao
		'
		Me.lblNomeLotacao.AutoSize = True
		Me.lblNomeLotacao.BackColor = System.Drawing.SystemColors.Control
		Me.lblNomeLotacao.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.lblNomeLotacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblNomeLotacao.ForeColor = System.Drawing.Color.Blue
		Me.lblNomeLotacao.Location = New System.Drawing.Point(328, 153)
		Me.lblNomeLotacao.Name = "lblNomeLotacao"
		Me.lblNomeLotacao.Size = New System.Drawing.Size(84, 13)
		Me.lblNomeLotacao.TabIndex = 32
		Me.lblNomeLotacao.Text = "lblNomeLotacao"
		'
		'f76PPPEdicao
		'
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
		Me.AutoSize = True
		Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
		Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.vbFixedSingle
		Me.ClientSize = New System.Drawing.Size(1427, 556)
		Me.Controls.Add(Me.frAtendNR)
		Me.Controls.Add(Me.CRTBAR1)
		Me.Controls.Add(Me.Picture1)
		Me.Controls.Add(Me.cmdAtendNR)
		Me.Controls.Add(Me.cmdResp)
		Me.Controls.Add(Me.cmdSalva)
		Me.Controls.Add(Me.cmdExmMed)
		Me.Controls.Add(Me.cmdExpAgNoc)
		Me.Controls.Add(Me.cmdHistFunc)
		Me.Controls.Add(Me.cmdCargosOcup)
		Me.Controls.Add(Me.cmdBuscaPPP)
		Me.Controls.Add(Me.cmdPLst_000)
		Me.Controls.Add(Me.txCodLotacao)
		Me.Controls.Add(Me.Frame3)
		Me.Controls.Add(Me.cmdCAT)
		Me.Controls.Add(Me.SSTab1)
		Me.Controls.Add(Me.PL1)
		Me.Controls.Add(Me.Label10)
		Me.Controls.Add(Me.lblNomeLotacao)
		Me.Controls.Add(Me.frGeraPPP)
		Me.Controls.Add(Me.LWMatr)
		Me.HelpContextID = 70502000
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Location = New System.Drawing.Point(0, -3)
		Me.MaxButton = False
		Me.MDIChild = True
		Me.MinButton = False
		Me.MinimizeBox = False
		Me.Name = "f76PPPEdicao"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
		Me.Text = "Perfil Profissiográfico Previdenciário - P.P.P."
		CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.Picture1.ResumeLayout(False)
		Me.Picture1.PerformLayout()
		Me.frGeraPPP.ResumeLayout(False)
		Me.frGeraPPP.PerformLayout()
		Me.Frame6.ResumeLayout(False)
		Me.frSelecResc.ResumeLayout(False)
		Me.frSelecResc.PerformLayout()
		Me.frDatasResc.ResumeLayout(False)
		Me.frDatasResc.PerformLayout()
		Me.Frame3.ResumeLayout(False)
		Me.Frame3.PerformLayout()
		CType(Me.SSTab1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.SSTab1.ResumeLayout(False)
		Me.SSTab1_TabPage0.ResumeLayout(False)
		Me.SSTab1_TabPage0.PerformLayout()
		Me.SSTab1_TabPage1.ResumeLayout(False)
		Me.SSTab1_TabPage1.PerformLayout()
		Me.Frame1.ResumeLayout(False)
		Me.SSTab1_TabPage2.ResumeLayout(False)
		Me.SSTab1_TabPage2.PerformLayout()
		Me.SSTab1_TabPage3.ResumeLayout(False)
		Me.Frame2.ResumeLayout(False)
		Me.frAtendNR.ResumeLayout(False)
		Me.frAtenNR5.ResumeLayout(False)
		Me.frAtenNR4.ResumeLayout(False)
		Me.frAtenNR3.ResumeLayout(False)
		Me.frAtenNR2.ResumeLayout(False)
		Me.frAtenNR1.ResumeLayout(False)
		CType(Me.PL1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
#End Region 
End Class
