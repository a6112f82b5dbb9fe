<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class f76CEMConvocacao
#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponents()
    End Sub
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        MyBase.ObjectIsInitializing = True
        InitializeComponent()
        cmdPLst = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)(New VBLibrary.VB6CommandButton() {cmdPLst_000, cmdPLst_007, cmdPLst_002, cmdPLst_001})
        opOrdem = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {opOrdem_000, opOrdem_001})
        optArgNome = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {optArgNome_000, optArgNome_001})
        optBusca = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {optBusca_001, optBusca_000, optBusca_002})
        MyBase.ObjectIsInitializing = False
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
    Public cmdPLst As VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)
    Public opOrdem As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    Public optArgNome As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    Public optBusca As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
    Me.components = New System.ComponentModel.Container
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f76CEMConvocacao))
    Me.Picture1 = New VBLibrary.VB6PictureBox
    Me.Label7 = New VBLibrary.VB6Label
    Me.Label3 = New VBLibrary.VB6Label
    Me.cmdExclGeral = New VBLibrary.VB6CommandButton
    Me.cmdPLst_000 = New VBLibrary.VB6CommandButton
    Me.txCodLotacao = New VBLibrary.VB6TextBox
    Me.Frame3 = New VBLibrary.VB6Frame
    Me.txeDataInicio = New VBLibrary.VB6MaskEdBox
    Me.txeDataFinal = New VBLibrary.VB6MaskEdBox
    Me.Label4 = New VBLibrary.VB6Label
    Me.Label1 = New VBLibrary.VB6Label
    Me.frConvoc = New VBLibrary.VB6Frame
    Me.cmdPLst_007 = New VBLibrary.VB6CommandButton
    Me.txUnidade = New VBLibrary.VB6TextBox
    Me.CRMATR1 = New CRSelMat80.CRMATR
    Me.cmdPLst_002 = New VBLibrary.VB6CommandButton
    Me.txCodFicha = New VBLibrary.VB6TextBox
    Me.cbTpExmOcup = New VBLibrary.VB6ComboBox
    Me.txLocal = New VBLibrary.VB6TextBox
    Me.cmdPLst_001 = New VBLibrary.VB6CommandButton
    Me.txCodExameMedico = New VBLibrary.VB6TextBox
    Me.txObserv = New VBLibrary.VB6TextBox
    Me.txeData = New VBLibrary.VB6MaskEdBox
    Me.txeHorario = New VBLibrary.VB6MaskEdBox
    Me.Label16 = New VBLibrary.VB6Label
    Me.lblTpExame = New VBLibrary.VB6Label
    Me.lblCodFicha = New VBLibrary.VB6Label
    Me.Label15 = New VBLibrary.VB6Label
    Me.Label14 = New VBLibrary.VB6Label
    Me.Label13 = New VBLibrary.VB6Label
    Me.Label11 = New VBLibrary.VB6Label
    Me.lblDenom = New VBLibrary.VB6Label
    Me.Label12 = New VBLibrary.VB6Label
    Me.LWMatr = New VBLibrary.VB6TreeView
    Me.SSTab1 = New VBLibrary.VB6SSTab
    Me.SSTab1_TabPage0 = New System.Windows.Forms.TabPage
    Me.cbFilial = New VBLibrary.VB6ComboBox
    Me.cbTpPess = New VBLibrary.VB6ComboBox
    Me.txQuantos = New VBLibrary.VB6TextBox
    Me.Label5 = New VBLibrary.VB6Label
    Me.Label2 = New VBLibrary.VB6Label
    Me.Label8 = New VBLibrary.VB6Label
    Me.SSTab1_TabPage1 = New System.Windows.Forms.TabPage
    Me.cmdReset = New VBLibrary.VB6CommandButton
    Me.cmdBusca = New VBLibrary.VB6CommandButton
    Me.txMatrInicial = New VBLibrary.VB6TextBox
    Me.Frame1 = New VBLibrary.VB6Frame
    Me.optBusca_001 = New VBLibrary.VB6OptionButton
    Me.optBusca_000 = New VBLibrary.VB6OptionButton
    Me.optBusca_002 = New VBLibrary.VB6OptionButton
    Me.Label6 = New VBLibrary.VB6Label
    Me.lblFxMatr = New VBLibrary.VB6Label
    Me.SSTab1_TabPage2 = New System.Windows.Forms.TabPage
    Me.txArgumento = New VBLibrary.VB6TextBox
    Me.cmdBuscaNome = New VBLibrary.VB6CommandButton
    Me.optArgNome_000 = New VBLibrary.VB6OptionButton
    Me.optArgNome_001 = New VBLibrary.VB6OptionButton
    Me.Label9 = New VBLibrary.VB6Label
    Me.lblArgIni = New VBLibrary.VB6Label
    Me.SSTab1_TabPage3 = New System.Windows.Forms.TabPage
    Me.Frame2 = New VBLibrary.VB6Frame
    Me.opOrdem_000 = New VBLibrary.VB6OptionButton
    Me.opOrdem_001 = New VBLibrary.VB6OptionButton
    Me.PL1 = New CRPLst80.PL
    Me.CRTBAR1 = New CRToolBar80.CRTBAR
    Me.Shape1 = New VBLibrary.VB6Shape
    Me.Label10 = New VBLibrary.VB6Label
    Me.lblNomeLotacao = New VBLibrary.VB6Label
    CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.Picture1.SuspendLayout()
    Me.Frame3.SuspendLayout()
    Me.frConvoc.SuspendLayout()
    CType(Me.CRMATR1, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.SSTab1, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.SSTab1.SuspendLayout()
    Me.SSTab1_TabPage0.SuspendLayout()
    Me.SSTab1_TabPage1.SuspendLayout()
    Me.Frame1.SuspendLayout()
    Me.SSTab1_TabPage2.SuspendLayout()
    Me.SSTab1_TabPage3.SuspendLayout()
    Me.Frame2.SuspendLayout()
    CType(Me.PL1, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.Shape1, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.SuspendLayout()
    '
    'Picture1
    '
    Me.Picture1.AutoRedraw = True
    Me.Picture1.AutoSize = True
    Me.Picture1.BackColor = System.Drawing.SystemColors.Window
    Me.Picture1.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbFixedSingle
    Me.Picture1.Controls.Add(Me.Label7)
    Me.Picture1.Controls.Add(Me.Label3)
    Me.Picture1.Dock = System.Windows.Forms.DockStyle.Top
    Me.Picture1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Picture1.Location = New System.Drawing.Point(0, 0)
    Me.Picture1.Name = "Picture1"
    Me.Picture1.Size = New System.Drawing.Size(799, 49)
    Me.Picture1.TabIndex = 55
    '
    'Label7
    '
    Me.Label7.AutoSize = True
    Me.Label7.BackColor = System.Drawing.SystemColors.Control
    Me.Label7.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
    Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label7.Location = New System.Drawing.Point(8, 4)
    Me.Label7.Name = "Label7"
    Me.Label7.Size = New System.Drawing.Size(137, 13)
    Me.Label7.TabIndex = 57
    Me.Label7.Text = "Convocação Individual"
    '
    'Label3
    '
    Me.Label3.AutoSize = True
    Me.Label3.BackColor = System.Drawing.SystemColors.Control
    Me.Label3.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
    Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label3.Location = New System.Drawing.Point(24, 24)
    Me.Label3.Name = "Label3"
    Me.Label3.Size = New System.Drawing.Size(304, 13)
    Me.Label3.TabIndex = 56
    Me.Label3.Text = "Rotina de controle das convocações para os exames médicos."
    '
    'cmdExclGeral
    '
    Me.cmdExclGeral.BackColor = System.Drawing.SystemColors.Control
    Me.cmdExclGeral.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.cmdExclGeral.ForeColor = System.Drawing.SystemColors.ControlText
    Me.cmdExclGeral.Location = New System.Drawing.Point(579, 560)
    Me.cmdExclGeral.Name = "cmdExclGeral"
    Me.cmdExclGeral.Size = New System.Drawing.Size(205, 22)
    Me.cmdExclGeral.TabIndex = 50
    Me.cmdExclGeral.Text = "Inicialização da Lista de Convocados"
    Me.ToolTip1.SetToolTip(Me.cmdExclGeral, "Este comando remove todos os convocados, limpando a lista.")
    Me.cmdExclGeral.UseVisualStyleBackColor = False
    '
    'cmdPLst_000
    '
    Me.cmdPLst_000.BackColor = System.Drawing.SystemColors.Control
    Me.cmdPLst_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.cmdPLst_000.ForeColor = System.Drawing.SystemColors.ControlText
    Me.cmdPLst_000.Location = New System.Drawing.Point(608, 139)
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
    Me.txCodLotacao.Location = New System.Drawing.Point(472, 140)
    Me.txCodLotacao.Name = "txCodLotacao"
    Me.txCodLotacao.Size = New System.Drawing.Size(133, 20)
    Me.txCodLotacao.TabIndex = 41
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
    Me.Frame3.Location = New System.Drawing.Point(368, 90)
    Me.Frame3.Name = "Frame3"
    Me.Frame3.Size = New System.Drawing.Size(417, 45)
    Me.Frame3.TabIndex = 38
    Me.Frame3.TabStop = False
    Me.Frame3.Text = "Intervalo de datas para seleção das convocações:"
    '
    'txeDataInicio
    '
    Me.txeDataInicio.AllowPromptAsInput = False
    Me.txeDataInicio.ClipMode = VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
    Me.txeDataInicio.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
    Me.txeDataInicio.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.txeDataInicio.HidePromptOnLeave = True
    Me.txeDataInicio.Location = New System.Drawing.Point(88, 20)
    Me.txeDataInicio.Mask = "##/##/####"
    Me.txeDataInicio.Name = "txeDataInicio"
    Me.txeDataInicio.ResetOnPrompt = False
    Me.txeDataInicio.ResetOnSpace = False
    Me.txeDataInicio.Size = New System.Drawing.Size(81, 20)
    Me.txeDataInicio.TabIndex = 0
    Me.txeDataInicio.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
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
    Me.txeDataFinal.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
    '
    'Label4
    '
    Me.Label4.Appearance = VBLibrary.VB6AppearanceConstants.vbFlat
    Me.Label4.AutoSize = True
    Me.Label4.BackColor = System.Drawing.SystemColors.Control
    Me.Label4.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
    Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label4.ForeColor = System.Drawing.SystemColors.WindowText
    Me.Label4.Location = New System.Drawing.Point(50, 23)
    Me.Label4.Name = "Label4"
    Me.Label4.Size = New System.Drawing.Size(34, 13)
    Me.Label4.TabIndex = 40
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
    Me.Label1.Location = New System.Drawing.Point(223, 23)
    Me.Label1.Name = "Label1"
    Me.Label1.Size = New System.Drawing.Size(29, 13)
    Me.Label1.TabIndex = 39
    Me.Label1.Text = "Final"
    '
    'frConvoc
    '
    Me.frConvoc.BackColor = System.Drawing.SystemColors.Control
    Me.frConvoc.Controls.Add(Me.cmdPLst_007)
    Me.frConvoc.Controls.Add(Me.txUnidade)
    Me.frConvoc.Controls.Add(Me.CRMATR1)
    Me.frConvoc.Controls.Add(Me.cmdPLst_002)
    Me.frConvoc.Controls.Add(Me.txCodFicha)
    Me.frConvoc.Controls.Add(Me.cbTpExmOcup)
    Me.frConvoc.Controls.Add(Me.txLocal)
    Me.frConvoc.Controls.Add(Me.cmdPLst_001)
    Me.frConvoc.Controls.Add(Me.txCodExameMedico)
    Me.frConvoc.Controls.Add(Me.txObserv)
    Me.frConvoc.Controls.Add(Me.txeData)
    Me.frConvoc.Controls.Add(Me.txeHorario)
    Me.frConvoc.Controls.Add(Me.Label16)
    Me.frConvoc.Controls.Add(Me.lblTpExame)
    Me.frConvoc.Controls.Add(Me.lblCodFicha)
    Me.frConvoc.Controls.Add(Me.Label15)
    Me.frConvoc.Controls.Add(Me.Label14)
    Me.frConvoc.Controls.Add(Me.Label13)
    Me.frConvoc.Controls.Add(Me.Label11)
    Me.frConvoc.Controls.Add(Me.lblDenom)
    Me.frConvoc.Controls.Add(Me.Label12)
    Me.frConvoc.Enabled = False
    Me.frConvoc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.frConvoc.ForeColor = System.Drawing.SystemColors.ControlText
    Me.frConvoc.Location = New System.Drawing.Point(368, 176)
    Me.frConvoc.Name = "frConvoc"
    Me.frConvoc.Size = New System.Drawing.Size(423, 361)
    Me.frConvoc.TabIndex = 36
    Me.frConvoc.TabStop = False
    '
    'cmdPLst_007
    '
    Me.cmdPLst_007.BackColor = System.Drawing.SystemColors.Control
    Me.cmdPLst_007.DisabledPicture = CType(resources.GetObject("cmdPLst_007.DisabledPicture"), System.Drawing.Image)
    Me.cmdPLst_007.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.cmdPLst_007.ForeColor = System.Drawing.SystemColors.ControlText
    Me.cmdPLst_007.Location = New System.Drawing.Point(84, 215)
    Me.cmdPLst_007.Name = "cmdPLst_007"
    Me.cmdPLst_007.Picture = CType(resources.GetObject("cmdPLst_007.Picture"), System.Drawing.Image)
    Me.cmdPLst_007.Size = New System.Drawing.Size(24, 22)
    Me.cmdPLst_007.TabIndex = 60
    Me.cmdPLst_007.Text = "..."
    Me.cmdPLst_007.UseVisualStyleBackColor = False
    '
    'txUnidade
    '
    Me.txUnidade.Enabled = False
    Me.txUnidade.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.txUnidade.Location = New System.Drawing.Point(12, 216)
    Me.txUnidade.Name = "txUnidade"
    Me.txUnidade.Size = New System.Drawing.Size(69, 20)
    Me.txUnidade.TabIndex = 59
    Me.txUnidade.TabStop = False
    '
    'CRMATR1
    '
    Me.CRMATR1.BackColor = System.Drawing.SystemColors.Control
    Me.CRMATR1.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
    Me.CRMATR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.CRMATR1.Location = New System.Drawing.Point(7, 8)
    Me.CRMATR1.MaximumSize = New System.Drawing.Size(694, 98)
    Me.CRMATR1.MinimumSize = New System.Drawing.Size(414, 76)
    Me.CRMATR1.Name = "CRMATR1"
    Me.CRMATR1.ScaleMode = VBLibrary.VBRUN.ScaleModeConstants.vbPixels
    Me.CRMATR1.Size = New System.Drawing.Size(414, 98)
    Me.CRMATR1.TabIndex = 53
    '
    'cmdPLst_002
    '
    Me.cmdPLst_002.BackColor = System.Drawing.SystemColors.Control
    Me.cmdPLst_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.cmdPLst_002.ForeColor = System.Drawing.SystemColors.ControlText
    Me.cmdPLst_002.Location = New System.Drawing.Point(240, 167)
    Me.cmdPLst_002.Name = "cmdPLst_002"
    Me.cmdPLst_002.Picture = CType(resources.GetObject("cmdPLst_002.Picture"), System.Drawing.Image)
    Me.cmdPLst_002.Size = New System.Drawing.Size(24, 22)
    Me.cmdPLst_002.TabIndex = 7
    Me.cmdPLst_002.Text = "..."
    Me.cmdPLst_002.UseVisualStyleBackColor = False
    '
    'txCodFicha
    '
    Me.txCodFicha.Enabled = False
    Me.txCodFicha.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.txCodFicha.Location = New System.Drawing.Point(164, 168)
    Me.txCodFicha.Name = "txCodFicha"
    Me.txCodFicha.Size = New System.Drawing.Size(73, 20)
    Me.txCodFicha.TabIndex = 51
    '
    'cbTpExmOcup
    '
    Me.cbTpExmOcup.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.cbTpExmOcup.FlatStyle = System.Windows.Forms.FlatStyle.Flat
    Me.cbTpExmOcup.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.cbTpExmOcup.Location = New System.Drawing.Point(268, 168)
    Me.cbTpExmOcup.Name = "cbTpExmOcup"
    Me.cbTpExmOcup.Size = New System.Drawing.Size(129, 21)
    Me.cbTpExmOcup.Style = VBLibrary.VBRUN.ComboBoxConstants.vbComboDropdownList
    Me.cbTpExmOcup.TabIndex = 3
    '
    'txLocal
    '
    Me.txLocal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.txLocal.Location = New System.Drawing.Point(12, 260)
    Me.txLocal.MaxLength = 50
    Me.txLocal.Name = "txLocal"
    Me.txLocal.Size = New System.Drawing.Size(385, 20)
    Me.txLocal.TabIndex = 8
    '
    'cmdPLst_001
    '
    Me.cmdPLst_001.BackColor = System.Drawing.SystemColors.Control
    Me.cmdPLst_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.cmdPLst_001.ForeColor = System.Drawing.SystemColors.ControlText
    Me.cmdPLst_001.Location = New System.Drawing.Point(100, 123)
    Me.cmdPLst_001.Name = "cmdPLst_001"
    Me.cmdPLst_001.Picture = CType(resources.GetObject("cmdPLst_001.Picture"), System.Drawing.Image)
    Me.cmdPLst_001.Size = New System.Drawing.Size(24, 22)
    Me.cmdPLst_001.TabIndex = 4
    Me.cmdPLst_001.Text = "..."
    Me.cmdPLst_001.UseVisualStyleBackColor = False
    '
    'txCodExameMedico
    '
    Me.txCodExameMedico.Enabled = False
    Me.txCodExameMedico.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.txCodExameMedico.Location = New System.Drawing.Point(12, 124)
    Me.txCodExameMedico.MaxLength = 40
    Me.txCodExameMedico.Name = "txCodExameMedico"
    Me.txCodExameMedico.Size = New System.Drawing.Size(85, 20)
    Me.txCodExameMedico.TabIndex = 44
    Me.txCodExameMedico.TabStop = False
    '
    'txObserv
    '
    Me.txObserv.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.txObserv.Location = New System.Drawing.Point(12, 300)
    Me.txObserv.MaxLength = 250
    Me.txObserv.Multiline = True
    Me.txObserv.Name = "txObserv"
    Me.txObserv.ScrollBars = VBLibrary.VBRUN.ScrollBarConstants.vbVertical
    Me.txObserv.Size = New System.Drawing.Size(389, 49)
    Me.txObserv.TabIndex = 9
    '
    'txeData
    '
    Me.txeData.AllowPromptAsInput = False
    Me.txeData.ClipMode = VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
    Me.txeData.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
    Me.txeData.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.txeData.HidePromptOnLeave = True
    Me.txeData.Location = New System.Drawing.Point(12, 168)
    Me.txeData.Mask = "##/##/####"
    Me.txeData.Name = "txeData"
    Me.txeData.ResetOnPrompt = False
    Me.txeData.ResetOnSpace = False
    Me.txeData.Size = New System.Drawing.Size(81, 20)
    Me.txeData.TabIndex = 5
    Me.txeData.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
    '
    'txeHorario
    '
    Me.txeHorario.AllowPromptAsInput = False
    Me.txeHorario.ClipMode = VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
    Me.txeHorario.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
    Me.txeHorario.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.txeHorario.HidePromptOnLeave = True
    Me.txeHorario.Location = New System.Drawing.Point(100, 168)
    Me.txeHorario.Mask = "##:##"
    Me.txeHorario.Name = "txeHorario"
    Me.txeHorario.ResetOnPrompt = False
    Me.txeHorario.ResetOnSpace = False
    Me.txeHorario.Size = New System.Drawing.Size(49, 20)
    Me.txeHorario.TabIndex = 6
    Me.txeHorario.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
    '
    'Label16
    '
    Me.Label16.Appearance = VBLibrary.VB6AppearanceConstants.vbFlat
    Me.Label16.AutoSize = True
    Me.Label16.BackColor = System.Drawing.SystemColors.Window
    Me.Label16.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
    Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label16.ForeColor = System.Drawing.SystemColors.WindowText
    Me.Label16.Location = New System.Drawing.Point(9, 199)
    Me.Label16.Name = "Label16"
    Me.Label16.Size = New System.Drawing.Size(79, 13)
    Me.Label16.TabIndex = 61
    Me.Label16.Text = "Unidade CNES"
    '
    'lblTpExame
    '
    Me.lblTpExame.AutoSize = True
    Me.lblTpExame.BackColor = System.Drawing.SystemColors.Control
    Me.lblTpExame.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblTpExame.ForeColor = System.Drawing.SystemColors.ControlText
    Me.lblTpExame.Location = New System.Drawing.Point(265, 152)
    Me.lblTpExame.Name = "lblTpExame"
    Me.lblTpExame.Size = New System.Drawing.Size(28, 13)
    Me.lblTpExame.TabIndex = 54
    Me.lblTpExame.Text = "Tipo"
    '
    'lblCodFicha
    '
    Me.lblCodFicha.AutoSize = True
    Me.lblCodFicha.BackColor = System.Drawing.SystemColors.Control
    Me.lblCodFicha.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
    Me.lblCodFicha.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblCodFicha.ForeColor = System.Drawing.SystemColors.ControlText
    Me.lblCodFicha.Location = New System.Drawing.Point(161, 152)
    Me.lblCodFicha.Name = "lblCodFicha"
    Me.lblCodFicha.Size = New System.Drawing.Size(98, 13)
    Me.lblCodFicha.TabIndex = 52
    Me.lblCodFicha.Text = "Ficha de Avaliação"
    '
    'Label15
    '
    Me.Label15.Appearance = VBLibrary.VB6AppearanceConstants.vbFlat
    Me.Label15.AutoSize = True
    Me.Label15.BackColor = System.Drawing.SystemColors.Window
    Me.Label15.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
    Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label15.ForeColor = System.Drawing.SystemColors.WindowText
    Me.Label15.Location = New System.Drawing.Point(9, 243)
    Me.Label15.Name = "Label15"
    Me.Label15.Size = New System.Drawing.Size(33, 13)
    Me.Label15.TabIndex = 49
    Me.Label15.Text = "Local"
    '
    'Label14
    '
    Me.Label14.BackColor = System.Drawing.SystemColors.Control
    Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label14.Location = New System.Drawing.Point(97, 152)
    Me.Label14.Name = "Label14"
    Me.Label14.Size = New System.Drawing.Size(65, 17)
    Me.Label14.TabIndex = 48
    Me.Label14.Text = "Hora"
    '
    'Label13
    '
    Me.Label13.AutoSize = True
    Me.Label13.BackColor = System.Drawing.SystemColors.Control
    Me.Label13.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
    Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label13.Location = New System.Drawing.Point(9, 152)
    Me.Label13.Name = "Label13"
    Me.Label13.Size = New System.Drawing.Size(65, 13)
    Me.Label13.TabIndex = 47
    Me.Label13.Text = "Data Exame"
    '
    'Label11
    '
    Me.Label11.AutoSize = True
    Me.Label11.BackColor = System.Drawing.SystemColors.Control
    Me.Label11.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
    Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label11.Location = New System.Drawing.Point(9, 108)
    Me.Label11.Name = "Label11"
    Me.Label11.Size = New System.Drawing.Size(90, 13)
    Me.Label11.TabIndex = 46
    Me.Label11.Text = "Código do Exame"
    '
    'lblDenom
    '
    Me.lblDenom.AutoSize = True
    Me.lblDenom.BackColor = System.Drawing.SystemColors.Control
    Me.lblDenom.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblDenom.ForeColor = System.Drawing.Color.Blue
    Me.lblDenom.Location = New System.Drawing.Point(128, 124)
    Me.lblDenom.Name = "lblDenom"
    Me.lblDenom.Size = New System.Drawing.Size(51, 13)
    Me.lblDenom.TabIndex = 45
    Me.lblDenom.Text = "lblDenom"
    '
    'Label12
    '
    Me.Label12.AutoSize = True
    Me.Label12.BackColor = System.Drawing.SystemColors.Control
    Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label12.Location = New System.Drawing.Point(12, 284)
    Me.Label12.Name = "Label12"
    Me.Label12.Size = New System.Drawing.Size(65, 13)
    Me.Label12.TabIndex = 37
    Me.Label12.Text = "Observação"
    '
    'LWMatr
    '
    Me.LWMatr.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.LWMatr.Indent = 38
    Me.LWMatr.LabelEdit = VBLibrary.MSComctlLib.LabelEditConstants.tvwManual
    Me.LWMatr.Location = New System.Drawing.Point(8, 204)
    Me.LWMatr.Name = "LWMatr"
    Me.LWMatr.ShowRootLines = False
    Me.LWMatr.Size = New System.Drawing.Size(353, 387)
    Me.LWMatr.TabIndex = 10
    '
    'SSTab1
    '
    Me.SSTab1.Controls.Add(Me.SSTab1_TabPage0)
    Me.SSTab1.Controls.Add(Me.SSTab1_TabPage1)
    Me.SSTab1.Controls.Add(Me.SSTab1_TabPage2)
    Me.SSTab1.Controls.Add(Me.SSTab1_TabPage3)
    Me.SSTab1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.SSTab1.ItemSize = New System.Drawing.Size(62, 20)
    Me.SSTab1.Location = New System.Drawing.Point(8, 88)
    Me.SSTab1.Multiline = True
    Me.SSTab1.Name = "SSTab1"
    Me.SSTab1.SelectedIndex = 0
    Me.SSTab1.ShowToolTips = True
    Me.SSTab1.Size = New System.Drawing.Size(354, 111)
    Me.SSTab1.SizeMode = System.Windows.Forms.TabSizeMode.FillToRight
    Me.SSTab1.Tab = 0
    Me.SSTab1.TabCaptionAlignment = System.Drawing.StringAlignment.Center
    Me.SSTab1.TabIndex = 11
    Me.SSTab1.TabMaxWidth = 0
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
    Me.SSTab1_TabPage0.Size = New System.Drawing.Size(346, 83)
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
    Me.cbFilial.TabIndex = 21
    '
    'cbTpPess
    '
    Me.cbTpPess.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.cbTpPess.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.cbTpPess.Location = New System.Drawing.Point(109, 33)
    Me.cbTpPess.Name = "cbTpPess"
    Me.cbTpPess.Size = New System.Drawing.Size(177, 21)
    Me.cbTpPess.Style = VBLibrary.VBRUN.ComboBoxConstants.vbComboDropdownList
    Me.cbTpPess.TabIndex = 20
    '
    'txQuantos
    '
    Me.txQuantos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.txQuantos.Location = New System.Drawing.Point(110, 58)
    Me.txQuantos.Name = "txQuantos"
    Me.txQuantos.Size = New System.Drawing.Size(40, 20)
    Me.txQuantos.TabIndex = 19
    Me.ToolTip1.SetToolTip(Me.txQuantos, "Tamanho do bloco de registros a ser buscado")
    '
    'Label5
    '
    Me.Label5.AutoSize = True
    Me.Label5.BackColor = System.Drawing.SystemColors.Control
    Me.Label5.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
    Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label5.Location = New System.Drawing.Point(79, 11)
    Me.Label5.Name = "Label5"
    Me.Label5.Size = New System.Drawing.Size(27, 13)
    Me.Label5.TabIndex = 30
    Me.Label5.Text = "Filial"
    '
    'Label2
    '
    Me.Label2.AutoSize = True
    Me.Label2.BackColor = System.Drawing.SystemColors.Control
    Me.Label2.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
    Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label2.Location = New System.Drawing.Point(25, 36)
    Me.Label2.Name = "Label2"
    Me.Label2.Size = New System.Drawing.Size(81, 13)
    Me.Label2.TabIndex = 29
    Me.Label2.Text = "Tipo de Pessoa"
    '
    'Label8
    '
    Me.Label8.AutoSize = True
    Me.Label8.BackColor = System.Drawing.SystemColors.Control
    Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label8.Location = New System.Drawing.Point(6, 61)
    Me.Label8.Name = "Label8"
    Me.Label8.Size = New System.Drawing.Size(101, 13)
    Me.Label8.TabIndex = 28
    Me.Label8.Text = "Nro. Regs. p/ bloco"
    '
    'SSTab1_TabPage1
    '
    Me.SSTab1_TabPage1.BackColor = System.Drawing.SystemColors.Control
    Me.SSTab1_TabPage1.Controls.Add(Me.cmdReset)
    Me.SSTab1_TabPage1.Controls.Add(Me.cmdBusca)
    Me.SSTab1_TabPage1.Controls.Add(Me.txMatrInicial)
    Me.SSTab1_TabPage1.Controls.Add(Me.Frame1)
    Me.SSTab1_TabPage1.Controls.Add(Me.Label6)
    Me.SSTab1_TabPage1.Controls.Add(Me.lblFxMatr)
    Me.SSTab1_TabPage1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.SSTab1_TabPage1.Location = New System.Drawing.Point(4, 24)
    Me.SSTab1_TabPage1.Name = "SSTab1_TabPage1"
    Me.SSTab1_TabPage1.Size = New System.Drawing.Size(346, 83)
    Me.SSTab1_TabPage1.TabIndex = 1
    Me.SSTab1_TabPage1.Text = "Busca p/ Matrícula"
    '
    'cmdReset
    '
    Me.cmdReset.BackColor = System.Drawing.SystemColors.Control
    Me.cmdReset.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.cmdReset.ForeColor = System.Drawing.SystemColors.ControlText
    Me.cmdReset.Location = New System.Drawing.Point(171, 36)
    Me.cmdReset.Name = "cmdReset"
    Me.cmdReset.Size = New System.Drawing.Size(65, 22)
    Me.cmdReset.TabIndex = 24
    Me.cmdReset.Text = "Restaura"
    Me.ToolTip1.SetToolTip(Me.cmdReset, "Reinicializa matrícula inicial e final ")
    Me.cmdReset.UseVisualStyleBackColor = False
    '
    'cmdBusca
    '
    Me.cmdBusca.BackColor = System.Drawing.SystemColors.Control
    Me.cmdBusca.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.cmdBusca.ForeColor = System.Drawing.SystemColors.ControlText
    Me.cmdBusca.Location = New System.Drawing.Point(240, 36)
    Me.cmdBusca.Name = "cmdBusca"
    Me.cmdBusca.Size = New System.Drawing.Size(53, 22)
    Me.cmdBusca.TabIndex = 23
    Me.cmdBusca.Text = "Busca"
    Me.cmdBusca.UseVisualStyleBackColor = False
    '
    'txMatrInicial
    '
    Me.txMatrInicial.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.txMatrInicial.Location = New System.Drawing.Point(204, 12)
    Me.txMatrInicial.MaxLength = 10
    Me.txMatrInicial.Name = "txMatrInicial"
    Me.txMatrInicial.Size = New System.Drawing.Size(88, 20)
    Me.txMatrInicial.TabIndex = 22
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
    Me.Frame1.TabIndex = 12
    Me.Frame1.TabStop = False
    '
    'optBusca_001
    '
    Me.optBusca_001.BackColor = System.Drawing.SystemColors.Control
    Me.optBusca_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.optBusca_001.ForeColor = System.Drawing.SystemColors.ControlText
    Me.optBusca_001.Location = New System.Drawing.Point(8, 32)
    Me.optBusca_001.Name = "optBusca_001"
    Me.optBusca_001.Size = New System.Drawing.Size(90, 16)
    Me.optBusca_001.TabIndex = 15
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
    Me.optBusca_000.Size = New System.Drawing.Size(89, 16)
    Me.optBusca_000.TabIndex = 14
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
    Me.optBusca_002.Location = New System.Drawing.Point(8, 49)
    Me.optBusca_002.Name = "optBusca_002"
    Me.optBusca_002.Size = New System.Drawing.Size(73, 17)
    Me.optBusca_002.TabIndex = 13
    Me.optBusca_002.TabStop = True
    Me.optBusca_002.Text = "Matrícula"
    Me.optBusca_002.UseVisualStyleBackColor = False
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
    Me.Label6.TabIndex = 31
    Me.Label6.Text = "Nro. Matrícula"
    '
    'lblFxMatr
    '
    Me.lblFxMatr.BackColor = System.Drawing.SystemColors.Control
    Me.lblFxMatr.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblFxMatr.ForeColor = System.Drawing.Color.Blue
    Me.lblFxMatr.Location = New System.Drawing.Point(128, 62)
    Me.lblFxMatr.Name = "lblFxMatr"
    Me.lblFxMatr.Size = New System.Drawing.Size(165, 13)
    Me.lblFxMatr.TabIndex = 26
    Me.lblFxMatr.Text = "9999999999"
    '
    'SSTab1_TabPage2
    '
    Me.SSTab1_TabPage2.BackColor = System.Drawing.SystemColors.Control
    Me.SSTab1_TabPage2.Controls.Add(Me.txArgumento)
    Me.SSTab1_TabPage2.Controls.Add(Me.cmdBuscaNome)
    Me.SSTab1_TabPage2.Controls.Add(Me.optArgNome_000)
    Me.SSTab1_TabPage2.Controls.Add(Me.optArgNome_001)
    Me.SSTab1_TabPage2.Controls.Add(Me.Label9)
    Me.SSTab1_TabPage2.Controls.Add(Me.lblArgIni)
    Me.SSTab1_TabPage2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.SSTab1_TabPage2.Location = New System.Drawing.Point(4, 24)
    Me.SSTab1_TabPage2.Name = "SSTab1_TabPage2"
    Me.SSTab1_TabPage2.Size = New System.Drawing.Size(346, 83)
    Me.SSTab1_TabPage2.TabIndex = 2
    Me.SSTab1_TabPage2.Text = "Busca p/ Nome"
    '
    'txArgumento
    '
    Me.txArgumento.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.txArgumento.Location = New System.Drawing.Point(217, 24)
    Me.txArgumento.Name = "txArgumento"
    Me.txArgumento.Size = New System.Drawing.Size(75, 20)
    Me.txArgumento.TabIndex = 25
    '
    'cmdBuscaNome
    '
    Me.cmdBuscaNome.BackColor = System.Drawing.SystemColors.Control
    Me.cmdBuscaNome.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.cmdBuscaNome.ForeColor = System.Drawing.SystemColors.ControlText
    Me.cmdBuscaNome.Location = New System.Drawing.Point(230, 52)
    Me.cmdBuscaNome.Name = "cmdBuscaNome"
    Me.cmdBuscaNome.Size = New System.Drawing.Size(53, 22)
    Me.cmdBuscaNome.TabIndex = 18
    Me.cmdBuscaNome.Text = "Busca"
    Me.cmdBuscaNome.UseVisualStyleBackColor = False
    '
    'optArgNome_000
    '
    Me.optArgNome_000.BackColor = System.Drawing.SystemColors.Control
    Me.optArgNome_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.optArgNome_000.ForeColor = System.Drawing.SystemColors.ControlText
    Me.optArgNome_000.Location = New System.Drawing.Point(12, 16)
    Me.optArgNome_000.Name = "optArgNome_000"
    Me.optArgNome_000.Size = New System.Drawing.Size(167, 17)
    Me.optArgNome_000.TabIndex = 17
    Me.optArgNome_000.TabStop = True
    Me.optArgNome_000.Text = "Nome iniciando p/ argumento"
    Me.optArgNome_000.UseVisualStyleBackColor = False
    '
    'optArgNome_001
    '
    Me.optArgNome_001.BackColor = System.Drawing.SystemColors.Control
    Me.optArgNome_001.Checked = True
    Me.optArgNome_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.optArgNome_001.ForeColor = System.Drawing.SystemColors.ControlText
    Me.optArgNome_001.Location = New System.Drawing.Point(11, 36)
    Me.optArgNome_001.Name = "optArgNome_001"
    Me.optArgNome_001.Size = New System.Drawing.Size(199, 17)
    Me.optArgNome_001.TabIndex = 16
    Me.optArgNome_001.TabStop = True
    Me.optArgNome_001.Text = "Argumento em qq posição do nome"
    Me.optArgNome_001.UseVisualStyleBackColor = False
    '
    'Label9
    '
    Me.Label9.AutoSize = True
    Me.Label9.BackColor = System.Drawing.SystemColors.Control
    Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label9.Location = New System.Drawing.Point(215, 7)
    Me.Label9.Name = "Label9"
    Me.Label9.Size = New System.Drawing.Size(58, 13)
    Me.Label9.TabIndex = 32
    Me.Label9.Text = "Argumento"
    '
    'lblArgIni
    '
    Me.lblArgIni.AutoSize = True
    Me.lblArgIni.BackColor = System.Drawing.SystemColors.Control
    Me.lblArgIni.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblArgIni.ForeColor = System.Drawing.Color.Blue
    Me.lblArgIni.Location = New System.Drawing.Point(15, 62)
    Me.lblArgIni.Name = "lblArgIni"
    Me.lblArgIni.Size = New System.Drawing.Size(84, 13)
    Me.lblArgIni.TabIndex = 27
    Me.lblArgIni.Text = "XXXXXXXXXXX"
    '
    'SSTab1_TabPage3
    '
    Me.SSTab1_TabPage3.BackColor = System.Drawing.SystemColors.Control
    Me.SSTab1_TabPage3.Controls.Add(Me.Frame2)
    Me.SSTab1_TabPage3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.SSTab1_TabPage3.Location = New System.Drawing.Point(4, 24)
    Me.SSTab1_TabPage3.Name = "SSTab1_TabPage3"
    Me.SSTab1_TabPage3.Size = New System.Drawing.Size(346, 83)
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
    Me.Frame2.TabIndex = 33
    Me.Frame2.TabStop = False
    '
    'opOrdem_000
    '
    Me.opOrdem_000.BackColor = System.Drawing.SystemColors.Control
    Me.opOrdem_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.opOrdem_000.ForeColor = System.Drawing.SystemColors.ControlText
    Me.opOrdem_000.Location = New System.Drawing.Point(20, 20)
    Me.opOrdem_000.Name = "opOrdem_000"
    Me.opOrdem_000.Size = New System.Drawing.Size(102, 17)
    Me.opOrdem_000.TabIndex = 35
    Me.opOrdem_000.TabStop = True
    Me.opOrdem_000.Text = "Alfabética"
    Me.opOrdem_000.UseVisualStyleBackColor = False
    '
    'opOrdem_001
    '
    Me.opOrdem_001.BackColor = System.Drawing.SystemColors.Control
    Me.opOrdem_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.opOrdem_001.ForeColor = System.Drawing.SystemColors.ControlText
    Me.opOrdem_001.Location = New System.Drawing.Point(20, 44)
    Me.opOrdem_001.Name = "opOrdem_001"
    Me.opOrdem_001.Size = New System.Drawing.Size(102, 17)
    Me.opOrdem_001.TabIndex = 34
    Me.opOrdem_001.TabStop = True
    Me.opOrdem_001.Text = "Numérica"
    Me.opOrdem_001.UseVisualStyleBackColor = False
    '
    'PL1
    '
    Me.PL1.BackColor = System.Drawing.SystemColors.Control
    Me.PL1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.PL1.InvisibleAtRuntime = True
    Me.PL1.KeyPreview = True
    Me.PL1.Location = New System.Drawing.Point(372, 512)
    Me.PL1.Name = "PL1"
    Me.PL1.Size = New System.Drawing.Size(22, 22)
    Me.PL1.TabIndex = 56
    '
    'CRTBAR1
    '
    Me.CRTBAR1.Align = VBLibrary.VBRUN.AlignConstants.vbAlignTop
    Me.CRTBAR1.BackColor = System.Drawing.SystemColors.Control
    Me.CRTBAR1.Dock = System.Windows.Forms.DockStyle.Top
    Me.CRTBAR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.CRTBAR1.Location = New System.Drawing.Point(0, 49)
    Me.CRTBAR1.Name = "CRTBAR1"
    Me.CRTBAR1.Size = New System.Drawing.Size(799, 39)
    Me.CRTBAR1.TabIndex = 58
    '
    'Shape1
    '
    Me.Shape1.Container = Me
    Me.Shape1.Height = 555.0!
    Me.Shape1.Left = 8580.0!
    Me.Shape1.Name = "Shape1"
    Me.Shape1.Name6 = "Shape1"
    Me.Shape1.ParentForm = Me
    Me.Shape1.Top = 8280.0!
    Me.Shape1.Width = 3255.0!
    '
    'Label10
    '
    Me.Label10.AutoSize = True
    Me.Label10.BackColor = System.Drawing.SystemColors.Control
    Me.Label10.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
    Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label10.Location = New System.Drawing.Point(369, 143)
    Me.Label10.Name = "Label10"
    Me.Label10.Size = New System.Drawing.Size(100, 13)
    Me.Label10.TabIndex = 43
    Me.Label10.Text = "Lotação Específica"
    '
    'lblNomeLotacao
    '
    Me.lblNomeLotacao.AutoSize = True
    Me.lblNomeLotacao.BackColor = System.Drawing.SystemColors.Control
    Me.lblNomeLotacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblNomeLotacao.ForeColor = System.Drawing.Color.Blue
    Me.lblNomeLotacao.Location = New System.Drawing.Point(372, 164)
    Me.lblNomeLotacao.Name = "lblNomeLotacao"
    Me.lblNomeLotacao.Size = New System.Drawing.Size(84, 13)
    Me.lblNomeLotacao.TabIndex = 42
    Me.lblNomeLotacao.Text = "lblNomeLotacao"
    '
    'f76CEMConvocacao
    '
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
    Me.AutoSize = True
    Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
    Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.vbFixedSingle
    Me.ClientSize = New System.Drawing.Size(799, 598)
    Me.Controls.Add(Me.CRTBAR1)
    Me.Controls.Add(Me.Picture1)
    Me.Controls.Add(Me.cmdExclGeral)
    Me.Controls.Add(Me.cmdPLst_000)
    Me.Controls.Add(Me.txCodLotacao)
    Me.Controls.Add(Me.Frame3)
    Me.Controls.Add(Me.frConvoc)
    Me.Controls.Add(Me.LWMatr)
    Me.Controls.Add(Me.SSTab1)
    Me.Controls.Add(Me.PL1)
    Me.Controls.Add(Me.Label10)
    Me.Controls.Add(Me.lblNomeLotacao)
    Me.HelpContextID = 70204100
    Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
    Me.Location = New System.Drawing.Point(0, -3)
    Me.MaxButton = False
    Me.MDIChild = True
    Me.MinButton = False
    Me.MinimizeBox = False
    Me.Name = "f76CEMConvocacao"
    Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
    Me.Text = "Convocação para Exames Médicos"
    CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
    Me.Picture1.ResumeLayout(False)
    Me.Picture1.PerformLayout()
    Me.Frame3.ResumeLayout(False)
    Me.Frame3.PerformLayout()
    Me.frConvoc.ResumeLayout(False)
    Me.frConvoc.PerformLayout()
    CType(Me.CRMATR1, System.ComponentModel.ISupportInitialize).EndInit()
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
    CType(Me.PL1, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.Shape1, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ResumeLayout(False)
    Me.PerformLayout()

    End Sub
    Public WithEvents Picture1 As VBLibrary.VB6PictureBox
    Public WithEvents Label7 As VBLibrary.VB6Label
    Public WithEvents Label3 As VBLibrary.VB6Label
    Public WithEvents cmdExclGeral As VBLibrary.VB6CommandButton
    Public WithEvents cmdPLst_000 As VBLibrary.VB6CommandButton
    Public WithEvents txCodLotacao As VBLibrary.VB6TextBox
    Public WithEvents Frame3 As VBLibrary.VB6Frame
    Public WithEvents txeDataInicio As VBLibrary.VB6MaskEdBox
    Public WithEvents txeDataFinal As VBLibrary.VB6MaskEdBox
    Public WithEvents Label4 As VBLibrary.VB6Label
    Public WithEvents Label1 As VBLibrary.VB6Label
    Public WithEvents frConvoc As VBLibrary.VB6Frame
    Public WithEvents cmdPLst_007 As VBLibrary.VB6CommandButton
    Public WithEvents txUnidade As VBLibrary.VB6TextBox
    Public WithEvents CRMATR1 As CRSelMat80.CRMATR
    Public WithEvents cmdPLst_002 As VBLibrary.VB6CommandButton
    Public WithEvents txCodFicha As VBLibrary.VB6TextBox
    Public WithEvents cbTpExmOcup As VBLibrary.VB6ComboBox
    Public WithEvents txLocal As VBLibrary.VB6TextBox
    Public WithEvents cmdPLst_001 As VBLibrary.VB6CommandButton
    Public WithEvents txCodExameMedico As VBLibrary.VB6TextBox
    Public WithEvents txObserv As VBLibrary.VB6TextBox
    Public WithEvents txeData As VBLibrary.VB6MaskEdBox
    Public WithEvents txeHorario As VBLibrary.VB6MaskEdBox
    Public WithEvents Label16 As VBLibrary.VB6Label
    Public WithEvents lblTpExame As VBLibrary.VB6Label
    Public WithEvents lblCodFicha As VBLibrary.VB6Label
    Public WithEvents Label15 As VBLibrary.VB6Label
    Public WithEvents Label14 As VBLibrary.VB6Label
    Public WithEvents Label13 As VBLibrary.VB6Label
    Public WithEvents Label11 As VBLibrary.VB6Label
    Public WithEvents lblDenom As VBLibrary.VB6Label
    Public WithEvents Label12 As VBLibrary.VB6Label
    Public WithEvents LWMatr As VBLibrary.VB6TreeView
    Public WithEvents SSTab1 As VBLibrary.VB6SSTab
    Public WithEvents SSTab1_TabPage0 As System.Windows.Forms.TabPage
    Public WithEvents cbFilial As VBLibrary.VB6ComboBox
    Public WithEvents cbTpPess As VBLibrary.VB6ComboBox
    Public WithEvents txQuantos As VBLibrary.VB6TextBox
    Public WithEvents Label5 As VBLibrary.VB6Label
    Public WithEvents Label2 As VBLibrary.VB6Label
    Public WithEvents Label8 As VBLibrary.VB6Label
    Public WithEvents SSTab1_TabPage1 As System.Windows.Forms.TabPage
    Public WithEvents cmdReset As VBLibrary.VB6CommandButton
    Public WithEvents cmdBusca As VBLibrary.VB6CommandButton
    Public WithEvents txMatrInicial As VBLibrary.VB6TextBox
    Public WithEvents Frame1 As VBLibrary.VB6Frame
    Public WithEvents optBusca_001 As VBLibrary.VB6OptionButton
    Public WithEvents optBusca_000 As VBLibrary.VB6OptionButton
    Public WithEvents optBusca_002 As VBLibrary.VB6OptionButton
    Public WithEvents Label6 As VBLibrary.VB6Label
    Public WithEvents lblFxMatr As VBLibrary.VB6Label
    Public WithEvents SSTab1_TabPage2 As System.Windows.Forms.TabPage
    Public WithEvents txArgumento As VBLibrary.VB6TextBox
    Public WithEvents cmdBuscaNome As VBLibrary.VB6CommandButton
    Public WithEvents optArgNome_000 As VBLibrary.VB6OptionButton
    Public WithEvents optArgNome_001 As VBLibrary.VB6OptionButton
    Public WithEvents Label9 As VBLibrary.VB6Label
    Public WithEvents lblArgIni As VBLibrary.VB6Label
    Public WithEvents SSTab1_TabPage3 As System.Windows.Forms.TabPage
    Public WithEvents Frame2 As VBLibrary.VB6Frame
    Public WithEvents opOrdem_000 As VBLibrary.VB6OptionButton
    Public WithEvents opOrdem_001 As VBLibrary.VB6OptionButton
    Public WithEvents PL1 As CRPLst80.PL
    Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
    Public WithEvents Shape1 As VBLibrary.VB6Shape
    Public WithEvents Label10 As VBLibrary.VB6Label
    Public WithEvents lblNomeLotacao As VBLibrary.VB6Label
#End Region
End Class
