<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class f76MapaEpcVcto
#Region "Código gerado pelo Windows Form Designer"

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    Private components As System.ComponentModel.IContainer

    Public opVerif As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    Public cmdPlist As VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)
    Public optOpc As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    Public WithEvents Picture1 As VBLibrary.VB6PictureBox
    Public WithEvents lblTitulo As VBLibrary.VB6Label
    Public WithEvents Label96 As VBLibrary.VB6Label
    Public WithEvents Frame1 As VBLibrary.VB6Frame
    Public WithEvents opVerif_000 As VBLibrary.VB6OptionButton
    Public WithEvents opVerif_001 As VBLibrary.VB6OptionButton
    Public WithEvents txEquipEspecifico As VBLibrary.VB6TextBox
    Public WithEvents cmdPlist_000 As VBLibrary.VB6CommandButton
    Public WithEvents frEXT As VBLibrary.VB6Frame
    Public WithEvents chkExtCarga As VBLibrary.VB6CheckBox
    Public WithEvents chkExtInspecao As VBLibrary.VB6CheckBox
    Public WithEvents chkExtTH As VBLibrary.VB6CheckBox
    Public WithEvents chkExtCil As VBLibrary.VB6CheckBox
    Public WithEvents frMang As VBLibrary.VB6Frame
    Public WithEvents chkMangTH As VBLibrary.VB6CheckBox
    Public WithEvents chkMangInspecao As VBLibrary.VB6CheckBox
    Public WithEvents chkMangEmpatacao As VBLibrary.VB6CheckBox
    Public WithEvents Frame3 As VBLibrary.VB6Frame
    Public WithEvents txeDtVerif As VBLibrary.VB6MaskEdBox
    Public WithEvents Label1 As VBLibrary.VB6Label
    Public WithEvents Frame2 As VBLibrary.VB6Frame
    Public WithEvents optOpc_000 As VBLibrary.VB6OptionButton
    Public WithEvents optOpc_001 As VBLibrary.VB6OptionButton
    Public WithEvents optOpc_002 As VBLibrary.VB6OptionButton
    Public WithEvents PL1 As CRPLst80.PL
    Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR

    'OBS: o procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f76MapaEpcVcto))
        Me.Picture1 = New VBLibrary.VB6PictureBox()
        Me.lblTitulo = New VBLibrary.VB6Label()
        Me.Label96 = New VBLibrary.VB6Label()
        Me.Frame1 = New VBLibrary.VB6Frame()
        Me.opVerif_000 = New VBLibrary.VB6OptionButton()
        Me.opVerif_001 = New VBLibrary.VB6OptionButton()
        Me.txEquipEspecifico = New VBLibrary.VB6TextBox()
        Me.cmdPlist_000 = New VBLibrary.VB6CommandButton()
        Me.frEXT = New VBLibrary.VB6Frame()
        Me.chkExtCarga = New VBLibrary.VB6CheckBox()
        Me.chkExtInspecao = New VBLibrary.VB6CheckBox()
        Me.chkExtTH = New VBLibrary.VB6CheckBox()
        Me.chkExtCil = New VBLibrary.VB6CheckBox()
        Me.frMang = New VBLibrary.VB6Frame()
        Me.chkMangTH = New VBLibrary.VB6CheckBox()
        Me.chkMangInspecao = New VBLibrary.VB6CheckBox()
        Me.chkMangEmpatacao = New VBLibrary.VB6CheckBox()
        Me.Frame3 = New VBLibrary.VB6Frame()
        Me.txeDtVerif = New VBLibrary.VB6MaskEdBox()
        Me.Label1 = New VBLibrary.VB6Label()
        Me.Frame2 = New VBLibrary.VB6Frame()
        Me.optOpc_000 = New VBLibrary.VB6OptionButton()
        Me.optOpc_001 = New VBLibrary.VB6OptionButton()
        Me.optOpc_002 = New VBLibrary.VB6OptionButton()
        Me.PL1 = New CRPLst80.PL()
        Me.CRTBAR1 = New CRToolBar80.CRTBAR()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Picture1.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.frEXT.SuspendLayout()
        Me.frMang.SuspendLayout()
        Me.Frame3.SuspendLayout()
        Me.Frame2.SuspendLayout()
        CType(Me.PL1, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.Picture1.Size = New System.Drawing.Size(369, 49)
        Me.Picture1.TabIndex = 21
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
        Me.lblTitulo.Size = New System.Drawing.Size(64, 13)
        Me.lblTitulo.TabIndex = 23
        Me.lblTitulo.Text = "Impressão"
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
        Me.Label96.Size = New System.Drawing.Size(274, 13)
        Me.Label96.TabIndex = 22
        Me.Label96.Text = "Emissão do controle de vencimento/ausência dos epc's."
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.opVerif_000)
        Me.Frame1.Controls.Add(Me.opVerif_001)
        Me.Frame1.Controls.Add(Me.txEquipEspecifico)
        Me.Frame1.Controls.Add(Me.cmdPlist_000)
        Me.Frame1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(8, 88)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Size = New System.Drawing.Size(353, 89)
        Me.Frame1.TabIndex = 16
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Equipamento"
        '
        'opVerif_000
        '
        Me.opVerif_000.BackColor = System.Drawing.SystemColors.Control
        Me.opVerif_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opVerif_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opVerif_000.Location = New System.Drawing.Point(16, 18)
        Me.opVerif_000.Name = "opVerif_000"
        Me.opVerif_000.Size = New System.Drawing.Size(142, 15)
        Me.opVerif_000.TabIndex = 20
        Me.opVerif_000.TabStop = True
        Me.opVerif_000.Text = "Todos os Equipamentos"
        Me.opVerif_000.UseVisualStyleBackColor = False
        '
        'opVerif_001
        '
        Me.opVerif_001.BackColor = System.Drawing.SystemColors.Control
        Me.opVerif_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opVerif_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opVerif_001.Location = New System.Drawing.Point(16, 31)
        Me.opVerif_001.Name = "opVerif_001"
        Me.opVerif_001.Size = New System.Drawing.Size(150, 23)
        Me.opVerif_001.TabIndex = 19
        Me.opVerif_001.TabStop = True
        Me.opVerif_001.Text = "Equipamento Específico"
        Me.opVerif_001.UseVisualStyleBackColor = False
        '
        'txEquipEspecifico
        '
        Me.txEquipEspecifico.Enabled = False
        Me.txEquipEspecifico.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txEquipEspecifico.Location = New System.Drawing.Point(32, 60)
        Me.txEquipEspecifico.Name = "txEquipEspecifico"
        Me.txEquipEspecifico.Size = New System.Drawing.Size(289, 20)
        Me.txEquipEspecifico.TabIndex = 18
        '
        'cmdPlist_000
        '
        Me.cmdPlist_000.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPlist_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPlist_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPlist_000.Location = New System.Drawing.Point(324, 59)
        Me.cmdPlist_000.Name = "cmdPlist_000"
        Me.cmdPlist_000.Picture = CType(resources.GetObject("cmdPlist_000.Picture"), System.Drawing.Image)
        Me.cmdPlist_000.Size = New System.Drawing.Size(24, 22)
        Me.cmdPlist_000.TabIndex = 17
        Me.cmdPlist_000.Text = "..."
        Me.cmdPlist_000.UseVisualStyleBackColor = False
        '
        'frEXT
        '
        Me.frEXT.BackColor = System.Drawing.SystemColors.Control
        Me.frEXT.Controls.Add(Me.chkExtCarga)
        Me.frEXT.Controls.Add(Me.chkExtInspecao)
        Me.frEXT.Controls.Add(Me.chkExtTH)
        Me.frEXT.Controls.Add(Me.chkExtCil)
        Me.frEXT.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frEXT.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frEXT.Location = New System.Drawing.Point(152, 184)
        Me.frEXT.Name = "frEXT"
        Me.frEXT.Size = New System.Drawing.Size(209, 65)
        Me.frEXT.TabIndex = 7
        Me.frEXT.TabStop = False
        Me.frEXT.Text = "Verificação Extintores"
        '
        'chkExtCarga
        '
        Me.chkExtCarga.BackColor = System.Drawing.SystemColors.Control
        Me.chkExtCarga.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkExtCarga.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkExtCarga.Location = New System.Drawing.Point(132, 42)
        Me.chkExtCarga.Name = "chkExtCarga"
        Me.chkExtCarga.Size = New System.Drawing.Size(64, 18)
        Me.chkExtCarga.TabIndex = 11
        Me.chkExtCarga.Text = "Carga"
        Me.chkExtCarga.UseVisualStyleBackColor = False
        '
        'chkExtInspecao
        '
        Me.chkExtInspecao.BackColor = System.Drawing.SystemColors.Control
        Me.chkExtInspecao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkExtInspecao.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkExtInspecao.Location = New System.Drawing.Point(132, 18)
        Me.chkExtInspecao.Name = "chkExtInspecao"
        Me.chkExtInspecao.Size = New System.Drawing.Size(71, 17)
        Me.chkExtInspecao.TabIndex = 10
        Me.chkExtInspecao.Text = "Inspeção"
        Me.chkExtInspecao.UseVisualStyleBackColor = False
        '
        'chkExtTH
        '
        Me.chkExtTH.BackColor = System.Drawing.SystemColors.Control
        Me.chkExtTH.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkExtTH.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkExtTH.Location = New System.Drawing.Point(12, 18)
        Me.chkExtTH.Name = "chkExtTH"
        Me.chkExtTH.Size = New System.Drawing.Size(114, 16)
        Me.chkExtTH.TabIndex = 9
        Me.chkExtTH.Text = "Teste Hidrostático"
        Me.chkExtTH.UseVisualStyleBackColor = False
        '
        'chkExtCil
        '
        Me.chkExtCil.BackColor = System.Drawing.SystemColors.Control
        Me.chkExtCil.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkExtCil.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkExtCil.Location = New System.Drawing.Point(12, 42)
        Me.chkExtCil.Name = "chkExtCil"
        Me.chkExtCil.Size = New System.Drawing.Size(106, 15)
        Me.chkExtCil.TabIndex = 8
        Me.chkExtCil.Text = "Validade Cilindro"
        Me.chkExtCil.UseVisualStyleBackColor = False
        '
        'frMang
        '
        Me.frMang.BackColor = System.Drawing.SystemColors.Control
        Me.frMang.Controls.Add(Me.chkMangTH)
        Me.frMang.Controls.Add(Me.chkMangInspecao)
        Me.frMang.Controls.Add(Me.chkMangEmpatacao)
        Me.frMang.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frMang.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frMang.Location = New System.Drawing.Point(152, 256)
        Me.frMang.Name = "frMang"
        Me.frMang.Size = New System.Drawing.Size(209, 65)
        Me.frMang.TabIndex = 12
        Me.frMang.TabStop = False
        Me.frMang.Text = "Verificação Mangueiras"
        '
        'chkMangTH
        '
        Me.chkMangTH.BackColor = System.Drawing.SystemColors.Control
        Me.chkMangTH.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkMangTH.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkMangTH.Location = New System.Drawing.Point(12, 18)
        Me.chkMangTH.Name = "chkMangTH"
        Me.chkMangTH.Size = New System.Drawing.Size(113, 15)
        Me.chkMangTH.TabIndex = 15
        Me.chkMangTH.Text = "Teste Hidrostático"
        Me.chkMangTH.UseVisualStyleBackColor = False
        '
        'chkMangInspecao
        '
        Me.chkMangInspecao.BackColor = System.Drawing.SystemColors.Control
        Me.chkMangInspecao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkMangInspecao.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkMangInspecao.Location = New System.Drawing.Point(132, 18)
        Me.chkMangInspecao.Name = "chkMangInspecao"
        Me.chkMangInspecao.Size = New System.Drawing.Size(70, 17)
        Me.chkMangInspecao.TabIndex = 14
        Me.chkMangInspecao.Text = "Inspeção"
        Me.chkMangInspecao.UseVisualStyleBackColor = False
        '
        'chkMangEmpatacao
        '
        Me.chkMangEmpatacao.BackColor = System.Drawing.SystemColors.Control
        Me.chkMangEmpatacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkMangEmpatacao.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkMangEmpatacao.Location = New System.Drawing.Point(12, 42)
        Me.chkMangEmpatacao.Name = "chkMangEmpatacao"
        Me.chkMangEmpatacao.Size = New System.Drawing.Size(97, 19)
        Me.chkMangEmpatacao.TabIndex = 13
        Me.chkMangEmpatacao.Text = "Empatação"
        Me.chkMangEmpatacao.UseVisualStyleBackColor = False
        '
        'Frame3
        '
        Me.Frame3.BackColor = System.Drawing.SystemColors.Control
        Me.Frame3.Controls.Add(Me.txeDtVerif)
        Me.Frame3.Controls.Add(Me.Label1)
        Me.Frame3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame3.Location = New System.Drawing.Point(8, 184)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.Size = New System.Drawing.Size(137, 53)
        Me.Frame3.TabIndex = 4
        Me.Frame3.TabStop = False
        '
        'txeDtVerif
        '
        Me.txeDtVerif.AllowPromptAsInput = False
        Me.txeDtVerif.ClipMode = VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
        Me.txeDtVerif.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.txeDtVerif.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txeDtVerif.HidePromptOnLeave = True
        Me.txeDtVerif.Location = New System.Drawing.Point(28, 28)
        Me.txeDtVerif.Mask = "##/##/####"
        Me.txeDtVerif.Name = "txeDtVerif"
        Me.txeDtVerif.ResetOnPrompt = False
        Me.txeDtVerif.ResetOnSpace = False
        Me.txeDtVerif.Size = New System.Drawing.Size(81, 20)
        Me.txeDtVerif.TabIndex = 5
        Me.txeDtVerif.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(25, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(86, 13)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Data Verificação"
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.optOpc_000)
        Me.Frame2.Controls.Add(Me.optOpc_001)
        Me.Frame2.Controls.Add(Me.optOpc_002)
        Me.Frame2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(8, 240)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Size = New System.Drawing.Size(137, 81)
        Me.Frame2.TabIndex = 0
        Me.Frame2.TabStop = False
        Me.Frame2.Text = "Opções"
        '
        'optOpc_000
        '
        Me.optOpc_000.BackColor = System.Drawing.SystemColors.Control
        Me.optOpc_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optOpc_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optOpc_000.Location = New System.Drawing.Point(12, 18)
        Me.optOpc_000.Name = "optOpc_000"
        Me.optOpc_000.Size = New System.Drawing.Size(70, 15)
        Me.optOpc_000.TabIndex = 3
        Me.optOpc_000.TabStop = True
        Me.optOpc_000.Text = "Empresa"
        Me.optOpc_000.UseVisualStyleBackColor = False
        '
        'optOpc_001
        '
        Me.optOpc_001.BackColor = System.Drawing.SystemColors.Control
        Me.optOpc_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optOpc_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optOpc_001.Location = New System.Drawing.Point(12, 38)
        Me.optOpc_001.Name = "optOpc_001"
        Me.optOpc_001.Size = New System.Drawing.Size(90, 15)
        Me.optOpc_001.TabIndex = 2
        Me.optOpc_001.TabStop = True
        Me.optOpc_001.Text = "Filial Corrente"
        Me.optOpc_001.UseVisualStyleBackColor = False
        '
        'optOpc_002
        '
        Me.optOpc_002.BackColor = System.Drawing.SystemColors.Control
        Me.optOpc_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optOpc_002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optOpc_002.Location = New System.Drawing.Point(12, 58)
        Me.optOpc_002.Name = "optOpc_002"
        Me.optOpc_002.Size = New System.Drawing.Size(110, 15)
        Me.optOpc_002.TabIndex = 1
        Me.optOpc_002.TabStop = True
        Me.optOpc_002.Text = "Lotação Corrente"
        Me.optOpc_002.UseVisualStyleBackColor = False
        '
        'PL1
        '
        Me.PL1.BackColor = System.Drawing.SystemColors.Control
        Me.PL1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PL1.InvisibleAtRuntime = True
        Me.PL1.KeyPreview = True
        Me.PL1.Location = New System.Drawing.Point(136, 300)
        Me.PL1.Name = "PL1"
        Me.PL1.Size = New System.Drawing.Size(22, 22)
        Me.PL1.TabIndex = 22
        '
        'CRTBAR1
        '
        Me.CRTBAR1.Align = VBLibrary.VBRUN.AlignConstants.vbAlignTop
        Me.CRTBAR1.BackColor = System.Drawing.SystemColors.Control
        Me.CRTBAR1.Dock = System.Windows.Forms.DockStyle.Top
        Me.CRTBAR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CRTBAR1.Location = New System.Drawing.Point(0, 49)
        Me.CRTBAR1.Name = "CRTBAR1"
        Me.CRTBAR1.Size = New System.Drawing.Size(369, 39)
        Me.CRTBAR1.TabIndex = 24
        '
        'f76MapaEpcVcto
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.vbFixedSingle
        Me.ClientSize = New System.Drawing.Size(369, 332)
        Me.Controls.Add(Me.CRTBAR1)
        Me.Controls.Add(Me.Picture1)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.frEXT)
        Me.Controls.Add(Me.frMang)
        Me.Controls.Add(Me.Frame3)
        Me.Controls.Add(Me.Frame2)
        Me.Controls.Add(Me.PL1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(96, 66)
        Me.MaxButton = False
        Me.MinButton = False
        Me.MinimizeBox = False
        Me.Name = "f76MapaEpcVcto"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "EPC Vencidos/Ausentes"
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Picture1.ResumeLayout(False)
        Me.Picture1.PerformLayout()
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.frEXT.ResumeLayout(False)
        Me.frMang.ResumeLayout(False)
        Me.Frame3.ResumeLayout(False)
        Me.Frame3.PerformLayout()
        Me.Frame2.ResumeLayout(False)
        CType(Me.PL1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
#End Region

End Class
