Partial Class f76ExamePorColabEditaNew
    Inherits VBLibrary.VB6Form

#Region "Código gerado pelo Windows Form Designer"

    Public WithEvents Frame5 As VBLibrary.VB6Frame
    Public WithEvents cmdIncProx As VBLibrary.VB6CommandButton
    Public WithEvents frProcRealizado As VBLibrary.VB6Frame
    Public WithEvents cmdPLst_003 As VBLibrary.VB6CommandButton
    Private WithEvents txProcRealizado As VBLibrary.VB6TextBox
    Public WithEvents lblProcDiag As VBLibrary.VB6Label
    Public WithEvents Label2 As VBLibrary.VB6Label
    Public WithEvents Frame3 As VBLibrary.VB6Frame
    Public WithEvents cmdCustoExame As VBLibrary.VB6CommandButton
    Public WithEvents chkIdRelRisco As VBLibrary.VB6CheckBox
    Public WithEvents txCustoExame As VBLibrary.VB6TextBox
    Public WithEvents cmdPLst_006 As VBLibrary.VB6CommandButton
    Public WithEvents cmdPLst_005 As VBLibrary.VB6CommandButton
    Private WithEvents txCodEmpresa As VBLibrary.VB6TextBox
    Private WithEvents txNroFilial As VBLibrary.VB6TextBox
    Private WithEvents txNroMatric As VBLibrary.VB6TextBox
    Private WithEvents txNroRegistro As VBLibrary.VB6TextBox
    Public WithEvents cmdPLst_002 As VBLibrary.VB6CommandButton
    Private WithEvents txCodLotacao As VBLibrary.VB6TextBox
    Public WithEvents Label4 As VBLibrary.VB6Label
    Public WithEvents Label3 As VBLibrary.VB6Label
    Public WithEvents Label5 As VBLibrary.VB6Label
    Public WithEvents Label6 As VBLibrary.VB6Label
    Public WithEvents Label9 As VBLibrary.VB6Label
    Public WithEvents Label10 As VBLibrary.VB6Label
    Public WithEvents lblNomeLotacao As VBLibrary.VB6Label
    Private WithEvents cbTpRetorno As VBLibrary.VB6ComboBox
    Public WithEvents SSTab1 As VBLibrary.VB6SSTab
    Public WithEvents SSTab1_TabPage0 As System.Windows.Forms.TabPage
    Private WithEvents txObservacao As VBLibrary.VB6TextBox
    Public WithEvents SSTab1_TabPage1 As System.Windows.Forms.TabPage
    Private WithEvents txProcMedicos As VBLibrary.VB6TextBox
    Public WithEvents SSTab1_TabPage2 As System.Windows.Forms.TabPage
    Private WithEvents txObservacaoASO As VBLibrary.VB6TextBox
    Public WithEvents SSTab1_TabPage3 As System.Windows.Forms.TabPage
    Public WithEvents Frame2 As VBLibrary.VB6Frame
    Public WithEvents chkOrientacao As VBLibrary.VB6CheckBox
    Public WithEvents chkAberturaCAT As VBLibrary.VB6CheckBox
    Public WithEvents chkEncamTratamento As VBLibrary.VB6CheckBox
    Public WithEvents chkEncamPrevSocial As VBLibrary.VB6CheckBox
    Public WithEvents SSTab1_TabPage4 As System.Windows.Forms.TabPage
    Private WithEvents txObsProcMedTerap As VBLibrary.VB6TextBox
    Public WithEvents Frame1 As VBLibrary.VB6Frame
    Public WithEvents opReTesteCompl_000 As VBLibrary.VB6OptionButton
    Public WithEvents opReTesteCompl_001 As VBLibrary.VB6OptionButton
    Private WithEvents txMaterialBiologico As VBLibrary.VB6TextBox
    Private WithEvents txAnalise As VBLibrary.VB6TextBox
    Public WithEvents frOcup As VBLibrary.VB6Frame
    Public WithEvents opOcup_000 As VBLibrary.VB6OptionButton
    Public WithEvents opOcup_001 As VBLibrary.VB6OptionButton
    Public WithEvents frEst As VBLibrary.VB6Frame
    Public WithEvents opEst_001 As VBLibrary.VB6OptionButton
    Public WithEvents opEst_000 As VBLibrary.VB6OptionButton
    Public WithEvents frNor As VBLibrary.VB6Frame
    Public WithEvents opNor_000 As VBLibrary.VB6OptionButton
    Public WithEvents opNor_001 As VBLibrary.VB6OptionButton
    Public WithEvents frRef As VBLibrary.VB6Frame
    Public WithEvents opRef_002 As VBLibrary.VB6OptionButton
    Public WithEvents opRef_001 As VBLibrary.VB6OptionButton
    Public WithEvents opRef_000 As VBLibrary.VB6OptionButton
    Private WithEvents txCodExameMedico As VBLibrary.VB6TextBox
    Private WithEvents txParecer As VBLibrary.VB6TextBox
    Public WithEvents cmdPLst_001 As VBLibrary.VB6CommandButton
    Public WithEvents cmdPLst_000 As VBLibrary.VB6CommandButton
    Private WithEvents txeData As VBLibrary.VB6MaskEdBox
    Public WithEvents frInterpr As VBLibrary.VB6Frame
    Public WithEvents opInterpr_002 As VBLibrary.VB6OptionButton
    Public WithEvents opInterpr_001 As VBLibrary.VB6OptionButton
    Public WithEvents opInterpr_000 As VBLibrary.VB6OptionButton
    Private WithEvents cbTpExmOcup As VBLibrary.VB6ComboBox
    Private WithEvents txeDataVecto As VBLibrary.VB6MaskEdBox
    Public WithEvents Frame4 As VBLibrary.VB6Frame
    Private WithEvents txUnidade As VBLibrary.VB6TextBox
    Public WithEvents cmdPLst_007 As VBLibrary.VB6CommandButton
    Public WithEvents lblUnidade As VBLibrary.VB6Label
    Public WithEvents Label15 As VBLibrary.VB6Label
    Public WithEvents frMonitoracao As VBLibrary.VB6Frame
    Private WithEvents txedtIniMonitoracao As VBLibrary.VB6MaskEdBox
    Private WithEvents txedtFimMonitoracao As VBLibrary.VB6MaskEdBox
    Public WithEvents Label45 As VBLibrary.VB6Label
    Public WithEvents Label46 As VBLibrary.VB6Label
    Public WithEvents lblRetorno As VBLibrary.VB6Label
    Public WithEvents lblDataVecto As VBLibrary.VB6Label
    Public WithEvents Label11 As VBLibrary.VB6Label
    Public WithEvents Label12 As VBLibrary.VB6Label
    Public WithEvents lblTpExmOcup As VBLibrary.VB6Label
    Public WithEvents lblDenom As VBLibrary.VB6Label
    Public WithEvents Label1 As VBLibrary.VB6Label
    Public WithEvents Label7 As VBLibrary.VB6Label
    Public WithEvents lblParecer As VBLibrary.VB6Label
    Public WithEvents Label8 As VBLibrary.VB6Label
    Public WithEvents PL1 As CRPLst80.PL

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f76ExamePorColabEditaNew))
        Me.Picture1 = New VBLibrary.VB6PictureBox()
        Me.Label14 = New VBLibrary.VB6Label()
        Me.Label13 = New VBLibrary.VB6Label()
        Me.CRTBAR1 = New CRToolBar80.CRTBAR()
        Me.Frame5 = New VBLibrary.VB6Frame()
        Me.cmdIncProx = New VBLibrary.VB6CommandButton()
        Me.frProcRealizado = New VBLibrary.VB6Frame()
        Me.cmdPLst_003 = New VBLibrary.VB6CommandButton()
        Me.txProcRealizado = New VBLibrary.VB6TextBox()
        Me.lblProcDiag = New VBLibrary.VB6Label()
        Me.Label2 = New VBLibrary.VB6Label()
        Me.Frame3 = New VBLibrary.VB6Frame()
        Me.cmdCustoExame = New VBLibrary.VB6CommandButton()
        Me.chkIdRelRisco = New VBLibrary.VB6CheckBox()
        Me.txCustoExame = New VBLibrary.VB6TextBox()
        Me.cmdPLst_006 = New VBLibrary.VB6CommandButton()
        Me.cmdPLst_005 = New VBLibrary.VB6CommandButton()
        Me.txCodEmpresa = New VBLibrary.VB6TextBox()
        Me.txNroFilial = New VBLibrary.VB6TextBox()
        Me.txNroMatric = New VBLibrary.VB6TextBox()
        Me.txNroRegistro = New VBLibrary.VB6TextBox()
        Me.cmdPLst_002 = New VBLibrary.VB6CommandButton()
        Me.txCodLotacao = New VBLibrary.VB6TextBox()
        Me.Label4 = New VBLibrary.VB6Label()
        Me.Label3 = New VBLibrary.VB6Label()
        Me.Label5 = New VBLibrary.VB6Label()
        Me.Label6 = New VBLibrary.VB6Label()
        Me.Label9 = New VBLibrary.VB6Label()
        Me.Label10 = New VBLibrary.VB6Label()
        Me.lblNomeLotacao = New VBLibrary.VB6Label()
        Me.cbTpRetorno = New VBLibrary.VB6ComboBox()
        Me.SSTab1 = New VBLibrary.VB6SSTab()
        Me.SSTab1_TabPage0 = New System.Windows.Forms.TabPage()
        Me.txObservacao = New VBLibrary.VB6TextBox()
        Me.SSTab1_TabPage1 = New System.Windows.Forms.TabPage()
        Me.txProcMedicos = New VBLibrary.VB6TextBox()
        Me.SSTab1_TabPage2 = New System.Windows.Forms.TabPage()
        Me.txObservacaoASO = New VBLibrary.VB6TextBox()
        Me.SSTab1_TabPage3 = New System.Windows.Forms.TabPage()
        Me.Frame2 = New VBLibrary.VB6Frame()
        Me.chkOrientacao = New VBLibrary.VB6CheckBox()
        Me.chkAberturaCAT = New VBLibrary.VB6CheckBox()
        Me.chkEncamTratamento = New VBLibrary.VB6CheckBox()
        Me.chkEncamPrevSocial = New VBLibrary.VB6CheckBox()
        Me.SSTab1_TabPage4 = New System.Windows.Forms.TabPage()
        Me.txObsProcMedTerap = New VBLibrary.VB6TextBox()
        Me.Frame1 = New VBLibrary.VB6Frame()
        Me.opReTesteCompl_000 = New VBLibrary.VB6OptionButton()
        Me.opReTesteCompl_001 = New VBLibrary.VB6OptionButton()
        Me.txMaterialBiologico = New VBLibrary.VB6TextBox()
        Me.txAnalise = New VBLibrary.VB6TextBox()
        Me.frOcup = New VBLibrary.VB6Frame()
        Me.opOcup_000 = New VBLibrary.VB6OptionButton()
        Me.opOcup_001 = New VBLibrary.VB6OptionButton()
        Me.frEst = New VBLibrary.VB6Frame()
        Me.opEst_001 = New VBLibrary.VB6OptionButton()
        Me.opEst_000 = New VBLibrary.VB6OptionButton()
        Me.frNor = New VBLibrary.VB6Frame()
        Me.opNor_000 = New VBLibrary.VB6OptionButton()
        Me.opNor_001 = New VBLibrary.VB6OptionButton()
        Me.frRef = New VBLibrary.VB6Frame()
        Me.opRef_002 = New VBLibrary.VB6OptionButton()
        Me.opRef_001 = New VBLibrary.VB6OptionButton()
        Me.opRef_000 = New VBLibrary.VB6OptionButton()
        Me.txCodExameMedico = New VBLibrary.VB6TextBox()
        Me.txParecer = New VBLibrary.VB6TextBox()
        Me.cmdPLst_001 = New VBLibrary.VB6CommandButton()
        Me.cmdPLst_000 = New VBLibrary.VB6CommandButton()
        Me.txeData = New VBLibrary.VB6MaskEdBox()
        Me.frInterpr = New VBLibrary.VB6Frame()
        Me.opInterpr_002 = New VBLibrary.VB6OptionButton()
        Me.opInterpr_001 = New VBLibrary.VB6OptionButton()
        Me.opInterpr_000 = New VBLibrary.VB6OptionButton()
        Me.cbTpExmOcup = New VBLibrary.VB6ComboBox()
        Me.txeDataVecto = New VBLibrary.VB6MaskEdBox()
        Me.Frame4 = New VBLibrary.VB6Frame()
        Me.txUnidade = New VBLibrary.VB6TextBox()
        Me.cmdPLst_007 = New VBLibrary.VB6CommandButton()
        Me.lblUnidade = New VBLibrary.VB6Label()
        Me.Label15 = New VBLibrary.VB6Label()
        Me.frMonitoracao = New VBLibrary.VB6Frame()
        Me.txedtIniMonitoracao = New VBLibrary.VB6MaskEdBox()
        Me.txedtFimMonitoracao = New VBLibrary.VB6MaskEdBox()
        Me.Label45 = New VBLibrary.VB6Label()
        Me.Label46 = New VBLibrary.VB6Label()
        Me.lblRetorno = New VBLibrary.VB6Label()
        Me.lblDataVecto = New VBLibrary.VB6Label()
        Me.Label11 = New VBLibrary.VB6Label()
        Me.Label12 = New VBLibrary.VB6Label()
        Me.lblTpExmOcup = New VBLibrary.VB6Label()
        Me.lblDenom = New VBLibrary.VB6Label()
        Me.Label1 = New VBLibrary.VB6Label()
        Me.Label7 = New VBLibrary.VB6Label()
        Me.lblParecer = New VBLibrary.VB6Label()
        Me.Label8 = New VBLibrary.VB6Label()
        Me.PL1 = New CRPLst80.PL()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Picture1.SuspendLayout()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Frame5.SuspendLayout()
        Me.frProcRealizado.SuspendLayout()
        Me.Frame3.SuspendLayout()
        CType(Me.SSTab1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SSTab1.SuspendLayout()
        Me.SSTab1_TabPage0.SuspendLayout()
        Me.SSTab1_TabPage1.SuspendLayout()
        Me.SSTab1_TabPage2.SuspendLayout()
        Me.SSTab1_TabPage3.SuspendLayout()
        Me.Frame2.SuspendLayout()
        Me.SSTab1_TabPage4.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.frOcup.SuspendLayout()
        Me.frEst.SuspendLayout()
        Me.frNor.SuspendLayout()
        Me.frRef.SuspendLayout()
        Me.frInterpr.SuspendLayout()
        Me.Frame4.SuspendLayout()
        Me.frMonitoracao.SuspendLayout()
        CType(Me.PL1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Picture1
        '
        Me.Picture1.AutoRedraw = True
        Me.Picture1.AutoSize = True
        Me.Picture1.BackColor = System.Drawing.SystemColors.Window
        Me.Picture1.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbFixedSingle
        Me.Picture1.Controls.Add(Me.Label14)
        Me.Picture1.Controls.Add(Me.Label13)
        Me.Picture1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Picture1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Picture1.Location = New System.Drawing.Point(0, 0)
        Me.Picture1.Name = "Picture1"
        Me.Picture1.Size = New System.Drawing.Size(834, 49)
        Me.Picture1.TabIndex = 31
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.SystemColors.Control
        Me.Label14.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.Location = New System.Drawing.Point(8, 4)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(301, 13)
        Me.Label14.TabIndex = 33
        Me.Label14.Text = "Edição Exames Médicos por Colaborador/Candidato"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.SystemColors.Control
        Me.Label13.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(24, 24)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(221, 13)
        Me.Label13.TabIndex = 32
        Me.Label13.Text = "Manutenção dos exames médicos efetuados."
        '
        'CRTBAR1
        '
        Me.CRTBAR1.Align = VBLibrary.VBRUN.AlignConstants.vbAlignTop
        Me.CRTBAR1.BackColor = System.Drawing.SystemColors.Control
        Me.CRTBAR1.Dock = System.Windows.Forms.DockStyle.Top
        Me.CRTBAR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CRTBAR1.Location = New System.Drawing.Point(0, 49)
        Me.CRTBAR1.Name = "CRTBAR1"
        Me.CRTBAR1.Size = New System.Drawing.Size(834, 39)
        Me.CRTBAR1.TabIndex = 34
        '
        'Frame5
        '
        Me.Frame5.BackColor = System.Drawing.SystemColors.Control
        Me.Frame5.Controls.Add(Me.cmdIncProx)
        Me.Frame5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame5.Location = New System.Drawing.Point(613, 402)
        Me.Frame5.Name = "Frame5"
        Me.Frame5.Size = New System.Drawing.Size(213, 41)
        Me.Frame5.TabIndex = 117
        Me.Frame5.TabStop = False
        '
        'cmdIncProx
        '
        Me.cmdIncProx.BackColor = System.Drawing.SystemColors.Control
        Me.cmdIncProx.Enabled = False
        Me.cmdIncProx.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdIncProx.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdIncProx.Location = New System.Drawing.Point(6, 12)
        Me.cmdIncProx.Name = "cmdIncProx"
        Me.cmdIncProx.Size = New System.Drawing.Size(198, 22)
        Me.cmdIncProx.TabIndex = 86
        Me.cmdIncProx.Text = "&Inclui Próximo Exame"
        Me.cmdIncProx.UseVisualStyleBackColor = False
        '
        'frProcRealizado
        '
        Me.frProcRealizado.BackColor = System.Drawing.SystemColors.Control
        Me.frProcRealizado.Controls.Add(Me.cmdPLst_003)
        Me.frProcRealizado.Controls.Add(Me.txProcRealizado)
        Me.frProcRealizado.Controls.Add(Me.lblProcDiag)
        Me.frProcRealizado.Controls.Add(Me.Label2)
        Me.frProcRealizado.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frProcRealizado.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frProcRealizado.Location = New System.Drawing.Point(613, 234)
        Me.frProcRealizado.Name = "frProcRealizado"
        Me.frProcRealizado.Size = New System.Drawing.Size(213, 101)
        Me.frProcRealizado.TabIndex = 115
        Me.frProcRealizado.TabStop = False
        '
        'cmdPLst_003
        '
        Me.cmdPLst_003.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPLst_003.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPLst_003.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPLst_003.Location = New System.Drawing.Point(182, 15)
        Me.cmdPLst_003.Name = "cmdPLst_003"
        Me.cmdPLst_003.Picture = CType(resources.GetObject("cmdPLst_003.Picture"), System.Drawing.Image)
        Me.cmdPLst_003.Size = New System.Drawing.Size(24, 22)
        Me.cmdPLst_003.TabIndex = 88
        Me.cmdPLst_003.Text = "..."
        Me.cmdPLst_003.UseVisualStyleBackColor = False
        '
        'txProcRealizado
        '
        Me.txProcRealizado.Enabled = False
        Me.txProcRealizado.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txProcRealizado.Location = New System.Drawing.Point(94, 16)
        Me.txProcRealizado.MaxLength = 8
        Me.txProcRealizado.Name = "txProcRealizado"
        Me.txProcRealizado.Size = New System.Drawing.Size(85, 20)
        Me.txProcRealizado.TabIndex = 77
        '
        'lblProcDiag
        '
        Me.lblProcDiag.BackColor = System.Drawing.SystemColors.Control
        Me.lblProcDiag.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.lblProcDiag.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProcDiag.ForeColor = System.Drawing.Color.Blue
        Me.lblProcDiag.Location = New System.Drawing.Point(7, 44)
        Me.lblProcDiag.Name = "lblProcDiag"
        Me.lblProcDiag.Size = New System.Drawing.Size(200, 50)
        Me.lblProcDiag.TabIndex = 89
        Me.lblProcDiag.Text = "lblProcDiag"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(12, 12)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(75, 27)
        Me.Label2.TabIndex = 79
        Me.Label2.Text = "Procedimento Diagnóstico"
        '
        'Frame3
        '
        Me.Frame3.BackColor = System.Drawing.SystemColors.Control
        Me.Frame3.Controls.Add(Me.cmdCustoExame)
        Me.Frame3.Controls.Add(Me.chkIdRelRisco)
        Me.Frame3.Controls.Add(Me.txCustoExame)
        Me.Frame3.Controls.Add(Me.cmdPLst_006)
        Me.Frame3.Controls.Add(Me.cmdPLst_005)
        Me.Frame3.Controls.Add(Me.txCodEmpresa)
        Me.Frame3.Controls.Add(Me.txNroFilial)
        Me.Frame3.Controls.Add(Me.txNroMatric)
        Me.Frame3.Controls.Add(Me.txNroRegistro)
        Me.Frame3.Controls.Add(Me.cmdPLst_002)
        Me.Frame3.Controls.Add(Me.txCodLotacao)
        Me.Frame3.Controls.Add(Me.Label4)
        Me.Frame3.Controls.Add(Me.Label3)
        Me.Frame3.Controls.Add(Me.Label5)
        Me.Frame3.Controls.Add(Me.Label6)
        Me.Frame3.Controls.Add(Me.Label9)
        Me.Frame3.Controls.Add(Me.Label10)
        Me.Frame3.Controls.Add(Me.lblNomeLotacao)
        Me.Frame3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame3.Location = New System.Drawing.Point(9, 470)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.Size = New System.Drawing.Size(817, 97)
        Me.Frame3.TabIndex = 113
        Me.Frame3.TabStop = False
        '
        'cmdCustoExame
        '
        Me.cmdCustoExame.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCustoExame.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCustoExame.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCustoExame.Location = New System.Drawing.Point(346, 68)
        Me.cmdCustoExame.Name = "cmdCustoExame"
        Me.cmdCustoExame.Size = New System.Drawing.Size(111, 21)
        Me.cmdCustoExame.TabIndex = 70
        Me.cmdCustoExame.Text = "Custo Detalhado"
        Me.cmdCustoExame.UseVisualStyleBackColor = False
        Me.cmdCustoExame.Visible = False
        '
        'chkIdRelRisco
        '
        Me.chkIdRelRisco.BackColor = System.Drawing.SystemColors.Control
        Me.chkIdRelRisco.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIdRelRisco.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkIdRelRisco.Location = New System.Drawing.Point(508, 72)
        Me.chkIdRelRisco.Name = "chkIdRelRisco"
        Me.chkIdRelRisco.Size = New System.Drawing.Size(224, 17)
        Me.chkIdRelRisco.TabIndex = 69
        Me.chkIdRelRisco.Text = "Exame Relacionado à Risco Ambiental"
        Me.chkIdRelRisco.UseVisualStyleBackColor = False
        '
        'txCustoExame
        '
        Me.txCustoExame.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txCustoExame.Location = New System.Drawing.Point(248, 69)
        Me.txCustoExame.MaxLength = 12
        Me.txCustoExame.Multiline = True
        Me.txCustoExame.Name = "txCustoExame"
        Me.txCustoExame.Size = New System.Drawing.Size(93, 19)
        Me.txCustoExame.TabIndex = 61
        Me.txCustoExame.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cmdPLst_006
        '
        Me.cmdPLst_006.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPLst_006.DisabledPicture = CType(resources.GetObject("cmdPLst_006.DisabledPicture"), System.Drawing.Image)
        Me.cmdPLst_006.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPLst_006.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPLst_006.Location = New System.Drawing.Point(148, 27)
        Me.cmdPLst_006.Name = "cmdPLst_006"
        Me.cmdPLst_006.Picture = CType(resources.GetObject("cmdPLst_006.Picture"), System.Drawing.Image)
        Me.cmdPLst_006.Size = New System.Drawing.Size(24, 22)
        Me.cmdPLst_006.TabIndex = 60
        Me.cmdPLst_006.Text = "..."
        Me.cmdPLst_006.UseVisualStyleBackColor = False
        '
        'cmdPLst_005
        '
        Me.cmdPLst_005.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPLst_005.DisabledPicture = CType(resources.GetObject("cmdPLst_005.DisabledPicture"), System.Drawing.Image)
        Me.cmdPLst_005.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPLst_005.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPLst_005.Location = New System.Drawing.Point(56, 27)
        Me.cmdPLst_005.Name = "cmdPLst_005"
        Me.cmdPLst_005.Picture = CType(resources.GetObject("cmdPLst_005.Picture"), System.Drawing.Image)
        Me.cmdPLst_005.Size = New System.Drawing.Size(24, 22)
        Me.cmdPLst_005.TabIndex = 59
        Me.cmdPLst_005.Text = "..."
        Me.cmdPLst_005.UseVisualStyleBackColor = False
        '
        'txCodEmpresa
        '
        Me.txCodEmpresa.Enabled = False
        Me.txCodEmpresa.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txCodEmpresa.Location = New System.Drawing.Point(8, 28)
        Me.txCodEmpresa.Name = "txCodEmpresa"
        Me.txCodEmpresa.Size = New System.Drawing.Size(45, 20)
        Me.txCodEmpresa.TabIndex = 58
        Me.txCodEmpresa.TabStop = False
        '
        'txNroFilial
        '
        Me.txNroFilial.Enabled = False
        Me.txNroFilial.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txNroFilial.Location = New System.Drawing.Point(96, 28)
        Me.txNroFilial.Name = "txNroFilial"
        Me.txNroFilial.Size = New System.Drawing.Size(49, 20)
        Me.txNroFilial.TabIndex = 57
        Me.txNroFilial.TabStop = False
        '
        'txNroMatric
        '
        Me.txNroMatric.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txNroMatric.Location = New System.Drawing.Point(8, 68)
        Me.txNroMatric.MaxLength = 9
        Me.txNroMatric.Name = "txNroMatric"
        Me.txNroMatric.Size = New System.Drawing.Size(93, 20)
        Me.txNroMatric.TabIndex = 56
        '
        'txNroRegistro
        '
        Me.txNroRegistro.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txNroRegistro.Location = New System.Drawing.Point(124, 68)
        Me.txNroRegistro.MaxLength = 9
        Me.txNroRegistro.Name = "txNroRegistro"
        Me.txNroRegistro.Size = New System.Drawing.Size(101, 20)
        Me.txNroRegistro.TabIndex = 55
        '
        'cmdPLst_002
        '
        Me.cmdPLst_002.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPLst_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPLst_002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPLst_002.Location = New System.Drawing.Point(328, 27)
        Me.cmdPLst_002.Name = "cmdPLst_002"
        Me.cmdPLst_002.Picture = CType(resources.GetObject("cmdPLst_002.Picture"), System.Drawing.Image)
        Me.cmdPLst_002.Size = New System.Drawing.Size(24, 22)
        Me.cmdPLst_002.TabIndex = 54
        Me.cmdPLst_002.Text = "..."
        Me.cmdPLst_002.UseVisualStyleBackColor = False
        '
        'txCodLotacao
        '
        Me.txCodLotacao.Enabled = False
        Me.txCodLotacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txCodLotacao.Location = New System.Drawing.Point(184, 28)
        Me.txCodLotacao.Name = "txCodLotacao"
        Me.txCodLotacao.Size = New System.Drawing.Size(141, 20)
        Me.txCodLotacao.TabIndex = 53
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(245, 53)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(84, 13)
        Me.Label4.TabIndex = 68
        Me.Label4.Text = "Custo do Exame"
        '
        'Label3
        '
        Me.Label3.Appearance = VBLibrary.VB6AppearanceConstants.vbFlat
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Window
        Me.Label3.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label3.Location = New System.Drawing.Point(5, 12)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(73, 13)
        Me.Label3.TabIndex = 67
        Me.Label3.Text = "Cod. Empresa"
        '
        'Label5
        '
        Me.Label5.Appearance = VBLibrary.VB6AppearanceConstants.vbFlat
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.SystemColors.Window
        Me.Label5.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label5.Location = New System.Drawing.Point(93, 12)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(50, 13)
        Me.Label5.TabIndex = 66
        Me.Label5.Text = "Nro. Filial"
        '
        'Label6
        '
        Me.Label6.Appearance = VBLibrary.VB6AppearanceConstants.vbFlat
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.SystemColors.Window
        Me.Label6.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label6.Location = New System.Drawing.Point(5, 52)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(75, 13)
        Me.Label6.TabIndex = 65
        Me.Label6.Text = "Nro. Matrícula"
        '
        'Label9
        '
        Me.Label9.Appearance = VBLibrary.VB6AppearanceConstants.vbFlat
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.SystemColors.Window
        Me.Label9.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label9.Location = New System.Drawing.Point(121, 52)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(46, 13)
        Me.Label9.TabIndex = 64
        Me.Label9.Text = "Registro"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(181, 12)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(46, 13)
        Me.Label10.TabIndex = 63
        Me.Label10.Text = "Lotação"
        '
        'lblNomeLotacao
        '
        Me.lblNomeLotacao.BackColor = System.Drawing.SystemColors.Control
        Me.lblNomeLotacao.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.lblNomeLotacao.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbFixedSingle
        Me.lblNomeLotacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNomeLotacao.ForeColor = System.Drawing.Color.Blue
        Me.lblNomeLotacao.Location = New System.Drawing.Point(356, 29)
        Me.lblNomeLotacao.Name = "lblNomeLotacao"
        Me.lblNomeLotacao.Size = New System.Drawing.Size(445, 19)
        Me.lblNomeLotacao.TabIndex = 62
        Me.lblNomeLotacao.Text = "lblNomeLotacao"
        '
        'cbTpRetorno
        '
        Me.cbTpRetorno.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbTpRetorno.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbTpRetorno.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbTpRetorno.Location = New System.Drawing.Point(569, 154)
        Me.cbTpRetorno.Name = "cbTpRetorno"
        Me.cbTpRetorno.Size = New System.Drawing.Size(153, 21)
        Me.cbTpRetorno.Style = VBLibrary.VBRUN.ComboBoxConstants.vbComboDropdownList
        Me.cbTpRetorno.TabIndex = 111
        '
        'SSTab1
        '
        Me.SSTab1.Controls.Add(Me.SSTab1_TabPage0)
        Me.SSTab1.Controls.Add(Me.SSTab1_TabPage1)
        Me.SSTab1.Controls.Add(Me.SSTab1_TabPage2)
        Me.SSTab1.Controls.Add(Me.SSTab1_TabPage3)
        Me.SSTab1.Controls.Add(Me.SSTab1_TabPage4)
        Me.SSTab1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1.ItemSize = New System.Drawing.Size(62, 20)
        Me.SSTab1.Location = New System.Drawing.Point(9, 318)
        Me.SSTab1.Multiline = True
        Me.SSTab1.Name = "SSTab1"
        Me.SSTab1.SelectedIndex = 0
        Me.SSTab1.ShowToolTips = True
        Me.SSTab1.Size = New System.Drawing.Size(593, 145)
        Me.SSTab1.SizeMode = System.Windows.Forms.TabSizeMode.FillToRight
        Me.SSTab1.Tab = 0
        Me.SSTab1.TabCaptionAlignment = System.Drawing.StringAlignment.Center
        Me.SSTab1.TabIndex = 110
        Me.SSTab1.TabMaxWidth = 0.0!
        '
        'SSTab1_TabPage0
        '
        Me.SSTab1_TabPage0.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage0.Controls.Add(Me.txObservacao)
        Me.SSTab1_TabPage0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage0.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage0.Name = "SSTab1_TabPage0"
        Me.SSTab1_TabPage0.Size = New System.Drawing.Size(585, 117)
        Me.SSTab1_TabPage0.TabIndex = 0
        Me.SSTab1_TabPage0.Text = "Observação"
        '
        'txObservacao
        '
        Me.txObservacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txObservacao.Location = New System.Drawing.Point(12, 12)
        Me.txObservacao.MaxLength = 1480
        Me.txObservacao.Multiline = True
        Me.txObservacao.Name = "txObservacao"
        Me.txObservacao.ScrollBars = VBLibrary.VBRUN.ScrollBarConstants.vbVertical
        Me.txObservacao.Size = New System.Drawing.Size(565, 97)
        Me.txObservacao.TabIndex = 42
        '
        'SSTab1_TabPage1
        '
        Me.SSTab1_TabPage1.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage1.Controls.Add(Me.txProcMedicos)
        Me.SSTab1_TabPage1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage1.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage1.Name = "SSTab1_TabPage1"
        Me.SSTab1_TabPage1.Size = New System.Drawing.Size(585, 117)
        Me.SSTab1_TabPage1.TabIndex = 1
        Me.SSTab1_TabPage1.Text = "Procedimentos Médicos"
        '
        'txProcMedicos
        '
        Me.txProcMedicos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txProcMedicos.Location = New System.Drawing.Point(12, 12)
        Me.txProcMedicos.MaxLength = 1480
        Me.txProcMedicos.Multiline = True
        Me.txProcMedicos.Name = "txProcMedicos"
        Me.txProcMedicos.ScrollBars = VBLibrary.VBRUN.ScrollBarConstants.vbVertical
        Me.txProcMedicos.Size = New System.Drawing.Size(565, 97)
        Me.txProcMedicos.TabIndex = 43
        '
        'SSTab1_TabPage2
        '
        Me.SSTab1_TabPage2.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage2.Controls.Add(Me.txObservacaoASO)
        Me.SSTab1_TabPage2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage2.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage2.Name = "SSTab1_TabPage2"
        Me.SSTab1_TabPage2.Size = New System.Drawing.Size(585, 117)
        Me.SSTab1_TabPage2.TabIndex = 2
        Me.SSTab1_TabPage2.Text = "Observação (Impressa no ASO)"
        '
        'txObservacaoASO
        '
        Me.txObservacaoASO.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txObservacaoASO.Location = New System.Drawing.Point(12, 12)
        Me.txObservacaoASO.MaxLength = 1480
        Me.txObservacaoASO.Multiline = True
        Me.txObservacaoASO.Name = "txObservacaoASO"
        Me.txObservacaoASO.ScrollBars = VBLibrary.VBRUN.ScrollBarConstants.vbVertical
        Me.txObservacaoASO.Size = New System.Drawing.Size(565, 97)
        Me.txObservacaoASO.TabIndex = 44
        '
        'SSTab1_TabPage3
        '
        Me.SSTab1_TabPage3.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage3.Controls.Add(Me.Frame2)
        Me.SSTab1_TabPage3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage3.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage3.Name = "SSTab1_TabPage3"
        Me.SSTab1_TabPage3.Size = New System.Drawing.Size(585, 117)
        Me.SSTab1_TabPage3.TabIndex = 3
        Me.SSTab1_TabPage3.Text = "Providências"
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.chkOrientacao)
        Me.Frame2.Controls.Add(Me.chkAberturaCAT)
        Me.Frame2.Controls.Add(Me.chkEncamTratamento)
        Me.Frame2.Controls.Add(Me.chkEncamPrevSocial)
        Me.Frame2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(12, 8)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Size = New System.Drawing.Size(565, 101)
        Me.Frame2.TabIndex = 47
        Me.Frame2.TabStop = False
        '
        'chkOrientacao
        '
        Me.chkOrientacao.BackColor = System.Drawing.SystemColors.Control
        Me.chkOrientacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkOrientacao.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkOrientacao.Location = New System.Drawing.Point(16, 16)
        Me.chkOrientacao.Name = "chkOrientacao"
        Me.chkOrientacao.Size = New System.Drawing.Size(249, 16)
        Me.chkOrientacao.TabIndex = 51
        Me.chkOrientacao.Text = "Orientação"
        Me.chkOrientacao.UseVisualStyleBackColor = False
        '
        'chkAberturaCAT
        '
        Me.chkAberturaCAT.BackColor = System.Drawing.SystemColors.Control
        Me.chkAberturaCAT.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkAberturaCAT.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkAberturaCAT.Location = New System.Drawing.Point(16, 36)
        Me.chkAberturaCAT.Name = "chkAberturaCAT"
        Me.chkAberturaCAT.Size = New System.Drawing.Size(249, 16)
        Me.chkAberturaCAT.TabIndex = 50
        Me.chkAberturaCAT.Text = "Abertura CAT"
        Me.chkAberturaCAT.UseVisualStyleBackColor = False
        '
        'chkEncamTratamento
        '
        Me.chkEncamTratamento.BackColor = System.Drawing.SystemColors.Control
        Me.chkEncamTratamento.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkEncamTratamento.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkEncamTratamento.Location = New System.Drawing.Point(16, 56)
        Me.chkEncamTratamento.Name = "chkEncamTratamento"
        Me.chkEncamTratamento.Size = New System.Drawing.Size(249, 16)
        Me.chkEncamTratamento.TabIndex = 49
        Me.chkEncamTratamento.Text = "Encaminhamento Tratamento"
        Me.chkEncamTratamento.UseVisualStyleBackColor = False
        '
        'chkEncamPrevSocial
        '
        Me.chkEncamPrevSocial.BackColor = System.Drawing.SystemColors.Control
        Me.chkEncamPrevSocial.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkEncamPrevSocial.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkEncamPrevSocial.Location = New System.Drawing.Point(16, 76)
        Me.chkEncamPrevSocial.Name = "chkEncamPrevSocial"
        Me.chkEncamPrevSocial.Size = New System.Drawing.Size(249, 16)
        Me.chkEncamPrevSocial.TabIndex = 48
        Me.chkEncamPrevSocial.Text = "Encaminhamento Previdência Social"
        Me.chkEncamPrevSocial.UseVisualStyleBackColor = False
        '
        'SSTab1_TabPage4
        '
        Me.SSTab1_TabPage4.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage4.Controls.Add(Me.txObsProcMedTerap)
        Me.SSTab1_TabPage4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage4.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage4.Name = "SSTab1_TabPage4"
        Me.SSTab1_TabPage4.Size = New System.Drawing.Size(585, 117)
        Me.SSTab1_TabPage4.TabIndex = 4
        Me.SSTab1_TabPage4.Text = "Obs.Proc.Médico Terapeutico"
        '
        'txObsProcMedTerap
        '
        Me.txObsProcMedTerap.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txObsProcMedTerap.Location = New System.Drawing.Point(12, 12)
        Me.txObsProcMedTerap.MaxLength = 999
        Me.txObsProcMedTerap.Multiline = True
        Me.txObsProcMedTerap.Name = "txObsProcMedTerap"
        Me.txObsProcMedTerap.ScrollBars = VBLibrary.VBRUN.ScrollBarConstants.vbVertical
        Me.txObsProcMedTerap.Size = New System.Drawing.Size(565, 97)
        Me.txObsProcMedTerap.TabIndex = 87
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.opReTesteCompl_000)
        Me.Frame1.Controls.Add(Me.opReTesteCompl_001)
        Me.Frame1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(713, 181)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Size = New System.Drawing.Size(113, 50)
        Me.Frame1.TabIndex = 107
        Me.Frame1.TabStop = False
        '
        'opReTesteCompl_000
        '
        Me.opReTesteCompl_000.BackColor = System.Drawing.SystemColors.Control
        Me.opReTesteCompl_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opReTesteCompl_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opReTesteCompl_000.Location = New System.Drawing.Point(8, 12)
        Me.opReTesteCompl_000.Name = "opReTesteCompl_000"
        Me.opReTesteCompl_000.Size = New System.Drawing.Size(87, 16)
        Me.opReTesteCompl_000.TabIndex = 37
        Me.opReTesteCompl_000.TabStop = True
        Me.opReTesteCompl_000.Text = "Re_Teste"
        Me.opReTesteCompl_000.UseVisualStyleBackColor = False
        '
        'opReTesteCompl_001
        '
        Me.opReTesteCompl_001.BackColor = System.Drawing.SystemColors.Control
        Me.opReTesteCompl_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opReTesteCompl_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opReTesteCompl_001.Location = New System.Drawing.Point(8, 28)
        Me.opReTesteCompl_001.Name = "opReTesteCompl_001"
        Me.opReTesteCompl_001.Size = New System.Drawing.Size(100, 16)
        Me.opReTesteCompl_001.TabIndex = 36
        Me.opReTesteCompl_001.TabStop = True
        Me.opReTesteCompl_001.Text = "Complementar"
        Me.opReTesteCompl_001.UseVisualStyleBackColor = False
        '
        'txMaterialBiologico
        '
        Me.txMaterialBiologico.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txMaterialBiologico.Location = New System.Drawing.Point(9, 250)
        Me.txMaterialBiologico.MaxLength = 40
        Me.txMaterialBiologico.Name = "txMaterialBiologico"
        Me.txMaterialBiologico.Size = New System.Drawing.Size(589, 20)
        Me.txMaterialBiologico.TabIndex = 105
        '
        'txAnalise
        '
        Me.txAnalise.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txAnalise.Location = New System.Drawing.Point(9, 290)
        Me.txAnalise.MaxLength = 40
        Me.txAnalise.Name = "txAnalise"
        Me.txAnalise.Size = New System.Drawing.Size(589, 20)
        Me.txAnalise.TabIndex = 103
        '
        'frOcup
        '
        Me.frOcup.BackColor = System.Drawing.SystemColors.Control
        Me.frOcup.Controls.Add(Me.opOcup_000)
        Me.frOcup.Controls.Add(Me.opOcup_001)
        Me.frOcup.Enabled = False
        Me.frOcup.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frOcup.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frOcup.Location = New System.Drawing.Point(593, 182)
        Me.frOcup.Name = "frOcup"
        Me.frOcup.Size = New System.Drawing.Size(113, 46)
        Me.frOcup.TabIndex = 102
        Me.frOcup.TabStop = False
        Me.frOcup.Text = "Ocupacional"
        '
        'opOcup_000
        '
        Me.opOcup_000.BackColor = System.Drawing.SystemColors.Control
        Me.opOcup_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opOcup_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opOcup_000.Location = New System.Drawing.Point(10, 20)
        Me.opOcup_000.Name = "opOcup_000"
        Me.opOcup_000.Size = New System.Drawing.Size(46, 16)
        Me.opOcup_000.TabIndex = 26
        Me.opOcup_000.TabStop = True
        Me.opOcup_000.Text = "Sim"
        Me.opOcup_000.UseVisualStyleBackColor = False
        '
        'opOcup_001
        '
        Me.opOcup_001.BackColor = System.Drawing.SystemColors.Control
        Me.opOcup_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opOcup_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opOcup_001.Location = New System.Drawing.Point(60, 20)
        Me.opOcup_001.Name = "opOcup_001"
        Me.opOcup_001.Size = New System.Drawing.Size(48, 16)
        Me.opOcup_001.TabIndex = 25
        Me.opOcup_001.TabStop = True
        Me.opOcup_001.Text = "Não"
        Me.opOcup_001.UseVisualStyleBackColor = False
        '
        'frEst
        '
        Me.frEst.BackColor = System.Drawing.SystemColors.Control
        Me.frEst.Controls.Add(Me.opEst_001)
        Me.frEst.Controls.Add(Me.opEst_000)
        Me.frEst.Enabled = False
        Me.frEst.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frEst.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frEst.Location = New System.Drawing.Point(409, 182)
        Me.frEst.Name = "frEst"
        Me.frEst.Size = New System.Drawing.Size(177, 46)
        Me.frEst.TabIndex = 101
        Me.frEst.TabStop = False
        Me.frEst.Text = "Estável/Agravamento"
        '
        'opEst_001
        '
        Me.opEst_001.BackColor = System.Drawing.SystemColors.Control
        Me.opEst_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opEst_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opEst_001.Location = New System.Drawing.Point(83, 20)
        Me.opEst_001.Name = "opEst_001"
        Me.opEst_001.Size = New System.Drawing.Size(89, 17)
        Me.opEst_001.TabIndex = 23
        Me.opEst_001.TabStop = True
        Me.opEst_001.Text = "Agravamento"
        Me.opEst_001.UseVisualStyleBackColor = False
        '
        'opEst_000
        '
        Me.opEst_000.BackColor = System.Drawing.SystemColors.Control
        Me.opEst_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opEst_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opEst_000.Location = New System.Drawing.Point(12, 20)
        Me.opEst_000.Name = "opEst_000"
        Me.opEst_000.Size = New System.Drawing.Size(65, 16)
        Me.opEst_000.TabIndex = 22
        Me.opEst_000.TabStop = True
        Me.opEst_000.Text = "Estável"
        Me.opEst_000.UseVisualStyleBackColor = False
        '
        'frNor
        '
        Me.frNor.BackColor = System.Drawing.SystemColors.Control
        Me.frNor.Controls.Add(Me.opNor_000)
        Me.frNor.Controls.Add(Me.opNor_001)
        Me.frNor.Enabled = False
        Me.frNor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frNor.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frNor.Location = New System.Drawing.Point(249, 182)
        Me.frNor.Name = "frNor"
        Me.frNor.Size = New System.Drawing.Size(153, 46)
        Me.frNor.TabIndex = 100
        Me.frNor.TabStop = False
        Me.frNor.Text = "Normal/Alterado"
        '
        'opNor_000
        '
        Me.opNor_000.BackColor = System.Drawing.SystemColors.Control
        Me.opNor_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opNor_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opNor_000.Location = New System.Drawing.Point(12, 20)
        Me.opNor_000.Name = "opNor_000"
        Me.opNor_000.Size = New System.Drawing.Size(64, 16)
        Me.opNor_000.TabIndex = 20
        Me.opNor_000.TabStop = True
        Me.opNor_000.Text = "Normal"
        Me.opNor_000.UseVisualStyleBackColor = False
        '
        'opNor_001
        '
        Me.opNor_001.BackColor = System.Drawing.SystemColors.Control
        Me.opNor_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opNor_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opNor_001.Location = New System.Drawing.Point(80, 20)
        Me.opNor_001.Name = "opNor_001"
        Me.opNor_001.Size = New System.Drawing.Size(70, 16)
        Me.opNor_001.TabIndex = 19
        Me.opNor_001.TabStop = True
        Me.opNor_001.Text = "Alterado"
        Me.opNor_001.UseVisualStyleBackColor = False
        '
        'frRef
        '
        Me.frRef.BackColor = System.Drawing.SystemColors.Control
        Me.frRef.Controls.Add(Me.opRef_002)
        Me.frRef.Controls.Add(Me.opRef_001)
        Me.frRef.Controls.Add(Me.opRef_000)
        Me.frRef.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frRef.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frRef.Location = New System.Drawing.Point(9, 182)
        Me.frRef.Name = "frRef"
        Me.frRef.Size = New System.Drawing.Size(233, 46)
        Me.frRef.TabIndex = 99
        Me.frRef.TabStop = False
        Me.frRef.Text = "Refefência ou Sequencial"
        '
        'opRef_002
        '
        Me.opRef_002.BackColor = System.Drawing.SystemColors.Control
        Me.opRef_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opRef_002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opRef_002.Location = New System.Drawing.Point(184, 20)
        Me.opRef_002.Name = "opRef_002"
        Me.opRef_002.Size = New System.Drawing.Size(45, 17)
        Me.opRef_002.TabIndex = 40
        Me.opRef_002.TabStop = True
        Me.opRef_002.Text = "NA"
        Me.ToolTip1.SetToolTip(Me.opRef_002, "Não Aplicável")
        Me.opRef_002.UseVisualStyleBackColor = False
        '
        'opRef_001
        '
        Me.opRef_001.BackColor = System.Drawing.SystemColors.Control
        Me.opRef_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opRef_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opRef_001.Location = New System.Drawing.Point(97, 20)
        Me.opRef_001.Name = "opRef_001"
        Me.opRef_001.Size = New System.Drawing.Size(81, 17)
        Me.opRef_001.TabIndex = 17
        Me.opRef_001.TabStop = True
        Me.opRef_001.Text = "Sequencial"
        Me.opRef_001.UseVisualStyleBackColor = False
        '
        'opRef_000
        '
        Me.opRef_000.BackColor = System.Drawing.SystemColors.Control
        Me.opRef_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opRef_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opRef_000.Location = New System.Drawing.Point(10, 20)
        Me.opRef_000.Name = "opRef_000"
        Me.opRef_000.Size = New System.Drawing.Size(81, 17)
        Me.opRef_000.TabIndex = 16
        Me.opRef_000.TabStop = True
        Me.opRef_000.Text = "Referência"
        Me.opRef_000.UseVisualStyleBackColor = False
        '
        'txCodExameMedico
        '
        Me.txCodExameMedico.Enabled = False
        Me.txCodExameMedico.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txCodExameMedico.Location = New System.Drawing.Point(9, 110)
        Me.txCodExameMedico.MaxLength = 10
        Me.txCodExameMedico.Name = "txCodExameMedico"
        Me.txCodExameMedico.Size = New System.Drawing.Size(100, 20)
        Me.txCodExameMedico.TabIndex = 95
        Me.txCodExameMedico.TabStop = False
        '
        'txParecer
        '
        Me.txParecer.Enabled = False
        Me.txParecer.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txParecer.Location = New System.Drawing.Point(273, 154)
        Me.txParecer.MaxLength = 35
        Me.txParecer.Name = "txParecer"
        Me.txParecer.Size = New System.Drawing.Size(39, 20)
        Me.txParecer.TabIndex = 91
        Me.txParecer.TabStop = False
        '
        'cmdPLst_001
        '
        Me.cmdPLst_001.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPLst_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPLst_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPLst_001.Location = New System.Drawing.Point(316, 153)
        Me.cmdPLst_001.Name = "cmdPLst_001"
        Me.cmdPLst_001.Picture = CType(resources.GetObject("cmdPLst_001.Picture"), System.Drawing.Image)
        Me.cmdPLst_001.Size = New System.Drawing.Size(24, 22)
        Me.cmdPLst_001.TabIndex = 89
        Me.cmdPLst_001.Text = "..."
        Me.cmdPLst_001.UseVisualStyleBackColor = False
        '
        'cmdPLst_000
        '
        Me.cmdPLst_000.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPLst_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPLst_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPLst_000.Location = New System.Drawing.Point(113, 109)
        Me.cmdPLst_000.Name = "cmdPLst_000"
        Me.cmdPLst_000.Picture = CType(resources.GetObject("cmdPLst_000.Picture"), System.Drawing.Image)
        Me.cmdPLst_000.Size = New System.Drawing.Size(24, 22)
        Me.cmdPLst_000.TabIndex = 86
        Me.cmdPLst_000.Text = "..."
        Me.cmdPLst_000.UseVisualStyleBackColor = False
        '
        'txeData
        '
        Me.txeData.AllowPromptAsInput = False
        Me.txeData.ClipMode = VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
        Me.txeData.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.txeData.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txeData.HidePromptOnLeave = True
        Me.txeData.Location = New System.Drawing.Point(9, 154)
        Me.txeData.Mask = "##/##/####"
        Me.txeData.Name = "txeData"
        Me.txeData.ResetOnPrompt = False
        Me.txeData.ResetOnSpace = False
        Me.txeData.Size = New System.Drawing.Size(85, 20)
        Me.txeData.TabIndex = 87
        Me.txeData.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'frInterpr
        '
        Me.frInterpr.BackColor = System.Drawing.SystemColors.Control
        Me.frInterpr.Controls.Add(Me.opInterpr_002)
        Me.frInterpr.Controls.Add(Me.opInterpr_001)
        Me.frInterpr.Controls.Add(Me.opInterpr_000)
        Me.frInterpr.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frInterpr.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frInterpr.Location = New System.Drawing.Point(613, 341)
        Me.frInterpr.Name = "frInterpr"
        Me.frInterpr.Size = New System.Drawing.Size(213, 43)
        Me.frInterpr.TabIndex = 96
        Me.frInterpr.TabStop = False
        Me.frInterpr.Text = "Interpretação"
        '
        'opInterpr_002
        '
        Me.opInterpr_002.BackColor = System.Drawing.SystemColors.Control
        Me.opInterpr_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opInterpr_002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opInterpr_002.Location = New System.Drawing.Point(145, 19)
        Me.opInterpr_002.Name = "opInterpr_002"
        Me.opInterpr_002.Size = New System.Drawing.Size(58, 17)
        Me.opInterpr_002.TabIndex = 78
        Me.opInterpr_002.TabStop = True
        Me.opInterpr_002.Text = "S.C.+"
        Me.opInterpr_002.UseVisualStyleBackColor = False
        '
        'opInterpr_001
        '
        Me.opInterpr_001.BackColor = System.Drawing.SystemColors.Control
        Me.opInterpr_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opInterpr_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opInterpr_001.Location = New System.Drawing.Point(89, 19)
        Me.opInterpr_001.Name = "opInterpr_001"
        Me.opInterpr_001.Size = New System.Drawing.Size(51, 17)
        Me.opInterpr_001.TabIndex = 4
        Me.opInterpr_001.TabStop = True
        Me.opInterpr_001.Text = "S.C."
        Me.opInterpr_001.UseVisualStyleBackColor = False
        '
        'opInterpr_000
        '
        Me.opInterpr_000.BackColor = System.Drawing.SystemColors.Control
        Me.opInterpr_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opInterpr_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opInterpr_000.Location = New System.Drawing.Point(25, 19)
        Me.opInterpr_000.Name = "opInterpr_000"
        Me.opInterpr_000.Size = New System.Drawing.Size(51, 17)
        Me.opInterpr_000.TabIndex = 3
        Me.opInterpr_000.TabStop = True
        Me.opInterpr_000.Text = "E.E."
        Me.opInterpr_000.UseVisualStyleBackColor = False
        '
        'cbTpExmOcup
        '
        Me.cbTpExmOcup.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbTpExmOcup.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbTpExmOcup.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbTpExmOcup.Location = New System.Drawing.Point(109, 154)
        Me.cbTpExmOcup.Name = "cbTpExmOcup"
        Me.cbTpExmOcup.Size = New System.Drawing.Size(153, 21)
        Me.cbTpExmOcup.Style = VBLibrary.VBRUN.ComboBoxConstants.vbComboDropdownList
        Me.cbTpExmOcup.TabIndex = 88
        '
        'txeDataVecto
        '
        Me.txeDataVecto.AllowPromptAsInput = False
        Me.txeDataVecto.ClipMode = VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
        Me.txeDataVecto.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.txeDataVecto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txeDataVecto.HidePromptOnLeave = True
        Me.txeDataVecto.Location = New System.Drawing.Point(733, 154)
        Me.txeDataVecto.Mask = "##/##/####"
        Me.txeDataVecto.Name = "txeDataVecto"
        Me.txeDataVecto.ResetOnPrompt = False
        Me.txeDataVecto.ResetOnSpace = False
        Me.txeDataVecto.Size = New System.Drawing.Size(85, 20)
        Me.txeDataVecto.TabIndex = 109
        Me.txeDataVecto.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'Frame4
        '
        Me.Frame4.BackColor = System.Drawing.SystemColors.Control
        Me.Frame4.Controls.Add(Me.txUnidade)
        Me.Frame4.Controls.Add(Me.cmdPLst_007)
        Me.Frame4.Controls.Add(Me.lblUnidade)
        Me.Frame4.Controls.Add(Me.Label15)
        Me.Frame4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame4.Location = New System.Drawing.Point(381, 350)
        Me.Frame4.Name = "Frame4"
        Me.Frame4.Size = New System.Drawing.Size(209, 81)
        Me.Frame4.TabIndex = 116
        Me.Frame4.TabStop = False
        Me.Frame4.Text = "Código Unidade Atendimento no CNES"
        Me.Frame4.Visible = False
        '
        'txUnidade
        '
        Me.txUnidade.Enabled = False
        Me.txUnidade.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txUnidade.Location = New System.Drawing.Point(52, 24)
        Me.txUnidade.Name = "txUnidade"
        Me.txUnidade.Size = New System.Drawing.Size(69, 20)
        Me.txUnidade.TabIndex = 82
        Me.txUnidade.TabStop = False
        '
        'cmdPLst_007
        '
        Me.cmdPLst_007.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPLst_007.DisabledPicture = CType(resources.GetObject("cmdPLst_007.DisabledPicture"), System.Drawing.Image)
        Me.cmdPLst_007.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPLst_007.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPLst_007.Location = New System.Drawing.Point(124, 24)
        Me.cmdPLst_007.Name = "cmdPLst_007"
        Me.cmdPLst_007.Picture = CType(resources.GetObject("cmdPLst_007.Picture"), System.Drawing.Image)
        Me.cmdPLst_007.Size = New System.Drawing.Size(19, 19)
        Me.cmdPLst_007.TabIndex = 81
        Me.cmdPLst_007.Text = "..."
        Me.cmdPLst_007.UseVisualStyleBackColor = False
        '
        'lblUnidade
        '
        Me.lblUnidade.BackColor = System.Drawing.SystemColors.Control
        Me.lblUnidade.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbFixedSingle
        Me.lblUnidade.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUnidade.ForeColor = System.Drawing.Color.Blue
        Me.lblUnidade.Location = New System.Drawing.Point(8, 52)
        Me.lblUnidade.Name = "lblUnidade"
        Me.lblUnidade.Size = New System.Drawing.Size(191, 17)
        Me.lblUnidade.TabIndex = 84
        Me.lblUnidade.Text = "lblUnidade"
        '
        'Label15
        '
        Me.Label15.Appearance = VBLibrary.VB6AppearanceConstants.vbFlat
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.SystemColors.Window
        Me.Label15.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label15.Location = New System.Drawing.Point(8, 27)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(47, 13)
        Me.Label15.TabIndex = 83
        Me.Label15.Text = "Unidade"
        '
        'frMonitoracao
        '
        Me.frMonitoracao.BackColor = System.Drawing.SystemColors.Control
        Me.frMonitoracao.Controls.Add(Me.txedtIniMonitoracao)
        Me.frMonitoracao.Controls.Add(Me.txedtFimMonitoracao)
        Me.frMonitoracao.Controls.Add(Me.Label45)
        Me.frMonitoracao.Controls.Add(Me.Label46)
        Me.frMonitoracao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frMonitoracao.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frMonitoracao.Location = New System.Drawing.Point(165, 386)
        Me.frMonitoracao.Name = "frMonitoracao"
        Me.frMonitoracao.Size = New System.Drawing.Size(413, 41)
        Me.frMonitoracao.TabIndex = 114
        Me.frMonitoracao.TabStop = False
        Me.frMonitoracao.Text = "Monitoração Biológica (eSocial)"
        '
        'txedtIniMonitoracao
        '
        Me.txedtIniMonitoracao.AllowPromptAsInput = False
        Me.txedtIniMonitoracao.ClipMode = VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
        Me.txedtIniMonitoracao.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.txedtIniMonitoracao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txedtIniMonitoracao.HidePromptOnLeave = True
        Me.txedtIniMonitoracao.Location = New System.Drawing.Point(108, 16)
        Me.txedtIniMonitoracao.Mask = "##/##/####"
        Me.txedtIniMonitoracao.Name = "txedtIniMonitoracao"
        Me.txedtIniMonitoracao.ResetOnPrompt = False
        Me.txedtIniMonitoracao.ResetOnSpace = False
        Me.txedtIniMonitoracao.Size = New System.Drawing.Size(89, 20)
        Me.txedtIniMonitoracao.TabIndex = 72
        Me.txedtIniMonitoracao.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'txedtFimMonitoracao
        '
        Me.txedtFimMonitoracao.AllowPromptAsInput = False
        Me.txedtFimMonitoracao.ClipMode = VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
        Me.txedtFimMonitoracao.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.txedtFimMonitoracao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txedtFimMonitoracao.HidePromptOnLeave = True
        Me.txedtFimMonitoracao.Location = New System.Drawing.Point(312, 16)
        Me.txedtFimMonitoracao.Mask = "##/##/####"
        Me.txedtFimMonitoracao.Name = "txedtFimMonitoracao"
        Me.txedtFimMonitoracao.ResetOnPrompt = False
        Me.txedtFimMonitoracao.ResetOnSpace = False
        Me.txedtFimMonitoracao.Size = New System.Drawing.Size(89, 20)
        Me.txedtFimMonitoracao.TabIndex = 73
        Me.txedtFimMonitoracao.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'Label45
        '
        Me.Label45.Appearance = VBLibrary.VB6AppearanceConstants.vbFlat
        Me.Label45.AutoSize = True
        Me.Label45.BackColor = System.Drawing.SystemColors.Window
        Me.Label45.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label45.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label45.Location = New System.Drawing.Point(12, 16)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(96, 13)
        Me.Label45.TabIndex = 75
        Me.Label45.Text = "Início Monitoração"
        '
        'Label46
        '
        Me.Label46.Appearance = VBLibrary.VB6AppearanceConstants.vbFlat
        Me.Label46.AutoSize = True
        Me.Label46.BackColor = System.Drawing.SystemColors.Window
        Me.Label46.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label46.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label46.Location = New System.Drawing.Point(220, 16)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(91, 13)
        Me.Label46.TabIndex = 74
        Me.Label46.Text = "Final Monitoração"
        '
        'lblRetorno
        '
        Me.lblRetorno.AutoSize = True
        Me.lblRetorno.BackColor = System.Drawing.SystemColors.Control
        Me.lblRetorno.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.lblRetorno.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRetorno.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblRetorno.Location = New System.Drawing.Point(566, 138)
        Me.lblRetorno.Name = "lblRetorno"
        Me.lblRetorno.Size = New System.Drawing.Size(45, 13)
        Me.lblRetorno.TabIndex = 112
        Me.lblRetorno.Text = "Retorno"
        '
        'lblDataVecto
        '
        Me.lblDataVecto.AutoSize = True
        Me.lblDataVecto.BackColor = System.Drawing.SystemColors.Control
        Me.lblDataVecto.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.lblDataVecto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDataVecto.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDataVecto.Location = New System.Drawing.Point(730, 138)
        Me.lblDataVecto.Name = "lblDataVecto"
        Me.lblDataVecto.Size = New System.Drawing.Size(73, 13)
        Me.lblDataVecto.TabIndex = 108
        Me.lblDataVecto.Text = "Vecto. Exame"
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.SystemColors.Control
        Me.Label11.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(6, 234)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(135, 14)
        Me.Label11.TabIndex = 106
        Me.Label11.Text = "Material Biológico"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.SystemColors.Control
        Me.Label12.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(7, 274)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(41, 13)
        Me.Label12.TabIndex = 104
        Me.Label12.Text = "Análise"
        '
        'lblTpExmOcup
        '
        Me.lblTpExmOcup.AutoSize = True
        Me.lblTpExmOcup.BackColor = System.Drawing.SystemColors.Control
        Me.lblTpExmOcup.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.lblTpExmOcup.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTpExmOcup.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTpExmOcup.Location = New System.Drawing.Point(106, 138)
        Me.lblTpExmOcup.Name = "lblTpExmOcup"
        Me.lblTpExmOcup.Size = New System.Drawing.Size(126, 13)
        Me.lblTpExmOcup.TabIndex = 98
        Me.lblTpExmOcup.Text = "Tipo Exame Ocupacional"
        '
        'lblDenom
        '
        Me.lblDenom.BackColor = System.Drawing.SystemColors.Control
        Me.lblDenom.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.lblDenom.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbFixedSingle
        Me.lblDenom.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDenom.ForeColor = System.Drawing.Color.Blue
        Me.lblDenom.Location = New System.Drawing.Point(142, 110)
        Me.lblDenom.Name = "lblDenom"
        Me.lblDenom.Size = New System.Drawing.Size(680, 18)
        Me.lblDenom.TabIndex = 97
        Me.lblDenom.Text = "lblDenom"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(270, 138)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(44, 13)
        Me.Label1.TabIndex = 94
        Me.Label1.Text = "Parecer"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(6, 138)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(65, 13)
        Me.Label7.TabIndex = 93
        Me.Label7.Text = "Data Exame"
        '
        'lblParecer
        '
        Me.lblParecer.BackColor = System.Drawing.SystemColors.Control
        Me.lblParecer.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbFixedSingle
        Me.lblParecer.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblParecer.ForeColor = System.Drawing.Color.Blue
        Me.lblParecer.Location = New System.Drawing.Point(345, 154)
        Me.lblParecer.Name = "lblParecer"
        Me.lblParecer.Size = New System.Drawing.Size(215, 21)
        Me.lblParecer.TabIndex = 92
        Me.lblParecer.Text = "lblParecer"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(6, 94)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(90, 13)
        Me.Label8.TabIndex = 90
        Me.Label8.Text = "Código do Exame"
        '
        'PL1
        '
        Me.PL1.BackColor = System.Drawing.SystemColors.Control
        Me.PL1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PL1.InvisibleAtRuntime = True
        Me.PL1.KeyPreview = True
        Me.PL1.Location = New System.Drawing.Point(623, 449)
        Me.PL1.Name = "PL1"
        Me.PL1.Size = New System.Drawing.Size(22, 22)
        Me.PL1.TabIndex = 118
        '
        'f76ExamePorColabEditaNew
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.vbFixedSingle
        Me.ClientSize = New System.Drawing.Size(834, 575)
        Me.Controls.Add(Me.PL1)
        Me.Controls.Add(Me.Frame5)
        Me.Controls.Add(Me.frProcRealizado)
        Me.Controls.Add(Me.Frame3)
        Me.Controls.Add(Me.cbTpRetorno)
        Me.Controls.Add(Me.SSTab1)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.txMaterialBiologico)
        Me.Controls.Add(Me.txAnalise)
        Me.Controls.Add(Me.frOcup)
        Me.Controls.Add(Me.frEst)
        Me.Controls.Add(Me.frNor)
        Me.Controls.Add(Me.frRef)
        Me.Controls.Add(Me.txCodExameMedico)
        Me.Controls.Add(Me.txParecer)
        Me.Controls.Add(Me.cmdPLst_001)
        Me.Controls.Add(Me.cmdPLst_000)
        Me.Controls.Add(Me.txeData)
        Me.Controls.Add(Me.frInterpr)
        Me.Controls.Add(Me.cbTpExmOcup)
        Me.Controls.Add(Me.txeDataVecto)
        Me.Controls.Add(Me.Frame4)
        Me.Controls.Add(Me.frMonitoracao)
        Me.Controls.Add(Me.lblRetorno)
        Me.Controls.Add(Me.lblDataVecto)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.lblTpExmOcup)
        Me.Controls.Add(Me.lblDenom)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.lblParecer)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.CRTBAR1)
        Me.Controls.Add(Me.Picture1)
        Me.HelpContextID = 70205100
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(0, -3)
        Me.MaxButton = False
        Me.MinButton = False
        Me.MinimizeBox = False
        Me.Name = "f76ExamePorColabEditaNew"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Tag = "8302000"
        Me.Text = "Exames Médicos por Colaborador/Candidato"
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Picture1.ResumeLayout(False)
        Me.Picture1.PerformLayout()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Frame5.ResumeLayout(False)
        Me.frProcRealizado.ResumeLayout(False)
        Me.frProcRealizado.PerformLayout()
        Me.Frame3.ResumeLayout(False)
        Me.Frame3.PerformLayout()
        CType(Me.SSTab1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SSTab1.ResumeLayout(False)
        Me.SSTab1_TabPage0.ResumeLayout(False)
        Me.SSTab1_TabPage0.PerformLayout()
        Me.SSTab1_TabPage1.ResumeLayout(False)
        Me.SSTab1_TabPage1.PerformLayout()
        Me.SSTab1_TabPage2.ResumeLayout(False)
        Me.SSTab1_TabPage2.PerformLayout()
        Me.SSTab1_TabPage3.ResumeLayout(False)
        Me.Frame2.ResumeLayout(False)
        Me.SSTab1_TabPage4.ResumeLayout(False)
        Me.SSTab1_TabPage4.PerformLayout()
        Me.Frame1.ResumeLayout(False)
        Me.frOcup.ResumeLayout(False)
        Me.frEst.ResumeLayout(False)
        Me.frNor.ResumeLayout(False)
        Me.frRef.ResumeLayout(False)
        Me.frInterpr.ResumeLayout(False)
        Me.Frame4.ResumeLayout(False)
        Me.Frame4.PerformLayout()
        Me.frMonitoracao.ResumeLayout(False)
        Me.frMonitoracao.PerformLayout()
        CType(Me.PL1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region

End Class
