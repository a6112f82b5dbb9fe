Partial Friend Class MDISaude
	Inherits VBLibrary.VB6MdiForm
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MDISaude))
		Me.Timer1 = New VBLibrary.VB6Timer(components)
		Me.stBar = New VBLibrary.VB6StatusBar()
		Me.stBar_Control = New System.Windows.Forms.StatusStrip()
		Me.stBar_Panel1 = New System.Windows.Forms.ToolStripStatusLabel()
		Me.stBar_Panel2 = New System.Windows.Forms.ToolStripStatusLabel()
		Me.stBar_Panel3 = New System.Windows.Forms.ToolStripStatusLabel()
		Me.stBar_Panel4 = New System.Windows.Forms.ToolStripStatusLabel()
		Me.Toolbar = New VBLibrary.VB6Toolbar()
		Me.Toolbar_Control = New System.Windows.Forms.ToolStrip()
		Me.Toolbar_Button1 = New System.Windows.Forms.ToolStripButton()
		Me.Toolbar_Button2 = New System.Windows.Forms.ToolStripButton()
		Me.Toolbar_Button3 = New System.Windows.Forms.ToolStripSeparator()
		Me.Toolbar_Button4 = New System.Windows.Forms.ToolStripButton()
		Me.Toolbar_Button5 = New System.Windows.Forms.ToolStripButton()
		Me.Toolbar_Button6 = New System.Windows.Forms.ToolStripButton()
		Me.Toolbar_Button7 = New System.Windows.Forms.ToolStripSeparator()
		Me.Toolbar_Button8 = New System.Windows.Forms.ToolStripButton()
		Me.Toolbar_Button9 = New System.Windows.Forms.ToolStripButton()
		Me.Toolbar_Button10 = New System.Windows.Forms.ToolStripButton()
		Me.Toolbar_Button11 = New System.Windows.Forms.ToolStripButton()
		Me.Toolbar_Button12 = New System.Windows.Forms.ToolStripButton()
		Me.Toolbar_Button13 = New System.Windows.Forms.ToolStripButton()
		Me.Toolbar_Button14 = New System.Windows.Forms.ToolStripButton()
		Me.Toolbar_Button15 = New System.Windows.Forms.ToolStripSeparator()
		Me.Toolbar_Button16 = New System.Windows.Forms.ToolStripButton()
		Me.Toolbar_Button17 = New System.Windows.Forms.ToolStripButton()
		Me.Toolbar_Button18 = New System.Windows.Forms.ToolStripButton()
		Me.Toolbar_Button99 = New System.Windows.Forms.ToolStripButton()
		Me.picSelEmp = New VBLibrary.VB6PictureBox()
		Me.cbEmpresa = New VBLibrary.VB6ComboBox()
		Me.cmdFecha = New VBLibrary.VB6CommandButton()
		Me.Label1 = New VBLibrary.VB6Label()
		Me.ImageList1 = New VBLibrary.VB6ImageList()
		Me.ImageList1_Control = New System.Windows.Forms.ImageList(Me.components)
		Me.MenuStrip1 = New VBLibrary.VB6MainMenu()
		Me.mnuArquivo = New VBLibrary.VB6Menu()
		Me.mnuArqOpc_000 = New VBLibrary.VB6Menu()
		Me.mnuArqOpc_001 = New System.Windows.Forms.ToolStripSeparator()
		Me.mnuArqOpc_002 = New VBLibrary.VB6Menu()
		Me.mnuArqOpc_003 = New VBLibrary.VB6Menu()
		Me.mnuArqOpc_004 = New VBLibrary.VB6Menu()
		Me.mnuArqOpc_005 = New System.Windows.Forms.ToolStripSeparator()
		Me.mnuArqOpc_006 = New VBLibrary.VB6Menu()
		Me.mnuCadastros = New VBLibrary.VB6Menu()
		Me.mnuCadOpc_000 = New VBLibrary.VB6Menu()
		Me.mnuCadOpc_001 = New VBLibrary.VB6Menu()
		Me.mnuCadOpc_002 = New VBLibrary.VB6Menu()
		Me.mnuCadOpc_003 = New VBLibrary.VB6Menu()
		Me.mnuCadOpc_004 = New VBLibrary.VB6Menu()
		Me.mnuCadOpc_005 = New VBLibrary.VB6Menu()
		Me.mnuCadOpc_006 = New VBLibrary.VB6Menu()
		Me.mnuCadOpc_007 = New VBLibrary.VB6Menu()
		Me.mnuCadOpc_008 = New System.Windows.Forms.ToolStripSeparator()
		Me.mnuCadOpc_009 = New VBLibrary.VB6Menu()
		Me.mnuCadOpcFA_000 = New VBLibrary.VB6Menu()
		Me.mnuCadOpcFA_001 = New VBLibrary.VB6Menu()
		Me.mnuCadOpcFA_002 = New VBLibrary.VB6Menu()
		Me.mnuCadOpc_010 = New System.Windows.Forms.ToolStripSeparator()
		Me.mnuCadOpc_011 = New VBLibrary.VB6Menu()
		Me.mnuCadOpc_012 = New VBLibrary.VB6Menu()
		Me.mnuCadOpc_013 = New System.Windows.Forms.ToolStripSeparator()
		Me.mnuCadOpc_014 = New VBLibrary.VB6Menu()
		Me.mnuCadGSEOpc_000 = New VBLibrary.VB6Menu()
		Me.mnuCadGSEOpc_001 = New VBLibrary.VB6Menu()
		Me.mnuCadOpc_015 = New System.Windows.Forms.ToolStripSeparator()
		Me.mnuCadOpc_016 = New VBLibrary.VB6Menu()
		Me.mnuCadOpc_017 = New VBLibrary.VB6Menu()
		Me.mnuCadOpcCipa_000 = New VBLibrary.VB6Menu()
		Me.mnuCadOpcCipa_001 = New System.Windows.Forms.ToolStripSeparator()
		Me.mnuCadOpcCipa_002 = New VBLibrary.VB6Menu()
		Me.mnuCadOpcCipa_003 = New System.Windows.Forms.ToolStripSeparator()
		Me.mnuCadOpcCipa_004 = New VBLibrary.VB6Menu()
		Me.mnuCadOpcCipa_005 = New System.Windows.Forms.ToolStripSeparator()
		Me.mnuCadOpcCipa_006 = New VBLibrary.VB6Menu()
		Me.mnuCadOpcCipa_007 = New VBLibrary.VB6Menu()
		Me.mnuCadOpc_018 = New System.Windows.Forms.ToolStripSeparator()
		Me.mnuCadOpc_019 = New VBLibrary.VB6Menu()
		Me.mnuCadOpc_020 = New System.Windows.Forms.ToolStripSeparator()
		Me.mnuCadOpc_021 = New VBLibrary.VB6Menu()
		Me.mnuCadOpcAtvPeInAp_000 = New VBLibrary.VB6Menu()
		Me.mnuCadOpcAtvPeInAp_001 = New VBLibrary.VB6Menu()
		Me.mnuCadOpc_022 = New System.Windows.Forms.ToolStripSeparator()
		Me.mnuCadOpc_023 = New VBLibrary.VB6Menu()
		Me.mnuCadOpc_024 = New System.Windows.Forms.ToolStripSeparator()
		Me.mnuCadOpc_025 = New VBLibrary.VB6Menu()
		Me.mnuCadOpc_026 = New VBLibrary.VB6Menu()
		Me.mnuCadOpc_027 = New VBLibrary.VB6Menu()
		Me.mnuRevisoes = New VBLibrary.VB6Menu()
		Me.mnuExmOpc_000 = New VBLibrary.VB6Menu()
		Me.mnuExmOpc_001 = New System.Windows.Forms.ToolStripSeparator()
		Me.mnuExmOpc_002 = New VBLibrary.VB6Menu()
		Me.mnuExmOpc_003 = New VBLibrary.VB6Menu()
		Me.mnuExmOpc_004 = New VBLibrary.VB6Menu()
		Me.mnuExmOpcConv_000 = New VBLibrary.VB6Menu()
		Me.mnuExmOpcConv_001 = New VBLibrary.VB6Menu()
		Me.mnuExmOpcConv_002 = New VBLibrary.VB6Menu()
		Me.mnuExmOpcConv_003 = New VBLibrary.VB6Menu()
		Me.mnuExmOpc_005 = New VBLibrary.VB6Menu()
		Me.mnuExmOpc_006 = New VBLibrary.VB6Menu()
		Me.mnuExmOpc_007 = New System.Windows.Forms.ToolStripSeparator()
		Me.mnuExmOpc_008 = New VBLibrary.VB6Menu()
		Me.mnuExmOpc_009 = New VBLibrary.VB6Menu()
		Me.mnuExmOpc_010 = New VBLibrary.VB6Menu()
		Me.mnuExmOpc_011 = New System.Windows.Forms.ToolStripSeparator()
		Me.mnuExmOpc_012 = New VBLibrary.VB6Menu()
		Me.mnuPCMSO = New VBLibrary.VB6Menu()
		Me.mnuPCMOpc_000 = New VBLibrary.VB6Menu()
		Me.mnuPCMOpc_001 = New VBLibrary.VB6Menu()
		Me.mnuPCMOpc_002 = New VBLibrary.VB6Menu()
		Me.mnuPCMOpc_003 = New VBLibrary.VB6Menu()
		Me.mnuPCMOpc_004 = New VBLibrary.VB6Menu()
		Me.mnuPPRA = New VBLibrary.VB6Menu()
		Me.mnuPPROpc_000 = New VBLibrary.VB6Menu()
		Me.mnuEquip = New VBLibrary.VB6Menu()
		Me.mnuEquipOpc_000 = New VBLibrary.VB6Menu()
		Me.mnuEquipOpc_001 = New VBLibrary.VB6Menu()
		Me.mnuEquipOpc_002 = New VBLibrary.VB6Menu()
		Me.mnuEquipOpc_003 = New System.Windows.Forms.ToolStripSeparator()
		Me.mnuEquipOpc_004 = New VBLibrary.VB6Menu()
		Me.mnuPrimSocOpc_000 = New VBLibrary.VB6Menu()
		Me.mnuPrimSocOpc_001 = New VBLibrary.VB6Menu()
		Me.mnuPPP = New VBLibrary.VB6Menu()
		Me.mnuPPPOpc_000 = New VBLibrary.VB6Menu()
		Me.mnuPPPOpc_001 = New VBLibrary.VB6Menu()
		Me.mnuOpcoes = New VBLibrary.VB6Menu()
		Me.mnuRelat = New VBLibrary.VB6Menu()
		Me.mnuRelOpc_000 = New VBLibrary.VB6Menu()
		Me.mnuRelOpc_001 = New VBLibrary.VB6Menu()
		Me.mnuRelOpc_002 = New VBLibrary.VB6Menu()
		Me.mnuRelOpc_003 = New System.Windows.Forms.ToolStripSeparator()
		Me.mnuRelOpc_004 = New VBLibrary.VB6Menu()
		Me.mnuRelOpc_005 = New System.Windows.Forms.ToolStripSeparator()
		Me.mnuRelOpc_006 = New VBLibrary.VB6Menu()
		Me.mnuRelOpc_007 = New System.Windows.Forms.ToolStripSeparator()
		Me.mnuRelOpc_008 = New VBLibrary.VB6Menu()
		Me.mnuRelOpc_009 = New System.Windows.Forms.ToolStripSeparator()
		Me.mnuRelOpc_010 = New VBLibrary.VB6Menu()
		Me.mnuCustom = New VBLibrary.VB6Menu()
		Me.mnuCustomOpc_000 = New VBLibrary.VB6Menu()
		Me.mnuAjuda = New VBLibrary.VB6Menu()
		Me.mnuAjuOpc_000 = New VBLibrary.VB6Menu()
		Me.mnuAjuOpc_001 = New System.Windows.Forms.ToolStripSeparator()
		Me.mnuAjuOpc_002 = New VBLibrary.VB6Menu()
		Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
		CType(Me.stBar, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.stBar_Control.SuspendLayout()
		CType(Me.Toolbar, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.Toolbar_Control.SuspendLayout()
		CType(Me.picSelEmp, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.picSelEmp.SuspendLayout()
		CType(Me.ImageList1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.MenuStrip1.SuspendLayout()
		Me.SuspendLayout()
		'
		'Timer1
		'
		Me.Timer1.Interval = 1000
		Me.Timer1.Name6 = "Timer1"
		Me.Timer1.ParentForm = CType(Me, VBLibrary.IVB6ComponentContainer)
		'
		'stBar
		'
		Me.stBar.Location = New System.Drawing.Point(0, 333)
		Me.stBar.Name = "stBar"
		Me.stBar.Size = New System.Drawing.Size(2, 2)
		Me.stBar.StatusStrip = Me.stBar_Control
		'
		'stBar_Control
		'
		Me.stBar_Control.BackColor = System.Drawing.SystemColors.Control
		Me.stBar_Control.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.stBar_Control.ImageScalingSize = New System.Drawing.Size(24, 24)
		Me.stBar_Control.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.stBar_Panel1, Me.stBar_Panel2, Me.stBar_Panel3, Me.stBar_Panel4})
		Me.stBar_Control.Location = New System.Drawing.Point(0, 333)
		Me.stBar_Control.Name = "stBar_Control"
		Me.stBar_Control.ShowItemToolTips = True
		Me.stBar_Control.Size = New System.Drawing.Size(777, 22)
		Me.stBar_Control.TabIndex = 5
		'
		'stBar_Panel1
		'
		Me.stBar_Panel1.AutoSize = False
		Me.stBar_Panel1.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
		Me.stBar_Panel1.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
		Me.stBar_Panel1.DoubleClickEnabled = True
		Me.stBar_Panel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.stBar_Panel1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.stBar_Panel1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.stBar_Panel1.Name = "stBar_Panel1"
		Me.stBar_Panel1.Size = New System.Drawing.Size(98, 17)
		Me.stBar_Panel1.Tag = "MinWidth" & Global.Microsoft.VisualBasic.ChrW(13) & "2000" & Global.Microsoft.VisualBasic.ChrW(10)
		Me.stBar_Panel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.stBar_Panel1.ToolTipText = "DSN (BD) em uso"
		'
		'stBar_Panel2
		'
		Me.stBar_Panel2.AutoSize = False
		Me.stBar_Panel2.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
		Me.stBar_Panel2.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
		Me.stBar_Panel2.DoubleClickEnabled = True
		Me.stBar_Panel2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.stBar_Panel2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.stBar_Panel2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.stBar_Panel2.Name = "stBar_Panel2"
		Me.stBar_Panel2.Size = New System.Drawing.Size(98, 17)
		Me.stBar_Panel2.Tag = "AutoSize" & Global.Microsoft.VisualBasic.ChrW(13) & "1" & Global.Microsoft.VisualBasic.ChrW(10)
		Me.stBar_Panel2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.stBar_Panel2.ToolTipText = "Empresa correntemente selecionada"
		'
		'stBar_Panel3
		'
		Me.stBar_Panel3.AutoSize = False
		Me.stBar_Panel3.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
		Me.stBar_Panel3.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
		Me.stBar_Panel3.DoubleClickEnabled = True
		Me.stBar_Panel3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.stBar_Panel3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.stBar_Panel3.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.stBar_Panel3.Name = "stBar_Panel3"
		Me.stBar_Panel3.Size = New System.Drawing.Size(98, 17)
		Me.stBar_Panel3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.stBar_Panel3.ToolTipText = "Status do Módulo"
		'
		'stBar_Panel4
		'
		Me.stBar_Panel4.AutoSize = False
		Me.stBar_Panel4.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
		Me.stBar_Panel4.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
		Me.stBar_Panel4.DoubleClickEnabled = True
		Me.stBar_Panel4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.stBar_Panel4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.stBar_Panel4.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.stBar_Panel4.Name = "stBar_Panel4"
		Me.stBar_Panel4.Size = New System.Drawing.Size(98, 17)
		Me.stBar_Panel4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.stBar_Panel4.ToolTipText = "Versão do Módulo"
		'
		'Toolbar
		'
		Me.Toolbar.ButtonHeight = 329.7451!
		Me.Toolbar.ButtonWidth = 345.0425!
		Me.Toolbar.Location = New System.Drawing.Point(0, 24)
		Me.Toolbar.Name = "Toolbar"
		Me.Toolbar.Size = New System.Drawing.Size(2, 2)
		Me.Toolbar.ToolStrip = Me.Toolbar_Control
		'
		'Toolbar_Control
		'
		Me.Toolbar_Control.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Toolbar_Control.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Toolbar_Button1, Me.Toolbar_Button2, Me.Toolbar_Button3, Me.Toolbar_Button4, Me.Toolbar_Button5, Me.Toolbar_Button6, Me.Toolbar_Button7, Me.Toolbar_Button8, Me.Toolbar_Button9, Me.Toolbar_Button10, Me.Toolbar_Button11, Me.Toolbar_Button12, Me.Toolbar_Button13, Me.Toolbar_Button14, Me.Toolbar_Button15, Me.Toolbar_Button16, Me.Toolbar_Button17, Me.Toolbar_Button18, Me.Toolbar_Button99})
		Me.Toolbar_Control.Location = New System.Drawing.Point(0, 24)
		Me.Toolbar_Control.Name = "Toolbar_Control"
		Me.Toolbar_Control.Size = New System.Drawing.Size(777, 25)
		Me.Toolbar_Control.TabIndex = 4
		'
		'Toolbar_Button1
		'
		Me.Toolbar_Button1.AutoSize = False
		Me.Toolbar_Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Toolbar_Button1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Toolbar_Button1.Image = CType(resources.GetObject("Toolbar_Button1.Image"), System.Drawing.Image)
		Me.Toolbar_Button1.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
		Me.Toolbar_Button1.ImageTransparentColor = System.Drawing.Color.Silver
		Me.Toolbar_Button1.Name = "Toolbar_Button1"
		Me.Toolbar_Button1.Size = New System.Drawing.Size(23, 22)
		Me.Toolbar_Button1.Tag = "Key" & Global.Microsoft.VisualBasic.ChrW(13) & "SAI" & Global.Microsoft.VisualBasic.ChrW(10)
		Me.Toolbar_Button1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.Toolbar_Button1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
		Me.Toolbar_Button1.ToolTipText = "Encerra o Programa"
		'
		'Toolbar_Button2
		'
		Me.Toolbar_Button2.AutoSize = False
		Me.Toolbar_Button2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Toolbar_Button2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Toolbar_Button2.Image = CType(resources.GetObject("Toolbar_Button2.Image"), System.Drawing.Image)
		Me.Toolbar_Button2.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
		Me.Toolbar_Button2.ImageTransparentColor = System.Drawing.Color.Silver
		Me.Toolbar_Button2.Name = "Toolbar_Button2"
		Me.Toolbar_Button2.Size = New System.Drawing.Size(23, 22)
		Me.Toolbar_Button2.Tag = "Key" & Global.Microsoft.VisualBasic.ChrW(13) & "EMPRESA" & Global.Microsoft.VisualBasic.ChrW(10)
		Me.Toolbar_Button2.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.Toolbar_Button2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
		Me.Toolbar_Button2.ToolTipText = "Seleciona Empresa"
		'
		'Toolbar_Button3
		'
		Me.Toolbar_Button3.AutoSize = False
		Me.Toolbar_Button3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Toolbar_Button3.Name = "Toolbar_Button3"
		Me.Toolbar_Button3.Size = New System.Drawing.Size(7, 22)
		Me.Toolbar_Button3.Tag = "Style" & Global.Microsoft.VisualBasic.ChrW(13) & "3" & Global.Microsoft.VisualBasic.ChrW(10)
		'
		'Toolbar_Button4
		'
		Me.Toolbar_Button4.AutoSize = False
		Me.Toolbar_Button4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Toolbar_Button4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Toolbar_Button4.Image = CType(resources.GetObject("Toolbar_Button4.Image"), System.Drawing.Image)
		Me.Toolbar_Button4.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
		Me.Toolbar_Button4.ImageTransparentColor = System.Drawing.Color.Silver
		Me.Toolbar_Button4.Name = "Toolbar_Button4"
		Me.Toolbar_Button4.Size = New System.Drawing.Size(23, 22)
		Me.Toolbar_Button4.Tag = "Key" & Global.Microsoft.VisualBasic.ChrW(13) & "CALENDAR" & Global.Microsoft.VisualBasic.ChrW(10)
		Me.Toolbar_Button4.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.Toolbar_Button4.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
		Me.Toolbar_Button4.ToolTipText = "Abre o Calendário"
		'
		'Toolbar_Button5
		'
		Me.Toolbar_Button5.AutoSize = False
		Me.Toolbar_Button5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Toolbar_Button5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Toolbar_Button5.Image = CType(resources.GetObject("Toolbar_Button5.Image"), System.Drawing.Image)
		Me.Toolbar_Button5.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
		Me.Toolbar_Button5.ImageTransparentColor = System.Drawing.Color.Silver
		Me.Toolbar_Button5.Name = "Toolbar_Button5"
		Me.Toolbar_Button5.Size = New System.Drawing.Size(23, 22)
		Me.Toolbar_Button5.Tag = "Key" & Global.Microsoft.VisualBasic.ChrW(13) & "CALC" & Global.Microsoft.VisualBasic.ChrW(10)
		Me.Toolbar_Button5.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.Toolbar_Button5.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
		Me.Toolbar_Button5.ToolTipText = "Abre a Calculadora do Windows"
		'
		'Toolbar_Button6
		'
		Me.Toolbar_Button6.AutoSize = False
		Me.Toolbar_Button6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Toolbar_Button6.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Toolbar_Button6.Image = CType(resources.GetObject("Toolbar_Button6.Image"), System.Drawing.Image)
		Me.Toolbar_Button6.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
		Me.Toolbar_Button6.ImageTransparentColor = System.Drawing.Color.Silver
		Me.Toolbar_Button6.Name = "Toolbar_Button6"
		Me.Toolbar_Button6.Size = New System.Drawing.Size(23, 22)
		Me.Toolbar_Button6.Tag = "Key" & Global.Microsoft.VisualBasic.ChrW(13) & "AJUDA" & Global.Microsoft.VisualBasic.ChrW(10)
		Me.Toolbar_Button6.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.Toolbar_Button6.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
		Me.Toolbar_Button6.ToolTipText = "Abre a Ajuda on-line"
		'
		'Toolbar_Button7
		'
		Me.Toolbar_Button7.AutoSize = False
		Me.Toolbar_Button7.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Toolbar_Button7.Name = "Toolbar_Button7"
		Me.Toolbar_Button7.Size = New System.Drawing.Size(7, 22)
		Me.Toolbar_Button7.Tag = "Style" & Global.Microsoft.VisualBasic.ChrW(13) & "3" & Global.Microsoft.VisualBasic.ChrW(10)
		'
		'Toolbar_Button8
		'
		Me.Toolbar_Button8.AutoSize = False
		Me.Toolbar_Button8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Toolbar_Button8.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Toolbar_Button8.Image = CType(resources.GetObject("Toolbar_Button8.Image"), System.Drawing.Image)
		Me.Toolbar_Button8.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
		Me.Toolbar_Button8.ImageTransparentColor = System.Drawing.Color.Silver
		Me.Toolbar_Button8.Name = "Toolbar_Button8"
		Me.Toolbar_Button8.Size = New System.Drawing.Size(23, 22)
		Me.Toolbar_Button8.Tag = "Key" & Global.Microsoft.VisualBasic.ChrW(13) & "EXAM_MED" & Global.Microsoft.VisualBasic.ChrW(10)
		Me.Toolbar_Button8.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.Toolbar_Button8.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
		Me.Toolbar_Button8.ToolTipText = "Cadastro de Exames Médicos"
		'
		'Toolbar_Button9
		'
		Me.Toolbar_Button9.AutoSize = False
		Me.Toolbar_Button9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Toolbar_Button9.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Toolbar_Button9.Image = CType(resources.GetObject("Toolbar_Button9.Image"), System.Drawing.Image)
		Me.Toolbar_Button9.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
		Me.Toolbar_Button9.ImageTransparentColor = System.Drawing.Color.Silver
		Me.Toolbar_Button9.Name = "Toolbar_Button9"
		Me.Toolbar_Button9.Size = New System.Drawing.Size(23, 22)
		Me.Toolbar_Button9.Tag = "Key" & Global.Microsoft.VisualBasic.ChrW(13) & "RISCOS" & Global.Microsoft.VisualBasic.ChrW(10)
		Me.Toolbar_Button9.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.Toolbar_Button9.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
		Me.Toolbar_Button9.ToolTipText = "Cadastro de Riscos"
		'
		'Toolbar_Button10
		'
		Me.Toolbar_Button10.AutoSize = False
		Me.Toolbar_Button10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Toolbar_Button10.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Toolbar_Button10.Image = CType(resources.GetObject("Toolbar_Button10.Image"), System.Drawing.Image)
		Me.Toolbar_Button10.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
		Me.Toolbar_Button10.ImageTransparentColor = System.Drawing.Color.Silver
		Me.Toolbar_Button10.Name = "Toolbar_Button10"
		Me.Toolbar_Button10.Size = New System.Drawing.Size(23, 22)
		Me.Toolbar_Button10.Tag = "Key" & Global.Microsoft.VisualBasic.ChrW(13) & "UNIDADES" & Global.Microsoft.VisualBasic.ChrW(10)
		Me.Toolbar_Button10.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.Toolbar_Button10.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
		Me.Toolbar_Button10.ToolTipText = "Cadastros de Unidades Organizacionais"
		'
		'Toolbar_Button11
		'
		Me.Toolbar_Button11.AutoSize = False
		Me.Toolbar_Button11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Toolbar_Button11.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Toolbar_Button11.Image = CType(resources.GetObject("Toolbar_Button11.Image"), System.Drawing.Image)
		Me.Toolbar_Button11.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
		Me.Toolbar_Button11.ImageTransparentColor = System.Drawing.Color.Silver
		Me.Toolbar_Button11.Name = "Toolbar_Button11"
		Me.Toolbar_Button11.Size = New System.Drawing.Size(23, 22)
		Me.Toolbar_Button11.Tag = "Key" & Global.Microsoft.VisualBasic.ChrW(13) & "FUNCOES" & Global.Microsoft.VisualBasic.ChrW(10)
		Me.Toolbar_Button11.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.Toolbar_Button11.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
		Me.Toolbar_Button11.ToolTipText = "Cadastro de Funções"
		'
		'Toolbar_Button12
		'
		Me.Toolbar_Button12.AutoSize = False
		Me.Toolbar_Button12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Toolbar_Button12.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Toolbar_Button12.Image = CType(resources.GetObject("Toolbar_Button12.Image"), System.Drawing.Image)
		Me.Toolbar_Button12.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
		Me.Toolbar_Button12.ImageTransparentColor = System.Drawing.Color.Silver
		Me.Toolbar_Button12.Name = "Toolbar_Button12"
		Me.Toolbar_Button12.Size = New System.Drawing.Size(23, 22)
		Me.Toolbar_Button12.Tag = "Key" & Global.Microsoft.VisualBasic.ChrW(13) & "DOENCAS" & Global.Microsoft.VisualBasic.ChrW(10)
		Me.Toolbar_Button12.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.Toolbar_Button12.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
		Me.Toolbar_Button12.ToolTipText = "Cadastro de Doenças"
		'
		'Toolbar_Button13
		'
		Me.Toolbar_Button13.AutoSize = False
		Me.Toolbar_Button13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Toolbar_Button13.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Toolbar_Button13.Image = CType(resources.GetObject("Toolbar_Button13.Image"), System.Drawing.Image)
		Me.Toolbar_Button13.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
		Me.Toolbar_Button13.ImageTransparentColor = System.Drawing.Color.Silver
		Me.Toolbar_Button13.Name = "Toolbar_Button13"
		Me.Toolbar_Button13.Size = New System.Drawing.Size(23, 22)
		Me.Toolbar_Button13.Tag = "Key" & Global.Microsoft.VisualBasic.ChrW(13) & "MEDICOS" & Global.Microsoft.VisualBasic.ChrW(10)
		Me.Toolbar_Button13.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.Toolbar_Button13.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
		Me.Toolbar_Button13.ToolTipText = "Cadastro de Médicos"
		'
		'Toolbar_Button14
		'
		Me.Toolbar_Button14.AutoSize = False
		Me.Toolbar_Button14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Toolbar_Button14.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Toolbar_Button14.Image = CType(resources.GetObject("Toolbar_Button14.Image"), System.Drawing.Image)
		Me.Toolbar_Button14.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
		Me.Toolbar_Button14.ImageTransparentColor = System.Drawing.Color.Silver
		Me.Toolbar_Button14.Name = "Toolbar_Button14"
		Me.Toolbar_Button14.Size = New System.Drawing.Size(23, 22)
		Me.Toolbar_Button14.Tag = "Key" & Global.Microsoft.VisualBasic.ChrW(13) & "EQUIPAM" & Global.Microsoft.VisualBasic.ChrW(10)
		Me.Toolbar_Button14.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.Toolbar_Button14.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
		Me.Toolbar_Button14.ToolTipText = "Cadastro de Equipamentos"
		'
		'Toolbar_Button15
		'
		Me.Toolbar_Button15.AutoSize = False
		Me.Toolbar_Button15.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Toolbar_Button15.Name = "Toolbar_Button15"
		Me.Toolbar_Button15.Size = New System.Drawing.Size(7, 22)
		Me.Toolbar_Button15.Tag = "Style" & Global.Microsoft.VisualBasic.ChrW(13) & "3" & Global.Microsoft.VisualBasic.ChrW(10)
		'
		'Toolbar_Button16
		'
		Me.Toolbar_Button16.AutoSize = False
		Me.Toolbar_Button16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Toolbar_Button16.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Toolbar_Button16.Image = CType(resources.GetObject("Toolbar_Button16.Image"), System.Drawing.Image)
		Me.Toolbar_Button16.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
		Me.Toolbar_Button16.ImageTransparentColor = System.Drawing.Color.Silver
		Me.Toolbar_Button16.Name = "Toolbar_Button16"
		Me.Toolbar_Button16.Size = New System.Drawing.Size(23, 22)
		Me.Toolbar_Button16.Tag = "Key" & Global.Microsoft.VisualBasic.ChrW(13) & "EXAM_INDIV" & Global.Microsoft.VisualBasic.ChrW(10)
		Me.Toolbar_Button16.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.Toolbar_Button16.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
		Me.Toolbar_Button16.ToolTipText = "Exames Médicos p/ Colaborador"
		'
		'Toolbar_Button17
		'
		Me.Toolbar_Button17.AutoSize = False
		Me.Toolbar_Button17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Toolbar_Button17.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Toolbar_Button17.Image = CType(resources.GetObject("Toolbar_Button17.Image"), System.Drawing.Image)
		Me.Toolbar_Button17.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
		Me.Toolbar_Button17.ImageTransparentColor = System.Drawing.Color.Silver
		Me.Toolbar_Button17.Name = "Toolbar_Button17"
		Me.Toolbar_Button17.Size = New System.Drawing.Size(23, 22)
		Me.Toolbar_Button17.Tag = "Key" & Global.Microsoft.VisualBasic.ChrW(13) & "ASO" & Global.Microsoft.VisualBasic.ChrW(10)
		Me.Toolbar_Button17.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.Toolbar_Button17.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
		Me.Toolbar_Button17.ToolTipText = "Atestado de Saúde Ocupacional"
		'
		'Toolbar_Button18
		'
		Me.Toolbar_Button18.AutoSize = False
		Me.Toolbar_Button18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Toolbar_Button18.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Toolbar_Button18.Image = CType(resources.GetObject("Toolbar_Button18.Image"), System.Drawing.Image)
		Me.Toolbar_Button18.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
		Me.Toolbar_Button18.ImageTransparentColor = System.Drawing.Color.Silver
		Me.Toolbar_Button18.Name = "Toolbar_Button18"
		Me.Toolbar_Button18.Size = New System.Drawing.Size(23, 22)
		Me.Toolbar_Button18.Tag = "Key" & Global.Microsoft.VisualBasic.ChrW(13) & "HIST_AVAL" & Global.Microsoft.VisualBasic.ChrW(10)
		Me.Toolbar_Button18.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.Toolbar_Button18.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
		Me.Toolbar_Button18.ToolTipText = "Histórico Avaliação Clínica"
		'
		'Toolbar_Button99
		'
		Me.Toolbar_Button99.AutoSize = False
		Me.Toolbar_Button99.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Toolbar_Button99.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Toolbar_Button99.Image = CType(resources.GetObject("Toolbar_Button99.Image"), System.Drawing.Image)
		Me.Toolbar_Button99.ImageTransparentColor = System.Drawing.Color.Silver
		Me.Toolbar_Button99.Name = "Toolbar_Button99"
		Me.Toolbar_Button99.Size = New System.Drawing.Size(23, 22)
		Me.Toolbar_Button99.Tag = "Key" & Global.Microsoft.VisualBasic.ChrW(13) & "GRAVATELA" & Global.Microsoft.VisualBasic.ChrW(10)
		Me.Toolbar_Button99.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.Toolbar_Button99.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
		Me.Toolbar_Button99.ToolTipText = "Grava a tela"
		'
		'picSelEmp
		'
		Me.picSelEmp.BackColor = System.Drawing.SystemColors.Control
		Me.picSelEmp.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbFixedSingle
		Me.picSelEmp.Controls.Add(Me.cbEmpresa)
		Me.picSelEmp.Controls.Add(Me.cmdFecha)
		Me.picSelEmp.Controls.Add(Me.Label1)
		Me.picSelEmp.Dock = System.Windows.Forms.DockStyle.Top
		Me.picSelEmp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.picSelEmp.ForeColor = System.Drawing.SystemColors.ControlText
		Me.picSelEmp.Location = New System.Drawing.Point(0, 49)
		Me.picSelEmp.Name = "picSelEmp"
		Me.picSelEmp.Size = New System.Drawing.Size(777, 29)
		Me.picSelEmp.TabIndex = 0
		'
		'cbEmpresa
		'
		Me.cbEmpresa.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cbEmpresa.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cbEmpresa.Location = New System.Drawing.Point(111, 2)
		Me.cbEmpresa.Name = "cbEmpresa"
		Me.cbEmpresa.Size = New System.Drawing.Size(441, 21)
		Me.cbEmpresa.Style = VBLibrary.VBRUN.ComboBoxConstants.vbComboDropDownList
		Me.cbEmpresa.TabIndex = 1
		'
		'cmdFecha
		'
		Me.cmdFecha.BackColor = System.Drawing.SystemColors.Control
		Me.cmdFecha.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdFecha.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdFecha.Location = New System.Drawing.Point(559, 1)
		Me.cmdFecha.Name = "cmdFecha"
		Me.cmdFecha.Size = New System.Drawing.Size(52, 23)
		Me.cmdFecha.TabIndex = 2
		Me.cmdFecha.Text = "&Fecha"
		Me.cmdFecha.UseVisualStyleBackColor = False
		'
		'Label1
		'
		Me.Label1.AutoSize = True
		Me.Label1.BackColor = System.Drawing.SystemColors.Control
		Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.Location = New System.Drawing.Point(8, 5)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(98, 13)
		Me.Label1.TabIndex = 3
		Me.Label1.Text = "Selecione Empresa"
		'
		'ImageList1
		'
		Me.ImageList1.ImageList = Me.ImageList1_Control
		Me.ImageList1.MaskColor = System.Drawing.Color.Silver
		Me.ImageList1.Name = "ImageList1"
		Me.ImageList1.Name6 = "ImageList1"
		Me.ImageList1.ParentForm = CType(Me, VBLibrary.IVB6ComponentContainer)
		'
		'ImageList1_Control
		'
		Me.ImageList1_Control.ImageStream = CType(resources.GetObject("ImageList1_Control.ImageStream"), System.Windows.Forms.ImageListStreamer)
		Me.ImageList1_Control.TransparentColor = System.Drawing.Color.Transparent
		Me.ImageList1_Control.Images.SetKeyName(0, "")
		Me.ImageList1_Control.Images.SetKeyName(1, "")
		Me.ImageList1_Control.Images.SetKeyName(2, "")
		Me.ImageList1_Control.Images.SetKeyName(3, "")
		Me.ImageList1_Control.Images.SetKeyName(4, "")
		Me.ImageList1_Control.Images.SetKeyName(5, "")
		Me.ImageList1_Control.Images.SetKeyName(6, "")
		Me.ImageList1_Control.Images.SetKeyName(7, "")
		Me.ImageList1_Control.Images.SetKeyName(8, "")
		Me.ImageList1_Control.Images.SetKeyName(9, "")
		Me.ImageList1_Control.Images.SetKeyName(10, "")
		Me.ImageList1_Control.Images.SetKeyName(11, "")
		Me.ImageList1_Control.Images.SetKeyName(12, "")
		Me.ImageList1_Control.Images.SetKeyName(13, "")
		Me.ImageList1_Control.Images.SetKeyName(14, "")
		Me.ImageList1_Control.Images.SetKeyName(15, "")
		Me.ImageList1_Control.Images.SetKeyName(16, "")
		Me.ImageList1_Control.Images.SetKeyName(17, "")
		Me.ImageList1_Control.Images.SetKeyName(18, "")
		Me.ImageList1_Control.Images.SetKeyName(19, "")
		Me.ImageList1_Control.Images.SetKeyName(20, "")
		Me.ImageList1_Control.Images.SetKeyName(21, "")
		Me.ImageList1_Control.Images.SetKeyName(22, "")
		Me.ImageList1_Control.Images.SetKeyName(23, "")
		'
		'MenuStrip1
		'
		Me.MenuStrip1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuArquivo, Me.mnuCadastros, Me.mnuRevisoes, Me.mnuPCMSO, Me.mnuPPRA, Me.mnuEquip, Me.mnuPPP, Me.mnuOpcoes, Me.mnuRelat, Me.mnuCustom, Me.mnuAjuda})
		Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
		Me.MenuStrip1.Name = "MenuStrip1"
		Me.MenuStrip1.Size = New System.Drawing.Size(777, 24)
		Me.MenuStrip1.TabIndex = 6
		'
		'mnuArquivo
		'
		Me.mnuArquivo.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuArqOpc_000, Me.mnuArqOpc_001, Me.mnuArqOpc_002, Me.mnuArqOpc_003, Me.mnuArqOpc_004, Me.mnuArqOpc_005, Me.mnuArqOpc_006})
		Me.mnuArquivo.Name = "mnuArquivo"
		Me.mnuArquivo.Size = New System.Drawing.Size(55, 20)
		Me.mnuArquivo.Text = "&Arquivo"
		'
		'mnuArqOpc_000
		'
		Me.mnuArqOpc_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.mnuArqOpc_000.Name = "mnuArqOpc_000"
		Me.mnuArqOpc_000.Size = New System.Drawing.Size(193, 22)
		Me.mnuArqOpc_000.Text = "Seleção de &Empresa..."
		'
		'mnuArqOpc_001
		'
		Me.mnuArqOpc_001.Name = "mnuArqOpc_001"
		Me.mnuArqOpc_001.Size = New System.Drawing.Size(190, 6)
		'
		'mnuArqOpc_002
		'
		Me.mnuArqOpc_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.mnuArqOpc_002.Name = "mnuArqOpc_002"
		Me.mnuArqOpc_002.Size = New System.Drawing.Size(193, 22)
		Me.mnuArqOpc_002.Text = "&Altera a Senha..."
		'
		'mnuArqOpc_003
		'
		Me.mnuArqOpc_003.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.mnuArqOpc_003.Name = "mnuArqOpc_003"
		Me.mnuArqOpc_003.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F2), System.Windows.Forms.Keys)
		Me.mnuArqOpc_003.Size = New System.Drawing.Size(193, 22)
		Me.mnuArqOpc_003.Text = "Bloqueia Módulo"
		'
		'mnuArqOpc_004
		'
		Me.mnuArqOpc_004.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.mnuArqOpc_004.Name = "mnuArqOpc_004"
		Me.mnuArqOpc_004.Size = New System.Drawing.Size(193, 22)
		Me.mnuArqOpc_004.Text = "&Mostra títulos Toolbar"
		'
		'mnuArqOpc_005
		'
		Me.mnuArqOpc_005.Name = "mnuArqOpc_005"
		Me.mnuArqOpc_005.Size = New System.Drawing.Size(190, 6)
		'
		'mnuArqOpc_006
		'
		Me.mnuArqOpc_006.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.mnuArqOpc_006.Name = "mnuArqOpc_006"
		Me.mnuArqOpc_006.Size = New System.Drawing.Size(193, 22)
		Me.mnuArqOpc_006.Text = "&Sair"
		'
		'mnuCadastros
		'
		Me.mnuCadastros.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuCadOpc_000, Me.mnuCadOpc_001, Me.mnuCadOpc_002, Me.mnuCadOpc_003, Me.mnuCadOpc_004, Me.mnuCadOpc_005, Me.mnuCadOpc_006, Me.mnuCadOpc_007, Me.mnuCadOpc_008, Me.mnuCadOpc_009, Me.mnuCadOpc_010, Me.mnuCadOpc_011, Me.mnuCadOpc_012, Me.mnuCadOpc_013, Me.mnuCadOpc_014, Me.mnuCadOpc_015, Me.mnuCadOpc_016, Me.mnuCadOpc_017, Me.mnuCadOpc_018, Me.mnuCadOpc_019, Me.mnuCadOpc_020, Me.mnuCadOpc_021, Me.mnuCadOpc_022, Me.mnuCadOpc_023, Me.mnuCadOpc_024, Me.mnuCadOpc_025, Me.mnuCadOpc_026, Me.mnuCadOpc_027})
		Me.mnuCadastros.HelpContextID = 70100000
		Me.mnuCadastros.Name = "mnuCadastros"
		Me.mnuCadastros.Size = New System.Drawing.Size(66, 20)
		Me.mnuCadastros.Text = "&Cadastros"
		'
		'mnuCadOpc_000
		'
		Me.mnuCadOpc_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.mnuCadOpc_000.Name = "mnuCadOpc_000"
		Me.mnuCadOpc_000.Size = New System.Drawing.Size(349, 22)
		Me.mnuCadOpc_000.Text = "&Exames Médicos"
		'
		'mnuCadOpc_001
		'
		Me.mnuCadOpc_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.mnuCadOpc_001.Name = "mnuCadOpc_001"
		Me.mnuCadOpc_001.Size = New System.Drawing.Size(349, 22)
		Me.mnuCadOpc_001.Text = "&Riscos"
		'
		'mnuCadOpc_002
		'
		Me.mnuCadOpc_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.mnuCadOpc_002.Name = "mnuCadOpc_002"
		Me.mnuCadOpc_002.Size = New System.Drawing.Size(349, 22)
		Me.mnuCadOpc_002.Text = "Uni&dades"
		'
		'mnuCadOpc_003
		'
		Me.mnuCadOpc_003.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.mnuCadOpc_003.Name = "mnuCadOpc_003"
		Me.mnuCadOpc_003.Size = New System.Drawing.Size(349, 22)
		Me.mnuCadOpc_003.Text = "Fu&nções"
		'
		'mnuCadOpc_004
		'
		Me.mnuCadOpc_004.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.mnuCadOpc_004.Name = "mnuCadOpc_004"
		Me.mnuCadOpc_004.Size = New System.Drawing.Size(349, 22)
		Me.mnuCadOpc_004.Text = "&Doenças"
		'
		'mnuCadOpc_005
		'
		Me.mnuCadOpc_005.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.mnuCadOpc_005.Name = "mnuCadOpc_005"
		Me.mnuCadOpc_005.Size = New System.Drawing.Size(349, 22)
		Me.mnuCadOpc_005.Text = "&Médicos/Dentistas/Enfermeiros"
		'
		'mnuCadOpc_006
		'
		Me.mnuCadOpc_006.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.mnuCadOpc_006.Name = "mnuCadOpc_006"
		Me.mnuCadOpc_006.Size = New System.Drawing.Size(349, 22)
		Me.mnuCadOpc_006.Text = "E&quipamentos"
		'
		'mnuCadOpc_007
		'
		Me.mnuCadOpc_007.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.mnuCadOpc_007.Name = "mnuCadOpc_007"
		Me.mnuCadOpc_007.Size = New System.Drawing.Size(349, 22)
		Me.mnuCadOpc_007.Text = "&Fabricantes/Fornecedores"
		'
		'mnuCadOpc_008
		'
		Me.mnuCadOpc_008.Name = "mnuCadOpc_008"
		Me.mnuCadOpc_008.Size = New System.Drawing.Size(346, 6)
		'
		'mnuCadOpc_009
		'
		Me.mnuCadOpc_009.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuCadOpcFA_000, Me.mnuCadOpcFA_001, Me.mnuCadOpcFA_002})
		Me.mnuCadOpc_009.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.mnuCadOpc_009.HelpContextID = 70109000
		Me.mnuCadOpc_009.Name = "mnuCadOpc_009"
		Me.mnuCadOpc_009.Size = New System.Drawing.Size(349, 22)
		Me.mnuCadOpc_009.Text = "Estrutura da Ficha de &Avaliação"
		'
		'mnuCadOpcFA_000
		'
		Me.mnuCadOpcFA_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.mnuCadOpcFA_000.Name = "mnuCadOpcFA_000"
		Me.mnuCadOpcFA_000.Size = New System.Drawing.Size(230, 22)
		Me.mnuCadOpcFA_000.Text = "&Grupos e Questões de Avaliação"
		'
		'mnuCadOpcFA_001
		'
		Me.mnuCadOpcFA_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.mnuCadOpcFA_001.Name = "mnuCadOpcFA_001"
		Me.mnuCadOpcFA_001.Size = New System.Drawing.Size(230, 22)
		Me.mnuCadOpcFA_001.Text = "&Tipos de Questões"
		'
		'mnuCadOpcFA_002
		'
		Me.mnuCadOpcFA_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.mnuCadOpcFA_002.Name = "mnuCadOpcFA_002"
		Me.mnuCadOpcFA_002.Size = New System.Drawing.Size(230, 22)
		Me.mnuCadOpcFA_002.Text = "&Fichas de Avaliação Médica"
		'
		'mnuCadOpc_010
		'
		Me.mnuCadOpc_010.Name = "mnuCadOpc_010"
		Me.mnuCadOpc_010.Size = New System.Drawing.Size(346, 6)
		'
		'mnuCadOpc_011
		'
		Me.mnuCadOpc_011.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.mnuCadOpc_011.Name = "mnuCadOpc_011"
		Me.mnuCadOpc_011.Size = New System.Drawing.Size(349, 22)
		Me.mnuCadOpc_011.Text = "&CIPA"
		'
		'mnuCadOpc_012
		'
		Me.mnuCadOpc_012.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.mnuCadOpc_012.Name = "mnuCadOpc_012"
		Me.mnuCadOpc_012.Size = New System.Drawing.Size(349, 22)
		Me.mnuCadOpc_012.Text = "&Normas Regulamentadoras(NR)"
		'
		'mnuCadOpc_013
		'
		Me.mnuCadOpc_013.Name = "mnuCadOpc_013"
		Me.mnuCadOpc_013.Size = New System.Drawing.Size(346, 6)
		'
		'mnuCadOpc_014
		'
		Me.mnuCadOpc_014.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuCadGSEOpc_000, Me.mnuCadGSEOpc_001})
		Me.mnuCadOpc_014.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.mnuCadOpc_014.Name = "mnuCadOpc_014"
		Me.mnuCadOpc_014.Size = New System.Drawing.Size(349, 22)
		Me.mnuCadOpc_014.Text = "Grupos Homogêneos de Exposição (GHE) "
		'
		'mnuCadGSEOpc_000
		'
		Me.mnuCadGSEOpc_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.mnuCadGSEOpc_000.Name = "mnuCadGSEOpc_000"
		Me.mnuCadGSEOpc_000.Size = New System.Drawing.Size(118, 22)
		Me.mnuCadGSEOpc_000.Text = "&Lotações"
		'
		'mnuCadGSEOpc_001
		'
		Me.mnuCadGSEOpc_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.mnuCadGSEOpc_001.Name = "mnuCadGSEOpc_001"
		Me.mnuCadGSEOpc_001.Size = New System.Drawing.Size(118, 22)
		Me.mnuCadGSEOpc_001.Text = "&Cargos"
		'
		'mnuCadOpc_015
		'
		Me.mnuCadOpc_015.Name = "mnuCadOpc_015"
		Me.mnuCadOpc_015.Size = New System.Drawing.Size(346, 6)
		'
		'mnuCadOpc_016
		'
		Me.mnuCadOpc_016.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.mnuCadOpc_016.Name = "mnuCadOpc_016"
		Me.mnuCadOpc_016.Size = New System.Drawing.Size(349, 22)
		Me.mnuCadOpc_016.Text = "Condição &Diferenciada de Trabalho"
		Me.mnuCadOpc_016.Visible = False
		'
		'mnuCadOpc_017
		'
		Me.mnuCadOpc_017.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuCadOpcCipa_000, Me.mnuCadOpcCipa_001, Me.mnuCadOpcCipa_002, Me.mnuCadOpcCipa_003, Me.mnuCadOpcCipa_004, Me.mnuCadOpcCipa_005, Me.mnuCadOpcCipa_006, Me.mnuCadOpcCipa_007})
		Me.mnuCadOpc_017.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.mnuCadOpc_017.Name = "mnuCadOpc_017"
		Me.mnuCadOpc_017.Size = New System.Drawing.Size(349, 22)
		Me.mnuCadOpc_017.Text = "CIPA"
		'
		'mnuCadOpcCipa_000
		'
		Me.mnuCadOpcCipa_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.mnuCadOpcCipa_000.Name = "mnuCadOpcCipa_000"
		Me.mnuCadOpcCipa_000.Size = New System.Drawing.Size(205, 22)
		Me.mnuCadOpcCipa_000.Text = "Gestão CIPA"
		'
		'mnuCadOpcCipa_001
		'
		Me.mnuCadOpcCipa_001.Name = "mnuCadOpcCipa_001"
		Me.mnuCadOpcCipa_001.Size = New System.Drawing.Size(202, 6)
		'
		'mnuCadOpcCipa_002
		'
		Me.mnuCadOpcCipa_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.mnuCadOpcCipa_002.Name = "mnuCadOpcCipa_002"
		Me.mnuCadOpcCipa_002.Size = New System.Drawing.Size(205, 22)
		Me.mnuCadOpcCipa_002.Text = "Responsáveis Empregador"
		'
		'mnuCadOpcCipa_003
		'
		Me.mnuCadOpcCipa_003.Name = "mnuCadOpcCipa_003"
		Me.mnuCadOpcCipa_003.Size = New System.Drawing.Size(202, 6)
		'
		'mnuCadOpcCipa_004
		'
		Me.mnuCadOpcCipa_004.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.mnuCadOpcCipa_004.Name = "mnuCadOpcCipa_004"
		Me.mnuCadOpcCipa_004.Size = New System.Drawing.Size(205, 22)
		Me.mnuCadOpcCipa_004.Text = "Cadastro de Atividades"
		'
		'mnuCadOpcCipa_005
		'
		Me.mnuCadOpcCipa_005.Name = "mnuCadOpcCipa_005"
		Me.mnuCadOpcCipa_005.Size = New System.Drawing.Size(202, 6)
		'
		'mnuCadOpcCipa_006
		'
		Me.mnuCadOpcCipa_006.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.mnuCadOpcCipa_006.Name = "mnuCadOpcCipa_006"
		Me.mnuCadOpcCipa_006.Size = New System.Drawing.Size(205, 22)
		Me.mnuCadOpcCipa_006.Text = "Cadastro CNAE/Grupo"
		'
		'mnuCadOpcCipa_007
		'
		Me.mnuCadOpcCipa_007.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.mnuCadOpcCipa_007.Name = "mnuCadOpcCipa_007"
		Me.mnuCadOpcCipa_007.Size = New System.Drawing.Size(205, 22)
		Me.mnuCadOpcCipa_007.Text = "Cadastro Grupo/Dimensões"
		'
		'mnuCadOpc_018
		'
		Me.mnuCadOpc_018.Name = "mnuCadOpc_018"
		Me.mnuCadOpc_018.Size = New System.Drawing.Size(346, 6)
		'
		'mnuCadOpc_019
		'
		Me.mnuCadOpc_019.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.mnuCadOpc_019.Name = "mnuCadOpc_019"
		Me.mnuCadOpc_019.Size = New System.Drawing.Size(349, 22)
		Me.mnuCadOpc_019.Text = "Cadastro Nacional de Estabelecimentos de Saúde (CNES)"
		'
		'mnuCadOpc_020
		'
		Me.mnuCadOpc_020.Name = "mnuCadOpc_020"
		Me.mnuCadOpc_020.Size = New System.Drawing.Size(346, 6)
		'
		'mnuCadOpc_021
		'
		Me.mnuCadOpc_021.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuCadOpcAtvPeInAp_000, Me.mnuCadOpcAtvPeInAp_001})
		Me.mnuCadOpc_021.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.mnuCadOpc_021.Name = "mnuCadOpc_021"
		Me.mnuCadOpc_021.Size = New System.Drawing.Size(349, 22)
		Me.mnuCadOpc_021.Text = "Atividade Periculosas, Insalubres, Especiais"
		'
		'mnuCadOpcAtvPeInAp_000
		'
		Me.mnuCadOpcAtvPeInAp_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.mnuCadOpcAtvPeInAp_000.Name = "mnuCadOpcAtvPeInAp_000"
		Me.mnuCadOpcAtvPeInAp_000.Size = New System.Drawing.Size(185, 22)
		Me.mnuCadOpcAtvPeInAp_000.Text = "Vinculadas ao Cargo"
		'
		'mnuCadOpcAtvPeInAp_001
		'
		Me.mnuCadOpcAtvPeInAp_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.mnuCadOpcAtvPeInAp_001.Name = "mnuCadOpcAtvPeInAp_001"
		Me.mnuCadOpcAtvPeInAp_001.Size = New System.Drawing.Size(185, 22)
		Me.mnuCadOpcAtvPeInAp_001.Text = "Vinculações Individuais"
		'
		'mnuCadOpc_022
		'
		Me.mnuCadOpc_022.Name = "mnuCadOpc_022"
		Me.mnuCadOpc_022.Size = New System.Drawing.Size(346, 6)
		'
		'mnuCadOpc_023
		'
		Me.mnuCadOpc_023.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.mnuCadOpc_023.Name = "mnuCadOpc_023"
		Me.mnuCadOpc_023.Size = New System.Drawing.Size(349, 22)
		Me.mnuCadOpc_023.Text = "Instrutores"
		'
		'mnuCadOpc_024
		'
		Me.mnuCadOpc_024.Name = "mnuCadOpc_024"
		Me.mnuCadOpc_024.Size = New System.Drawing.Size(346, 6)
		'
		'mnuCadOpc_025
		'
		Me.mnuCadOpc_025.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.mnuCadOpc_025.Name = "mnuCadOpc_025"
		Me.mnuCadOpc_025.Size = New System.Drawing.Size(349, 22)
		Me.mnuCadOpc_025.Text = "Gestão da Brigada de Incêndio"
		'
		'mnuCadOpc_026
		'
		Me.mnuCadOpc_026.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.mnuCadOpc_026.Name = "mnuCadOpc_026"
		Me.mnuCadOpc_026.Size = New System.Drawing.Size(349, 22)
		Me.mnuCadOpc_026.Text = "Pirâmide de Segurança - Plano de Ação"
		'
		'mnuCadOpc_027
		'
		Me.mnuCadOpc_027.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.mnuCadOpc_027.Name = "mnuCadOpc_027"
		Me.mnuCadOpc_027.Size = New System.Drawing.Size(349, 22)
		Me.mnuCadOpc_027.Text = "Controle Único de Pendências"
		'
		'mnuRevisoes
		'
		Me.mnuRevisoes.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuExmOpc_000, Me.mnuExmOpc_001, Me.mnuExmOpc_002, Me.mnuExmOpc_003, Me.mnuExmOpc_004, Me.mnuExmOpc_005, Me.mnuExmOpc_006, Me.mnuExmOpc_007, Me.mnuExmOpc_008, Me.mnuExmOpc_009, Me.mnuExmOpc_010, Me.mnuExmOpc_011, Me.mnuExmOpc_012})
		Me.mnuRevisoes.HelpContextID = 70200000
		Me.mnuRevisoes.Name = "mnuRevisoes"
		Me.mnuRevisoes.Size = New System.Drawing.Size(93, 20)
		Me.mnuRevisoes.Text = "&Mapas/Exames"
		'
		'mnuExmOpc_000
		'
		Me.mnuExmOpc_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.mnuExmOpc_000.Name = "mnuExmOpc_000"
		Me.mnuExmOpc_000.Size = New System.Drawing.Size(268, 22)
		Me.mnuExmOpc_000.Text = "&Mapa de Riscos"
		'
		'mnuExmOpc_001
		'
		Me.mnuExmOpc_001.Name = "mnuExmOpc_001"
		Me.mnuExmOpc_001.Size = New System.Drawing.Size(265, 6)
		'
		'mnuExmOpc_002
		'
		Me.mnuExmOpc_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.mnuExmOpc_002.Name = "mnuExmOpc_002"
		Me.mnuExmOpc_002.Size = New System.Drawing.Size(268, 22)
		Me.mnuExmOpc_002.Text = "Mapa de &Exames"
		'
		'mnuExmOpc_003
		'
		Me.mnuExmOpc_003.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.mnuExmOpc_003.Name = "mnuExmOpc_003"
		Me.mnuExmOpc_003.Size = New System.Drawing.Size(268, 22)
		Me.mnuExmOpc_003.Text = "Mapeamento &Individual de Exames"
		'
		'mnuExmOpc_004
		'
		Me.mnuExmOpc_004.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuExmOpcConv_000, Me.mnuExmOpcConv_001, Me.mnuExmOpcConv_002, Me.mnuExmOpcConv_003})
		Me.mnuExmOpc_004.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.mnuExmOpc_004.HelpContextID = 70204000
		Me.mnuExmOpc_004.Name = "mnuExmOpc_004"
		Me.mnuExmOpc_004.Size = New System.Drawing.Size(268, 22)
		Me.mnuExmOpc_004.Text = "&Convocação para Exames Médicos"
		'
		'mnuExmOpcConv_000
		'
		Me.mnuExmOpcConv_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.mnuExmOpcConv_000.Name = "mnuExmOpcConv_000"
		Me.mnuExmOpcConv_000.Size = New System.Drawing.Size(270, 22)
		Me.mnuExmOpcConv_000.Text = "Convocação &Individual"
		'
		'mnuExmOpcConv_001
		'
		Me.mnuExmOpcConv_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.mnuExmOpcConv_001.Name = "mnuExmOpcConv_001"
		Me.mnuExmOpcConv_001.Size = New System.Drawing.Size(270, 22)
		Me.mnuExmOpcConv_001.Text = "&Controle de Vencimentos"
		'
		'mnuExmOpcConv_002
		'
		Me.mnuExmOpcConv_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.mnuExmOpcConv_002.Name = "mnuExmOpcConv_002"
		Me.mnuExmOpcConv_002.Size = New System.Drawing.Size(270, 22)
		Me.mnuExmOpcConv_002.Text = "&Emissão da Ficha do Exame Ocupacional"
		'
		'mnuExmOpcConv_003
		'
		Me.mnuExmOpcConv_003.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.mnuExmOpcConv_003.Name = "mnuExmOpcConv_003"
		Me.mnuExmOpcConv_003.Size = New System.Drawing.Size(270, 22)
		Me.mnuExmOpcConv_003.Text = "Via Email"
		'
		'mnuExmOpc_005
		'
		Me.mnuExmOpc_005.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.mnuExmOpc_005.Name = "mnuExmOpc_005"
		Me.mnuExmOpc_005.Size = New System.Drawing.Size(268, 22)
		Me.mnuExmOpc_005.Text = "E&xames Médicos por Colaborador"
		'
		'mnuExmOpc_006
		'
		Me.mnuExmOpc_006.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.mnuExmOpc_006.Name = "mnuExmOpc_006"
		Me.mnuExmOpc_006.Size = New System.Drawing.Size(268, 22)
		Me.mnuExmOpc_006.Text = "&Atestado de Saúde Ocupacional (A.S.O.)"
		'
		'mnuExmOpc_007
		'
		Me.mnuExmOpc_007.Name = "mnuExmOpc_007"
		Me.mnuExmOpc_007.Size = New System.Drawing.Size(265, 6)
		'
		'mnuExmOpc_008
		'
		Me.mnuExmOpc_008.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.mnuExmOpc_008.Name = "mnuExmOpc_008"
		Me.mnuExmOpc_008.Size = New System.Drawing.Size(268, 22)
		Me.mnuExmOpc_008.Text = "C&onsultas"
		'
		'mnuExmOpc_009
		'
		Me.mnuExmOpc_009.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.mnuExmOpc_009.Name = "mnuExmOpc_009"
		Me.mnuExmOpc_009.Size = New System.Drawing.Size(268, 22)
		Me.mnuExmOpc_009.Text = "&Registro de Afastamentos/Acidentes"
		'
		'mnuExmOpc_010
		'
		Me.mnuExmOpc_010.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.mnuExmOpc_010.Name = "mnuExmOpc_010"
		Me.mnuExmOpc_010.Size = New System.Drawing.Size(268, 22)
		Me.mnuExmOpc_010.Text = "Registro de &Atestados"
		'
		'mnuExmOpc_011
		'
		Me.mnuExmOpc_011.Name = "mnuExmOpc_011"
		Me.mnuExmOpc_011.Size = New System.Drawing.Size(265, 6)
		'
		'mnuExmOpc_012
		'
		Me.mnuExmOpc_012.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.mnuExmOpc_012.Name = "mnuExmOpc_012"
		Me.mnuExmOpc_012.Size = New System.Drawing.Size(268, 22)
		Me.mnuExmOpc_012.Text = "&Histórico de Avaliação Clínica"
		'
		'mnuPCMSO
		'
		Me.mnuPCMSO.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuPCMOpc_000, Me.mnuPCMOpc_001, Me.mnuPCMOpc_002, Me.mnuPCMOpc_003, Me.mnuPCMOpc_004})
		Me.mnuPCMSO.HelpContextID = 70300000
		Me.mnuPCMSO.Name = "mnuPCMSO"
		Me.mnuPCMSO.Size = New System.Drawing.Size(72, 20)
		Me.mnuPCMSO.Text = "&P.C.M.S.O."
		'
		'mnuPCMOpc_000
		'
		Me.mnuPCMOpc_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.mnuPCMOpc_000.Name = "mnuPCMOpc_000"
		Me.mnuPCMOpc_000.Size = New System.Drawing.Size(252, 22)
		Me.mnuPCMOpc_000.Text = "&Objetivo"
		'
		'mnuPCMOpc_001
		'
		Me.mnuPCMOpc_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.mnuPCMOpc_001.Name = "mnuPCMOpc_001"
		Me.mnuPCMOpc_001.Size = New System.Drawing.Size(252, 22)
		Me.mnuPCMOpc_001.Text = "Plano &Anual"
		'
		'mnuPCMOpc_002
		'
		Me.mnuPCMOpc_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.mnuPCMOpc_002.Name = "mnuPCMOpc_002"
		Me.mnuPCMOpc_002.Size = New System.Drawing.Size(252, 22)
		Me.mnuPCMOpc_002.Text = "&Médico Responsável e Examinadores"
		'
		'mnuPCMOpc_003
		'
		Me.mnuPCMOpc_003.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.mnuPCMOpc_003.Name = "mnuPCMOpc_003"
		Me.mnuPCMOpc_003.Size = New System.Drawing.Size(252, 22)
		Me.mnuPCMOpc_003.Text = "&Programas"
		'
		'mnuPCMOpc_004
		'
		Me.mnuPCMOpc_004.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.mnuPCMOpc_004.Name = "mnuPCMOpc_004"
		Me.mnuPCMOpc_004.Size = New System.Drawing.Size(252, 22)
		Me.mnuPCMOpc_004.Text = "&Relatório Anual"
		'
		'mnuPPRA
		'
		Me.mnuPPRA.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuPPROpc_000})
		Me.mnuPPRA.Name = "mnuPPRA"
		Me.mnuPPRA.Size = New System.Drawing.Size(60, 20)
		Me.mnuPPRA.Text = "&P.P.R.A."
		'
		'mnuPPROpc_000
		'
		Me.mnuPPROpc_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.mnuPPROpc_000.Name = "mnuPPROpc_000"
		Me.mnuPPROpc_000.Size = New System.Drawing.Size(119, 22)
		Me.mnuPPROpc_000.Text = "&Programa"
		'
		'mnuEquip
		'
		Me.mnuEquip.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuEquipOpc_000, Me.mnuEquipOpc_001, Me.mnuEquipOpc_002, Me.mnuEquipOpc_003, Me.mnuEquipOpc_004})
		Me.mnuEquip.HelpContextID = 70400000
		Me.mnuEquip.Name = "mnuEquip"
		Me.mnuEquip.Size = New System.Drawing.Size(86, 20)
		Me.mnuEquip.Text = "E&quipamentos"
		'
		'mnuEquipOpc_000
		'
		Me.mnuEquipOpc_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.mnuEquipOpc_000.Name = "mnuEquipOpc_000"
		Me.mnuEquipOpc_000.Size = New System.Drawing.Size(321, 22)
		Me.mnuEquipOpc_000.Text = "&Equipamentos por Colaborador"
		'
		'mnuEquipOpc_001
		'
		Me.mnuEquipOpc_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.mnuEquipOpc_001.Name = "mnuEquipOpc_001"
		Me.mnuEquipOpc_001.Size = New System.Drawing.Size(321, 22)
		Me.mnuEquipOpc_001.Text = "&Mapa de Equipamentos de Proteção Individual - EPI"
		'
		'mnuEquipOpc_002
		'
		Me.mnuEquipOpc_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.mnuEquipOpc_002.Name = "mnuEquipOpc_002"
		Me.mnuEquipOpc_002.Size = New System.Drawing.Size(321, 22)
		Me.mnuEquipOpc_002.Text = "Ma&pa de Equipamentos de Proteção Coletiva - EPC"
		'
		'mnuEquipOpc_003
		'
		Me.mnuEquipOpc_003.Name = "mnuEquipOpc_003"
		Me.mnuEquipOpc_003.Size = New System.Drawing.Size(318, 6)
		'
		'mnuEquipOpc_004
		'
		Me.mnuEquipOpc_004.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuPrimSocOpc_000, Me.mnuPrimSocOpc_001})
		Me.mnuEquipOpc_004.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.mnuEquipOpc_004.HelpContextID = 70402000
		Me.mnuEquipOpc_004.Name = "mnuEquipOpc_004"
		Me.mnuEquipOpc_004.Size = New System.Drawing.Size(321, 22)
		Me.mnuEquipOpc_004.Text = "Primeiros &Socorros"
		'
		'mnuPrimSocOpc_000
		'
		Me.mnuPrimSocOpc_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.mnuPrimSocOpc_000.Name = "mnuPrimSocOpc_000"
		Me.mnuPrimSocOpc_000.Size = New System.Drawing.Size(221, 22)
		Me.mnuPrimSocOpc_000.Text = "&Localização dos Kits"
		'
		'mnuPrimSocOpc_001
		'
		Me.mnuPrimSocOpc_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.mnuPrimSocOpc_001.Name = "mnuPrimSocOpc_001"
		Me.mnuPrimSocOpc_001.Size = New System.Drawing.Size(221, 22)
		Me.mnuPrimSocOpc_001.Text = "&Materiais de Primeiros Socorros"
		'
		'mnuPPP
		'
		Me.mnuPPP.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuPPPOpc_000, Me.mnuPPPOpc_001})
		Me.mnuPPP.HelpContextID = 70500000
		Me.mnuPPP.Name = "mnuPPP"
		Me.mnuPPP.Size = New System.Drawing.Size(49, 20)
		Me.mnuPPP.Text = "&P.P.P."
		'
		'mnuPPPOpc_000
		'
		Me.mnuPPPOpc_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.mnuPPPOpc_000.Name = "mnuPPPOpc_000"
		Me.mnuPPPOpc_000.Size = New System.Drawing.Size(241, 22)
		Me.mnuPPPOpc_000.Text = "&Responsáveis"
		'
		'mnuPPPOpc_001
		'
		Me.mnuPPPOpc_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.mnuPPPOpc_001.Name = "mnuPPPOpc_001"
		Me.mnuPPPOpc_001.Size = New System.Drawing.Size(241, 22)
		Me.mnuPPPOpc_001.Text = "&Perfil Profissiográfico Previdenciário"
		'
		'mnuOpcoes
		'
		Me.mnuOpcoes.Name = "mnuOpcoes"
		Me.mnuOpcoes.Size = New System.Drawing.Size(56, 20)
		Me.mnuOpcoes.Text = "&Opções"
		'
		'mnuRelat
		'
		Me.mnuRelat.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuRelOpc_000, Me.mnuRelOpc_001, Me.mnuRelOpc_002, Me.mnuRelOpc_003, Me.mnuRelOpc_004, Me.mnuRelOpc_005, Me.mnuRelOpc_006, Me.mnuRelOpc_007, Me.mnuRelOpc_008, Me.mnuRelOpc_009, Me.mnuRelOpc_010})
		Me.mnuRelat.Name = "mnuRelat"
		Me.mnuRelat.Size = New System.Drawing.Size(66, 20)
		Me.mnuRelat.Text = "&Relatórios"
		'
		'mnuRelOpc_000
		'
		Me.mnuRelOpc_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.mnuRelOpc_000.Name = "mnuRelOpc_000"
		Me.mnuRelOpc_000.Size = New System.Drawing.Size(302, 22)
		Me.mnuRelOpc_000.Text = "Estatísticas &Acidentes e Doenças Ocupacionais"
		'
		'mnuRelOpc_001
		'
		Me.mnuRelOpc_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.mnuRelOpc_001.Name = "mnuRelOpc_001"
		Me.mnuRelOpc_001.Size = New System.Drawing.Size(302, 22)
		Me.mnuRelOpc_001.Text = "E&statísticas Médicas"
		'
		'mnuRelOpc_002
		'
		Me.mnuRelOpc_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.mnuRelOpc_002.Name = "mnuRelOpc_002"
		Me.mnuRelOpc_002.Size = New System.Drawing.Size(302, 22)
		Me.mnuRelOpc_002.Text = "&Controle de Absenteísmo"
		'
		'mnuRelOpc_003
		'
		Me.mnuRelOpc_003.Name = "mnuRelOpc_003"
		Me.mnuRelOpc_003.Size = New System.Drawing.Size(299, 6)
		'
		'mnuRelOpc_004
		'
		Me.mnuRelOpc_004.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.mnuRelOpc_004.Name = "mnuRelOpc_004"
		Me.mnuRelOpc_004.Size = New System.Drawing.Size(302, 22)
		Me.mnuRelOpc_004.Text = "&Do Usuário..."
		Me.mnuRelOpc_004.Visible = False
		'
		'mnuRelOpc_005
		'
		Me.mnuRelOpc_005.Name = "mnuRelOpc_005"
		Me.mnuRelOpc_005.Size = New System.Drawing.Size(299, 6)
		'
		'mnuRelOpc_006
		'
		Me.mnuRelOpc_006.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.mnuRelOpc_006.Name = "mnuRelOpc_006"
		Me.mnuRelOpc_006.Size = New System.Drawing.Size(302, 22)
		Me.mnuRelOpc_006.Text = "Requisição de Exame Periódico"
		'
		'mnuRelOpc_007
		'
		Me.mnuRelOpc_007.Name = "mnuRelOpc_007"
		Me.mnuRelOpc_007.Size = New System.Drawing.Size(299, 6)
		'
		'mnuRelOpc_008
		'
		Me.mnuRelOpc_008.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.mnuRelOpc_008.Name = "mnuRelOpc_008"
		Me.mnuRelOpc_008.Size = New System.Drawing.Size(302, 22)
		Me.mnuRelOpc_008.Text = "Auditoria PPCA"
		'
		'mnuRelOpc_009
		'
		Me.mnuRelOpc_009.Name = "mnuRelOpc_009"
		Me.mnuRelOpc_009.Size = New System.Drawing.Size(299, 6)
		'
		'mnuRelOpc_010
		'
		Me.mnuRelOpc_010.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.mnuRelOpc_010.Name = "mnuRelOpc_010"
		Me.mnuRelOpc_010.Size = New System.Drawing.Size(302, 22)
		Me.mnuRelOpc_010.Text = "&Especiais..."
		'
		'mnuCustom
		'
		Me.mnuCustom.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuCustomOpc_000})
		Me.mnuCustom.Name = "mnuCustom"
		Me.mnuCustom.Size = New System.Drawing.Size(85, 20)
		Me.mnuCustom.Text = "Customi&zação"
		'
		'mnuCustomOpc_000
		'
		Me.mnuCustomOpc_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.mnuCustomOpc_000.Name = "mnuCustomOpc_000"
		Me.mnuCustomOpc_000.Size = New System.Drawing.Size(132, 22)
		Me.mnuCustomOpc_000.Text = "<lista vazia>"
		'
		'mnuAjuda
		'
		Me.mnuAjuda.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuAjuOpc_000, Me.mnuAjuOpc_001, Me.mnuAjuOpc_002})
		Me.mnuAjuda.Name = "mnuAjuda"
		Me.mnuAjuda.Size = New System.Drawing.Size(46, 20)
		Me.mnuAjuda.Text = "Aj&uda"
		'
		'mnuAjuOpc_000
		'
		Me.mnuAjuOpc_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.mnuAjuOpc_000.Name = "mnuAjuOpc_000"
		Me.mnuAjuOpc_000.Size = New System.Drawing.Size(181, 22)
		Me.mnuAjuOpc_000.Text = "&Procurar ajuda sobre..."
		'
		'mnuAjuOpc_001
		'
		Me.mnuAjuOpc_001.Name = "mnuAjuOpc_001"
		Me.mnuAjuOpc_001.Size = New System.Drawing.Size(178, 6)
		'
		'mnuAjuOpc_002
		'
		Me.mnuAjuOpc_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.mnuAjuOpc_002.Name = "mnuAjuOpc_002"
		Me.mnuAjuOpc_002.Size = New System.Drawing.Size(181, 22)
		Me.mnuAjuOpc_002.Text = "&Sobre o Mitadex..."
		'
		'BackgroundWorker1
		'
		Me.BackgroundWorker1.WorkerReportsProgress = True
		Me.BackgroundWorker1.WorkerSupportsCancellation = True
		'
		'MDISaude
		'
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
		Me.BackColor = System.Drawing.Color.White
		Me.ClientSize = New System.Drawing.Size(777, 355)
		Me.Controls.Add(Me.stBar)
		Me.Controls.Add(Me.Toolbar)
		Me.Controls.Add(Me.stBar_Control)
		Me.Controls.Add(Me.picSelEmp)
		Me.Controls.Add(Me.Toolbar_Control)
		Me.Controls.Add(Me.MenuStrip1)
		Me.HelpContextID = 70000000
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Location = New System.Drawing.Point(97, 208)
		Me.MinimumSize = New System.Drawing.Size(636, 394)
		Me.Name = "MDISaude"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
		Me.Text = "CR Saúde Ocupacional V.8.0"
		Me.Controls.SetChildIndex(Me.MenuStrip1, 0)
		Me.Controls.SetChildIndex(Me.Toolbar_Control, 0)
		Me.Controls.SetChildIndex(Me.picSelEmp, 0)
		Me.Controls.SetChildIndex(Me.stBar_Control, 0)
		Me.Controls.SetChildIndex(Me.Toolbar, 0)
		Me.Controls.SetChildIndex(Me.stBar, 0)
		CType(Me.stBar, System.ComponentModel.ISupportInitialize).EndInit()
		Me.stBar_Control.ResumeLayout(False)
		Me.stBar_Control.PerformLayout()
		CType(Me.Toolbar, System.ComponentModel.ISupportInitialize).EndInit()
		Me.Toolbar_Control.ResumeLayout(False)
		Me.Toolbar_Control.PerformLayout()
		CType(Me.picSelEmp, System.ComponentModel.ISupportInitialize).EndInit()
		Me.picSelEmp.ResumeLayout(False)
		Me.picSelEmp.PerformLayout()
		CType(Me.ImageList1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.MenuStrip1.ResumeLayout(False)
		Me.MenuStrip1.PerformLayout()
		Me.ResumeLayout(False)
		Me.PerformLayout()

End Sub
#End Region
End Class
