Imports VBLibrary

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class f76MapaExameIndivEdita
    Inherits VB6Form

    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        MyBase.New()
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> Protected Overrides Sub InitializeComponents()
        MyBase.ObjectIsInitializing = True
        InitializeComponent()
        MyBase.ObjectIsInitializing = False
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    Private components As System.ComponentModel.IContainer
    Public cmdPlistArray As VB6ControlArray(Of VB6CommandButton)
    Public optCond As VB6ControlArray(Of VB6OptionButton)
    Public WithEvents Picture1 As VB6PictureBox
    Public WithEvents Label7 As VB6Label
    Public WithEvents Label6 As VB6Label
    Public WithEvents CRMATR1 As CRSelMat80.CRMATR
    Public WithEvents SSTab1 As VB6SSTab
    Public WithEvents SSTab1_TabPage0 As System.Windows.Forms.TabPage
    Public WithEvents frFaixaEtaria As VB6Frame
    Public WithEvents txCplMenor18 As VB6TextBox
    Public WithEvents txCpl18a45 As VB6TextBox
    Public WithEvents txCplMaior45 As VB6TextBox
    Public WithEvents Label11 As VB6Label
    Public WithEvents Label12 As VB6Label
    Public WithEvents Label13 As VB6Label
    Public WithEvents cbPeriodicidade As VB6ComboBox
    Public WithEvents frExCompl As VB6Frame
    Public WithEvents chkComplPartExPosAdm As VB6CheckBox
    Public WithEvents chkComplPartExAdm As VB6CheckBox
    Public WithEvents chkComplPartExDem As VB6CheckBox
    Public WithEvents chkComplPartExPer As VB6CheckBox
    Public WithEvents chkComplPartExRet As VB6CheckBox
    Public WithEvents chkComplPartExTrc As VB6CheckBox
    Public WithEvents lblPeriodicidade As VB6Label
    Public WithEvents Label20 As VB6Label
    Public WithEvents SSTab1_TabPage1 As System.Windows.Forms.TabPage
    Public WithEvents Frame3 As VB6Frame
    Public WithEvents txRsc1e2 As VB6TextBox
    Public WithEvents txRsc3e4 As VB6TextBox
    Public WithEvents Label10 As VB6Label
    Public WithEvents Label9 As VB6Label
    Public WithEvents Frame2 As VB6Frame
    Public WithEvents txRetorno As VB6TextBox
    Public WithEvents Label4 As VB6Label
    Public WithEvents Frame1 As VB6Frame
    Public WithEvents txMenor18 As VB6TextBox
    Public WithEvents tx18a45 As VB6TextBox
    Public WithEvents txMaior45 As VB6TextBox
    Public WithEvents Label3 As VB6Label
    Public WithEvents Label1 As VB6Label
    Public WithEvents Label2 As VB6Label
    Public WithEvents cmdPLst As VB6CommandButton
    Public WithEvents txCodExame As VB6TextBox
    Public WithEvents PL1 As CRPLst80.PL
    Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
    Public WithEvents lblNomeExame As VB6Label
    Public WithEvents Label8 As VB6Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f76MapaExameIndivEdita))
        Me.Picture1 = New VBLibrary.VB6PictureBox()
        Me.Label6 = New VBLibrary.VB6Label()
        Me.Label7 = New VBLibrary.VB6Label()
        Me.CRMATR1 = New CRSelMat80.CRMATR()
        Me.SSTab1 = New VBLibrary.VB6SSTab()
        Me.SSTab1_TabPage0 = New System.Windows.Forms.TabPage()
        Me.frFaixaEtaria = New VBLibrary.VB6Frame()
        Me.txCplMenor18 = New VBLibrary.VB6TextBox()
        Me.txCpl18a45 = New VBLibrary.VB6TextBox()
        Me.txCplMaior45 = New VBLibrary.VB6TextBox()
        Me.Label11 = New VBLibrary.VB6Label()
        Me.Label12 = New VBLibrary.VB6Label()
        Me.Label13 = New VBLibrary.VB6Label()
        Me.cbPeriodicidade = New VBLibrary.VB6ComboBox()
        Me.frExCompl = New VBLibrary.VB6Frame()
        Me.chkComplPartExPosAdm = New VBLibrary.VB6CheckBox()
        Me.chkComplPartExAdm = New VBLibrary.VB6CheckBox()
        Me.chkComplPartExDem = New VBLibrary.VB6CheckBox()
        Me.chkComplPartExPer = New VBLibrary.VB6CheckBox()
        Me.chkComplPartExRet = New VBLibrary.VB6CheckBox()
        Me.chkComplPartExTrc = New VBLibrary.VB6CheckBox()
        Me.lblPeriodicidade = New VBLibrary.VB6Label()
        Me.Label20 = New VBLibrary.VB6Label()
        Me.SSTab1_TabPage1 = New System.Windows.Forms.TabPage()
        Me.Frame3 = New VBLibrary.VB6Frame()
        Me.txRsc1e2 = New VBLibrary.VB6TextBox()
        Me.txRsc3e4 = New VBLibrary.VB6TextBox()
        Me.Label10 = New VBLibrary.VB6Label()
        Me.Label9 = New VBLibrary.VB6Label()
        Me.Frame2 = New VBLibrary.VB6Frame()
        Me.txRetorno = New VBLibrary.VB6TextBox()
        Me.Label4 = New VBLibrary.VB6Label()
        Me.Frame1 = New VBLibrary.VB6Frame()
        Me.txMenor18 = New VBLibrary.VB6TextBox()
        Me.tx18a45 = New VBLibrary.VB6TextBox()
        Me.txMaior45 = New VBLibrary.VB6TextBox()
        Me.Label3 = New VBLibrary.VB6Label()
        Me.Label1 = New VBLibrary.VB6Label()
        Me.Label2 = New VBLibrary.VB6Label()
        Me.cmdPLst = New VBLibrary.VB6CommandButton()
        Me.txCodExame = New VBLibrary.VB6TextBox()
        Me.PL1 = New CRPLst80.PL()
        Me.CRTBAR1 = New CRToolBar80.CRTBAR()
        Me.lblNomeExame = New VBLibrary.VB6Label()
        Me.Label8 = New VBLibrary.VB6Label()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Picture1.SuspendLayout()
        CType(Me.CRMATR1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SSTab1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SSTab1.SuspendLayout()
        Me.SSTab1_TabPage0.SuspendLayout()
        Me.frFaixaEtaria.SuspendLayout()
        Me.frExCompl.SuspendLayout()
        Me.SSTab1_TabPage1.SuspendLayout()
        Me.Frame3.SuspendLayout()
        Me.Frame2.SuspendLayout()
        Me.Frame1.SuspendLayout()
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
        Me.Picture1.Controls.Add(Me.Label6)
        Me.Picture1.Controls.Add(Me.Label7)
        Me.Picture1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Picture1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Picture1.Location = New System.Drawing.Point(0, 0)
        Me.Picture1.Name = "Picture1"
        Me.Picture1.Size = New System.Drawing.Size(710, 49)
        Me.Picture1.TabIndex = 39
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(8, 4)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(203, 13)
        Me.Label6.TabIndex = 40
        Me.Label6.Text = "Mapeamento Individual de Exames"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(24, 24)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(250, 13)
        Me.Label7.TabIndex = 41
        Me.Label7.Text = "Manutenção do mapeamento individual de exames."
        '
        'CRMATR1
        '
        Me.CRMATR1.BackColor = System.Drawing.SystemColors.Control
        Me.CRMATR1.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.CRMATR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CRMATR1.Location = New System.Drawing.Point(4, 88)
        Me.CRMATR1.MaximumSize = New System.Drawing.Size(694, 98)
        Me.CRMATR1.MinimumSize = New System.Drawing.Size(414, 76)
        Me.CRMATR1.Name = "CRMATR1"
        Me.CRMATR1.ScaleMode = VBLibrary.VBRUN.ScaleModeConstants.vbPixels
        Me.CRMATR1.Size = New System.Drawing.Size(694, 76)
        Me.CRMATR1.TabIndex = 38
        '
        'SSTab1
        '
        Me.SSTab1.Controls.Add(Me.SSTab1_TabPage0)
        Me.SSTab1.Controls.Add(Me.SSTab1_TabPage1)
        Me.SSTab1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1.ItemSize = New System.Drawing.Size(62, 20)
        Me.SSTab1.Location = New System.Drawing.Point(8, 200)
        Me.SSTab1.Multiline = True
        Me.SSTab1.Name = "SSTab1"
        Me.SSTab1.SelectedIndex = 0
        Me.SSTab1.ShowToolTips = True
        Me.SSTab1.Size = New System.Drawing.Size(693, 185)
        Me.SSTab1.SizeMode = System.Windows.Forms.TabSizeMode.FillToRight
        Me.SSTab1.Tab = 0
        Me.SSTab1.TabCaptionAlignment = System.Drawing.StringAlignment.Center
        Me.SSTab1.TabIndex = 12
        Me.SSTab1.TabMaxWidth = 0.0!
        '
        'SSTab1_TabPage0
        '
        Me.SSTab1_TabPage0.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage0.Controls.Add(Me.frFaixaEtaria)
        Me.SSTab1_TabPage0.Controls.Add(Me.cbPeriodicidade)
        Me.SSTab1_TabPage0.Controls.Add(Me.frExCompl)
        Me.SSTab1_TabPage0.Controls.Add(Me.lblPeriodicidade)
        Me.SSTab1_TabPage0.Controls.Add(Me.Label20)
        Me.SSTab1_TabPage0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage0.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage0.Name = "SSTab1_TabPage0"
        Me.SSTab1_TabPage0.Size = New System.Drawing.Size(685, 157)
        Me.SSTab1_TabPage0.TabIndex = 0
        Me.SSTab1_TabPage0.Text = "Exame Complementar"
        '
        'frFaixaEtaria
        '
        Me.frFaixaEtaria.BackColor = System.Drawing.SystemColors.Control
        Me.frFaixaEtaria.Controls.Add(Me.txCplMenor18)
        Me.frFaixaEtaria.Controls.Add(Me.txCpl18a45)
        Me.frFaixaEtaria.Controls.Add(Me.txCplMaior45)
        Me.frFaixaEtaria.Controls.Add(Me.Label11)
        Me.frFaixaEtaria.Controls.Add(Me.Label12)
        Me.frFaixaEtaria.Controls.Add(Me.Label13)
        Me.frFaixaEtaria.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frFaixaEtaria.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frFaixaEtaria.Location = New System.Drawing.Point(208, 8)
        Me.frFaixaEtaria.Name = "frFaixaEtaria"
        Me.frFaixaEtaria.Size = New System.Drawing.Size(473, 49)
        Me.frFaixaEtaria.TabIndex = 44
        Me.frFaixaEtaria.TabStop = False
        Me.frFaixaEtaria.Text = "Faixa Etária do Exame Complementar (Meses)"
        '
        'txCplMenor18
        '
        Me.txCplMenor18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txCplMenor18.Location = New System.Drawing.Point(120, 20)
        Me.txCplMenor18.MaxLength = 2
        Me.txCplMenor18.Name = "txCplMenor18"
        Me.txCplMenor18.Size = New System.Drawing.Size(41, 20)
        Me.txCplMenor18.TabIndex = 47
        Me.txCplMenor18.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txCpl18a45
        '
        Me.txCpl18a45.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txCpl18a45.Location = New System.Drawing.Point(276, 20)
        Me.txCpl18a45.MaxLength = 2
        Me.txCpl18a45.Name = "txCpl18a45"
        Me.txCpl18a45.Size = New System.Drawing.Size(41, 20)
        Me.txCpl18a45.TabIndex = 46
        Me.txCpl18a45.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txCplMaior45
        '
        Me.txCplMaior45.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txCplMaior45.Location = New System.Drawing.Point(420, 20)
        Me.txCplMaior45.MaxLength = 2
        Me.txCplMaior45.Name = "txCplMaior45"
        Me.txCplMaior45.Size = New System.Drawing.Size(41, 20)
        Me.txCplMaior45.TabIndex = 45
        Me.txCplMaior45.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.SystemColors.Control
        Me.Label11.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(12, 23)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(104, 13)
        Me.Label11.TabIndex = 50
        Me.Label11.Text = "Menores de 18 anos"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.SystemColors.Control
        Me.Label12.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(172, 23)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(97, 13)
        Me.Label12.TabIndex = 49
        Me.Label12.Text = "Entre 18 e 45 anos"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.SystemColors.Control
        Me.Label13.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(324, 23)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(92, 13)
        Me.Label13.TabIndex = 48
        Me.Label13.Text = "Acima de 45 anos"
        '
        'cbPeriodicidade
        '
        Me.cbPeriodicidade.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbPeriodicidade.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbPeriodicidade.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbPeriodicidade.Location = New System.Drawing.Point(12, 28)
        Me.cbPeriodicidade.Name = "cbPeriodicidade"
        Me.cbPeriodicidade.Size = New System.Drawing.Size(181, 21)
        Me.cbPeriodicidade.Style = VBLibrary.VBRUN.ComboBoxConstants.vbComboDropdownList
        Me.cbPeriodicidade.TabIndex = 36
        '
        'frExCompl
        '
        Me.frExCompl.BackColor = System.Drawing.SystemColors.Control
        Me.frExCompl.Controls.Add(Me.chkComplPartExPosAdm)
        Me.frExCompl.Controls.Add(Me.chkComplPartExAdm)
        Me.frExCompl.Controls.Add(Me.chkComplPartExDem)
        Me.frExCompl.Controls.Add(Me.chkComplPartExPer)
        Me.frExCompl.Controls.Add(Me.chkComplPartExRet)
        Me.frExCompl.Controls.Add(Me.chkComplPartExTrc)
        Me.frExCompl.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frExCompl.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frExCompl.Location = New System.Drawing.Point(12, 60)
        Me.frExCompl.Name = "frExCompl"
        Me.frExCompl.Size = New System.Drawing.Size(669, 57)
        Me.frExCompl.TabIndex = 26
        Me.frExCompl.TabStop = False
        Me.frExCompl.Text = "Composição Exames Ocupacionais"
        '
        'chkComplPartExPosAdm
        '
        Me.chkComplPartExPosAdm.BackColor = System.Drawing.SystemColors.Control
        Me.chkComplPartExPosAdm.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkComplPartExPosAdm.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkComplPartExPosAdm.Location = New System.Drawing.Point(116, 24)
        Me.chkComplPartExPosAdm.Name = "chkComplPartExPosAdm"
        Me.chkComplPartExPosAdm.Size = New System.Drawing.Size(118, 17)
        Me.chkComplPartExPosAdm.TabIndex = 43
        Me.chkComplPartExPosAdm.Text = "Pós-Admissional"
        Me.chkComplPartExPosAdm.UseVisualStyleBackColor = False
        '
        'chkComplPartExAdm
        '
        Me.chkComplPartExAdm.BackColor = System.Drawing.SystemColors.Control
        Me.chkComplPartExAdm.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkComplPartExAdm.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkComplPartExAdm.Location = New System.Drawing.Point(8, 24)
        Me.chkComplPartExAdm.Name = "chkComplPartExAdm"
        Me.chkComplPartExAdm.Size = New System.Drawing.Size(98, 17)
        Me.chkComplPartExAdm.TabIndex = 1
        Me.chkComplPartExAdm.Text = "Admissional"
        Me.chkComplPartExAdm.UseVisualStyleBackColor = False
        '
        'chkComplPartExDem
        '
        Me.chkComplPartExDem.BackColor = System.Drawing.SystemColors.Control
        Me.chkComplPartExDem.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkComplPartExDem.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkComplPartExDem.Location = New System.Drawing.Point(248, 24)
        Me.chkComplPartExDem.Name = "chkComplPartExDem"
        Me.chkComplPartExDem.Size = New System.Drawing.Size(98, 17)
        Me.chkComplPartExDem.TabIndex = 2
        Me.chkComplPartExDem.Text = "Demissional"
        Me.chkComplPartExDem.UseVisualStyleBackColor = False
        '
        'chkComplPartExPer
        '
        Me.chkComplPartExPer.BackColor = System.Drawing.SystemColors.Control
        Me.chkComplPartExPer.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkComplPartExPer.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkComplPartExPer.Location = New System.Drawing.Point(356, 24)
        Me.chkComplPartExPer.Name = "chkComplPartExPer"
        Me.chkComplPartExPer.Size = New System.Drawing.Size(86, 17)
        Me.chkComplPartExPer.TabIndex = 3
        Me.chkComplPartExPer.Text = "Periódico"
        Me.chkComplPartExPer.UseVisualStyleBackColor = False
        '
        'chkComplPartExRet
        '
        Me.chkComplPartExRet.BackColor = System.Drawing.SystemColors.Control
        Me.chkComplPartExRet.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkComplPartExRet.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkComplPartExRet.Location = New System.Drawing.Point(448, 24)
        Me.chkComplPartExRet.Name = "chkComplPartExRet"
        Me.chkComplPartExRet.Size = New System.Drawing.Size(82, 17)
        Me.chkComplPartExRet.TabIndex = 4
        Me.chkComplPartExRet.Text = "Retorno"
        Me.chkComplPartExRet.UseVisualStyleBackColor = False
        '
        'chkComplPartExTrc
        '
        Me.chkComplPartExTrc.BackColor = System.Drawing.SystemColors.Control
        Me.chkComplPartExTrc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkComplPartExTrc.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkComplPartExTrc.Location = New System.Drawing.Point(536, 24)
        Me.chkComplPartExTrc.Name = "chkComplPartExTrc"
        Me.chkComplPartExTrc.Size = New System.Drawing.Size(130, 17)
        Me.chkComplPartExTrc.TabIndex = 5
        Me.chkComplPartExTrc.Text = "Mudança de Função"
        Me.chkComplPartExTrc.UseVisualStyleBackColor = False
        '
        'lblPeriodicidade
        '
        Me.lblPeriodicidade.AutoSize = True
        Me.lblPeriodicidade.BackColor = System.Drawing.SystemColors.Control
        Me.lblPeriodicidade.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.lblPeriodicidade.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPeriodicidade.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPeriodicidade.Location = New System.Drawing.Point(9, 11)
        Me.lblPeriodicidade.Name = "lblPeriodicidade"
        Me.lblPeriodicidade.Size = New System.Drawing.Size(71, 13)
        Me.lblPeriodicidade.TabIndex = 37
        Me.lblPeriodicidade.Text = "Periodicidade"
        '
        'Label20
        '
        Me.Label20.BackColor = System.Drawing.SystemColors.Control
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.Blue
        Me.Label20.Location = New System.Drawing.Point(352, 16)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(153, 45)
        Me.Label20.TabIndex = 25
        Me.Label20.Text = "Conjunto das Habilidades e/ou Conhecimentos desenvolvidos por este curso"
        '
        'SSTab1_TabPage1
        '
        Me.SSTab1_TabPage1.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage1.Controls.Add(Me.Frame3)
        Me.SSTab1_TabPage1.Controls.Add(Me.Frame2)
        Me.SSTab1_TabPage1.Controls.Add(Me.Frame1)
        Me.SSTab1_TabPage1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage1.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage1.Name = "SSTab1_TabPage1"
        Me.SSTab1_TabPage1.Size = New System.Drawing.Size(685, 157)
        Me.SSTab1_TabPage1.TabIndex = 1
        Me.SSTab1_TabPage1.Text = "Exame Ocupacional"
        '
        'Frame3
        '
        Me.Frame3.BackColor = System.Drawing.SystemColors.Control
        Me.Frame3.Controls.Add(Me.txRsc1e2)
        Me.Frame3.Controls.Add(Me.txRsc3e4)
        Me.Frame3.Controls.Add(Me.Label10)
        Me.Frame3.Controls.Add(Me.Label9)
        Me.Frame3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame3.Location = New System.Drawing.Point(12, 102)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.Size = New System.Drawing.Size(545, 48)
        Me.Frame3.TabIndex = 33
        Me.Frame3.TabStop = False
        Me.Frame3.Text = "Exame Médico Demissional (Dias após último exame ocupacional)"
        '
        'txRsc1e2
        '
        Me.txRsc1e2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txRsc1e2.Location = New System.Drawing.Point(180, 20)
        Me.txRsc1e2.MaxLength = 3
        Me.txRsc1e2.Name = "txRsc1e2"
        Me.txRsc1e2.Size = New System.Drawing.Size(41, 20)
        Me.txRsc1e2.TabIndex = 10
        Me.txRsc1e2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txRsc3e4
        '
        Me.txRsc3e4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txRsc3e4.Location = New System.Drawing.Point(428, 20)
        Me.txRsc3e4.MaxLength = 3
        Me.txRsc3e4.Name = "txRsc3e4"
        Me.txRsc3e4.Size = New System.Drawing.Size(41, 20)
        Me.txRsc3e4.TabIndex = 11
        Me.txRsc3e4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(12, 23)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(161, 13)
        Me.Label10.TabIndex = 35
        Me.Label10.Text = "Empresa de Grau de Risco 1 e 2"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(255, 23)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(161, 13)
        Me.Label9.TabIndex = 34
        Me.Label9.Text = "Empresa de Grau de Risco 3 e 4"
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.txRetorno)
        Me.Frame2.Controls.Add(Me.Label4)
        Me.Frame2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(300, 8)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Size = New System.Drawing.Size(257, 87)
        Me.Frame2.TabIndex = 31
        Me.Frame2.TabStop = False
        Me.Frame2.Text = "Exame Médico de Retorno"
        '
        'txRetorno
        '
        Me.txRetorno.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txRetorno.Location = New System.Drawing.Point(159, 41)
        Me.txRetorno.MaxLength = 3
        Me.txRetorno.Name = "txRetorno"
        Me.txRetorno.Size = New System.Drawing.Size(41, 20)
        Me.txRetorno.TabIndex = 9
        Me.txRetorno.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(12, 34)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(138, 28)
        Me.Label4.TabIndex = 32
        Me.Label4.Text = "Dias de afastamento para realização de novo exame:"
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.txMenor18)
        Me.Frame1.Controls.Add(Me.tx18a45)
        Me.Frame1.Controls.Add(Me.txMaior45)
        Me.Frame1.Controls.Add(Me.Label3)
        Me.Frame1.Controls.Add(Me.Label1)
        Me.Frame1.Controls.Add(Me.Label2)
        Me.Frame1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(12, 8)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Size = New System.Drawing.Size(253, 87)
        Me.Frame1.TabIndex = 27
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Periodicidade do Exame Periódico (Meses)"
        '
        'txMenor18
        '
        Me.txMenor18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txMenor18.Location = New System.Drawing.Point(192, 16)
        Me.txMenor18.MaxLength = 2
        Me.txMenor18.Name = "txMenor18"
        Me.txMenor18.Size = New System.Drawing.Size(41, 20)
        Me.txMenor18.TabIndex = 6
        Me.txMenor18.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tx18a45
        '
        Me.tx18a45.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tx18a45.Location = New System.Drawing.Point(192, 38)
        Me.tx18a45.MaxLength = 2
        Me.tx18a45.Name = "tx18a45"
        Me.tx18a45.Size = New System.Drawing.Size(41, 20)
        Me.tx18a45.TabIndex = 7
        Me.tx18a45.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txMaior45
        '
        Me.txMaior45.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txMaior45.Location = New System.Drawing.Point(192, 60)
        Me.txMaior45.MaxLength = 2
        Me.txMaior45.Name = "txMaior45"
        Me.txMaior45.Size = New System.Drawing.Size(41, 20)
        Me.txMaior45.TabIndex = 8
        Me.txMaior45.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(14, 19)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(174, 13)
        Me.Label3.TabIndex = 30
        Me.Label3.Text = "Colaboradores menores de 18 anos"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(14, 41)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(167, 13)
        Me.Label1.TabIndex = 29
        Me.Label1.Text = "Colaboradores entre 18 e 45 anos"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(14, 63)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(162, 13)
        Me.Label2.TabIndex = 28
        Me.Label2.Text = "Colaboradores acima de 45 anos"
        '
        'cmdPLst
        '
        Me.cmdPLst.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPLst.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPLst.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPLst.Location = New System.Drawing.Point(211, 171)
        Me.cmdPLst.Name = "cmdPLst"
        Me.cmdPLst.Picture = CType(resources.GetObject("cmdPLst.Picture"), System.Drawing.Image)
        Me.cmdPLst.Size = New System.Drawing.Size(24, 22)
        Me.cmdPLst.TabIndex = 0
        Me.cmdPLst.Text = "..."
        Me.cmdPLst.UseVisualStyleBackColor = False
        '
        'txCodExame
        '
        Me.txCodExame.Enabled = False
        Me.txCodExame.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txCodExame.Location = New System.Drawing.Point(107, 172)
        Me.txCodExame.MaxLength = 10
        Me.txCodExame.Name = "txCodExame"
        Me.txCodExame.Size = New System.Drawing.Size(100, 20)
        Me.txCodExame.TabIndex = 13
        '
        'PL1
        '
        Me.PL1.BackColor = System.Drawing.SystemColors.Control
        Me.PL1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PL1.InvisibleAtRuntime = True
        Me.PL1.KeyPreview = True
        Me.PL1.Location = New System.Drawing.Point(512, 168)
        Me.PL1.Name = "PL1"
        Me.PL1.Size = New System.Drawing.Size(22, 22)
        Me.PL1.TabIndex = 40
        '
        'CRTBAR1
        '
        Me.CRTBAR1.Align = VBLibrary.VBRUN.AlignConstants.vbAlignTop
        Me.CRTBAR1.BackColor = System.Drawing.SystemColors.Control
        Me.CRTBAR1.Dock = System.Windows.Forms.DockStyle.Top
        Me.CRTBAR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CRTBAR1.Location = New System.Drawing.Point(0, 49)
        Me.CRTBAR1.Name = "CRTBAR1"
        Me.CRTBAR1.Size = New System.Drawing.Size(710, 39)
        Me.CRTBAR1.TabIndex = 42
        '
        'lblNomeExame
        '
        Me.lblNomeExame.AutoSize = True
        Me.lblNomeExame.BackColor = System.Drawing.SystemColors.Control
        Me.lblNomeExame.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.lblNomeExame.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNomeExame.ForeColor = System.Drawing.Color.Blue
        Me.lblNomeExame.Location = New System.Drawing.Point(239, 176)
        Me.lblNomeExame.Name = "lblNomeExame"
        Me.lblNomeExame.Size = New System.Drawing.Size(77, 13)
        Me.lblNomeExame.TabIndex = 15
        Me.lblNomeExame.Text = "lblNomeExame"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(12, 175)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(90, 13)
        Me.Label8.TabIndex = 14
        Me.Label8.Text = "Código do Exame"
        '
        'f76MapaExameIndivEdita
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.vbFixedSingle
        Me.ClientSize = New System.Drawing.Size(710, 393)
        Me.Controls.Add(Me.CRTBAR1)
        Me.Controls.Add(Me.Picture1)
        Me.Controls.Add(Me.CRMATR1)
        Me.Controls.Add(Me.SSTab1)
        Me.Controls.Add(Me.cmdPLst)
        Me.Controls.Add(Me.txCodExame)
        Me.Controls.Add(Me.PL1)
        Me.Controls.Add(Me.lblNomeExame)
        Me.Controls.Add(Me.Label8)
        Me.HelpContextID = 70203000
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(289, 144)
        Me.MaxButton = False
        Me.MinButton = False
        Me.MinimizeBox = False
        Me.Name = "f76MapaExameIndivEdita"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Tag = "8302000"
        Me.Text = "Edição Mapeamento Individual de Exames"
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Picture1.ResumeLayout(False)
        Me.Picture1.PerformLayout()
        CType(Me.CRMATR1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SSTab1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SSTab1.ResumeLayout(False)
        Me.SSTab1_TabPage0.ResumeLayout(False)
        Me.SSTab1_TabPage0.PerformLayout()
        Me.frFaixaEtaria.ResumeLayout(False)
        Me.frFaixaEtaria.PerformLayout()
        Me.frExCompl.ResumeLayout(False)
        Me.SSTab1_TabPage1.ResumeLayout(False)
        Me.Frame3.ResumeLayout(False)
        Me.Frame3.PerformLayout()
        Me.Frame2.ResumeLayout(False)
        Me.Frame2.PerformLayout()
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        CType(Me.PL1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
