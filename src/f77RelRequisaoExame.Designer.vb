<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class f77RelRequisaoExame
    Inherits Global.VBLibrary.VB6Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        Me.ObjectIsInitializing = True
        InitializeComponent()
        mskData = New Global.VBLibrary.VB6ControlArray(Of Global.VBLibrary.VB6MaskEdBox)(New Global.VBLibrary.VB6MaskEdBox() {mskData_000, mskData_001, mskData_002})
        CRDater = New Global.VBLibrary.VB6ControlArray(Of Global.CRDater80.CRDater)(New Global.CRDater80.CRDater() {CRDater_000, CRDater_001, CRDater_002})
        cmdPLst = New Global.VBLibrary.VB6ControlArray(Of Global.VBLibrary.VB6CommandButton)(New Global.VBLibrary.VB6CommandButton() {cmdPLst_001, cmdPLst_000})
        cmdTodSel = New Global.VBLibrary.VB6ControlArray(Of Global.VBLibrary.VB6CommandButton)(New Global.VBLibrary.VB6CommandButton() {cmdTodSel_001, cmdTodSel_000})
        cmdTodDes = New Global.VBLibrary.VB6ControlArray(Of Global.VBLibrary.VB6CommandButton)(New Global.VBLibrary.VB6CommandButton() {cmdTodDes_001, cmdTodDes_000})
        lstExames = New Global.VBLibrary.VB6ControlArray(Of Global.VBLibrary.VB6CheckedListBox)(New Global.VBLibrary.VB6CheckedListBox() {lstExames_001, lstExames_000})
        Me.ObjectIsInitializing = False
    End Sub

    'Descartar substituições de formulário para limpar a lista de componentes.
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

    'Exigido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Public mskData As Global.VBLibrary.VB6ControlArray(Of Global.VBLibrary.VB6MaskEdBox)
    Public CRDater As Global.VBLibrary.VB6ControlArray(Of Global.CRDater80.CRDater)
    Public cmdPLst As Global.VBLibrary.VB6ControlArray(Of Global.VBLibrary.VB6CommandButton)
    Public cmdTodSel As Global.VBLibrary.VB6ControlArray(Of Global.VBLibrary.VB6CommandButton)
    Public cmdTodDes As Global.VBLibrary.VB6ControlArray(Of Global.VBLibrary.VB6CommandButton)
    Public lstExames As Global.VBLibrary.VB6ControlArray(Of Global.VBLibrary.VB6CheckedListBox)

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f77RelRequisaoExame))
        Me.chkListaExame = New Global.VBLibrary.VB6CheckBox()
        Me.txtSubDivisao = New Global.VBLibrary.VB6TextBox()
        Me.cmdPLst_001 = New Global.VBLibrary.VB6CommandButton()
        Me.CRMATR1 = New Global.CRSelMat80.CRMATR()
        Me.cmdTodSel_001 = New Global.VBLibrary.VB6CommandButton()
        Me.cmdTodDes_001 = New Global.VBLibrary.VB6CommandButton()
        Me.cmdTodSel_000 = New Global.VBLibrary.VB6CommandButton()
        Me.cmdTodDes_000 = New Global.VBLibrary.VB6CommandButton()
        Me.lstExames_001 = New Global.VBLibrary.VB6CheckedListBox()
        Me.lstExames_000 = New Global.VBLibrary.VB6CheckedListBox()
        Me.txtValidade = New Global.VBLibrary.VB6TextBox()
        Me.mskData_002 = New Global.VBLibrary.VB6MaskEdBox()
        Me.CRDater_002 = New Global.CRDater80.CRDater()
        Me.Picture1 = New Global.VBLibrary.VB6PictureBox()
        Me.lblTitulo = New Global.VBLibrary.VB6Label()
        Me.lblTituloSub = New Global.VBLibrary.VB6Label()
        Me.cmbFilial = New Global.VBLibrary.VB6ComboBox()
        Me.cmdPLst_000 = New Global.VBLibrary.VB6CommandButton()
        Me.txtCodLotacao = New Global.VBLibrary.VB6TextBox()
        Me.PL1 = New Global.CRPLst80.PL()
        Me.CRTBAR1 = New Global.CRToolBar80.CRTBAR()
        Me.Label07 = New Global.VBLibrary.VB6Label()
        Me.Label06 = New Global.VBLibrary.VB6Label()
        Me.Label05 = New Global.VBLibrary.VB6Label()
        Me.Label04 = New Global.VBLibrary.VB6Label()
        Me.Label03 = New Global.VBLibrary.VB6Label()
        Me.Label01 = New Global.VBLibrary.VB6Label()
        Me.Label02 = New Global.VBLibrary.VB6Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.mskData_000 = New Global.VBLibrary.VB6MaskEdBox()
        Me.mskData_001 = New Global.VBLibrary.VB6MaskEdBox()
        Me.CRDater_000 = New Global.CRDater80.CRDater()
        Me.CRDater_001 = New Global.CRDater80.CRDater()
        Me.Label4 = New Global.VBLibrary.VB6Label()
        Me.Label1 = New Global.VBLibrary.VB6Label()
        CType(Me.CRMATR1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CRDater_002, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Picture1.SuspendLayout()
        CType(Me.PL1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.CRDater_000, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CRDater_001, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'chkListaExame
        '
        Me.chkListaExame.BackColor = System.Drawing.SystemColors.Control
        Me.chkListaExame.Checked = True
        Me.chkListaExame.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkListaExame.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkListaExame.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkListaExame.Location = New System.Drawing.Point(7, 340)
        Me.chkListaExame.Name = "chkListaExame"
        Me.chkListaExame.Size = New System.Drawing.Size(397, 17)
        Me.chkListaExame.TabIndex = 33
        Me.chkListaExame.Text = "Lista somente exames conforme a Convocação Individual de Exames"
        Me.chkListaExame.UseVisualStyleBackColor = False
        '
        'txtSubDivisao
        '
        Me.txtSubDivisao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSubDivisao.Location = New System.Drawing.Point(364, 226)
        Me.txtSubDivisao.Name = "txtSubDivisao"
        Me.txtSubDivisao.Size = New System.Drawing.Size(300, 20)
        Me.txtSubDivisao.TabIndex = 25
        '
        'cmdPLst_001
        '
        Me.cmdPLst_001.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPLst_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPLst_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPLst_001.Location = New System.Drawing.Point(667, 225)
        Me.cmdPLst_001.Name = "cmdPLst_001"
        Me.cmdPLst_001.Picture = CType(resources.GetObject("cmdPLst_001.Picture"), System.Drawing.Image)
        Me.cmdPLst_001.Size = New System.Drawing.Size(24, 22)
        Me.cmdPLst_001.TabIndex = 24
        Me.cmdPLst_001.Text = "..."
        Me.cmdPLst_001.UseVisualStyleBackColor = False
        '
        'CRMATR1
        '
        Me.CRMATR1.BackColor = System.Drawing.SystemColors.Control
        Me.CRMATR1.BackStyle = 0
        Me.CRMATR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CRMATR1.Location = New System.Drawing.Point(4, 84)
        Me.CRMATR1.MaximumSize = New System.Drawing.Size(694, 98)
        Me.CRMATR1.MinimumSize = New System.Drawing.Size(414, 76)
        Me.CRMATR1.Name = "CRMATR1"
        Me.CRMATR1.ScaleMode = Global.VBLibrary.VBRUN.ScaleModeConstants.vbPixels
        Me.CRMATR1.Size = New System.Drawing.Size(694, 76)
        Me.CRMATR1.TabIndex = 22
        '
        'cmdTodSel_001
        '
        Me.cmdTodSel_001.BackColor = System.Drawing.SystemColors.Control
        Me.cmdTodSel_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdTodSel_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdTodSel_001.Location = New System.Drawing.Point(598, 518)
        Me.cmdTodSel_001.Name = "cmdTodSel_001"
        Me.cmdTodSel_001.Size = New System.Drawing.Size(100, 21)
        Me.cmdTodSel_001.TabIndex = 21
        Me.cmdTodSel_001.Text = "&Seleciona Todos"
        Me.cmdTodSel_001.UseVisualStyleBackColor = False
        '
        'cmdTodDes_001
        '
        Me.cmdTodDes_001.BackColor = System.Drawing.SystemColors.Control
        Me.cmdTodDes_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdTodDes_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdTodDes_001.Location = New System.Drawing.Point(494, 518)
        Me.cmdTodDes_001.Name = "cmdTodDes_001"
        Me.cmdTodDes_001.Size = New System.Drawing.Size(100, 21)
        Me.cmdTodDes_001.TabIndex = 20
        Me.cmdTodDes_001.Text = "&Desmarca Todos"
        Me.cmdTodDes_001.UseVisualStyleBackColor = False
        '
        'cmdTodSel_000
        '
        Me.cmdTodSel_000.BackColor = System.Drawing.SystemColors.Control
        Me.cmdTodSel_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdTodSel_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdTodSel_000.Location = New System.Drawing.Point(241, 518)
        Me.cmdTodSel_000.Name = "cmdTodSel_000"
        Me.cmdTodSel_000.Size = New System.Drawing.Size(100, 21)
        Me.cmdTodSel_000.TabIndex = 19
        Me.cmdTodSel_000.Text = "&Seleciona Todos"
        Me.cmdTodSel_000.UseVisualStyleBackColor = False
        '
        'cmdTodDes_000
        '
        Me.cmdTodDes_000.BackColor = System.Drawing.SystemColors.Control
        Me.cmdTodDes_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdTodDes_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdTodDes_000.Location = New System.Drawing.Point(137, 518)
        Me.cmdTodDes_000.Name = "cmdTodDes_000"
        Me.cmdTodDes_000.Size = New System.Drawing.Size(100, 21)
        Me.cmdTodDes_000.TabIndex = 18
        Me.cmdTodDes_000.Text = "&Desmarca Todos"
        Me.cmdTodDes_000.UseVisualStyleBackColor = False
        '
        'lstExames_001
        '
        Me.lstExames_001.CheckOnClick = True
        Me.lstExames_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstExames_001.ItemDataValues = "lstExames\r0"
        Me.lstExames_001.Location = New System.Drawing.Point(364, 388)
        Me.lstExames_001.Name = "lstExames_001"
        Me.lstExames_001.Size = New System.Drawing.Size(333, 124)
        Me.lstExames_001.TabIndex = 16
        '
        'lstExames_000
        '
        Me.lstExames_000.CheckOnClick = True
        Me.lstExames_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstExames_000.ItemDataValues = "lstExames\r0"
        Me.lstExames_000.Location = New System.Drawing.Point(7, 388)
        Me.lstExames_000.Name = "lstExames_000"
        Me.lstExames_000.Size = New System.Drawing.Size(333, 124)
        Me.lstExames_000.TabIndex = 15
        '
        'txtValidade
        '
        Me.txtValidade.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtValidade.Location = New System.Drawing.Point(520, 292)
        Me.txtValidade.MaxLength = 2
        Me.txtValidade.Name = "txtValidade"
        Me.txtValidade.Size = New System.Drawing.Size(33, 20)
        Me.txtValidade.TabIndex = 13
        '
        'mskData_002
        '
        Me.mskData_002.AllowPromptAsInput = False
        Me.mskData_002.ClipMode = Global.VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
        Me.mskData_002.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.mskData_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskData_002.HidePromptOnLeave = True
        Me.mskData_002.Location = New System.Drawing.Point(364, 292)
        Me.mskData_002.Mask = "99/99/9999"
        Me.mskData_002.Name = "mskData_002"
        Me.mskData_002.ResetOnPrompt = False
        Me.mskData_002.ResetOnSpace = False
        Me.mskData_002.Size = New System.Drawing.Size(67, 20)
        Me.mskData_002.TabIndex = 11
        Me.mskData_002.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        '
        'CRDater_002
        '
        Me.CRDater_002.BackColor = System.Drawing.SystemColors.Control
        Me.CRDater_002.BackgroundImage = CType(resources.GetObject("CRDater_002.BackgroundImage"), System.Drawing.Image)
        Me.CRDater_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CRDater_002.Location = New System.Drawing.Point(434, 293)
        Me.CRDater_002.Name = "CRDater_002"
        Me.CRDater_002.Size = New System.Drawing.Size(19, 19)
        Me.CRDater_002.TabIndex = 10
        '
        'Picture1
        '
        Me.Picture1.AutoSize = True
        Me.Picture1.BackColor = System.Drawing.SystemColors.Window
        Me.Picture1.BorderStyle = 1
        Me.Picture1.Controls.Add(Me.lblTitulo)
        Me.Picture1.Controls.Add(Me.lblTituloSub)
        Me.Picture1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Picture1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Picture1.Location = New System.Drawing.Point(0, 0)
        Me.Picture1.Name = "Picture1"
        Me.Picture1.Size = New System.Drawing.Size(707, 49)
        Me.Picture1.TabIndex = 5
        '
        'lblTitulo
        '
        Me.lblTitulo.AutoSize = True
        Me.lblTitulo.BackColor = System.Drawing.SystemColors.Control
        Me.lblTitulo.BackStyle = 0
        Me.lblTitulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitulo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTitulo.Location = New System.Drawing.Point(8, 4)
        Me.lblTitulo.Name = "lblTitulo"
        Me.lblTitulo.Size = New System.Drawing.Size(64, 13)
        Me.lblTitulo.TabIndex = 6
        Me.lblTitulo.Text = "Impressão"
        '
        'lblTituloSub
        '
        Me.lblTituloSub.AutoSize = True
        Me.lblTituloSub.BackColor = System.Drawing.SystemColors.Control
        Me.lblTituloSub.BackStyle = 0
        Me.lblTituloSub.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTituloSub.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTituloSub.Location = New System.Drawing.Point(28, 24)
        Me.lblTituloSub.Name = "lblTituloSub"
        Me.lblTituloSub.Size = New System.Drawing.Size(224, 13)
        Me.lblTituloSub.TabIndex = 7
        Me.lblTituloSub.Text = "Emissão de Requisição de Exames Periódicos"
        '
        'cmbFilial
        '
        Me.cmbFilial.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFilial.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbFilial.Location = New System.Drawing.Point(41, 168)
        Me.cmbFilial.Name = "cmbFilial"
        Me.cmbFilial.Size = New System.Drawing.Size(656, 21)
        Me.cmbFilial.Style = Global.VBLibrary.VBRUN.ComboBoxConstants.vbComboDropdownList
        Me.cmbFilial.TabIndex = 3
        '
        'cmdPLst_000
        '
        Me.cmdPLst_000.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPLst_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPLst_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPLst_000.Location = New System.Drawing.Point(322, 224)
        Me.cmdPLst_000.Name = "cmdPLst_000"
        Me.cmdPLst_000.Picture = CType(resources.GetObject("cmdPLst_000.Picture"), System.Drawing.Image)
        Me.cmdPLst_000.Size = New System.Drawing.Size(24, 22)
        Me.cmdPLst_000.TabIndex = 0
        Me.cmdPLst_000.Text = "..."
        Me.cmdPLst_000.UseVisualStyleBackColor = False
        '
        'txtCodLotacao
        '
        Me.txtCodLotacao.Enabled = False
        Me.txtCodLotacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCodLotacao.Location = New System.Drawing.Point(20, 225)
        Me.txtCodLotacao.Name = "txtCodLotacao"
        Me.txtCodLotacao.Size = New System.Drawing.Size(300, 20)
        Me.txtCodLotacao.TabIndex = 1
        '
        'PL1
        '
        Me.PL1.BackColor = System.Drawing.SystemColors.Control
        Me.PL1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PL1.InvisibleAtRuntime = True
        Me.PL1.KeyPreview = True
        Me.PL1.Location = New System.Drawing.Point(304, 269)
        Me.PL1.Name = "PL1"
        Me.PL1.Size = New System.Drawing.Size(22, 22)
        Me.PL1.TabIndex = 34
        '
        'CRTBAR1
        '
        Me.CRTBAR1.Align = Global.VBLibrary.VBRUN.AlignConstants.vbAlignTop
        Me.CRTBAR1.BackColor = System.Drawing.SystemColors.Control
        Me.CRTBAR1.Dock = System.Windows.Forms.DockStyle.Top
        Me.CRTBAR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CRTBAR1.Location = New System.Drawing.Point(0, 49)
        Me.CRTBAR1.Name = "CRTBAR1"
        Me.CRTBAR1.Size = New System.Drawing.Size(707, 39)
        Me.CRTBAR1.TabIndex = 8
        '
        'Label07
        '
        Me.Label07.AutoSize = True
        Me.Label07.BackColor = System.Drawing.SystemColors.Control
        Me.Label07.BackStyle = 0
        Me.Label07.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label07.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label07.Location = New System.Drawing.Point(361, 210)
        Me.Label07.Name = "Label07"
        Me.Label07.Size = New System.Drawing.Size(90, 13)
        Me.Label07.TabIndex = 23
        Me.Label07.Text = "Nível Hierárquico"
        '
        'Label06
        '
        Me.Label06.AutoSize = True
        Me.Label06.BackColor = System.Drawing.SystemColors.Control
        Me.Label06.BackStyle = 0
        Me.Label06.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label06.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label06.Location = New System.Drawing.Point(361, 372)
        Me.Label06.Name = "Label06"
        Me.Label06.Size = New System.Drawing.Size(112, 13)
        Me.Label06.TabIndex = 17
        Me.Label06.Text = "Exames Ocupacionais"
        '
        'Label05
        '
        Me.Label05.AutoSize = True
        Me.Label05.BackColor = System.Drawing.SystemColors.Control
        Me.Label05.BackStyle = 0
        Me.Label05.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label05.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label05.Location = New System.Drawing.Point(4, 372)
        Me.Label05.Name = "Label05"
        Me.Label05.Size = New System.Drawing.Size(138, 13)
        Me.Label05.TabIndex = 14
        Me.Label05.Text = "Exames NÃO Ocupacionais"
        '
        'Label04
        '
        Me.Label04.AutoSize = True
        Me.Label04.BackColor = System.Drawing.SystemColors.Control
        Me.Label04.BackStyle = 0
        Me.Label04.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label04.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label04.Location = New System.Drawing.Point(468, 295)
        Me.Label04.Name = "Label04"
        Me.Label04.Size = New System.Drawing.Size(48, 13)
        Me.Label04.TabIndex = 12
        Me.Label04.Text = "Validade"
        Me.Label04.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label03
        '
        Me.Label03.AutoSize = True
        Me.Label03.BackColor = System.Drawing.SystemColors.Control
        Me.Label03.BackStyle = 0
        Me.Label03.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label03.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label03.Location = New System.Drawing.Point(314, 295)
        Me.Label03.Name = "Label03"
        Me.Label03.Size = New System.Drawing.Size(46, 13)
        Me.Label03.TabIndex = 9
        Me.Label03.Text = "Emissão"
        Me.Label03.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label01
        '
        Me.Label01.AutoSize = True
        Me.Label01.BackColor = System.Drawing.SystemColors.Control
        Me.Label01.BackStyle = 0
        Me.Label01.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label01.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label01.Location = New System.Drawing.Point(6, 171)
        Me.Label01.Name = "Label01"
        Me.Label01.Size = New System.Drawing.Size(27, 13)
        Me.Label01.TabIndex = 4
        Me.Label01.Text = "Filial"
        '
        'Label02
        '
        Me.Label02.AutoSize = True
        Me.Label02.BackColor = System.Drawing.SystemColors.Control
        Me.Label02.BackStyle = 0
        Me.Label02.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label02.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label02.Location = New System.Drawing.Point(17, 210)
        Me.Label02.Name = "Label02"
        Me.Label02.Size = New System.Drawing.Size(46, 13)
        Me.Label02.TabIndex = 2
        Me.Label02.Text = "Lotação"
        '
        'GroupBox1
        '
        Me.GroupBox1.Location = New System.Drawing.Point(9, 195)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(689, 68)
        Me.GroupBox1.TabIndex = 35
        Me.GroupBox1.TabStop = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.mskData_000)
        Me.GroupBox2.Controls.Add(Me.mskData_001)
        Me.GroupBox2.Controls.Add(Me.CRDater_000)
        Me.GroupBox2.Controls.Add(Me.CRDater_001)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Location = New System.Drawing.Point(9, 274)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(289, 56)
        Me.GroupBox2.TabIndex = 42
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Intervalo de datas para seleção das convocações:"
        '
        'mskData_000
        '
        Me.mskData_000.ClipMode = Global.VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
        Me.mskData_000.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.mskData_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskData_000.HidePromptOnLeave = True
        Me.mskData_000.Location = New System.Drawing.Point(51, 23)
        Me.mskData_000.Mask = "99/99/9999"
        Me.mskData_000.Name = "mskData_000"
        Me.mskData_000.ResetOnPrompt = False
        Me.mskData_000.ResetOnSpace = False
        Me.mskData_000.Size = New System.Drawing.Size(67, 20)
        Me.mskData_000.TabIndex = 42
        Me.mskData_000.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        '
        'mskData_001
        '
        Me.mskData_001.ClipMode = Global.VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
        Me.mskData_001.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.mskData_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskData_001.HidePromptOnLeave = True
        Me.mskData_001.Location = New System.Drawing.Point(187, 23)
        Me.mskData_001.Mask = "99/99/9999"
        Me.mskData_001.Name = "mskData_001"
        Me.mskData_001.ResetOnPrompt = False
        Me.mskData_001.ResetOnSpace = False
        Me.mskData_001.Size = New System.Drawing.Size(67, 20)
        Me.mskData_001.TabIndex = 43
        Me.mskData_001.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        '
        'CRDater_000
        '
        Me.CRDater_000.BackColor = System.Drawing.SystemColors.Control
        Me.CRDater_000.BackgroundImage = CType(resources.GetObject("CRDater_000.BackgroundImage"), System.Drawing.Image)
        Me.CRDater_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CRDater_000.Location = New System.Drawing.Point(122, 24)
        Me.CRDater_000.Name = "CRDater_000"
        Me.CRDater_000.Size = New System.Drawing.Size(19, 19)
        Me.CRDater_000.TabIndex = 46
        '
        'CRDater_001
        '
        Me.CRDater_001.BackColor = System.Drawing.SystemColors.Control
        Me.CRDater_001.BackgroundImage = CType(resources.GetObject("CRDater_001.BackgroundImage"), System.Drawing.Image)
        Me.CRDater_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CRDater_001.Location = New System.Drawing.Point(257, 24)
        Me.CRDater_001.Name = "CRDater_001"
        Me.CRDater_001.Size = New System.Drawing.Size(19, 19)
        Me.CRDater_001.TabIndex = 47
        '
        'Label4
        '
        Me.Label4.Appearance = 0
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Window
        Me.Label4.BackStyle = 0
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label4.Location = New System.Drawing.Point(13, 26)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(34, 13)
        Me.Label4.TabIndex = 45
        Me.Label4.Text = "Início"
        '
        'Label1
        '
        Me.Label1.Appearance = 0
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.BackStyle = 0
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label1.Location = New System.Drawing.Point(160, 26)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(23, 13)
        Me.Label1.TabIndex = 44
        Me.Label1.Text = "Fim"
        '
        'f77RelRequisaoExame
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BorderStyle = Global.VBLibrary.VBRUN.FormBorderStyleConstants.vbFixedSingle
        Me.ClientSize = New System.Drawing.Size(707, 547)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.CRTBAR1)
        Me.Controls.Add(Me.Picture1)
        Me.Controls.Add(Me.chkListaExame)
        Me.Controls.Add(Me.txtSubDivisao)
        Me.Controls.Add(Me.cmdPLst_001)
        Me.Controls.Add(Me.CRMATR1)
        Me.Controls.Add(Me.cmdTodSel_001)
        Me.Controls.Add(Me.cmdTodDes_001)
        Me.Controls.Add(Me.cmdTodSel_000)
        Me.Controls.Add(Me.cmdTodDes_000)
        Me.Controls.Add(Me.lstExames_001)
        Me.Controls.Add(Me.lstExames_000)
        Me.Controls.Add(Me.txtValidade)
        Me.Controls.Add(Me.mskData_002)
        Me.Controls.Add(Me.CRDater_002)
        Me.Controls.Add(Me.cmbFilial)
        Me.Controls.Add(Me.cmdPLst_000)
        Me.Controls.Add(Me.txtCodLotacao)
        Me.Controls.Add(Me.PL1)
        Me.Controls.Add(Me.Label07)
        Me.Controls.Add(Me.Label06)
        Me.Controls.Add(Me.Label05)
        Me.Controls.Add(Me.Label04)
        Me.Controls.Add(Me.Label03)
        Me.Controls.Add(Me.Label01)
        Me.Controls.Add(Me.Label02)
        Me.Controls.Add(Me.GroupBox1)
        Me.HelpContextID = 70204200
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(0, -3)
        Me.MaxButton = False
        Me.MDIChild = True
        Me.MinButton = False
        Me.MinimizeBox = False
        Me.Name = "f77RelRequisaoExame"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Requisição de Exame Periódico"
        CType(Me.CRMATR1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CRDater_002, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Picture1.ResumeLayout(False)
        Me.Picture1.PerformLayout()
        CType(Me.PL1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.CRDater_000, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CRDater_001, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Public WithEvents chkListaExame As Global.VBLibrary.VB6CheckBox
    Public WithEvents txtSubDivisao As Global.VBLibrary.VB6TextBox
    Public WithEvents cmdPLst_001 As Global.VBLibrary.VB6CommandButton
    Public WithEvents CRMATR1 As Global.CRSelMat80.CRMATR
    Public WithEvents cmdTodSel_001 As Global.VBLibrary.VB6CommandButton
    Public WithEvents cmdTodDes_001 As Global.VBLibrary.VB6CommandButton
    Public WithEvents cmdTodSel_000 As Global.VBLibrary.VB6CommandButton
    Public WithEvents cmdTodDes_000 As Global.VBLibrary.VB6CommandButton
    Public WithEvents lstExames_001 As Global.VBLibrary.VB6CheckedListBox
    Public WithEvents lstExames_000 As Global.VBLibrary.VB6CheckedListBox
    Public WithEvents txtValidade As Global.VBLibrary.VB6TextBox
    Public WithEvents mskData_002 As Global.VBLibrary.VB6MaskEdBox
    Public WithEvents CRDater_002 As Global.CRDater80.CRDater
    Public WithEvents Picture1 As Global.VBLibrary.VB6PictureBox
    Public WithEvents lblTituloSub As Global.VBLibrary.VB6Label
    Public WithEvents lblTitulo As Global.VBLibrary.VB6Label
    Public WithEvents cmbFilial As Global.VBLibrary.VB6ComboBox
    Public WithEvents cmdPLst_000 As Global.VBLibrary.VB6CommandButton
    Public WithEvents txtCodLotacao As Global.VBLibrary.VB6TextBox
    Public WithEvents PL1 As Global.CRPLst80.PL
    Public WithEvents CRTBAR1 As Global.CRToolBar80.CRTBAR
    Public WithEvents Label07 As Global.VBLibrary.VB6Label
    Public WithEvents Label06 As Global.VBLibrary.VB6Label
    Public WithEvents Label05 As Global.VBLibrary.VB6Label
    Public WithEvents Label04 As Global.VBLibrary.VB6Label
    Public WithEvents Label03 As Global.VBLibrary.VB6Label
    Public WithEvents Label01 As Global.VBLibrary.VB6Label
    Public WithEvents Label02 As Global.VBLibrary.VB6Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Public WithEvents mskData_000 As Global.VBLibrary.VB6MaskEdBox
    Public WithEvents mskData_001 As Global.VBLibrary.VB6MaskEdBox
    Public WithEvents CRDater_000 As Global.CRDater80.CRDater
    Public WithEvents CRDater_001 As Global.CRDater80.CRDater
    Public WithEvents Label4 As Global.VBLibrary.VB6Label
    Public WithEvents Label1 As Global.VBLibrary.VB6Label
End Class
