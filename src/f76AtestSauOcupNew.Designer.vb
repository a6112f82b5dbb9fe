<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class f76AtestSauOcupNew
    Inherits VBLibrary.VB6Form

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

    'OBSERVAÇÃO: o procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado com o uso do Windows Form Designer.  
    'Não o modifique com o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f76AtestSauOcupNew))
        Me.Picture1 = New VBLibrary.VB6PictureBox
        Me.lblTitulo = New VBLibrary.VB6Label
        Me.Label96 = New VBLibrary.VB6Label
        Me.cbTpPess = New VBLibrary.VB6ComboBox
        Me.cbFilial = New VBLibrary.VB6ComboBox
        Me.PL1 = New CRPLst80.PL
        Me.CRTBAR1 = New CRToolBar80.CRTBAR
        Me.Label22 = New VBLibrary.VB6Label
        Me.Label7 = New VBLibrary.VB6Label
        Me.Label4 = New VBLibrary.VB6Label
        Me.Label5 = New VBLibrary.VB6Label
        Me.Label1 = New VBLibrary.VB6Label
        Me.txeDataEmissao = New VBLibrary.VB6MaskEdBox
        Me.txNroDias = New VBLibrary.VB6TextBox
        Me.Label13 = New VBLibrary.VB6Label
        Me.Label11 = New VBLibrary.VB6Label
        Me.lblDenomExame = New VBLibrary.VB6Label
        Me.txeData = New VBLibrary.VB6MaskEdBox
        Me.cmdPLst_001 = New VBLibrary.VB6CommandButton
        Me.txCodExameMedico = New VBLibrary.VB6TextBox
        Me.lblCodCargo = New VBLibrary.VB6Label
        Me.lblNomeCargo = New VBLibrary.VB6Label
        Me.txCodCargo = New VBLibrary.VB6TextBox
        Me.cmdPLst_003 = New VBLibrary.VB6CommandButton
        Me.lblNomeLotacao = New VBLibrary.VB6Label
        Me.Label10 = New VBLibrary.VB6Label
        Me.Label2 = New VBLibrary.VB6Label
        Me.txCodLotacao = New VBLibrary.VB6TextBox
        Me.cmdPLst_000 = New VBLibrary.VB6CommandButton
        Me.txSubDvLot = New VBLibrary.VB6TextBox
        Me.cmdPLst_002 = New VBLibrary.VB6CommandButton
        Me.lblExibeNome = New VBLibrary.VB6Label
        Me.Label23 = New VBLibrary.VB6Label
        Me.cmdPLst_004 = New VBLibrary.VB6CommandButton
        Me.txNroMatric = New VBLibrary.VB6TextBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Picture1.SuspendLayout()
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
        Me.Picture1.Size = New System.Drawing.Size(450, 49)
        Me.Picture1.TabIndex = 30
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
        Me.lblTitulo.Size = New System.Drawing.Size(190, 13)
        Me.lblTitulo.TabIndex = 32
        Me.lblTitulo.Text = "Atestado de Saúde Ocupacional"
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
        Me.Label96.Size = New System.Drawing.Size(258, 13)
        Me.Label96.TabIndex = 31
        Me.Label96.Text = "Emissão do Atestado de Saúde Ocupacional - A.S.O."
        '
        'cbTpPess
        '
        Me.cbTpPess.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbTpPess.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbTpPess.Location = New System.Drawing.Point(244, 97)
        Me.cbTpPess.Name = "cbTpPess"
        Me.cbTpPess.Size = New System.Drawing.Size(196, 21)
        Me.cbTpPess.Style = VBLibrary.VBRUN.ComboBoxConstants.vbComboDropdownList
        Me.cbTpPess.TabIndex = 22
        '
        'cbFilial
        '
        Me.cbFilial.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbFilial.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbFilial.Location = New System.Drawing.Point(43, 97)
        Me.cbFilial.Name = "cbFilial"
        Me.cbFilial.Size = New System.Drawing.Size(81, 21)
        Me.cbFilial.Style = VBLibrary.VBRUN.ComboBoxConstants.vbComboDropdownList
        Me.cbFilial.TabIndex = 9
        '
        'PL1
        '
        Me.PL1.BackColor = System.Drawing.SystemColors.Control
        Me.PL1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PL1.InvisibleAtRuntime = True
        Me.PL1.KeyPreview = True
        Me.PL1.Location = New System.Drawing.Point(131, 97)
        Me.PL1.Name = "PL1"
        Me.PL1.Size = New System.Drawing.Size(22, 22)
        Me.PL1.TabIndex = 31
        '
        'CRTBAR1
        '
        Me.CRTBAR1.Align = VBLibrary.VBRUN.AlignConstants.vbAlignTop
        Me.CRTBAR1.BackColor = System.Drawing.SystemColors.Control
        Me.CRTBAR1.Dock = System.Windows.Forms.DockStyle.Top
        Me.CRTBAR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CRTBAR1.Location = New System.Drawing.Point(0, 49)
        Me.CRTBAR1.Name = "CRTBAR1"
        Me.CRTBAR1.Size = New System.Drawing.Size(450, 39)
        Me.CRTBAR1.TabIndex = 33
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.BackColor = System.Drawing.SystemColors.Control
        Me.Label22.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label22.Location = New System.Drawing.Point(175, 100)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(66, 13)
        Me.Label22.TabIndex = 25
        Me.Label22.Text = "Tipo Pessoa"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(13, 100)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(27, 13)
        Me.Label7.TabIndex = 13
        Me.Label7.Text = "Filial"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(12, 356)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(418, 13)
        Me.Label4.TabIndex = 27
        Me.Label4.Text = "Informe o número de dias anteriores à data do exame ocupacional para a consideraç" & _
            "ão"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(12, 376)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(146, 13)
        Me.Label5.TabIndex = 28
        Me.Label5.Text = "dos exames complementares:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(10, 402)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(87, 13)
        Me.Label1.TabIndex = 29
        Me.Label1.Text = "Data de Emissão"
        '
        'txeDataEmissao
        '
        Me.txeDataEmissao.AllowPromptAsInput = False
        Me.txeDataEmissao.ClipMode = VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
        Me.txeDataEmissao.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.txeDataEmissao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txeDataEmissao.HidePromptOnLeave = True
        Me.txeDataEmissao.Location = New System.Drawing.Point(100, 399)
        Me.txeDataEmissao.Mask = "##/##/####"
        Me.txeDataEmissao.Name = "txeDataEmissao"
        Me.txeDataEmissao.ResetOnPrompt = False
        Me.txeDataEmissao.ResetOnSpace = False
        Me.txeDataEmissao.Size = New System.Drawing.Size(73, 20)
        Me.txeDataEmissao.TabIndex = 3
        Me.txeDataEmissao.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'txNroDias
        '
        Me.txNroDias.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txNroDias.Location = New System.Drawing.Point(163, 373)
        Me.txNroDias.MaxLength = 3
        Me.txNroDias.Name = "txNroDias"
        Me.txNroDias.Size = New System.Drawing.Size(41, 20)
        Me.txNroDias.TabIndex = 2
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.SystemColors.Control
        Me.Label13.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(364, 300)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(65, 13)
        Me.Label13.TabIndex = 10
        Me.Label13.Text = "Data Exame"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.SystemColors.Control
        Me.Label11.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(13, 300)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(77, 13)
        Me.Label11.TabIndex = 11
        Me.Label11.Text = "Exame Médico"
        '
        'lblDenomExame
        '
        Me.lblDenomExame.AutoSize = True
        Me.lblDenomExame.BackColor = System.Drawing.SystemColors.Control
        Me.lblDenomExame.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.lblDenomExame.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDenomExame.ForeColor = System.Drawing.Color.Blue
        Me.lblDenomExame.Location = New System.Drawing.Point(132, 319)
        Me.lblDenomExame.Name = "lblDenomExame"
        Me.lblDenomExame.Size = New System.Drawing.Size(83, 13)
        Me.lblDenomExame.TabIndex = 12
        Me.lblDenomExame.Text = "lblDenomExame"
        '
        'txeData
        '
        Me.txeData.AllowPromptAsInput = False
        Me.txeData.ClipMode = VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
        Me.txeData.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.txeData.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txeData.HidePromptOnLeave = True
        Me.txeData.Location = New System.Drawing.Point(367, 316)
        Me.txeData.Mask = "##/##/####"
        Me.txeData.Name = "txeData"
        Me.txeData.ResetOnPrompt = False
        Me.txeData.ResetOnSpace = False
        Me.txeData.Size = New System.Drawing.Size(73, 20)
        Me.txeData.TabIndex = 1
        Me.txeData.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'cmdPLst_001
        '
        Me.cmdPLst_001.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPLst_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPLst_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPLst_001.Location = New System.Drawing.Point(108, 315)
        Me.cmdPLst_001.Name = "cmdPLst_001"
        Me.cmdPLst_001.Picture = CType(resources.GetObject("cmdPLst_001.Picture"), System.Drawing.Image)
        Me.cmdPLst_001.Size = New System.Drawing.Size(24, 22)
        Me.cmdPLst_001.TabIndex = 0
        Me.cmdPLst_001.Text = "..."
        Me.cmdPLst_001.UseVisualStyleBackColor = False
        '
        'txCodExameMedico
        '
        Me.txCodExameMedico.Enabled = False
        Me.txCodExameMedico.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txCodExameMedico.Location = New System.Drawing.Point(16, 316)
        Me.txCodExameMedico.MaxLength = 40
        Me.txCodExameMedico.Name = "txCodExameMedico"
        Me.txCodExameMedico.Size = New System.Drawing.Size(89, 20)
        Me.txCodExameMedico.TabIndex = 8
        Me.txCodExameMedico.TabStop = False
        '
        'lblCodCargo
        '
        Me.lblCodCargo.AutoSize = True
        Me.lblCodCargo.BackColor = System.Drawing.SystemColors.Control
        Me.lblCodCargo.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.lblCodCargo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCodCargo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCodCargo.Location = New System.Drawing.Point(13, 248)
        Me.lblCodCargo.Name = "lblCodCargo"
        Me.lblCodCargo.Size = New System.Drawing.Size(89, 13)
        Me.lblCodCargo.TabIndex = 18
        Me.lblCodCargo.Text = "Cargo Específico"
        '
        'lblNomeCargo
        '
        Me.lblNomeCargo.AutoSize = True
        Me.lblNomeCargo.BackColor = System.Drawing.SystemColors.Control
        Me.lblNomeCargo.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.lblNomeCargo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNomeCargo.ForeColor = System.Drawing.Color.Blue
        Me.lblNomeCargo.Location = New System.Drawing.Point(136, 267)
        Me.lblNomeCargo.Name = "lblNomeCargo"
        Me.lblNomeCargo.Size = New System.Drawing.Size(73, 13)
        Me.lblNomeCargo.TabIndex = 19
        Me.lblNomeCargo.Text = "lblNomeCargo"
        '
        'txCodCargo
        '
        Me.txCodCargo.Enabled = False
        Me.txCodCargo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txCodCargo.Location = New System.Drawing.Point(16, 264)
        Me.txCodCargo.Name = "txCodCargo"
        Me.txCodCargo.Size = New System.Drawing.Size(89, 20)
        Me.txCodCargo.TabIndex = 16
        '
        'cmdPLst_003
        '
        Me.cmdPLst_003.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPLst_003.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPLst_003.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPLst_003.Location = New System.Drawing.Point(108, 263)
        Me.cmdPLst_003.Name = "cmdPLst_003"
        Me.cmdPLst_003.Picture = CType(resources.GetObject("cmdPLst_003.Picture"), System.Drawing.Image)
        Me.cmdPLst_003.Size = New System.Drawing.Size(24, 22)
        Me.cmdPLst_003.TabIndex = 17
        Me.cmdPLst_003.Text = "..."
        Me.cmdPLst_003.UseVisualStyleBackColor = False
        '
        'lblNomeLotacao
        '
        Me.lblNomeLotacao.AutoSize = True
        Me.lblNomeLotacao.BackColor = System.Drawing.SystemColors.Control
        Me.lblNomeLotacao.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.lblNomeLotacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNomeLotacao.ForeColor = System.Drawing.Color.Blue
        Me.lblNomeLotacao.Location = New System.Drawing.Point(14, 220)
        Me.lblNomeLotacao.Name = "lblNomeLotacao"
        Me.lblNomeLotacao.Size = New System.Drawing.Size(84, 13)
        Me.lblNomeLotacao.TabIndex = 6
        Me.lblNomeLotacao.Text = "lblNomeLotacao"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(13, 180)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(100, 13)
        Me.Label10.TabIndex = 7
        Me.Label10.Text = "Lotação Específica"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(233, 180)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(132, 13)
        Me.Label2.TabIndex = 20
        Me.Label2.Text = "Nível Hierárquico Lotação"
        '
        'txCodLotacao
        '
        Me.txCodLotacao.Enabled = False
        Me.txCodLotacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txCodLotacao.Location = New System.Drawing.Point(16, 196)
        Me.txCodLotacao.Name = "txCodLotacao"
        Me.txCodLotacao.Size = New System.Drawing.Size(165, 20)
        Me.txCodLotacao.TabIndex = 5
        '
        'cmdPLst_000
        '
        Me.cmdPLst_000.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPLst_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPLst_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPLst_000.Location = New System.Drawing.Point(184, 195)
        Me.cmdPLst_000.Name = "cmdPLst_000"
        Me.cmdPLst_000.Picture = CType(resources.GetObject("cmdPLst_000.Picture"), System.Drawing.Image)
        Me.cmdPLst_000.Size = New System.Drawing.Size(24, 22)
        Me.cmdPLst_000.TabIndex = 4
        Me.cmdPLst_000.Text = "..."
        Me.cmdPLst_000.UseVisualStyleBackColor = False
        '
        'txSubDvLot
        '
        Me.txSubDvLot.Enabled = False
        Me.txSubDvLot.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txSubDvLot.Location = New System.Drawing.Point(236, 196)
        Me.txSubDvLot.Name = "txSubDvLot"
        Me.txSubDvLot.Size = New System.Drawing.Size(178, 20)
        Me.txSubDvLot.TabIndex = 14
        '
        'cmdPLst_002
        '
        Me.cmdPLst_002.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPLst_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPLst_002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPLst_002.Location = New System.Drawing.Point(417, 195)
        Me.cmdPLst_002.Name = "cmdPLst_002"
        Me.cmdPLst_002.Picture = CType(resources.GetObject("cmdPLst_002.Picture"), System.Drawing.Image)
        Me.cmdPLst_002.Size = New System.Drawing.Size(24, 22)
        Me.cmdPLst_002.TabIndex = 15
        Me.cmdPLst_002.Text = "..."
        Me.cmdPLst_002.UseVisualStyleBackColor = False
        '
        'lblExibeNome
        '
        Me.lblExibeNome.AutoSize = True
        Me.lblExibeNome.BackColor = System.Drawing.SystemColors.Control
        Me.lblExibeNome.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.lblExibeNome.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblExibeNome.ForeColor = System.Drawing.Color.Blue
        Me.lblExibeNome.Location = New System.Drawing.Point(136, 147)
        Me.lblExibeNome.Name = "lblExibeNome"
        Me.lblExibeNome.Size = New System.Drawing.Size(71, 13)
        Me.lblExibeNome.TabIndex = 24
        Me.lblExibeNome.Text = "lblExibeNome"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.BackColor = System.Drawing.SystemColors.Control
        Me.Label23.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label23.Location = New System.Drawing.Point(13, 128)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(106, 13)
        Me.Label23.TabIndex = 26
        Me.Label23.Text = "Matrícula Específica"
        '
        'cmdPLst_004
        '
        Me.cmdPLst_004.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPLst_004.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPLst_004.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPLst_004.Location = New System.Drawing.Point(108, 143)
        Me.cmdPLst_004.Name = "cmdPLst_004"
        Me.cmdPLst_004.Picture = CType(resources.GetObject("cmdPLst_004.Picture"), System.Drawing.Image)
        Me.cmdPLst_004.Size = New System.Drawing.Size(24, 22)
        Me.cmdPLst_004.TabIndex = 21
        Me.cmdPLst_004.Text = "..."
        Me.cmdPLst_004.UseVisualStyleBackColor = False
        '
        'txNroMatric
        '
        Me.txNroMatric.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txNroMatric.Location = New System.Drawing.Point(16, 144)
        Me.txNroMatric.MaxLength = 10
        Me.txNroMatric.Name = "txNroMatric"
        Me.txNroMatric.Size = New System.Drawing.Size(89, 20)
        Me.txNroMatric.TabIndex = 23
        '
        'GroupBox1
        '
        Me.GroupBox1.Location = New System.Drawing.Point(5, 83)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(440, 41)
        Me.GroupBox1.TabIndex = 34
        Me.GroupBox1.TabStop = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Location = New System.Drawing.Point(5, 121)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(440, 52)
        Me.GroupBox2.TabIndex = 35
        Me.GroupBox2.TabStop = False
        '
        'GroupBox3
        '
        Me.GroupBox3.Location = New System.Drawing.Point(5, 171)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(440, 70)
        Me.GroupBox3.TabIndex = 36
        Me.GroupBox3.TabStop = False
        '
        'GroupBox4
        '
        Me.GroupBox4.Location = New System.Drawing.Point(5, 240)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(440, 53)
        Me.GroupBox4.TabIndex = 37
        Me.GroupBox4.TabStop = False
        '
        'GroupBox5
        '
        Me.GroupBox5.Location = New System.Drawing.Point(5, 290)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(440, 55)
        Me.GroupBox5.TabIndex = 38
        Me.GroupBox5.TabStop = False
        '
        'GroupBox6
        '
        Me.GroupBox6.Location = New System.Drawing.Point(5, 343)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(440, 82)
        Me.GroupBox6.TabIndex = 39
        Me.GroupBox6.TabStop = False
        '
        'f76AtestSauOcupNew
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.vbFixedSingle
        Me.ClientSize = New System.Drawing.Size(450, 435)
        Me.Controls.Add(Me.CRTBAR1)
        Me.Controls.Add(Me.Picture1)
        Me.Controls.Add(Me.txNroDias)
        Me.Controls.Add(Me.txNroMatric)
        Me.Controls.Add(Me.cbTpPess)
        Me.Controls.Add(Me.cmdPLst_004)
        Me.Controls.Add(Me.cmdPLst_003)
        Me.Controls.Add(Me.txCodCargo)
        Me.Controls.Add(Me.cmdPLst_002)
        Me.Controls.Add(Me.txSubDvLot)
        Me.Controls.Add(Me.cbFilial)
        Me.Controls.Add(Me.txCodExameMedico)
        Me.Controls.Add(Me.cmdPLst_001)
        Me.Controls.Add(Me.cmdPLst_000)
        Me.Controls.Add(Me.txCodLotacao)
        Me.Controls.Add(Me.PL1)
        Me.Controls.Add(Me.txeData)
        Me.Controls.Add(Me.txeDataEmissao)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.lblExibeNome)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lblNomeCargo)
        Me.Controls.Add(Me.lblCodCargo)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.lblDenomExame)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.lblNomeLotacao)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.GroupBox6)
        Me.HelpContextID = 70206000
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(0, -3)
        Me.MaxButton = False
        Me.MDIChild = True
        Me.MinButton = False
        Me.MinimizeBox = False
        Me.Name = "f76AtestSauOcupNew"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Mapas/Exames"
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Picture1.ResumeLayout(False)
        Me.Picture1.PerformLayout()
        CType(Me.PL1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public cmdPLst As VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)
    Public WithEvents Picture1 As VBLibrary.VB6PictureBox
    Public WithEvents lblTitulo As VBLibrary.VB6Label
    Public WithEvents Label96 As VBLibrary.VB6Label
    Public WithEvents cbTpPess As VBLibrary.VB6ComboBox
    Public WithEvents cbFilial As VBLibrary.VB6ComboBox
    Public WithEvents PL1 As CRPLst80.PL
    Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
    Public WithEvents Label22 As VBLibrary.VB6Label
    Public WithEvents Label7 As VBLibrary.VB6Label
    Public WithEvents Label4 As VBLibrary.VB6Label
    Public WithEvents Label5 As VBLibrary.VB6Label
    Public WithEvents Label1 As VBLibrary.VB6Label
    Public WithEvents txeDataEmissao As VBLibrary.VB6MaskEdBox
    Public WithEvents txNroDias As VBLibrary.VB6TextBox
    Public WithEvents Label13 As VBLibrary.VB6Label
    Public WithEvents Label11 As VBLibrary.VB6Label
    Public WithEvents lblDenomExame As VBLibrary.VB6Label
    Public WithEvents txeData As VBLibrary.VB6MaskEdBox
    Public WithEvents cmdPLst_001 As VBLibrary.VB6CommandButton
    Public WithEvents txCodExameMedico As VBLibrary.VB6TextBox
    Public WithEvents lblCodCargo As VBLibrary.VB6Label
    Public WithEvents lblNomeCargo As VBLibrary.VB6Label
    Public WithEvents txCodCargo As VBLibrary.VB6TextBox
    Public WithEvents cmdPLst_003 As VBLibrary.VB6CommandButton
    Public WithEvents lblNomeLotacao As VBLibrary.VB6Label
    Public WithEvents Label10 As VBLibrary.VB6Label
    Public WithEvents Label2 As VBLibrary.VB6Label
    Public WithEvents txCodLotacao As VBLibrary.VB6TextBox
    Public WithEvents cmdPLst_000 As VBLibrary.VB6CommandButton
    Public WithEvents txSubDvLot As VBLibrary.VB6TextBox
    Public WithEvents cmdPLst_002 As VBLibrary.VB6CommandButton
    Public WithEvents lblExibeNome As VBLibrary.VB6Label
    Public WithEvents Label23 As VBLibrary.VB6Label
    Public WithEvents cmdPLst_004 As VBLibrary.VB6CommandButton
    Public WithEvents txNroMatric As VBLibrary.VB6TextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
End Class
