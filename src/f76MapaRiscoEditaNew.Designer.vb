Partial Class f76MapaRiscoEditaNew
    Inherits VBLibrary.VB6Form
#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f76MapaRiscoEditaNew))
        Me.cmdMapaRiscoIndiv = New VBLibrary.VB6CommandButton()
        Me.frAbrangLotacao = New VBLibrary.VB6Frame()
        Me.opAbrangLotacao_001 = New VBLibrary.VB6OptionButton()
        Me.opAbrangLotacao_000 = New VBLibrary.VB6OptionButton()
        Me.cmdIncProx = New VBLibrary.VB6CommandButton()
        Me.Picture1 = New VBLibrary.VB6PictureBox()
        Me.Label31 = New VBLibrary.VB6Label()
        Me.Label30 = New VBLibrary.VB6Label()
        Me.txCodCargo = New VBLibrary.VB6TextBox()
        Me.cmdPLst_003 = New VBLibrary.VB6CommandButton()
        Me.SSTab1 = New VBLibrary.VB6SSTab()
        Me.SSTab1_TabPage0 = New System.Windows.Forms.TabPage()
        Me.frEpc = New VBLibrary.VB6Frame()
        Me.chkEpcNaoUsado = New VBLibrary.VB6CheckBox()
        Me.chkEPCNA = New VBLibrary.VB6CheckBox()
        Me.chkProtEficaz = New VBLibrary.VB6CheckBox()
        Me.Label2 = New VBLibrary.VB6Label()
        Me.Frame34 = New VBLibrary.VB6Frame()
        Me.txLimTol = New VBLibrary.VB6TextBox()
        Me.Label51 = New VBLibrary.VB6Label()
        Me.SSTab2 = New VBLibrary.VB6SSTab()
        Me.SSTab2_TabPage0 = New System.Windows.Forms.TabPage()
        Me.Frame18 = New VBLibrary.VB6Frame()
        Me.chkRiscoIntASO = New VBLibrary.VB6CheckBox()
        Me.chkRiscoIntPPP = New VBLibrary.VB6CheckBox()
        Me.chkRiscoIntEsocial = New VBLibrary.VB6CheckBox()
        Me.Frame33 = New VBLibrary.VB6Frame()
        Me.chkHierarquiaMedProtColetiva = New VBLibrary.VB6CheckBox()
        Me.Frame17 = New VBLibrary.VB6Frame()
        Me.cmdPLst_006 = New VBLibrary.VB6CommandButton()
        Me.txCodGpsVinculada = New VBLibrary.VB6TextBox()
        Me.lblGPS = New VBLibrary.VB6Label()
        Me.Frame16 = New VBLibrary.VB6Frame()
        Me.frContratante = New VBLibrary.VB6Frame()
        Me.optESTpInsc_001 = New VBLibrary.VB6OptionButton()
        Me.optESTpInsc_000 = New VBLibrary.VB6OptionButton()
        Me.optESTpInsc_002 = New VBLibrary.VB6OptionButton()
        Me.MskNrInsc = New VBLibrary.VB6MaskEdBox()
        Me.opLocalAmbiente_001 = New VBLibrary.VB6OptionButton()
        Me.opLocalAmbiente_000 = New VBLibrary.VB6OptionButton()
        Me.Label6 = New VBLibrary.VB6Label()
        Me.SSTab2_TabPage1 = New System.Windows.Forms.TabPage()
        Me.Label48 = New VBLibrary.VB6Label()
        Me.txDescrRisco = New VBLibrary.VB6TextBox()
        Me.SSTab2_TabPage2 = New System.Windows.Forms.TabPage()
        Me.Label55 = New VBLibrary.VB6Label()
        Me.txNomeAmbiente = New VBLibrary.VB6TextBox()
        Me.Label52 = New VBLibrary.VB6Label()
        Me.Label49 = New VBLibrary.VB6Label()
        Me.txDescrAmbiente = New VBLibrary.VB6TextBox()
        Me.Frame7 = New VBLibrary.VB6Frame()
        Me.chkAposEsp = New VBLibrary.VB6CheckBox()
        Me.chkPeric = New VBLibrary.VB6CheckBox()
        Me.chkInsal = New VBLibrary.VB6CheckBox()
        Me.frEpi = New VBLibrary.VB6Frame()
        Me.chkEpiNaoUsado = New VBLibrary.VB6CheckBox()
        Me.chkEPINA = New VBLibrary.VB6CheckBox()
        Me.chkEpiEficaz = New VBLibrary.VB6CheckBox()
        Me.frGerExp = New VBLibrary.VB6Frame()
        Me.opGerExp_000 = New VBLibrary.VB6OptionButton()
        Me.opGerExp_001 = New VBLibrary.VB6OptionButton()
        Me.Frame2 = New VBLibrary.VB6Frame()
        Me.Label50 = New VBLibrary.VB6Label()
        Me.txIntensConcentracao = New VBLibrary.VB6TextBox()
        Me.cmdPLst_002 = New VBLibrary.VB6CommandButton()
        Me.txDenomTecnica = New VBLibrary.VB6TextBox()
        Me.Label25 = New VBLibrary.VB6Label()
        Me.Label26 = New VBLibrary.VB6Label()
        Me.Frame6 = New VBLibrary.VB6Frame()
        Me.chkRiscoElim = New VBLibrary.VB6CheckBox()
        Me.txeDataEliminacao = New VBLibrary.VB6MaskEdBox()
        Me.Label9 = New VBLibrary.VB6Label()
        Me.Label20 = New VBLibrary.VB6Label()
        Me.SSTab1_TabPage1 = New System.Windows.Forms.TabPage()
        Me.SSTab1_TabPage2 = New System.Windows.Forms.TabPage()
        Me.SSTab3 = New VBLibrary.VB6SSTab()
        Me.SSTab3_TabPage0 = New System.Windows.Forms.TabPage()
        Me.Frame21 = New VBLibrary.VB6Frame()
        Me.frCalor = New VBLibrary.VB6Frame()
        Me.Frame3 = New VBLibrary.VB6Frame()
        Me.opCalorDesc_001 = New VBLibrary.VB6OptionButton()
        Me.opCalorDesc_000 = New VBLibrary.VB6OptionButton()
        Me.Frame4 = New VBLibrary.VB6Frame()
        Me.opCalorAtiv_002 = New VBLibrary.VB6OptionButton()
        Me.opCalorAtiv_001 = New VBLibrary.VB6OptionButton()
        Me.opCalorAtiv_000 = New VBLibrary.VB6OptionButton()
        Me.txTG = New VBLibrary.VB6TextBox()
        Me.txTU = New VBLibrary.VB6TextBox()
        Me.txIBUTG = New VBLibrary.VB6TextBox()
        Me.Label12 = New VBLibrary.VB6Label()
        Me.Label13 = New VBLibrary.VB6Label()
        Me.Label14 = New VBLibrary.VB6Label()
        Me.Frame20 = New VBLibrary.VB6Frame()
        Me.txFCNivMed = New VBLibrary.VB6TextBox()
        Me.txFCNivToler = New VBLibrary.VB6TextBox()
        Me.Label17 = New VBLibrary.VB6Label()
        Me.Label18 = New VBLibrary.VB6Label()
        Me.frFrio = New VBLibrary.VB6Frame()
        Me.chkFrioTrabCamFria = New VBLibrary.VB6CheckBox()
        Me.chkFrioMovMerc = New VBLibrary.VB6CheckBox()
        Me.txFrioTempMaxExp = New VBLibrary.VB6TextBox()
        Me.txFrioTempMinDesc = New VBLibrary.VB6TextBox()
        Me.Label3 = New VBLibrary.VB6Label()
        Me.Label47 = New VBLibrary.VB6Label()
        Me.SSTab3_TabPage1 = New System.Windows.Forms.TabPage()
        Me.Frame19 = New VBLibrary.VB6Frame()
        Me.Frame1 = New VBLibrary.VB6Frame()
        Me.opRuidoImpacto_001 = New VBLibrary.VB6OptionButton()
        Me.opRuidoImpacto_000 = New VBLibrary.VB6OptionButton()
        Me.txFRNivMed = New VBLibrary.VB6TextBox()
        Me.txFRNivToler = New VBLibrary.VB6TextBox()
        Me.txFRNivMedMin = New VBLibrary.VB6TextBox()
        Me.txFRNivMedMax = New VBLibrary.VB6TextBox()
        Me.txeTempoExp = New VBLibrary.VB6MaskEdBox()
        Me.Label11 = New VBLibrary.VB6Label()
        Me.Label23 = New VBLibrary.VB6Label()
        Me.Label24 = New VBLibrary.VB6Label()
        Me.Label41 = New VBLibrary.VB6Label()
        Me.Label42 = New VBLibrary.VB6Label()
        Me.SSTab3_TabPage2 = New System.Windows.Forms.TabPage()
        Me.Frame23 = New VBLibrary.VB6Frame()
        Me.Frame14 = New VBLibrary.VB6Frame()
        Me.opRadTipo_000 = New VBLibrary.VB6OptionButton()
        Me.opRadTipo_001 = New VBLibrary.VB6OptionButton()
        Me.txFRadNivMed = New VBLibrary.VB6TextBox()
        Me.txFRadNivToler = New VBLibrary.VB6TextBox()
        Me.txFRadDenominacao = New VBLibrary.VB6TextBox()
        Me.Label34 = New VBLibrary.VB6Label()
        Me.Label35 = New VBLibrary.VB6Label()
        Me.Label43 = New VBLibrary.VB6Label()
        Me.SSTab3_TabPage3 = New System.Windows.Forms.TabPage()
        Me.Frame22 = New VBLibrary.VB6Frame()
        Me.txFUmiNivMed = New VBLibrary.VB6TextBox()
        Me.txFUmiNivToler = New VBLibrary.VB6TextBox()
        Me.Label32 = New VBLibrary.VB6Label()
        Me.Label33 = New VBLibrary.VB6Label()
        Me.SSTab3_TabPage4 = New System.Windows.Forms.TabPage()
        Me.Frame24 = New VBLibrary.VB6Frame()
        Me.txFVibNivMed = New VBLibrary.VB6TextBox()
        Me.txFVibNivToler = New VBLibrary.VB6TextBox()
        Me.Label36 = New VBLibrary.VB6Label()
        Me.Label37 = New VBLibrary.VB6Label()
        Me.SSTab3_TabPage5 = New System.Windows.Forms.TabPage()
        Me.Frame25 = New VBLibrary.VB6Frame()
        Me.txFPreNivMed = New VBLibrary.VB6TextBox()
        Me.txFPreNivToler = New VBLibrary.VB6TextBox()
        Me.txePreTempoExp = New VBLibrary.VB6MaskEdBox()
        Me.Label38 = New VBLibrary.VB6Label()
        Me.Label39 = New VBLibrary.VB6Label()
        Me.Label40 = New VBLibrary.VB6Label()
        Me.SSTab1_TabPage3 = New System.Windows.Forms.TabPage()
        Me.SSTab1_TabPage4 = New System.Windows.Forms.TabPage()
        Me.SSTab1_TabPage5 = New System.Windows.Forms.TabPage()
        Me.SSTab1_TabPage6 = New System.Windows.Forms.TabPage()
        Me.SSTab1_TabPage7 = New System.Windows.Forms.TabPage()
        Me.Frame26 = New VBLibrary.VB6Frame()
        Me.txMgm = New VBLibrary.VB6TextBox()
        Me.txPPM = New VBLibrary.VB6TextBox()
        Me.txSubsAtiva = New VBLibrary.VB6TextBox()
        Me.txQNivMed = New VBLibrary.VB6TextBox()
        Me.txQNivToler = New VBLibrary.VB6TextBox()
        Me.Label16 = New VBLibrary.VB6Label()
        Me.Label15 = New VBLibrary.VB6Label()
        Me.Label27 = New VBLibrary.VB6Label()
        Me.Label21 = New VBLibrary.VB6Label()
        Me.Label22 = New VBLibrary.VB6Label()
        Me.SSTab1_TabPage8 = New System.Windows.Forms.TabPage()
        Me.Frame27 = New VBLibrary.VB6Frame()
        Me.Frame12 = New VBLibrary.VB6Frame()
        Me.opGerAvaliado_000 = New VBLibrary.VB6OptionButton()
        Me.opGerAvaliado_001 = New VBLibrary.VB6OptionButton()
        Me.Frame13 = New VBLibrary.VB6Frame()
        Me.opBioGravidade_000 = New VBLibrary.VB6OptionButton()
        Me.opBioGravidade_001 = New VBLibrary.VB6OptionButton()
        Me.opBioGravidade_002 = New VBLibrary.VB6OptionButton()
        Me.SSTab1_TabPage9 = New System.Windows.Forms.TabPage()
        Me.Frame28 = New VBLibrary.VB6Frame()
        Me.Frame8 = New VBLibrary.VB6Frame()
        Me.opGerCausaEstresse_000 = New VBLibrary.VB6OptionButton()
        Me.opGerCausaEstresse_001 = New VBLibrary.VB6OptionButton()
        Me.Frame9 = New VBLibrary.VB6Frame()
        Me.opGerCausaFadiga_001 = New VBLibrary.VB6OptionButton()
        Me.opGerCausaFadiga_000 = New VBLibrary.VB6OptionButton()
        Me.Frame10 = New VBLibrary.VB6Frame()
        Me.opGerNecessIntervencao_000 = New VBLibrary.VB6OptionButton()
        Me.opGerNecessIntervencao_001 = New VBLibrary.VB6OptionButton()
        Me.Frame11 = New VBLibrary.VB6Frame()
        Me.opGerNecessAfastamento_001 = New VBLibrary.VB6OptionButton()
        Me.opGerNecessAfastamento_000 = New VBLibrary.VB6OptionButton()
        Me.SSTab1_TabPage10 = New System.Windows.Forms.TabPage()
        Me.Frame29 = New VBLibrary.VB6Frame()
        Me.frPotAcid = New VBLibrary.VB6Frame()
        Me.opPotAcid_002 = New VBLibrary.VB6OptionButton()
        Me.opPotAcid_001 = New VBLibrary.VB6OptionButton()
        Me.opPotAcid_000 = New VBLibrary.VB6OptionButton()
        Me.SSTab1_TabPage11 = New System.Windows.Forms.TabPage()
        Me.frMonitoracao = New VBLibrary.VB6Frame()
        Me.Frame15 = New VBLibrary.VB6Frame()
        Me.chkMonitBiologica = New VBLibrary.VB6CheckBox()
        Me.txedtIniMonitoracao = New VBLibrary.VB6MaskEdBox()
        Me.txedtFimMonitoracao = New VBLibrary.VB6MaskEdBox()
        Me.Label46 = New VBLibrary.VB6Label()
        Me.Label45 = New VBLibrary.VB6Label()
        Me.Frame30 = New VBLibrary.VB6Frame()
        Me.txCausaRisco = New VBLibrary.VB6TextBox()
        Me.Label1 = New VBLibrary.VB6Label()
        Me.SSTab1_TabPage12 = New System.Windows.Forms.TabPage()
        Me.Frame31 = New VBLibrary.VB6Frame()
        Me.txObserv = New VBLibrary.VB6TextBox()
        Me.SSTab1_TabPage13 = New System.Windows.Forms.TabPage()
        Me.Frame32 = New VBLibrary.VB6Frame()
        Me.cmdExclui = New VBLibrary.VB6CommandButton()
        Me.cmdInclui = New VBLibrary.VB6CommandButton()
        Me.grEquip = New VBLibrary.VB6MSFlexGrid()
        Me.SSTab1_TabPage14 = New System.Windows.Forms.TabPage()
        Me.Label44 = New VBLibrary.VB6Label()
        Me.grExame = New VBLibrary.VB6MSFlexGrid()
        Me.cmdIncluiExame = New VBLibrary.VB6CommandButton()
        Me.cmdExcluiExame = New VBLibrary.VB6CommandButton()
        Me.SSTab1_TabPage15 = New System.Windows.Forms.TabPage()
        Me.SSTab1_TabPage16 = New System.Windows.Forms.TabPage()
        Me.SSTab1_TabPage17 = New System.Windows.Forms.TabPage()
        Me.cmdPLst_001 = New VBLibrary.VB6CommandButton()
        Me.frAbrangencia = New VBLibrary.VB6Frame()
        Me.opAbrangCargo_002 = New VBLibrary.VB6OptionButton()
        Me.opAbrangCargo_001 = New VBLibrary.VB6OptionButton()
        Me.opAbrangCargo_000 = New VBLibrary.VB6OptionButton()
        Me.txCodRisco = New VBLibrary.VB6TextBox()
        Me.cbGrupoRisco = New VBLibrary.VB6ComboBox()
        Me.cmdPLst_000 = New VBLibrary.VB6CommandButton()
        Me.txCodLotacao = New VBLibrary.VB6TextBox()
        Me.cbFilial = New VBLibrary.VB6ComboBox()
        Me.PL1 = New CRPLst80.PL()
        Me.txeData = New VBLibrary.VB6MaskEdBox()
        Me.CRTBAR1 = New CRToolBar80.CRTBAR()
        Me.frCargoNovo = New VBLibrary.VB6Frame()
        Me.cmdConfirmaGeral = New VBLibrary.VB6CommandButton()
        Me.txCodCargoNovo = New VBLibrary.VB6TextBox()
        Me.cmdPLst_004 = New VBLibrary.VB6CommandButton()
        Me.cmdConfirma = New VBLibrary.VB6CommandButton()
        Me.txeDataRegNovo = New VBLibrary.VB6MaskEdBox()
        Me.Label29 = New VBLibrary.VB6Label()
        Me.lblNomeCargoNovo = New VBLibrary.VB6Label()
        Me.Label28 = New VBLibrary.VB6Label()
        Me.lblGSECargo = New VBLibrary.VB6Label()
        Me.lblGSELotacao = New VBLibrary.VB6Label()
        Me.Shape1 = New VBLibrary.VB6Shape()
        Me.Label10 = New VBLibrary.VB6Label()
        Me.lblNomeRisco = New VBLibrary.VB6Label()
        Me.Label8 = New VBLibrary.VB6Label()
        Me.Label4 = New VBLibrary.VB6Label()
        Me.lblCodLotacao = New VBLibrary.VB6Label()
        Me.Label7 = New VBLibrary.VB6Label()
        Me.lblNomeLotacao = New VBLibrary.VB6Label()
        Me.lblCodCargo = New VBLibrary.VB6Label()
        Me.lblNomeCargo = New VBLibrary.VB6Label()
        Me.frAbrangLotacao.SuspendLayout()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Picture1.SuspendLayout()
        CType(Me.SSTab1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SSTab1.SuspendLayout()
        Me.SSTab1_TabPage0.SuspendLayout()
        Me.frEpc.SuspendLayout()
        Me.Frame34.SuspendLayout()
        CType(Me.SSTab2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SSTab2.SuspendLayout()
        Me.SSTab2_TabPage0.SuspendLayout()
        Me.Frame18.SuspendLayout()
        Me.Frame33.SuspendLayout()
        Me.Frame17.SuspendLayout()
        Me.Frame16.SuspendLayout()
        Me.frContratante.SuspendLayout()
        Me.SSTab2_TabPage1.SuspendLayout()
        Me.SSTab2_TabPage2.SuspendLayout()
        Me.Frame7.SuspendLayout()
        Me.frEpi.SuspendLayout()
        Me.frGerExp.SuspendLayout()
        Me.Frame2.SuspendLayout()
        Me.Frame6.SuspendLayout()
        Me.SSTab1_TabPage2.SuspendLayout()
        CType(Me.SSTab3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SSTab3.SuspendLayout()
        Me.SSTab3_TabPage0.SuspendLayout()
        Me.Frame21.SuspendLayout()
        Me.frCalor.SuspendLayout()
        Me.Frame3.SuspendLayout()
        Me.Frame4.SuspendLayout()
        Me.Frame20.SuspendLayout()
        Me.frFrio.SuspendLayout()
        Me.SSTab3_TabPage1.SuspendLayout()
        Me.Frame19.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.SSTab3_TabPage2.SuspendLayout()
        Me.Frame23.SuspendLayout()
        Me.Frame14.SuspendLayout()
        Me.SSTab3_TabPage3.SuspendLayout()
        Me.Frame22.SuspendLayout()
        Me.SSTab3_TabPage4.SuspendLayout()
        Me.Frame24.SuspendLayout()
        Me.SSTab3_TabPage5.SuspendLayout()
        Me.Frame25.SuspendLayout()
        Me.SSTab1_TabPage7.SuspendLayout()
        Me.Frame26.SuspendLayout()
        Me.SSTab1_TabPage8.SuspendLayout()
        Me.Frame27.SuspendLayout()
        Me.Frame12.SuspendLayout()
        Me.Frame13.SuspendLayout()
        Me.SSTab1_TabPage9.SuspendLayout()
        Me.Frame28.SuspendLayout()
        Me.Frame8.SuspendLayout()
        Me.Frame9.SuspendLayout()
        Me.Frame10.SuspendLayout()
        Me.Frame11.SuspendLayout()
        Me.SSTab1_TabPage10.SuspendLayout()
        Me.Frame29.SuspendLayout()
        Me.frPotAcid.SuspendLayout()
        Me.SSTab1_TabPage11.SuspendLayout()
        Me.frMonitoracao.SuspendLayout()
        Me.Frame15.SuspendLayout()
        Me.Frame30.SuspendLayout()
        Me.SSTab1_TabPage12.SuspendLayout()
        Me.Frame31.SuspendLayout()
        Me.SSTab1_TabPage13.SuspendLayout()
        Me.Frame32.SuspendLayout()
        CType(Me.grEquip, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SSTab1_TabPage14.SuspendLayout()
        CType(Me.grExame, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.frAbrangencia.SuspendLayout()
        CType(Me.PL1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.frCargoNovo.SuspendLayout()
        CType(Me.Shape1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdMapaRiscoIndiv
        '
        Me.cmdMapaRiscoIndiv.BackColor = System.Drawing.SystemColors.Control
        Me.cmdMapaRiscoIndiv.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdMapaRiscoIndiv.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdMapaRiscoIndiv.Location = New System.Drawing.Point(8, 536)
        Me.cmdMapaRiscoIndiv.Name = "cmdMapaRiscoIndiv"
        Me.cmdMapaRiscoIndiv.Size = New System.Drawing.Size(177, 22)
        Me.cmdMapaRiscoIndiv.TabIndex = 217
        Me.cmdMapaRiscoIndiv.Text = "&Mapeamento Individual"
        Me.cmdMapaRiscoIndiv.UseVisualStyleBackColor = False
        '
        'frAbrangLotacao
        '
        Me.frAbrangLotacao.BackColor = System.Drawing.SystemColors.Control
        Me.frAbrangLotacao.Controls.Add(Me.opAbrangLotacao_001)
        Me.frAbrangLotacao.Controls.Add(Me.opAbrangLotacao_000)
        Me.frAbrangLotacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frAbrangLotacao.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frAbrangLotacao.Location = New System.Drawing.Point(104, 96)
        Me.frAbrangLotacao.Name = "frAbrangLotacao"
        Me.frAbrangLotacao.Size = New System.Drawing.Size(193, 37)
        Me.frAbrangLotacao.TabIndex = 53
        Me.frAbrangLotacao.TabStop = False
        Me.frAbrangLotacao.Text = "Abrangência Lotação"
        '
        'opAbrangLotacao_001
        '
        Me.opAbrangLotacao_001.BackColor = System.Drawing.SystemColors.Control
        Me.opAbrangLotacao_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opAbrangLotacao_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opAbrangLotacao_001.Location = New System.Drawing.Point(137, 16)
        Me.opAbrangLotacao_001.Name = "opAbrangLotacao_001"
        Me.opAbrangLotacao_001.Size = New System.Drawing.Size(52, 17)
        Me.opAbrangLotacao_001.TabIndex = 55
        Me.opAbrangLotacao_001.TabStop = True
        Me.opAbrangLotacao_001.Text = "GHE"
        Me.ToolTip1.SetToolTip(Me.opAbrangLotacao_001, "Grupo Homogênio de Exposição")
        Me.opAbrangLotacao_001.UseVisualStyleBackColor = False
        '
        'opAbrangLotacao_000
        '
        Me.opAbrangLotacao_000.BackColor = System.Drawing.SystemColors.Control
        Me.opAbrangLotacao_000.Checked = True
        Me.opAbrangLotacao_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opAbrangLotacao_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opAbrangLotacao_000.Location = New System.Drawing.Point(5, 16)
        Me.opAbrangLotacao_000.Name = "opAbrangLotacao_000"
        Me.opAbrangLotacao_000.Size = New System.Drawing.Size(124, 17)
        Me.opAbrangLotacao_000.TabIndex = 54
        Me.opAbrangLotacao_000.TabStop = True
        Me.opAbrangLotacao_000.Text = "Lotação Específica"
        Me.opAbrangLotacao_000.UseVisualStyleBackColor = False
        '
        'cmdIncProx
        '
        Me.cmdIncProx.BackColor = System.Drawing.SystemColors.Control
        Me.cmdIncProx.Enabled = False
        Me.cmdIncProx.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdIncProx.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdIncProx.Location = New System.Drawing.Point(871, 536)
        Me.cmdIncProx.Name = "cmdIncProx"
        Me.cmdIncProx.Size = New System.Drawing.Size(95, 22)
        Me.cmdIncProx.TabIndex = 51
        Me.cmdIncProx.Text = "&Inclui Próximo"
        Me.cmdIncProx.UseVisualStyleBackColor = False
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
        Me.Picture1.Size = New System.Drawing.Size(975, 49)
        Me.Picture1.TabIndex = 47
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
        Me.Label31.Size = New System.Drawing.Size(98, 13)
        Me.Label31.TabIndex = 49
        Me.Label31.Text = "Mapa de Riscos"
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
        Me.Label30.Size = New System.Drawing.Size(217, 13)
        Me.Label30.TabIndex = 48
        Me.Label30.Text = "Manutenção do mapa de riscos da empresa."
        '
        'txCodCargo
        '
        Me.txCodCargo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txCodCargo.Location = New System.Drawing.Point(352, 148)
        Me.txCodCargo.Name = "txCodCargo"
        Me.txCodCargo.Size = New System.Drawing.Size(89, 20)
        Me.txCodCargo.TabIndex = 5
        '
        'cmdPLst_003
        '
        Me.cmdPLst_003.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPLst_003.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPLst_003.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPLst_003.Location = New System.Drawing.Point(443, 147)
        Me.cmdPLst_003.Name = "cmdPLst_003"
        Me.cmdPLst_003.Picture = CType(resources.GetObject("cmdPLst_003.Picture"), System.Drawing.Image)
        Me.cmdPLst_003.Size = New System.Drawing.Size(24, 22)
        Me.cmdPLst_003.TabIndex = 6
        Me.cmdPLst_003.Text = "..."
        Me.cmdPLst_003.UseVisualStyleBackColor = False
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
        Me.SSTab1.Controls.Add(Me.SSTab1_TabPage8)
        Me.SSTab1.Controls.Add(Me.SSTab1_TabPage9)
        Me.SSTab1.Controls.Add(Me.SSTab1_TabPage10)
        Me.SSTab1.Controls.Add(Me.SSTab1_TabPage11)
        Me.SSTab1.Controls.Add(Me.SSTab1_TabPage12)
        Me.SSTab1.Controls.Add(Me.SSTab1_TabPage13)
        Me.SSTab1.Controls.Add(Me.SSTab1_TabPage14)
        Me.SSTab1.Controls.Add(Me.SSTab1_TabPage15)
        Me.SSTab1.Controls.Add(Me.SSTab1_TabPage16)
        Me.SSTab1.Controls.Add(Me.SSTab1_TabPage17)
        Me.SSTab1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1.ItemSize = New System.Drawing.Size(62, 20)
        Me.SSTab1.Location = New System.Drawing.Point(8, 223)
        Me.SSTab1.Multiline = True
        Me.SSTab1.Name = "SSTab1"
        Me.SSTab1.SelectedIndex = 0
        Me.SSTab1.ShowToolTips = True
        Me.SSTab1.Size = New System.Drawing.Size(960, 307)
        Me.SSTab1.SizeMode = System.Windows.Forms.TabSizeMode.FillToRight
        Me.SSTab1.Tab = CType(0, Short)
        Me.SSTab1.TabCaptionAlignment = System.Drawing.StringAlignment.Center
        Me.SSTab1.TabIndex = 11
        Me.SSTab1.TabMaxWidth = 0!
        '
        'SSTab1_TabPage0
        '
        Me.SSTab1_TabPage0.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage0.Controls.Add(Me.frEpc)
        Me.SSTab1_TabPage0.Controls.Add(Me.Label2)
        Me.SSTab1_TabPage0.Controls.Add(Me.Frame34)
        Me.SSTab1_TabPage0.Controls.Add(Me.SSTab2)
        Me.SSTab1_TabPage0.Controls.Add(Me.Frame7)
        Me.SSTab1_TabPage0.Controls.Add(Me.frEpi)
        Me.SSTab1_TabPage0.Controls.Add(Me.frGerExp)
        Me.SSTab1_TabPage0.Controls.Add(Me.Frame2)
        Me.SSTab1_TabPage0.Controls.Add(Me.Frame6)
        Me.SSTab1_TabPage0.Controls.Add(Me.Label20)
        Me.SSTab1_TabPage0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage0.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage0.Name = "SSTab1_TabPage0"
        Me.SSTab1_TabPage0.Size = New System.Drawing.Size(952, 279)
        Me.SSTab1_TabPage0.TabIndex = 0
        Me.SSTab1_TabPage0.Text = "Geral"
        '
        'frEpc
        '
        Me.frEpc.BackColor = System.Drawing.SystemColors.Control
        Me.frEpc.Controls.Add(Me.chkEpcNaoUsado)
        Me.frEpc.Controls.Add(Me.chkEPCNA)
        Me.frEpc.Controls.Add(Me.chkProtEficaz)
        Me.frEpc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frEpc.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frEpc.Location = New System.Drawing.Point(491, 80)
        Me.frEpc.Name = "frEpc"
        Me.frEpc.Size = New System.Drawing.Size(443, 40)
        Me.frEpc.TabIndex = 85
        Me.frEpc.TabStop = False
        '
        'chkEpcNaoUsado
        '
        Me.chkEpcNaoUsado.BackColor = System.Drawing.SystemColors.Control
        Me.chkEpcNaoUsado.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkEpcNaoUsado.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkEpcNaoUsado.Location = New System.Drawing.Point(323, 15)
        Me.chkEpcNaoUsado.Name = "chkEpcNaoUsado"
        Me.chkEpcNaoUsado.Size = New System.Drawing.Size(105, 16)
        Me.chkEpcNaoUsado.TabIndex = 88
        Me.chkEpcNaoUsado.Text = "Não Implementa"
        Me.chkEpcNaoUsado.UseVisualStyleBackColor = False
        '
        'chkEPCNA
        '
        Me.chkEPCNA.BackColor = System.Drawing.SystemColors.Control
        Me.chkEPCNA.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkEPCNA.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkEPCNA.Location = New System.Drawing.Point(163, 15)
        Me.chkEPCNA.Name = "chkEPCNA"
        Me.chkEPCNA.Size = New System.Drawing.Size(97, 16)
        Me.chkEPCNA.TabIndex = 87
        Me.chkEPCNA.Text = "*Não se Aplica"
        Me.chkEPCNA.UseVisualStyleBackColor = False
        '
        'chkProtEficaz
        '
        Me.chkProtEficaz.BackColor = System.Drawing.SystemColors.Control
        Me.chkProtEficaz.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkProtEficaz.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkProtEficaz.Location = New System.Drawing.Point(32, 15)
        Me.chkProtEficaz.Name = "chkProtEficaz"
        Me.chkProtEficaz.Size = New System.Drawing.Size(81, 16)
        Me.chkProtEficaz.TabIndex = 86
        Me.chkProtEficaz.Text = "EPC Eficaz"
        Me.chkProtEficaz.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Blue
        Me.Label2.Location = New System.Drawing.Point(848, 125)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(85, 13)
        Me.Label2.TabIndex = 233
        Me.Label2.Text = "* Integra eSocial"
        '
        'Frame34
        '
        Me.Frame34.BackColor = System.Drawing.SystemColors.Control
        Me.Frame34.Controls.Add(Me.txLimTol)
        Me.Frame34.Controls.Add(Me.Label51)
        Me.Frame34.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame34.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame34.Location = New System.Drawing.Point(714, 12)
        Me.Frame34.Name = "Frame34"
        Me.Frame34.Size = New System.Drawing.Size(116, 57)
        Me.Frame34.TabIndex = 232
        Me.Frame34.TabStop = False
        Me.Frame34.Text = "Tolerância"
        '
        'txLimTol
        '
        Me.txLimTol.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txLimTol.Location = New System.Drawing.Point(12, 32)
        Me.txLimTol.MaxLength = 40
        Me.txLimTol.Name = "txLimTol"
        Me.txLimTol.Size = New System.Drawing.Size(95, 20)
        Me.txLimTol.TabIndex = 232
        Me.txLimTol.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.BackColor = System.Drawing.SystemColors.Control
        Me.Label51.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label51.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label51.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label51.Location = New System.Drawing.Point(12, 16)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(78, 13)
        Me.Label51.TabIndex = 233
        Me.Label51.Text = "Limite (eSocial)"
        '
        'SSTab2
        '
        Me.SSTab2.Controls.Add(Me.SSTab2_TabPage0)
        Me.SSTab2.Controls.Add(Me.SSTab2_TabPage1)
        Me.SSTab2.Controls.Add(Me.SSTab2_TabPage2)
        Me.SSTab2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab2.ItemSize = New System.Drawing.Size(62, 20)
        Me.SSTab2.Location = New System.Drawing.Point(12, 131)
        Me.SSTab2.Multiline = True
        Me.SSTab2.Name = "SSTab2"
        Me.SSTab2.SelectedIndex = 0
        Me.SSTab2.ShowToolTips = True
        Me.SSTab2.Size = New System.Drawing.Size(925, 141)
        Me.SSTab2.SizeMode = System.Windows.Forms.TabSizeMode.FillToRight
        Me.SSTab2.Tab = CType(0, Short)
        Me.SSTab2.TabCaptionAlignment = System.Drawing.StringAlignment.Center
        Me.SSTab2.TabIndex = 98
        Me.SSTab2.TabMaxWidth = 0!
        '
        'SSTab2_TabPage0
        '
        Me.SSTab2_TabPage0.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab2_TabPage0.Controls.Add(Me.Frame18)
        Me.SSTab2_TabPage0.Controls.Add(Me.Frame33)
        Me.SSTab2_TabPage0.Controls.Add(Me.Frame17)
        Me.SSTab2_TabPage0.Controls.Add(Me.Frame16)
        Me.SSTab2_TabPage0.Controls.Add(Me.Label6)
        Me.SSTab2_TabPage0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab2_TabPage0.Location = New System.Drawing.Point(4, 24)
        Me.SSTab2_TabPage0.Name = "SSTab2_TabPage0"
        Me.SSTab2_TabPage0.Size = New System.Drawing.Size(917, 113)
        Me.SSTab2_TabPage0.TabIndex = 0
        Me.SSTab2_TabPage0.Text = "Participação Risco/Local Ambiente"
        '
        'Frame18
        '
        Me.Frame18.BackColor = System.Drawing.SystemColors.Control
        Me.Frame18.Controls.Add(Me.chkRiscoIntASO)
        Me.Frame18.Controls.Add(Me.chkRiscoIntPPP)
        Me.Frame18.Controls.Add(Me.chkRiscoIntEsocial)
        Me.Frame18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame18.Location = New System.Drawing.Point(12, 5)
        Me.Frame18.Name = "Frame18"
        Me.Frame18.Size = New System.Drawing.Size(897, 42)
        Me.Frame18.TabIndex = 89
        Me.Frame18.TabStop = False
        Me.Frame18.Text = "Risco"
        '
        'chkRiscoIntASO
        '
        Me.chkRiscoIntASO.BackColor = System.Drawing.SystemColors.Control
        Me.chkRiscoIntASO.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkRiscoIntASO.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkRiscoIntASO.Location = New System.Drawing.Point(363, 19)
        Me.chkRiscoIntASO.Name = "chkRiscoIntASO"
        Me.chkRiscoIntASO.Size = New System.Drawing.Size(162, 17)
        Me.chkRiscoIntASO.TabIndex = 92
        Me.chkRiscoIntASO.Text = "NÃO Integra ASO"
        Me.chkRiscoIntASO.UseVisualStyleBackColor = False
        '
        'chkRiscoIntPPP
        '
        Me.chkRiscoIntPPP.BackColor = System.Drawing.SystemColors.Control
        Me.chkRiscoIntPPP.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkRiscoIntPPP.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkRiscoIntPPP.Location = New System.Drawing.Point(24, 18)
        Me.chkRiscoIntPPP.Name = "chkRiscoIntPPP"
        Me.chkRiscoIntPPP.Size = New System.Drawing.Size(124, 17)
        Me.chkRiscoIntPPP.TabIndex = 91
        Me.chkRiscoIntPPP.Text = "NÃO Integra PPP"
        Me.chkRiscoIntPPP.UseVisualStyleBackColor = False
        '
        'chkRiscoIntEsocial
        '
        Me.chkRiscoIntEsocial.BackColor = System.Drawing.SystemColors.Control
        Me.chkRiscoIntEsocial.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkRiscoIntEsocial.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkRiscoIntEsocial.Location = New System.Drawing.Point(751, 19)
        Me.chkRiscoIntEsocial.Name = "chkRiscoIntEsocial"
        Me.chkRiscoIntEsocial.Size = New System.Drawing.Size(140, 17)
        Me.chkRiscoIntEsocial.TabIndex = 90
        Me.chkRiscoIntEsocial.Text = "NÃO Integra eSocial"
        Me.chkRiscoIntEsocial.UseVisualStyleBackColor = False
        '
        'Frame33
        '
        Me.Frame33.BackColor = System.Drawing.SystemColors.Control
        Me.Frame33.Controls.Add(Me.chkHierarquiaMedProtColetiva)
        Me.Frame33.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame33.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame33.Location = New System.Drawing.Point(12, 5)
        Me.Frame33.Name = "Frame33"
        Me.Frame33.Size = New System.Drawing.Size(397, 42)
        Me.Frame33.TabIndex = 223
        Me.Frame33.TabStop = False
        Me.Frame33.Text = "Hierarquia Medidas de Proteção Coletiva"
        '
        'chkHierarquiaMedProtColetiva
        '
        Me.chkHierarquiaMedProtColetiva.BackColor = System.Drawing.SystemColors.Control
        Me.chkHierarquiaMedProtColetiva.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkHierarquiaMedProtColetiva.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkHierarquiaMedProtColetiva.Location = New System.Drawing.Point(12, 19)
        Me.chkHierarquiaMedProtColetiva.Name = "chkHierarquiaMedProtColetiva"
        Me.chkHierarquiaMedProtColetiva.Size = New System.Drawing.Size(324, 17)
        Me.chkHierarquiaMedProtColetiva.TabIndex = 224
        Me.chkHierarquiaMedProtColetiva.Text = "Observada a Hierarquia das Medidas de Proteção Coletiva"
        Me.ToolTip1.SetToolTip(Me.chkHierarquiaMedProtColetiva, "Foi observada a hierarquia das medidas de proteção coletiva.")
        Me.chkHierarquiaMedProtColetiva.UseVisualStyleBackColor = False
        '
        'Frame17
        '
        Me.Frame17.BackColor = System.Drawing.SystemColors.Control
        Me.Frame17.Controls.Add(Me.cmdPLst_006)
        Me.Frame17.Controls.Add(Me.txCodGpsVinculada)
        Me.Frame17.Controls.Add(Me.lblGPS)
        Me.Frame17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame17.Location = New System.Drawing.Point(280, 52)
        Me.Frame17.Name = "Frame17"
        Me.Frame17.Size = New System.Drawing.Size(629, 49)
        Me.Frame17.TabIndex = 74
        Me.Frame17.TabStop = False
        Me.Frame17.Text = "*GPS Vinculada"
        '
        'cmdPLst_006
        '
        Me.cmdPLst_006.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPLst_006.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPLst_006.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPLst_006.Location = New System.Drawing.Point(64, 15)
        Me.cmdPLst_006.Name = "cmdPLst_006"
        Me.cmdPLst_006.Picture = CType(resources.GetObject("cmdPLst_006.Picture"), System.Drawing.Image)
        Me.cmdPLst_006.Size = New System.Drawing.Size(24, 22)
        Me.cmdPLst_006.TabIndex = 77
        Me.cmdPLst_006.Text = "..."
        Me.cmdPLst_006.UseVisualStyleBackColor = False
        '
        'txCodGpsVinculada
        '
        Me.txCodGpsVinculada.Enabled = False
        Me.txCodGpsVinculada.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txCodGpsVinculada.Location = New System.Drawing.Point(12, 16)
        Me.txCodGpsVinculada.MaxLength = 4
        Me.txCodGpsVinculada.Name = "txCodGpsVinculada"
        Me.txCodGpsVinculada.Size = New System.Drawing.Size(49, 20)
        Me.txCodGpsVinculada.TabIndex = 75
        Me.txCodGpsVinculada.TabStop = False
        Me.txCodGpsVinculada.Text = " "
        '
        'lblGPS
        '
        Me.lblGPS.BackColor = System.Drawing.SystemColors.Control
        Me.lblGPS.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGPS.ForeColor = System.Drawing.Color.Blue
        Me.lblGPS.Location = New System.Drawing.Point(91, 18)
        Me.lblGPS.Name = "lblGPS"
        Me.lblGPS.Size = New System.Drawing.Size(519, 16)
        Me.lblGPS.TabIndex = 76
        Me.lblGPS.Text = "GRPS"
        '
        'Frame16
        '
        Me.Frame16.BackColor = System.Drawing.SystemColors.Control
        Me.Frame16.Controls.Add(Me.frContratante)
        Me.Frame16.Controls.Add(Me.opLocalAmbiente_001)
        Me.Frame16.Controls.Add(Me.opLocalAmbiente_000)
        Me.Frame16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame16.Location = New System.Drawing.Point(12, 47)
        Me.Frame16.Name = "Frame16"
        Me.Frame16.Size = New System.Drawing.Size(257, 54)
        Me.Frame16.TabIndex = 71
        Me.Frame16.TabStop = False
        Me.Frame16.Text = "*Local Ambiente de Trabalho"
        '
        'frContratante
        '
        Me.frContratante.BackColor = System.Drawing.SystemColors.Control
        Me.frContratante.Controls.Add(Me.optESTpInsc_001)
        Me.frContratante.Controls.Add(Me.optESTpInsc_000)
        Me.frContratante.Controls.Add(Me.optESTpInsc_002)
        Me.frContratante.Controls.Add(Me.MskNrInsc)
        Me.frContratante.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frContratante.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frContratante.Location = New System.Drawing.Point(260, 7)
        Me.frContratante.Name = "frContratante"
        Me.frContratante.Size = New System.Drawing.Size(362, 41)
        Me.frContratante.TabIndex = 227
        Me.frContratante.TabStop = False
        Me.frContratante.Visible = False
        '
        'optESTpInsc_001
        '
        Me.optESTpInsc_001.BackColor = System.Drawing.SystemColors.Control
        Me.optESTpInsc_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optESTpInsc_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optESTpInsc_001.Location = New System.Drawing.Point(72, 15)
        Me.optESTpInsc_001.Name = "optESTpInsc_001"
        Me.optESTpInsc_001.Size = New System.Drawing.Size(60, 18)
        Me.optESTpInsc_001.TabIndex = 229
        Me.optESTpInsc_001.TabStop = True
        Me.optESTpInsc_001.Text = "CAEPF"
        Me.optESTpInsc_001.UseVisualStyleBackColor = False
        '
        'optESTpInsc_000
        '
        Me.optESTpInsc_000.BackColor = System.Drawing.SystemColors.Control
        Me.optESTpInsc_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optESTpInsc_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optESTpInsc_000.Location = New System.Drawing.Point(8, 15)
        Me.optESTpInsc_000.Name = "optESTpInsc_000"
        Me.optESTpInsc_000.Size = New System.Drawing.Size(53, 18)
        Me.optESTpInsc_000.TabIndex = 228
        Me.optESTpInsc_000.TabStop = True
        Me.optESTpInsc_000.Text = "CNPJ"
        Me.optESTpInsc_000.UseVisualStyleBackColor = False
        '
        'optESTpInsc_002
        '
        Me.optESTpInsc_002.BackColor = System.Drawing.SystemColors.Control
        Me.optESTpInsc_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optESTpInsc_002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optESTpInsc_002.Location = New System.Drawing.Point(137, 15)
        Me.optESTpInsc_002.Name = "optESTpInsc_002"
        Me.optESTpInsc_002.Size = New System.Drawing.Size(57, 18)
        Me.optESTpInsc_002.TabIndex = 227
        Me.optESTpInsc_002.TabStop = True
        Me.optESTpInsc_002.Text = "CNO"
        Me.optESTpInsc_002.UseVisualStyleBackColor = False
        '
        'MskNrInsc
        '
        Me.MskNrInsc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MskNrInsc.HidePromptOnLeave = True
        Me.MskNrInsc.Location = New System.Drawing.Point(199, 12)
        Me.MskNrInsc.Name = "MskNrInsc"
        Me.MskNrInsc.ResetOnPrompt = False
        Me.MskNrInsc.ResetOnSpace = False
        Me.MskNrInsc.Size = New System.Drawing.Size(157, 20)
        Me.MskNrInsc.TabIndex = 230
        Me.MskNrInsc.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'opLocalAmbiente_001
        '
        Me.opLocalAmbiente_001.BackColor = System.Drawing.SystemColors.Control
        Me.opLocalAmbiente_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opLocalAmbiente_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opLocalAmbiente_001.Location = New System.Drawing.Point(156, 25)
        Me.opLocalAmbiente_001.Name = "opLocalAmbiente_001"
        Me.opLocalAmbiente_001.Size = New System.Drawing.Size(78, 17)
        Me.opLocalAmbiente_001.TabIndex = 72
        Me.opLocalAmbiente_001.TabStop = True
        Me.opLocalAmbiente_001.Text = "Terceiros"
        Me.opLocalAmbiente_001.UseVisualStyleBackColor = False
        '
        'opLocalAmbiente_000
        '
        Me.opLocalAmbiente_000.BackColor = System.Drawing.SystemColors.Control
        Me.opLocalAmbiente_000.Checked = True
        Me.InitializeComponentPart2()
        Me.InitializeComponentPart3()
        Me.InitializeComponentPart4()
        Me.InitializeComponentPart5()
    End Sub
#End Region
End Class
