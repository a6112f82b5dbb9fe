Partial Class f76MedicosEdita
    Inherits VBLibrary.VB6Form

    'VB6 UPGRADE NOTE: Required by the Visual Basic 6 Windows Form Designer
    'Do not modify the contents of this method using the Visual Basic code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f76MedicosEdita))
        Me.Picture1 = New VBLibrary.VB6PictureBox()
        Me.Label30 = New VBLibrary.VB6Label()
        Me.Label28 = New VBLibrary.VB6Label()
        Me.PL1 = New CRPLst80.PL()
        Me.txNome = New VBLibrary.VB6TextBox()
        Me.txCodMedico = New VBLibrary.VB6TextBox()
        Me.SSTab1 = New VBLibrary.VB6SSTab()
        Me.SSTab1_TabPage0 = New System.Windows.Forms.TabPage()
        Me.cmdPlist_005 = New VBLibrary.VB6CommandButton()
        Me.txEspecMedica = New VBLibrary.VB6TextBox()
        Me.Frame4 = New VBLibrary.VB6Frame()
        Me.opTpProfis_003 = New VBLibrary.VB6OptionButton()
        Me.opTpProfis_002 = New VBLibrary.VB6OptionButton()
        Me.opTpProfis_001 = New VBLibrary.VB6OptionButton()
        Me.opTpProfis_000 = New VBLibrary.VB6OptionButton()
        Me.cmdPlist_004 = New VBLibrary.VB6CommandButton()
        Me.txUFCRM = New VBLibrary.VB6TextBox()
        Me.txObservacao = New VBLibrary.VB6TextBox()
        Me.txNroCRM = New VBLibrary.VB6TextBox()
        Me.txMatricMT = New VBLibrary.VB6TextBox()
        Me.txDIEstado = New VBLibrary.VB6TextBox()
        Me.txDIOrgaoEmissor = New VBLibrary.VB6TextBox()
        Me.cmdPlist_002 = New VBLibrary.VB6CommandButton()
        Me.Frame3 = New VBLibrary.VB6Frame()
        Me.opSexoMedico_000 = New VBLibrary.VB6OptionButton()
        Me.opSexoMedico_001 = New VBLibrary.VB6OptionButton()
        Me.txNacionalidade = New VBLibrary.VB6TextBox()
        Me.cmdPlist_001 = New VBLibrary.VB6CommandButton()
        Me.txeDtNascimento = New VBLibrary.VB6MaskEdBox()
        Me.txeDIDtEmissao = New VBLibrary.VB6MaskEdBox()
        Me.txeDINumero = New VBLibrary.VB6MaskEdBox()
        Me.txeCPFNumeroDigito = New VBLibrary.VB6MaskEdBox()
        Me.txeNIS = New VBLibrary.VB6MaskEdBox()
        Me.Label33 = New VBLibrary.VB6Label()
        Me.lbEspecMedica = New VBLibrary.VB6Label()
        Me.Label32 = New VBLibrary.VB6Label()
        Me.Label31 = New VBLibrary.VB6Label()
        Me.Label11 = New VBLibrary.VB6Label()
        Me.Label25 = New VBLibrary.VB6Label()
        Me.Label24 = New VBLibrary.VB6Label()
        Me.Label23 = New VBLibrary.VB6Label()
        Me.Label45 = New VBLibrary.VB6Label()
        Me.Label44 = New VBLibrary.VB6Label()
        Me.Label43 = New VBLibrary.VB6Label()
        Me.Label42 = New VBLibrary.VB6Label()
        Me.Label22 = New VBLibrary.VB6Label()
        Me.Label29 = New VBLibrary.VB6Label()
        Me.lblNacion = New VBLibrary.VB6Label()
        Me.Label26 = New VBLibrary.VB6Label()
        Me.SSTab1_TabPage1 = New System.Windows.Forms.TabPage()
        Me.Label3 = New VBLibrary.VB6Label()
        Me.Label4 = New VBLibrary.VB6Label()
        Me.Label13 = New VBLibrary.VB6Label()
        Me.Label14 = New VBLibrary.VB6Label()
        Me.Label15 = New VBLibrary.VB6Label()
        Me.Label16 = New VBLibrary.VB6Label()
        Me.Label17 = New VBLibrary.VB6Label()
        Me.Label18 = New VBLibrary.VB6Label()
        Me.Label21 = New VBLibrary.VB6Label()
        Me.Label10 = New VBLibrary.VB6Label()
        Me.Label9 = New VBLibrary.VB6Label()
        Me.txeCEP = New VBLibrary.VB6MaskEdBox()
        Me.cmdPlist_003 = New VBLibrary.VB6CommandButton()
        Me.txRua = New VBLibrary.VB6TextBox()
        Me.txNro = New VBLibrary.VB6TextBox()
        Me.txCompl = New VBLibrary.VB6TextBox()
        Me.txBairro = New VBLibrary.VB6TextBox()
        Me.txMunic = New VBLibrary.VB6TextBox()
        Me.txUF = New VBLibrary.VB6TextBox()
        Me.txTel = New VBLibrary.VB6TextBox()
        Me.txFax = New VBLibrary.VB6TextBox()
        Me.txInternet = New VBLibrary.VB6TextBox()
        Me.txEMail = New VBLibrary.VB6TextBox()
        Me.cmdInclAltSenha = New VBLibrary.VB6CommandButton()
        Me.frSenha = New VBLibrary.VB6Frame()
        Me.txSenha = New VBLibrary.VB6TextBox()
        Me.Label27 = New VBLibrary.VB6Label()
        Me.CRTBAR1 = New CRToolBar80.CRTBAR()
        Me.Label2 = New VBLibrary.VB6Label()
        Me.Label1 = New VBLibrary.VB6Label()
        CType(Me.Picture1,System.ComponentModel.ISupportInitialize).BeginInit
        Me.Picture1.SuspendLayout
        CType(Me.PL1,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.SSTab1,System.ComponentModel.ISupportInitialize).BeginInit
        Me.SSTab1.SuspendLayout
        Me.SSTab1_TabPage0.SuspendLayout
        Me.Frame4.SuspendLayout
        Me.Frame3.SuspendLayout
        Me.SSTab1_TabPage1.SuspendLayout
        Me.frSenha.SuspendLayout
        CType(Me.CRTBAR1,System.ComponentModel.ISupportInitialize).BeginInit
        Me.SuspendLayout
        '
        'Picture1
        '
        Me.Picture1.AutoRedraw = true
        Me.Picture1.AutoSize = true
        Me.Picture1.BackColor = System.Drawing.SystemColors.Window
        Me.Picture1.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbFixedSingle
        Me.Picture1.Controls.Add(Me.Label30)
        Me.Picture1.Controls.Add(Me.Label28)
        Me.Picture1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Picture1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Picture1.Location = New System.Drawing.Point(0, 0)
        Me.Picture1.Name = "Picture1"
        Me.Picture1.Size = New System.Drawing.Size(562, 49)
        Me.Picture1.TabIndex = 80
        '
        'Label30
        '
        Me.Label30.AutoSize = true
        Me.Label30.BackColor = System.Drawing.SystemColors.Control
        Me.Label30.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label30.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label30.Location = New System.Drawing.Point(8, 4)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(331, 13)
        Me.Label30.TabIndex = 82
        Me.Label30.Text = "Manutenção Cadastro de Médicos/Dentistas/Enfermeiros"
        '
        'Label28
        '
        Me.Label28.AutoSize = true
        Me.Label28.BackColor = System.Drawing.SystemColors.Control
        Me.Label28.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label28.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label28.Location = New System.Drawing.Point(24, 24)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(265, 13)
        Me.Label28.TabIndex = 81
        Me.Label28.Text = "Edição do cadastro de médicos/dentistas/enfermeiros."
        '
        'PL1
        '
        Me.PL1.BackColor = System.Drawing.SystemColors.Control
        Me.PL1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.PL1.InvisibleAtRuntime = true
        Me.PL1.KeyPreview = true
        Me.PL1.Location = New System.Drawing.Point(528, 92)
        Me.PL1.Name = "PL1"
        Me.PL1.Size = New System.Drawing.Size(22, 22)
        Me.PL1.TabIndex = 81
        '
        'txNome
        '
        Me.txNome.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txNome.Location = New System.Drawing.Point(108, 108)
        Me.txNome.MaxLength = 40
        Me.txNome.Name = "txNome"
        Me.txNome.Size = New System.Drawing.Size(444, 20)
        Me.txNome.TabIndex = 1
        '
        'txCodMedico
        '
        Me.txCodMedico.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txCodMedico.Location = New System.Drawing.Point(8, 108)
        Me.txCodMedico.MaxLength = 8
        Me.txCodMedico.Name = "txCodMedico"
        Me.txCodMedico.Size = New System.Drawing.Size(77, 20)
        Me.txCodMedico.TabIndex = 0
        '
        'SSTab1
        '
        Me.SSTab1.Controls.Add(Me.SSTab1_TabPage0)
        Me.SSTab1.Controls.Add(Me.SSTab1_TabPage1)
        Me.SSTab1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.SSTab1.ItemSize = New System.Drawing.Size(62, 20)
        Me.SSTab1.Location = New System.Drawing.Point(8, 136)
        Me.SSTab1.Multiline = true
        Me.SSTab1.Name = "SSTab1"
        Me.SSTab1.SelectedIndex = 0
        Me.SSTab1.ShowToolTips = true
        Me.SSTab1.Size = New System.Drawing.Size(547, 309)
        Me.SSTab1.SizeMode = System.Windows.Forms.TabSizeMode.FillToRight
        Me.SSTab1.Tab = CType(0,Short)
        Me.SSTab1.TabCaptionAlignment = System.Drawing.StringAlignment.Center
        Me.SSTab1.TabIndex = 28
        Me.SSTab1.TabMaxWidth = 0!
        '
        'SSTab1_TabPage0
        '
        Me.SSTab1_TabPage0.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage0.Controls.Add(Me.cmdPlist_005)
        Me.SSTab1_TabPage0.Controls.Add(Me.txEspecMedica)
        Me.SSTab1_TabPage0.Controls.Add(Me.Frame4)
        Me.SSTab1_TabPage0.Controls.Add(Me.cmdPlist_004)
        Me.SSTab1_TabPage0.Controls.Add(Me.txUFCRM)
        Me.SSTab1_TabPage0.Controls.Add(Me.txObservacao)
        Me.SSTab1_TabPage0.Controls.Add(Me.txNroCRM)
        Me.SSTab1_TabPage0.Controls.Add(Me.txMatricMT)
        Me.SSTab1_TabPage0.Controls.Add(Me.txDIEstado)
        Me.SSTab1_TabPage0.Controls.Add(Me.txDIOrgaoEmissor)
        Me.SSTab1_TabPage0.Controls.Add(Me.cmdPlist_002)
        Me.SSTab1_TabPage0.Controls.Add(Me.Frame3)
        Me.SSTab1_TabPage0.Controls.Add(Me.txNacionalidade)
        Me.SSTab1_TabPage0.Controls.Add(Me.cmdPlist_001)
        Me.SSTab1_TabPage0.Controls.Add(Me.txeDtNascimento)
        Me.SSTab1_TabPage0.Controls.Add(Me.txeDIDtEmissao)
        Me.SSTab1_TabPage0.Controls.Add(Me.txeDINumero)
        Me.SSTab1_TabPage0.Controls.Add(Me.txeCPFNumeroDigito)
        Me.SSTab1_TabPage0.Controls.Add(Me.txeNIS)
        Me.SSTab1_TabPage0.Controls.Add(Me.Label33)
        Me.SSTab1_TabPage0.Controls.Add(Me.lbEspecMedica)
        Me.SSTab1_TabPage0.Controls.Add(Me.Label32)
        Me.SSTab1_TabPage0.Controls.Add(Me.Label31)
        Me.SSTab1_TabPage0.Controls.Add(Me.Label11)
        Me.SSTab1_TabPage0.Controls.Add(Me.Label25)
        Me.SSTab1_TabPage0.Controls.Add(Me.Label24)
        Me.SSTab1_TabPage0.Controls.Add(Me.Label23)
        Me.SSTab1_TabPage0.Controls.Add(Me.Label45)
        Me.SSTab1_TabPage0.Controls.Add(Me.Label44)
        Me.SSTab1_TabPage0.Controls.Add(Me.Label43)
        Me.SSTab1_TabPage0.Controls.Add(Me.Label42)
        Me.SSTab1_TabPage0.Controls.Add(Me.Label22)
        Me.SSTab1_TabPage0.Controls.Add(Me.Label29)
        Me.SSTab1_TabPage0.Controls.Add(Me.lblNacion)
        Me.SSTab1_TabPage0.Controls.Add(Me.Label26)
        Me.SSTab1_TabPage0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.SSTab1_TabPage0.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage0.Name = "SSTab1_TabPage0"
        Me.SSTab1_TabPage0.Size = New System.Drawing.Size(539, 281)
        Me.SSTab1_TabPage0.TabIndex = 0
        Me.SSTab1_TabPage0.Text = "Identificação"
        '
        'cmdPlist_005
        '
        Me.cmdPlist_005.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPlist_005.DisabledPicture = CType(resources.GetObject("cmdPlist_005.DisabledPicture"),System.Drawing.Image)
        Me.cmdPlist_005.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.cmdPlist_005.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPlist_005.Location = New System.Drawing.Point(242, 175)
        Me.cmdPlist_005.Name = "cmdPlist_005"
        Me.cmdPlist_005.Picture = CType(resources.GetObject("cmdPlist_005.Picture"),System.Drawing.Image)
        Me.cmdPlist_005.Size = New System.Drawing.Size(24, 22)
        Me.cmdPlist_005.TabIndex = 127
        Me.cmdPlist_005.Text = "..."
        Me.cmdPlist_005.UseVisualStyleBackColor = false
        '
        'txEspecMedica
        '
        Me.txEspecMedica.Enabled = false
        Me.txEspecMedica.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txEspecMedica.Location = New System.Drawing.Point(149, 176)
        Me.txEspecMedica.MaxLength = 10
        Me.txEspecMedica.Name = "txEspecMedica"
        Me.txEspecMedica.Size = New System.Drawing.Size(91, 20)
        Me.txEspecMedica.TabIndex = 126
        Me.txEspecMedica.Tag = "NACIONAL"
        '
        'Frame4
        '
        Me.Frame4.BackColor = System.Drawing.SystemColors.Control
        Me.Frame4.Controls.Add(Me.opTpProfis_003)
        Me.Frame4.Controls.Add(Me.opTpProfis_002)
        Me.Frame4.Controls.Add(Me.opTpProfis_001)
        Me.Frame4.Controls.Add(Me.opTpProfis_000)
        Me.Frame4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Frame4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame4.Location = New System.Drawing.Point(423, 4)
        Me.Frame4.Name = "Frame4"
        Me.Frame4.Size = New System.Drawing.Size(112, 80)
        Me.Frame4.TabIndex = 125
        Me.Frame4.TabStop = false
        '
        'opTpProfis_003
        '
        Me.opTpProfis_003.BackColor = System.Drawing.SystemColors.Control
        Me.opTpProfis_003.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.opTpProfis_003.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opTpProfis_003.Location = New System.Drawing.Point(8, 58)
        Me.opTpProfis_003.Name = "opTpProfis_003"
        Me.opTpProfis_003.Size = New System.Drawing.Size(102, 16)
        Me.opTpProfis_003.TabIndex = 90
        Me.opTpProfis_003.TabStop = true
        Me.opTpProfis_003.Text = "Médico - RMS"
        Me.ToolTip1.SetToolTip(Me.opTpProfis_003, "Médico com registro no RMS (Registro do Ministério da Saúde)")
        Me.opTpProfis_003.UseVisualStyleBackColor = false
        '
        'opTpProfis_002
        '
        Me.opTpProfis_002.BackColor = System.Drawing.SystemColors.Control
        Me.opTpProfis_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.opTpProfis_002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opTpProfis_002.Location = New System.Drawing.Point(8, 42)
        Me.opTpProfis_002.Name = "opTpProfis_002"
        Me.opTpProfis_002.Size = New System.Drawing.Size(86, 16)
        Me.opTpProfis_002.TabIndex = 89
        Me.opTpProfis_002.TabStop = true
        Me.opTpProfis_002.Text = "Enfermeiro"
        Me.opTpProfis_002.UseVisualStyleBackColor = false
        '
        'opTpProfis_001
        '
        Me.opTpProfis_001.BackColor = System.Drawing.SystemColors.Control
        Me.opTpProfis_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.opTpProfis_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opTpProfis_001.Location = New System.Drawing.Point(8, 26)
        Me.opTpProfis_001.Name = "opTpProfis_001"
        Me.opTpProfis_001.Size = New System.Drawing.Size(70, 16)
        Me.opTpProfis_001.TabIndex = 88
        Me.opTpProfis_001.TabStop = true
        Me.opTpProfis_001.Text = "Dentista"
        Me.opTpProfis_001.UseVisualStyleBackColor = false
        '
        'opTpProfis_000
        '
        Me.opTpProfis_000.BackColor = System.Drawing.SystemColors.Control
        Me.opTpProfis_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.opTpProfis_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opTpProfis_000.Location = New System.Drawing.Point(8, 10)
        Me.opTpProfis_000.Name = "opTpProfis_000"
        Me.opTpProfis_000.Size = New System.Drawing.Size(98, 16)
        Me.opTpProfis_000.TabIndex = 87
        Me.opTpProfis_000.TabStop = true
        Me.opTpProfis_000.Text = "Médico - CRM"
        Me.ToolTip1.SetToolTip(Me.opTpProfis_000, "Médico com registro no CRM (Conselho Regional de Medicina)")
        Me.opTpProfis_000.UseVisualStyleBackColor = false
        '
        'cmdPlist_004
        '
        Me.cmdPlist_004.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPlist_004.DisabledPicture = CType(resources.GetObject("cmdPlist_004.DisabledPicture"),System.Drawing.Image)
        Me.cmdPlist_004.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.cmdPlist_004.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPlist_004.Location = New System.Drawing.Point(490, 133)
        Me.cmdPlist_004.Name = "cmdPlist_004"
        Me.cmdPlist_004.Picture = CType(resources.GetObject("cmdPlist_004.Picture"),System.Drawing.Image)
        Me.cmdPlist_004.Size = New System.Drawing.Size(24, 22)
        Me.cmdPlist_004.TabIndex = 124
        Me.cmdPlist_004.Text = "..."
        Me.cmdPlist_004.UseVisualStyleBackColor = false
        '
        'txUFCRM
        '
        Me.txUFCRM.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txUFCRM.Location = New System.Drawing.Point(445, 134)
        Me.txUFCRM.MaxLength = 2
        Me.txUFCRM.Name = "txUFCRM"
        Me.txUFCRM.Size = New System.Drawing.Size(41, 20)
        Me.txUFCRM.TabIndex = 106
        Me.txUFCRM.Tag = "ESTADO"
        '
        'txObservacao
        '
        Me.txObservacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txObservacao.Location = New System.Drawing.Point(9, 220)
        Me.txObservacao.MaxLength = 250
        Me.txObservacao.Multiline = true
        Me.txObservacao.Name = "txObservacao"
        Me.txObservacao.ScrollBars = VBLibrary.VBRUN.ScrollBarConstants.vbVertical
        Me.txObservacao.Size = New System.Drawing.Size(521, 53)
        Me.txObservacao.TabIndex = 107
        '
        'txNroCRM
        '
        Me.txNroCRM.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txNroCRM.Location = New System.Drawing.Point(289, 134)
        Me.txNroCRM.MaxLength = 15
        Me.txNroCRM.Name = "txNroCRM"
        Me.txNroCRM.Size = New System.Drawing.Size(141, 20)
        Me.txNroCRM.TabIndex = 105
        '
        'txMatricMT
        '
        Me.txMatricMT.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txMatricMT.Location = New System.Drawing.Point(149, 134)
        Me.txMatricMT.MaxLength = 15
        Me.txMatricMT.Name = "txMatricMT"
        Me.txMatricMT.Size = New System.Drawing.Size(125, 20)
        Me.txMatricMT.TabIndex = 104
        '
        'txDIEstado
        '
        Me.txDIEstado.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txDIEstado.Location = New System.Drawing.Point(357, 91)
        Me.txDIEstado.MaxLength = 2
        Me.txDIEstado.Name = "txDIEstado"
        Me.txDIEstado.Size = New System.Drawing.Size(33, 20)
        Me.txDIEstado.TabIndex = 102
        Me.txDIEstado.Tag = "ESTADO"
        '
        'txDIOrgaoEmissor
        '
        Me.txDIOrgaoEmissor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txDIOrgaoEmissor.Location = New System.Drawing.Point(249, 91)
        Me.txDIOrgaoEmissor.MaxLength = 10
        Me.txDIOrgaoEmissor.Name = "txDIOrgaoEmissor"
        Me.txDIOrgaoEmissor.Size = New System.Drawing.Size(97, 20)
        Me.txDIOrgaoEmissor.TabIndex = 101
        '
        'cmdPlist_002
        '
        Me.cmdPlist_002.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPlist_002.DisabledPicture = CType(resources.GetObject("cmdPlist_002.DisabledPicture"),System.Drawing.Image)
        Me.cmdPlist_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.cmdPlist_002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPlist_002.Location = New System.Drawing.Point(394, 90)
        Me.cmdPlist_002.Name = "cmdPlist_002"
        Me.cmdPlist_002.Picture = CType(resources.GetObject("cmdPlist_002.Picture"),System.Drawing.Image)
        Me.cmdPlist_002.Size = New System.Drawing.Size(24, 22)
        Me.cmdPlist_002.TabIndex = 113
        Me.cmdPlist_002.Text = "..."
        Me.cmdPlist_002.UseVisualStyleBackColor = false
        '
        'Frame3
        '
        Me.Frame3.BackColor = System.Drawing.SystemColors.Control
        Me.Frame3.Controls.Add(Me.opSexoMedico_000)
        Me.Frame3.Controls.Add(Me.opSexoMedico_001)
        Me.Frame3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame3.Location = New System.Drawing.Point(335, 4)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.Size = New System.Drawing.Size(84, 57)
        Me.Frame3.TabIndex = 112
        Me.Frame3.TabStop = false
        Me.Frame3.Text = "Sexo"
        '
        'opSexoMedico_000
        '
        Me.opSexoMedico_000.BackColor = System.Drawing.SystemColors.Control
        Me.opSexoMedico_000.Checked = true
        Me.opSexoMedico_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.opSexoMedico_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opSexoMedico_000.Location = New System.Drawing.Point(6, 16)
        Me.opSexoMedico_000.Name = "opSexoMedico_000"
        Me.opSexoMedico_000.Size = New System.Drawing.Size(77, 16)
        Me.opSexoMedico_000.TabIndex = 4
        Me.opSexoMedico_000.TabStop = true
        Me.opSexoMedico_000.Text = "Masculino"
        Me.opSexoMedico_000.UseVisualStyleBackColor = false
        '
        'opSexoMedico_001
        '
        Me.opSexoMedico_001.BackColor = System.Drawing.SystemColors.Control
        Me.opSexoMedico_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.opSexoMedico_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opSexoMedico_001.Location = New System.Drawing.Point(6, 35)
        Me.opSexoMedico_001.Name = "opSexoMedico_001"
        Me.opSexoMedico_001.Size = New System.Drawing.Size(73, 16)
        Me.opSexoMedico_001.TabIndex = 5
        Me.opSexoMedico_001.TabStop = true
        Me.opSexoMedico_001.Text = "Feminino"
        Me.opSexoMedico_001.UseVisualStyleBackColor = false
        '
        'txNacionalidade
        '
        Me.txNacionalidade.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txNacionalidade.Location = New System.Drawing.Point(101, 24)
        Me.txNacionalidade.MaxLength = 2
        Me.txNacionalidade.Name = "txNacionalidade"
        Me.txNacionalidade.Size = New System.Drawing.Size(39, 20)
        Me.txNacionalidade.TabIndex = 98
        Me.txNacionalidade.Tag = "NACIONAL"
        '
        'cmdPlist_001
        '
        Me.cmdPlist_001.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPlist_001.DisabledPicture = CType(resources.GetObject("cmdPlist_001.DisabledPicture"),System.Drawing.Image)
        Me.cmdPlist_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.cmdPlist_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPlist_001.Location = New System.Drawing.Point(142, 23)
        Me.cmdPlist_001.Name = "cmdPlist_001"
        Me.cmdPlist_001.Picture = CType(resources.GetObject("cmdPlist_001.Picture"),System.Drawing.Image)
        Me.cmdPlist_001.Size = New System.Drawing.Size(24, 22)
        Me.cmdPlist_001.TabIndex = 109
        Me.cmdPlist_001.Text = "..."
        Me.cmdPlist_001.UseVisualStyleBackColor = false
        '
        'txeDtNascimento
        '
        Me.txeDtNascimento.AllowPromptAsInput = false
        Me.txeDtNascimento.ClipMode = VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
        Me.txeDtNascimento.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.txeDtNascimento.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txeDtNascimento.HidePromptOnLeave = true
        Me.txeDtNascimento.Location = New System.Drawing.Point(9, 24)
        Me.txeDtNascimento.Name = "txeDtNascimento"
        Me.txeDtNascimento.ResetOnPrompt = false
        Me.txeDtNascimento.ResetOnSpace = false
        Me.txeDtNascimento.Size = New System.Drawing.Size(83, 20)
        Me.txeDtNascimento.TabIndex = 97
        Me.txeDtNascimento.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        '
        'txeDIDtEmissao
        '
        Me.txeDIDtEmissao.AllowPromptAsInput = false
        Me.txeDIDtEmissao.ClipMode = VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
        Me.txeDIDtEmissao.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.txeDIDtEmissao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txeDIDtEmissao.HidePromptOnLeave = true
        Me.txeDIDtEmissao.Location = New System.Drawing.Point(149, 91)
        Me.txeDIDtEmissao.Name = "txeDIDtEmissao"
        Me.txeDIDtEmissao.ResetOnPrompt = false
        Me.txeDIDtEmissao.ResetOnSpace = false
        Me.txeDIDtEmissao.Size = New System.Drawing.Size(89, 20)
        Me.txeDIDtEmissao.TabIndex = 100
        Me.txeDIDtEmissao.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        '
        'txeDINumero
        '
        Me.txeDINumero.AllowPromptAsInput = false
        Me.txeDINumero.ClipMode = VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
        Me.txeDINumero.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.txeDINumero.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txeDINumero.HidePromptOnLeave = true
        Me.txeDINumero.Location = New System.Drawing.Point(9, 91)
        Me.txeDINumero.Name = "txeDINumero"
        Me.txeDINumero.ResetOnPrompt = false
        Me.txeDINumero.ResetOnSpace = false
        Me.txeDINumero.Size = New System.Drawing.Size(125, 20)
        Me.txeDINumero.TabIndex = 99
        Me.txeDINumero.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'txeCPFNumeroDigito
        '
        Me.txeCPFNumeroDigito.AllowPromptAsInput = false
        Me.txeCPFNumeroDigito.ClipMode = VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
        Me.txeCPFNumeroDigito.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.txeCPFNumeroDigito.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txeCPFNumeroDigito.HidePromptOnLeave = true
        Me.txeCPFNumeroDigito.Location = New System.Drawing.Point(9, 134)
        Me.txeCPFNumeroDigito.Name = "txeCPFNumeroDigito"
        Me.txeCPFNumeroDigito.ResetOnPrompt = false
        Me.txeCPFNumeroDigito.ResetOnSpace = false
        Me.txeCPFNumeroDigito.Size = New System.Drawing.Size(129, 20)
        Me.txeCPFNumeroDigito.TabIndex = 103
        Me.txeCPFNumeroDigito.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'txeNIS
        '
        Me.txeNIS.AllowPromptAsInput = false
        Me.txeNIS.ClipMode = VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
        Me.txeNIS.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.txeNIS.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txeNIS.HidePromptOnLeave = true
        Me.txeNIS.Location = New System.Drawing.Point(9, 176)
        Me.txeNIS.Name = "txeNIS"
        Me.txeNIS.ResetOnPrompt = false
        Me.txeNIS.ResetOnSpace = false
        Me.txeNIS.Size = New System.Drawing.Size(129, 20)
        Me.txeNIS.TabIndex = 131
        Me.txeNIS.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'Label33
        '
        Me.Label33.AutoSize = true
        Me.Label33.BackColor = System.Drawing.SystemColors.Control
        Me.Label33.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label33.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label33.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label33.Location = New System.Drawing.Point(6, 160)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(114, 13)
        Me.Label33.TabIndex = 130
        Me.Label33.Text = "NIS (NIT/PIS/PASEP)"
        '
        'lbEspecMedica
        '
        Me.lbEspecMedica.BackColor = System.Drawing.SystemColors.Control
        Me.lbEspecMedica.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.lbEspecMedica.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.lbEspecMedica.ForeColor = System.Drawing.Color.Blue
        Me.lbEspecMedica.Location = New System.Drawing.Point(265, 179)
        Me.lbEspecMedica.Name = "lbEspecMedica"
        Me.lbEspecMedica.Size = New System.Drawing.Size(262, 13)
        Me.lbEspecMedica.TabIndex = 129
        Me.lbEspecMedica.Text = "Especialização Médica"
        '
        'Label32
        '
        Me.Label32.AutoSize = true
        Me.Label32.BackColor = System.Drawing.SystemColors.Control
        Me.Label32.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label32.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label32.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label32.Location = New System.Drawing.Point(146, 160)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(116, 13)
        Me.Label32.TabIndex = 128
        Me.Label32.Text = "Especialização Médica"
        '
        'Label31
        '
        Me.Label31.AutoSize = true
        Me.Label31.BackColor = System.Drawing.SystemColors.Control
        Me.Label31.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label31.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label31.Location = New System.Drawing.Point(442, 118)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(72, 13)
        Me.Label31.TabIndex = 123
        Me.Label31.Text = "Estado Órgão"
        '
        'Label11
        '
        Me.Label11.AutoSize = true
        Me.Label11.BackColor = System.Drawing.SystemColors.Control
        Me.Label11.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(7, 203)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(65, 13)
        Me.Label11.TabIndex = 122
        Me.Label11.Text = "Observação"
        '
        'Label25
        '
        Me.Label25.AutoSize = true
        Me.Label25.BackColor = System.Drawing.SystemColors.Control
        Me.Label25.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label25.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label25.Location = New System.Drawing.Point(6, 118)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(27, 13)
        Me.Label25.TabIndex = 121
        Me.Label25.Text = "CPF"
        '
        'Label24
        '
        Me.Label24.AutoSize = true
        Me.Label24.BackColor = System.Drawing.SystemColors.Control
        Me.Label24.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label24.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label24.Location = New System.Drawing.Point(286, 118)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(138, 13)
        Me.Label24.TabIndex = 120
        Me.Label24.Text = "Nro. CRM/CRO/CRE/MRS"
        '
        'Label23
        '
        Me.Label23.AutoSize = true
        Me.Label23.BackColor = System.Drawing.SystemColors.Control
        Me.Label23.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label23.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label23.Location = New System.Drawing.Point(146, 118)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(71, 13)
        Me.Label23.TabIndex = 119
        Me.Label23.Text = "Matrícula MT"
        '
        'Label45
        '
        Me.Label45.AutoSize = true
        Me.Label45.BackColor = System.Drawing.SystemColors.Control
        Me.Label45.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label45.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label45.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label45.Location = New System.Drawing.Point(354, 76)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(40, 13)
        Me.Label45.TabIndex = 118
        Me.Label45.Text = "Estado"
        '
        'Label44
        '
        Me.Label44.AutoSize = true
        Me.Label44.BackColor = System.Drawing.SystemColors.Control
        Me.Label44.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label44.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label44.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label44.Location = New System.Drawing.Point(246, 75)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(75, 13)
        Me.Label44.TabIndex = 117
        Me.Label44.Text = "Orgão Emissor"
        '
        'Label43
        '
        Me.Label43.AutoSize = true
        Me.Label43.BackColor = System.Drawing.SystemColors.Control
        Me.Label43.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label43.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label43.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label43.Location = New System.Drawing.Point(146, 75)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(87, 13)
        Me.Label43.TabIndex = 116
        Me.Label43.Text = "Data de Emissão"
        '
        'Label42
        '
        Me.Label42.AutoSize = true
        Me.Label42.BackColor = System.Drawing.SystemColors.Control
        Me.Label42.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label42.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label42.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label42.Location = New System.Drawing.Point(6, 75)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(47, 13)
        Me.Label42.TabIndex = 115
        Me.Label42.Text = "Número "
        '
        'Label22
        '
        Me.Label22.AutoSize = true
        Me.Label22.BackColor = System.Drawing.SystemColors.Control
        Me.Label22.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label22.ForeColor = System.Drawing.Color.Blue
        Me.Label22.Location = New System.Drawing.Point(6, 48)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(130, 13)
        Me.Label22.TabIndex = 114
        Me.Label22.Text = "Documento de Identidade"
        '
        'Label29
        '
        Me.Label29.AutoSize = true
        Me.Label29.BackColor = System.Drawing.SystemColors.Control
        Me.Label29.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label29.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label29.Location = New System.Drawing.Point(98, 8)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(75, 13)
        Me.Label29.TabIndex = 111
        Me.Label29.Text = "Nacionalidade"
        '
        'lblNacion
        '
        Me.lblNacion.BackColor = System.Drawing.SystemColors.Control
        Me.lblNacion.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.lblNacion.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.lblNacion.ForeColor = System.Drawing.Color.Blue
        Me.lblNacion.Location = New System.Drawing.Point(170, 27)
        Me.lblNacion.Name = "lblNacion"
        Me.lblNacion.Size = New System.Drawing.Size(164, 13)
        Me.lblNacion.TabIndex = 110
        Me.lblNacion.Text = "Nacion"
        '
        'Label26
        '
        Me.Label26.AutoSize = true
        Me.Label26.BackColor = System.Drawing.SystemColors.Control
        Me.Label26.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label26.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label26.Location = New System.Drawing.Point(6, 8)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(89, 13)
        Me.Label26.TabIndex = 108
        Me.Label26.Text = "Data Nascimento"
        '
        'SSTab1_TabPage1
        '
        Me.SSTab1_TabPage1.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage1.Controls.Add(Me.Label3)
        Me.SSTab1_TabPage1.Controls.Add(Me.Label4)
        Me.SSTab1_TabPage1.Controls.Add(Me.Label13)
        Me.SSTab1_TabPage1.Controls.Add(Me.Label14)
        Me.SSTab1_TabPage1.Controls.Add(Me.Label15)
        Me.SSTab1_TabPage1.Controls.Add(Me.Label16)
        Me.SSTab1_TabPage1.Controls.Add(Me.Label17)
        Me.SSTab1_TabPage1.Controls.Add(Me.Label18)
        Me.SSTab1_TabPage1.Controls.Add(Me.Label21)
        Me.SSTab1_TabPage1.Controls.Add(Me.Label10)
        Me.SSTab1_TabPage1.Controls.Add(Me.Label9)
        Me.SSTab1_TabPage1.Controls.Add(Me.txeCEP)
        Me.SSTab1_TabPage1.Controls.Add(Me.cmdPlist_003)
        Me.SSTab1_TabPage1.Controls.Add(Me.txRua)
        Me.SSTab1_TabPage1.Controls.Add(Me.txNro)
        Me.SSTab1_TabPage1.Controls.Add(Me.txCompl)
        Me.SSTab1_TabPage1.Controls.Add(Me.txBairro)
        Me.SSTab1_TabPage1.Controls.Add(Me.txMunic)
        Me.SSTab1_TabPage1.Controls.Add(Me.txUF)
        Me.SSTab1_TabPage1.Controls.Add(Me.txTel)
        Me.SSTab1_TabPage1.Controls.Add(Me.txFax)
        Me.SSTab1_TabPage1.Controls.Add(Me.txInternet)
        Me.SSTab1_TabPage1.Controls.Add(Me.txEMail)
        Me.SSTab1_TabPage1.Controls.Add(Me.cmdInclAltSenha)
        Me.SSTab1_TabPage1.Controls.Add(Me.frSenha)
        Me.SSTab1_TabPage1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.SSTab1_TabPage1.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage1.Name = "SSTab1_TabPage1"
        Me.SSTab1_TabPage1.Size = New System.Drawing.Size(539, 281)
        Me.SSTab1_TabPage1.TabIndex = 1
        Me.SSTab1_TabPage1.Text = "Endereço"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(9, 8)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(149, 13)
        Me.Label3.TabIndex = 50
        Me.Label3.Text = "Logradouro (Av,rua,praça,etc)"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(325, 8)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(44, 13)
        Me.Label4.TabIndex = 51
        Me.Label4.Text = "Número"
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.SystemColors.Control
        Me.Label13.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(405, 8)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(74, 13)
        Me.Label13.TabIndex = 52
        Me.Label13.Text = "Complemento"
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.SystemColors.Control
        Me.Label14.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.Location = New System.Drawing.Point(9, 62)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(34, 13)
        Me.Label14.TabIndex = 53
        Me.Label14.Text = "Bairro"
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.SystemColors.Control
        Me.Label15.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label15.Location = New System.Drawing.Point(233, 62)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(54, 13)
        Me.Label15.TabIndex = 54
        Me.Label15.Text = "Município"
        '
        'Label16
        '
        Me.Label16.Appearance = VBLibrary.VB6AppearanceConstants.vbFlat
        Me.Label16.BackColor = System.Drawing.SystemColors.Window
        Me.Label16.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label16.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label16.Location = New System.Drawing.Point(453, 62)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(40, 13)
        Me.Label16.TabIndex = 55
        Me.Label16.Text = "Estado"
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.SystemColors.Control
        Me.Label17.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label17.Location = New System.Drawing.Point(121, 115)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(49, 13)
        Me.Label17.TabIndex = 56
        Me.Label17.Text = "Telefone"
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.SystemColors.Control
        Me.Label18.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label18.Location = New System.Drawing.Point(245, 115)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(24, 13)
        Me.Label18.TabIndex = 57
        Me.Label18.Text = "Fax"
        '
        'Label21
        '
        Me.Label21.BackColor = System.Drawing.SystemColors.Control
        Me.Label21.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label21.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label21.Location = New System.Drawing.Point(9, 115)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(28, 13)
        Me.Label21.TabIndex = 58
        Me.Label21.Text = "CEP"
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(9, 227)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(43, 13)
        Me.Label10.TabIndex = 59
        Me.Label10.Text = "Internet"
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(9, 171)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(36, 13)
        Me.Label9.TabIndex = 60
        Me.Label9.Text = "E-Mail"
        '
        'txeCEP
        '
        Me.txeCEP.ClipMode = VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
        Me.txeCEP.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.txeCEP.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txeCEP.Format = "0000#-###"
        Me.txeCEP.HidePromptOnLeave = true
        Me.txeCEP.Location = New System.Drawing.Point(12, 131)
        Me.txeCEP.Name = "txeCEP"
        Me.txeCEP.ResetOnPrompt = false
        Me.txeCEP.ResetOnSpace = false
        Me.txeCEP.Size = New System.Drawing.Size(101, 20)
        Me.txeCEP.TabIndex = 21
        Me.txeCEP.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        '
        'cmdPlist_003
        '
        Me.cmdPlist_003.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPlist_003.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.cmdPlist_003.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPlist_003.Location = New System.Drawing.Point(492, 78)
        Me.cmdPlist_003.Name = "cmdPlist_003"
        Me.cmdPlist_003.Picture = CType(resources.GetObject("cmdPlist_003.Picture"),System.Drawing.Image)
        Me.cmdPlist_003.Size = New System.Drawing.Size(24, 22)
        Me.cmdPlist_003.TabIndex = 49
        Me.cmdPlist_003.Text = "..."
        Me.cmdPlist_003.UseVisualStyleBackColor = false
        '
        'txRua
        '
        Me.txRua.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txRua.Location = New System.Drawing.Point(12, 24)
        Me.txRua.MaxLength = 30
        Me.txRua.Name = "txRua"
        Me.txRua.Size = New System.Drawing.Size(309, 20)
        Me.txRua.TabIndex = 15
        '
        'txNro
        '
        Me.txNro.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txNro.Location = New System.Drawing.Point(328, 24)
        Me.txNro.MaxLength = 10
        Me.txNro.Name = "txNro"
        Me.txNro.Size = New System.Drawing.Size(73, 20)
        Me.txNro.TabIndex = 16
        '
        'txCompl
        '
        Me.txCompl.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txCompl.Location = New System.Drawing.Point(408, 24)
        Me.txCompl.MaxLength = 20
        Me.txCompl.Name = "txCompl"
        Me.txCompl.Size = New System.Drawing.Size(97, 20)
        Me.txCompl.TabIndex = 17
        '
        'txBairro
        '
        Me.txBairro.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txBairro.Location = New System.Drawing.Point(12, 78)
        Me.txBairro.MaxLength = 30
        Me.txBairro.Name = "txBairro"
        Me.txBairro.Size = New System.Drawing.Size(217, 20)
        Me.txBairro.TabIndex = 18
        '
        'txMunic
        '
        Me.txMunic.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txMunic.Location = New System.Drawing.Point(236, 78)
        Me.txMunic.MaxLength = 30
        Me.txMunic.Name = "txMunic"
        Me.txMunic.Size = New System.Drawing.Size(213, 20)
        Me.txMunic.TabIndex = 19
        '
        'txUF
        '
        Me.txUF.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txUF.Location = New System.Drawing.Point(456, 78)
        Me.txUF.MaxLength = 2
        Me.txUF.Name = "txUF"
        Me.txUF.Size = New System.Drawing.Size(33, 20)
        Me.txUF.TabIndex = 20
        '
        'txTel
        '
        Me.txTel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txTel.Location = New System.Drawing.Point(124, 131)
        Me.txTel.MaxLength = 15
        Me.txTel.Name = "txTel"
        Me.txTel.Size = New System.Drawing.Size(113, 20)
        Me.txTel.TabIndex = 22
        '
        'txFax
        '
        Me.txFax.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txFax.Location = New System.Drawing.Point(248, 131)
        Me.txFax.MaxLength = 10
        Me.txFax.Name = "txFax"
        Me.txFax.Size = New System.Drawing.Size(113, 20)
        Me.txFax.TabIndex = 23
        '
        'txInternet
        '
        Me.txInternet.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txInternet.Location = New System.Drawing.Point(12, 243)
        Me.txInternet.MaxLength = 40
        Me.txInternet.Name = "txInternet"
        Me.txInternet.Size = New System.Drawing.Size(281, 20)
        Me.txInternet.TabIndex = 25
        '
        'txEMail
        '
        Me.txEMail.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txEMail.Location = New System.Drawing.Point(12, 187)
        Me.txEMail.MaxLength = 40
        Me.txEMail.Name = "txEMail"
        Me.txEMail.Size = New System.Drawing.Size(281, 20)
        Me.txEMail.TabIndex = 24
        '
        'cmdInclAltSenha
        '
        Me.cmdInclAltSenha.BackColor = System.Drawing.SystemColors.Control
        Me.cmdInclAltSenha.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.cmdInclAltSenha.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdInclAltSenha.Location = New System.Drawing.Point(390, 231)
        Me.cmdInclAltSenha.Name = "cmdInclAltSenha"
        Me.cmdInclAltSenha.Size = New System.Drawing.Size(119, 22)
        Me.cmdInclAltSenha.TabIndex = 76
        Me.cmdInclAltSenha.Text = "Inclui/Altera Senha"
        Me.cmdInclAltSenha.UseVisualStyleBackColor = false
        '
        'frSenha
        '
        Me.frSenha.BackColor = System.Drawing.SystemColors.Control
        Me.frSenha.Controls.Add(Me.txSenha)
        Me.frSenha.Controls.Add(Me.Label27)
        Me.frSenha.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.frSenha.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frSenha.Location = New System.Drawing.Point(378, 169)
        Me.frSenha.Name = "frSenha"
        Me.frSenha.Size = New System.Drawing.Size(145, 57)
        Me.frSenha.TabIndex = 77
        Me.frSenha.TabStop = false
        Me.frSenha.Text = "Senha"
        '
        'txSenha
        '
        Me.txSenha.Enabled = false
        Me.txSenha.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txSenha.HelpContextID = 1720
        Me.txSenha.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txSenha.Location = New System.Drawing.Point(32, 16)
        Me.txSenha.MaxLength = 10
        Me.txSenha.Name = "txSenha"
        Me.txSenha.PasswordChar_ = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txSenha.Size = New System.Drawing.Size(85, 20)
        Me.txSenha.TabIndex = 78
        '
        'Label27
        '
        Me.Label27.Appearance = VBLibrary.VB6AppearanceConstants.vbFlat
        Me.Label27.AutoSize = true
        Me.Label27.BackColor = System.Drawing.SystemColors.Window
        Me.Label27.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label27.ForeColor = System.Drawing.Color.Blue
        Me.Label27.Location = New System.Drawing.Point(2, 40)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(138, 13)
        Me.Label27.TabIndex = 79
        Me.Label27.Text = "(De 6 a 10 letras ou dígitos)"
        '
        'CRTBAR1
        '
        Me.CRTBAR1.Align = VBLibrary.VBRUN.AlignConstants.vbAlignTop
        Me.CRTBAR1.BackColor = System.Drawing.SystemColors.Control
        Me.CRTBAR1.Dock = System.Windows.Forms.DockStyle.Top
        Me.CRTBAR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.CRTBAR1.Location = New System.Drawing.Point(0, 49)
        Me.CRTBAR1.Name = "CRTBAR1"
        Me.CRTBAR1.Size = New System.Drawing.Size(562, 39)
        Me.CRTBAR1.TabIndex = 83
        '
        'Label2
        '
        Me.Label2.AutoSize = true
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(105, 92)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(35, 13)
        Me.Label2.TabIndex = 27
        Me.Label2.Text = "Nome"
        '
        'Label1
        '
        Me.Label1.AutoSize = true
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(6, 92)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(67, 13)
        Me.Label1.TabIndex = 26
        Me.Label1.Text = "Cód. Médico"
        '
        'f76MedicosEdita
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoSize = true
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.vbFixedSingle
        Me.ClientSize = New System.Drawing.Size(562, 454)
        Me.Controls.Add(Me.CRTBAR1)
        Me.Controls.Add(Me.Picture1)
        Me.Controls.Add(Me.PL1)
        Me.Controls.Add(Me.txNome)
        Me.Controls.Add(Me.txCodMedico)
        Me.Controls.Add(Me.SSTab1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.HelpContextID = 70106100
        Me.Icon = CType(resources.GetObject("$this.Icon"),System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(67, 60)
        Me.MaxButton = false
        Me.MinButton = false
        Me.MinimizeBox = false
        Me.Name = "f76MedicosEdita"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Tag = "0103000"
        Me.Text = "Cadastro de Médicos"
        CType(Me.Picture1,System.ComponentModel.ISupportInitialize).EndInit
        Me.Picture1.ResumeLayout(false)
        Me.Picture1.PerformLayout
        CType(Me.PL1,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.SSTab1,System.ComponentModel.ISupportInitialize).EndInit
        Me.SSTab1.ResumeLayout(false)
        Me.SSTab1_TabPage0.ResumeLayout(false)
        Me.SSTab1_TabPage0.PerformLayout
        Me.Frame4.ResumeLayout(false)
        Me.Frame3.ResumeLayout(false)
        Me.SSTab1_TabPage1.ResumeLayout(false)
        Me.SSTab1_TabPage1.PerformLayout
        Me.frSenha.ResumeLayout(false)
        Me.frSenha.PerformLayout
        CType(Me.CRTBAR1,System.ComponentModel.ISupportInitialize).EndInit
        Me.ResumeLayout(false)
        Me.PerformLayout

End Sub
End Class
