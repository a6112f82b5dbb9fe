Partial Class f76MapaExameEdita
    Inherits VBLibrary.VB6Form

#Region "Windows Form Designer Code"
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f76MapaExameEdita))
        Me.frAbrangencia = New VBLibrary.VB6Frame
        Me.opAbrangCargo_000 = New VBLibrary.VB6OptionButton
        Me.opAbrangCargo_001 = New VBLibrary.VB6OptionButton
        Me.opAbrangCargo_002 = New VBLibrary.VB6OptionButton
        Me.Frame4 = New VBLibrary.VB6Frame
        Me.cbFilial = New VBLibrary.VB6ComboBox
        Me.Label7 = New VBLibrary.VB6Label
        Me.frAbrangLotacao = New VBLibrary.VB6Frame
        Me.opAbrangLotacao_000 = New VBLibrary.VB6OptionButton
        Me.opAbrangLotacao_001 = New VBLibrary.VB6OptionButton
        Me.Picture1 = New VBLibrary.VB6PictureBox
        Me.Label31 = New VBLibrary.VB6Label
        Me.Label30 = New VBLibrary.VB6Label
        Me.frCargoNovo = New VBLibrary.VB6Frame
        Me.cmdConfirmaGeral = New VBLibrary.VB6CommandButton
        Me.cmdConfirma = New VBLibrary.VB6CommandButton
        Me.cmdPLst_002 = New VBLibrary.VB6CommandButton
        Me.txCodCargoNovo = New VBLibrary.VB6TextBox
        Me.Label11 = New VBLibrary.VB6Label
        Me.lblNomeCargoNovo = New VBLibrary.VB6Label
        Me.cmdIncProx = New VBLibrary.VB6CommandButton
        Me.txCodCargo = New VBLibrary.VB6TextBox
        Me.cmdPLst_003 = New VBLibrary.VB6CommandButton
        Me.SSTab1 = New VBLibrary.VB6SSTab
        Me.SSTab1_TabPage0 = New System.Windows.Forms.TabPage
        Me.frFaixaEtaria = New VBLibrary.VB6Frame
        Me.txCplMaior45 = New VBLibrary.VB6TextBox
        Me.txCpl18a45 = New VBLibrary.VB6TextBox
        Me.txCplMenor18 = New VBLibrary.VB6TextBox
        Me.Label13 = New VBLibrary.VB6Label
        Me.Label12 = New VBLibrary.VB6Label
        Me.Label6 = New VBLibrary.VB6Label
        Me.cbPeriodicidade = New VBLibrary.VB6ComboBox
        Me.frExCompl = New VBLibrary.VB6Frame
        Me.chkComplPartExPosAdm = New VBLibrary.VB6CheckBox
        Me.chkComplPartExAdm = New VBLibrary.VB6CheckBox
        Me.chkComplPartExDem = New VBLibrary.VB6CheckBox
        Me.chkComplPartExPer = New VBLibrary.VB6CheckBox
        Me.chkComplPartExRet = New VBLibrary.VB6CheckBox
        Me.chkComplPartExTrc = New VBLibrary.VB6CheckBox
        Me.lblPeriodicidade = New VBLibrary.VB6Label
        Me.Label20 = New VBLibrary.VB6Label
        Me.SSTab1_TabPage1 = New System.Windows.Forms.TabPage
        Me.Frame1 = New VBLibrary.VB6Frame
        Me.txMenor18 = New VBLibrary.VB6TextBox
        Me.tx18a45 = New VBLibrary.VB6TextBox
        Me.txMaior45 = New VBLibrary.VB6TextBox
        Me.Label3 = New VBLibrary.VB6Label
        Me.Label1 = New VBLibrary.VB6Label
        Me.Label2 = New VBLibrary.VB6Label
        Me.Frame2 = New VBLibrary.VB6Frame
        Me.txRetorno = New VBLibrary.VB6TextBox
        Me.Label4 = New VBLibrary.VB6Label
        Me.Frame3 = New VBLibrary.VB6Frame
        Me.txRsc1e2 = New VBLibrary.VB6TextBox
        Me.txRsc3e4 = New VBLibrary.VB6TextBox
        Me.Label10 = New VBLibrary.VB6Label
        Me.Label9 = New VBLibrary.VB6Label
        Me.cmdPLst_001 = New VBLibrary.VB6CommandButton
        Me.txCodExame = New VBLibrary.VB6TextBox
        Me.cmdPLst_000 = New VBLibrary.VB6CommandButton
        Me.txCodLotacao = New VBLibrary.VB6TextBox
        Me.PL1 = New CRPLst80.PL
        Me.CRTBAR1 = New CRToolBar80.CRTBAR
        Me.lblGSECargo = New VBLibrary.VB6Label
        Me.lblGSELotacao = New VBLibrary.VB6Label
        Me.lblNomeExame = New VBLibrary.VB6Label
        Me.Label8 = New VBLibrary.VB6Label
        Me.lblCodLotacao = New VBLibrary.VB6Label
        Me.lblNomeLotacao = New VBLibrary.VB6Label
        Me.lblCodCargo = New VBLibrary.VB6Label
        Me.lblNomeCargo = New VBLibrary.VB6Label
        Me.frAbrangencia.SuspendLayout()
        Me.Frame4.SuspendLayout()
        Me.frAbrangLotacao.SuspendLayout()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Picture1.SuspendLayout()
        Me.frCargoNovo.SuspendLayout()
        CType(Me.SSTab1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SSTab1.SuspendLayout()
        Me.SSTab1_TabPage0.SuspendLayout()
        Me.frFaixaEtaria.SuspendLayout()
        Me.frExCompl.SuspendLayout()
        Me.SSTab1_TabPage1.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.Frame2.SuspendLayout()
        Me.Frame3.SuspendLayout()
        CType(Me.PL1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'frAbrangencia
        '
        Me.frAbrangencia.BackColor = System.Drawing.SystemColors.Control
        Me.frAbrangencia.Controls.Add(Me.opAbrangCargo_000)
        Me.frAbrangencia.Controls.Add(Me.opAbrangCargo_001)
        Me.frAbrangencia.Controls.Add(Me.opAbrangCargo_002)
        Me.frAbrangencia.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frAbrangencia.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frAbrangencia.Location = New System.Drawing.Point(8, 156)
        Me.frAbrangencia.Name = "frAbrangencia"
        Me.frAbrangencia.Size = New System.Drawing.Size(293, 37)
        Me.frAbrangencia.TabIndex = 65
        Me.frAbrangencia.TabStop = False
        Me.frAbrangencia.Text = "Abrangência Cargo"
        '
        'opAbrangCargo_000
        '
        Me.opAbrangCargo_000.BackColor = System.Drawing.SystemColors.Control
        Me.opAbrangCargo_000.Checked = True
        Me.opAbrangCargo_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opAbrangCargo_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opAbrangCargo_000.Location = New System.Drawing.Point(12, 14)
        Me.opAbrangCargo_000.Name = "opAbrangCargo_000"
        Me.opAbrangCargo_000.Size = New System.Drawing.Size(109, 17)
        Me.opAbrangCargo_000.TabIndex = 68
        Me.opAbrangCargo_000.TabStop = True
        Me.opAbrangCargo_000.Text = "Cargo Específico"
        Me.opAbrangCargo_000.UseVisualStyleBackColor = False
        '
        'opAbrangCargo_001
        '
        Me.opAbrangCargo_001.BackColor = System.Drawing.SystemColors.Control
        Me.opAbrangCargo_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opAbrangCargo_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opAbrangCargo_001.Location = New System.Drawing.Point(123, 14)
        Me.opAbrangCargo_001.Name = "opAbrangCargo_001"
        Me.opAbrangCargo_001.Size = New System.Drawing.Size(111, 17)
        Me.opAbrangCargo_001.TabIndex = 67
        Me.opAbrangCargo_001.TabStop = True
        Me.opAbrangCargo_001.Text = "Cargos em Geral"
        Me.opAbrangCargo_001.UseVisualStyleBackColor = False
        '
        'opAbrangCargo_002
        '
        Me.opAbrangCargo_002.BackColor = System.Drawing.SystemColors.Control
        Me.opAbrangCargo_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opAbrangCargo_002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opAbrangCargo_002.Location = New System.Drawing.Point(240, 14)
        Me.opAbrangCargo_002.Name = "opAbrangCargo_002"
        Me.opAbrangCargo_002.Size = New System.Drawing.Size(51, 17)
        Me.opAbrangCargo_002.TabIndex = 66
        Me.opAbrangCargo_002.TabStop = True
        Me.opAbrangCargo_002.Text = "GHE"
        Me.ToolTip1.SetToolTip(Me.opAbrangCargo_002, "Grupo Homogênio de Exposição")
        Me.opAbrangCargo_002.UseVisualStyleBackColor = False
        '
        'Frame4
        '
        Me.Frame4.BackColor = System.Drawing.SystemColors.Control
        Me.Frame4.Controls.Add(Me.cbFilial)
        Me.Frame4.Controls.Add(Me.Label7)
        Me.Frame4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame4.Location = New System.Drawing.Point(8, 92)
        Me.Frame4.Name = "Frame4"
        Me.Frame4.Size = New System.Drawing.Size(97, 57)
        Me.Frame4.TabIndex = 61
        Me.Frame4.TabStop = False
        '
        'cbFilial
        '
        Me.cbFilial.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbFilial.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbFilial.Location = New System.Drawing.Point(8, 28)
        Me.cbFilial.Name = "cbFilial"
        Me.cbFilial.Size = New System.Drawing.Size(81, 21)
        Me.cbFilial.Style = VBLibrary.VBRUN.ComboBoxConstants.VbComboDropdownList
        Me.cbFilial.TabIndex = 62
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
        Me.Label7.TabIndex = 63
        Me.Label7.Text = "Filial"
        '
        'frAbrangLotacao
        '
        Me.frAbrangLotacao.BackColor = System.Drawing.SystemColors.Control
        Me.frAbrangLotacao.Controls.Add(Me.opAbrangLotacao_000)
        Me.frAbrangLotacao.Controls.Add(Me.opAbrangLotacao_001)
        Me.frAbrangLotacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frAbrangLotacao.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frAbrangLotacao.Location = New System.Drawing.Point(108, 92)
        Me.frAbrangLotacao.Name = "frAbrangLotacao"
        Me.frAbrangLotacao.Size = New System.Drawing.Size(141, 57)
        Me.frAbrangLotacao.TabIndex = 58
        Me.frAbrangLotacao.TabStop = False
        Me.frAbrangLotacao.Text = "Abrangência Lotação"
        '
        'opAbrangLotacao_000
        '
        Me.opAbrangLotacao_000.BackColor = System.Drawing.SystemColors.Control
        Me.opAbrangLotacao_000.Checked = True
        Me.opAbrangLotacao_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opAbrangLotacao_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opAbrangLotacao_000.Location = New System.Drawing.Point(12, 14)
        Me.opAbrangLotacao_000.Name = "opAbrangLotacao_000"
        Me.opAbrangLotacao_000.Size = New System.Drawing.Size(126, 17)
        Me.opAbrangLotacao_000.TabIndex = 60
        Me.opAbrangLotacao_000.TabStop = True
        Me.opAbrangLotacao_000.Text = "Lotação Específica"
        Me.opAbrangLotacao_000.UseVisualStyleBackColor = False
        '
        'opAbrangLotacao_001
        '
        Me.opAbrangLotacao_001.BackColor = System.Drawing.SystemColors.Control
        Me.opAbrangLotacao_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opAbrangLotacao_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opAbrangLotacao_001.Location = New System.Drawing.Point(12, 34)
        Me.opAbrangLotacao_001.Name = "opAbrangLotacao_001"
        Me.opAbrangLotacao_001.Size = New System.Drawing.Size(71, 17)
        Me.opAbrangLotacao_001.TabIndex = 59
        Me.opAbrangLotacao_001.TabStop = True
        Me.opAbrangLotacao_001.Text = "GHE"
        Me.ToolTip1.SetToolTip(Me.opAbrangLotacao_001, "Grupo Homogênio de Exposição")
        Me.opAbrangLotacao_001.UseVisualStyleBackColor = False
        '
        'Picture1
        '
        Me.Picture1.AutoRedraw = True
        Me.Picture1.AutoSize = True
        Me.Picture1.BackColor = System.Drawing.SystemColors.Window
        Me.Picture1.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbFixedSingle
        Me.Picture1.Controls.Add(Me.Label31)
        Me.Picture1.Controls.Add(Me.Label30)
        Me.Picture1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Picture1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Picture1.Location = New System.Drawing.Point(0, 0)
        Me.Picture1.Name = "Picture1"
        Me.Picture1.Size = New System.Drawing.Size(761, 49)
        Me.Picture1.TabIndex = 54
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.BackColor = System.Drawing.SystemColors.Control
        Me.Label31.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label31.Location = New System.Drawing.Point(8, 4)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(103, 13)
        Me.Label31.TabIndex = 55
        Me.Label31.Text = "Mapa de Exames"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.BackColor = System.Drawing.SystemColors.Control
        Me.Label30.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label30.Location = New System.Drawing.Point(24, 24)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(268, 13)
        Me.Label30.TabIndex = 56
        Me.Label30.Text = "Manutenção do mapa de exames médicos da empresa."
        '
        'frCargoNovo
        '
        Me.frCargoNovo.BackColor = System.Drawing.SystemColors.Control
        Me.frCargoNovo.Controls.Add(Me.cmdConfirmaGeral)
        Me.frCargoNovo.Controls.Add(Me.cmdConfirma)
        Me.frCargoNovo.Controls.Add(Me.cmdPLst_002)
        Me.frCargoNovo.Controls.Add(Me.txCodCargoNovo)
        Me.frCargoNovo.Controls.Add(Me.Label11)
        Me.frCargoNovo.Controls.Add(Me.lblNomeCargoNovo)
        Me.frCargoNovo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frCargoNovo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frCargoNovo.Location = New System.Drawing.Point(8, 408)
        Me.frCargoNovo.Name = "frCargoNovo"
        Me.frCargoNovo.Size = New System.Drawing.Size(583, 77)
        Me.frCargoNovo.TabIndex = 47
        Me.frCargoNovo.TabStop = False
        Me.frCargoNovo.Text = "Transporte das definições do cargo atual para cargo novo"
        '
        'cmdConfirmaGeral
        '
        Me.cmdConfirmaGeral.BackColor = System.Drawing.SystemColors.Control
        Me.cmdConfirmaGeral.Enabled = False
        Me.cmdConfirmaGeral.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdConfirmaGeral.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdConfirmaGeral.Location = New System.Drawing.Point(309, 48)
        Me.cmdConfirmaGeral.Name = "cmdConfirmaGeral"
        Me.cmdConfirmaGeral.Size = New System.Drawing.Size(166, 22)
        Me.cmdConfirmaGeral.TabIndex = 53
        Me.cmdConfirmaGeral.Text = "Todos os exames do cargo"
        Me.ToolTip1.SetToolTip(Me.cmdConfirmaGeral, "Esta opção transporta todos os exames vinculados a este cargo para o cargo novo.")
        Me.cmdConfirmaGeral.UseVisualStyleBackColor = False
        '
        'cmdConfirma
        '
        Me.cmdConfirma.BackColor = System.Drawing.SystemColors.Control
        Me.cmdConfirma.Enabled = False
        Me.cmdConfirma.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdConfirma.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdConfirma.Location = New System.Drawing.Point(128, 48)
        Me.cmdConfirma.Name = "cmdConfirma"
        Me.cmdConfirma.Size = New System.Drawing.Size(177, 22)
        Me.cmdConfirma.TabIndex = 52
        Me.cmdConfirma.Text = "Somente exame selecionado"
        Me.ToolTip1.SetToolTip(Me.cmdConfirma, "Esta opção somente transporta o exame selecionado para o novo cargo.")
        Me.cmdConfirma.UseVisualStyleBackColor = False
        '
        'cmdPLst_002
        '
        Me.cmdPLst_002.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPLst_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPLst_002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPLst_002.Location = New System.Drawing.Point(128, 24)
        Me.cmdPLst_002.Name = "cmdPLst_002"
        Me.cmdPLst_002.Picture = CType(resources.GetObject("cmdPLst_002.Picture"), System.Drawing.Image)
        Me.cmdPLst_002.Size = New System.Drawing.Size(24, 22)
        Me.cmdPLst_002.TabIndex = 50
        Me.cmdPLst_002.Text = "..."
        Me.cmdPLst_002.UseVisualStyleBackColor = False
        '
        'txCodCargoNovo
        '
        Me.txCodCargoNovo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txCodCargoNovo.Location = New System.Drawing.Point(48, 24)
        Me.txCodCargoNovo.Name = "txCodCargoNovo"
        Me.txCodCargoNovo.Size = New System.Drawing.Size(77, 20)
        Me.txCodCargoNovo.TabIndex = 49
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.SystemColors.Control
        Me.Label11.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(8, 27)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(35, 13)
        Me.Label11.TabIndex = 51
        Me.Label11.Text = "Cargo"
        '
        'lblNomeCargoNovo
        '
        Me.lblNomeCargoNovo.BackColor = System.Drawing.SystemColors.Control
        Me.lblNomeCargoNovo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNomeCargoNovo.ForeColor = System.Drawing.Color.Blue
        Me.lblNomeCargoNovo.Location = New System.Drawing.Point(156, 28)
        Me.lblNomeCargoNovo.Name = "lblNomeCargoNovo"
        Me.lblNomeCargoNovo.Size = New System.Drawing.Size(413, 13)
        Me.lblNomeCargoNovo.TabIndex = 48
        Me.lblNomeCargoNovo.Text = "lblNomeCargoNovo"
        '
        'cmdIncProx
        '
        Me.cmdIncProx.BackColor = System.Drawing.SystemColors.Control
        Me.cmdIncProx.Enabled = False
        Me.cmdIncProx.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdIncProx.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdIncProx.Location = New System.Drawing.Point(624, 463)
        Me.cmdIncProx.Name = "cmdIncProx"
        Me.cmdIncProx.Size = New System.Drawing.Size(125, 22)
        Me.cmdIncProx.TabIndex = 46
        Me.cmdIncProx.Text = "&Inclui Próximo"
        Me.cmdIncProx.UseVisualStyleBackColor = False
        '
        'txCodCargo
        '
        Me.txCodCargo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txCodCargo.Location = New System.Drawing.Point(312, 168)
        Me.txCodCargo.Name = "txCodCargo"
        Me.txCodCargo.Size = New System.Drawing.Size(81, 20)
        Me.txCodCargo.TabIndex = 2
        '
        'cmdPLst_003
        '
        Me.cmdPLst_003.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPLst_003.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPLst_003.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPLst_003.Location = New System.Drawing.Point(396, 167)
        Me.cmdPLst_003.Name = "cmdPLst_003"
        Me.cmdPLst_003.Picture = CType(resources.GetObject("cmdPLst_003.Picture"), System.Drawing.Image)
        Me.cmdPLst_003.Size = New System.Drawing.Size(24, 22)
        Me.cmdPLst_003.TabIndex = 3
        Me.cmdPLst_003.Text = "..."
        Me.cmdPLst_003.UseVisualStyleBackColor = False
        '
        'SSTab1
        '
        Me.SSTab1.Controls.Add(Me.SSTab1_TabPage0)
        Me.SSTab1.Controls.Add(Me.SSTab1_TabPage1)
        Me.SSTab1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1.ItemSize = New System.Drawing.Size(62, 20)
        Me.SSTab1.Location = New System.Drawing.Point(12, 228)
        Me.SSTab1.Multiline = True
        Me.SSTab1.Name = "SSTab1"
        Me.SSTab1.SelectedIndex = 0
        Me.SSTab1.ShowToolTips = True
        Me.SSTab1.Size = New System.Drawing.Size(739, 174)
        Me.SSTab1.SizeMode = System.Windows.Forms.TabSizeMode.FillToRight
        Me.SSTab1.Tab = 0
        Me.SSTab1.TabCaptionAlignment = System.Drawing.StringAlignment.Center
        Me.SSTab1.TabIndex = 17
        Me.SSTab1.TabMaxWidth = 0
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
        Me.SSTab1_TabPage0.Size = New System.Drawing.Size(731, 146)
        Me.SSTab1_TabPage0.TabIndex = 0
        Me.SSTab1_TabPage0.Text = "Exame Complementar"
        '
        'frFaixaEtaria
        '
        Me.frFaixaEtaria.BackColor = System.Drawing.SystemColors.Control
        Me.frFaixaEtaria.Controls.Add(Me.txCplMaior45)
        Me.frFaixaEtaria.Controls.Add(Me.txCpl18a45)
        Me.frFaixaEtaria.Controls.Add(Me.txCplMenor18)
        Me.frFaixaEtaria.Controls.Add(Me.Label13)
        Me.frFaixaEtaria.Controls.Add(Me.Label12)
        Me.frFaixaEtaria.Controls.Add(Me.Label6)
        Me.frFaixaEtaria.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frFaixaEtaria.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frFaixaEtaria.Location = New System.Drawing.Point(208, 8)
        Me.frFaixaEtaria.Name = "frFaixaEtaria"
        Me.frFaixaEtaria.Size = New System.Drawing.Size(512, 49)
        Me.frFaixaEtaria.TabIndex = 71
        Me.frFaixaEtaria.TabStop = False
        Me.frFaixaEtaria.Text = "Faixa Etária do Exame Complementar (Meses)"
        '
        'txCplMaior45
        '
        Me.txCplMaior45.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txCplMaior45.Location = New System.Drawing.Point(435, 20)
        Me.txCplMaior45.MaxLength = 3
        Me.txCplMaior45.Name = "txCplMaior45"
        Me.txCplMaior45.Size = New System.Drawing.Size(41, 20)
        Me.txCplMaior45.TabIndex = 74
        Me.txCplMaior45.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txCpl18a45
        '
        Me.txCpl18a45.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txCpl18a45.Location = New System.Drawing.Point(281, 20)
        Me.txCpl18a45.MaxLength = 3
        Me.txCpl18a45.Name = "txCpl18a45"
        Me.txCpl18a45.Size = New System.Drawing.Size(41, 20)
        Me.txCpl18a45.TabIndex = 73
        Me.txCpl18a45.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txCplMenor18
        '
        Me.txCplMenor18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txCplMenor18.Location = New System.Drawing.Point(120, 20)
        Me.txCplMenor18.MaxLength = 3
        Me.txCplMenor18.Name = "txCplMenor18"
        Me.txCplMenor18.Size = New System.Drawing.Size(41, 20)
        Me.txCplMenor18.TabIndex = 72
        Me.txCplMenor18.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.SystemColors.Control
        Me.Label13.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(338, 23)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(92, 13)
        Me.Label13.TabIndex = 77
        Me.Label13.Text = "Acima de 45 anos"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.SystemColors.Control
        Me.Label12.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(181, 23)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(97, 13)
        Me.Label12.TabIndex = 76
        Me.Label12.Text = "Entre 18 e 45 anos"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(11, 23)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(104, 13)
        Me.Label6.TabIndex = 75
        Me.Label6.Text = "Menores de 18 anos"
        '
        'cbPeriodicidade
        '
        Me.cbPeriodicidade.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbPeriodicidade.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbPeriodicidade.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbPeriodicidade.Location = New System.Drawing.Point(12, 29)
        Me.cbPeriodicidade.Name = "cbPeriodicidade"
        Me.cbPeriodicidade.Size = New System.Drawing.Size(181, 21)
        Me.cbPeriodicidade.Style = VBLibrary.VBRUN.ComboBoxConstants.VbComboDropdownList
        Me.cbPeriodicidade.TabIndex = 44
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
        Me.frExCompl.Location = New System.Drawing.Point(12, 65)
        Me.frExCompl.Name = "frExCompl"
        Me.frExCompl.Size = New System.Drawing.Size(708, 57)
        Me.frExCompl.TabIndex = 34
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
        Me.chkComplPartExPosAdm.Size = New System.Drawing.Size(112, 17)
        Me.chkComplPartExPosAdm.TabIndex = 70
        Me.chkComplPartExPosAdm.Text = "Pós-Admissional"
        Me.chkComplPartExPosAdm.UseVisualStyleBackColor = False
        '
        'chkComplPartExAdm
        '
        Me.chkComplPartExAdm.BackColor = System.Drawing.SystemColors.Control
        Me.chkComplPartExAdm.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkComplPartExAdm.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkComplPartExAdm.Location = New System.Drawing.Point(16, 24)
        Me.chkComplPartExAdm.Name = "chkComplPartExAdm"
        Me.chkComplPartExAdm.Size = New System.Drawing.Size(91, 17)
        Me.chkComplPartExAdm.TabIndex = 6
        Me.chkComplPartExAdm.Text = "Admissional"
        Me.chkComplPartExAdm.UseVisualStyleBackColor = False
        '
        'chkComplPartExDem
        '
        Me.chkComplPartExDem.BackColor = System.Drawing.SystemColors.Control
        Me.chkComplPartExDem.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkComplPartExDem.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkComplPartExDem.Location = New System.Drawing.Point(240, 24)
        Me.chkComplPartExDem.Name = "chkComplPartExDem"
        Me.chkComplPartExDem.Size = New System.Drawing.Size(90, 17)
        Me.chkComplPartExDem.TabIndex = 7
        Me.chkComplPartExDem.Text = "Demissional"
        Me.chkComplPartExDem.UseVisualStyleBackColor = False
        '
        'chkComplPartExPer
        '
        Me.chkComplPartExPer.BackColor = System.Drawing.SystemColors.Control
        Me.chkComplPartExPer.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkComplPartExPer.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkComplPartExPer.Location = New System.Drawing.Point(344, 24)
        Me.chkComplPartExPer.Name = "chkComplPartExPer"
        Me.chkComplPartExPer.Size = New System.Drawing.Size(80, 17)
        Me.chkComplPartExPer.TabIndex = 8
        Me.chkComplPartExPer.Text = "Periódico"
        Me.chkComplPartExPer.UseVisualStyleBackColor = False
        '
        'chkComplPartExRet
        '
        Me.chkComplPartExRet.BackColor = System.Drawing.SystemColors.Control
        Me.chkComplPartExRet.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkComplPartExRet.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkComplPartExRet.Location = New System.Drawing.Point(436, 24)
        Me.chkComplPartExRet.Name = "chkComplPartExRet"
        Me.chkComplPartExRet.Size = New System.Drawing.Size(76, 17)
        Me.chkComplPartExRet.TabIndex = 9
        Me.chkComplPartExRet.Text = "Retorno"
        Me.chkComplPartExRet.UseVisualStyleBackColor = False
        '
        'chkComplPartExTrc
        '
        Me.chkComplPartExTrc.BackColor = System.Drawing.SystemColors.Control
        Me.chkComplPartExTrc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkComplPartExTrc.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkComplPartExTrc.Location = New System.Drawing.Point(524, 24)
        Me.chkComplPartExTrc.Name = "chkComplPartExTrc"
        Me.chkComplPartExTrc.Size = New System.Drawing.Size(132, 17)
        Me.chkComplPartExTrc.TabIndex = 10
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
        Me.lblPeriodicidade.Location = New System.Drawing.Point(9, 12)
        Me.lblPeriodicidade.Name = "lblPeriodicidade"
        Me.lblPeriodicidade.Size = New System.Drawing.Size(71, 13)
        Me.lblPeriodicidade.TabIndex = 45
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
        Me.Label20.TabIndex = 33
        Me.Label20.Text = "Conjunto das Habilidades e/ou Conhecimentos desenvolvidos por este curso"
        '
        'SSTab1_TabPage1
        '
        Me.SSTab1_TabPage1.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage1.Controls.Add(Me.Frame1)
        Me.SSTab1_TabPage1.Controls.Add(Me.Frame2)
        Me.SSTab1_TabPage1.Controls.Add(Me.Frame3)
        Me.SSTab1_TabPage1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage1.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage1.Name = "SSTab1_TabPage1"
        Me.SSTab1_TabPage1.Size = New System.Drawing.Size(731, 146)
        Me.SSTab1_TabPage1.TabIndex = 1
        Me.SSTab1_TabPage1.Text = "Exame Ocupacional"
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
        Me.Frame1.Location = New System.Drawing.Point(12, 6)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Size = New System.Drawing.Size(316, 84)
        Me.Frame1.TabIndex = 35
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Frequência do Exame Periódico (Meses)"
        '
        'txMenor18
        '
        Me.txMenor18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txMenor18.Location = New System.Drawing.Point(205, 13)
        Me.txMenor18.MaxLength = 3
        Me.txMenor18.Name = "txMenor18"
        Me.txMenor18.Size = New System.Drawing.Size(41, 20)
        Me.txMenor18.TabIndex = 11
        Me.txMenor18.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tx18a45
        '
        Me.tx18a45.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tx18a45.Location = New System.Drawing.Point(205, 34)
        Me.tx18a45.MaxLength = 3
        Me.tx18a45.Name = "tx18a45"
        Me.tx18a45.Size = New System.Drawing.Size(41, 20)
        Me.tx18a45.TabIndex = 12
        Me.tx18a45.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txMaior45
        '
        Me.txMaior45.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txMaior45.Location = New System.Drawing.Point(205, 57)
        Me.txMaior45.MaxLength = 3
        Me.txMaior45.Name = "txMaior45"
        Me.txMaior45.Size = New System.Drawing.Size(41, 20)
        Me.txMaior45.TabIndex = 13
        Me.txMaior45.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(16, 17)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(174, 13)
        Me.Label3.TabIndex = 38
        Me.Label3.Text = "Colaboradores menores de 18 anos"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(24, 37)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(167, 13)
        Me.Label1.TabIndex = 37
        Me.Label1.Text = "Colaboradores entre 18 e 45 anos"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(28, 60)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(162, 13)
        Me.Label2.TabIndex = 36
        Me.Label2.Text = "Colaboradores acima de 45 anos"
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.txRetorno)
        Me.Frame2.Controls.Add(Me.Label4)
        Me.Frame2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(356, 6)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Size = New System.Drawing.Size(363, 84)
        Me.Frame2.TabIndex = 39
        Me.Frame2.TabStop = False
        Me.Frame2.Text = "Exame Médico de Retorno"
        '
        'txRetorno
        '
        Me.txRetorno.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txRetorno.Location = New System.Drawing.Point(278, 32)
        Me.txRetorno.MaxLength = 3
        Me.txRetorno.Name = "txRetorno"
        Me.txRetorno.Size = New System.Drawing.Size(41, 20)
        Me.txRetorno.TabIndex = 14
        Me.txRetorno.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(10, 35)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(267, 25)
        Me.Label4.TabIndex = 40
        Me.Label4.Text = "Dias de afastamento para realização de novo exame:"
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
        Me.Frame3.Location = New System.Drawing.Point(12, 92)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.Size = New System.Drawing.Size(707, 49)
        Me.Frame3.TabIndex = 41
        Me.Frame3.TabStop = False
        Me.Frame3.Text = "Exame Médico Demissional (Dias após último exame ocupacional)"
        '
        'txRsc1e2
        '
        Me.txRsc1e2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txRsc1e2.Location = New System.Drawing.Point(205, 20)
        Me.txRsc1e2.MaxLength = 3
        Me.txRsc1e2.Name = "txRsc1e2"
        Me.txRsc1e2.Size = New System.Drawing.Size(41, 20)
        Me.txRsc1e2.TabIndex = 15
        Me.txRsc1e2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txRsc3e4
        '
        Me.txRsc3e4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txRsc3e4.Location = New System.Drawing.Point(526, 20)
        Me.txRsc3e4.MaxLength = 3
        Me.txRsc3e4.Name = "txRsc3e4"
        Me.txRsc3e4.Size = New System.Drawing.Size(41, 20)
        Me.txRsc3e4.TabIndex = 16
        Me.txRsc3e4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(15, 23)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(161, 13)
        Me.Label10.TabIndex = 43
        Me.Label10.Text = "Empresa de Grau de Risco 1 e 2"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(353, 23)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(161, 13)
        Me.Label9.TabIndex = 42
        Me.Label9.Text = "Empresa de Grau de Risco 3 e 4"
        '
        'cmdPLst_001
        '
        Me.cmdPLst_001.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPLst_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPLst_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPLst_001.Location = New System.Drawing.Point(203, 199)
        Me.cmdPLst_001.Name = "cmdPLst_001"
        Me.cmdPLst_001.Picture = CType(resources.GetObject("cmdPLst_001.Picture"), System.Drawing.Image)
        Me.cmdPLst_001.Size = New System.Drawing.Size(24, 22)
        Me.cmdPLst_001.TabIndex = 5
        Me.cmdPLst_001.Text = "..."
        Me.cmdPLst_001.UseVisualStyleBackColor = False
        '
        'txCodExame
        '
        Me.txCodExame.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txCodExame.Location = New System.Drawing.Point(100, 200)
        Me.txCodExame.MaxLength = 10
        Me.txCodExame.Name = "txCodExame"
        Me.txCodExame.Size = New System.Drawing.Size(99, 20)
        Me.txCodExame.TabIndex = 4
        '
        'cmdPLst_000
        '
        Me.cmdPLst_000.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPLst_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPLst_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPLst_000.Location = New System.Drawing.Point(396, 127)
        Me.cmdPLst_000.Name = "cmdPLst_000"
        Me.cmdPLst_000.Picture = CType(resources.GetObject("cmdPLst_000.Picture"), System.Drawing.Image)
        Me.cmdPLst_000.Size = New System.Drawing.Size(24, 22)
        Me.cmdPLst_000.TabIndex = 1
        Me.cmdPLst_000.Text = "..."
        Me.cmdPLst_000.UseVisualStyleBackColor = False
        '
        'txCodLotacao
        '
        Me.txCodLotacao.Enabled = False
        Me.txCodLotacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txCodLotacao.Location = New System.Drawing.Point(256, 128)
        Me.txCodLotacao.Name = "txCodLotacao"
        Me.txCodLotacao.Size = New System.Drawing.Size(137, 20)
        Me.txCodLotacao.TabIndex = 0
        '
        'PL1
        '
        Me.PL1.BackColor = System.Drawing.SystemColors.Control
        Me.PL1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PL1.InvisibleAtRuntime = True
        Me.PL1.KeyPreview = True
        Me.PL1.Location = New System.Drawing.Point(384, 96)
        Me.PL1.Name = "PL1"
        Me.PL1.Size = New System.Drawing.Size(22, 22)
        Me.PL1.TabIndex = 66
        '
        'CRTBAR1
        '
        Me.CRTBAR1.Align = VBLibrary.VBRUN.AlignConstants.vbAlignTop
        Me.CRTBAR1.BackColor = System.Drawing.SystemColors.Control
        Me.CRTBAR1.Dock = System.Windows.Forms.DockStyle.Top
        Me.CRTBAR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CRTBAR1.Location = New System.Drawing.Point(0, 49)
        Me.CRTBAR1.Name = "CRTBAR1"
        Me.CRTBAR1.Size = New System.Drawing.Size(761, 39)
        Me.CRTBAR1.TabIndex = 57
        '
        'lblGSECargo
        '
        Me.lblGSECargo.BackColor = System.Drawing.SystemColors.Control
        Me.lblGSECargo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGSECargo.ForeColor = System.Drawing.Color.Blue
        Me.lblGSECargo.Location = New System.Drawing.Point(424, 156)
        Me.lblGSECargo.Name = "lblGSECargo"
        Me.lblGSECargo.Size = New System.Drawing.Size(331, 13)
        Me.lblGSECargo.TabIndex = 69
        Me.lblGSECargo.Text = "lblGSECargo"
        '
        'lblGSELotacao
        '
        Me.lblGSELotacao.BackColor = System.Drawing.SystemColors.Control
        Me.lblGSELotacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGSELotacao.ForeColor = System.Drawing.Color.Blue
        Me.lblGSELotacao.Location = New System.Drawing.Point(424, 112)
        Me.lblGSELotacao.Name = "lblGSELotacao"
        Me.lblGSELotacao.Size = New System.Drawing.Size(325, 13)
        Me.lblGSELotacao.TabIndex = 64
        Me.lblGSELotacao.Text = "lblGSELotacao"
        '
        'lblNomeExame
        '
        Me.lblNomeExame.AutoSize = True
        Me.lblNomeExame.BackColor = System.Drawing.SystemColors.Control
        Me.lblNomeExame.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.lblNomeExame.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNomeExame.ForeColor = System.Drawing.Color.Blue
        Me.lblNomeExame.Location = New System.Drawing.Point(232, 204)
        Me.lblNomeExame.Name = "lblNomeExame"
        Me.lblNomeExame.Size = New System.Drawing.Size(77, 13)
        Me.lblNomeExame.TabIndex = 23
        Me.lblNomeExame.Text = "lblNomeExame"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(6, 202)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(90, 13)
        Me.Label8.TabIndex = 22
        Me.Label8.Text = "Código do Exame"
        '
        'lblCodLotacao
        '
        Me.lblCodLotacao.AutoSize = True
        Me.lblCodLotacao.BackColor = System.Drawing.SystemColors.Control
        Me.lblCodLotacao.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.lblCodLotacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCodLotacao.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCodLotacao.Location = New System.Drawing.Point(254, 112)
        Me.lblCodLotacao.Name = "lblCodLotacao"
        Me.lblCodLotacao.Size = New System.Drawing.Size(46, 13)
        Me.lblCodLotacao.TabIndex = 21
        Me.lblCodLotacao.Text = "Lotação"
        '
        'lblNomeLotacao
        '
        Me.lblNomeLotacao.BackColor = System.Drawing.SystemColors.Control
        Me.lblNomeLotacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNomeLotacao.ForeColor = System.Drawing.Color.Blue
        Me.lblNomeLotacao.Location = New System.Drawing.Point(424, 130)
        Me.lblNomeLotacao.Name = "lblNomeLotacao"
        Me.lblNomeLotacao.Size = New System.Drawing.Size(329, 23)
        Me.lblNomeLotacao.TabIndex = 20
        Me.lblNomeLotacao.Text = "lblNomeLotacao"
        '
        'lblCodCargo
        '
        Me.lblCodCargo.AutoSize = True
        Me.lblCodCargo.BackColor = System.Drawing.SystemColors.Control
        Me.lblCodCargo.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.lblCodCargo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCodCargo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCodCargo.Location = New System.Drawing.Point(309, 152)
        Me.lblCodCargo.Name = "lblCodCargo"
        Me.lblCodCargo.Size = New System.Drawing.Size(35, 13)
        Me.lblCodCargo.TabIndex = 19
        Me.lblCodCargo.Text = "Cargo"
        '
        'lblNomeCargo
        '
        Me.lblNomeCargo.BackColor = System.Drawing.SystemColors.Control
        Me.lblNomeCargo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNomeCargo.ForeColor = System.Drawing.Color.Blue
        Me.lblNomeCargo.Location = New System.Drawing.Point(424, 173)
        Me.lblNomeCargo.Name = "lblNomeCargo"
        Me.lblNomeCargo.Size = New System.Drawing.Size(329, 30)
        Me.lblNomeCargo.TabIndex = 18
        Me.lblNomeCargo.Text = "lblNomeCargo"
        '
        'f76MapaExameEdita
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.vbFixedSingle
        Me.ClientSize = New System.Drawing.Size(761, 501)
        Me.Controls.Add(Me.CRTBAR1)
        Me.Controls.Add(Me.Picture1)
        Me.Controls.Add(Me.frAbrangencia)
        Me.Controls.Add(Me.Frame4)
        Me.Controls.Add(Me.frAbrangLotacao)
        Me.Controls.Add(Me.frCargoNovo)
        Me.Controls.Add(Me.cmdIncProx)
        Me.Controls.Add(Me.txCodCargo)
        Me.Controls.Add(Me.cmdPLst_003)
        Me.Controls.Add(Me.SSTab1)
        Me.Controls.Add(Me.cmdPLst_001)
        Me.Controls.Add(Me.txCodExame)
        Me.Controls.Add(Me.cmdPLst_000)
        Me.Controls.Add(Me.txCodLotacao)
        Me.Controls.Add(Me.PL1)
        Me.Controls.Add(Me.lblGSECargo)
        Me.Controls.Add(Me.lblGSELotacao)
        Me.Controls.Add(Me.lblNomeExame)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.lblCodLotacao)
        Me.Controls.Add(Me.lblNomeLotacao)
        Me.Controls.Add(Me.lblCodCargo)
        Me.Controls.Add(Me.lblNomeCargo)
        Me.HelpContextID = 70202100
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(0, -3)
        Me.MaxButton = False
        Me.MinButton = False
        Me.MinimizeBox = False
        Me.Name = "f76MapaExameEdita"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Tag = "8302000"
        Me.Text = "Edição Mapa de Exames"
        Me.frAbrangencia.ResumeLayout(False)
        Me.Frame4.ResumeLayout(False)
        Me.Frame4.PerformLayout()
        Me.frAbrangLotacao.ResumeLayout(False)
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Picture1.ResumeLayout(False)
        Me.Picture1.PerformLayout()
        Me.frCargoNovo.ResumeLayout(False)
        Me.frCargoNovo.PerformLayout()
        CType(Me.SSTab1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SSTab1.ResumeLayout(False)
        Me.SSTab1_TabPage0.ResumeLayout(False)
        Me.SSTab1_TabPage0.PerformLayout()
        Me.frFaixaEtaria.ResumeLayout(False)
        Me.frFaixaEtaria.PerformLayout()
        Me.frExCompl.ResumeLayout(False)
        Me.SSTab1_TabPage1.ResumeLayout(False)
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.Frame2.ResumeLayout(False)
        Me.Frame2.PerformLayout()
        Me.Frame3.ResumeLayout(False)
        Me.Frame3.PerformLayout()
        CType(Me.PL1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region
End Class
