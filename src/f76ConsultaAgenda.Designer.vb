Partial Friend Class f76ConsultaAgenda
	Inherits VBLibrary.VB6Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f76ConsultaAgenda))
		Me.Picture1 = New VBLibrary.VB6PictureBox
		Me.lblTitulo = New VBLibrary.VB6Label
		Me.Label96 = New VBLibrary.VB6Label
		Me.cmdReceita = New VBLibrary.VB6CommandButton
		Me.cmdAtestado = New VBLibrary.VB6CommandButton
		Me.cmdAfastamentos = New VBLibrary.VB6CommandButton
		Me.CRMATR1 = New CRSelMat80.CRMATR
		Me.cmdDoencas = New VBLibrary.VB6CommandButton
		Me.grConslt = New VBLibrary.VB6MSFlexGrid
		Me.PL1 = New CRPLst80.PL
		Me.SSTab1 = New VBLibrary.VB6SSTab
		Me.SSTab1_TabPage0 = New System.Windows.Forms.TabPage
		Me.txDescComplLesao = New VBLibrary.VB6TextBox
		Me.cmdPlst_005 = New VBLibrary.VB6CommandButton
		Me.Frame3 = New VBLibrary.VB6Frame
		Me.opTpAtend_001 = New VBLibrary.VB6OptionButton
		Me.opTpAtend_000 = New VBLibrary.VB6OptionButton
		Me.txProcClinicos = New VBLibrary.VB6TextBox
		Me.txDiagnostico = New VBLibrary.VB6TextBox
		Me.txMotivo = New VBLibrary.VB6TextBox
		Me.txeDataConsulta = New VBLibrary.VB6MaskEdBox
		Me.txeHorario = New VBLibrary.VB6MaskEdBox
		Me.Label18 = New VBLibrary.VB6Label
		Me.Label4 = New VBLibrary.VB6Label
		Me.Label3 = New VBLibrary.VB6Label
		Me.Label1 = New VBLibrary.VB6Label
		Me.Label13 = New VBLibrary.VB6Label
		Me.Label14 = New VBLibrary.VB6Label
		Me.SSTab1_TabPage1 = New System.Windows.Forms.TabPage
		Me.cmdPlst_006 = New VBLibrary.VB6CommandButton
		Me.txTel = New VBLibrary.VB6TextBox
		Me.txEMail = New VBLibrary.VB6TextBox
		Me.txESCodCNES = New VBLibrary.VB6TextBox
		Me.txTipoAfastamento = New VBLibrary.VB6TextBox
		Me.cmdPlst_002 = New VBLibrary.VB6CommandButton
		Me.txObservacao = New VBLibrary.VB6TextBox
		Me.txUnidAtendMedico = New VBLibrary.VB6TextBox
		Me.chkInternacao = New VBLibrary.VB6CheckBox
		Me.cmdPlst_001 = New VBLibrary.VB6CommandButton
		Me.cmdPlst_000 = New VBLibrary.VB6CommandButton
		Me.txNroDiasAfast = New VBLibrary.VB6TextBox
		Me.chkEmiteCAT = New VBLibrary.VB6CheckBox
		Me.chkEmiteAtestado = New VBLibrary.VB6CheckBox
		Me.txCodMedico = New VBLibrary.VB6TextBox
		Me.chkAfastamento = New VBLibrary.VB6CheckBox
		Me.txCodEncam = New VBLibrary.VB6TextBox
		Me.cmdSalvaAvl = New VBLibrary.VB6CommandButton
		Me.txeDataAfast = New VBLibrary.VB6MaskEdBox
		Me.Label22 = New VBLibrary.VB6Label
		Me.Label21 = New VBLibrary.VB6Label
		Me.Label17 = New VBLibrary.VB6Label
		Me.lblTpAfast = New VBLibrary.VB6Label
		Me.Label16 = New VBLibrary.VB6Label
		Me.Label15 = New VBLibrary.VB6Label
		Me.Label11 = New VBLibrary.VB6Label
		Me.Label10 = New VBLibrary.VB6Label
		Me.Label27 = New VBLibrary.VB6Label
		Me.lblNomeMedico = New VBLibrary.VB6Label
		Me.Label34 = New VBLibrary.VB6Label
		Me.lblEncaminhamento = New VBLibrary.VB6Label
		Me.Label9 = New VBLibrary.VB6Label
		Me.SSTab1_TabPage2 = New System.Windows.Forms.TabPage
		Me.txRestrRet = New VBLibrary.VB6TextBox
		Me.lstProvid = New VBLibrary.VB6ListBox
		Me.cmdIncProvid = New VBLibrary.VB6CommandButton
		Me.cmdExcProvid = New VBLibrary.VB6CommandButton
		Me.Label2 = New VBLibrary.VB6Label
		Me.SSTab1_TabPage3 = New System.Windows.Forms.TabPage
		Me.frFarmacia = New VBLibrary.VB6Frame
		Me.cmdPlst_004 = New VBLibrary.VB6CommandButton
		Me.txFarmacia = New VBLibrary.VB6TextBox
		Me.cmdExcMedic = New VBLibrary.VB6CommandButton
		Me.cmdInclMedic = New VBLibrary.VB6CommandButton
		Me.grComposFarm = New VBLibrary.VB6MSFlexGrid
		Me.Shape1 = New VBLibrary.VB6Shape
		Me.Shape2 = New VBLibrary.VB6Shape
		Me.CRTBAR1 = New CRToolBar80.CRTBAR
		Me.CRFoto1 = New CRFotoMgr.CRFoto
		CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.Picture1.SuspendLayout()
		CType(Me.CRMATR1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.grConslt, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.PL1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.SSTab1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SSTab1.SuspendLayout()
		Me.SSTab1_TabPage0.SuspendLayout()
		Me.Frame3.SuspendLayout()
		Me.SSTab1_TabPage1.SuspendLayout()
		Me.SSTab1_TabPage2.SuspendLayout()
		Me.SSTab1_TabPage3.SuspendLayout()
		Me.frFarmacia.SuspendLayout()
		CType(Me.grComposFarm, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Shape1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Shape2, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.CRFoto1, System.ComponentModel.ISupportInitialize).BeginInit()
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
		Me.Picture1.Size = New System.Drawing.Size(656, 49)
		Me.Picture1.TabIndex = 71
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
		Me.lblTitulo.Size = New System.Drawing.Size(62, 13)
		Me.lblTitulo.TabIndex = 72
		Me.lblTitulo.Text = "Consultas"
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
		Me.Label96.Size = New System.Drawing.Size(164, 13)
		Me.Label96.TabIndex = 73
		Me.Label96.Text = "Consulta médicas/odontológicas."
		'
		'cmdReceita
		'
		Me.cmdReceita.BackColor = System.Drawing.SystemColors.Control
		Me.cmdReceita.Enabled = False
		Me.cmdReceita.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdReceita.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdReceita.Location = New System.Drawing.Point(282, 518)
		Me.cmdReceita.Name = "cmdReceita"
		Me.cmdReceita.Size = New System.Drawing.Size(85, 22)
		Me.cmdReceita.TabIndex = 70
		Me.cmdReceita.Text = "Receita"
		Me.cmdReceita.UseVisualStyleBackColor = false
		'
		'cmdAtestado
		'
		Me.cmdAtestado.BackColor = System.Drawing.SystemColors.Control
		Me.cmdAtestado.Enabled = False
		Me.cmdAtestado.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdAtestado.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdAtestado.Location = New System.Drawing.Point(374, 518)
		Me.cmdAtestado.Name = "cmdAtestado"
		Me.cmdAtestado.Size = New System.Drawing.Size(85, 22)
		Me.cmdAtestado.TabIndex = 69
		Me.cmdAtestado.Text = "Atestado"
		Me.cmdAtestado.UseVisualStyleBackColor = false
		'
		'cmdAfastamentos
		'
		Me.cmdAfastamentos.BackColor = System.Drawing.SystemColors.Control
		Me.cmdAfastamentos.Enabled = False
		Me.cmdAfastamentos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdAfastamentos.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdAfastamentos.Location = New System.Drawing.Point(466, 518)
		Me.cmdAfastamentos.Name = "cmdAfastamentos"
		Me.cmdAfastamentos.Size = New System.Drawing.Size(85, 22)
		Me.cmdAfastamentos.TabIndex = 66
		Me.cmdAfastamentos.Text = "Afastamentos"
		Me.cmdAfastamentos.UseVisualStyleBackColor = false
		'
		'CRMATR1
		'
		Me.CRMATR1.BackColor = System.Drawing.SystemColors.Control
		Me.CRMATR1.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.CRMATR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CRMATR1.Location = New System.Drawing.Point(176, 94)
		Me.CRMATR1.MaximumSize = New System.Drawing.Size(694, 98)
		Me.CRMATR1.MinimumSize = New System.Drawing.Size(414, 76)
		Me.CRMATR1.Name = "CRMATR1"
		Me.CRMATR1.ScaleMode = VBLibrary.VBRUN.ScaleModeConstants.vbPixels
		Me.CRMATR1.Size = New System.Drawing.Size(476, 76)
		Me.CRMATR1.TabIndex = 65
		'
		'cmdDoencas
		'
		Me.cmdDoencas.BackColor = System.Drawing.SystemColors.Control
		Me.cmdDoencas.Enabled = False
		Me.cmdDoencas.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdDoencas.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdDoencas.Location = New System.Drawing.Point(558, 518)
		Me.cmdDoencas.Name = "cmdDoencas"
		Me.cmdDoencas.Size = New System.Drawing.Size(88, 22)
		Me.cmdDoencas.TabIndex = 19
		Me.cmdDoencas.Text = "Prontuário"
		Me.cmdDoencas.UseVisualStyleBackColor = false
		'
		'grConslt
		'
		Me.grConslt.AllowBigSelection = false
		Me.grConslt.AllowUserResizing = VBLibrary.MSFlexGridLib.AllowUserResizeSettings.flexResizeColumns
		Me.grConslt.Appearance = VBLibrary.MSFlexGridLib.AppearanceSettings.flexFlat
		Me.grConslt.BackColorBkg = System.Drawing.Color.Empty
		Me.grConslt.BackColorFixed = System.Drawing.Color.Empty
		Me.grConslt.BackColorSel = System.Drawing.Color.Empty
		Me.grConslt.BorderStyle = VBLibrary.MSFlexGridLib.BorderStyleSettings.flexBorderNone
		Me.grConslt.Enabled = false
		Me.grConslt.FixedCols = 0
		Me.grConslt.FocusRect = VBLibrary.MSFlexGridLib.FocusRectSettings.flexFocusHeavy
		Me.grConslt.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.grConslt.ForeColorFixed = System.Drawing.Color.Empty
		Me.grConslt.ForeColorSel = System.Drawing.Color.Empty
		Me.grConslt.FormatString = Nothing
		Me.grConslt.GridColor = System.Drawing.Color.Empty
		Me.grConslt.GridColorFixed = System.Drawing.Color.Empty
		Me.grConslt.GridLines = VBLibrary.MSFlexGridLib.GridLineSettings.flexGridNone
		Me.grConslt.GridLinesFixed = VBLibrary.MSFlexGridLib.GridLineSettings.flexGridNone
		Me.grConslt.GridLineWidth = CType(0, Short)
		Me.grConslt.HighLight = VBLibrary.MSFlexGridLib.HighLightSettings.flexHighlightWithFocus
		Me.grConslt.Location = New System.Drawing.Point(8, 269)
		Me.grConslt.Name = "grConslt"
		Me.grConslt.Redraw = false
		Me.grConslt.Rows = 3
		Me.grConslt.SelectionMode = VBLibrary.MSFlexGridLib.SelectionModeSettings.flexSelectionByRow
		Me.grConslt.Size = New System.Drawing.Size(164, 239)
		Me.grConslt.TabIndex = 20
		Me.grConslt.WordWrap = true
		'
		'PL1
		'
		Me.PL1.BackColor = System.Drawing.SystemColors.Control
		Me.PL1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.PL1.InvisibleAtRuntime = True
		Me.PL1.KeyPreview = True
		Me.PL1.Location = New System.Drawing.Point(223, 514)
		Me.PL1.Name = "PL1"
		Me.PL1.Size = New System.Drawing.Size(22, 22)
		Me.PL1.TabIndex = 72
		'
		'SSTab1
		'
		Me.SSTab1.Controls.Add(Me.SSTab1_TabPage0)
		Me.SSTab1.Controls.Add(Me.SSTab1_TabPage1)
		Me.SSTab1.Controls.Add(Me.SSTab1_TabPage2)
		Me.SSTab1.Controls.Add(Me.SSTab1_TabPage3)
		Me.SSTab1.Enabled = False
		Me.SSTab1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.SSTab1.ItemSize = New System.Drawing.Size(62, 20)
		Me.SSTab1.Location = New System.Drawing.Point(183, 176)
		Me.SSTab1.Multiline = True
		Me.SSTab1.Name = "SSTab1"
		Me.SSTab1.SelectedIndex = 0
		Me.SSTab1.ShowToolTips = True
		Me.SSTab1.Size = New System.Drawing.Size(473, 336)
		Me.SSTab1.SizeMode = System.Windows.Forms.TabSizeMode.FillToRight
		Me.SSTab1.Tab = 0
		Me.SSTab1.TabCaptionAlignment = System.Drawing.StringAlignment.Center
		Me.SSTab1.TabIndex = 21
		Me.SSTab1.TabMaxWidth = 0
		'
		'SSTab1_TabPage0
		'
		Me.SSTab1_TabPage0.BackColor = System.Drawing.SystemColors.Control
		Me.SSTab1_TabPage0.Controls.Add(Me.txDescComplLesao)
		Me.SSTab1_TabPage0.Controls.Add(Me.cmdPlst_005)
		Me.SSTab1_TabPage0.Controls.Add(Me.Frame3)
		Me.SSTab1_TabPage0.Controls.Add(Me.txProcClinicos)
		Me.SSTab1_TabPage0.Controls.Add(Me.txDiagnostico)
		Me.SSTab1_TabPage0.Controls.Add(Me.txMotivo)
		Me.SSTab1_TabPage0.Controls.Add(Me.txeDataConsulta)
		Me.SSTab1_TabPage0.Controls.Add(Me.txeHorario)
		Me.SSTab1_TabPage0.Controls.Add(Me.Label18)
		Me.SSTab1_TabPage0.Controls.Add(Me.Label4)
		Me.SSTab1_TabPage0.Controls.Add(Me.Label3)
		Me.SSTab1_TabPage0.Controls.Add(Me.Label1)
		Me.SSTab1_TabPage0.Controls.Add(Me.Label13)
		Me.SSTab1_TabPage0.Controls.Add(Me.Label14)
		Me.SSTab1_TabPage0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.SSTab1_TabPage0.Location = New System.Drawing.Point(4, 24)
		Me.SSTab1_TabPage0.Name = "SSTab1_TabPage0"
		Me.SSTab1_TabPage0.Size = New System.Drawing.Size(465, 308)
		Me.SSTab1_TabPage0.TabIndex = 0
		Me.SSTab1_TabPage0.Text = "Informações Gerais"
		'
		'txDescComplLesao
		'
		Me.txDescComplLesao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txDescComplLesao.Location = New System.Drawing.Point(8, 138)
		Me.txDescComplLesao.MaxLength = 200
		Me.txDescComplLesao.Multiline = true
		Me.txDescComplLesao.Name = "txDescComplLesao"
		Me.txDescComplLesao.ScrollBars = VBLibrary.VBRUN.ScrollBarConstants.vbVertical
		Me.txDescComplLesao.Size = New System.Drawing.Size(445, 47)
		Me.txDescComplLesao.TabIndex = 3
		'
		'cmdPlst_005
		'
		Me.cmdPlst_005.BackColor = System.Drawing.SystemColors.Control
		Me.cmdPlst_005.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdPlst_005.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdPlst_005.Location = New System.Drawing.Point(241, 44)
		Me.cmdPlst_005.Name = "cmdPlst_005"
		Me.cmdPlst_005.Picture = CType(resources.GetObject("cmdPlst_005.Picture"), System.Drawing.Image)
		Me.cmdPlst_005.Size = New System.Drawing.Size(213, 24)
		Me.cmdPlst_005.TabIndex = 85
		Me.cmdPlst_005.Text = "Busca Descrição da Natureza da Lesão"
		Me.cmdPlst_005.UseVisualStyleBackColor = false
		'
		'Frame3
		'
		Me.Frame3.BackColor = System.Drawing.SystemColors.Control
		Me.Frame3.Controls.Add(Me.opTpAtend_001)
		Me.Frame3.Controls.Add(Me.opTpAtend_000)
		Me.Frame3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame3.Location = New System.Drawing.Point(159, 9)
		Me.Frame3.Name = "Frame3"
		Me.Frame3.Size = New System.Drawing.Size(294, 32)
		Me.Frame3.TabIndex = 81
		Me.Frame3.TabStop = false
		'
		'opTpAtend_001
		'
		Me.opTpAtend_001.BackColor = System.Drawing.SystemColors.Control
		Me.opTpAtend_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.opTpAtend_001.ForeColor = System.Drawing.SystemColors.ControlText
		Me.opTpAtend_001.Location = New System.Drawing.Point(164, 10)
		Me.opTpAtend_001.Name = "opTpAtend_001"
		Me.opTpAtend_001.Size = New System.Drawing.Size(125, 16)
		Me.opTpAtend_001.TabIndex = 83
		Me.opTpAtend_001.TabStop = true
		Me.opTpAtend_001.Text = "Saúde Ocupacional"
		Me.opTpAtend_001.UseVisualStyleBackColor = false
		'
		'opTpAtend_000
		'
		Me.opTpAtend_000.BackColor = System.Drawing.SystemColors.Control
		Me.opTpAtend_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.opTpAtend_000.ForeColor = System.Drawing.SystemColors.ControlText
		Me.opTpAtend_000.Location = New System.Drawing.Point(12, 10)
		Me.opTpAtend_000.Name = "opTpAtend_000"
		Me.opTpAtend_000.Size = New System.Drawing.Size(149, 16)
		Me.opTpAtend_000.TabIndex = 82
		Me.opTpAtend_000.TabStop = true
		Me.opTpAtend_000.Text = "Atendimento Ambulatorial"
		Me.opTpAtend_000.UseVisualStyleBackColor = false
		'
		'txProcClinicos
		'
		Me.txProcClinicos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txProcClinicos.Location = New System.Drawing.Point(8, 260)
		Me.txProcClinicos.MaxLength = 250
		Me.txProcClinicos.Multiline = true
		Me.txProcClinicos.Name = "txProcClinicos"
		Me.txProcClinicos.ScrollBars = VBLibrary.VBRUN.ScrollBarConstants.vbVertical
		Me.txProcClinicos.Size = New System.Drawing.Size(445, 37)
		Me.txProcClinicos.TabIndex = 5
		'
		'txDiagnostico
		'
		Me.txDiagnostico.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txDiagnostico.Location = New System.Drawing.Point(8, 204)
		Me.txDiagnostico.MaxLength = 100
		Me.txDiagnostico.Multiline = true
		Me.txDiagnostico.Name = "txDiagnostico"
		Me.txDiagnostico.ScrollBars = VBLibrary.VBRUN.ScrollBarConstants.vbVertical
		Me.txDiagnostico.Size = New System.Drawing.Size(445, 37)
		Me.txDiagnostico.TabIndex = 4
		'
		'txMotivo
		'
		Me.txMotivo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txMotivo.Location = New System.Drawing.Point(8, 74)
		Me.txMotivo.MaxLength = 400
		Me.txMotivo.Multiline = true
		Me.txMotivo.Name = "txMotivo"
		Me.txMotivo.ScrollBars = VBLibrary.VBRUN.ScrollBarConstants.vbVertical
		Me.txMotivo.Size = New System.Drawing.Size(445, 47)
		Me.txMotivo.TabIndex = 2
		'
		'txeDataConsulta
		'
		Me.txeDataConsulta.AllowPromptAsInput = false
		Me.txeDataConsulta.ClipMode = VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
		Me.txeDataConsulta.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
		Me.txeDataConsulta.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txeDataConsulta.HidePromptOnLeave = true
		Me.txeDataConsulta.Location = New System.Drawing.Point(36, 12)
		Me.txeDataConsulta.Mask = "##/##/####"
		Me.txeDataConsulta.Name = "txeDataConsulta"
		Me.txeDataConsulta.ResetOnPrompt = false
		Me.txeDataConsulta.ResetOnSpace = false
		Me.txeDataConsulta.Size = New System.Drawing.Size(81, 20)
		Me.txeDataConsulta.TabIndex = 0
		Me.txeDataConsulta.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
		'
		'txeHorario
		'
		Me.txeHorario.AllowPromptAsInput = false
		Me.txeHorario.ClipMode = VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
		Me.txeHorario.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
		Me.txeHorario.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txeHorario.HidePromptOnLeave = true
		Me.txeHorario.Location = New System.Drawing.Point(36, 33)
		Me.txeHorario.Mask = "##:##"
		Me.txeHorario.Name = "txeHorario"
		Me.txeHorario.ResetOnPrompt = false
		Me.txeHorario.ResetOnSpace = false
		Me.txeHorario.Size = New System.Drawing.Size(45, 20)
		Me.txeHorario.TabIndex = 1
		Me.txeHorario.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
		'
		'Label18
		'
		Me.Label18.AutoSize = True
		Me.Label18.BackColor = System.Drawing.SystemColors.Control
		Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label18.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label18.Location = New System.Drawing.Point(5, 122)
		Me.Label18.Name = "Label18"
		Me.Label18.Size = New System.Drawing.Size(172, 13)
		Me.Label18.TabIndex = 86
		Me.Label18.Text = "Descrição Complementar da Lesão"
		'
		'Label4
		'
		Me.Label4.AutoSize = True
		Me.Label4.BackColor = System.Drawing.SystemColors.Control
		Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label4.Location = New System.Drawing.Point(5, 244)
		Me.Label4.Name = "Label4"
		Me.Label4.Size = New System.Drawing.Size(118, 13)
		Me.Label4.TabIndex = 47
		Me.Label4.Text = "Procedimentos Clínicos"
		'
		'Label3
		'
		Me.Label3.AutoSize = True
		Me.Label3.BackColor = System.Drawing.SystemColors.Control
		Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label3.Location = New System.Drawing.Point(5, 188)
		Me.Label3.Name = "Label3"
		Me.Label3.Size = New System.Drawing.Size(63, 13)
		Me.Label3.TabIndex = 46
		Me.Label3.Text = "Diagnóstico"
		'
		'Label1
		'
		Me.Label1.AutoSize = True
		Me.Label1.BackColor = System.Drawing.SystemColors.Control
		Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.Location = New System.Drawing.Point(5, 58)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(193, 13)
		Me.Label1.TabIndex = 45
		Me.Label1.Text = "Motivo Consulta/Ocorrência/Descrição"
		'
		'Label13
		'
		Me.Label13.AutoSize = True
		Me.Label13.BackColor = System.Drawing.SystemColors.Control
		Me.Label13.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label13.Location = New System.Drawing.Point(2, 15)
		Me.Label13.Name = "Label13"
		Me.Label13.Size = New System.Drawing.Size(30, 13)
		Me.Label13.TabIndex = 44
		Me.Label13.Text = "Data"
		'
		'Label14
		'
		Me.Label14.BackColor = System.Drawing.SystemColors.Control
		Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label14.Location = New System.Drawing.Point(2, 34)
		Me.Label14.Name = "Label14"
		Me.Label14.Size = New System.Drawing.Size(32, 14)
		Me.Label14.TabIndex = 43
		Me.Label14.Text = "Hora"
		'
		'SSTab1_TabPage1
		'
		Me.SSTab1_TabPage1.BackColor = System.Drawing.SystemColors.Control
		Me.SSTab1_TabPage1.Controls.Add(Me.cmdPlst_006)
		Me.SSTab1_TabPage1.Controls.Add(Me.txTel)
		Me.SSTab1_TabPage1.Controls.Add(Me.txEMail)
		Me.SSTab1_TabPage1.Controls.Add(Me.txESCodCNES)
		Me.SSTab1_TabPage1.Controls.Add(Me.txTipoAfastamento)
		Me.SSTab1_TabPage1.Controls.Add(Me.cmdPlst_002)
		Me.SSTab1_TabPage1.Controls.Add(Me.txObservacao)
		Me.SSTab1_TabPage1.Controls.Add(Me.txUnidAtendMedico)
		Me.SSTab1_TabPage1.Controls.Add(Me.chkInternacao)
		Me.SSTab1_TabPage1.Controls.Add(Me.cmdPlst_001)
		Me.SSTab1_TabPage1.Controls.Add(Me.cmdPlst_000)
		Me.SSTab1_TabPage1.Controls.Add(Me.txNroDiasAfast)
		Me.SSTab1_TabPage1.Controls.Add(Me.chkEmiteCAT)
		Me.SSTab1_TabPage1.Controls.Add(Me.chkEmiteAtestado)
		Me.SSTab1_TabPage1.Controls.Add(Me.txCodMedico)
		Me.SSTab1_TabPage1.Controls.Add(Me.chkAfastamento)
		Me.SSTab1_TabPage1.Controls.Add(Me.txCodEncam)
		Me.SSTab1_TabPage1.Controls.Add(Me.cmdSalvaAvl)
		Me.SSTab1_TabPage1.Controls.Add(Me.txeDataAfast)
		Me.SSTab1_TabPage1.Controls.Add(Me.Label22)
		Me.SSTab1_TabPage1.Controls.Add(Me.Label21)
		Me.SSTab1_TabPage1.Controls.Add(Me.Label17)
		Me.SSTab1_TabPage1.Controls.Add(Me.lblTpAfast)
		Me.SSTab1_TabPage1.Controls.Add(Me.Label16)
		Me.SSTab1_TabPage1.Controls.Add(Me.Label15)
		Me.SSTab1_TabPage1.Controls.Add(Me.Label11)
		Me.SSTab1_TabPage1.Controls.Add(Me.Label10)
		Me.SSTab1_TabPage1.Controls.Add(Me.Label27)
		Me.SSTab1_TabPage1.Controls.Add(Me.lblNomeMedico)
		Me.SSTab1_TabPage1.Controls.Add(Me.Label34)
		Me.SSTab1_TabPage1.Controls.Add(Me.lblEncaminhamento)
		Me.SSTab1_TabPage1.Controls.Add(Me.Label9)
		Me.SSTab1_TabPage1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.SSTab1_TabPage1.Location = New System.Drawing.Point(4, 24)
		Me.SSTab1_TabPage1.Name = "SSTab1_TabPage1"
		Me.SSTab1_TabPage1.Size = New System.Drawing.Size(465, 308)
		Me.SSTab1_TabPage1.TabIndex = 1
		Me.SSTab1_TabPage1.Text = "Encaminhamento"
		'
		'cmdPlst_006
		'
		Me.cmdPlst_006.BackColor = System.Drawing.SystemColors.Control
		Me.cmdPlst_006.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdPlst_006.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdPlst_006.Location = New System.Drawing.Point(15, 144)
		Me.cmdPlst_006.Name = "cmdPlst_006"
		Me.cmdPlst_006.Picture = CType(resources.GetObject("cmdPlst_006.Picture"), System.Drawing.Image)
		Me.cmdPlst_006.Size = New System.Drawing.Size(103, 20)
		Me.cmdPlst_006.TabIndex = 89
		Me.cmdPlst_006.Text = "Busca Unidade"
		Me.cmdPlst_006.UseVisualStyleBackColor = false
		'
		'txTel
		'
		Me.txTel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txTel.Location = New System.Drawing.Point(95, 169)
		Me.txTel.MaxLength = 15
		Me.txTel.Name = "txTel"
		Me.txTel.Size = New System.Drawing.Size(113, 20)
		Me.txTel.TabIndex = 15
		'
		'txEMail
		'
		Me.txEMail.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txEMail.Location = New System.Drawing.Point(95, 193)
		Me.txEMail.MaxLength = 60
		Me.txEMail.Name = "txEMail"
		Me.txEMail.Size = New System.Drawing.Size(365, 20)
		Me.txEMail.TabIndex = 16
		'
		'txESCodCNES
		'
		Me.txESCodCNES.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txESCodCNES.Location = New System.Drawing.Point(347, 169)
		Me.txESCodCNES.MaxLength = 10
		Me.txESCodCNES.Name = "txESCodCNES"
		Me.txESCodCNES.Size = New System.Drawing.Size(113, 20)
		Me.txESCodCNES.TabIndex = 14
		'
		'txTipoAfastamento
		'
		Me.txTipoAfastamento.Enabled = False
		Me.txTipoAfastamento.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txTipoAfastamento.Location = New System.Drawing.Point(351, 65)
		Me.txTipoAfastamento.MaxLength = 40
		Me.txTipoAfastamento.Name = "txTipoAfastamento"
		Me.txTipoAfastamento.Size = New System.Drawing.Size(61, 20)
		Me.txTipoAfastamento.TabIndex = 62
		Me.txTipoAfastamento.TabStop = false
		'
		'cmdPlst_002
		'
		Me.cmdPlst_002.BackColor = System.Drawing.SystemColors.Control
		Me.cmdPlst_002.DisabledPicture = CType(resources.GetObject("cmdPlst_002.DisabledPicture"), System.Drawing.Image)
		Me.cmdPlst_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdPlst_002.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdPlst_002.Location = New System.Drawing.Point(415, 64)
		Me.cmdPlst_002.Name = "cmdPlst_002"
		Me.cmdPlst_002.Picture = CType(resources.GetObject("cmdPlst_002.Picture"), System.Drawing.Image)
		Me.cmdPlst_002.Size = New System.Drawing.Size(24, 22)
		Me.cmdPlst_002.TabIndex = 61
		Me.cmdPlst_002.Text = "..."
		Me.cmdPlst_002.UseVisualStyleBackColor = false
		'
		'txObservacao
		'
		Me.txObservacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txObservacao.Location = New System.Drawing.Point(15, 229)
		Me.txObservacao.MaxLength = 250
		Me.txObservacao.Multiline = true
		Me.txObservacao.Name = "txObservacao"
		Me.txObservacao.ScrollBars = VBLibrary.VBRUN.ScrollBarConstants.vbVertical
		Me.txObservacao.Size = New System.Drawing.Size(445, 34)
		Me.txObservacao.TabIndex = 17
		'
		'txUnidAtendMedico
		'
		Me.txUnidAtendMedico.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txUnidAtendMedico.Location = New System.Drawing.Point(127, 145)
		Me.txUnidAtendMedico.MaxLength = 40
		Me.txUnidAtendMedico.Name = "txUnidAtendMedico"
		Me.txUnidAtendMedico.Size = New System.Drawing.Size(333, 20)
		Me.txUnidAtendMedico.TabIndex = 13
		'
		'chkInternacao
		'
		Me.chkInternacao.BackColor = System.Drawing.SystemColors.Control
		Me.chkInternacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkInternacao.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkInternacao.Location = New System.Drawing.Point(15, 13)
		Me.chkInternacao.Name = "chkInternacao"
		Me.chkInternacao.Size = New System.Drawing.Size(77, 17)
		Me.chkInternacao.TabIndex = 6
		Me.chkInternacao.Text = "Internação"
		Me.chkInternacao.UseVisualStyleBackColor = false
		'
		'cmdPlst_001
		'
		Me.cmdPlst_001.BackColor = System.Drawing.SystemColors.Control
		Me.cmdPlst_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdPlst_001.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdPlst_001.Location = New System.Drawing.Point(83, 282)
		Me.cmdPlst_001.Name = "cmdPlst_001"
		Me.cmdPlst_001.Picture = CType(resources.GetObject("cmdPlst_001.Picture"), System.Drawing.Image)
		Me.cmdPlst_001.Size = New System.Drawing.Size(24, 21)
		Me.cmdPlst_001.TabIndex = 18
		Me.cmdPlst_001.Text = "..."
		Me.cmdPlst_001.UseVisualStyleBackColor = false
		'
		'cmdPlst_000
		'
		Me.cmdPlst_000.BackColor = System.Drawing.SystemColors.Control
		Me.cmdPlst_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdPlst_000.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdPlst_000.Location = New System.Drawing.Point(191, 108)
		Me.cmdPlst_000.Name = "cmdPlst_000"
		Me.cmdPlst_000.Picture = CType(resources.GetObject("cmdPlst_000.Picture"), System.Drawing.Image)
		Me.cmdPlst_000.Size = New System.Drawing.Size(24, 22)
		Me.cmdPlst_000.TabIndex = 12
		Me.cmdPlst_000.Text = "..."
		Me.cmdPlst_000.UseVisualStyleBackColor = false
		'
		'txNroDiasAfast
		'
		Me.txNroDiasAfast.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txNroDiasAfast.Location = New System.Drawing.Point(351, 9)
		Me.txNroDiasAfast.MaxLength = 6
		Me.txNroDiasAfast.Name = "txNroDiasAfast"
		Me.txNroDiasAfast.Size = New System.Drawing.Size(53, 20)
		Me.txNroDiasAfast.TabIndex = 57
		'
		'chkEmiteCAT
		'
		Me.chkEmiteCAT.BackColor = System.Drawing.SystemColors.Control
		Me.chkEmiteCAT.Checked = true
		Me.chkEmiteCAT.CheckState = System.Windows.Forms.CheckState.Checked
		Me.chkEmiteCAT.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkEmiteCAT.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkEmiteCAT.Location = New System.Drawing.Point(15, 61)
		Me.chkEmiteCAT.Name = "chkEmiteCAT"
		Me.chkEmiteCAT.Size = New System.Drawing.Size(93, 17)
		Me.chkEmiteCAT.TabIndex = 9
		Me.chkEmiteCAT.Text = "Emissão C.A.T."
		Me.chkEmiteCAT.UseVisualStyleBackColor = false
		'
		'chkEmiteAtestado
		'
		Me.chkEmiteAtestado.BackColor = System.Drawing.SystemColors.Control
		Me.chkEmiteAtestado.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkEmiteAtestado.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkEmiteAtestado.Location = New System.Drawing.Point(15, 85)
		Me.chkEmiteAtestado.Name = "chkEmiteAtestado"
		Me.chkEmiteAtestado.Size = New System.Drawing.Size(113, 17)
		Me.chkEmiteAtestado.TabIndex = 11
		Me.chkEmiteAtestado.Text = "Emissão Atestado"
		Me.chkEmiteAtestado.UseVisualStyleBackColor = false
		'
		'txCodMedico
		'
		Me.txCodMedico.Enabled = False
		Me.txCodMedico.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txCodMedico.Location = New System.Drawing.Point(15, 282)
		Me.txCodMedico.Name = "txCodMedico"
		Me.txCodMedico.Size = New System.Drawing.Size(65, 20)
		Me.txCodMedico.TabIndex = 51
		'
		'chkAfastamento
		'
		Me.chkAfastamento.BackColor = System.Drawing.SystemColors.Control
		Me.chkAfastamento.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkAfastamento.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkAfastamento.Location = New System.Drawing.Point(15, 37)
		Me.chkAfastamento.Name = "chkAfastamento"
		Me.chkAfastamento.Size = New System.Drawing.Size(189, 17)
		Me.chkAfastamento.TabIndex = 8
		Me.chkAfastamento.Text = "Afastamento durante o tratamento"
		Me.chkAfastamento.UseVisualStyleBackColor = false
		'
		'txCodEncam
		'
		Me.txCodEncam.Enabled = False
		Me.txCodEncam.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txCodEncam.Location = New System.Drawing.Point(103, 109)
		Me.txCodEncam.Name = "txCodEncam"
		Me.txCodEncam.Size = New System.Drawing.Size(85, 20)
		Me.txCodEncam.TabIndex = 48
		'
		'cmdSalvaAvl
		'
		Me.cmdSalvaAvl.BackColor = System.Drawing.SystemColors.Control
		Me.cmdSalvaAvl.Enabled = False
		Me.cmdSalvaAvl.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.cmdSalvaAvl.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdSalvaAvl.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdSalvaAvl.Location = New System.Drawing.Point(496, 316)
		Me.cmdSalvaAvl.Name = "cmdSalvaAvl"
		Me.cmdSalvaAvl.Size = New System.Drawing.Size(89, 26)
		Me.cmdSalvaAvl.TabIndex = 22
		Me.cmdSalvaAvl.Text = "Salva"
		Me.cmdSalvaAvl.UseVisualStyleBackColor = false
		'
		'txeDataAfast
		'
		Me.txeDataAfast.AllowPromptAsInput = false
		Me.txeDataAfast.ClipMode = VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
		Me.txeDataAfast.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
		Me.txeDataAfast.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txeDataAfast.HidePromptOnLeave = true
		Me.txeDataAfast.Location = New System.Drawing.Point(351, 41)
		Me.txeDataAfast.Mask = "##/##/####"
		Me.txeDataAfast.Name = "txeDataAfast"
		Me.txeDataAfast.ResetOnPrompt = false
		Me.txeDataAfast.ResetOnSpace = false
		Me.txeDataAfast.Size = New System.Drawing.Size(81, 20)
		Me.txeDataAfast.TabIndex = 10
		Me.txeDataAfast.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
		'
		'Label22
		'
		Me.Label22.AutoSize = True
		Me.Label22.BackColor = System.Drawing.SystemColors.Control
		Me.Label22.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label22.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label22.Location = New System.Drawing.Point(10, 172)
		Me.Label22.Name = "Label22"
		Me.Label22.Size = New System.Drawing.Size(81, 13)
		Me.Label22.TabIndex = 88
		Me.Label22.Text = "Telefone CNES"
		'
		'Label21
		'
		Me.Label21.AutoSize = True
		Me.Label21.BackColor = System.Drawing.SystemColors.Control
		Me.Label21.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label21.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label21.Location = New System.Drawing.Point(23, 196)
		Me.Label21.Name = "Label21"
		Me.Label21.Size = New System.Drawing.Size(68, 13)
		Me.Label21.TabIndex = 87
		Me.Label21.Text = "E-Mail CNES"
		'
		'Label17
		'
		Me.Label17.AutoSize = True
		Me.Label17.BackColor = System.Drawing.SystemColors.Control
		Me.Label17.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label17.Location = New System.Drawing.Point(239, 172)
		Me.Label17.Name = "Label17"
		Me.Label17.Size = New System.Drawing.Size(104, 13)
		Me.Label17.TabIndex = 84
		Me.Label17.Text = "Cód. Unidade CNES"
		'
		'lblTpAfast
		'
		Me.lblTpAfast.AutoSize = True
		Me.lblTpAfast.BackColor = System.Drawing.SystemColors.Control
		Me.lblTpAfast.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblTpAfast.ForeColor = System.Drawing.Color.Blue
		Me.lblTpAfast.Location = New System.Drawing.Point(259, 89)
		Me.lblTpAfast.Name = "lblTpAfast"
		Me.lblTpAfast.Size = New System.Drawing.Size(54, 13)
		Me.lblTpAfast.TabIndex = 64
		Me.lblTpAfast.Text = "lblTpAfast"
		'
		'Label16
		'
		Me.Label16.Appearance = VBLibrary.VB6AppearanceConstants.vbFlat
		Me.Label16.AutoSize = True
		Me.Label16.BackColor = System.Drawing.SystemColors.Window
		Me.Label16.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label16.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Label16.Location = New System.Drawing.Point(258, 68)
		Me.Label16.Name = "Label16"
		Me.Label16.Size = New System.Drawing.Size(90, 13)
		Me.Label16.TabIndex = 63
		Me.Label16.Text = "Tipo Afastamento"
		'
		'Label15
		'
		Me.Label15.AutoSize = True
		Me.Label15.BackColor = System.Drawing.SystemColors.Control
		Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label15.Location = New System.Drawing.Point(12, 213)
		Me.Label15.Name = "Label15"
		Me.Label15.Size = New System.Drawing.Size(65, 13)
		Me.Label15.TabIndex = 60
		Me.Label15.Text = "Observação"
		'
		'Label11
		'
		Me.Label11.AutoSize = True
		Me.Label11.BackColor = System.Drawing.SystemColors.Control
		Me.Label11.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label11.Location = New System.Drawing.Point(124, 129)
		Me.Label11.Name = "Label11"
		Me.Label11.Size = New System.Drawing.Size(311, 13)
		Me.Label11.TabIndex = 59
		Me.Label11.Text = "Unidade de Atendimento Médico         (Preenchimento Opcional)"
		'
		'Label10
		'
		Me.Label10.AutoSize = True
		Me.Label10.BackColor = System.Drawing.SystemColors.Control
		Me.Label10.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label10.Location = New System.Drawing.Point(261, 44)
		Me.Label10.Name = "Label10"
		Me.Label10.Size = New System.Drawing.Size(87, 13)
		Me.Label10.TabIndex = 58
		Me.Label10.Text = "Data de Registro"
		'
		'Label27
		'
		Me.Label27.AutoSize = True
		Me.Label27.BackColor = System.Drawing.SystemColors.Control
		Me.Label27.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label27.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label27.Location = New System.Drawing.Point(240, 12)
		Me.Label27.Name = "Label27"
		Me.Label27.Size = New System.Drawing.Size(108, 13)
		Me.Label27.TabIndex = 7
		Me.Label27.Text = "Nro. Dias Tratamento"
		'
		'lblNomeMedico
		'
		Me.lblNomeMedico.BackColor = System.Drawing.SystemColors.Control
		Me.lblNomeMedico.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblNomeMedico.ForeColor = System.Drawing.Color.Blue
		Me.lblNomeMedico.Location = New System.Drawing.Point(112, 286)
		Me.lblNomeMedico.Name = "lblNomeMedico"
		Me.lblNomeMedico.Size = New System.Drawing.Size(327, 13)
		Me.lblNomeMedico.TabIndex = 53
		Me.lblNomeMedico.Text = "lblNomeMedico"
		'
		'Label34
		'
		Me.Label34.AutoSize = True
		Me.Label34.BackColor = System.Drawing.SystemColors.Control
		Me.Label34.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label34.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label34.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label34.Location = New System.Drawing.Point(12, 266)
		Me.Label34.Name = "Label34"
		Me.Label34.Size = New System.Drawing.Size(86, 13)
		Me.Label34.TabIndex = 52
		Me.Label34.Text = "Médico/Dentista"
		'
		'lblEncaminhamento
		'
		Me.lblEncaminhamento.AutoSize = True
		Me.lblEncaminhamento.BackColor = System.Drawing.SystemColors.Control
		Me.lblEncaminhamento.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblEncaminhamento.ForeColor = System.Drawing.Color.Blue
		Me.lblEncaminhamento.Location = New System.Drawing.Point(219, 112)
		Me.lblEncaminhamento.Name = "lblEncaminhamento"
		Me.lblEncaminhamento.Size = New System.Drawing.Size(99, 13)
		Me.lblEncaminhamento.TabIndex = 50
		Me.lblEncaminhamento.Text = "lblEncaminhamento"
		'
		'Label9
		'
		Me.Label9.AutoSize = True
		Me.Label9.BackColor = System.Drawing.SystemColors.Control
		Me.Label9.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label9.Location = New System.Drawing.Point(11, 112)
		Me.Label9.Name = "Label9"
		Me.Label9.Size = New System.Drawing.Size(89, 13)
		Me.Label9.TabIndex = 49
		Me.Label9.Text = "Encaminhamento"
		'
		'SSTab1_TabPage2
		'
		Me.SSTab1_TabPage2.BackColor = System.Drawing.SystemColors.Control
		Me.SSTab1_TabPage2.Controls.Add(Me.txRestrRet)
		Me.SSTab1_TabPage2.Controls.Add(Me.lstProvid)
		Me.SSTab1_TabPage2.Controls.Add(Me.cmdIncProvid)
		Me.SSTab1_TabPage2.Controls.Add(Me.cmdExcProvid)
		Me.SSTab1_TabPage2.Controls.Add(Me.Label2)
		Me.SSTab1_TabPage2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.SSTab1_TabPage2.Location = New System.Drawing.Point(4, 24)
		Me.SSTab1_TabPage2.Name = "SSTab1_TabPage2"
		Me.SSTab1_TabPage2.Size = New System.Drawing.Size(465, 308)
		Me.SSTab1_TabPage2.TabIndex = 2
		Me.SSTab1_TabPage2.Text = "Providências   "
		'
		'txRestrRet
		'
		Me.txRestrRet.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txRestrRet.Location = New System.Drawing.Point(17, 145)
		Me.txRestrRet.MaxLength = 500
		Me.txRestrRet.Multiline = true
		Me.txRestrRet.Name = "txRestrRet"
		Me.txRestrRet.ScrollBars = VBLibrary.VBRUN.ScrollBarConstants.vbVertical
		Me.txRestrRet.Size = New System.Drawing.Size(445, 154)
		Me.txRestrRet.TabIndex = 67
		'
		'lstProvid
		'
		Me.lstProvid.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lstProvid.Location = New System.Drawing.Point(29, 9)
		Me.lstProvid.Name = "lstProvid"
		Me.lstProvid.Size = New System.Drawing.Size(277, 95)
		Me.lstProvid.TabIndex = 56
		'
		'cmdIncProvid
		'
		Me.cmdIncProvid.BackColor = System.Drawing.SystemColors.Control
		Me.cmdIncProvid.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdIncProvid.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdIncProvid.Location = New System.Drawing.Point(344, 21)
		Me.cmdIncProvid.Name = "cmdIncProvid"
		Me.cmdIncProvid.Size = New System.Drawing.Size(80, 22)
		Me.cmdIncProvid.TabIndex = 55
		Me.cmdIncProvid.Text = "&Inclui"
		Me.cmdIncProvid.UseVisualStyleBackColor = false
		'
		'cmdExcProvid
		'
		Me.cmdExcProvid.BackColor = System.Drawing.SystemColors.Control
		Me.cmdExcProvid.Enabled = False
		Me.cmdExcProvid.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdExcProvid.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdExcProvid.Location = New System.Drawing.Point(344, 65)
		Me.cmdExcProvid.Name = "cmdExcProvid"
		Me.cmdExcProvid.Size = New System.Drawing.Size(80, 22)
		Me.cmdExcProvid.TabIndex = 54
		Me.cmdExcProvid.Text = "&Exclui"
		Me.cmdExcProvid.UseVisualStyleBackColor = false
		'
		'Label2
		'
		Me.Label2.AutoSize = True
		Me.Label2.BackColor = System.Drawing.SystemColors.Control
		Me.Label2.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label2.Location = New System.Drawing.Point(17, 129)
		Me.Label2.Name = "Label2"
		Me.Label2.Size = New System.Drawing.Size(108, 13)
		Me.Label2.TabIndex = 68
		Me.Label2.Text = "Restrição de Retorno"
		'
		'SSTab1_TabPage3
		'
		Me.SSTab1_TabPage3.BackColor = System.Drawing.SystemColors.Control
		Me.SSTab1_TabPage3.Controls.Add(Me.frFarmacia)
		Me.SSTab1_TabPage3.Controls.Add(Me.cmdExcMedic)
		Me.SSTab1_TabPage3.Controls.Add(Me.cmdInclMedic)
		Me.SSTab1_TabPage3.Controls.Add(Me.grComposFarm)
		Me.SSTab1_TabPage3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.SSTab1_TabPage3.Location = New System.Drawing.Point(4, 24)
		Me.SSTab1_TabPage3.Name = "SSTab1_TabPage3"
		Me.SSTab1_TabPage3.Size = New System.Drawing.Size(465, 308)
		Me.SSTab1_TabPage3.TabIndex = 3
		Me.SSTab1_TabPage3.Text = "Medicamentos"
		'
		'frFarmacia
		'
		Me.frFarmacia.BackColor = System.Drawing.SystemColors.Control
		Me.frFarmacia.Controls.Add(Me.cmdPlst_004)
		Me.frFarmacia.Controls.Add(Me.txFarmacia)
		Me.frFarmacia.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.frFarmacia.ForeColor = System.Drawing.SystemColors.ControlText
		Me.frFarmacia.Location = New System.Drawing.Point(12, 212)
		Me.frFarmacia.Name = "frFarmacia"
		Me.frFarmacia.Size = New System.Drawing.Size(445, 53)
		Me.frFarmacia.TabIndex = 78
		Me.frFarmacia.TabStop = false
		Me.frFarmacia.Text = "Escolha a Farmácia"
		Me.frFarmacia.Visible = false
		'
		'cmdPlst_004
		'
		Me.cmdPlst_004.BackColor = System.Drawing.SystemColors.Control
		Me.cmdPlst_004.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdPlst_004.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdPlst_004.Location = New System.Drawing.Point(416, 24)
		Me.cmdPlst_004.Name = "cmdPlst_004"
		Me.cmdPlst_004.Picture = CType(resources.GetObject("cmdPlst_004.Picture"), System.Drawing.Image)
		Me.cmdPlst_004.Size = New System.Drawing.Size(24, 22)
		Me.cmdPlst_004.TabIndex = 80
		Me.cmdPlst_004.Text = "..."
		Me.cmdPlst_004.UseVisualStyleBackColor = false
		'
		'txFarmacia
		'
		Me.txFarmacia.Enabled = False
		Me.txFarmacia.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txFarmacia.Location = New System.Drawing.Point(8, 24)
		Me.txFarmacia.Name = "txFarmacia"
		Me.txFarmacia.Size = New System.Drawing.Size(405, 20)
		Me.txFarmacia.TabIndex = 79
		Me.txFarmacia.TabStop = false
		'
		'cmdExcMedic
		'
		Me.cmdExcMedic.BackColor = System.Drawing.SystemColors.Control
		Me.cmdExcMedic.Enabled = False
		Me.cmdExcMedic.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdExcMedic.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdExcMedic.Location = New System.Drawing.Point(385, 184)
		Me.cmdExcMedic.Name = "cmdExcMedic"
		Me.cmdExcMedic.Size = New System.Drawing.Size(73, 22)
		Me.cmdExcMedic.TabIndex = 77
		Me.cmdExcMedic.Text = "&Exclui"
		Me.cmdExcMedic.UseVisualStyleBackColor = false
		'
		'cmdInclMedic
		'
		Me.cmdInclMedic.BackColor = System.Drawing.SystemColors.Control
		Me.cmdInclMedic.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdInclMedic.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdInclMedic.Location = New System.Drawing.Point(309, 184)
		Me.cmdInclMedic.Name = "cmdInclMedic"
		Me.cmdInclMedic.Size = New System.Drawing.Size(73, 22)
		Me.cmdInclMedic.TabIndex = 76
		Me.cmdInclMedic.Text = "&Inclui"
		Me.cmdInclMedic.UseVisualStyleBackColor = false
		'
		'grComposFarm
		'
		Me.grComposFarm.AllowBigSelection = false
		Me.grComposFarm.AllowUserResizing = VBLibrary.MSFlexGridLib.AllowUserResizeSettings.flexResizeColumns
		Me.grComposFarm.Appearance = VBLibrary.MSFlexGridLib.AppearanceSettings.flexFlat
		Me.grComposFarm.BackColorBkg = System.Drawing.Color.Empty
		Me.grComposFarm.BackColorFixed = System.Drawing.Color.Empty
		Me.grComposFarm.BackColorSel = System.Drawing.Color.Empty
		Me.grComposFarm.BorderStyle = VBLibrary.MSFlexGridLib.BorderStyleSettings.flexBorderNone
		Me.grComposFarm.Cols = 7
		Me.grComposFarm.FixedCols = 0
		Me.grComposFarm.FocusRect = VBLibrary.MSFlexGridLib.FocusRectSettings.flexFocusHeavy
		Me.grComposFarm.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.grComposFarm.ForeColorFixed = System.Drawing.Color.Empty
		Me.grComposFarm.ForeColorSel = System.Drawing.Color.Empty
		Me.grComposFarm.FormatString = Nothing
		Me.grComposFarm.GridColor = System.Drawing.Color.Empty
		Me.grComposFarm.GridColorFixed = System.Drawing.Color.Empty
		Me.grComposFarm.GridLines = VBLibrary.MSFlexGridLib.GridLineSettings.flexGridNone
		Me.grComposFarm.GridLinesFixed = VBLibrary.MSFlexGridLib.GridLineSettings.flexGridNone
		Me.grComposFarm.GridLineWidth = CType(0, Short)
		Me.grComposFarm.HighLight = VBLibrary.MSFlexGridLib.HighLightSettings.flexHighlightWithFocus
		Me.grComposFarm.Location = New System.Drawing.Point(13, 14)
		Me.grComposFarm.Name = "grComposFarm"
		Me.grComposFarm.Redraw = false
		Me.grComposFarm.Rows = 3
		Me.grComposFarm.SelectionMode = VBLibrary.MSFlexGridLib.SelectionModeSettings.flexSelectionByRow
		Me.grComposFarm.Size = New System.Drawing.Size(445, 164)
		Me.grComposFarm.TabIndex = 75
		Me.grComposFarm.WordWrap = true
		'
		'Shape1
		'
		Me.Shape1.Container = Me.SSTab1_TabPage1
		Me.Shape1.Height = 1095
		Me.Shape1.Left = 3720
		Me.Shape1.Name = "Shape1"
		Me.Shape1.Name6 = "Shape1"
		Me.Shape1.ParentForm = Me
		Me.Shape1.Top = 544.5454!
		Me.Shape1.Width = 3135
		'
		'Shape2
		'
		Me.Shape2.Container = Me.SSTab1_TabPage2
		Me.Shape2.Height = 1875
		Me.Shape2.Left = 180
		Me.Shape2.Name = "Shape2"
		Me.Shape2.Name6 = "Shape2"
		Me.Shape2.ParentForm = Me
		Me.Shape2.Top = 424.5454!
		Me.Shape2.Width = 6675
		'
		'CRTBAR1
		'
		Me.CRTBAR1.Align = VBLibrary.VBRUN.AlignConstants.vbAlignTop
		Me.CRTBAR1.BackColor = System.Drawing.SystemColors.Control
		Me.CRTBAR1.Dock = System.Windows.Forms.DockStyle.Top
		Me.CRTBAR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CRTBAR1.Location = New System.Drawing.Point(0, 49)
		Me.CRTBAR1.Name = "CRTBAR1"
		Me.CRTBAR1.Size = New System.Drawing.Size(656, 39)
		Me.CRTBAR1.TabIndex = 74
		'
		'CRFoto1
		'
		Me.CRFoto1.BackColor = System.Drawing.Color.Red
		Me.CRFoto1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CRFoto1.Location = New System.Drawing.Point(23, 96)
		Me.CRFoto1.Name = "CRFoto1"
		Me.CRFoto1.Size = New System.Drawing.Size(85, 113)
		Me.CRFoto1.TabIndex = 164
		'
		'f76ConsultaAgenda
		'
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
		Me.AutoSize = true
		Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
		Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.vbFixedSingle
		Me.ClientSize = New System.Drawing.Size(656, 549)
		Me.Controls.Add(Me.CRFoto1)
		Me.Controls.Add(Me.CRTBAR1)
		Me.Controls.Add(Me.Picture1)
		Me.Controls.Add(Me.cmdReceita)
		Me.Controls.Add(Me.cmdAtestado)
		Me.Controls.Add(Me.cmdAfastamentos)
		Me.Controls.Add(Me.CRMATR1)
		Me.Controls.Add(Me.cmdDoencas)
		Me.Controls.Add(Me.grConslt)
		Me.Controls.Add(Me.PL1)
		Me.Controls.Add(Me.SSTab1)
		Me.HelpContextID = 70307000
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Location = New System.Drawing.Point(15, 65)
		Me.MaxButton = false
		Me.MDIChild = true
		Me.Name = "f76ConsultaAgenda"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
		Me.Tag = "7201000"
		Me.Text = "Mapas/Exames"
		CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.Picture1.ResumeLayout(false)
		Me.Picture1.PerformLayout
		CType(Me.CRMATR1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.grConslt, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.PL1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.SSTab1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.SSTab1.ResumeLayout(false)
		Me.SSTab1_TabPage0.ResumeLayout(false)
		Me.SSTab1_TabPage0.PerformLayout
		Me.Frame3.ResumeLayout(false)
		Me.SSTab1_TabPage1.ResumeLayout(false)
		Me.SSTab1_TabPage1.PerformLayout
		Me.SSTab1_TabPage2.ResumeLayout(false)
		Me.SSTab1_TabPage2.PerformLayout
		Me.SSTab1_TabPage3.ResumeLayout(false)
		Me.frFarmacia.ResumeLayout(false)
		Me.frFarmacia.PerformLayout
		CType(Me.grComposFarm, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Shape1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Shape2, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.CRFoto1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(false)
		Me.PerformLayout

End Sub
#End Region
End Class
