Partial Friend Class f76HistoricoAfastComplemento
	Inherits VBLibrary.VB6Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Me.Picture1 = New VBLibrary.VB6PictureBox()
		Me.lblTitulo = New VBLibrary.VB6Label()
		Me.Label61 = New VBLibrary.VB6Label()
		Me.CRTBAR1 = New CRToolBar80.CRTBAR()
		Me.Frame12 = New VBLibrary.VB6Frame()
		Me.txTipoAfastamento = New VBLibrary.VB6TextBox()
		Me.txExibeNome = New VBLibrary.VB6TextBox()
		Me.txNroMatric = New VBLibrary.VB6TextBox()
		Me.txFilialCGC = New VBLibrary.VB6TextBox()
		Me.txeData = New VBLibrary.VB6MaskEdBox()
		Me.Label4 = New VBLibrary.VB6Label()
		Me.Label6 = New VBLibrary.VB6Label()
		Me.Label23 = New VBLibrary.VB6Label()
		Me.Label1 = New VBLibrary.VB6Label()
		Me.Label5 = New VBLibrary.VB6Label()
		Me.cmdImprime = New VBLibrary.VB6CommandButton()
		Me.cmdSalva = New VBLibrary.VB6CommandButton()
		Me.cmdCancel = New VBLibrary.VB6CommandButton()
		Me.SSTab1 = New VBLibrary.VB6SSTab()
		Me.SSTab1_TabPage0 = New System.Windows.Forms.TabPage()
		Me.txeHora = New VBLibrary.VB6MaskEdBox()
		Me.cbIniciativaCAT = New VBLibrary.VB6ComboBox()
		Me.frContratante = New VBLibrary.VB6Frame()
		Me.txeNrRegistradorCNPJ = New VBLibrary.VB6MaskEdBox()
		Me.txeNrRegistradorCPF = New VBLibrary.VB6MaskEdBox()
		Me.opTpRegistrador_000 = New VBLibrary.VB6OptionButton()
		Me.opTpRegistrador_001 = New VBLibrary.VB6OptionButton()
		Me.cbTpRegistrador = New VBLibrary.VB6ComboBox()
		Me.Frame14 = New VBLibrary.VB6Frame()
		Me.opESIndCatParcial_001 = New VBLibrary.VB6OptionButton()
		Me.opESIndCatParcial_000 = New VBLibrary.VB6OptionButton()
		Me.Frame13 = New VBLibrary.VB6Frame()
		Me.Label15 = New VBLibrary.VB6Label()
		Me.txNroCAT = New VBLibrary.VB6TextBox()
		Me.Frame10 = New VBLibrary.VB6Frame()
		Me.opAfast_001 = New VBLibrary.VB6OptionButton()
		Me.opAfast_000 = New VBLibrary.VB6OptionButton()
		Me.txeUltDiaTrab = New VBLibrary.VB6MaskEdBox()
		Me.Label26 = New VBLibrary.VB6Label()
		Me.txHrTrab = New VBLibrary.VB6TextBox()
		Me.Frame8 = New VBLibrary.VB6Frame()
		Me.opAposentado_001 = New VBLibrary.VB6OptionButton()
		Me.opAposentado_000 = New VBLibrary.VB6OptionButton()
		Me.Frame7 = New VBLibrary.VB6Frame()
		Me.opArea_000 = New VBLibrary.VB6OptionButton()
		Me.opArea_001 = New VBLibrary.VB6OptionButton()
		Me.Frame6 = New VBLibrary.VB6Frame()
		Me.opTpPrev_003 = New VBLibrary.VB6OptionButton()
		Me.opTpPrev_002 = New VBLibrary.VB6OptionButton()
		Me.opTpPrev_001 = New VBLibrary.VB6OptionButton()
		Me.opTpPrev_000 = New VBLibrary.VB6OptionButton()
		Me.Frame4 = New VBLibrary.VB6Frame()
		Me.txESNrCatOrigem = New VBLibrary.VB6TextBox()
		Me.opTpCAT_002 = New VBLibrary.VB6OptionButton()
		Me.opTpCAT_001 = New VBLibrary.VB6OptionButton()
		Me.opTpCAT_000 = New VBLibrary.VB6OptionButton()
		Me.txeDtObito = New VBLibrary.VB6MaskEdBox()
		Me.txeESDtCatOrigem = New VBLibrary.VB6MaskEdBox()
		Me.Label74 = New VBLibrary.VB6Label()
		Me.Label73 = New VBLibrary.VB6Label()
		Me.Frame3 = New VBLibrary.VB6Frame()
		Me.opAcidDoenca_002 = New VBLibrary.VB6OptionButton()
		Me.opAcidDoenca_000 = New VBLibrary.VB6OptionButton()
		Me.opAcidDoenca_001 = New VBLibrary.VB6OptionButton()
		Me.txeDataEmissaoCAT = New VBLibrary.VB6MaskEdBox()
		Me.Label37 = New VBLibrary.VB6Label()
		Me.Label41 = New VBLibrary.VB6Label()
		Me.Label3 = New VBLibrary.VB6Label()
		Me.Label60 = New VBLibrary.VB6Label()
		Me.Label2 = New VBLibrary.VB6Label()
		Me.Label31 = New VBLibrary.VB6Label()
		Me.Label30 = New VBLibrary.VB6Label()
		Me.Label28 = New VBLibrary.VB6Label()
		Me.Label27 = New VBLibrary.VB6Label()
		Me.Label21 = New VBLibrary.VB6Label()
		Me.SSTab1_TabPage1 = New System.Windows.Forms.TabPage()
		Me.txtpESInscLocal = New VBLibrary.VB6TextBox()
		Me.cmdPlst_021 = New VBLibrary.VB6CommandButton()
		Me.txnrESInscLocal = New VBLibrary.VB6TextBox()
		Me.txCodPostal = New VBLibrary.VB6TextBox()
		Me.txCodPais = New VBLibrary.VB6TextBox()
		Me.cmdPlst_019 = New VBLibrary.VB6CommandButton()
		Me.txCodLotac = New VBLibrary.VB6TextBox()
		Me.cmdPlst_000 = New VBLibrary.VB6CommandButton()
		Me.txESDenLogradouro = New VBLibrary.VB6TextBox()
		Me.txESBairro = New VBLibrary.VB6TextBox()
		Me.txESComplemento = New VBLibrary.VB6TextBox()
		Me.txESNrLogradouro = New VBLibrary.VB6TextBox()
		Me.txESDescLogradouro = New VBLibrary.VB6TextBox()
		Me.cmdPlst_013 = New VBLibrary.VB6CommandButton()
		Me.txESTpLogradouro = New VBLibrary.VB6TextBox()
		Me.txDetalhamLocal = New VBLibrary.VB6TextBox()
		Me.cmdPlst_006 = New VBLibrary.VB6CommandButton()
		Me.txEspecifLocal = New VBLibrary.VB6TextBox()
		Me.cmdPlst_009 = New VBLibrary.VB6CommandButton()
		Me.txMunicLocal = New VBLibrary.VB6TextBox()
		Me.txUFLocal = New VBLibrary.VB6TextBox()
		Me.cmdPlst_005 = New VBLibrary.VB6CommandButton()
		Me.txLocAcid = New VBLibrary.VB6TextBox()
		Me.txeCGCLocal = New VBLibrary.VB6MaskEdBox()
		Me.txeESCEP = New VBLibrary.VB6MaskEdBox()
		Me.txeCodMunicipio = New VBLibrary.VB6MaskEdBox()
		Me.Label87_003 = New VBLibrary.VB6Label()
		Me.Label87_002 = New VBLibrary.VB6Label()
		Me.lblPais = New VBLibrary.VB6Label()
		Me.Label135 = New VBLibrary.VB6Label()
		Me.Label113 = New VBLibrary.VB6Label()
		Me.Label8 = New VBLibrary.VB6Label()
		Me.lblLotac = New VBLibrary.VB6Label()
		Me.Label87_001 = New VBLibrary.VB6Label()
		Me.Label70 = New VBLibrary.VB6Label()
		Me.Label69 = New VBLibrary.VB6Label()
		Me.Label68 = New VBLibrary.VB6Label()
		Me.Label67 = New VBLibrary.VB6Label()
		Me.Label65 = New VBLibrary.VB6Label()
		Me.Label38 = New VBLibrary.VB6Label()
		Me.Label29 = New VBLibrary.VB6Label()
		Me.lblEspecifLocal = New VBLibrary.VB6Label()
		Me.Label25 = New VBLibrary.VB6Label()
		Me.Label24 = New VBLibrary.VB6Label()
		Me.Label22 = New VBLibrary.VB6Label()
		Me.Label87_000 = New VBLibrary.VB6Label()
		Me.lblLocalAcidente = New VBLibrary.VB6Label()
		Me.Label17 = New VBLibrary.VB6Label()
		Me.SSTab1_TabPage2 = New System.Windows.Forms.TabPage()
		Me.txESObservacao = New VBLibrary.VB6TextBox()
		Me.txESCodSitGeradora = New VBLibrary.VB6TextBox()
		Me.cmdPlst_003 = New VBLibrary.VB6CommandButton()
		Me.cmdPlst_004 = New VBLibrary.VB6CommandButton()
		Me.txGravidade = New VBLibrary.VB6TextBox()
		Me.cmdPlst_002 = New VBLibrary.VB6CommandButton()
		Me.cmdPlst_001 = New VBLibrary.VB6CommandButton()
		Me.txCodAcid = New VBLibrary.VB6TextBox()
		Me.txCodDoencaOcup = New VBLibrary.VB6TextBox()
		Me.Frame11 = New VBLibrary.VB6Frame()
		Me.opMorte_001 = New VBLibrary.VB6OptionButton()
		Me.opMorte_000 = New VBLibrary.VB6OptionButton()
		Me.Frame9 = New VBLibrary.VB6Frame()
		Me.opRegPol_001 = New VBLibrary.VB6OptionButton()
		Me.opRegPol_000 = New VBLibrary.VB6OptionButton()
		Me.txSitGeradora = New VBLibrary.VB6TextBox()
		Me.Label39 = New VBLibrary.VB6Label()
		Me.Label66 = New VBLibrary.VB6Label()
		Me.lblESCodSitGeradora = New VBLibrary.VB6Label()
		Me.lblGrav = New VBLibrary.VB6Label()
		Me.Label16 = New VBLibrary.VB6Label()
		Me.lblDoenca = New VBLibrary.VB6Label()
		Me.lblAcid = New VBLibrary.VB6Label()
		Me.Label10 = New VBLibrary.VB6Label()
		Me.Label9 = New VBLibrary.VB6Label()
		Me.Label40 = New VBLibrary.VB6Label()
		Me.SSTab1_TabPage3 = New System.Windows.Forms.TabPage()
		Me.Frame22 = New VBLibrary.VB6Frame()
		Me.cmdExclAgCDoe = New VBLibrary.VB6CommandButton()
		Me.cmdIncAgCDoe = New VBLibrary.VB6CommandButton()
		Me.lstAgCauDoe = New VBLibrary.VB6ListBox()
		Me.txAgCauDoenca = New VBLibrary.VB6TextBox()
		Me.Frame21 = New VBLibrary.VB6Frame()
		Me.cmdExclAgCAcid = New VBLibrary.VB6CommandButton()
		Me.cmdIncAgCAcid = New VBLibrary.VB6CommandButton()
		Me.lstAgCauAcid = New VBLibrary.VB6ListBox()
		Me.txAgCauAcid = New VBLibrary.VB6TextBox()
		Me.Frame20 = New VBLibrary.VB6Frame()
		Me.cmdIncPAtg = New VBLibrary.VB6CommandButton()
		Me.cmdExclPAtg = New VBLibrary.VB6CommandButton()
		Me.lstPartAtg = New VBLibrary.VB6ListBox()
		Me.SSTab1_TabPage4 = New System.Windows.Forms.TabPage()
		Me.Frame15 = New VBLibrary.VB6Frame()
		Me.cmdPlst_011 = New VBLibrary.VB6CommandButton()
		Me.txESTestem1DenLogradouro = New VBLibrary.VB6TextBox()
		Me.txESTestem1TpLogradouro = New VBLibrary.VB6TextBox()
		Me.txTelTe1 = New VBLibrary.VB6TextBox()
		Me.txUFTe1 = New VBLibrary.VB6TextBox()
		Me.txMunicTe1 = New VBLibrary.VB6TextBox()
		Me.txBairroTe1 = New VBLibrary.VB6TextBox()
		Me.txCplTe1 = New VBLibrary.VB6TextBox()
		Me.txNroTe1 = New VBLibrary.VB6TextBox()
		Me.txRuaTe1 = New VBLibrary.VB6TextBox()
		Me.cmdPlst_016 = New VBLibrary.VB6CommandButton()
		Me.txNomeTe1 = New VBLibrary.VB6TextBox()
		Me.txeCepTe1 = New VBLibrary.VB6MaskEdBox()
		Me.txeTestem1CodMunicipio = New VBLibrary.VB6MaskEdBox()
		Me.Label71 = New VBLibrary.VB6Label()
		Me.Label42 = New VBLibrary.VB6Label()
		Me.Label43 = New VBLibrary.VB6Label()
		Me.Label44 = New VBLibrary.VB6Label()
		Me.Label45 = New VBLibrary.VB6Label()
		Me.Label46 = New VBLibrary.VB6Label()
		Me.Label47 = New VBLibrary.VB6Label()
		Me.Label48 = New VBLibrary.VB6Label()
		Me.Label49 = New VBLibrary.VB6Label()
		Me.Label50 = New VBLibrary.VB6Label()
		Me.SSTab1_TabPage5 = New System.Windows.Forms.TabPage()
		Me.Frame16 = New VBLibrary.VB6Frame()
		Me.cmdPlst_012 = New VBLibrary.VB6CommandButton()
		Me.txESTestem2DenLogradouro = New VBLibrary.VB6TextBox()
		Me.txESTestem2TpLogradouro = New VBLibrary.VB6TextBox()
		Me.txTelTe2 = New VBLibrary.VB6TextBox()
		Me.txUFTe2 = New VBLibrary.VB6TextBox()
		Me.txMunicTe2 = New VBLibrary.VB6TextBox()
		Me.txBairroTe2 = New VBLibrary.VB6TextBox()
		Me.cmdPlst_017 = New VBLibrary.VB6CommandButton()
		Me.txCplTe2 = New VBLibrary.VB6TextBox()
		Me.txNroTe2 = New VBLibrary.VB6TextBox()
		Me.txRuaTe2 = New VBLibrary.VB6TextBox()
		Me.txNomeTe2 = New VBLibrary.VB6TextBox()
		Me.txeCepTe2 = New VBLibrary.VB6MaskEdBox()
		Me.txeTestem2CodMunicipio = New VBLibrary.VB6MaskEdBox()
		Me.Label72 = New VBLibrary.VB6Label()
		Me.Label51 = New VBLibrary.VB6Label()
		Me.Label52 = New VBLibrary.VB6Label()
		Me.Label53 = New VBLibrary.VB6Label()
		Me.Label54 = New VBLibrary.VB6Label()
		Me.Label55 = New VBLibrary.VB6Label()
		Me.Label56 = New VBLibrary.VB6Label()
		Me.Label57 = New VBLibrary.VB6Label()
		Me.Label58 = New VBLibrary.VB6Label()
		Me.Label59 = New VBLibrary.VB6Label()
		Me.SSTab1_TabPage6 = New System.Windows.Forms.TabPage()
		Me.SSTab2 = New VBLibrary.VB6SSTab()
		Me.SSTab2_TabPage0 = New System.Windows.Forms.TabPage()
		Me.cmdCustos = New VBLibrary.VB6CommandButton()
		Me.grGrid = New VBLibrary.VB6MSFlexGrid()
		Me.SSTab2_TabPage1 = New System.Windows.Forms.TabPage()
		Me.txtTipoTexto_004 = New VBLibrary.VB6TextBox()
		Me.txtTipoTexto_003 = New VBLibrary.VB6TextBox()
		Me.txtTipoTexto_002 = New VBLibrary.VB6TextBox()
		Me.txtTipoTexto_001 = New VBLibrary.VB6TextBox()
		Me.Label64 = New VBLibrary.VB6Label()
		Me.Label63 = New VBLibrary.VB6Label()
		Me.Label62 = New VBLibrary.VB6Label()
		Me.SSTab1_TabPage7 = New System.Windows.Forms.TabPage()
		Me.Frame17 = New VBLibrary.VB6Frame()
		Me.SSTab3 = New VBLibrary.VB6SSTab()
		Me.SSTab3_TabPage0 = New System.Windows.Forms.TabPage()
		Me.txESDescLesao = New VBLibrary.VB6TextBox()
		Me.SSTab3_TabPage1 = New System.Windows.Forms.TabPage()
		Me.txESDiagProvavel = New VBLibrary.VB6TextBox()
		Me.Frame18 = New VBLibrary.VB6Frame()
		Me.chkIndAfastamento = New VBLibrary.VB6CheckBox()
		Me.txESDurTratamento = New VBLibrary.VB6TextBox()
		Me.chkIndInternacao = New VBLibrary.VB6CheckBox()
		Me.Label78 = New VBLibrary.VB6Label()
		Me.Frame19 = New VBLibrary.VB6Frame()
		Me.txeESDtAtendimento = New VBLibrary.VB6MaskEdBox()
		Me.txeESHrAtendimento = New VBLibrary.VB6MaskEdBox()
		Me.Label77 = New VBLibrary.VB6Label()
		Me.Label76 = New VBLibrary.VB6Label()
		Me.txESCodCNES = New VBLibrary.VB6TextBox()
		Me.Label75 = New VBLibrary.VB6Label()
		Me.PL1 = New CRPLst80.PL()
		CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.Picture1.SuspendLayout()
		CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.Frame12.SuspendLayout()
		CType(Me.SSTab1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SSTab1.SuspendLayout()
		Me.SSTab1_TabPage0.SuspendLayout()
		Me.frContratante.SuspendLayout()
		Me.Frame14.SuspendLayout()
		Me.Frame13.SuspendLayout()
		Me.Frame10.SuspendLayout()
		Me.Frame8.SuspendLayout()
		Me.Frame7.SuspendLayout()
		Me.Frame6.SuspendLayout()
		Me.Frame4.SuspendLayout()
		Me.Frame3.SuspendLayout()
		Me.SSTab1_TabPage1.SuspendLayout()
		Me.SSTab1_TabPage2.SuspendLayout()
		Me.Frame11.SuspendLayout()
		Me.Frame9.SuspendLayout()
		Me.SSTab1_TabPage3.SuspendLayout()
		Me.Frame22.SuspendLayout()
		Me.Frame21.SuspendLayout()
		Me.Frame20.SuspendLayout()
		Me.SSTab1_TabPage4.SuspendLayout()
		Me.Frame15.SuspendLayout()
		Me.SSTab1_TabPage5.SuspendLayout()
		Me.Frame16.SuspendLayout()
		Me.SSTab1_TabPage6.SuspendLayout()
		CType(Me.SSTab2, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SSTab2.SuspendLayout()
		Me.SSTab2_TabPage0.SuspendLayout()
		CType(Me.grGrid, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SSTab2_TabPage1.SuspendLayout()
		Me.SSTab1_TabPage7.SuspendLayout()
		Me.Frame17.SuspendLayout()
		CType(Me.SSTab3, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SSTab3.SuspendLayout()
		Me.SSTab3_TabPage0.SuspendLayout()
		Me.SSTab3_TabPage1.SuspendLayout()
		Me.Frame18.SuspendLayout()
		Me.Frame19.SuspendLayout()
		CType(Me.PL1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'Picture1
		'
		Me.Picture1.BackColor = System.Drawing.SystemColors.Window
		Me.Picture1.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbFixedSingle
		Me.Picture1.Controls.Add(Me.lblTitulo)
		Me.Picture1.Controls.Add(Me.Label61)
		Me.Picture1.Dock = System.Windows.Forms.DockStyle.Top
		Me.Picture1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Picture1.Location = New System.Drawing.Point(0, 0)
		Me.Picture1.Name = "Picture1"
		Me.Picture1.Size = New System.Drawing.Size(632, 49)
		Me.Picture1.TabIndex = 102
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
		Me.lblTitulo.Size = New System.Drawing.Size(175, 13)
		Me.lblTitulo.TabIndex = 103
		Me.lblTitulo.Text = "Complementação do Acidente"
		'
		'Label61
		'
		Me.Label61.AutoSize = True
		Me.Label61.BackColor = System.Drawing.SystemColors.Control
		Me.Label61.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label61.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label61.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label61.Location = New System.Drawing.Point(20, 24)
		Me.Label61.Name = "Label61"
		Me.Label61.Size = New System.Drawing.Size(279, 13)
		Me.Label61.TabIndex = 104
		Me.Label61.Text = "Registro do acidente de trabalho ou doença ocupacional."
		'
		'CRTBAR1
		'
		Me.CRTBAR1.Align = VBLibrary.VBRUN.AlignConstants.vbAlignTop
		Me.CRTBAR1.BackColor = System.Drawing.SystemColors.Control
		Me.CRTBAR1.Dock = System.Windows.Forms.DockStyle.Top
		Me.CRTBAR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CRTBAR1.Location = New System.Drawing.Point(0, 49)
		Me.CRTBAR1.Name = "CRTBAR1"
		Me.CRTBAR1.Size = New System.Drawing.Size(632, 39)
		Me.CRTBAR1.TabIndex = 105
		'
		'Frame12
		'
		Me.Frame12.BackColor = System.Drawing.SystemColors.Control
		Me.Frame12.Controls.Add(Me.txTipoAfastamento)
		Me.Frame12.Controls.Add(Me.txExibeNome)
		Me.Frame12.Controls.Add(Me.txNroMatric)
		Me.Frame12.Controls.Add(Me.txFilialCGC)
		Me.Frame12.Controls.Add(Me.txeData)
		Me.Frame12.Controls.Add(Me.Label4)
		Me.Frame12.Controls.Add(Me.Label6)
		Me.Frame12.Controls.Add(Me.Label23)
		Me.Frame12.Controls.Add(Me.Label1)
		Me.Frame12.Controls.Add(Me.Label5)
		Me.Frame12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame12.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame12.Location = New System.Drawing.Point(10, 87)
		Me.Frame12.Name = "Frame12"
		Me.Frame12.Size = New System.Drawing.Size(613, 96)
		Me.Frame12.TabIndex = 132
		Me.Frame12.TabStop = False
		'
		'txTipoAfastamento
		'
		Me.txTipoAfastamento.Enabled = False
		Me.txTipoAfastamento.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txTipoAfastamento.Location = New System.Drawing.Point(104, 69)
		Me.txTipoAfastamento.Name = "txTipoAfastamento"
		Me.txTipoAfastamento.Size = New System.Drawing.Size(497, 20)
		Me.txTipoAfastamento.TabIndex = 131
		'
		'txExibeNome
		'
		Me.txExibeNome.Enabled = False
		Me.txExibeNome.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txExibeNome.Location = New System.Drawing.Point(192, 29)
		Me.txExibeNome.Name = "txExibeNome"
		Me.txExibeNome.Size = New System.Drawing.Size(409, 20)
		Me.txExibeNome.TabIndex = 130
		Me.txExibeNome.TabStop = False
		'
		'txNroMatric
		'
		Me.txNroMatric.Enabled = False
		Me.txNroMatric.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txNroMatric.Location = New System.Drawing.Point(104, 29)
		Me.txNroMatric.MaxLength = 10
		Me.txNroMatric.Name = "txNroMatric"
		Me.txNroMatric.Size = New System.Drawing.Size(81, 20)
		Me.txNroMatric.TabIndex = 129
		Me.txNroMatric.TabStop = False
		Me.txNroMatric.Text = " "
		'
		'txFilialCGC
		'
		Me.txFilialCGC.Enabled = False
		Me.txFilialCGC.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txFilialCGC.Location = New System.Drawing.Point(12, 29)
		Me.txFilialCGC.Name = "txFilialCGC"
		Me.txFilialCGC.Size = New System.Drawing.Size(73, 20)
		Me.txFilialCGC.TabIndex = 128
		Me.txFilialCGC.TabStop = False
		'
		'txeData
		'
		Me.txeData.AllowPromptAsInput = False
		Me.txeData.Enabled = False
		Me.txeData.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txeData.HidePromptOnLeave = True
		Me.txeData.Location = New System.Drawing.Point(12, 69)
		Me.txeData.Mask = "##/##/####"
		Me.txeData.Name = "txeData"
		Me.txeData.ResetOnPrompt = False
		Me.txeData.ResetOnSpace = False
		Me.txeData.Size = New System.Drawing.Size(77, 20)
		Me.txeData.TabIndex = 132
		Me.txeData.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
		'
		'Label4
		'
		Me.Label4.Appearance = VBLibrary.VB6AppearanceConstants.vbFlat
		Me.Label4.AutoSize = True
		Me.Label4.BackColor = System.Drawing.SystemColors.Window
		Me.Label4.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label4.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Label4.Location = New System.Drawing.Point(188, 12)
		Me.Label4.Name = "Label4"
		Me.Label4.Size = New System.Drawing.Size(35, 13)
		Me.Label4.TabIndex = 137
		Me.Label4.Text = "Nome"
		'
		'Label6
		'
		Me.Label6.Appearance = VBLibrary.VB6AppearanceConstants.vbFlat
		Me.Label6.AutoSize = True
		Me.Label6.BackColor = System.Drawing.SystemColors.Window
		Me.Label6.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label6.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Label6.Location = New System.Drawing.Point(101, 52)
		Me.Label6.Name = "Label6"
		Me.Label6.Size = New System.Drawing.Size(90, 13)
		Me.Label6.TabIndex = 136
		Me.Label6.Text = "Tipo Afastamento"
		'
		'Label23
		'
		Me.Label23.Appearance = VBLibrary.VB6AppearanceConstants.vbFlat
		Me.Label23.AutoSize = True
		Me.Label23.BackColor = System.Drawing.SystemColors.Window
		Me.Label23.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label23.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Label23.Location = New System.Drawing.Point(101, 12)
		Me.Label23.Name = "Label23"
		Me.Label23.Size = New System.Drawing.Size(52, 13)
		Me.Label23.TabIndex = 135
		Me.Label23.Text = "Matrícula"
		'
		'Label1
		'
		Me.Label1.Appearance = VBLibrary.VB6AppearanceConstants.vbFlat
		Me.Label1.AutoSize = True
		Me.Label1.BackColor = System.Drawing.SystemColors.Window
		Me.Label1.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Label1.Location = New System.Drawing.Point(9, 12)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(67, 13)
		Me.Label1.TabIndex = 134
		Me.Label1.Text = "Filial do CGC"
		'
		'Label5
		'
		Me.Label5.Appearance = VBLibrary.VB6AppearanceConstants.vbFlat
		Me.Label5.AutoSize = True
		Me.Label5.BackColor = System.Drawing.SystemColors.Window
		Me.Label5.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label5.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Label5.Location = New System.Drawing.Point(9, 52)
		Me.Label5.Name = "Label5"
		Me.Label5.Size = New System.Drawing.Size(30, 13)
		Me.Label5.TabIndex = 133
		Me.Label5.Text = "Data"
		'
		'cmdImprime
		'
		Me.cmdImprime.BackColor = System.Drawing.SystemColors.Control
		Me.cmdImprime.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdImprime.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdImprime.Location = New System.Drawing.Point(534, 578)
		Me.cmdImprime.Name = "cmdImprime"
		Me.cmdImprime.Size = New System.Drawing.Size(93, 24)
		Me.cmdImprime.TabIndex = 131
		Me.cmdImprime.Text = "Emissão C.A.T."
		Me.cmdImprime.UseVisualStyleBackColor = False
		'
		'cmdSalva
		'
		Me.cmdSalva.BackColor = System.Drawing.SystemColors.Control
		Me.cmdSalva.Enabled = False
		Me.cmdSalva.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdSalva.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdSalva.Location = New System.Drawing.Point(434, 578)
		Me.cmdSalva.Name = "cmdSalva"
		Me.cmdSalva.Size = New System.Drawing.Size(78, 24)
		Me.cmdSalva.TabIndex = 130
		Me.cmdSalva.Text = "&Salva"
		Me.cmdSalva.UseVisualStyleBackColor = False
		Me.cmdSalva.Visible = False
		'
		'cmdCancel
		'
		Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
		Me.cmdCancel.Enabled = False
		Me.cmdCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdCancel.Location = New System.Drawing.Point(350, 578)
		Me.cmdCancel.Name = "cmdCancel"
		Me.cmdCancel.Size = New System.Drawing.Size(78, 24)
		Me.cmdCancel.TabIndex = 128
		Me.cmdCancel.Text = "&Cancela"
		Me.cmdCancel.UseVisualStyleBackColor = False
		Me.cmdCancel.Visible = False
		'
		'SSTab1
		'
		Me.SSTab1.Controls.Add(Me.SSTab1_TabPage0)
		Me.SSTab1.Controls.Add(Me.SSTab1_TabPage1)
		Me.SSTab1.Controls.Add(Me.SSTab1_TabPage2)
		Me.SSTab1.Controls.Add(Me.SSTab1_TabPage3)
		Me.SSTab1.Controls.Add(Me.SSTab1_TabPage4)
		Me.SSTab1.Controls.Add(Me.SSTab1_TabPage5)
		Me.SSTab1.Controls.Add(Me.SSTab1_TabPage6)
		Me.SSTab1.Controls.Add(Me.SSTab1_TabPage7)
		Me.SSTab1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.SSTab1.ItemSize = New System.Drawing.Size(62, 20)
		Me.SSTab1.Location = New System.Drawing.Point(10, 187)
		Me.SSTab1.Multiline = True
		Me.SSTab1.Name = "SSTab1"
		Me.SSTab1.SelectedIndex = 0
		Me.SSTab1.ShowToolTips = True
		Me.SSTab1.Size = New System.Drawing.Size(619, 386)
		Me.SSTab1.SizeMode = System.Windows.Forms.TabSizeMode.FillToRight
		Me.SSTab1.Tab = 0
		Me.SSTab1.TabCaptionAlignment = System.Drawing.StringAlignment.Center
		Me.SSTab1.TabIndex = 129
		Me.SSTab1.TabMaxWidth = 0!
		'
		'SSTab1_TabPage0
		'
		Me.SSTab1_TabPage0.BackColor = System.Drawing.SystemColors.Control
		Me.SSTab1_TabPage0.Controls.Add(Me.cbIniciativaCAT)
		Me.SSTab1_TabPage0.Controls.Add(Me.frContratante)
		Me.SSTab1_TabPage0.Controls.Add(Me.cbTpRegistrador)
		Me.SSTab1_TabPage0.Controls.Add(Me.Frame14)
		Me.SSTab1_TabPage0.Controls.Add(Me.Frame13)
		Me.SSTab1_TabPage0.Controls.Add(Me.txNroCAT)
		Me.SSTab1_TabPage0.Controls.Add(Me.Frame10)
		Me.SSTab1_TabPage0.Controls.Add(Me.txHrTrab)
		Me.SSTab1_TabPage0.Controls.Add(Me.Frame8)
		Me.SSTab1_TabPage0.Controls.Add(Me.Frame7)
		Me.SSTab1_TabPage0.Controls.Add(Me.Frame6)
		Me.SSTab1_TabPage0.Controls.Add(Me.Frame4)
		Me.SSTab1_TabPage0.Controls.Add(Me.Frame3)
		Me.SSTab1_TabPage0.Controls.Add(Me.txeDataEmissaoCAT)
		Me.SSTab1_TabPage0.Controls.Add(Me.Label37)
		Me.SSTab1_TabPage0.Controls.Add(Me.Label41)
		Me.SSTab1_TabPage0.Controls.Add(Me.Label3)
		Me.SSTab1_TabPage0.Controls.Add(Me.Label60)
		Me.SSTab1_TabPage0.Controls.Add(Me.Label2)
		Me.SSTab1_TabPage0.Controls.Add(Me.Label31)
		Me.SSTab1_TabPage0.Controls.Add(Me.Label30)
		Me.SSTab1_TabPage0.Controls.Add(Me.Label28)
		Me.SSTab1_TabPage0.Controls.Add(Me.Label27)
		Me.SSTab1_TabPage0.Controls.Add(Me.Label21)
		Me.SSTab1_TabPage0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.SSTab1_TabPage0.Location = New System.Drawing.Point(4, 24)
		Me.SSTab1_TabPage0.Name = "SSTab1_TabPage0"
		Me.SSTab1_TabPage0.Size = New System.Drawing.Size(611, 358)
		Me.SSTab1_TabPage0.TabIndex = 0
		Me.SSTab1_TabPage0.Text = "  Tipo   "
		'
		'txeHora
		'
		Me.txeHora.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txeHora.HidePromptOnLeave = True
		Me.txeHora.Location = New System.Drawing.Point(96, 14)
		Me.txeHora.Mask = "##\:##"
		Me.txeHora.Name = "txeHora"
		Me.txeHora.ResetOnPrompt = False
		Me.txeHora.ResetOnSpace = False
		Me.txeHora.Size = New System.Drawing.Size(47, 20)
		Me.txeHora.TabIndex = 252
		Me.txeHora.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
		'
		'cbIniciativaCAT
		'
		Me.cbIniciativaCAT.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cbIniciativaCAT.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cbIniciativaCAT.Location = New System.Drawing.Point(184, 40)
		Me.cbIniciativaCAT.Name = "cbIniciativaCAT"
		Me.cbIniciativaCAT.Size = New System.Drawing.Size(245, 21)
		Me.cbIniciativaCAT.Style = VBLibrary.VBRUN.ComboBoxConstants.vbComboDropdownList
		Me.cbIniciativaCAT.TabIndex = 250
		'
		'frContratante
		'
		Me.frContratante.BackColor = System.Drawing.SystemColors.Control
		Me.frContratante.Controls.Add(Me.txeNrRegistradorCNPJ)
		Me.frContratante.Controls.Add(Me.txeNrRegistradorCPF)
		Me.frContratante.Controls.Add(Me.opTpRegistrador_000)
		Me.frContratante.Controls.Add(Me.opTpRegistrador_001)
		Me.frContratante.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.frContratante.ForeColor = System.Drawing.SystemColors.ControlText
		Me.frContratante.Location = New System.Drawing.Point(440, 4)
		Me.frContratante.Name = "frContratante"
		Me.frContratante.Size = New System.Drawing.Size(161, 59)
		Me.frContratante.TabIndex = 247
		Me.frContratante.TabStop = False
		Me.frContratante.Text = "Inscrição do Registrador"
		'
		'txeNrRegistradorCNPJ
		'
		Me.txeNrRegistradorCNPJ.Enabled = False
		Me.txeNrRegistradorCNPJ.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txeNrRegistradorCNPJ.HidePromptOnLeave = True
		Me.txeNrRegistradorCNPJ.Location = New System.Drawing.Point(16, 34)
		Me.txeNrRegistradorCNPJ.Mask = "########\/####\-##"
		Me.txeNrRegistradorCNPJ.Name = "txeNrRegistradorCNPJ"
		Me.txeNrRegistradorCNPJ.ResetOnPrompt = False
		Me.txeNrRegistradorCNPJ.ResetOnSpace = False
		Me.txeNrRegistradorCNPJ.Size = New System.Drawing.Size(127, 20)
		Me.txeNrRegistradorCNPJ.TabIndex = 255
		Me.txeNrRegistradorCNPJ.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
		'
		'txeNrRegistradorCPF
		'
		Me.txeNrRegistradorCPF.Enabled = False
		Me.txeNrRegistradorCPF.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txeNrRegistradorCPF.HidePromptOnLeave = True
		Me.txeNrRegistradorCPF.Location = New System.Drawing.Point(16, 34)
		Me.txeNrRegistradorCPF.Mask = "###\.###\.###\-##"
		Me.txeNrRegistradorCPF.Name = "txeNrRegistradorCPF"
		Me.txeNrRegistradorCPF.ResetOnPrompt = False
		Me.txeNrRegistradorCPF.ResetOnSpace = False
		Me.txeNrRegistradorCPF.Size = New System.Drawing.Size(127, 20)
		Me.txeNrRegistradorCPF.TabIndex = 256
		Me.txeNrRegistradorCPF.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
		'
		'opTpRegistrador_000
		'
		Me.opTpRegistrador_000.BackColor = System.Drawing.SystemColors.Control
		Me.opTpRegistrador_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.opTpRegistrador_000.ForeColor = System.Drawing.SystemColors.ControlText
		Me.opTpRegistrador_000.Location = New System.Drawing.Point(12, 16)
		Me.opTpRegistrador_000.Name = "opTpRegistrador_000"
		Me.opTpRegistrador_000.Size = New System.Drawing.Size(64, 15)
		Me.opTpRegistrador_000.TabIndex = 249
		Me.opTpRegistrador_000.TabStop = True
		Me.opTpRegistrador_000.Text = "CNPJ"
		Me.opTpRegistrador_000.UseVisualStyleBackColor = False
		'
		'opTpRegistrador_001
		'
		Me.opTpRegistrador_001.BackColor = System.Drawing.SystemColors.Control
		Me.opTpRegistrador_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.opTpRegistrador_001.ForeColor = System.Drawing.SystemColors.ControlText
		Me.opTpRegistrador_001.Location = New System.Drawing.Point(92, 16)
		Me.opTpRegistrador_001.Name = "opTpRegistrador_001"
		Me.opTpRegistrador_001.Size = New System.Drawing.Size(56, 15)
		Me.opTpRegistrador_001.TabIndex = 248
		Me.opTpRegistrador_001.TabStop = True
		Me.opTpRegistrador_001.Text = "CPF"
		Me.opTpRegistrador_001.UseVisualStyleBackColor = False
		'
		'cbTpRegistrador
		'
		Me.cbTpRegistrador.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cbTpRegistrador.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cbTpRegistrador.Location = New System.Drawing.Point(184, 12)
		Me.cbTpRegistrador.Name = "cbTpRegistrador"
		Me.cbTpRegistrador.Size = New System.Drawing.Size(245, 21)
		Me.cbTpRegistrador.Style = VBLibrary.VBRUN.ComboBoxConstants.vbComboDropdownList
		Me.cbTpRegistrador.TabIndex = 245
		'
		'Frame14
		'
		Me.Frame14.BackColor = System.Drawing.SystemColors.Control
		Me.Frame14.Controls.Add(Me.opESIndCatParcial_001)
		Me.Frame14.Controls.Add(Me.opESIndCatParcial_000)
		Me.Frame14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame14.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame14.Location = New System.Drawing.Point(484, 196)
		Me.Frame14.Name = "Frame14"
		Me.Frame14.Size = New System.Drawing.Size(117, 41)
		Me.Frame14.TabIndex = 141
		Me.Frame14.TabStop = False
		Me.Frame14.Text = "C.A.T. Parcial"
		'
		'opESIndCatParcial_001
		'
		Me.opESIndCatParcial_001.BackColor = System.Drawing.SystemColors.Control
		Me.opESIndCatParcial_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.opESIndCatParcial_001.ForeColor = System.Drawing.SystemColors.ControlText
		Me.opESIndCatParcial_001.Location = New System.Drawing.Point(64, 20)
		Me.opESIndCatParcial_001.Name = "opESIndCatParcial_001"
		Me.opESIndCatParcial_001.Size = New System.Drawing.Size(49, 16)
		Me.opESIndCatParcial_001.TabIndex = 143
		Me.opESIndCatParcial_001.TabStop = True
		Me.opESIndCatParcial_001.Text = "Não"
		Me.opESIndCatParcial_001.UseVisualStyleBackColor = False
		'
		'opESIndCatParcial_000
		'
		Me.opESIndCatParcial_000.BackColor = System.Drawing.SystemColors.Control
		Me.opESIndCatParcial_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.opESIndCatParcial_000.ForeColor = System.Drawing.SystemColors.ControlText
		Me.opESIndCatParcial_000.Location = New System.Drawing.Point(12, 20)
		Me.opESIndCatParcial_000.Name = "opESIndCatParcial_000"
		Me.opESIndCatParcial_000.Size = New System.Drawing.Size(49, 16)
		Me.opESIndCatParcial_000.TabIndex = 142
		Me.opESIndCatParcial_000.TabStop = True
		Me.opESIndCatParcial_000.Text = "Sim"
		Me.opESIndCatParcial_000.UseVisualStyleBackColor = False
		'
		'Frame13
		'
		Me.Frame13.BackColor = System.Drawing.SystemColors.Control
		Me.Frame13.Controls.Add(Me.txeHora)
		Me.Frame13.Controls.Add(Me.Label15)
		Me.Frame13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame13.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame13.Location = New System.Drawing.Point(440, 77)
		Me.Frame13.Name = "Frame13"
		Me.Frame13.Size = New System.Drawing.Size(161, 41)
		Me.Frame13.TabIndex = 138
		Me.Frame13.TabStop = False
		'
		'Label15
		'
		Me.Label15.Appearance = VBLibrary.VB6AppearanceConstants.vbFlat
		Me.Label15.AutoSize = True
		Me.Label15.BackColor = System.Drawing.SystemColors.Window
		Me.Label15.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label15.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Label15.Location = New System.Drawing.Point(7, 17)
		Me.Label15.Name = "Label15"
		Me.Label15.Size = New System.Drawing.Size(85, 13)
		Me.Label15.TabIndex = 140
		Me.Label15.Text = "Hora Ocorrência"
		'
		'txNroCAT
		'
		Me.txNroCAT.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txNroCAT.Location = New System.Drawing.Point(440, 328)
		Me.txNroCAT.MaxLength = 24
		Me.txNroCAT.Name = "txNroCAT"
		Me.txNroCAT.Size = New System.Drawing.Size(161, 20)
		Me.txNroCAT.TabIndex = 20
		'
		'Frame10
		'
		Me.Frame10.BackColor = System.Drawing.SystemColors.Control
		Me.Frame10.Controls.Add(Me.opAfast_001)
		Me.Frame10.Controls.Add(Me.opAfast_000)
		Me.Frame10.Controls.Add(Me.txeUltDiaTrab)
		Me.Frame10.Controls.Add(Me.Label26)
		Me.Frame10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame10.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame10.Location = New System.Drawing.Point(12, 304)
		Me.Frame10.Name = "Frame10"
		Me.Frame10.Size = New System.Drawing.Size(321, 41)
		Me.Frame10.TabIndex = 85
		Me.Frame10.TabStop = False
		Me.Frame10.Text = "Houve Afastamento"
		'
		'opAfast_001
		'
		Me.opAfast_001.BackColor = System.Drawing.SystemColors.Control
		Me.opAfast_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.opAfast_001.ForeColor = System.Drawing.SystemColors.ControlText
		Me.opAfast_001.Location = New System.Drawing.Point(269, 18)
		Me.opAfast_001.Name = "opAfast_001"
		Me.opAfast_001.Size = New System.Drawing.Size(48, 17)
		Me.opAfast_001.TabIndex = 18
		Me.opAfast_001.TabStop = True
		Me.opAfast_001.Text = "Não"
		Me.opAfast_001.UseVisualStyleBackColor = False
		'
		'opAfast_000
		'
		Me.opAfast_000.BackColor = System.Drawing.SystemColors.Control
		Me.opAfast_000.Checked = True
		Me.opAfast_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.opAfast_000.ForeColor = System.Drawing.SystemColors.ControlText
		Me.opAfast_000.Location = New System.Drawing.Point(8, 18)
		Me.opAfast_000.Name = "opAfast_000"
		Me.opAfast_000.Size = New System.Drawing.Size(46, 17)
		Me.opAfast_000.TabIndex = 17
		Me.opAfast_000.TabStop = True
		Me.opAfast_000.Text = "Sim"
		Me.opAfast_000.UseVisualStyleBackColor = False
		'
		'txeUltDiaTrab
		'
		Me.txeUltDiaTrab.AllowPromptAsInput = False
		Me.txeUltDiaTrab.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txeUltDiaTrab.HidePromptOnLeave = True
		Me.txeUltDiaTrab.Location = New System.Drawing.Point(173, 16)
		Me.txeUltDiaTrab.Mask = "##/##/####"
		Me.txeUltDiaTrab.Name = "txeUltDiaTrab"
		Me.txeUltDiaTrab.ResetOnPrompt = False
		Me.txeUltDiaTrab.ResetOnSpace = False
		Me.txeUltDiaTrab.Size = New System.Drawing.Size(87, 20)
		Me.txeUltDiaTrab.TabIndex = 210
		Me.txeUltDiaTrab.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
		'
		'Label26
		'
		Me.Label26.AutoSize = True
		Me.Label26.BackColor = System.Drawing.SystemColors.Control
		Me.Label26.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label26.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label26.Location = New System.Drawing.Point(54, 20)
		Me.Label26.Name = "Label26"
		Me.Label26.Size = New System.Drawing.Size(115, 13)
		Me.Label26.TabIndex = 209
		Me.Label26.Text = "Último Dia de Trabalho"
		'
		'txHrTrab
		'
		Me.txHrTrab.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txHrTrab.Location = New System.Drawing.Point(532, 269)
		Me.txHrTrab.MaxLength = 15
		Me.txHrTrab.Name = "txHrTrab"
		Me.txHrTrab.Size = New System.Drawing.Size(69, 20)
		Me.txHrTrab.TabIndex = 16
		'
		'Frame8
		'
		Me.Frame8.BackColor = System.Drawing.SystemColors.Control
		Me.Frame8.Controls.Add(Me.opAposentado_001)
		Me.Frame8.Controls.Add(Me.opAposentado_000)
		Me.Frame8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame8.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame8.Location = New System.Drawing.Point(12, 251)
		Me.Frame8.Name = "Frame8"
		Me.Frame8.Size = New System.Drawing.Size(117, 41)
		Me.Frame8.TabIndex = 83
		Me.Frame8.TabStop = False
		Me.Frame8.Text = "Aposentado"
		'
		'opAposentado_001
		'
		Me.opAposentado_001.BackColor = System.Drawing.SystemColors.Control
		Me.opAposentado_001.Checked = True
		Me.opAposentado_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.opAposentado_001.ForeColor = System.Drawing.SystemColors.ControlText
		Me.opAposentado_001.Location = New System.Drawing.Point(68, 19)
		Me.opAposentado_001.Name = "opAposentado_001"
		Me.opAposentado_001.Size = New System.Drawing.Size(47, 16)
		Me.opAposentado_001.TabIndex = 13
		Me.opAposentado_001.TabStop = True
		Me.opAposentado_001.Text = "Não"
		Me.opAposentado_001.UseVisualStyleBackColor = False
		'
		'opAposentado_000
		'
		Me.opAposentado_000.BackColor = System.Drawing.SystemColors.Control
		Me.opAposentado_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.opAposentado_000.ForeColor = System.Drawing.SystemColors.ControlText
		Me.opAposentado_000.Location = New System.Drawing.Point(12, 19)
		Me.opAposentado_000.Name = "opAposentado_000"
		Me.opAposentado_000.Size = New System.Drawing.Size(46, 16)
		Me.opAposentado_000.TabIndex = 12
		Me.opAposentado_000.TabStop = True
		Me.opAposentado_000.Text = "Sim"
		Me.opAposentado_000.UseVisualStyleBackColor = False
		'
		'Frame7
		'
		Me.Frame7.BackColor = System.Drawing.SystemColors.Control
		Me.Frame7.Controls.Add(Me.opArea_000)
		Me.Frame7.Controls.Add(Me.opArea_001)
		Me.InitializeComponentPart2()
		Me.InitializeComponentPart3()
		Me.InitializeComponentPart4()
		Me.InitializeComponentPart5()
	End Sub
#End Region 
End Class
