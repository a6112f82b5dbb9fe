<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class f77GSELotacaoVinc
#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponents()
    End Sub
    <System.Diagnostics.DebuggerNonUserCode()> Protected Overrides Sub InitializeComponents()
        MyBase.ObjectIsInitializing = True
        InitializeComponent()
        MyBase.ObjectIsInitializing = False
    End Sub
    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        Try
            If Disposing Then
                If Not components Is Nothing Then
                    components.Dispose()
                End If
            End If
        Finally
            MyBase.Dispose(Disposing)
        End Try
    End Sub
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Public WithEvents Picture1 As VBLibrary.VB6PictureBox
    Public WithEvents Label17 As VBLibrary.VB6Label
    Public WithEvents Label20 As VBLibrary.VB6Label
    Public WithEvents txDenominacao As VBLibrary.VB6TextBox
    Public WithEvents txCodArea As VBLibrary.VB6TextBox
    Public WithEvents grCot As VBLibrary.VB6MSFlexGrid
    Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
    Public WithEvents Label2 As VBLibrary.VB6Label
    Public WithEvents Label1 As VBLibrary.VB6Label
    Public WithEvents grCargo As VBLibrary.VB6MSFlexGrid
    Public WithEvents Label3 As VBLibrary.VB6Label
    Public WithEvents cmdFiltros As VBLibrary.VB6CommandButton
    Public WithEvents FrmFiltros As VBLibrary.VB6Frame
    Public WithEvents Frame3 As VBLibrary.VB6Frame
    Public WithEvents opCargo As VBLibrary.VB6OptionButton
    Public WithEvents opLotac As VBLibrary.VB6OptionButton
    Public WithEvents Frame2 As VBLibrary.VB6Frame
    Public WithEvents cmdBuscaCodigo As VBLibrary.VB6CommandButton
    Public WithEvents txArgCodigo As VBLibrary.VB6TextBox
    Public WithEvents Label5 As VBLibrary.VB6Label
    Public WithEvents Frame1 As VBLibrary.VB6Frame
    Public WithEvents cmdBuscaNome As VBLibrary.VB6CommandButton
    Public WithEvents txArgNome As VBLibrary.VB6TextBox
    Public WithEvents optQQPosicao As VBLibrary.VB6OptionButton
    Public WithEvents optInicio As VBLibrary.VB6OptionButton
    Public WithEvents Label4 As VBLibrary.VB6Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Picture1 = New VBLibrary.VB6PictureBox()
        Me.Label20 = New VBLibrary.VB6Label()
        Me.Label17 = New VBLibrary.VB6Label()
        Me.txDenominacao = New VBLibrary.VB6TextBox()
        Me.txCodArea = New VBLibrary.VB6TextBox()
        Me.grCot = New VBLibrary.VB6MSFlexGrid()
        Me.CRTBAR1 = New CRToolBar80.CRTBAR()
        Me.Label2 = New VBLibrary.VB6Label()
        Me.Label1 = New VBLibrary.VB6Label()
        Me.grCargo = New VBLibrary.VB6MSFlexGrid()
        Me.Label3 = New VBLibrary.VB6Label()
        Me.cmdFiltros = New VBLibrary.VB6CommandButton()
        Me.FrmFiltros = New VBLibrary.VB6Frame()
        Me.Frame3 = New VBLibrary.VB6Frame()
        Me.opCargo = New VBLibrary.VB6OptionButton()
        Me.opLotac = New VBLibrary.VB6OptionButton()
        Me.Frame2 = New VBLibrary.VB6Frame()
        Me.cmdBuscaCodigo = New VBLibrary.VB6CommandButton()
        Me.txArgCodigo = New VBLibrary.VB6TextBox()
        Me.Label5 = New VBLibrary.VB6Label()
        Me.Frame1 = New VBLibrary.VB6Frame()
        Me.cmdBuscaNome = New VBLibrary.VB6CommandButton()
        Me.txArgNome = New VBLibrary.VB6TextBox()
        Me.optQQPosicao = New VBLibrary.VB6OptionButton()
        Me.optInicio = New VBLibrary.VB6OptionButton()
        Me.Label4 = New VBLibrary.VB6Label()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Picture1.SuspendLayout()
        CType(Me.grCot, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grCargo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FrmFiltros.SuspendLayout()
        Me.Frame3.SuspendLayout()
        Me.Frame2.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Picture1
        '
        Me.Picture1.BackColor = System.Drawing.SystemColors.Window
        Me.Picture1.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbFixedSingle
        Me.Picture1.Controls.Add(Me.Label20)
        Me.Picture1.Controls.Add(Me.Label17)
        Me.Picture1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Picture1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Picture1.Location = New System.Drawing.Point(0, 0)
        Me.Picture1.Name = "Picture1"
        Me.Picture1.Size = New System.Drawing.Size(941, 49)
        Me.Picture1.TabIndex = 5
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.BackColor = System.Drawing.SystemColors.Control
        Me.Label20.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label20.Location = New System.Drawing.Point(8, 4)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(74, 13)
        Me.Label20.TabIndex = 6
        Me.Label20.Text = "Vinculação "
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.SystemColors.Control
        Me.Label17.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label17.Location = New System.Drawing.Point(32, 24)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(316, 13)
        Me.Label17.TabIndex = 7
        Me.Label17.Text = "Vincula os grupos homogênios  de exposição (GHE) às Lotações."
        '
        'txDenominacao
        '
        Me.txDenominacao.Enabled = False
        Me.txDenominacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txDenominacao.Location = New System.Drawing.Point(168, 112)
        Me.txDenominacao.Name = "txDenominacao"
        Me.txDenominacao.Size = New System.Drawing.Size(283, 20)
        Me.txDenominacao.TabIndex = 1
        '
        'txCodArea
        '
        Me.txCodArea.Enabled = False
        Me.txCodArea.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txCodArea.Location = New System.Drawing.Point(8, 112)
        Me.txCodArea.Name = "txCodArea"
        Me.txCodArea.Size = New System.Drawing.Size(137, 20)
        Me.txCodArea.TabIndex = 0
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
        Me.grCot.FixedCols = 0
        Me.grCot.FocusRect = VBLibrary.MSFlexGridLib.FocusRectSettings.flexFocusNone
        Me.grCot.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grCot.ForeColorFixed = System.Drawing.Color.Empty
        Me.grCot.ForeColorSel = System.Drawing.Color.Empty
        Me.grCot.FormatString = Nothing
        Me.grCot.GridColor = System.Drawing.Color.Empty
        Me.grCot.GridColorFixed = System.Drawing.Color.Empty
        Me.grCot.GridLines = VBLibrary.MSFlexGridLib.GridLineSettings.flexGridNone
        Me.grCot.GridLinesFixed = VBLibrary.MSFlexGridLib.GridLineSettings.flexGridNone
        Me.grCot.GridLineWidth = 0
        Me.grCot.HighLight = VBLibrary.MSFlexGridLib.HighLightSettings.flexHighlightNever
        Me.grCot.Location = New System.Drawing.Point(8, 139)
        Me.grCot.Name = "grCot"
        Me.grCot.Redraw = False
        Me.grCot.Size = New System.Drawing.Size(443, 397)
        Me.grCot.TabIndex = 4
        '
        'CRTBAR1
        '
        Me.CRTBAR1.Align = VBLibrary.VBRUN.AlignConstants.vbAlignTop
        Me.CRTBAR1.AutoRedraw = True
        Me.CRTBAR1.BackColor = System.Drawing.SystemColors.Control
        Me.CRTBAR1.Dock = System.Windows.Forms.DockStyle.Top
        Me.CRTBAR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CRTBAR1.Location = New System.Drawing.Point(0, 49)
        Me.CRTBAR1.Name = "CRTBAR1"
        Me.CRTBAR1.Size = New System.Drawing.Size(941, 39)
        Me.CRTBAR1.TabIndex = 8
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(165, 96)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(73, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Denominação"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(5, 96)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(81, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Código do GHE"
        '
        'grCargo
        '
        Me.grCargo.AllowBigSelection = False
        Me.grCargo.AllowUserResizing = VBLibrary.MSFlexGridLib.AllowUserResizeSettings.flexResizeColumns
        Me.grCargo.Appearance = VBLibrary.MSFlexGridLib.AppearanceSettings.flexFlat
        Me.grCargo.BackColorBkg = System.Drawing.Color.Empty
        Me.grCargo.BackColorFixed = System.Drawing.Color.Empty
        Me.grCargo.BackColorSel = System.Drawing.Color.Empty
        Me.grCargo.BorderStyle = VBLibrary.MSFlexGridLib.BorderStyleSettings.flexBorderNone
        Me.grCargo.Enabled = False
        Me.grCargo.FixedCols = 0
        Me.grCargo.FocusRect = VBLibrary.MSFlexGridLib.FocusRectSettings.flexFocusNone
        Me.grCargo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grCargo.ForeColorFixed = System.Drawing.Color.Empty
        Me.grCargo.ForeColorSel = System.Drawing.Color.Empty
        Me.grCargo.FormatString = Nothing
        Me.grCargo.GridColor = System.Drawing.Color.Empty
        Me.grCargo.GridColorFixed = System.Drawing.Color.Empty
        Me.grCargo.GridLines = VBLibrary.MSFlexGridLib.GridLineSettings.flexGridNone
        Me.grCargo.GridLinesFixed = VBLibrary.MSFlexGridLib.GridLineSettings.flexGridNone
        Me.grCargo.GridLineWidth = 0
        Me.grCargo.HighLight = VBLibrary.MSFlexGridLib.HighLightSettings.flexHighlightNever
        Me.grCargo.Location = New System.Drawing.Point(483, 139)
        Me.grCargo.Name = "grCargo"
        Me.grCargo.Redraw = False
        Me.grCargo.Size = New System.Drawing.Size(443, 397)
        Me.grCargo.TabIndex = 11
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Blue
        Me.Label3.Location = New System.Drawing.Point(480, 112)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(121, 17)
        Me.Label3.TabIndex = 12
        Me.Label3.Text = "Cargos Vinculados"
        '
        'cmdFiltros
        '
        Me.cmdFiltros.BackColor = System.Drawing.SystemColors.Control
        Me.cmdFiltros.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdFiltros.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdFiltros.Location = New System.Drawing.Point(837, 106)
        Me.cmdFiltros.Name = "cmdFiltros"
        Me.cmdFiltros.Size = New System.Drawing.Size(89, 25)
        Me.cmdFiltros.TabIndex = 13
        Me.cmdFiltros.Text = "Filtros"
        Me.cmdFiltros.UseVisualStyleBackColor = False
        '
        'FrmFiltros
        '
        Me.FrmFiltros.BackColor = System.Drawing.SystemColors.Control
        Me.FrmFiltros.Controls.Add(Me.Frame3)
        Me.FrmFiltros.Controls.Add(Me.Frame2)
        Me.FrmFiltros.Controls.Add(Me.Frame1)
        Me.FrmFiltros.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrmFiltros.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrmFiltros.Location = New System.Drawing.Point(267, 160)
        Me.FrmFiltros.Name = "FrmFiltros"
        Me.FrmFiltros.Size = New System.Drawing.Size(401, 225)
        Me.FrmFiltros.TabIndex = 14
        Me.FrmFiltros.TabStop = False
        Me.FrmFiltros.Visible = False
        '
        'Frame3
        '
        Me.Frame3.BackColor = System.Drawing.SystemColors.Control
        Me.Frame3.Controls.Add(Me.opCargo)
        Me.Frame3.Controls.Add(Me.opLotac)
        Me.Frame3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame3.Location = New System.Drawing.Point(8, 8)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.Size = New System.Drawing.Size(385, 41)
        Me.Frame3.TabIndex = 23
        Me.Frame3.TabStop = False
        Me.Frame3.Text = "Filtro"
        '
        'opCargo
        '
        Me.opCargo.BackColor = System.Drawing.SystemColors.Control
        Me.opCargo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opCargo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opCargo.Location = New System.Drawing.Point(200, 15)
        Me.opCargo.Name = "opCargo"
        Me.opCargo.Size = New System.Drawing.Size(117, 19)
        Me.opCargo.TabIndex = 25
        Me.opCargo.TabStop = True
        Me.opCargo.Text = "Cargo"
        Me.opCargo.UseVisualStyleBackColor = False
        '
        'opLotac
        '
        Me.opLotac.BackColor = System.Drawing.SystemColors.Control
        Me.opLotac.Checked = True
        Me.opLotac.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opLotac.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opLotac.Location = New System.Drawing.Point(56, 16)
        Me.opLotac.Name = "opLotac"
        Me.opLotac.Size = New System.Drawing.Size(121, 19)
        Me.opLotac.TabIndex = 24
        Me.opLotac.TabStop = True
        Me.opLotac.Text = "Lotação"
        Me.opLotac.UseVisualStyleBackColor = False
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.cmdBuscaCodigo)
        Me.Frame2.Controls.Add(Me.txArgCodigo)
        Me.Frame2.Controls.Add(Me.Label5)
        Me.Frame2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(8, 160)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Size = New System.Drawing.Size(385, 57)
        Me.Frame2.TabIndex = 14
        Me.Frame2.TabStop = False
        Me.Frame2.Text = "Busca por Código (Alfanumérico)"
        '
        'cmdBuscaCodigo
        '
        Me.cmdBuscaCodigo.BackColor = System.Drawing.SystemColors.Control
        Me.cmdBuscaCodigo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdBuscaCodigo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdBuscaCodigo.Location = New System.Drawing.Point(288, 22)
        Me.cmdBuscaCodigo.Name = "cmdBuscaCodigo"
        Me.cmdBuscaCodigo.Size = New System.Drawing.Size(81, 25)
        Me.cmdBuscaCodigo.TabIndex = 22
        Me.cmdBuscaCodigo.Text = "Busca"
        Me.cmdBuscaCodigo.UseVisualStyleBackColor = False
        '
        'txArgCodigo
        '
        Me.txArgCodigo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txArgCodigo.Location = New System.Drawing.Point(80, 24)
        Me.txArgCodigo.MaxLength = 18
        Me.txArgCodigo.Name = "txArgCodigo"
        Me.txArgCodigo.Size = New System.Drawing.Size(201, 20)
        Me.txArgCodigo.TabIndex = 21
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(16, 24)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(63, 17)
        Me.Label5.TabIndex = 20
        Me.Label5.Text = "Argumento"
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.cmdBuscaNome)
        Me.Frame1.Controls.Add(Me.txArgNome)
        Me.Frame1.Controls.Add(Me.optQQPosicao)
        Me.Frame1.Controls.Add(Me.optInicio)
        Me.Frame1.Controls.Add(Me.Label4)
        Me.Frame1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(8, 56)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Size = New System.Drawing.Size(385, 102)
        Me.Frame1.TabIndex = 13
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Busca por Nome"
        '
        'cmdBuscaNome
        '
        Me.cmdBuscaNome.BackColor = System.Drawing.SystemColors.Control
        Me.cmdBuscaNome.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdBuscaNome.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdBuscaNome.Location = New System.Drawing.Point(288, 70)
        Me.cmdBuscaNome.Name = "cmdBuscaNome"
        Me.cmdBuscaNome.Size = New System.Drawing.Size(81, 25)
        Me.cmdBuscaNome.TabIndex = 19
        Me.cmdBuscaNome.Text = "Busca"
        Me.cmdBuscaNome.UseVisualStyleBackColor = False
        '
        'txArgNome
        '
        Me.txArgNome.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txArgNome.Location = New System.Drawing.Point(80, 72)
        Me.txArgNome.MaxLength = 70
        Me.txArgNome.Name = "txArgNome"
        Me.txArgNome.Size = New System.Drawing.Size(201, 20)
        Me.txArgNome.TabIndex = 18
        '
        'optQQPosicao
        '
        Me.optQQPosicao.BackColor = System.Drawing.SystemColors.Control
        Me.optQQPosicao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optQQPosicao.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optQQPosicao.Location = New System.Drawing.Point(16, 48)
        Me.optQQPosicao.Name = "optQQPosicao"
        Me.optQQPosicao.Size = New System.Drawing.Size(353, 17)
        Me.optQQPosicao.TabIndex = 16
        Me.optQQPosicao.TabStop = True
        Me.optQQPosicao.Text = "Argumento em Qualquer Posição"
        Me.optQQPosicao.UseVisualStyleBackColor = False
        '
        'optInicio
        '
        Me.optInicio.BackColor = System.Drawing.SystemColors.Control
        Me.optInicio.Checked = True
        Me.optInicio.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optInicio.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optInicio.Location = New System.Drawing.Point(16, 24)
        Me.optInicio.Name = "optInicio"
        Me.optInicio.Size = New System.Drawing.Size(353, 17)
        Me.optInicio.TabIndex = 15
        Me.optInicio.TabStop = True
        Me.optInicio.Text = "Iniciando pelo Argumento"
        Me.optInicio.UseVisualStyleBackColor = False
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(16, 72)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(63, 17)
        Me.Label4.TabIndex = 17
        Me.Label4.Text = "Argumento"
        '
        'f77GSELotacaoVinc
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.vbFixedSingle
        Me.ClientSize = New System.Drawing.Size(941, 545)
        Me.Controls.Add(Me.FrmFiltros)
        Me.Controls.Add(Me.cmdFiltros)
        Me.Controls.Add(Me.grCargo)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.CRTBAR1)
        Me.Controls.Add(Me.Picture1)
        Me.Controls.Add(Me.txDenominacao)
        Me.Controls.Add(Me.txCodArea)
        Me.Controls.Add(Me.grCot)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.HelpContextID = 10114100
        Me.Location = New System.Drawing.Point(70, 68)
        Me.MaxButton = False
        Me.MinButton = False
        Me.MinimizeBox = False
        Me.Name = "f77GSELotacaoVinc"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Grupos Homogênios de Exposição (GHE) - Lotações"
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Picture1.ResumeLayout(False)
        Me.Picture1.PerformLayout()
        CType(Me.grCot, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grCargo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FrmFiltros.ResumeLayout(False)
        Me.Frame3.ResumeLayout(False)
        Me.Frame2.ResumeLayout(False)
        Me.Frame2.PerformLayout()
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region
End Class
