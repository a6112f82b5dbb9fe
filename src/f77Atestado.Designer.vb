<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class f77Atestado
#Region " Windows Form Designer generated code "
	Inherits VBLibrary.VB6Form
	
	
	Public opTpAtend As VBLibrary.VB6ControlArray (Of VBLibrary.VB6OptionButton)
	Public cmdPlst As VBLibrary.VB6ControlArray (Of VBLibrary.VB6CommandButton)
	Public optCond As VBLibrary.VB6ControlArray (Of VBLibrary.VB6OptionButton)
	Public cmdPlist As VBLibrary.VB6ControlArray (Of VBLibrary.VB6CommandButton)

	<System.Diagnostics.DebuggerNonUserCode()> _
	Protected Overrides Sub InitializeComponents()
		Me.ObjectIsInitializing = True
		InitializeComponent()
		Me.opTpAtend = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {Me.opTpAtend_001, Me.opTpAtend_000})
		Me.cmdPlst = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)(New VBLibrary.VB6CommandButton() {Me.cmdPlst_006, Me.cmdPlst_002, Me.cmdPlst_001, Me.cmdPlst_000})
		Me.ObjectIsInitializing = False
	End Sub
	
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> _
	Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
		Try
			If disposing AndAlso components IsNot Nothing Then
				components.Dispose()
			End If
		Finally
			MyBase.Dispose(disposing)
		End Try
	End Sub
	
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f77Atestado))
        Me.Picture1 = New VBLibrary.VB6PictureBox
        Me.lblTitulo = New VBLibrary.VB6Label
        Me.Label96 = New VBLibrary.VB6Label
        Me.cmdAfastamentos = New VBLibrary.VB6CommandButton
        Me.CRMATR1 = New CRSelMat80.CRMATR
        Me.cmdDoencas = New VBLibrary.VB6CommandButton
        Me.grConslt = New VBLibrary.VB6MSFlexGrid
        Me.PL1 = New CRPLst80.PL
        Me.SSTab1 = New VBLibrary.VB6SSTab
        Me.SSTab1_TabPage0 = New System.Windows.Forms.TabPage
        Me.SSTab1_TabPage1 = New System.Windows.Forms.TabPage
        Me.Frame3 = New VBLibrary.VB6Frame
        Me.opTpAtend_001 = New VBLibrary.VB6OptionButton
        Me.opTpAtend_000 = New VBLibrary.VB6OptionButton
        Me.cmdPlst_006 = New VBLibrary.VB6CommandButton
        Me.txTel = New VBLibrary.VB6TextBox
        Me.txEMail = New VBLibrary.VB6TextBox
        Me.txESCodCNES = New VBLibrary.VB6TextBox
        Me.txTipoAfastamento = New VBLibrary.VB6TextBox
        Me.cmdPlst_002 = New VBLibrary.VB6CommandButton
        Me.txObservacao = New VBLibrary.VB6TextBox
        Me.txUnidAtendMedico = New VBLibrary.VB6TextBox
        Me.chkInternacao = New VBLibrary.VB6CheckBox
        Me.cmdPlst_001 = New VBLibrary.VB6CommandButton
        Me.cmdPlst_000 = New VBLibrary.VB6CommandButton
        Me.txNroDiasAfast = New VBLibrary.VB6TextBox
        Me.chkEmiteCAT = New VBLibrary.VB6CheckBox
        Me.chkEmiteAtestado = New VBLibrary.VB6CheckBox
        Me.txCodMedico = New VBLibrary.VB6TextBox
        Me.chkAfastamento = New VBLibrary.VB6CheckBox
        Me.txCodEncam = New VBLibrary.VB6TextBox
        Me.cmdSalvaAvl = New VBLibrary.VB6CommandButton
        Me.txeDataAfast = New VBLibrary.VB6MaskEdBox
        Me.txeDataConsulta = New VBLibrary.VB6MaskEdBox
        Me.txeHorario = New VBLibrary.VB6MaskEdBox
        Me.Label14 = New VBLibrary.VB6Label
        Me.Label13 = New VBLibrary.VB6Label
        Me.Label22 = New VBLibrary.VB6Label
        Me.Label21 = New VBLibrary.VB6Label
        Me.Label17 = New VBLibrary.VB6Label
        Me.lblTpAfast = New VBLibrary.VB6Label
        Me.Label16 = New VBLibrary.VB6Label
        Me.Label15 = New VBLibrary.VB6Label
        Me.Label11 = New VBLibrary.VB6Label
        Me.Label10 = New VBLibrary.VB6Label
        Me.Label27 = New VBLibrary.VB6Label
        Me.lblNomeMedico = New VBLibrary.VB6Label
        Me.Label34 = New VBLibrary.VB6Label
        Me.lblEncaminhamento = New VBLibrary.VB6Label
        Me.Label9 = New VBLibrary.VB6Label
        Me.SSTab1_TabPage2 = New System.Windows.Forms.TabPage
        Me.SSTab1_TabPage3 = New System.Windows.Forms.TabPage
        Me.Shape1 = New VBLibrary.VB6Shape
        Me.CRTBAR1 = New CRToolBar80.CRTBAR
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Picture1.SuspendLayout()
        CType(Me.CRMATR1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grConslt, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PL1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SSTab1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SSTab1.SuspendLayout()
        Me.SSTab1_TabPage1.SuspendLayout()
        Me.Frame3.SuspendLayout()
        CType(Me.Shape1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Picture1
        '
        Me.Picture1.AutoSize = True
        Me.Picture1.BackColor = System.Drawing.SystemColors.Window
        Me.Picture1.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbFixedSingle
        Me.Picture1.Controls.Add(Me.lblTitulo)
        Me.Picture1.Controls.Add(Me.Label96)
        Me.Picture1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Picture1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Picture1.Location = New System.Drawing.Point(0, 0)
        Me.Picture1.Name = "Picture1"
        Me.Picture1.Size = New System.Drawing.Size(656, 49)
        Me.Picture1.TabIndex = 53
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
        Me.lblTitulo.Size = New System.Drawing.Size(63, 13)
        Me.lblTitulo.TabIndex = 54
        Me.lblTitulo.Text = "Atestados"
        '
        'Label96
        '
        Me.Label96.AutoSize = True
        Me.Label96.BackColor = System.Drawing.SystemColors.Control
        Me.Label96.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label96.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label96.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label96.Location = New System.Drawing.Point(28, 24)
        Me.Label96.Name = "Label96"
        Me.Label96.Size = New System.Drawing.Size(114, 13)
        Me.Label96.TabIndex = 55
        Me.Label96.Text = "Registro de Atestados."
        '
        'cmdAfastamentos
        '
        Me.cmdAfastamentos.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAfastamentos.Enabled = False
        Me.cmdAfastamentos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAfastamentos.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAfastamentos.Location = New System.Drawing.Point(469, 556)
        Me.cmdAfastamentos.Name = "cmdAfastamentos"
        Me.cmdAfastamentos.Size = New System.Drawing.Size(88, 22)
        Me.cmdAfastamentos.TabIndex = 52
        Me.cmdAfastamentos.Text = "Afastamentos"
        Me.cmdAfastamentos.UseVisualStyleBackColor = False
        '
        'CRMATR1
        '
        Me.CRMATR1.BackColor = System.Drawing.SystemColors.Control
        Me.CRMATR1.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.CRMATR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CRMATR1.Location = New System.Drawing.Point(3, 88)
        Me.CRMATR1.MaximumSize = New System.Drawing.Size(694, 98)
        Me.CRMATR1.MinimumSize = New System.Drawing.Size(414, 76)
        Me.CRMATR1.Name = "CRMATR1"
        Me.CRMATR1.ScaleMode = VBLibrary.VBRUN.ScaleModeConstants.vbPixels
        Me.CRMATR1.Size = New System.Drawing.Size(644, 76)
        Me.CRMATR1.TabIndex = 51
        '
        'cmdDoencas
        '
        Me.cmdDoencas.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDoencas.Enabled = False
        Me.cmdDoencas.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDoencas.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDoencas.Location = New System.Drawing.Point(561, 556)
        Me.cmdDoencas.Name = "cmdDoencas"
        Me.cmdDoencas.Size = New System.Drawing.Size(85, 22)
        Me.cmdDoencas.TabIndex = 13
        Me.cmdDoencas.Text = "Prontuário"
        Me.cmdDoencas.UseVisualStyleBackColor = False
        '
        'grConslt
        '
        Me.grConslt.AllowBigSelection = False
        Me.grConslt.AllowUserResizing = VBLibrary.MSFlexGridLib.AllowUserResizeSettings.flexResizeColumns
        Me.grConslt.Appearance = VBLibrary.MSFlexGridLib.AppearanceSettings.flexFlat
        Me.grConslt.BackColorBkg = System.Drawing.Color.Empty
        Me.grConslt.BackColorFixed = System.Drawing.Color.Empty
        Me.grConslt.BackColorSel = System.Drawing.Color.Empty
        Me.grConslt.BorderStyle = VBLibrary.MSFlexGridLib.BorderStyleSettings.flexBorderNone
        Me.grConslt.Enabled = False
        Me.grConslt.FixedCols = 0
        Me.grConslt.FocusRect = VBLibrary.MSFlexGridLib.FocusRectSettings.flexFocusHeavy
        Me.grConslt.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grConslt.ForeColorFixed = System.Drawing.Color.Empty
        Me.grConslt.ForeColorSel = System.Drawing.Color.Empty
        Me.grConslt.FormatString = Nothing
        Me.grConslt.GridColor = System.Drawing.Color.Empty
        Me.grConslt.GridColorFixed = System.Drawing.Color.Empty
        Me.grConslt.GridLines = VBLibrary.MSFlexGridLib.GridLineSettings.flexGridNone
        Me.grConslt.GridLinesFixed = VBLibrary.MSFlexGridLib.GridLineSettings.flexGridNone
        Me.grConslt.GridLineWidth = CType(0, Short)
        Me.grConslt.HighLight = VBLibrary.MSFlexGridLib.HighLightSettings.flexHighlightWithFocus
        Me.grConslt.Location = New System.Drawing.Point(8, 168)
        Me.grConslt.Name = "grConslt"
        Me.grConslt.Redraw = False
        Me.grConslt.Rows = 3
        Me.grConslt.SelectionMode = VBLibrary.MSFlexGridLib.SelectionModeSettings.flexSelectionByRow
        Me.grConslt.Size = New System.Drawing.Size(164, 405)
        Me.grConslt.TabIndex = 14
        Me.grConslt.WordWrap = True
        '
        'PL1
        '
        Me.PL1.BackColor = System.Drawing.SystemColors.Control
        Me.PL1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PL1.InvisibleAtRuntime = True
        Me.PL1.KeyPreview = True
        Me.PL1.Location = New System.Drawing.Point(216, 554)
        Me.PL1.Name = "PL1"
        Me.PL1.Size = New System.Drawing.Size(22, 22)
        Me.PL1.TabIndex = 54
        '
        'SSTab1
        '
        Me.SSTab1.Controls.Add(Me.SSTab1_TabPage0)
        Me.SSTab1.Controls.Add(Me.SSTab1_TabPage1)
        Me.SSTab1.Controls.Add(Me.SSTab1_TabPage2)
        Me.SSTab1.Controls.Add(Me.SSTab1_TabPage3)
        Me.SSTab1.Enabled = False
        Me.SSTab1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1.ItemSize = New System.Drawing.Size(62, 20)
        Me.SSTab1.Location = New System.Drawing.Point(176, 168)
        Me.SSTab1.Multiline = True
        Me.SSTab1.Name = "SSTab1"
        Me.SSTab1.SelectedIndex = 0
        Me.SSTab1.ShowToolTips = True
        Me.SSTab1.Size = New System.Drawing.Size(473, 385)
        Me.SSTab1.SizeMode = System.Windows.Forms.TabSizeMode.FillToRight
        Me.SSTab1.Tab = 1
        Me.SSTab1.TabCaptionAlignment = System.Drawing.StringAlignment.Center
        Me.SSTab1.TabIndex = 15
        Me.SSTab1.TabMaxWidth = 0.0!
        '
        'SSTab1_TabPage0
        '
        Me.SSTab1_TabPage0.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage0.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage0.Name = "SSTab1_TabPage0"
        Me.SSTab1_TabPage0.Size = New System.Drawing.Size(465, 357)
        Me.SSTab1_TabPage0.TabIndex = 0
        Me.SSTab1_TabPage0.Text = "Informações Gerais"
        '
        'SSTab1_TabPage1
        '
        Me.SSTab1_TabPage1.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage1.Controls.Add(Me.Frame3)
        Me.SSTab1_TabPage1.Controls.Add(Me.cmdPlst_006)
        Me.SSTab1_TabPage1.Controls.Add(Me.txTel)
        Me.SSTab1_TabPage1.Controls.Add(Me.txEMail)
        Me.SSTab1_TabPage1.Controls.Add(Me.txESCodCNES)
        Me.SSTab1_TabPage1.Controls.Add(Me.txTipoAfastamento)
        Me.SSTab1_TabPage1.Controls.Add(Me.cmdPlst_002)
        Me.SSTab1_TabPage1.Controls.Add(Me.txObservacao)
        Me.SSTab1_TabPage1.Controls.Add(Me.txUnidAtendMedico)
        Me.SSTab1_TabPage1.Controls.Add(Me.chkInternacao)
        Me.SSTab1_TabPage1.Controls.Add(Me.cmdPlst_001)
        Me.SSTab1_TabPage1.Controls.Add(Me.cmdPlst_000)
        Me.SSTab1_TabPage1.Controls.Add(Me.txNroDiasAfast)
        Me.SSTab1_TabPage1.Controls.Add(Me.chkEmiteCAT)
        Me.SSTab1_TabPage1.Controls.Add(Me.chkEmiteAtestado)
        Me.SSTab1_TabPage1.Controls.Add(Me.txCodMedico)
        Me.SSTab1_TabPage1.Controls.Add(Me.chkAfastamento)
        Me.SSTab1_TabPage1.Controls.Add(Me.txCodEncam)
        Me.SSTab1_TabPage1.Controls.Add(Me.cmdSalvaAvl)
        Me.SSTab1_TabPage1.Controls.Add(Me.txeDataAfast)
        Me.SSTab1_TabPage1.Controls.Add(Me.txeDataConsulta)
        Me.SSTab1_TabPage1.Controls.Add(Me.txeHorario)
        Me.SSTab1_TabPage1.Controls.Add(Me.Label14)
        Me.SSTab1_TabPage1.Controls.Add(Me.Label13)
        Me.SSTab1_TabPage1.Controls.Add(Me.Label22)
        Me.SSTab1_TabPage1.Controls.Add(Me.Label21)
        Me.SSTab1_TabPage1.Controls.Add(Me.Label17)
        Me.SSTab1_TabPage1.Controls.Add(Me.lblTpAfast)
        Me.SSTab1_TabPage1.Controls.Add(Me.Label16)
        Me.SSTab1_TabPage1.Controls.Add(Me.Label15)
        Me.SSTab1_TabPage1.Controls.Add(Me.Label11)
        Me.SSTab1_TabPage1.Controls.Add(Me.Label10)
        Me.SSTab1_TabPage1.Controls.Add(Me.Label27)
        Me.SSTab1_TabPage1.Controls.Add(Me.lblNomeMedico)
        Me.SSTab1_TabPage1.Controls.Add(Me.Label34)
        Me.SSTab1_TabPage1.Controls.Add(Me.lblEncaminhamento)
        Me.SSTab1_TabPage1.Controls.Add(Me.Label9)
        Me.SSTab1_TabPage1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage1.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage1.Name = "SSTab1_TabPage1"
        Me.SSTab1_TabPage1.Size = New System.Drawing.Size(465, 357)
        Me.SSTab1_TabPage1.TabIndex = 1
        Me.SSTab1_TabPage1.Text = "Atestado"
        '
        'Frame3
        '
        Me.Frame3.BackColor = System.Drawing.SystemColors.Control
        Me.Frame3.Controls.Add(Me.opTpAtend_001)
        Me.Frame3.Controls.Add(Me.opTpAtend_000)
        Me.Frame3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame3.Location = New System.Drawing.Point(296, 4)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.Size = New System.Drawing.Size(161, 49)
        Me.Frame3.TabIndex = 65
        Me.Frame3.TabStop = False
        '
        'opTpAtend_001
        '
        Me.opTpAtend_001.BackColor = System.Drawing.SystemColors.Control
        Me.opTpAtend_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opTpAtend_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opTpAtend_001.Location = New System.Drawing.Point(12, 25)
        Me.opTpAtend_001.Name = "opTpAtend_001"
        Me.opTpAtend_001.Size = New System.Drawing.Size(122, 18)
        Me.opTpAtend_001.TabIndex = 67
        Me.opTpAtend_001.TabStop = True
        Me.opTpAtend_001.Text = "Saúde Ocupacional"
        Me.opTpAtend_001.UseVisualStyleBackColor = False
        '
        'opTpAtend_000
        '
        Me.opTpAtend_000.BackColor = System.Drawing.SystemColors.Control
        Me.opTpAtend_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opTpAtend_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opTpAtend_000.Location = New System.Drawing.Point(12, 9)
        Me.opTpAtend_000.Name = "opTpAtend_000"
        Me.opTpAtend_000.Size = New System.Drawing.Size(146, 18)
        Me.opTpAtend_000.TabIndex = 66
        Me.opTpAtend_000.TabStop = True
        Me.opTpAtend_000.Text = "Atendimento Ambulatorial"
        Me.opTpAtend_000.UseVisualStyleBackColor = False
        '
        'cmdPlst_006
        '
        Me.cmdPlst_006.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPlst_006.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPlst_006.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPlst_006.Location = New System.Drawing.Point(12, 166)
        Me.cmdPlst_006.Name = "cmdPlst_006"
        Me.cmdPlst_006.Picture = CType(resources.GetObject("cmdPlst_006.Picture"), System.Drawing.Image)
        Me.cmdPlst_006.Size = New System.Drawing.Size(101, 23)
        Me.cmdPlst_006.TabIndex = 60
        Me.cmdPlst_006.Text = "Busca Unidade"
        Me.cmdPlst_006.UseVisualStyleBackColor = False
        '
        'txTel
        '
        Me.txTel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txTel.Location = New System.Drawing.Point(92, 192)
        Me.txTel.MaxLength = 15
        Me.txTel.Name = "txTel"
        Me.txTel.Size = New System.Drawing.Size(113, 20)
        Me.txTel.TabIndex = 9
        '
        'txEMail
        '
        Me.txEMail.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txEMail.Location = New System.Drawing.Point(92, 216)
        Me.txEMail.MaxLength = 60
        Me.txEMail.Name = "txEMail"
        Me.txEMail.Size = New System.Drawing.Size(365, 20)
        Me.txEMail.TabIndex = 10
        '
        'txESCodCNES
        '
        Me.txESCodCNES.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txESCodCNES.Location = New System.Drawing.Point(344, 192)
        Me.txESCodCNES.MaxLength = 10
        Me.txESCodCNES.Name = "txESCodCNES"
        Me.txESCodCNES.Size = New System.Drawing.Size(113, 20)
        Me.txESCodCNES.TabIndex = 8
        '
        'txTipoAfastamento
        '
        Me.txTipoAfastamento.Enabled = False
        Me.txTipoAfastamento.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txTipoAfastamento.Location = New System.Drawing.Point(369, 92)
        Me.txTipoAfastamento.MaxLength = 40
        Me.txTipoAfastamento.Name = "txTipoAfastamento"
        Me.txTipoAfastamento.Size = New System.Drawing.Size(62, 20)
        Me.txTipoAfastamento.TabIndex = 48
        Me.txTipoAfastamento.TabStop = False
        '
        'cmdPlst_002
        '
        Me.cmdPlst_002.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPlst_002.DisabledPicture = CType(resources.GetObject("cmdPlst_002.DisabledPicture"), System.Drawing.Image)
        Me.cmdPlst_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPlst_002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPlst_002.Location = New System.Drawing.Point(434, 91)
        Me.cmdPlst_002.Name = "cmdPlst_002"
        Me.cmdPlst_002.Picture = CType(resources.GetObject("cmdPlst_002.Picture"), System.Drawing.Image)
        Me.cmdPlst_002.Size = New System.Drawing.Size(24, 22)
        Me.cmdPlst_002.TabIndex = 47
        Me.cmdPlst_002.Text = "..."
        Me.cmdPlst_002.UseVisualStyleBackColor = False
        '
        'txObservacao
        '
        Me.txObservacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txObservacao.Location = New System.Drawing.Point(12, 252)
        Me.txObservacao.MaxLength = 250
        Me.txObservacao.Multiline = True
        Me.txObservacao.Name = "txObservacao"
        Me.txObservacao.ScrollBars = VBLibrary.VBRUN.ScrollBarConstants.vbVertical
        Me.txObservacao.Size = New System.Drawing.Size(445, 61)
        Me.txObservacao.TabIndex = 11
        '
        'txUnidAtendMedico
        '
        Me.txUnidAtendMedico.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txUnidAtendMedico.Location = New System.Drawing.Point(124, 168)
        Me.txUnidAtendMedico.MaxLength = 40
        Me.txUnidAtendMedico.Name = "txUnidAtendMedico"
        Me.txUnidAtendMedico.Size = New System.Drawing.Size(333, 20)
        Me.txUnidAtendMedico.TabIndex = 7
        '
        'chkInternacao
        '
        Me.chkInternacao.BackColor = System.Drawing.SystemColors.Control
        Me.chkInternacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkInternacao.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkInternacao.Location = New System.Drawing.Point(12, 48)
        Me.chkInternacao.Name = "chkInternacao"
        Me.chkInternacao.Size = New System.Drawing.Size(77, 17)
        Me.chkInternacao.TabIndex = 0
        Me.chkInternacao.Text = "Internação"
        Me.chkInternacao.UseVisualStyleBackColor = False
        '
        'cmdPlst_001
        '
        Me.cmdPlst_001.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPlst_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPlst_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPlst_001.Location = New System.Drawing.Point(80, 332)
        Me.cmdPlst_001.Name = "cmdPlst_001"
        Me.cmdPlst_001.Picture = CType(resources.GetObject("cmdPlst_001.Picture"), System.Drawing.Image)
        Me.cmdPlst_001.Size = New System.Drawing.Size(24, 22)
        Me.cmdPlst_001.TabIndex = 12
        Me.cmdPlst_001.Text = "..."
        Me.cmdPlst_001.UseVisualStyleBackColor = False
        '
        'cmdPlst_000
        '
        Me.cmdPlst_000.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPlst_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPlst_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPlst_000.Location = New System.Drawing.Point(191, 130)
        Me.cmdPlst_000.Name = "cmdPlst_000"
        Me.cmdPlst_000.Picture = CType(resources.GetObject("cmdPlst_000.Picture"), System.Drawing.Image)
        Me.cmdPlst_000.Size = New System.Drawing.Size(24, 22)
        Me.cmdPlst_000.TabIndex = 6
        Me.cmdPlst_000.Text = "..."
        Me.cmdPlst_000.UseVisualStyleBackColor = False
        '
        'txNroDiasAfast
        '
        Me.txNroDiasAfast.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txNroDiasAfast.Location = New System.Drawing.Point(208, 47)
        Me.txNroDiasAfast.MaxLength = 6
        Me.txNroDiasAfast.Name = "txNroDiasAfast"
        Me.txNroDiasAfast.Size = New System.Drawing.Size(41, 20)
        Me.txNroDiasAfast.TabIndex = 43
        '
        'chkEmiteCAT
        '
        Me.chkEmiteCAT.BackColor = System.Drawing.SystemColors.Control
        Me.chkEmiteCAT.Checked = True
        Me.chkEmiteCAT.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkEmiteCAT.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkEmiteCAT.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkEmiteCAT.Location = New System.Drawing.Point(12, 88)
        Me.chkEmiteCAT.Name = "chkEmiteCAT"
        Me.chkEmiteCAT.Size = New System.Drawing.Size(93, 17)
        Me.chkEmiteCAT.TabIndex = 3
        Me.chkEmiteCAT.Text = "Emissão C.A.T."
        Me.chkEmiteCAT.UseVisualStyleBackColor = False
        '
        'chkEmiteAtestado
        '
        Me.chkEmiteAtestado.BackColor = System.Drawing.SystemColors.Control
        Me.chkEmiteAtestado.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkEmiteAtestado.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkEmiteAtestado.Location = New System.Drawing.Point(12, 108)
        Me.chkEmiteAtestado.Name = "chkEmiteAtestado"
        Me.chkEmiteAtestado.Size = New System.Drawing.Size(113, 17)
        Me.chkEmiteAtestado.TabIndex = 5
        Me.chkEmiteAtestado.Text = "Emissão Atestado"
        Me.chkEmiteAtestado.UseVisualStyleBackColor = False
        '
        'txCodMedico
        '
        Me.txCodMedico.Enabled = False
        Me.txCodMedico.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txCodMedico.Location = New System.Drawing.Point(12, 332)
        Me.txCodMedico.Name = "txCodMedico"
        Me.txCodMedico.Size = New System.Drawing.Size(65, 20)
        Me.txCodMedico.TabIndex = 40
        '
        'chkAfastamento
        '
        Me.chkAfastamento.BackColor = System.Drawing.SystemColors.Control
        Me.chkAfastamento.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkAfastamento.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkAfastamento.Location = New System.Drawing.Point(12, 68)
        Me.chkAfastamento.Name = "chkAfastamento"
        Me.chkAfastamento.Size = New System.Drawing.Size(189, 17)
        Me.chkAfastamento.TabIndex = 2
        Me.chkAfastamento.Text = "Afastamento durante o tratamento"
        Me.chkAfastamento.UseVisualStyleBackColor = False
        '
        'txCodEncam
        '
        Me.txCodEncam.Enabled = False
        Me.txCodEncam.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txCodEncam.Location = New System.Drawing.Point(103, 130)
        Me.txCodEncam.Name = "txCodEncam"
        Me.txCodEncam.Size = New System.Drawing.Size(85, 20)
        Me.txCodEncam.TabIndex = 37
        '
        'cmdSalvaAvl
        '
        Me.cmdSalvaAvl.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSalvaAvl.Enabled = False
        Me.cmdSalvaAvl.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdSalvaAvl.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSalvaAvl.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSalvaAvl.Location = New System.Drawing.Point(496, 316)
        Me.cmdSalvaAvl.Name = "cmdSalvaAvl"
        Me.cmdSalvaAvl.Size = New System.Drawing.Size(89, 26)
        Me.cmdSalvaAvl.TabIndex = 16
        Me.cmdSalvaAvl.Text = "Salva"
        Me.cmdSalvaAvl.UseVisualStyleBackColor = False
        '
        'txeDataAfast
        '
        Me.txeDataAfast.AllowPromptAsInput = False
        Me.txeDataAfast.ClipMode = VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
        Me.txeDataAfast.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.txeDataAfast.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txeDataAfast.HidePromptOnLeave = True
        Me.txeDataAfast.Location = New System.Drawing.Point(369, 68)
        Me.txeDataAfast.Mask = "##/##/####"
        Me.txeDataAfast.Name = "txeDataAfast"
        Me.txeDataAfast.ResetOnPrompt = False
        Me.txeDataAfast.ResetOnSpace = False
        Me.txeDataAfast.Size = New System.Drawing.Size(88, 20)
        Me.txeDataAfast.TabIndex = 4
        Me.txeDataAfast.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'txeDataConsulta
        '
        Me.txeDataConsulta.AllowPromptAsInput = False
        Me.txeDataConsulta.ClipMode = VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
        Me.txeDataConsulta.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.txeDataConsulta.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txeDataConsulta.HidePromptOnLeave = True
        Me.txeDataConsulta.Location = New System.Drawing.Point(40, 16)
        Me.txeDataConsulta.Mask = "##/##/####"
        Me.txeDataConsulta.Name = "txeDataConsulta"
        Me.txeDataConsulta.ResetOnPrompt = False
        Me.txeDataConsulta.ResetOnSpace = False
        Me.txeDataConsulta.Size = New System.Drawing.Size(81, 20)
        Me.txeDataConsulta.TabIndex = 61
        Me.txeDataConsulta.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'txeHorario
        '
        Me.txeHorario.AllowPromptAsInput = False
        Me.txeHorario.ClipMode = VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
        Me.txeHorario.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.txeHorario.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txeHorario.HidePromptOnLeave = True
        Me.txeHorario.Location = New System.Drawing.Point(168, 16)
        Me.txeHorario.Mask = "##:##"
        Me.txeHorario.Name = "txeHorario"
        Me.txeHorario.ResetOnPrompt = False
        Me.txeHorario.ResetOnSpace = False
        Me.txeHorario.Size = New System.Drawing.Size(45, 20)
        Me.txeHorario.TabIndex = 62
        Me.txeHorario.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.SystemColors.Control
        Me.Label14.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.Location = New System.Drawing.Point(134, 19)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(33, 13)
        Me.Label14.TabIndex = 64
        Me.Label14.Text = "Hora"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.SystemColors.Control
        Me.Label13.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(8, 19)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(30, 13)
        Me.Label13.TabIndex = 63
        Me.Label13.Text = "Data"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.BackColor = System.Drawing.SystemColors.Control
        Me.Label22.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label22.Location = New System.Drawing.Point(8, 195)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(81, 13)
        Me.Label22.TabIndex = 59
        Me.Label22.Text = "Telefone CNES"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.BackColor = System.Drawing.SystemColors.Control
        Me.Label21.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label21.Location = New System.Drawing.Point(21, 219)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(68, 13)
        Me.Label21.TabIndex = 58
        Me.Label21.Text = "E-Mail CNES"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.SystemColors.Control
        Me.Label17.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label17.Location = New System.Drawing.Point(237, 195)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(104, 13)
        Me.Label17.TabIndex = 57
        Me.Label17.Text = "Cód. Unidade CNES"
        '
        'lblTpAfast
        '
        Me.lblTpAfast.AutoSize = True
        Me.lblTpAfast.BackColor = System.Drawing.SystemColors.Control
        Me.lblTpAfast.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTpAfast.ForeColor = System.Drawing.Color.Blue
        Me.lblTpAfast.Location = New System.Drawing.Point(278, 116)
        Me.lblTpAfast.Name = "lblTpAfast"
        Me.lblTpAfast.Size = New System.Drawing.Size(54, 13)
        Me.lblTpAfast.TabIndex = 50
        Me.lblTpAfast.Text = "lblTpAfast"
        '
        'Label16
        '
        Me.Label16.Appearance = VBLibrary.VB6AppearanceConstants.vbFlat
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.SystemColors.Window
        Me.Label16.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label16.Location = New System.Drawing.Point(274, 95)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(90, 13)
        Me.Label16.TabIndex = 49
        Me.Label16.Text = "Tipo Afastamento"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.SystemColors.Control
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label15.Location = New System.Drawing.Point(9, 236)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(65, 13)
        Me.Label15.TabIndex = 46
        Me.Label15.Text = "Observação"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.SystemColors.Control
        Me.Label11.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(121, 152)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(314, 13)
        Me.Label11.TabIndex = 45
        Me.Label11.Text = "Unidade de Atendimento Médico          (Preenchimento Opcional)"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(277, 71)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(87, 13)
        Me.Label10.TabIndex = 44
        Me.Label10.Text = "Data de Registro"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.BackColor = System.Drawing.SystemColors.Control
        Me.Label27.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label27.Location = New System.Drawing.Point(96, 50)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(108, 13)
        Me.Label27.TabIndex = 1
        Me.Label27.Text = "Nro. Dias Tratamento"
        '
        'lblNomeMedico
        '
        Me.lblNomeMedico.AutoSize = True
        Me.lblNomeMedico.BackColor = System.Drawing.SystemColors.Control
        Me.lblNomeMedico.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNomeMedico.ForeColor = System.Drawing.Color.Blue
        Me.lblNomeMedico.Location = New System.Drawing.Point(108, 336)
        Me.lblNomeMedico.Name = "lblNomeMedico"
        Me.lblNomeMedico.Size = New System.Drawing.Size(80, 13)
        Me.lblNomeMedico.TabIndex = 42
        Me.lblNomeMedico.Text = "lblNomeMedico"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.BackColor = System.Drawing.SystemColors.Control
        Me.Label34.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label34.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label34.Location = New System.Drawing.Point(9, 316)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(86, 13)
        Me.Label34.TabIndex = 41
        Me.Label34.Text = "Médico/Dentista"
        '
        'lblEncaminhamento
        '
        Me.lblEncaminhamento.BackColor = System.Drawing.SystemColors.Control
        Me.lblEncaminhamento.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEncaminhamento.ForeColor = System.Drawing.Color.Blue
        Me.lblEncaminhamento.Location = New System.Drawing.Point(219, 134)
        Me.lblEncaminhamento.Name = "lblEncaminhamento"
        Me.lblEncaminhamento.Size = New System.Drawing.Size(235, 13)
        Me.lblEncaminhamento.TabIndex = 39
        Me.lblEncaminhamento.Text = "lblEncaminhamento"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(12, 132)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(89, 13)
        Me.Label9.TabIndex = 38
        Me.Label9.Text = "Encaminhamento"
        '
        'SSTab1_TabPage2
        '
        Me.SSTab1_TabPage2.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage2.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage2.Name = "SSTab1_TabPage2"
        Me.SSTab1_TabPage2.Size = New System.Drawing.Size(465, 357)
        Me.SSTab1_TabPage2.TabIndex = 2
        Me.SSTab1_TabPage2.Text = "Providências   "
        '
        'SSTab1_TabPage3
        '
        Me.SSTab1_TabPage3.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage3.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage3.Name = "SSTab1_TabPage3"
        Me.SSTab1_TabPage3.Size = New System.Drawing.Size(465, 357)
        Me.SSTab1_TabPage3.TabIndex = 3
        Me.SSTab1_TabPage3.Text = "Medicamentos"
        '
        'Shape1
        '
        Me.Shape1.Container = Me.SSTab1_TabPage1
        Me.Shape1.Height = 1095.0!
        Me.Shape1.Left = 4020.0!
        Me.Shape1.Name = "Shape1"
        Me.Shape1.Name6 = "Shape1"
        Me.Shape1.ParentForm = Me
        Me.Shape1.Top = 904.5454!
        Me.Shape1.Width = 2835.0!
        '
        'CRTBAR1
        '
        Me.CRTBAR1.Align = VBLibrary.VBRUN.AlignConstants.vbAlignTop
        Me.CRTBAR1.BackColor = System.Drawing.SystemColors.Control
        Me.CRTBAR1.Dock = System.Windows.Forms.DockStyle.Top
        Me.CRTBAR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CRTBAR1.Location = New System.Drawing.Point(0, 49)
        Me.CRTBAR1.Name = "CRTBAR1"
        Me.CRTBAR1.Size = New System.Drawing.Size(656, 39)
        Me.CRTBAR1.TabIndex = 56
        '
        'f77Atestado
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.vbFixedSingle
        Me.ClientSize = New System.Drawing.Size(656, 581)
        Me.Controls.Add(Me.CRTBAR1)
        Me.Controls.Add(Me.Picture1)
        Me.Controls.Add(Me.cmdAfastamentos)
        Me.Controls.Add(Me.CRMATR1)
        Me.Controls.Add(Me.cmdDoencas)
        Me.Controls.Add(Me.grConslt)
        Me.Controls.Add(Me.PL1)
        Me.Controls.Add(Me.SSTab1)
        Me.HelpContextID = 70307000
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(15, 65)
        Me.MaxButton = False
        Me.MDIChild = True
        Me.Name = "f77Atestado"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Tag = "7201000"
        Me.Text = "Mapas/Exames"
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Picture1.ResumeLayout(False)
        Me.Picture1.PerformLayout()
        CType(Me.CRMATR1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grConslt, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PL1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SSTab1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SSTab1.ResumeLayout(False)
        Me.SSTab1_TabPage1.ResumeLayout(False)
        Me.SSTab1_TabPage1.PerformLayout()
        Me.Frame3.ResumeLayout(False)
        CType(Me.Shape1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

	End Sub
	Public WithEvents Picture1 As VBLibrary.VB6PictureBox
	Public WithEvents Label96 As VBLibrary.VB6Label
	Public WithEvents lblTitulo As VBLibrary.VB6Label
	Public WithEvents cmdAfastamentos As VBLibrary.VB6CommandButton
	Public WithEvents CRMATR1 As CRSelMat80.CRMATR
	Public WithEvents cmdDoencas As VBLibrary.VB6CommandButton
	Public WithEvents grConslt As VBLibrary.VB6MSFlexGrid
	Public WithEvents PL1 As CRPLst80.PL
	Public WithEvents SSTab1 As VBLibrary.VB6SSTab
    Public WithEvents SSTab1_TabPage0 As System.Windows.Forms.TabPage
    Public WithEvents SSTab1_TabPage1 As System.Windows.Forms.TabPage
	Public WithEvents Frame3 As VBLibrary.VB6Frame
	Public WithEvents opTpAtend_001 As VBLibrary.VB6OptionButton
	Public WithEvents opTpAtend_000 As VBLibrary.VB6OptionButton
	Public WithEvents cmdPlst_006 As VBLibrary.VB6CommandButton
	Public WithEvents txTel As VBLibrary.VB6TextBox
	Public WithEvents txEMail As VBLibrary.VB6TextBox
	Public WithEvents txESCodCNES As VBLibrary.VB6TextBox
	Public WithEvents txTipoAfastamento As VBLibrary.VB6TextBox
	Public WithEvents cmdPlst_002 As VBLibrary.VB6CommandButton
	Public WithEvents txObservacao As VBLibrary.VB6TextBox
	Public WithEvents txUnidAtendMedico As VBLibrary.VB6TextBox
	Public WithEvents chkInternacao As VBLibrary.VB6CheckBox
	Public WithEvents cmdPlst_001 As VBLibrary.VB6CommandButton
	Public WithEvents cmdPlst_000 As VBLibrary.VB6CommandButton
	Public WithEvents txNroDiasAfast As VBLibrary.VB6TextBox
	Public WithEvents chkEmiteCAT As VBLibrary.VB6CheckBox
	Public WithEvents chkEmiteAtestado As VBLibrary.VB6CheckBox
	Public WithEvents txCodMedico As VBLibrary.VB6TextBox
	Public WithEvents chkAfastamento As VBLibrary.VB6CheckBox
	Public WithEvents txCodEncam As VBLibrary.VB6TextBox
	Public WithEvents cmdSalvaAvl As VBLibrary.VB6CommandButton
	Public WithEvents txeDataAfast As VBLibrary.VB6MaskEdBox
	Public WithEvents txeDataConsulta As VBLibrary.VB6MaskEdBox
	Public WithEvents txeHorario As VBLibrary.VB6MaskEdBox
    Public WithEvents Label14 As VBLibrary.VB6Label
    Public WithEvents Label13 As VBLibrary.VB6Label
    Public WithEvents Label22 As VBLibrary.VB6Label
    Public WithEvents Label21 As VBLibrary.VB6Label
    Public WithEvents Label17 As VBLibrary.VB6Label
	Public WithEvents Shape1 As VBLibrary.VB6Shape
    Public WithEvents lblTpAfast As VBLibrary.VB6Label
    Public WithEvents Label16 As VBLibrary.VB6Label
    Public WithEvents Label15 As VBLibrary.VB6Label
    Public WithEvents Label11 As VBLibrary.VB6Label
    Public WithEvents Label10 As VBLibrary.VB6Label
    Public WithEvents Label27 As VBLibrary.VB6Label
    Public WithEvents lblNomeMedico As VBLibrary.VB6Label
    Public WithEvents Label34 As VBLibrary.VB6Label
    Public WithEvents lblEncaminhamento As VBLibrary.VB6Label
    Public WithEvents Label9 As VBLibrary.VB6Label
    Public WithEvents SSTab1_TabPage2 As System.Windows.Forms.TabPage
    Public WithEvents SSTab1_TabPage3 As System.Windows.Forms.TabPage
	Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
#End Region 
End Class
