<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class f76MapaEpiEdita
#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponents()
    End Sub
    <System.Diagnostics.DebuggerNonUserCode()> Protected Overrides Sub InitializeComponents()
        Me.ObjectIsInitializing = True
        InitializeComponent()
        cmdPlst = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)(New VBLibrary.VB6CommandButton() {cmdPlst_002, cmdPlst_000, cmdPlst_001, cmdPlst_003})
        opAbrangCargo = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {opAbrangCargo_000, opAbrangCargo_001})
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
    Public cmdPlst As VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)
    Public opAbrangCargo As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    Public WithEvents PL1 As CRPLst80.PL
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
    Me.components = New System.ComponentModel.Container
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f76MapaEpiEdita))
    Me.Picture1 = New VBLibrary.VB6PictureBox
    Me.Label3 = New VBLibrary.VB6Label
    Me.Label4 = New VBLibrary.VB6Label
    Me.cmdIncProx = New VBLibrary.VB6CommandButton
    Me.Frame1 = New VBLibrary.VB6Frame
    Me.cbFilial = New VBLibrary.VB6ComboBox
    Me.cmdPlst_002 = New VBLibrary.VB6CommandButton
    Me.txTipEquip = New VBLibrary.VB6TextBox
    Me.txCodLotacao = New VBLibrary.VB6TextBox
    Me.cmdPlst_000 = New VBLibrary.VB6CommandButton
    Me.txCodEquipamento = New VBLibrary.VB6TextBox
    Me.frAbrangencia = New VBLibrary.VB6Frame
    Me.opAbrangCargo_000 = New VBLibrary.VB6OptionButton
    Me.opAbrangCargo_001 = New VBLibrary.VB6OptionButton
    Me.cmdPlst_001 = New VBLibrary.VB6CommandButton
    Me.cmdPlst_003 = New VBLibrary.VB6CommandButton
    Me.txCodCargo = New VBLibrary.VB6TextBox
    Me.Label14 = New VBLibrary.VB6Label
    Me.lblTipoEquipamento = New VBLibrary.VB6Label
    Me.lblNomeCargo = New VBLibrary.VB6Label
    Me.lblCodCargo = New VBLibrary.VB6Label
    Me.lblNomeLotacao = New VBLibrary.VB6Label
    Me.Label7 = New VBLibrary.VB6Label
    Me.Label6 = New VBLibrary.VB6Label
    Me.Label8 = New VBLibrary.VB6Label
    Me.lblNomeEquipamento = New VBLibrary.VB6Label
    Me.PL1 = New CRPLst80.PL
    Me.CRTBAR1 = New CRToolBar80.CRTBAR
    CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.Picture1.SuspendLayout()
    Me.Frame1.SuspendLayout()
    Me.frAbrangencia.SuspendLayout()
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
    Me.Picture1.Controls.Add(Me.Label3)
    Me.Picture1.Controls.Add(Me.Label4)
    Me.Picture1.Dock = System.Windows.Forms.DockStyle.Top
    Me.Picture1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Picture1.Location = New System.Drawing.Point(0, 0)
    Me.Picture1.Name = "Picture1"
    Me.Picture1.Size = New System.Drawing.Size(569, 49)
    Me.Picture1.TabIndex = 22
    '
    'Label3
    '
    Me.Label3.AutoSize = True
    Me.Label3.BackColor = System.Drawing.SystemColors.Control
    Me.Label3.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
    Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label3.Location = New System.Drawing.Point(8, 4)
    Me.Label3.Name = "Label3"
    Me.Label3.Size = New System.Drawing.Size(307, 13)
    Me.Label3.TabIndex = 23
    Me.Label3.Text = "Mapa de  Equipamentos de Proteção Individual - EPI"
    '
    'Label4
    '
    Me.Label4.AutoSize = True
    Me.Label4.BackColor = System.Drawing.SystemColors.Control
    Me.Label4.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
    Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label4.Location = New System.Drawing.Point(24, 24)
    Me.Label4.Name = "Label4"
    Me.Label4.Size = New System.Drawing.Size(212, 13)
    Me.Label4.TabIndex = 24
    Me.Label4.Text = "Manutenção do mapa de epi´s da empresa."
    '
    'cmdIncProx
    '
    Me.cmdIncProx.BackColor = System.Drawing.SystemColors.Control
    Me.cmdIncProx.Enabled = False
    Me.cmdIncProx.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.cmdIncProx.ForeColor = System.Drawing.SystemColors.ControlText
    Me.cmdIncProx.Location = New System.Drawing.Point(480, 272)
    Me.cmdIncProx.Name = "cmdIncProx"
    Me.cmdIncProx.Size = New System.Drawing.Size(82, 22)
    Me.cmdIncProx.TabIndex = 18
    Me.cmdIncProx.Text = "&Inclui Próximo"
    Me.cmdIncProx.UseVisualStyleBackColor = False
    '
    'Frame1
    '
    Me.Frame1.BackColor = System.Drawing.SystemColors.Control
    Me.Frame1.Controls.Add(Me.cbFilial)
    Me.Frame1.Controls.Add(Me.cmdPlst_002)
    Me.Frame1.Controls.Add(Me.txTipEquip)
    Me.Frame1.Controls.Add(Me.txCodLotacao)
    Me.Frame1.Controls.Add(Me.cmdPlst_000)
    Me.Frame1.Controls.Add(Me.txCodEquipamento)
    Me.Frame1.Controls.Add(Me.frAbrangencia)
    Me.Frame1.Controls.Add(Me.cmdPlst_001)
    Me.Frame1.Controls.Add(Me.cmdPlst_003)
    Me.Frame1.Controls.Add(Me.txCodCargo)
    Me.Frame1.Controls.Add(Me.Label14)
    Me.Frame1.Controls.Add(Me.lblTipoEquipamento)
    Me.Frame1.Controls.Add(Me.lblNomeCargo)
    Me.Frame1.Controls.Add(Me.lblCodCargo)
    Me.Frame1.Controls.Add(Me.lblNomeLotacao)
    Me.Frame1.Controls.Add(Me.Label7)
    Me.Frame1.Controls.Add(Me.Label6)
    Me.Frame1.Controls.Add(Me.Label8)
    Me.Frame1.Controls.Add(Me.lblNomeEquipamento)
    Me.Frame1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Frame1.Location = New System.Drawing.Point(8, 92)
    Me.Frame1.Name = "Frame1"
    Me.Frame1.Size = New System.Drawing.Size(553, 169)
    Me.Frame1.TabIndex = 8
    Me.Frame1.TabStop = False
    '
    'cbFilial
    '
    Me.cbFilial.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.cbFilial.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.cbFilial.Location = New System.Drawing.Point(8, 28)
    Me.cbFilial.Name = "cbFilial"
    Me.cbFilial.Size = New System.Drawing.Size(85, 21)
    Me.cbFilial.Style = VBLibrary.VBRUN.ComboBoxConstants.vbComboDropDownList
    Me.cbFilial.TabIndex = 26
    '
    'cmdPlst_002
    '
    Me.cmdPlst_002.BackColor = System.Drawing.SystemColors.Control
    Me.cmdPlst_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.cmdPlst_002.ForeColor = System.Drawing.SystemColors.ControlText
    Me.cmdPlst_002.Location = New System.Drawing.Point(212, 111)
    Me.cmdPlst_002.Name = "cmdPlst_002"
    Me.cmdPlst_002.Picture = CType(resources.GetObject("cmdPlst_002.Picture"), System.Drawing.Image)
    Me.cmdPlst_002.Size = New System.Drawing.Size(24, 22)
    Me.cmdPlst_002.TabIndex = 6
    Me.cmdPlst_002.Text = "..."
    Me.cmdPlst_002.UseVisualStyleBackColor = False
    '
    'txTipEquip
    '
    Me.txTipEquip.Enabled = False
    Me.txTipEquip.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.txTipEquip.Location = New System.Drawing.Point(128, 112)
    Me.txTipEquip.MaxLength = 8
    Me.txTipEquip.Name = "txTipEquip"
    Me.txTipEquip.Size = New System.Drawing.Size(81, 20)
    Me.txTipEquip.TabIndex = 19
    '
    'txCodLotacao
    '
    Me.txCodLotacao.Enabled = False
    Me.txCodLotacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.txCodLotacao.Location = New System.Drawing.Point(108, 28)
    Me.txCodLotacao.Name = "txCodLotacao"
    Me.txCodLotacao.Size = New System.Drawing.Size(137, 20)
    Me.txCodLotacao.TabIndex = 0
    '
    'cmdPlst_000
    '
    Me.cmdPlst_000.BackColor = System.Drawing.SystemColors.Control
    Me.cmdPlst_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.cmdPlst_000.ForeColor = System.Drawing.SystemColors.ControlText
    Me.cmdPlst_000.Location = New System.Drawing.Point(248, 27)
    Me.cmdPlst_000.Name = "cmdPlst_000"
    Me.cmdPlst_000.Size = New System.Drawing.Size(24, 22)
    Me.cmdPlst_000.TabIndex = 1
    Me.cmdPlst_000.Text = "..."
    Me.cmdPlst_000.UseVisualStyleBackColor = False
    '
    'txCodEquipamento
    '
    Me.txCodEquipamento.Enabled = False
    Me.txCodEquipamento.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.txCodEquipamento.Location = New System.Drawing.Point(128, 140)
    Me.txCodEquipamento.MaxLength = 10
    Me.txCodEquipamento.Name = "txCodEquipamento"
    Me.txCodEquipamento.Size = New System.Drawing.Size(107, 20)
    Me.txCodEquipamento.TabIndex = 10
    '
    'frAbrangencia
    '
    Me.frAbrangencia.BackColor = System.Drawing.SystemColors.Control
    Me.frAbrangencia.Controls.Add(Me.opAbrangCargo_000)
    Me.frAbrangencia.Controls.Add(Me.opAbrangCargo_001)
    Me.frAbrangencia.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.frAbrangencia.ForeColor = System.Drawing.SystemColors.ControlText
    Me.frAbrangencia.Location = New System.Drawing.Point(8, 52)
    Me.frAbrangencia.Name = "frAbrangencia"
    Me.frAbrangencia.Size = New System.Drawing.Size(157, 51)
    Me.frAbrangencia.TabIndex = 9
    Me.frAbrangencia.TabStop = False
    Me.frAbrangencia.Text = "Abrangência"
    '
    'opAbrangCargo_000
    '
    Me.opAbrangCargo_000.BackColor = System.Drawing.SystemColors.Control
    Me.opAbrangCargo_000.Checked = True
    Me.opAbrangCargo_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.opAbrangCargo_000.ForeColor = System.Drawing.SystemColors.ControlText
    Me.opAbrangCargo_000.Location = New System.Drawing.Point(12, 14)
    Me.opAbrangCargo_000.Name = "opAbrangCargo_000"
    Me.opAbrangCargo_000.Size = New System.Drawing.Size(121, 17)
    Me.opAbrangCargo_000.TabIndex = 2
    Me.opAbrangCargo_000.TabStop = True
    Me.opAbrangCargo_000.Text = "Cargo Específico"
    Me.opAbrangCargo_000.UseVisualStyleBackColor = False
    '
    'opAbrangCargo_001
    '
    Me.opAbrangCargo_001.BackColor = System.Drawing.SystemColors.Control
    Me.opAbrangCargo_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.opAbrangCargo_001.ForeColor = System.Drawing.SystemColors.ControlText
    Me.opAbrangCargo_001.Location = New System.Drawing.Point(12, 31)
    Me.opAbrangCargo_001.Name = "opAbrangCargo_001"
    Me.opAbrangCargo_001.Size = New System.Drawing.Size(121, 17)
    Me.opAbrangCargo_001.TabIndex = 3
    Me.opAbrangCargo_001.TabStop = True
    Me.opAbrangCargo_001.Text = "Cargos em Geral"
    Me.opAbrangCargo_001.UseVisualStyleBackColor = False
    '
    'cmdPlst_001
    '
    Me.cmdPlst_001.BackColor = System.Drawing.SystemColors.Control
    Me.cmdPlst_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.cmdPlst_001.ForeColor = System.Drawing.SystemColors.ControlText
    Me.cmdPlst_001.Location = New System.Drawing.Point(238, 139)
    Me.cmdPlst_001.Name = "cmdPlst_001"
    Me.cmdPlst_001.Size = New System.Drawing.Size(24, 22)
    Me.cmdPlst_001.TabIndex = 7
    Me.cmdPlst_001.Text = "..."
    Me.cmdPlst_001.UseVisualStyleBackColor = False
    '
    'cmdPlst_003
    '
    Me.cmdPlst_003.BackColor = System.Drawing.SystemColors.Control
    Me.cmdPlst_003.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.cmdPlst_003.ForeColor = System.Drawing.SystemColors.ControlText
    Me.cmdPlst_003.Location = New System.Drawing.Point(284, 79)
    Me.cmdPlst_003.Name = "cmdPlst_003"
    Me.cmdPlst_003.Size = New System.Drawing.Size(24, 22)
    Me.cmdPlst_003.TabIndex = 5
    Me.cmdPlst_003.Text = "..."
    Me.cmdPlst_003.UseVisualStyleBackColor = False
    '
    'txCodCargo
    '
    Me.txCodCargo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.txCodCargo.Location = New System.Drawing.Point(216, 80)
    Me.txCodCargo.Name = "txCodCargo"
    Me.txCodCargo.Size = New System.Drawing.Size(65, 20)
    Me.txCodCargo.TabIndex = 4
    '
    'Label14
    '
    Me.Label14.Appearance = VBLibrary.VB6AppearanceConstants.vbFlat
    Me.Label14.AutoSize = True
    Me.Label14.BackColor = System.Drawing.SystemColors.Window
    Me.Label14.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
    Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label14.ForeColor = System.Drawing.SystemColors.WindowText
    Me.Label14.Location = New System.Drawing.Point(63, 115)
    Me.Label14.Name = "Label14"
    Me.Label14.Size = New System.Drawing.Size(61, 13)
    Me.Label14.TabIndex = 21
    Me.Label14.Text = "Tipo Equip."
    '
    'lblTipoEquipamento
    '
    Me.lblTipoEquipamento.BackColor = System.Drawing.SystemColors.Control
    Me.lblTipoEquipamento.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblTipoEquipamento.ForeColor = System.Drawing.Color.Blue
    Me.lblTipoEquipamento.Location = New System.Drawing.Point(240, 116)
    Me.lblTipoEquipamento.Name = "lblTipoEquipamento"
    Me.lblTipoEquipamento.Size = New System.Drawing.Size(181, 15)
    Me.lblTipoEquipamento.TabIndex = 20
    Me.lblTipoEquipamento.Text = "lblTipoEquipamento"
    '
    'lblNomeCargo
    '
    Me.lblNomeCargo.AutoSize = True
    Me.lblNomeCargo.BackColor = System.Drawing.SystemColors.Control
    Me.lblNomeCargo.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
    Me.lblNomeCargo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblNomeCargo.ForeColor = System.Drawing.Color.Blue
    Me.lblNomeCargo.Location = New System.Drawing.Point(180, 64)
    Me.lblNomeCargo.Name = "lblNomeCargo"
    Me.lblNomeCargo.Size = New System.Drawing.Size(73, 13)
    Me.lblNomeCargo.TabIndex = 17
    Me.lblNomeCargo.Text = "lblNomeCargo"
    '
    'lblCodCargo
    '
    Me.lblCodCargo.AutoSize = True
    Me.lblCodCargo.BackColor = System.Drawing.SystemColors.Control
    Me.lblCodCargo.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
    Me.lblCodCargo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblCodCargo.ForeColor = System.Drawing.SystemColors.ControlText
    Me.lblCodCargo.Location = New System.Drawing.Point(178, 83)
    Me.lblCodCargo.Name = "lblCodCargo"
    Me.lblCodCargo.Size = New System.Drawing.Size(35, 13)
    Me.lblCodCargo.TabIndex = 16
    Me.lblCodCargo.Text = "Cargo"
    '
    'lblNomeLotacao
    '
    Me.lblNomeLotacao.AutoSize = True
    Me.lblNomeLotacao.BackColor = System.Drawing.SystemColors.Control
    Me.lblNomeLotacao.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
    Me.lblNomeLotacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblNomeLotacao.ForeColor = System.Drawing.Color.Blue
    Me.lblNomeLotacao.Location = New System.Drawing.Point(276, 32)
    Me.lblNomeLotacao.Name = "lblNomeLotacao"
    Me.lblNomeLotacao.Size = New System.Drawing.Size(84, 13)
    Me.lblNomeLotacao.TabIndex = 15
    Me.lblNomeLotacao.Text = "lblNomeLotacao"
    '
    'Label7
    '
    Me.Label7.AutoSize = True
    Me.Label7.BackColor = System.Drawing.SystemColors.Control
    Me.Label7.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
    Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label7.Location = New System.Drawing.Point(5, 12)
    Me.Label7.Name = "Label7"
    Me.Label7.Size = New System.Drawing.Size(27, 13)
    Me.Label7.TabIndex = 14
    Me.Label7.Text = "Filial"
    '
    'Label6
    '
    Me.Label6.AutoSize = True
    Me.Label6.BackColor = System.Drawing.SystemColors.Control
    Me.Label6.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
    Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label6.Location = New System.Drawing.Point(105, 12)
    Me.Label6.Name = "Label6"
    Me.Label6.Size = New System.Drawing.Size(46, 13)
    Me.Label6.TabIndex = 13
    Me.Label6.Text = "Lotação"
    '
    'Label8
    '
    Me.Label8.AutoSize = True
    Me.Label8.BackColor = System.Drawing.SystemColors.Control
    Me.Label8.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
    Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label8.Location = New System.Drawing.Point(5, 143)
    Me.Label8.Name = "Label8"
    Me.Label8.Size = New System.Drawing.Size(120, 13)
    Me.Label8.TabIndex = 12
    Me.Label8.Text = "Código do Equipamento"
    '
    'lblNomeEquipamento
    '
    Me.lblNomeEquipamento.AutoSize = True
    Me.lblNomeEquipamento.BackColor = System.Drawing.SystemColors.Control
    Me.lblNomeEquipamento.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
    Me.lblNomeEquipamento.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblNomeEquipamento.ForeColor = System.Drawing.Color.Blue
    Me.lblNomeEquipamento.Location = New System.Drawing.Point(268, 144)
    Me.lblNomeEquipamento.Name = "lblNomeEquipamento"
    Me.lblNomeEquipamento.Size = New System.Drawing.Size(107, 13)
    Me.lblNomeEquipamento.TabIndex = 11
    Me.lblNomeEquipamento.Text = "lblNomeEquipamento"
    '
    'PL1
    '
    Me.PL1.BackColor = System.Drawing.SystemColors.Control
    Me.PL1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.PL1.InvisibleAtRuntime = True
    Me.PL1.KeyPreview = True
    Me.PL1.Location = New System.Drawing.Point(132, 276)
    Me.PL1.Name = "PL1"
    Me.PL1.Size = New System.Drawing.Size(22, 22)
    Me.PL1.TabIndex = 23
    '
    'CRTBAR1
    '
    Me.CRTBAR1.Align = VBLibrary.VBRUN.AlignConstants.vbAlignTop
    Me.CRTBAR1.BackColor = System.Drawing.SystemColors.Control
    Me.CRTBAR1.Dock = System.Windows.Forms.DockStyle.Top
    Me.CRTBAR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.CRTBAR1.Location = New System.Drawing.Point(0, 49)
    Me.CRTBAR1.Name = "CRTBAR1"
    Me.CRTBAR1.Size = New System.Drawing.Size(569, 39)
    Me.CRTBAR1.TabIndex = 25
    '
    'f76MapaEpiEdita
    '
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
    Me.AutoSize = True
    Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
    Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.vbFixedSingle
    Me.ClientSize = New System.Drawing.Size(569, 302)
    Me.Controls.Add(Me.CRTBAR1)
    Me.Controls.Add(Me.Picture1)
    Me.Controls.Add(Me.cmdIncProx)
    Me.Controls.Add(Me.Frame1)
    Me.Controls.Add(Me.PL1)
    Me.HelpContextID = 70401100
    Me.Location = New System.Drawing.Point(0, -3)
    Me.MaxButton = False
    Me.MinButton = False
    Me.MinimizeBox = False
    Me.Name = "f76MapaEpiEdita"
    Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
    Me.Tag = "8302000"
    Me.Text = "Edição Mapa de EPI"
    CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
    Me.Picture1.ResumeLayout(False)
    Me.Picture1.PerformLayout()
    Me.Frame1.ResumeLayout(False)
    Me.Frame1.PerformLayout()
    Me.frAbrangencia.ResumeLayout(False)
    CType(Me.PL1, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ResumeLayout(False)
    Me.PerformLayout()

  End Sub
    Public WithEvents Picture1 As VBLibrary.VB6PictureBox
    Public WithEvents Label4 As VBLibrary.VB6Label
    Public WithEvents Label3 As VBLibrary.VB6Label
    Public WithEvents cmdIncProx As VBLibrary.VB6CommandButton
    Public WithEvents Frame1 As VBLibrary.VB6Frame
    Public WithEvents cbFilial As VBLibrary.VB6ComboBox
    Public WithEvents cmdPlst_002 As VBLibrary.VB6CommandButton
    Public WithEvents txTipEquip As VBLibrary.VB6TextBox
    Public WithEvents txCodLotacao As VBLibrary.VB6TextBox
    Public WithEvents cmdPlst_000 As VBLibrary.VB6CommandButton
    Public WithEvents txCodEquipamento As VBLibrary.VB6TextBox
    Public WithEvents frAbrangencia As VBLibrary.VB6Frame
    Public WithEvents opAbrangCargo_000 As VBLibrary.VB6OptionButton
    Public WithEvents opAbrangCargo_001 As VBLibrary.VB6OptionButton
    Public WithEvents cmdPlst_001 As VBLibrary.VB6CommandButton
    Public WithEvents cmdPlst_003 As VBLibrary.VB6CommandButton
    Public WithEvents txCodCargo As VBLibrary.VB6TextBox
    Public WithEvents Label14 As VBLibrary.VB6Label
    Public WithEvents lblTipoEquipamento As VBLibrary.VB6Label
    Public WithEvents lblNomeCargo As VBLibrary.VB6Label
    Public WithEvents lblCodCargo As VBLibrary.VB6Label
    Public WithEvents lblNomeLotacao As VBLibrary.VB6Label
    Public WithEvents Label7 As VBLibrary.VB6Label
    Public WithEvents Label6 As VBLibrary.VB6Label
    Public WithEvents Label8 As VBLibrary.VB6Label
    Public WithEvents lblNomeEquipamento As VBLibrary.VB6Label
    Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
#End Region
End Class
