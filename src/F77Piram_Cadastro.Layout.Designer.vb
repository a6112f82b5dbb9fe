Partial Friend Class F77Piram_Cadastro
    Inherits VBLibrary.VB6Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F77Piram_Cadastro))
        Me.Frame4 = New VBLibrary.VB6Frame()
        Me.grdPiramideSeq = New VBLibrary.VB6MSFlexGrid()
        Me.SSTab2 = New VBLibrary.VB6SSTab()
        Me.SSTab2_TabPage0 = New System.Windows.Forms.TabPage()
        Me.cbClassificacao = New VBLibrary.VB6ComboBox()
        Me.cbNatureza = New VBLibrary.VB6ComboBox()
        Me.cbLocal = New VBLibrary.VB6ComboBox()
        Me.cbPrioridade = New VBLibrary.VB6ComboBox()
        Me.cbTurno = New VBLibrary.VB6ComboBox()
        Me.Frame3 = New VBLibrary.VB6Frame()
        Me.CRMATR2 = New CRSelMat80.CRMATR()
        Me.Frame2 = New VBLibrary.VB6Frame()
        Me.txTimeEmitente = New VBLibrary.VB6TextBox()
        Me.CRMATR1 = New CRSelMat80.CRMATR()
        Me.lblTimeEmitente = New VBLibrary.VB6Label()
        Me.Label14 = New VBLibrary.VB6Label()
        Me.txAcao = New VBLibrary.VB6TextBox()
        Me.txRecomendacao = New VBLibrary.VB6TextBox()
        Me.txDescricao = New VBLibrary.VB6TextBox()
        Me.txNroControle = New VBLibrary.VB6TextBox()
        Me.mskData = New VBLibrary.VB6MaskEdBox()
        Me.mskHora = New VBLibrary.VB6MaskEdBox()
        Me.Label19 = New VBLibrary.VB6Label()
        Me.Label8 = New VBLibrary.VB6Label()
        Me.Label4 = New VBLibrary.VB6Label()
        Me.Label37 = New VBLibrary.VB6Label()
        Me.Label36 = New VBLibrary.VB6Label()
        Me.Label40 = New VBLibrary.VB6Label()
        Me.Label35 = New VBLibrary.VB6Label()
        Me.Label33 = New VBLibrary.VB6Label()
        Me.Label12 = New VBLibrary.VB6Label()
        Me.Label10 = New VBLibrary.VB6Label()
        Me.Label1 = New VBLibrary.VB6Label()
        Me.SSTab2_TabPage1 = New System.Windows.Forms.TabPage()
        Me.Label9 = New VBLibrary.VB6Label()
        Me.Label11 = New VBLibrary.VB6Label()
        Me.Label13 = New VBLibrary.VB6Label()
        Me.Label15 = New VBLibrary.VB6Label()
        Me.Label16 = New VBLibrary.VB6Label()
        Me.Label17 = New VBLibrary.VB6Label()
        Me.Label18 = New VBLibrary.VB6Label()
        Me.mskExecucao = New VBLibrary.VB6MaskEdBox()
        Me.mskPrazo = New VBLibrary.VB6MaskEdBox()
        Me.txNroControle1 = New VBLibrary.VB6TextBox()
        Me.txDescricao1 = New VBLibrary.VB6TextBox()
        Me.cbNatureza1 = New VBLibrary.VB6ComboBox()
        Me.Frame5 = New VBLibrary.VB6Frame()
        Me.CRMATR3 = New CRSelMat80.CRMATR()
        Me.cbStatus = New VBLibrary.VB6ComboBox()
        Me.txObs = New VBLibrary.VB6TextBox()
        Me.SSTab2_TabPage2 = New System.Windows.Forms.TabPage()
        Me.frm_014 = New VBLibrary.VB6Frame()
        Me.picBoxReunioes = New System.Windows.Forms.PictureBox()
        Me.lstReuAnexos = New VBLibrary.VB6ListBox()
        Me.cmdAdicAnexoReu = New VBLibrary.VB6CommandButton()
        Me.cmdRemovAnexoReu = New VBLibrary.VB6CommandButton()
        Me.Command1 = New VBLibrary.VB6CommandButton()
        Me.SSTab2_TabPage3 = New System.Windows.Forms.TabPage()
        Me.grdCadAux = New VBLibrary.VB6MSFlexGrid()
        Me.Frame1 = New VBLibrary.VB6Frame()
        Me.opTipo_002 = New VBLibrary.VB6OptionButton()
        Me.opTipo_001 = New VBLibrary.VB6OptionButton()
        Me.opTipo_000 = New VBLibrary.VB6OptionButton()
        Me.frm_024 = New VBLibrary.VB6Frame()
        Me.cmdRemoverAux = New VBLibrary.VB6CommandButton()
        Me.cmdAdicionarAux = New VBLibrary.VB6CommandButton()
        Me.txtCodDescAux = New VBLibrary.VB6TextBox()
        Me.txtDescAux = New VBLibrary.VB6TextBox()
        Me.chkHabilitado = New VBLibrary.VB6CheckBox()
        Me.Label32 = New VBLibrary.VB6Label()
        Me.Label34 = New VBLibrary.VB6Label()
        Me.frEdicao = New VBLibrary.VB6Frame()
        Me.txCodTime = New VBLibrary.VB6TextBox()
        Me.cmdPlst_001 = New VBLibrary.VB6CommandButton()
        Me.cbFilial = New VBLibrary.VB6ComboBox()
        Me.txCodPiram = New VBLibrary.VB6TextBox()
        Me.txNomePiram = New VBLibrary.VB6TextBox()
        Me.txCodLotac = New VBLibrary.VB6TextBox()
        Me.cmdPlst_000 = New VBLibrary.VB6CommandButton()
        Me.Label7 = New VBLibrary.VB6Label()
        Me.lblTime = New VBLibrary.VB6Label()
        Me.lbLotacao = New VBLibrary.VB6Label()
        Me.lblLotacao = New VBLibrary.VB6Label()
        Me.lbFilial = New VBLibrary.VB6Label()
        Me.Label2 = New VBLibrary.VB6Label()
        Me.Label3 = New VBLibrary.VB6Label()
        Me.frm_025 = New VBLibrary.VB6Frame()
        Me.grdPiramide = New VBLibrary.VB6MSFlexGrid()
        Me.CRTBAR1 = New CRToolBar80.CRTBAR()
        Me.Picture1 = New VBLibrary.VB6PictureBox()
        Me.Label5 = New VBLibrary.VB6Label()
        Me.Label6 = New VBLibrary.VB6Label()
        Me.PL1 = New CRPLst80.PL()
        Me.CommonDialog1 = New VBLibrary.VB6CommonDialog()
        Me.Frame4.SuspendLayout()
        CType(Me.grdPiramideSeq, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SSTab2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SSTab2.SuspendLayout()
        Me.SSTab2_TabPage0.SuspendLayout()
        Me.Frame3.SuspendLayout()
        CType(Me.CRMATR2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Frame2.SuspendLayout()
        CType(Me.CRMATR1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SSTab2_TabPage1.SuspendLayout()
        Me.Frame5.SuspendLayout()
        CType(Me.CRMATR3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SSTab2_TabPage2.SuspendLayout()
        Me.frm_014.SuspendLayout()
        CType(Me.picBoxReunioes, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SSTab2_TabPage3.SuspendLayout()
        CType(Me.grdCadAux, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Frame1.SuspendLayout()
        Me.frm_024.SuspendLayout()
        Me.frEdicao.SuspendLayout()
        Me.frm_025.SuspendLayout()
        CType(Me.grdPiramide, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Picture1.SuspendLayout()
        CType(Me.PL1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Frame4
        '
        Me.Frame4.BackColor = System.Drawing.SystemColors.Control
        Me.Frame4.Controls.Add(Me.grdPiramideSeq)
        Me.Frame4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame4.Location = New System.Drawing.Point(8, 321)
        Me.Frame4.Name = "Frame4"
        Me.Frame4.Size = New System.Drawing.Size(367, 273)
        Me.Frame4.TabIndex = 73
        Me.Frame4.TabStop = False
        Me.Frame4.Text = "Sequenciais"
        '
        'grdPiramideSeq
        '
        Me.grdPiramideSeq.AllowBigSelection = False
        Me.grdPiramideSeq.Appearance = VBLibrary.MSFlexGridLib.AppearanceSettings.flexFlat
        Me.grdPiramideSeq.BackColorBkg = System.Drawing.Color.Empty
        Me.grdPiramideSeq.BackColorFixed = System.Drawing.Color.Empty
        Me.grdPiramideSeq.BackColorSel = System.Drawing.Color.Empty
        Me.grdPiramideSeq.BorderStyle = VBLibrary.MSFlexGridLib.BorderStyleSettings.flexBorderNone
        Me.grdPiramideSeq.FixedCols = 0
        Me.grdPiramideSeq.FocusRect = VBLibrary.MSFlexGridLib.FocusRectSettings.flexFocusNone
        Me.grdPiramideSeq.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grdPiramideSeq.ForeColorFixed = System.Drawing.Color.Empty
        Me.grdPiramideSeq.ForeColorSel = System.Drawing.Color.Empty
        Me.grdPiramideSeq.FormatString = Nothing
        Me.grdPiramideSeq.GridColor = System.Drawing.Color.Empty
        Me.grdPiramideSeq.GridColorFixed = System.Drawing.Color.Empty
        Me.grdPiramideSeq.GridLines = VBLibrary.MSFlexGridLib.GridLineSettings.flexGridNone
        Me.grdPiramideSeq.GridLinesFixed = VBLibrary.MSFlexGridLib.GridLineSettings.flexGridNone
        Me.grdPiramideSeq.GridLineWidth = 0
        Me.grdPiramideSeq.HighLight = VBLibrary.MSFlexGridLib.HighLightSettings.flexHighlightNever
        Me.grdPiramideSeq.Location = New System.Drawing.Point(8, 24)
        Me.grdPiramideSeq.Name = "grdPiramideSeq"
        Me.grdPiramideSeq.Redraw = False
        Me.grdPiramideSeq.Size = New System.Drawing.Size(345, 241)
        Me.grdPiramideSeq.TabIndex = 74
        '
        'SSTab2
        '
        Me.SSTab2.Controls.Add(Me.SSTab2_TabPage0)
        Me.SSTab2.Controls.Add(Me.SSTab2_TabPage1)
        Me.SSTab2.Controls.Add(Me.SSTab2_TabPage2)
        Me.SSTab2.Controls.Add(Me.SSTab2_TabPage3)
        Me.SSTab2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab2.ItemSize = New System.Drawing.Size(62, 20)
        Me.SSTab2.Location = New System.Drawing.Point(384, 207)
        Me.SSTab2.Multiline = True
        Me.SSTab2.Name = "SSTab2"
        Me.SSTab2.SelectedIndex = 0
        Me.SSTab2.ShowToolTips = True
        Me.SSTab2.Size = New System.Drawing.Size(759, 387)
        Me.SSTab2.SizeMode = System.Windows.Forms.TabSizeMode.FillToRight
        Me.SSTab2.Tab = 0
        Me.SSTab2.TabCaptionAlignment = System.Drawing.StringAlignment.Center
        Me.SSTab2.TabIndex = 30
        Me.SSTab2.TabMaxWidth = 0.0!
        '
        'SSTab2_TabPage0
        '
        Me.SSTab2_TabPage0.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab2_TabPage0.Controls.Add(Me.cbClassificacao)
        Me.SSTab2_TabPage0.Controls.Add(Me.cbNatureza)
        Me.SSTab2_TabPage0.Controls.Add(Me.cbLocal)
        Me.SSTab2_TabPage0.Controls.Add(Me.cbPrioridade)
        Me.SSTab2_TabPage0.Controls.Add(Me.cbTurno)
        Me.SSTab2_TabPage0.Controls.Add(Me.Frame3)
        Me.SSTab2_TabPage0.Controls.Add(Me.Frame2)
        Me.SSTab2_TabPage0.Controls.Add(Me.txAcao)
        Me.SSTab2_TabPage0.Controls.Add(Me.txRecomendacao)
        Me.SSTab2_TabPage0.Controls.Add(Me.txDescricao)
        Me.SSTab2_TabPage0.Controls.Add(Me.txNroControle)
        Me.SSTab2_TabPage0.Controls.Add(Me.mskData)
        Me.SSTab2_TabPage0.Controls.Add(Me.mskHora)
        Me.SSTab2_TabPage0.Controls.Add(Me.Label19)
        Me.SSTab2_TabPage0.Controls.Add(Me.Label8)
        Me.SSTab2_TabPage0.Controls.Add(Me.Label4)
        Me.SSTab2_TabPage0.Controls.Add(Me.Label37)
        Me.SSTab2_TabPage0.Controls.Add(Me.Label36)
        Me.SSTab2_TabPage0.Controls.Add(Me.Label40)
        Me.SSTab2_TabPage0.Controls.Add(Me.Label35)
        Me.SSTab2_TabPage0.Controls.Add(Me.Label33)
        Me.SSTab2_TabPage0.Controls.Add(Me.Label12)
        Me.SSTab2_TabPage0.Controls.Add(Me.Label10)
        Me.SSTab2_TabPage0.Controls.Add(Me.Label1)
        Me.SSTab2_TabPage0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab2_TabPage0.Location = New System.Drawing.Point(4, 24)
        Me.SSTab2_TabPage0.Name = "SSTab2_TabPage0"
        Me.SSTab2_TabPage0.Size = New System.Drawing.Size(751, 359)
        Me.SSTab2_TabPage0.TabIndex = 0
        Me.SSTab2_TabPage0.Text = "Cadastro"
        '
        'cbClassificacao
        '
        Me.cbClassificacao.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbClassificacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbClassificacao.Location = New System.Drawing.Point(16, 84)
        Me.cbClassificacao.Name = "cbClassificacao"
        Me.cbClassificacao.Size = New System.Drawing.Size(225, 21)
        Me.cbClassificacao.Style = VBLibrary.VBRUN.ComboBoxConstants.vbComboDropdownList
        Me.cbClassificacao.TabIndex = 11
        '
        'cbNatureza
        '
        Me.cbNatureza.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbNatureza.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbNatureza.Location = New System.Drawing.Point(256, 84)
        Me.cbNatureza.Name = "cbNatureza"
        Me.cbNatureza.Size = New System.Drawing.Size(209, 21)
        Me.cbNatureza.Style = VBLibrary.VBRUN.ComboBoxConstants.vbComboDropdownList
        Me.cbNatureza.TabIndex = 12
        '
        'cbLocal
        '
        Me.cbLocal.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbLocal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbLocal.Location = New System.Drawing.Point(480, 36)
        Me.cbLocal.Name = "cbLocal"
        Me.cbLocal.Size = New System.Drawing.Size(265, 21)
        Me.cbLocal.Style = VBLibrary.VBRUN.ComboBoxConstants.vbComboDropdownList
        Me.cbLocal.TabIndex = 10
        '
        'cbPrioridade
        '
        Me.cbPrioridade.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbPrioridade.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbPrioridade.ItemDataValues = "Alta\r0\rMédia\r0\rBaixa\r0"
        Me.cbPrioridade.Location = New System.Drawing.Point(344, 36)
        Me.cbPrioridade.Name = "cbPrioridade"
        Me.cbPrioridade.Size = New System.Drawing.Size(121, 21)
        Me.cbPrioridade.Style = VBLibrary.VBRUN.ComboBoxConstants.vbComboDropdownList
        Me.cbPrioridade.TabIndex = 9
        '
        'cbTurno
        '
        Me.cbTurno.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbTurno.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbTurno.ItemDataValues = "1°\ T\r0\r2º\ T\r0\r3°\ T\r0\rADM\r0"
        Me.cbTurno.Location = New System.Drawing.Point(256, 36)
        Me.cbTurno.Name = "cbTurno"
        Me.cbTurno.Size = New System.Drawing.Size(73, 21)
        Me.cbTurno.Style = VBLibrary.VBRUN.ComboBoxConstants.vbComboDropdownList
        Me.cbTurno.TabIndex = 8
        '
        'Frame3
        '
        Me.Frame3.BackColor = System.Drawing.SystemColors.Control
        Me.Frame3.Controls.Add(Me.CRMATR2)
        Me.Frame3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame3.Location = New System.Drawing.Point(8, 252)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.Size = New System.Drawing.Size(465, 97)
        Me.Frame3.TabIndex = 68
        Me.Frame3.TabStop = False
        Me.Frame3.Text = "Responsável"
        '
        'CRMATR2
        '
        Me.CRMATR2.BackColor = System.Drawing.SystemColors.Control
        Me.CRMATR2.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.CRMATR2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CRMATR2.Location = New System.Drawing.Point(2, 16)
        Me.CRMATR2.MaximumSize = New System.Drawing.Size(694, 98)
        Me.CRMATR2.MinimumSize = New System.Drawing.Size(414, 76)
        Me.CRMATR2.Name = "CRMATR2"
        Me.CRMATR2.ScaleMode = VBLibrary.VBRUN.ScaleModeConstants.vbPixels
        Me.CRMATR2.Size = New System.Drawing.Size(450, 76)
        Me.CRMATR2.TabIndex = 0
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.txTimeEmitente)
        Me.Frame2.Controls.Add(Me.CRMATR1)
        Me.Frame2.Controls.Add(Me.lblTimeEmitente)
        Me.Frame2.Controls.Add(Me.Label14)
        Me.Frame2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(8, 116)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Size = New System.Drawing.Size(465, 129)
        Me.Frame2.TabIndex = 64
        Me.Frame2.TabStop = False
        Me.Frame2.Text = "Emitente"
        '
        'txTimeEmitente
        '
        Me.txTimeEmitente.Enabled = False
        Me.txTimeEmitente.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txTimeEmitente.Location = New System.Drawing.Point(56, 96)
        Me.txTimeEmitente.Name = "txTimeEmitente"
        Me.txTimeEmitente.ReadOnly = True
        Me.txTimeEmitente.Size = New System.Drawing.Size(67, 20)
        Me.txTimeEmitente.TabIndex = 66
        Me.txTimeEmitente.TabStop = False
        '
        'CRMATR1
        '
        Me.CRMATR1.BackColor = System.Drawing.SystemColors.Control
        Me.CRMATR1.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.CRMATR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CRMATR1.Location = New System.Drawing.Point(2, 16)
        Me.CRMATR1.MaximumSize = New System.Drawing.Size(694, 98)
        Me.CRMATR1.MinimumSize = New System.Drawing.Size(414, 76)
        Me.CRMATR1.Name = "CRMATR1"
        Me.CRMATR1.ScaleMode = VBLibrary.VBRUN.ScaleModeConstants.vbPixels
        Me.CRMATR1.Size = New System.Drawing.Size(450, 76)
        Me.CRMATR1.TabIndex = 67
        '
        'lblTimeEmitente
        '
        Me.lblTimeEmitente.BackColor = System.Drawing.SystemColors.Control
        Me.lblTimeEmitente.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbFixedSingle
        Me.lblTimeEmitente.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTimeEmitente.ForeColor = System.Drawing.Color.Blue
        Me.lblTimeEmitente.Location = New System.Drawing.Point(133, 96)
        Me.lblTimeEmitente.Name = "lblTimeEmitente"
        Me.lblTimeEmitente.Size = New System.Drawing.Size(318, 21)
        Me.lblTimeEmitente.TabIndex = 67
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.SystemColors.Control
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.Location = New System.Drawing.Point(19, 99)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(30, 13)
        Me.Label14.TabIndex = 65
        Me.Label14.Text = "Time"
        '
        'txAcao
        '
        Me.txAcao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txAcao.Location = New System.Drawing.Point(480, 284)
        Me.txAcao.MaxLength = 500
        Me.txAcao.Multiline = True
        Me.txAcao.Name = "txAcao"
        Me.txAcao.Size = New System.Drawing.Size(265, 65)
        Me.txAcao.TabIndex = 17
        '
        'txRecomendacao
        '
        Me.txRecomendacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txRecomendacao.Location = New System.Drawing.Point(480, 196)
        Me.txRecomendacao.MaxLength = 250
        Me.txRecomendacao.Multiline = True
        Me.txRecomendacao.Name = "txRecomendacao"
        Me.txRecomendacao.Size = New System.Drawing.Size(265, 65)
        Me.txRecomendacao.TabIndex = 16
        '
        'txDescricao
        '
        Me.txDescricao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txDescricao.Location = New System.Drawing.Point(480, 84)
        Me.txDescricao.MaxLength = 500
        Me.txDescricao.Multiline = True
        Me.txDescricao.Name = "txDescricao"
        Me.txDescricao.Size = New System.Drawing.Size(265, 89)
        Me.txDescricao.TabIndex = 15
        '
        'txNroControle
        '
        Me.txNroControle.BackColor = System.Drawing.SystemColors.Control
        Me.txNroControle.Enabled = False
        Me.txNroControle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txNroControle.Location = New System.Drawing.Point(16, 36)
        Me.txNroControle.Name = "txNroControle"
        Me.txNroControle.ReadOnly = True
        Me.txNroControle.Size = New System.Drawing.Size(89, 20)
        Me.txNroControle.TabIndex = 5
        '
        'mskData
        '
        Me.mskData.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskData.HidePromptOnLeave = True
        Me.mskData.Location = New System.Drawing.Point(120, 36)
        Me.mskData.Mask = "##/##/####"
        Me.mskData.Name = "mskData"
        Me.mskData.ResetOnPrompt = False
        Me.mskData.ResetOnSpace = False
        Me.mskData.Size = New System.Drawing.Size(77, 20)
        Me.mskData.TabIndex = 6
        Me.mskData.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'mskHora
        '
        Me.mskHora.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskHora.HidePromptOnLeave = True
        Me.mskHora.Location = New System.Drawing.Point(208, 36)
        Me.mskHora.Mask = "##:##"
        Me.mskHora.Name = "mskHora"
        Me.mskHora.ResetOnPrompt = False
        Me.mskHora.ResetOnSpace = False
        Me.mskHora.Size = New System.Drawing.Size(42, 20)
        Me.mskHora.TabIndex = 7
        Me.mskHora.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.BackColor = System.Drawing.SystemColors.Control
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label19.Location = New System.Drawing.Point(13, 67)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(69, 13)
        Me.Label19.TabIndex = 85
        Me.Label19.Text = "Classificação"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(253, 67)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(50, 13)
        Me.Label8.TabIndex = 72
        Me.Label8.Text = "Natureza"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(477, 19)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(33, 13)
        Me.Label4.TabIndex = 71
        Me.Label4.Text = "Local"
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.BackColor = System.Drawing.SystemColors.Control
        Me.Label37.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label37.Location = New System.Drawing.Point(341, 19)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(54, 13)
        Me.Label37.TabIndex = 70
        Me.Label37.Text = "Prioridade"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.BackColor = System.Drawing.SystemColors.Control
        Me.Label36.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label36.Location = New System.Drawing.Point(253, 19)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(35, 13)
        Me.Label36.TabIndex = 69
        Me.Label36.Text = "Turno"
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.BackColor = System.Drawing.SystemColors.Control
        Me.Label40.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label40.Location = New System.Drawing.Point(477, 179)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(133, 13)
        Me.Label40.TabIndex = 63
        Me.Label40.Text = "Recomendação/Sugestão"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.BackColor = System.Drawing.SystemColors.Control
        Me.Label35.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label35.Location = New System.Drawing.Point(477, 267)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(101, 13)
        Me.Label35.TabIndex = 62
        Me.Label35.Text = "Ação Implementada"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.BackColor = System.Drawing.SystemColors.Control
        Me.Label33.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label33.Location = New System.Drawing.Point(477, 67)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(55, 13)
        Me.Label33.TabIndex = 61
        Me.Label33.Text = "Descrição"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.SystemColors.Control
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(205, 19)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(41, 13)
        Me.Label12.TabIndex = 50
        Me.Label12.Text = "Horário"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(117, 19)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(30, 13)
        Me.Label10.TabIndex = 49
        Me.Label10.Text = "Data"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(13, 19)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(61, 13)
        Me.Label1.TabIndex = 48
        Me.Label1.Text = "Nº Controle"
        '
        'SSTab2_TabPage1
        '
        Me.SSTab2_TabPage1.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab2_TabPage1.Controls.Add(Me.Label9)
        Me.SSTab2_TabPage1.Controls.Add(Me.Label11)
        Me.SSTab2_TabPage1.Controls.Add(Me.Label13)
        Me.SSTab2_TabPage1.Controls.Add(Me.Label15)
        Me.SSTab2_TabPage1.Controls.Add(Me.Label16)
        Me.SSTab2_TabPage1.Controls.Add(Me.Label17)
        Me.SSTab2_TabPage1.Controls.Add(Me.Label18)
        Me.SSTab2_TabPage1.Controls.Add(Me.mskExecucao)
        Me.SSTab2_TabPage1.Controls.Add(Me.mskPrazo)
        Me.SSTab2_TabPage1.Controls.Add(Me.txNroControle1)
        Me.SSTab2_TabPage1.Controls.Add(Me.txDescricao1)
        Me.SSTab2_TabPage1.Controls.Add(Me.cbNatureza1)
        Me.SSTab2_TabPage1.Controls.Add(Me.Frame5)
        Me.SSTab2_TabPage1.Controls.Add(Me.cbStatus)
        Me.SSTab2_TabPage1.Controls.Add(Me.txObs)
        Me.SSTab2_TabPage1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab2_TabPage1.Location = New System.Drawing.Point(4, 24)
        Me.SSTab2_TabPage1.Name = "SSTab2_TabPage1"
        Me.SSTab2_TabPage1.Size = New System.Drawing.Size(751, 359)
        Me.SSTab2_TabPage1.TabIndex = 1
        Me.SSTab2_TabPage1.Text = "Plano de Ação"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(21, 19)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(61, 13)
        Me.Label9.TabIndex = 75
        Me.Label9.Text = "Nº Controle"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.SystemColors.Control
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(21, 67)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(82, 13)
        Me.Label11.TabIndex = 77
        Me.Label11.Text = "Ação à Realizar"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.SystemColors.Control
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(125, 19)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(100, 13)
        Me.Label13.TabIndex = 78
        Me.Label13.Text = "Prazo de Execução"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.SystemColors.Control
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label15.Location = New System.Drawing.Point(228, 19)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(81, 13)
        Me.Label15.TabIndex = 79
        Me.Label15.Text = "Data Execução"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.SystemColors.Control
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label16.Location = New System.Drawing.Point(493, 19)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(50, 13)
        Me.Label16.TabIndex = 81
        Me.Label16.Text = "Natureza"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.SystemColors.Control
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label17.Location = New System.Drawing.Point(325, 19)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(37, 13)
        Me.Label17.TabIndex = 82
        Me.Label17.Text = "Status"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.SystemColors.Control
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label18.Location = New System.Drawing.Point(22, 147)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(65, 13)
        Me.Label18.TabIndex = 83
        Me.Label18.Text = "Observação"
        '
        'mskExecucao
        '
        Me.mskExecucao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskExecucao.HidePromptOnLeave = True
        Me.mskExecucao.Location = New System.Drawing.Point(231, 36)
        Me.mskExecucao.Mask = "##/##/####"
        Me.mskExecucao.Name = "mskExecucao"
        Me.mskExecucao.ResetOnPrompt = False
        Me.mskExecucao.ResetOnSpace = False
        Me.mskExecucao.Size = New System.Drawing.Size(77, 20)
        Me.mskExecucao.TabIndex = 22
        Me.mskExecucao.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'mskPrazo
        '
        Me.mskPrazo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskPrazo.HidePromptOnLeave = True
        Me.mskPrazo.Location = New System.Drawing.Point(128, 36)
        Me.mskPrazo.Mask = "##/##/####"
        Me.mskPrazo.Name = "mskPrazo"
        Me.mskPrazo.ResetOnPrompt = False
        Me.mskPrazo.ResetOnSpace = False
        Me.mskPrazo.Size = New System.Drawing.Size(77, 20)
        Me.mskPrazo.TabIndex = 21
        Me.mskPrazo.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'txNroControle1
        '
        Me.txNroControle1.BackColor = System.Drawing.SystemColors.Control
        Me.txNroControle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txNroControle1.Location = New System.Drawing.Point(24, 36)
        Me.txNroControle1.Name = "txNroControle1"
        Me.txNroControle1.ReadOnly = True
        Me.txNroControle1.Size = New System.Drawing.Size(89, 20)
        Me.txNroControle1.TabIndex = 20
        '
        'txDescricao1
        '
        Me.txDescricao1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txDescricao1.Location = New System.Drawing.Point(24, 84)
        Me.txDescricao1.MaxLength = 500
        Me.txDescricao1.Multiline = True
        Me.txDescricao1.Name = "txDescricao1"
        Me.txDescricao1.ReadOnly = True
        Me.txDescricao1.Size = New System.Drawing.Size(697, 57)
        Me.txDescricao1.TabIndex = 76
        '
        'cbNatureza1
        '
        Me.cbNatureza1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbNatureza1.Enabled = False
        Me.cbNatureza1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbNatureza1.Location = New System.Drawing.Point(496, 36)
        Me.cbNatureza1.Locked6 = True
        Me.cbNatureza1.Name = "cbNatureza1"
        Me.cbNatureza1.Size = New System.Drawing.Size(225, 21)
        Me.cbNatureza1.Style = VBLibrary.VBRUN.ComboBoxConstants.vbComboDropdownList
        Me.cbNatureza1.TabIndex = 80
        '
        'Frame5
        '
        Me.Frame5.BackColor = System.Drawing.SystemColors.Control
        Me.Frame5.Controls.Add(Me.CRMATR3)
        Me.Frame5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame5.Location = New System.Drawing.Point(24, 228)
        Me.Frame5.Name = "Frame5"
        Me.Frame5.Size = New System.Drawing.Size(697, 105)
        Me.Frame5.TabIndex = 84
        Me.Frame5.TabStop = False
        Me.Frame5.Text = "Responsável"
        '
        'CRMATR3
        '
        Me.CRMATR3.BackColor = System.Drawing.SystemColors.Control
        Me.CRMATR3.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.CRMATR3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CRMATR3.Location = New System.Drawing.Point(11, 17)
        Me.CRMATR3.MaximumSize = New System.Drawing.Size(694, 98)
        Me.CRMATR3.MinimumSize = New System.Drawing.Size(414, 76)
        Me.CRMATR3.Name = "CRMATR3"
        Me.CRMATR3.ScaleMode = VBLibrary.VBRUN.ScaleModeConstants.vbPixels
        Me.CRMATR3.Size = New System.Drawing.Size(670, 76)
        Me.CRMATR3.TabIndex = 0
        '
        'cbStatus
        '
        Me.cbStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbStatus.ItemDataValues = "Pendente\r0\rEm\ andamento\r0\rConcluído\r0\rCancelado\r0"
        Me.cbStatus.Location = New System.Drawing.Point(328, 36)
        Me.cbStatus.Name = "cbStatus"
        Me.cbStatus.Size = New System.Drawing.Size(145, 21)
        Me.cbStatus.Style = VBLibrary.VBRUN.ComboBoxConstants.vbComboDropdownList
        Me.cbStatus.TabIndex = 23
        '
        'txObs
        '
        Me.txObs.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txObs.Location = New System.Drawing.Point(24, 164)
        Me.txObs.Multiline = True
        Me.txObs.Name = "txObs"
        Me.txObs.Size = New System.Drawing.Size(697, 57)
        Me.txObs.TabIndex = 24
        '
        'SSTab2_TabPage2
        '
        Me.SSTab2_TabPage2.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab2_TabPage2.Controls.Add(Me.frm_014)
        Me.SSTab2_TabPage2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab2_TabPage2.Location = New System.Drawing.Point(4, 24)
        Me.SSTab2_TabPage2.Name = "SSTab2_TabPage2"
        Me.SSTab2_TabPage2.Size = New System.Drawing.Size(751, 359)
        Me.SSTab2_TabPage2.TabIndex = 2
        Me.SSTab2_TabPage2.Text = "Imagens"
        '
        'frm_014
        '
        Me.frm_014.BackColor = System.Drawing.SystemColors.Control
        Me.frm_014.Controls.Add(Me.picBoxReunioes)
        Me.frm_014.Controls.Add(Me.lstReuAnexos)
        Me.frm_014.Controls.Add(Me.cmdAdicAnexoReu)
        Me.frm_014.Controls.Add(Me.cmdRemovAnexoReu)
        Me.frm_014.Controls.Add(Me.Command1)
        Me.frm_014.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frm_014.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frm_014.Location = New System.Drawing.Point(24, 20)
        Me.frm_014.Name = "frm_014"
        Me.frm_014.Size = New System.Drawing.Size(701, 317)
        Me.frm_014.TabIndex = 42
        Me.frm_014.TabStop = False
        Me.frm_014.Text = "Anexos"
        '
        'picBoxReunioes
        '
        Me.picBoxReunioes.BackColor = System.Drawing.SystemColors.Control
        Me.picBoxReunioes.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picBoxReunioes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picBoxReunioes.ForeColor = System.Drawing.SystemColors.ControlText
        Me.picBoxReunioes.Location = New System.Drawing.Point(270, 19)
        Me.picBoxReunioes.Name = "picBoxReunioes"
        Me.picBoxReunioes.Size = New System.Drawing.Size(413, 281)
        Me.picBoxReunioes.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picBoxReunioes.TabIndex = 165
        Me.picBoxReunioes.TabStop = False
        '
        'lstReuAnexos
        '
        Me.lstReuAnexos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstReuAnexos.ItemDataValues = "lstReuAnexos\r0"
        Me.lstReuAnexos.Location = New System.Drawing.Point(12, 20)
        Me.lstReuAnexos.Name = "lstReuAnexos"
        Me.lstReuAnexos.Size = New System.Drawing.Size(238, 225)
        Me.lstReuAnexos.TabIndex = 158
        '
        'cmdAdicAnexoReu
        '
        Me.cmdAdicAnexoReu.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAdicAnexoReu.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAdicAnexoReu.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAdicAnexoReu.Location = New System.Drawing.Point(12, 252)
        Me.cmdAdicAnexoReu.Name = "cmdAdicAnexoReu"
        Me.cmdAdicAnexoReu.Size = New System.Drawing.Size(110, 21)
        Me.cmdAdicAnexoReu.TabIndex = 47
        Me.cmdAdicAnexoReu.Text = "Adicionar"
        Me.cmdAdicAnexoReu.UseVisualStyleBackColor = False
        '
        'cmdRemovAnexoReu
        '
        Me.cmdRemovAnexoReu.BackColor = System.Drawing.SystemColors.Control
        Me.cmdRemovAnexoReu.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdRemovAnexoReu.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdRemovAnexoReu.Location = New System.Drawing.Point(140, 252)
        Me.cmdRemovAnexoReu.Name = "cmdRemovAnexoReu"
        Me.cmdRemovAnexoReu.Size = New System.Drawing.Size(110, 21)
        Me.cmdRemovAnexoReu.TabIndex = 46
        Me.cmdRemovAnexoReu.Text = "Remover"
        Me.cmdRemovAnexoReu.UseVisualStyleBackColor = False
        '
        'Command1
        '
        Me.Command1.BackColor = System.Drawing.SystemColors.Control
        Me.Command1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Command1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command1.Location = New System.Drawing.Point(12, 280)
        Me.Command1.Name = "Command1"
        Me.Command1.Size = New System.Drawing.Size(238, 21)
        Me.Command1.TabIndex = 44
        Me.Command1.Text = "Exportar para arquivo..."
        Me.Command1.UseVisualStyleBackColor = False
        '
        'SSTab2_TabPage3
        '
        Me.SSTab2_TabPage3.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab2_TabPage3.Controls.Add(Me.grdCadAux)
        Me.SSTab2_TabPage3.Controls.Add(Me.Frame1)
        Me.SSTab2_TabPage3.Controls.Add(Me.frm_024)
        Me.SSTab2_TabPage3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab2_TabPage3.Location = New System.Drawing.Point(4, 24)
        Me.SSTab2_TabPage3.Name = "SSTab2_TabPage3"
        Me.SSTab2_TabPage3.Size = New System.Drawing.Size(751, 359)
        Me.SSTab2_TabPage3.TabIndex = 3
        Me.SSTab2_TabPage3.Text = "Cadastros Aux."
        '
        'grdCadAux
        '
        Me.grdCadAux.AllowBigSelection = False
        Me.grdCadAux.Appearance = VBLibrary.MSFlexGridLib.AppearanceSettings.flexFlat
        Me.grdCadAux.BackColorBkg = System.Drawing.Color.Empty
        Me.grdCadAux.BackColorFixed = System.Drawing.Color.Empty
        Me.grdCadAux.BackColorSel = System.Drawing.Color.Empty
        Me.grdCadAux.BorderStyle = VBLibrary.MSFlexGridLib.BorderStyleSettings.flexBorderNone
        Me.grdCadAux.Cols = 3
        Me.grdCadAux.FixedCols = 0
        Me.grdCadAux.FocusRect = VBLibrary.MSFlexGridLib.FocusRectSettings.flexFocusNone
        Me.grdCadAux.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grdCadAux.ForeColorFixed = System.Drawing.Color.Empty
        Me.grdCadAux.ForeColorSel = System.Drawing.Color.Empty
        Me.grdCadAux.FormatString = Nothing
        Me.grdCadAux.GridColor = System.Drawing.Color.Empty
        Me.grdCadAux.GridColorFixed = System.Drawing.Color.Empty
        Me.grdCadAux.GridLines = VBLibrary.MSFlexGridLib.GridLineSettings.flexGridNone
        Me.grdCadAux.GridLinesFixed = VBLibrary.MSFlexGridLib.GridLineSettings.flexGridNone
        Me.grdCadAux.GridLineWidth = 0
        Me.grdCadAux.HighLight = VBLibrary.MSFlexGridLib.HighLightSettings.flexHighlightNever
        Me.grdCadAux.Location = New System.Drawing.Point(16, 60)
        Me.grdCadAux.Name = "grdCadAux"
        Me.grdCadAux.Redraw = False
        Me.grdCadAux.SelectionMode = VBLibrary.MSFlexGridLib.SelectionModeSettings.flexSelectionByRow
        Me.grdCadAux.Size = New System.Drawing.Size(714, 219)
        Me.grdCadAux.TabIndex = 35
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.opTipo_002)
        Me.Frame1.Controls.Add(Me.opTipo_001)
        Me.Frame1.Controls.Add(Me.opTipo_000)
        Me.Frame1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(16, 12)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Size = New System.Drawing.Size(713, 41)
        Me.Frame1.TabIndex = 31
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Tipo de Cadastro"
        '
        'opTipo_002
        '
        Me.opTipo_002.BackColor = System.Drawing.SystemColors.Control
        Me.opTipo_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opTipo_002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opTipo_002.Location = New System.Drawing.Point(504, 16)
        Me.opTipo_002.Name = "opTipo_002"
        Me.opTipo_002.Size = New System.Drawing.Size(98, 17)
        Me.opTipo_002.TabIndex = 34
        Me.opTipo_002.TabStop = True
        Me.opTipo_002.Text = "Classificação"
        Me.opTipo_002.UseVisualStyleBackColor = False
        '
        'opTipo_001
        '
        Me.opTipo_001.BackColor = System.Drawing.SystemColors.Control
        Me.opTipo_001.Checked = True
        Me.opTipo_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opTipo_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opTipo_001.Location = New System.Drawing.Point(96, 16)
        Me.opTipo_001.Name = "opTipo_001"
        Me.opTipo_001.Size = New System.Drawing.Size(85, 17)
        Me.opTipo_001.TabIndex = 33
        Me.opTipo_001.TabStop = True
        Me.opTipo_001.Text = "Natureza"
        Me.opTipo_001.UseVisualStyleBackColor = False
        '
        'opTipo_000
        '
        Me.opTipo_000.BackColor = System.Drawing.SystemColors.Control
        Me.opTipo_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opTipo_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opTipo_000.Location = New System.Drawing.Point(312, 16)
        Me.opTipo_000.Name = "opTipo_000"
        Me.opTipo_000.Size = New System.Drawing.Size(69, 17)
        Me.opTipo_000.TabIndex = 32
        Me.opTipo_000.TabStop = True
        Me.opTipo_000.Text = "Local"
        Me.opTipo_000.UseVisualStyleBackColor = False
        '
        'frm_024
        '
        Me.frm_024.BackColor = System.Drawing.SystemColors.Control
        Me.frm_024.Controls.Add(Me.cmdRemoverAux)
        Me.frm_024.Controls.Add(Me.cmdAdicionarAux)
        Me.frm_024.Controls.Add(Me.txtCodDescAux)
        Me.frm_024.Controls.Add(Me.txtDescAux)
        Me.frm_024.Controls.Add(Me.chkHabilitado)
        Me.frm_024.Controls.Add(Me.Label32)
        Me.frm_024.Controls.Add(Me.Label34)
        Me.frm_024.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frm_024.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frm_024.Location = New System.Drawing.Point(16, 284)
        Me.frm_024.Name = "frm_024"
        Me.frm_024.Size = New System.Drawing.Size(708, 69)
        Me.frm_024.TabIndex = 36
        Me.frm_024.TabStop = False
        Me.frm_024.Text = "Descrição"
        '
        'cmdRemoverAux
        '
        Me.cmdRemoverAux.BackColor = System.Drawing.SystemColors.Control
        Me.cmdRemoverAux.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdRemoverAux.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdRemoverAux.Location = New System.Drawing.Point(632, 35)
        Me.cmdRemoverAux.Name = "cmdRemoverAux"
        Me.cmdRemoverAux.Size = New System.Drawing.Size(70, 21)
        Me.cmdRemoverAux.TabIndex = 87
        Me.cmdRemoverAux.Text = "Remover"
        Me.cmdRemoverAux.UseVisualStyleBackColor = False
        '
        'cmdAdicionarAux
        '
        Me.cmdAdicionarAux.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAdicionarAux.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAdicionarAux.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAdicionarAux.Location = New System.Drawing.Point(552, 35)
        Me.cmdAdicionarAux.Name = "cmdAdicionarAux"
        Me.cmdAdicionarAux.Size = New System.Drawing.Size(70, 21)
        Me.cmdAdicionarAux.TabIndex = 86
        Me.cmdAdicionarAux.Text = "Salvar"
        Me.cmdAdicionarAux.UseVisualStyleBackColor = False
        '
        'txtCodDescAux
        '
        Me.txtCodDescAux.BackColor = System.Drawing.SystemColors.Menu
        Me.txtCodDescAux.Enabled = False
        Me.txtCodDescAux.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCodDescAux.Location = New System.Drawing.Point(18, 35)
        Me.txtCodDescAux.MaxLength = 49
        Me.txtCodDescAux.Name = "txtCodDescAux"
        Me.txtCodDescAux.ReadOnly = True
        Me.txtCodDescAux.Size = New System.Drawing.Size(60, 20)
        Me.txtCodDescAux.TabIndex = 39
        Me.txtCodDescAux.TabStop = False
        Me.txtCodDescAux.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtDescAux
        '
        Me.txtDescAux.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDescAux.Location = New System.Drawing.Point(90, 35)
        Me.txtDescAux.MaxLength = 100
        Me.txtDescAux.Name = "txtDescAux"
        Me.txtDescAux.Size = New System.Drawing.Size(359, 20)
        Me.txtDescAux.TabIndex = 38
        Me.txtDescAux.TabStop = False
        '
        'chkHabilitado
        '
        Me.chkHabilitado.BackColor = System.Drawing.SystemColors.Control
        Me.chkHabilitado.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkHabilitado.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkHabilitado.Location = New System.Drawing.Point(464, 37)
        Me.chkHabilitado.Name = "chkHabilitado"
        Me.chkHabilitado.Size = New System.Drawing.Size(81, 17)
        Me.chkHabilitado.TabIndex = 37
        Me.chkHabilitado.Text = "Habilitado"
        Me.chkHabilitado.UseVisualStyleBackColor = False
        '
        'Label32
        '
        Me.Label32.Appearance = VBLibrary.VB6AppearanceConstants.vbFlat
        Me.Label32.AutoSize = True
        Me.Label32.BackColor = System.Drawing.SystemColors.Window
        Me.Label32.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label32.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label32.Location = New System.Drawing.Point(15, 18)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(57, 13)
        Me.Label32.TabIndex = 41
        Me.Label32.Text = "Cód.Desc."
        '
        'Label34
        '
        Me.Label34.Appearance = VBLibrary.VB6AppearanceConstants.vbFlat
        Me.Label34.AutoSize = True
        Me.Label34.BackColor = System.Drawing.SystemColors.Window
        Me.Label34.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label34.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label34.Location = New System.Drawing.Point(87, 18)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(55, 13)
        Me.Label34.TabIndex = 40
        Me.Label34.Text = "Descrição"
        '
        'frEdicao
        '
        Me.frEdicao.BackColor = System.Drawing.SystemColors.Control
        Me.frEdicao.Controls.Add(Me.txCodTime)
        Me.frEdicao.Controls.Add(Me.cmdPlst_001)
        Me.frEdicao.Controls.Add(Me.cbFilial)
        Me.frEdicao.Controls.Add(Me.txCodPiram)
        Me.frEdicao.Controls.Add(Me.txNomePiram)
        Me.frEdicao.Controls.Add(Me.txCodLotac)
        Me.frEdicao.Controls.Add(Me.cmdPlst_000)
        Me.frEdicao.Controls.Add(Me.Label7)
        Me.frEdicao.Controls.Add(Me.lblTime)
        Me.frEdicao.Controls.Add(Me.lbLotacao)
        Me.frEdicao.Controls.Add(Me.lblLotacao)
        Me.frEdicao.Controls.Add(Me.lbFilial)
        Me.frEdicao.Controls.Add(Me.Label2)
        Me.frEdicao.Controls.Add(Me.Label3)
        Me.frEdicao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frEdicao.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frEdicao.Location = New System.Drawing.Point(384, 90)
        Me.frEdicao.Name = "frEdicao"
        Me.frEdicao.Size = New System.Drawing.Size(754, 107)
        Me.frEdicao.TabIndex = 51
        Me.frEdicao.TabStop = False
        Me.frEdicao.Text = "Gestão"
        '
        'txCodTime
        '
        Me.txCodTime.Enabled = False
        Me.txCodTime.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txCodTime.Location = New System.Drawing.Point(15, 74)
        Me.txCodTime.Name = "txCodTime"
        Me.txCodTime.Size = New System.Drawing.Size(96, 20)
        Me.txCodTime.TabIndex = 53
        Me.txCodTime.TabStop = False
        '
        'cmdPlst_001
        '
        Me.cmdPlst_001.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPlst_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPlst_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPlst_001.Location = New System.Drawing.Point(114, 73)
        Me.cmdPlst_001.Name = "cmdPlst_001"
        Me.cmdPlst_001.Picture = CType(resources.GetObject("cmdPlst_001.Picture"), System.Drawing.Image)
        Me.cmdPlst_001.Size = New System.Drawing.Size(24, 22)
        Me.cmdPlst_001.TabIndex = 3
        Me.cmdPlst_001.Text = "..."
        Me.cmdPlst_001.UseVisualStyleBackColor = False
        '
        'cbFilial
        '
        Me.cbFilial.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbFilial.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbFilial.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbFilial.Location = New System.Drawing.Point(503, 33)
        Me.cbFilial.Name = "cbFilial"
        Me.cbFilial.Size = New System.Drawing.Size(238, 21)
        Me.cbFilial.Style = VBLibrary.VBRUN.ComboBoxConstants.vbComboDropdownList
        Me.cbFilial.TabIndex = 2
        '
        'txCodPiram
        '
        Me.txCodPiram.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txCodPiram.Location = New System.Drawing.Point(15, 33)
        Me.txCodPiram.MaxLength = 17
        Me.txCodPiram.Name = "txCodPiram"
        Me.txCodPiram.Size = New System.Drawing.Size(96, 20)
        Me.txCodPiram.TabIndex = 0
        '
        'txNomePiram
        '
        Me.txNomePiram.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txNomePiram.Location = New System.Drawing.Point(124, 33)
        Me.txNomePiram.MaxLength = 100
        Me.txNomePiram.Name = "txNomePiram"
        Me.txNomePiram.Size = New System.Drawing.Size(362, 20)
        Me.txNomePiram.TabIndex = 1
        '
        'txCodLotac
        '
        Me.txCodLotac.Enabled = False
        Me.txCodLotac.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txCodLotac.Location = New System.Drawing.Point(391, 74)
        Me.txCodLotac.Name = "txCodLotac"
        Me.txCodLotac.Size = New System.Drawing.Size(96, 20)
        Me.txCodLotac.TabIndex = 52
        Me.txCodLotac.TabStop = False
        '
        'cmdPlst_000
        '
        Me.cmdPlst_000.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPlst_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPlst_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPlst_000.Location = New System.Drawing.Point(490, 73)
        Me.cmdPlst_000.Name = "cmdPlst_000"
        Me.cmdPlst_000.Picture = CType(resources.GetObject("cmdPlst_000.Picture"), System.Drawing.Image)
        Me.cmdPlst_000.Size = New System.Drawing.Size(24, 22)
        Me.cmdPlst_000.TabIndex = 4
        Me.cmdPlst_000.Text = "..."
        Me.cmdPlst_000.UseVisualStyleBackColor = False
        '
        'Label7
        '
        Me.Label7.Appearance = VBLibrary.VB6AppearanceConstants.vbFlat
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.SystemColors.Window
        Me.Label7.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label7.Location = New System.Drawing.Point(12, 58)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(30, 13)
        Me.Label7.TabIndex = 60
        Me.Label7.Text = "Time"
        '
        'lblTime
        '
        Me.lblTime.BackColor = System.Drawing.SystemColors.Control
        Me.lblTime.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbFixedSingle
        Me.lblTime.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTime.ForeColor = System.Drawing.Color.Blue
        Me.lblTime.Location = New System.Drawing.Point(141, 74)
        Me.lblTime.Name = "lblTime"
        Me.lblTime.Size = New System.Drawing.Size(230, 21)
        Me.lblTime.TabIndex = 59
        '
        'lbLotacao
        '
        Me.lbLotacao.Appearance = VBLibrary.VB6AppearanceConstants.vbFlat
        Me.lbLotacao.AutoSize = True
        Me.lbLotacao.BackColor = System.Drawing.SystemColors.Window
        Me.lbLotacao.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.lbLotacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbLotacao.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lbLotacao.Location = New System.Drawing.Point(388, 58)
        Me.lbLotacao.Name = "lbLotacao"
        Me.lbLotacao.Size = New System.Drawing.Size(46, 13)
        Me.lbLotacao.TabIndex = 57
        Me.lbLotacao.Text = "Lotação"
        '
        'lblLotacao
        '
        Me.lblLotacao.BackColor = System.Drawing.SystemColors.Control
        Me.lblLotacao.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbFixedSingle
        Me.lblLotacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLotacao.ForeColor = System.Drawing.Color.Blue
        Me.lblLotacao.Location = New System.Drawing.Point(516, 74)
        Me.lblLotacao.Name = "lblLotacao"
        Me.lblLotacao.Size = New System.Drawing.Size(222, 21)
        Me.lblLotacao.TabIndex = 54
        '
        'lbFilial
        '
        Me.lbFilial.Appearance = VBLibrary.VB6AppearanceConstants.vbFlat
        Me.lbFilial.AutoSize = True
        Me.lbFilial.BackColor = System.Drawing.SystemColors.Window
        Me.lbFilial.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.lbFilial.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbFilial.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lbFilial.Location = New System.Drawing.Point(500, 17)
        Me.lbFilial.Name = "lbFilial"
        Me.lbFilial.Size = New System.Drawing.Size(57, 13)
        Me.lbFilial.TabIndex = 58
        Me.lbFilial.Text = "Filial CNPJ"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(12, 17)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(40, 13)
        Me.Label2.TabIndex = 56
        Me.Label2.Text = "Código"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(121, 17)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(55, 13)
        Me.Label3.TabIndex = 55
        Me.Label3.Text = "Descrição"
        '
        'frm_025
        '
        Me.frm_025.BackColor = System.Drawing.SystemColors.Control
        Me.frm_025.Controls.Add(Me.grdPiramide)
        Me.frm_025.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frm_025.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frm_025.Location = New System.Drawing.Point(8, 87)
        Me.frm_025.Name = "frm_025"
        Me.frm_025.Size = New System.Drawing.Size(367, 221)
        Me.frm_025.TabIndex = 28
        Me.frm_025.TabStop = False
        Me.frm_025.Text = "Pirâmide de Segurança"
        '
        'grdPiramide
        '
        Me.grdPiramide.AllowBigSelection = False
        Me.grdPiramide.AllowUserResizing = VBLibrary.MSFlexGridLib.AllowUserResizeSettings.flexResizeColumns
        Me.grdPiramide.Appearance = VBLibrary.MSFlexGridLib.AppearanceSettings.flexFlat
        Me.grdPiramide.BackColorBkg = System.Drawing.Color.Empty
        Me.grdPiramide.BackColorFixed = System.Drawing.Color.Empty
        Me.grdPiramide.BackColorSel = System.Drawing.Color.Empty
        Me.grdPiramide.BorderStyle = VBLibrary.MSFlexGridLib.BorderStyleSettings.flexBorderNone
        Me.grdPiramide.FixedCols = 0
        Me.grdPiramide.FocusRect = VBLibrary.MSFlexGridLib.FocusRectSettings.flexFocusNone
        Me.grdPiramide.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grdPiramide.ForeColorFixed = System.Drawing.Color.Empty
        Me.grdPiramide.ForeColorSel = System.Drawing.Color.Empty
        Me.grdPiramide.FormatString = Nothing
        Me.grdPiramide.GridColor = System.Drawing.Color.Empty
        Me.grdPiramide.GridColorFixed = System.Drawing.Color.Empty
        Me.grdPiramide.GridLines = VBLibrary.MSFlexGridLib.GridLineSettings.flexGridNone
        Me.grdPiramide.GridLinesFixed = VBLibrary.MSFlexGridLib.GridLineSettings.flexGridNone
        Me.grdPiramide.GridLineWidth = 0
        Me.grdPiramide.HighLight = VBLibrary.MSFlexGridLib.HighLightSettings.flexHighlightNever
        Me.grdPiramide.Location = New System.Drawing.Point(11, 24)
        Me.grdPiramide.Name = "grdPiramide"
        Me.grdPiramide.Redraw = False
        Me.grdPiramide.SelectionMode = VBLibrary.MSFlexGridLib.SelectionModeSettings.flexSelectionByRow
        Me.grdPiramide.Size = New System.Drawing.Size(345, 191)
        Me.grdPiramide.TabIndex = 29
        '
        'CRTBAR1
        '
        Me.CRTBAR1.Align = VBLibrary.VBRUN.AlignConstants.vbAlignTop
        Me.CRTBAR1.BackColor = System.Drawing.SystemColors.Control
        Me.CRTBAR1.Dock = System.Windows.Forms.DockStyle.Top
        Me.CRTBAR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CRTBAR1.Location = New System.Drawing.Point(0, 49)
        Me.CRTBAR1.Name = "CRTBAR1"
        Me.CRTBAR1.Size = New System.Drawing.Size(1146, 39)
        Me.CRTBAR1.TabIndex = 19
        '
        'Picture1
        '
        Me.Picture1.BackColor = System.Drawing.SystemColors.Window
        Me.Picture1.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbFixedSingle
        Me.Picture1.Controls.Add(Me.Label5)
        Me.Picture1.Controls.Add(Me.Label6)
        Me.Picture1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Picture1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Picture1.Location = New System.Drawing.Point(0, 0)
        Me.Picture1.Name = "Picture1"
        Me.Picture1.Size = New System.Drawing.Size(1146, 49)
        Me.Picture1.TabIndex = 18
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(8, 4)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(210, 13)
        Me.Label5.TabIndex = 26
        Me.Label5.Text = "Cadastro da Pirâmide de Segurança"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(32, 24)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(250, 13)
        Me.Label6.TabIndex = 27
        Me.Label6.Text = "Gestão das Informações da Pirâmide de Segurança"
        '
        'PL1
        '
        Me.PL1.BackColor = System.Drawing.SystemColors.Control
        Me.PL1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PL1.InvisibleAtRuntime = True
        Me.PL1.KeyPreview = True
        Me.PL1.Location = New System.Drawing.Point(364, 188)
        Me.PL1.Name = "PL1"
        Me.PL1.Size = New System.Drawing.Size(22, 22)
        Me.PL1.TabIndex = 74
        '
        'CommonDialog1
        '
        Me.CommonDialog1.ColorDialog = Nothing
        Me.CommonDialog1.FontDialog = Nothing
        Me.CommonDialog1.FontSize = 8.0!
        Me.CommonDialog1.Name = "CommonDialog1"
        Me.CommonDialog1.Name6 = "CommonDialog1"
        Me.CommonDialog1.OpenFileDialog = Nothing
        Me.CommonDialog1.ParentForm = Me
        Me.CommonDialog1.PrintDialog = Nothing
        Me.CommonDialog1.SaveFileDialog = Nothing
        '
        'F77Piram_Cadastro
        '
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.vbFixedSingle
        Me.ClientSize = New System.Drawing.Size(1146, 603)
        Me.Controls.Add(Me.CRTBAR1)
        Me.Controls.Add(Me.Picture1)
        Me.Controls.Add(Me.Frame4)
        Me.Controls.Add(Me.SSTab2)
        Me.Controls.Add(Me.frEdicao)
        Me.Controls.Add(Me.frm_025)
        Me.Controls.Add(Me.PL1)
        Me.HelpContextID = 70110000
        Me.Location = New System.Drawing.Point(69, 88)
        Me.MaxButton = False
        Me.MDIChild = True
        Me.MinButton = False
        Me.MinimizeBox = False
        Me.Name = "F77Piram_Cadastro"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Tag = "7103000"
        Me.Text = "Cadastros"
        Me.Frame4.ResumeLayout(False)
        CType(Me.grdPiramideSeq, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SSTab2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SSTab2.ResumeLayout(False)
        Me.SSTab2_TabPage0.ResumeLayout(False)
        Me.SSTab2_TabPage0.PerformLayout()
        Me.Frame3.ResumeLayout(False)
        CType(Me.CRMATR2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Frame2.ResumeLayout(False)
        Me.Frame2.PerformLayout()
        CType(Me.CRMATR1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SSTab2_TabPage1.ResumeLayout(False)
        Me.SSTab2_TabPage1.PerformLayout()
        Me.Frame5.ResumeLayout(False)
        CType(Me.CRMATR3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SSTab2_TabPage2.ResumeLayout(False)
        Me.frm_014.ResumeLayout(False)
        CType(Me.picBoxReunioes, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SSTab2_TabPage3.ResumeLayout(False)
        CType(Me.grdCadAux, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Frame1.ResumeLayout(False)
        Me.frm_024.ResumeLayout(False)
        Me.frm_024.PerformLayout()
        Me.frEdicao.ResumeLayout(False)
        Me.frEdicao.PerformLayout()
        Me.frm_025.ResumeLayout(False)
        CType(Me.grdPiramide, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Picture1.ResumeLayout(False)
        Me.Picture1.PerformLayout()
        CType(Me.PL1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

End Sub
#End Region 
End Class
