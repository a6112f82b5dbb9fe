<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class f76ExameMedInfQI
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponents()
	End Sub
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overrides Sub InitializeComponents()
		Me.ObjectIsInitializing = True
		InitializeComponent()
		cmdPLst = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)(New VBLibrary.VB6CommandButton() {cmdPLst_001, cmdPLst_000})
		Me.ObjectIsInitializing = False
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		Try
			If Disposing AndAlso components IsNot Nothing Then
				components.Dispose()
			End If
		Finally
			MyBase.Dispose(Disposing)
		End Try
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public cmdPLst As VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)
	Public WithEvents cmdPLst_001 As VBLibrary.VB6CommandButton
	Public WithEvents txCodProcedimento As VBLibrary.VB6TextBox
	Public WithEvents cmdPLst_000 As VBLibrary.VB6CommandButton
	Public WithEvents txCodMonitBiologica As VBLibrary.VB6TextBox
	Public WithEvents Picture1 As VBLibrary.VB6PictureBox
	Public WithEvents Label10 As VBLibrary.VB6Label
	Public WithEvents Label9 As VBLibrary.VB6Label
	Public WithEvents txInterpretacao As VBLibrary.VB6TextBox
	Public WithEvents txAmostragem As VBLibrary.VB6TextBox
	Public WithEvents txVR As VBLibrary.VB6TextBox
	Public WithEvents cbMatBiologico As VBLibrary.VB6ComboBox
	Public WithEvents txAgQuimico As VBLibrary.VB6TextBox
	Public WithEvents txVigencia As VBLibrary.VB6TextBox
	Public WithEvents txMetodoAnalitico As VBLibrary.VB6TextBox
	Public WithEvents txIBMP As VBLibrary.VB6TextBox
	Public WithEvents txAnalise As VBLibrary.VB6TextBox
	Public WithEvents txObservacao As VBLibrary.VB6TextBox
	Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
	Public WithEvents PL1 As CRPLst80.PL
	Public WithEvents lblParecer As VBLibrary.VB6Label
	Public WithEvents Label16 As VBLibrary.VB6Label
	Public WithEvents lblCodProcedimento As VBLibrary.VB6Label
	Public WithEvents Label12 As VBLibrary.VB6Label
	Public WithEvents lblCodMonitBiologica As VBLibrary.VB6Label
	Public WithEvents lbDenominacao As VBLibrary.VB6Label
	Public WithEvents Label8 As VBLibrary.VB6Label
	Public WithEvents Label5 As VBLibrary.VB6Label
	Public WithEvents Label13 As VBLibrary.VB6Label
	Public WithEvents Label11 As VBLibrary.VB6Label
	Public WithEvents Label7 As VBLibrary.VB6Label
	Public WithEvents Label3 As VBLibrary.VB6Label
	Public WithEvents VR As VBLibrary.VB6Label
	Public WithEvents Label6 As VBLibrary.VB6Label
	Public WithEvents Label1 As VBLibrary.VB6Label
	Public WithEvents Label2 As VBLibrary.VB6Label
	Public WithEvents Label4 As VBLibrary.VB6Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f76ExameMedInfQI))
		Me.cmdPLst_001 = New VBLibrary.VB6CommandButton()
		Me.txCodProcedimento = New VBLibrary.VB6TextBox()
		Me.cmdPLst_000 = New VBLibrary.VB6CommandButton()
		Me.txCodMonitBiologica = New VBLibrary.VB6TextBox()
		Me.Picture1 = New VBLibrary.VB6PictureBox()
		Me.Label9 = New VBLibrary.VB6Label()
		Me.Label10 = New VBLibrary.VB6Label()
		Me.txInterpretacao = New VBLibrary.VB6TextBox()
		Me.txAmostragem = New VBLibrary.VB6TextBox()
		Me.txVR = New VBLibrary.VB6TextBox()
		Me.cbMatBiologico = New VBLibrary.VB6ComboBox()
		Me.txAgQuimico = New VBLibrary.VB6TextBox()
		Me.txVigencia = New VBLibrary.VB6TextBox()
		Me.txMetodoAnalitico = New VBLibrary.VB6TextBox()
		Me.txIBMP = New VBLibrary.VB6TextBox()
		Me.txAnalise = New VBLibrary.VB6TextBox()
		Me.txObservacao = New VBLibrary.VB6TextBox()
		Me.CRTBAR1 = New CRToolBar80.CRTBAR()
		Me.PL1 = New CRPLst80.PL()
		Me.lblParecer = New VBLibrary.VB6Label()
		Me.Label16 = New VBLibrary.VB6Label()
		Me.lblCodProcedimento = New VBLibrary.VB6Label()
		Me.Label12 = New VBLibrary.VB6Label()
		Me.lblCodMonitBiologica = New VBLibrary.VB6Label()
		Me.lbDenominacao = New VBLibrary.VB6Label()
		Me.Label8 = New VBLibrary.VB6Label()
		Me.Label5 = New VBLibrary.VB6Label()
		Me.Label13 = New VBLibrary.VB6Label()
		Me.Label11 = New VBLibrary.VB6Label()
		Me.Label7 = New VBLibrary.VB6Label()
		Me.Label3 = New VBLibrary.VB6Label()
		Me.VR = New VBLibrary.VB6Label()
		Me.Label6 = New VBLibrary.VB6Label()
		Me.Label1 = New VBLibrary.VB6Label()
		Me.Label2 = New VBLibrary.VB6Label()
		Me.Label4 = New VBLibrary.VB6Label()
		CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.Picture1.SuspendLayout()
		CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.PL1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'cmdPLst_001
		'
		Me.cmdPLst_001.BackColor = System.Drawing.SystemColors.Control
		Me.cmdPLst_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdPLst_001.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdPLst_001.Location = New System.Drawing.Point(202, 199)
		Me.cmdPLst_001.Name = "cmdPLst_001"
		Me.cmdPLst_001.Picture = CType(resources.GetObject("cmdPLst_001.Picture"), System.Drawing.Image)
		Me.cmdPLst_001.Size = New System.Drawing.Size(24, 22)
		Me.cmdPLst_001.TabIndex = 31
		Me.cmdPLst_001.Text = "..."
		Me.cmdPLst_001.UseVisualStyleBackColor = False
		'
		'txCodProcedimento
		'
		Me.txCodProcedimento.Enabled = False
		Me.txCodProcedimento.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txCodProcedimento.Location = New System.Drawing.Point(126, 200)
		Me.txCodProcedimento.Name = "txCodProcedimento"
		Me.txCodProcedimento.Size = New System.Drawing.Size(73, 20)
		Me.txCodProcedimento.TabIndex = 30
		'
		'cmdPLst_000
		'
		Me.cmdPLst_000.BackColor = System.Drawing.SystemColors.Control
		Me.cmdPLst_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdPLst_000.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdPLst_000.Location = New System.Drawing.Point(179, 143)
		Me.cmdPLst_000.Name = "cmdPLst_000"
		Me.cmdPLst_000.Picture = CType(resources.GetObject("cmdPLst_000.Picture"), System.Drawing.Image)
		Me.cmdPLst_000.Size = New System.Drawing.Size(24, 22)
		Me.cmdPLst_000.TabIndex = 0
		Me.cmdPLst_000.Text = "..."
		Me.cmdPLst_000.UseVisualStyleBackColor = False
		'
		'txCodMonitBiologica
		'
		Me.txCodMonitBiologica.Enabled = False
		Me.txCodMonitBiologica.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txCodMonitBiologica.Location = New System.Drawing.Point(115, 144)
		Me.txCodMonitBiologica.Name = "txCodMonitBiologica"
		Me.txCodMonitBiologica.Size = New System.Drawing.Size(61, 20)
		Me.txCodMonitBiologica.TabIndex = 27
		'
		'Picture1
		'
		Me.Picture1.AutoRedraw = True
		Me.Picture1.AutoSize = True
		Me.Picture1.BackColor = System.Drawing.SystemColors.Window
		Me.Picture1.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbFixedSingle
		Me.Picture1.Controls.Add(Me.Label9)
		Me.Picture1.Controls.Add(Me.Label10)
		Me.Picture1.Dock = System.Windows.Forms.DockStyle.Top
		Me.Picture1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Picture1.Location = New System.Drawing.Point(0, 0)
		Me.Picture1.Name = "Picture1"
		Me.Picture1.Size = New System.Drawing.Size(474, 49)
		Me.Picture1.TabIndex = 23
		'
		'Label9
		'
		Me.Label9.AutoSize = True
		Me.Label9.BackColor = System.Drawing.SystemColors.Control
		Me.Label9.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label9.Location = New System.Drawing.Point(8, 4)
		Me.Label9.Name = "Label9"
		Me.Label9.Size = New System.Drawing.Size(272, 13)
		Me.Label9.TabIndex = 24
		Me.Label9.Text = "Informações Complementares Exames Quadro I"
		'
		'Label10
		'
		Me.Label10.AutoSize = True
		Me.Label10.BackColor = System.Drawing.SystemColors.Control
		Me.Label10.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label10.Location = New System.Drawing.Point(24, 24)
		Me.Label10.Name = "Label10"
		Me.Label10.Size = New System.Drawing.Size(316, 13)
		Me.Label10.TabIndex = 25
		Me.Label10.Text = "Informações referentes aos exames complementares do Quadro I."
		'
		'txInterpretacao
		'
		Me.txInterpretacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txInterpretacao.Location = New System.Drawing.Point(116, 413)
		Me.txInterpretacao.MaxLength = 20
		Me.txInterpretacao.Name = "txInterpretacao"
		Me.txInterpretacao.Size = New System.Drawing.Size(101, 20)
		Me.txInterpretacao.TabIndex = 8
		'
		'txAmostragem
		'
		Me.txAmostragem.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txAmostragem.Location = New System.Drawing.Point(312, 389)
		Me.txAmostragem.MaxLength = 20
		Me.txAmostragem.Name = "txAmostragem"
		Me.txAmostragem.Size = New System.Drawing.Size(101, 20)
		Me.txAmostragem.TabIndex = 7
		'
		'txVR
		'
		Me.txVR.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txVR.Location = New System.Drawing.Point(116, 341)
		Me.txVR.MaxLength = 30
		Me.txVR.Name = "txVR"
		Me.txVR.Size = New System.Drawing.Size(167, 20)
		Me.txVR.TabIndex = 4
		'
		'cbMatBiologico
		'
		Me.cbMatBiologico.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cbMatBiologico.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.cbMatBiologico.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cbMatBiologico.Location = New System.Drawing.Point(116, 289)
		Me.cbMatBiologico.Name = "cbMatBiologico"
		Me.cbMatBiologico.Size = New System.Drawing.Size(209, 21)
		Me.cbMatBiologico.Style = VBLibrary.VBRUN.ComboBoxConstants.vbComboDropDownList
		Me.cbMatBiologico.TabIndex = 2
		'
		'txAgQuimico
		'
		Me.txAgQuimico.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txAgQuimico.Location = New System.Drawing.Point(116, 265)
		Me.txAgQuimico.MaxLength = 40
		Me.txAgQuimico.Name = "txAgQuimico"
		Me.txAgQuimico.Size = New System.Drawing.Size(341, 20)
		Me.txAgQuimico.TabIndex = 1
		'
		'txVigencia
		'
		Me.txVigencia.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txVigencia.Location = New System.Drawing.Point(312, 413)
		Me.txVigencia.MaxLength = 20
		Me.txVigencia.Name = "txVigencia"
		Me.txVigencia.Size = New System.Drawing.Size(101, 20)
		Me.txVigencia.TabIndex = 9
		'
		'txMetodoAnalitico
		'
		Me.txMetodoAnalitico.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txMetodoAnalitico.Location = New System.Drawing.Point(116, 389)
		Me.txMetodoAnalitico.MaxLength = 20
		Me.txMetodoAnalitico.Name = "txMetodoAnalitico"
		Me.txMetodoAnalitico.Size = New System.Drawing.Size(101, 20)
		Me.txMetodoAnalitico.TabIndex = 6
		'
		'txIBMP
		'
		Me.txIBMP.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txIBMP.Location = New System.Drawing.Point(116, 365)
		Me.txIBMP.MaxLength = 30
		Me.txIBMP.Name = "txIBMP"
		Me.txIBMP.Size = New System.Drawing.Size(167, 20)
		Me.txIBMP.TabIndex = 5
		'
		'txAnalise
		'
		Me.txAnalise.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txAnalise.Location = New System.Drawing.Point(116, 317)
		Me.txAnalise.MaxLength = 40
		Me.txAnalise.Name = "txAnalise"
		Me.txAnalise.Size = New System.Drawing.Size(341, 20)
		Me.txAnalise.TabIndex = 3
		'
		'txObservacao
		'
		Me.txObservacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txObservacao.Location = New System.Drawing.Point(12, 456)
		Me.txObservacao.MaxLength = 250
		Me.txObservacao.Multiline = True
		Me.txObservacao.Name = "txObservacao"
		Me.txObservacao.ScrollBars = VBLibrary.VBRUN.ScrollBarConstants.vbVertical
		Me.txObservacao.Size = New System.Drawing.Size(449, 51)
		Me.txObservacao.TabIndex = 10
		'
		'CRTBAR1
		'
		Me.CRTBAR1.Align = VBLibrary.VBRUN.AlignConstants.vbAlignTop
		Me.CRTBAR1.BackColor = System.Drawing.SystemColors.Control
		Me.CRTBAR1.Dock = System.Windows.Forms.DockStyle.Top
		Me.CRTBAR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CRTBAR1.Location = New System.Drawing.Point(0, 49)
		Me.CRTBAR1.Name = "CRTBAR1"
		Me.CRTBAR1.Size = New System.Drawing.Size(474, 39)
		Me.CRTBAR1.TabIndex = 26
		'
		'PL1
		'
		Me.PL1.BackColor = System.Drawing.SystemColors.Control
		Me.PL1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.PL1.InvisibleAtRuntime = True
		Me.PL1.KeyPreview = True
		Me.PL1.Location = New System.Drawing.Point(424, 353)
		Me.PL1.Name = "PL1"
		Me.PL1.Size = New System.Drawing.Size(22, 22)
		Me.PL1.TabIndex = 38
		'
		'lblParecer
		'
		Me.lblParecer.AutoSize = True
		Me.lblParecer.BackColor = System.Drawing.SystemColors.Control
		Me.lblParecer.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.lblParecer.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblParecer.ForeColor = System.Drawing.Color.Blue
		Me.lblParecer.Location = New System.Drawing.Point(240, 203)
		Me.lblParecer.Name = "lblParecer"
		Me.lblParecer.Size = New System.Drawing.Size(215, 13)
		Me.lblParecer.TabIndex = 36
		Me.lblParecer.Text = "(Destinado à Composição do ASO - eSocial)"
		'
		'Label16
		'
		Me.Label16.AutoSize = True
		Me.Label16.BackColor = System.Drawing.SystemColors.Control
		Me.Label16.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label16.Location = New System.Drawing.Point(10, 203)
		Me.Label16.Name = "Label16"
		Me.Label16.Size = New System.Drawing.Size(113, 13)
		Me.Label16.TabIndex = 35
		Me.Label16.Text = "Cód.Proc. Diagnóstico"
		'
		'lblCodProcedimento
		'
		Me.lblCodProcedimento.BackColor = System.Drawing.SystemColors.Control
		Me.lblCodProcedimento.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbFixedSingle
		Me.lblCodProcedimento.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblCodProcedimento.ForeColor = System.Drawing.Color.Blue
		Me.lblCodProcedimento.Location = New System.Drawing.Point(12, 224)
		Me.lblCodProcedimento.Name = "lblCodProcedimento"
		Me.lblCodProcedimento.Size = New System.Drawing.Size(445, 33)
		Me.lblCodProcedimento.TabIndex = 34
		'
		'Label12
		'
		Me.Label12.AutoSize = True
		Me.Label12.BackColor = System.Drawing.SystemColors.Control
		Me.Label12.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label12.Location = New System.Drawing.Point(10, 147)
		Me.Label12.Name = "Label12"
		Me.Label12.Size = New System.Drawing.Size(101, 13)
		Me.Label12.TabIndex = 29
		Me.Label12.Text = "Cód.Monit.Biológica"
		'
		'lblCodMonitBiologica
		'
		Me.lblCodMonitBiologica.BackColor = System.Drawing.SystemColors.Control
		Me.lblCodMonitBiologica.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbFixedSingle
		Me.lblCodMonitBiologica.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblCodMonitBiologica.ForeColor = System.Drawing.Color.Blue
		Me.lblCodMonitBiologica.Location = New System.Drawing.Point(12, 168)
		Me.lblCodMonitBiologica.Name = "lblCodMonitBiologica"
		Me.lblCodMonitBiologica.Size = New System.Drawing.Size(445, 17)
		Me.lblCodMonitBiologica.TabIndex = 28
		'
		'lbDenominacao
		'
		Me.lbDenominacao.BackColor = System.Drawing.SystemColors.Control
		Me.lbDenominacao.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbFixedSingle
		Me.lbDenominacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lbDenominacao.ForeColor = System.Drawing.Color.Blue
		Me.lbDenominacao.Location = New System.Drawing.Point(12, 108)
		Me.lbDenominacao.Name = "lbDenominacao"
		Me.lbDenominacao.Size = New System.Drawing.Size(445, 17)
		Me.lbDenominacao.TabIndex = 22
		'
		'Label8
		'
		Me.Label8.AutoSize = True
		Me.Label8.BackColor = System.Drawing.SystemColors.Control
		Me.Label8.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label8.Location = New System.Drawing.Point(261, 416)
		Me.Label8.Name = "Label8"
		Me.Label8.Size = New System.Drawing.Size(48, 13)
		Me.Label8.TabIndex = 21
		Me.Label8.Text = "Vigência"
		'
		'Label5
		'
		Me.Label5.AutoSize = True
		Me.Label5.BackColor = System.Drawing.SystemColors.Control
		Me.Label5.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label5.Location = New System.Drawing.Point(43, 416)
		Me.Label5.Name = "Label5"
		Me.Label5.Size = New System.Drawing.Size(70, 13)
		Me.Label5.TabIndex = 20
		Me.Label5.Text = "Interpretação"
		'
		'Label13
		'
		Me.Label13.AutoSize = True
		Me.Label13.BackColor = System.Drawing.SystemColors.Control
		Me.Label13.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label13.Location = New System.Drawing.Point(9, 91)
		Me.Label13.Name = "Label13"
		Me.Label13.Size = New System.Drawing.Size(77, 13)
		Me.Label13.TabIndex = 19
		Me.Label13.Text = "Exame Médico"
		'
		'Label11
		'
		Me.Label11.AutoSize = True
		Me.Label11.BackColor = System.Drawing.SystemColors.Control
		Me.Label11.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label11.Location = New System.Drawing.Point(29, 268)
		Me.Label11.Name = "Label11"
		Me.Label11.Size = New System.Drawing.Size(84, 13)
		Me.Label11.TabIndex = 18
		Me.Label11.Text = "Agente Químico"
		'
		'Label7
		'
		Me.Label7.AutoSize = True
		Me.Label7.BackColor = System.Drawing.SystemColors.Control
		Me.Label7.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label7.Location = New System.Drawing.Point(244, 392)
		Me.Label7.Name = "Label7"
		Me.Label7.Size = New System.Drawing.Size(65, 13)
		Me.Label7.TabIndex = 17
		Me.Label7.Text = "Amostragem"
		'
		'Label3
		'
		Me.Label3.AutoSize = True
		Me.Label3.BackColor = System.Drawing.SystemColors.Control
		Me.Label3.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label3.Location = New System.Drawing.Point(25, 392)
		Me.Label3.Name = "Label3"
		Me.Label3.Size = New System.Drawing.Size(88, 13)
		Me.Label3.TabIndex = 16
		Me.Label3.Text = "Método Analítico"
		'
		'VR
		'
		Me.VR.AutoSize = True
		Me.VR.BackColor = System.Drawing.SystemColors.Control
		Me.VR.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.VR.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.VR.ForeColor = System.Drawing.SystemColors.ControlText
		Me.VR.Location = New System.Drawing.Point(91, 344)
		Me.VR.Name = "VR"
		Me.VR.Size = New System.Drawing.Size(22, 13)
		Me.VR.TabIndex = 15
		Me.VR.Text = "VR"
		'
		'Label6
		'
		Me.Label6.AutoSize = True
		Me.Label6.BackColor = System.Drawing.SystemColors.Control
		Me.Label6.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label6.Location = New System.Drawing.Point(80, 368)
		Me.Label6.Name = "Label6"
		Me.Label6.Size = New System.Drawing.Size(33, 13)
		Me.Label6.TabIndex = 14
		Me.Label6.Text = "IBMP"
		'
		'Label1
		'
		Me.Label1.AutoSize = True
		Me.Label1.BackColor = System.Drawing.SystemColors.Control
		Me.Label1.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.Location = New System.Drawing.Point(38, 292)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(74, 13)
		Me.Label1.TabIndex = 13
		Me.Label1.Text = "Mat. Biológico"
		'
		'Label2
		'
		Me.Label2.AutoSize = True
		Me.Label2.BackColor = System.Drawing.SystemColors.Control
		Me.Label2.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label2.Location = New System.Drawing.Point(72, 320)
		Me.Label2.Name = "Label2"
		Me.Label2.Size = New System.Drawing.Size(41, 13)
		Me.Label2.TabIndex = 12
		Me.Label2.Text = "Análise"
		'
		'Label4
		'
		Me.Label4.AutoSize = True
		Me.Label4.BackColor = System.Drawing.SystemColors.Control
		Me.Label4.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label4.Location = New System.Drawing.Point(9, 440)
		Me.Label4.Name = "Label4"
		Me.Label4.Size = New System.Drawing.Size(65, 13)
		Me.Label4.TabIndex = 11
		Me.Label4.Text = "Observação"
		'
		'f76ExameMedInfQI
		'
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
		Me.AutoSize = True
		Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
		Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.vbFixedSingle
		Me.ClientSize = New System.Drawing.Size(474, 520)
		Me.Controls.Add(Me.CRTBAR1)
		Me.Controls.Add(Me.Picture1)
		Me.Controls.Add(Me.cmdPLst_001)
		Me.Controls.Add(Me.txCodProcedimento)
		Me.Controls.Add(Me.cmdPLst_000)
		Me.Controls.Add(Me.txCodMonitBiologica)
		Me.Controls.Add(Me.txInterpretacao)
		Me.Controls.Add(Me.txAmostragem)
		Me.Controls.Add(Me.txVR)
		Me.Controls.Add(Me.cbMatBiologico)
		Me.Controls.Add(Me.txAgQuimico)
		Me.Controls.Add(Me.txVigencia)
		Me.Controls.Add(Me.txMetodoAnalitico)
		Me.Controls.Add(Me.txIBMP)
		Me.Controls.Add(Me.txAnalise)
		Me.Controls.Add(Me.txObservacao)
		Me.Controls.Add(Me.PL1)
		Me.Controls.Add(Me.lblParecer)
		Me.Controls.Add(Me.Label16)
		Me.Controls.Add(Me.lblCodProcedimento)
		Me.Controls.Add(Me.Label12)
		Me.Controls.Add(Me.lblCodMonitBiologica)
		Me.Controls.Add(Me.lbDenominacao)
		Me.Controls.Add(Me.Label8)
		Me.Controls.Add(Me.Label5)
		Me.Controls.Add(Me.Label13)
		Me.Controls.Add(Me.Label11)
		Me.Controls.Add(Me.Label7)
		Me.Controls.Add(Me.Label3)
		Me.Controls.Add(Me.VR)
		Me.Controls.Add(Me.Label6)
		Me.Controls.Add(Me.Label1)
		Me.Controls.Add(Me.Label2)
		Me.Controls.Add(Me.Label4)
		Me.HelpContextID = 70101300
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Location = New System.Drawing.Point(96, 39)
		Me.MaxButton = False
		Me.MinButton = False
		Me.MinimizeBox = False
		Me.Name = "f76ExameMedInfQI"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
		Me.Text = "Exames Médicos"
		CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.Picture1.ResumeLayout(False)
		Me.Picture1.PerformLayout()
		CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.PL1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
#End Region 
End Class
