Partial Class f76HistoricoAfastEditaNv
    Inherits VBLibrary.VB6Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f76HistoricoAfastEditaNv))
        Me.chkIntegraESocial = New VBLibrary.VB6CheckBox()
        Me.frmProtocolo = New VBLibrary.VB6Frame()
        Me.txtNroProtocolo = New VBLibrary.VB6TextBox()
        Me.Frame4 = New VBLibrary.VB6Frame()
        Me.opCidPendInd_000 = New VBLibrary.VB6OptionButton()
        Me.opCidPendInd_001 = New VBLibrary.VB6OptionButton()
        Me.txeCidPendData = New VBLibrary.VB6MaskEdBox()
        Me.txNumeroDocumento = New VBLibrary.VB6TextBox()
        Me.Frame10 = New VBLibrary.VB6Frame()
        Me.txtNomeMedico = New VBLibrary.VB6TextBox()
        Me.txtNroCRM = New VBLibrary.VB6TextBox()
        Me.cmdPlst1_008 = New VBLibrary.VB6CommandButton()
        Me.txtNomeClinica = New VBLibrary.VB6TextBox()
        Me.Label19 = New VBLibrary.VB6Label()
        Me.Label20 = New VBLibrary.VB6Label()
        Me.Label22 = New VBLibrary.VB6Label()
        Me.cmdPlst1_000 = New VBLibrary.VB6CommandButton()
        Me.frESTpAcidenteTransito = New VBLibrary.VB6Frame()
        Me.opESTpAcidenteTransito_002 = New VBLibrary.VB6OptionButton()
        Me.opESTpAcidenteTransito_001 = New VBLibrary.VB6OptionButton()
        Me.opESTpAcidenteTransito_000 = New VBLibrary.VB6OptionButton()
        Me.frDataParto = New VBLibrary.VB6Frame()
        Me.txeDataParto = New VBLibrary.VB6MaskEdBox()
        Me.lblDataParto = New VBLibrary.VB6Label()
        Me.frCodCID = New VBLibrary.VB6Frame()
        Me.txCodCID = New VBLibrary.VB6TextBox()
        Me.lblCodCID = New VBLibrary.VB6Label()
        Me.Frame5 = New VBLibrary.VB6Frame()
        Me.txNroRegistro = New VBLibrary.VB6TextBox()
        Me.txNroMatric = New VBLibrary.VB6TextBox()
        Me.txNroFilial = New VBLibrary.VB6TextBox()
        Me.txCodEmpresa = New VBLibrary.VB6TextBox()
        Me.cmdPlst1_005 = New VBLibrary.VB6CommandButton()
        Me.cmdPlst1_006 = New VBLibrary.VB6CommandButton()
        Me.Label4 = New VBLibrary.VB6Label()
        Me.Label3 = New VBLibrary.VB6Label()
        Me.Label2 = New VBLibrary.VB6Label()
        Me.Label1 = New VBLibrary.VB6Label()
        Me.frAtestado = New VBLibrary.VB6Frame()
        Me.cmdPlst1_001 = New VBLibrary.VB6CommandButton()
        Me.txMotivo = New VBLibrary.VB6TextBox()
        Me.cmdPlst1_007 = New VBLibrary.VB6CommandButton()
        Me.txCodEncam = New VBLibrary.VB6TextBox()
        Me.txHorasAfastamento = New VBLibrary.VB6TextBox()
        Me.txMinutosAfastamento = New VBLibrary.VB6TextBox()
        Me.txeDataEntregaAtestado = New VBLibrary.VB6MaskEdBox()
        Me.Label5 = New VBLibrary.VB6Label()
        Me.lblMotivo = New VBLibrary.VB6Label()
        Me.lblEncaminhamento = New VBLibrary.VB6Label()
        Me.Label18 = New VBLibrary.VB6Label()
        Me.lblHorasAfastamento = New VBLibrary.VB6Label()
        Me.lblMinutosAfastamento = New VBLibrary.VB6Label()
        Me.Label21 = New VBLibrary.VB6Label()
        Me.frEstabil = New VBLibrary.VB6Frame()
        Me.txeDataFimEstabil = New VBLibrary.VB6MaskEdBox()
        Me.Label13 = New VBLibrary.VB6Label()
        Me.Picture1 = New VBLibrary.VB6PictureBox()
        Me.lblTitulo = New VBLibrary.VB6Label()
        Me.Label11 = New VBLibrary.VB6Label()
        Me.PL1 = New CRPLst80.PL()
        Me.Frame2 = New VBLibrary.VB6Frame()
        Me.cmdPlst1_004 = New VBLibrary.VB6CommandButton()
        Me.txRetREMAG = New VBLibrary.VB6TextBox()
        Me.txeDataRetorno = New VBLibrary.VB6MaskEdBox()
        Me.Label15 = New VBLibrary.VB6Label()
        Me.Label9 = New VBLibrary.VB6Label()
        Me.Label7 = New VBLibrary.VB6Label()
        Me.Frame1 = New VBLibrary.VB6Frame()
        Me.txRais = New VBLibrary.VB6TextBox()
        Me.cmdPlst1_003 = New VBLibrary.VB6CommandButton()
        Me.cmdPlst1_002 = New VBLibrary.VB6CommandButton()
        Me.txREMAG = New VBLibrary.VB6TextBox()
        Me.txeData = New VBLibrary.VB6MaskEdBox()
        Me.Label16 = New VBLibrary.VB6Label()
        Me.Label14 = New VBLibrary.VB6Label()
        Me.Label12 = New VBLibrary.VB6Label()
        Me.Label10 = New VBLibrary.VB6Label()
        Me.txTipoAfastamento = New VBLibrary.VB6TextBox()
        Me.txObservacao = New VBLibrary.VB6TextBox()
        Me.CRTBAR1 = New CRToolBar80.CRTBAR()
        Me.txeDataDocumento = New VBLibrary.VB6MaskEdBox()
        Me.txeDataRetroativa = New VBLibrary.VB6MaskEdBox()
        Me.Label30 = New VBLibrary.VB6Label()
        Me.Label29 = New VBLibrary.VB6Label()
        Me.Label28 = New VBLibrary.VB6Label()
        Me.lblPerLicMat = New VBLibrary.VB6Label()
        Me.Label17 = New VBLibrary.VB6Label()
        Me.lblTpAfast = New VBLibrary.VB6Label()
        Me.Label6 = New VBLibrary.VB6Label()
        Me.Label8 = New VBLibrary.VB6Label()
        Me.frIntegraESocial = New VBLibrary.VB6Frame()
        Me.chkESIndAfastMesmoMtv = New VBLibrary.VB6CheckBox()
        Me.SSTab1 = New VBLibrary.VB6SSTab()
        Me.SSTab1_TabPage0 = New System.Windows.Forms.TabPage()
        Me.frESCodMotivoAnterior = New VBLibrary.VB6Frame()
        Me.txProcesso = New VBLibrary.VB6TextBox()
        Me.cmdPlst1_011 = New VBLibrary.VB6CommandButton()
        Me.Frame6 = New VBLibrary.VB6Frame()
        Me.opAltMotivo_002 = New VBLibrary.VB6OptionButton()
        Me.opAltMotivo_001 = New VBLibrary.VB6OptionButton()
        Me.opAltMotivo_000 = New VBLibrary.VB6OptionButton()
        Me.txESCodMotivoAnterior = New VBLibrary.VB6TextBox()
        Me.cmdPlst1_009 = New VBLibrary.VB6CommandButton()
        Me.txeESDtAltMotivo = New VBLibrary.VB6MaskEdBox()
        Me.Label31 = New VBLibrary.VB6Label()
        Me.Label25 = New VBLibrary.VB6Label()
        Me.lbESCodMotivoAnterior = New VBLibrary.VB6Label()
        Me.Label24 = New VBLibrary.VB6Label()
        Me.SSTab1_TabPage1 = New System.Windows.Forms.TabPage()
        Me.frESCessaoCNPJCessionario = New VBLibrary.VB6Frame()
        Me.VB6Frame3 = New VBLibrary.VB6Frame()
        Me.opESCessaoRespRemun_001 = New VBLibrary.VB6OptionButton()
        Me.opESCessaoRespRemun_000 = New VBLibrary.VB6OptionButton()
        Me.txeESCessaoCNPJCessionario = New VBLibrary.VB6MaskEdBox()
        Me.Label79 = New VBLibrary.VB6Label()
        Me.SSTab1_TabPage2 = New System.Windows.Forms.TabPage()
        Me.frESMSSindCNPJSindicato = New VBLibrary.VB6Frame()
        Me.frESMSSindInfoOnus = New VBLibrary.VB6Frame()
        Me.opESMSindInfoOnus_002 = New VBLibrary.VB6OptionButton()
        Me.opESMSindInfoOnus_001 = New VBLibrary.VB6OptionButton()
        Me.opESMSindInfoOnus_000 = New VBLibrary.VB6OptionButton()
        Me.txeESMSindCNPJSindicato = New VBLibrary.VB6MaskEdBox()
        Me.Label23 = New VBLibrary.VB6Label()
        Me.SSTab1_TabPage3 = New System.Windows.Forms.TabPage()
        Me.frESMEMandElet = New VBLibrary.VB6Frame()
        Me.VB6Label2 = New VBLibrary.VB6Label()
        Me.VB6Frame2 = New VBLibrary.VB6Frame()
        Me.opESMEIndRemunCargo_001 = New VBLibrary.VB6OptionButton()
        Me.opESMEIndRemunCargo_000 = New VBLibrary.VB6OptionButton()
        Me.txeESMECnpjMandElet = New VBLibrary.VB6MaskEdBox()
        Me.VB6Label1 = New VBLibrary.VB6Label()
        Me.fraDocumento = New System.Windows.Forms.GroupBox()
        Me.Frame3 = New VBLibrary.VB6Frame()
        Me.cmdPlst1_010 = New VBLibrary.VB6CommandButton()
        Me.txTipoMovimento = New VBLibrary.VB6TextBox()
        Me.txtObservacaoDoc = New VBLibrary.VB6TextBox()
        Me.lblTipoMovimento = New VBLibrary.VB6Label()
        Me.Label27 = New VBLibrary.VB6Label()
        Me.Label26 = New VBLibrary.VB6Label()
        Me.chkAtestSCtrPatr = New VBLibrary.VB6CheckBox()
        Me.frmProtocolo.SuspendLayout()
        Me.Frame4.SuspendLayout()
        Me.Frame10.SuspendLayout()
        Me.frESTpAcidenteTransito.SuspendLayout()
        Me.frDataParto.SuspendLayout()
        Me.frCodCID.SuspendLayout()
        Me.Frame5.SuspendLayout()
        Me.frAtestado.SuspendLayout()
        Me.frEstabil.SuspendLayout()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Picture1.SuspendLayout()
        CType(Me.PL1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Frame2.SuspendLayout()
        Me.Frame1.SuspendLayout()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.frIntegraESocial.SuspendLayout()
        CType(Me.SSTab1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SSTab1.SuspendLayout()
        Me.SSTab1_TabPage0.SuspendLayout()
        Me.frESCodMotivoAnterior.SuspendLayout()
        Me.Frame6.SuspendLayout()
        Me.SSTab1_TabPage1.SuspendLayout()
        Me.frESCessaoCNPJCessionario.SuspendLayout()
        Me.VB6Frame3.SuspendLayout()
        Me.SSTab1_TabPage2.SuspendLayout()
        Me.frESMSSindCNPJSindicato.SuspendLayout()
        Me.frESMSSindInfoOnus.SuspendLayout()
        Me.SSTab1_TabPage3.SuspendLayout()
        Me.frESMEMandElet.SuspendLayout()
        Me.VB6Frame2.SuspendLayout()
        Me.fraDocumento.SuspendLayout()
        Me.Frame3.SuspendLayout()
        Me.SuspendLayout()
        '
        'chkIntegraESocial
        '
        Me.chkIntegraESocial.BackColor = System.Drawing.SystemColors.Control
        Me.chkIntegraESocial.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIntegraESocial.ForeColor = System.Drawing.Color.Red
        Me.chkIntegraESocial.Location = New System.Drawing.Point(10, 7)
        Me.chkIntegraESocial.Name = "chkIntegraESocial"
        Me.chkIntegraESocial.Size = New System.Drawing.Size(113, 19)
        Me.chkIntegraESocial.TabIndex = 128
        Me.chkIntegraESocial.Text = "Integra eSocial"
        Me.ToolTip1.SetToolTip(Me.chkIntegraESocial, "Históricos com este campo desmarcado não integram os eventos de afastamento do eSo" & _
        "cial.")
        Me.chkIntegraESocial.UseVisualStyleBackColor = False
        '
        'frmProtocolo
        '
        Me.frmProtocolo.BackColor = System.Drawing.SystemColors.Control
        Me.frmProtocolo.Controls.Add(Me.txtNroProtocolo)
        Me.frmProtocolo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frmProtocolo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frmProtocolo.Location = New System.Drawing.Point(8, 324)
        Me.frmProtocolo.Name = "frmProtocolo"
        Me.frmProtocolo.Size = New System.Drawing.Size(369, 41)
        Me.frmProtocolo.TabIndex = 94
        Me.frmProtocolo.TabStop = False
        Me.frmProtocolo.Text = "Nro. Protocolo Atestado"
        Me.frmProtocolo.Visible = False
        '
        'txtNroProtocolo
        '
        Me.txtNroProtocolo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNroProtocolo.Location = New System.Drawing.Point(8, 16)
        Me.txtNroProtocolo.MaxLength = 49
        Me.txtNroProtocolo.Name = "txtNroProtocolo"
        Me.txtNroProtocolo.Size = New System.Drawing.Size(353, 20)
        Me.txtNroProtocolo.TabIndex = 6
        '
        'Frame4
        '
        Me.Frame4.BackColor = System.Drawing.SystemColors.Control
        Me.Frame4.Controls.Add(Me.opCidPendInd_000)
        Me.Frame4.Controls.Add(Me.opCidPendInd_001)
        Me.Frame4.Controls.Add(Me.txeCidPendData)
        Me.Frame4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame4.Location = New System.Drawing.Point(8, 316)
        Me.Frame4.Name = "Frame4"
        Me.Frame4.Size = New System.Drawing.Size(273, 49)
        Me.Frame4.TabIndex = 90
        Me.Frame4.TabStop = False
        Me.Frame4.Text = "CID Reincidente"
        '
        'opCidPendInd_000
        '
        Me.opCidPendInd_000.BackColor = System.Drawing.SystemColors.Control
        Me.opCidPendInd_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opCidPendInd_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opCidPendInd_000.Location = New System.Drawing.Point(24, 20)
        Me.opCidPendInd_000.Name = "opCidPendInd_000"
        Me.opCidPendInd_000.Size = New System.Drawing.Size(45, 23)
        Me.opCidPendInd_000.TabIndex = 92
        Me.opCidPendInd_000.TabStop = True
        Me.opCidPendInd_000.Text = "Sim"
        Me.opCidPendInd_000.UseVisualStyleBackColor = False
        '
        'opCidPendInd_001
        '
        Me.opCidPendInd_001.BackColor = System.Drawing.SystemColors.Control
        Me.opCidPendInd_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opCidPendInd_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opCidPendInd_001.Location = New System.Drawing.Point(88, 20)
        Me.opCidPendInd_001.Name = "opCidPendInd_001"
        Me.opCidPendInd_001.Size = New System.Drawing.Size(45, 23)
        Me.opCidPendInd_001.TabIndex = 91
        Me.opCidPendInd_001.TabStop = True
        Me.opCidPendInd_001.Text = "Não"
        Me.opCidPendInd_001.UseVisualStyleBackColor = False
        '
        'txeCidPendData
        '
        Me.txeCidPendData.ClipMode = VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
        Me.txeCidPendData.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.txeCidPendData.Enabled = False
        Me.txeCidPendData.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txeCidPendData.HidePromptOnLeave = True
        Me.txeCidPendData.Location = New System.Drawing.Point(175, 20)
        Me.txeCidPendData.Mask = "##/##/####"
        Me.txeCidPendData.Name = "txeCidPendData"
        Me.txeCidPendData.ResetOnPrompt = False
        Me.txeCidPendData.ResetOnSpace = False
        Me.txeCidPendData.Size = New System.Drawing.Size(77, 20)
        Me.txeCidPendData.TabIndex = 93
        Me.txeCidPendData.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'txNumeroDocumento
        '
        Me.txNumeroDocumento.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txNumeroDocumento.Location = New System.Drawing.Point(125, 21)
        Me.txNumeroDocumento.MaxLength = 40
        Me.txNumeroDocumento.Name = "txNumeroDocumento"
        Me.txNumeroDocumento.Size = New System.Drawing.Size(101, 20)
        Me.txNumeroDocumento.TabIndex = 77
        Me.txNumeroDocumento.TabStop = False
        '
        'Frame10
        '
        Me.Frame10.BackColor = System.Drawing.SystemColors.Control
        Me.Frame10.Controls.Add(Me.txtNomeMedico)
        Me.Frame10.Controls.Add(Me.txtNroCRM)
        Me.Frame10.Controls.Add(Me.cmdPlst1_008)
        Me.Frame10.Controls.Add(Me.txtNomeClinica)
        Me.Frame10.Controls.Add(Me.Label19)
        Me.Frame10.Controls.Add(Me.Label20)
        Me.Frame10.Controls.Add(Me.Label22)
        Me.Frame10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame10.Location = New System.Drawing.Point(8, 540)
        Me.Frame10.Name = "Frame10"
        Me.Frame10.Size = New System.Drawing.Size(730, 61)
        Me.Frame10.TabIndex = 69
        Me.Frame10.TabStop = False
        '
        'txtNomeMedico
        '
        Me.txtNomeMedico.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNomeMedico.Location = New System.Drawing.Point(77, 36)
        Me.txtNomeMedico.MaxLength = 40
        Me.txtNomeMedico.Name = "txtNomeMedico"
        Me.txtNomeMedico.Size = New System.Drawing.Size(292, 20)
        Me.txtNomeMedico.TabIndex = 73
        '
        'txtNroCRM
        '
        Me.txtNroCRM.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNroCRM.Location = New System.Drawing.Point(77, 12)
        Me.txtNroCRM.MaxLength = 40
        Me.txtNroCRM.Name = "txtNroCRM"
        Me.txtNroCRM.Size = New System.Drawing.Size(67, 20)
        Me.txtNroCRM.TabIndex = 72
        '
        'cmdPlst1_008
        '
        Me.cmdPlst1_008.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPlst1_008.DisabledPicture = CType(resources.GetObject("cmdPlst1_008.DisabledPicture"), System.Drawing.Image)
        Me.cmdPlst1_008.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPlst1_008.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPlst1_008.Location = New System.Drawing.Point(146, 11)
        Me.cmdPlst1_008.Name = "cmdPlst1_008"
        Me.cmdPlst1_008.Picture = CType(resources.GetObject("cmdPlst1_008.Picture"), System.Drawing.Image)
        Me.cmdPlst1_008.Size = New System.Drawing.Size(24, 22)
        Me.cmdPlst1_008.TabIndex = 71
        Me.cmdPlst1_008.Text = "..."
        Me.cmdPlst1_008.UseVisualStyleBackColor = False
        '
        'txtNomeClinica
        '
        Me.txtNomeClinica.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNomeClinica.Location = New System.Drawing.Point(425, 36)
        Me.txtNomeClinica.Name = "txtNomeClinica"
        Me.txtNomeClinica.Size = New System.Drawing.Size(294, 20)
        Me.txtNomeClinica.TabIndex = 70
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.BackColor = System.Drawing.SystemColors.Control
        Me.Label19.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label19.Location = New System.Drawing.Point(4, 39)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(73, 13)
        Me.Label19.TabIndex = 76
        Me.Label19.Text = "Nome Médico"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.BackColor = System.Drawing.SystemColors.Control
        Me.Label20.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label20.Location = New System.Drawing.Point(4, 15)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(31, 13)
        Me.Label20.TabIndex = 75
        Me.Label20.Text = "CRM"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.BackColor = System.Drawing.SystemColors.Control
        Me.Label22.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label22.Location = New System.Drawing.Point(380, 39)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(38, 13)
        Me.Label22.TabIndex = 74
        Me.Label22.Text = "Clinica"
        '
        'cmdPlst1_000
        '
        Me.cmdPlst1_000.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPlst1_000.DisabledPicture = CType(resources.GetObject("cmdPlst1_000.DisabledPicture"), System.Drawing.Image)
        Me.cmdPlst1_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPlst1_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPlst1_000.Location = New System.Drawing.Point(180, 89)
        Me.cmdPlst1_000.Name = "cmdPlst1_000"
        Me.cmdPlst1_000.Picture = CType(resources.GetObject("cmdPlst1_000.Picture"), System.Drawing.Image)
        Me.cmdPlst1_000.Size = New System.Drawing.Size(24, 22)
        Me.cmdPlst1_000.TabIndex = 68
        Me.cmdPlst1_000.Text = "..."
        Me.cmdPlst1_000.UseVisualStyleBackColor = False
        '
        'frESTpAcidenteTransito
        '
        Me.frESTpAcidenteTransito.BackColor = System.Drawing.SystemColors.Control
        Me.frESTpAcidenteTransito.Controls.Add(Me.opESTpAcidenteTransito_002)
        Me.frESTpAcidenteTransito.Controls.Add(Me.opESTpAcidenteTransito_001)
        Me.frESTpAcidenteTransito.Controls.Add(Me.opESTpAcidenteTransito_000)
        Me.frESTpAcidenteTransito.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frESTpAcidenteTransito.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frESTpAcidenteTransito.Location = New System.Drawing.Point(608, 260)
        Me.frESTpAcidenteTransito.Name = "frESTpAcidenteTransito"
        Me.frESTpAcidenteTransito.Size = New System.Drawing.Size(129, 80)
        Me.frESTpAcidenteTransito.TabIndex = 64
        Me.frESTpAcidenteTransito.TabStop = False
        Me.frESTpAcidenteTransito.Text = "Tipo Acidente Trânsito"
        '
        'opESTpAcidenteTransito_002
        '
        Me.opESTpAcidenteTransito_002.BackColor = System.Drawing.SystemColors.Control
        Me.opESTpAcidenteTransito_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opESTpAcidenteTransito_002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opESTpAcidenteTransito_002.Location = New System.Drawing.Point(16, 54)
        Me.opESTpAcidenteTransito_002.Name = "opESTpAcidenteTransito_002"
        Me.opESTpAcidenteTransito_002.Size = New System.Drawing.Size(73, 19)
        Me.opESTpAcidenteTransito_002.TabIndex = 67
        Me.opESTpAcidenteTransito_002.TabStop = True
        Me.opESTpAcidenteTransito_002.Text = "Outros"
        Me.opESTpAcidenteTransito_002.UseVisualStyleBackColor = False
        '
        'opESTpAcidenteTransito_001
        '
        Me.opESTpAcidenteTransito_001.BackColor = System.Drawing.SystemColors.Control
        Me.opESTpAcidenteTransito_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opESTpAcidenteTransito_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opESTpAcidenteTransito_001.Location = New System.Drawing.Point(16, 32)
        Me.opESTpAcidenteTransito_001.Name = "opESTpAcidenteTransito_001"
        Me.opESTpAcidenteTransito_001.Size = New System.Drawing.Size(100, 23)
        Me.opESTpAcidenteTransito_001.TabIndex = 66
        Me.opESTpAcidenteTransito_001.TabStop = True
        Me.opESTpAcidenteTransito_001.Text = "Colisão"
        Me.opESTpAcidenteTransito_001.UseVisualStyleBackColor = False
        '
        'opESTpAcidenteTransito_000
        '
        Me.opESTpAcidenteTransito_000.BackColor = System.Drawing.SystemColors.Control
        Me.opESTpAcidenteTransito_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opESTpAcidenteTransito_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opESTpAcidenteTransito_000.Location = New System.Drawing.Point(16, 16)
        Me.opESTpAcidenteTransito_000.Name = "opESTpAcidenteTransito_000"
        Me.opESTpAcidenteTransito_000.Size = New System.Drawing.Size(105, 17)
        Me.opESTpAcidenteTransito_000.TabIndex = 65
        Me.opESTpAcidenteTransito_000.TabStop = True
        Me.opESTpAcidenteTransito_000.Text = "Atropelamento"
        Me.opESTpAcidenteTransito_000.UseVisualStyleBackColor = False
        '
        'frDataParto
        '
        Me.frDataParto.BackColor = System.Drawing.SystemColors.Control
        Me.frDataParto.Controls.Add(Me.txeDataParto)
        Me.frDataParto.Controls.Add(Me.lblDataParto)
        Me.frDataParto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frDataParto.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frDataParto.Location = New System.Drawing.Point(264, 192)
        Me.frDataParto.Name = "frDataParto"
        Me.frDataParto.Size = New System.Drawing.Size(93, 53)
        Me.frDataParto.TabIndex = 61
        Me.frDataParto.TabStop = False
        '
        'txeDataParto
        '
        Me.txeDataParto.ClipMode = VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
        Me.txeDataParto.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.txeDataParto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txeDataParto.HidePromptOnLeave = True
        Me.txeDataParto.Location = New System.Drawing.Point(8, 28)
        Me.txeDataParto.Mask = "##/##/####"
        Me.txeDataParto.Name = "txeDataParto"
        Me.txeDataParto.ResetOnPrompt = False
        Me.txeDataParto.ResetOnSpace = False
        Me.txeDataParto.Size = New System.Drawing.Size(77, 20)
        Me.txeDataParto.TabIndex = 62
        Me.txeDataParto.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'lblDataParto
        '
        Me.lblDataParto.Appearance = VBLibrary.VB6AppearanceConstants.vbFlat
        Me.lblDataParto.AutoSize = True
        Me.lblDataParto.BackColor = System.Drawing.SystemColors.Window
        Me.lblDataParto.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.lblDataParto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDataParto.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblDataParto.Location = New System.Drawing.Point(5, 12)
        Me.lblDataParto.Name = "lblDataParto"
        Me.lblDataParto.Size = New System.Drawing.Size(73, 13)
        Me.lblDataParto.TabIndex = 63
        Me.lblDataParto.Text = "Data do Parto"
        '
        'frCodCID
        '
        Me.frCodCID.BackColor = System.Drawing.SystemColors.Control
        Me.frCodCID.Controls.Add(Me.txCodCID)
        Me.frCodCID.Controls.Add(Me.lblCodCID)
        Me.frCodCID.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frCodCID.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frCodCID.Location = New System.Drawing.Point(564, 504)
        Me.frCodCID.Name = "frCodCID"
        Me.frCodCID.Size = New System.Drawing.Size(174, 37)
        Me.frCodCID.TabIndex = 58
        Me.frCodCID.TabStop = False
        '
        'txCodCID
        '
        Me.txCodCID.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txCodCID.Location = New System.Drawing.Point(45, 12)
        Me.txCodCID.MaxLength = 9
        Me.txCodCID.Name = "txCodCID"
        Me.txCodCID.Size = New System.Drawing.Size(121, 20)
        Me.txCodCID.TabIndex = 59
        '
        'lblCodCID
        '
        Me.lblCodCID.Appearance = VBLibrary.VB6AppearanceConstants.vbFlat
        Me.lblCodCID.AutoSize = True
        Me.lblCodCID.BackColor = System.Drawing.SystemColors.Window
        Me.lblCodCID.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.lblCodCID.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCodCID.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblCodCID.Location = New System.Drawing.Point(8, 15)
        Me.lblCodCID.Name = "lblCodCID"
        Me.lblCodCID.Size = New System.Drawing.Size(34, 13)
        Me.lblCodCID.TabIndex = 60
        Me.lblCodCID.Text = "C.I.D."
        '
        'Frame5
        '
        Me.Frame5.BackColor = System.Drawing.SystemColors.Control
        Me.Frame5.Controls.Add(Me.txNroRegistro)
        Me.Frame5.Controls.Add(Me.txNroMatric)
        Me.Frame5.Controls.Add(Me.txNroFilial)
        Me.Frame5.Controls.Add(Me.txCodEmpresa)
        Me.Frame5.Controls.Add(Me.cmdPlst1_005)
        Me.Frame5.Controls.Add(Me.cmdPlst1_006)
        Me.Frame5.Controls.Add(Me.Label4)
        Me.Frame5.Controls.Add(Me.Label3)
        Me.Frame5.Controls.Add(Me.Label2)
        Me.Frame5.Controls.Add(Me.Label1)
        Me.Frame5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame5.Location = New System.Drawing.Point(384, 260)
        Me.Frame5.Name = "Frame5"
        Me.Frame5.Size = New System.Drawing.Size(217, 109)
        Me.Frame5.TabIndex = 47
        Me.Frame5.TabStop = False
        '
        'txNroRegistro
        '
        Me.txNroRegistro.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txNroRegistro.Location = New System.Drawing.Point(120, 80)
        Me.txNroRegistro.MaxLength = 9
        Me.txNroRegistro.Name = "txNroRegistro"
        Me.txNroRegistro.Size = New System.Drawing.Size(81, 20)
        Me.txNroRegistro.TabIndex = 53
        '
        'txNroMatric
        '
        Me.txNroMatric.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txNroMatric.Location = New System.Drawing.Point(12, 80)
        Me.txNroMatric.MaxLength = 9
        Me.txNroMatric.Name = "txNroMatric"
        Me.txNroMatric.Size = New System.Drawing.Size(81, 20)
        Me.txNroMatric.TabIndex = 52
        '
        'txNroFilial
        '
        Me.txNroFilial.Enabled = False
        Me.txNroFilial.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txNroFilial.Location = New System.Drawing.Point(120, 36)
        Me.txNroFilial.Name = "txNroFilial"
        Me.txNroFilial.Size = New System.Drawing.Size(45, 20)
        Me.txNroFilial.TabIndex = 51
        Me.txNroFilial.TabStop = False
        '
        'txCodEmpresa
        '
        Me.txCodEmpresa.Enabled = False
        Me.txCodEmpresa.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txCodEmpresa.Location = New System.Drawing.Point(12, 36)
        Me.txCodEmpresa.Name = "txCodEmpresa"
        Me.txCodEmpresa.Size = New System.Drawing.Size(45, 20)
        Me.txCodEmpresa.TabIndex = 50
        Me.txCodEmpresa.TabStop = False
        '
        'cmdPlst1_005
        '
        Me.cmdPlst1_005.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPlst1_005.DisabledPicture = CType(resources.GetObject("cmdPlst1_005.DisabledPicture"), System.Drawing.Image)
        Me.cmdPlst1_005.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPlst1_005.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPlst1_005.Location = New System.Drawing.Point(60, 35)
        Me.cmdPlst1_005.Name = "cmdPlst1_005"
        Me.cmdPlst1_005.Picture = CType(resources.GetObject("cmdPlst1_005.Picture"), System.Drawing.Image)
        Me.cmdPlst1_005.Size = New System.Drawing.Size(24, 22)
        Me.cmdPlst1_005.TabIndex = 49
        Me.cmdPlst1_005.Text = "..."
        Me.cmdPlst1_005.UseVisualStyleBackColor = False
        '
        'cmdPlst1_006
        '
        Me.cmdPlst1_006.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPlst1_006.DisabledPicture = CType(resources.GetObject("cmdPlst1_006.DisabledPicture"), System.Drawing.Image)
        Me.cmdPlst1_006.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPlst1_006.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPlst1_006.Location = New System.Drawing.Point(168, 35)
        Me.cmdPlst1_006.Name = "cmdPlst1_006"
        Me.cmdPlst1_006.Picture = CType(resources.GetObject("cmdPlst1_006.Picture"), System.Drawing.Image)
        Me.cmdPlst1_006.Size = New System.Drawing.Size(24, 22)
        Me.cmdPlst1_006.TabIndex = 48
        Me.cmdPlst1_006.Text = "..."
        Me.cmdPlst1_006.UseVisualStyleBackColor = False
        '
        'Label4
        '
        Me.Label4.Appearance = VBLibrary.VB6AppearanceConstants.vbFlat
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Window
        Me.Label4.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label4.Location = New System.Drawing.Point(117, 64)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(46, 13)
        Me.Label4.TabIndex = 57
        Me.Label4.Text = "Registro"
        '
        'Label3
        '
        Me.Label3.Appearance = VBLibrary.VB6AppearanceConstants.vbFlat
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Window
        Me.Label3.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label3.Location = New System.Drawing.Point(9, 64)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(75, 13)
        Me.Label3.TabIndex = 56
        Me.Label3.Text = "Nro. Matrícula"
        '
        'Label2
        '
        Me.Label2.Appearance = VBLibrary.VB6AppearanceConstants.vbFlat
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Window
        Me.Label2.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label2.Location = New System.Drawing.Point(117, 20)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(50, 13)
        Me.Label2.TabIndex = 55
        Me.Label2.Text = "Nro. Filial"
        '
        'Label1
        '
        Me.Label1.Appearance = VBLibrary.VB6AppearanceConstants.vbFlat
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Window
        Me.Label1.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label1.Location = New System.Drawing.Point(9, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(73, 13)
        Me.Label1.TabIndex = 54
        Me.Label1.Text = "Cod. Empresa"
        '
        'frAtestado
        '
        Me.frAtestado.BackColor = System.Drawing.SystemColors.Control
        Me.frAtestado.Controls.Add(Me.cmdPlst1_001)
        Me.frAtestado.Controls.Add(Me.txMotivo)
        Me.frAtestado.Controls.Add(Me.cmdPlst1_007)
        Me.frAtestado.Controls.Add(Me.txCodEncam)
        Me.frAtestado.Controls.Add(Me.txHorasAfastamento)
        Me.frAtestado.Controls.Add(Me.txMinutosAfastamento)
        Me.frAtestado.Controls.Add(Me.txeDataEntregaAtestado)
        Me.frAtestado.Controls.Add(Me.Label5)
        Me.frAtestado.Controls.Add(Me.lblMotivo)
        Me.frAtestado.Controls.Add(Me.lblEncaminhamento)
        Me.frAtestado.Controls.Add(Me.Label18)
        Me.frAtestado.Controls.Add(Me.lblHorasAfastamento)
        Me.frAtestado.Controls.Add(Me.lblMinutosAfastamento)
        Me.frAtestado.Controls.Add(Me.Label21)
        Me.frAtestado.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frAtestado.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frAtestado.Location = New System.Drawing.Point(364, 116)
        Me.frAtestado.Name = "frAtestado"
        Me.frAtestado.Size = New System.Drawing.Size(373, 133)
        Me.frAtestado.TabIndex = 30
        Me.frAtestado.TabStop = False
        '
        'cmdPlst1_001
        '
        Me.cmdPlst1_001.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPlst1_001.DisabledPicture = CType(resources.GetObject("cmdPlst1_001.DisabledPicture"), System.Drawing.Image)
        Me.cmdPlst1_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPlst1_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPlst1_001.Location = New System.Drawing.Point(100, 100)
        Me.cmdPlst1_001.Name = "cmdPlst1_001"
        Me.cmdPlst1_001.Picture = CType(resources.GetObject("cmdPlst1_001.Picture"), System.Drawing.Image)
        Me.cmdPlst1_001.Size = New System.Drawing.Size(24, 22)
        Me.cmdPlst1_001.TabIndex = 38
        Me.cmdPlst1_001.Text = "..."
        Me.cmdPlst1_001.UseVisualStyleBackColor = False
        '
        'txMotivo
        '
        Me.txMotivo.Enabled = False
        Me.txMotivo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txMotivo.Location = New System.Drawing.Point(12, 101)
        Me.txMotivo.MaxLength = 10
        Me.txMotivo.Name = "txMotivo"
        Me.txMotivo.Size = New System.Drawing.Size(85, 20)
        Me.txMotivo.TabIndex = 37
        '
        'cmdPlst1_007
        '
        Me.cmdPlst1_007.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPlst1_007.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPlst1_007.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPlst1_007.Location = New System.Drawing.Point(100, 64)
        Me.cmdPlst1_007.Name = "cmdPlst1_007"
        Me.cmdPlst1_007.Picture = CType(resources.GetObject("cmdPlst1_007.Picture"), System.Drawing.Image)
        Me.cmdPlst1_007.Size = New System.Drawing.Size(24, 22)
        Me.cmdPlst1_007.TabIndex = 36
        Me.cmdPlst1_007.Text = "..."
        Me.cmdPlst1_007.UseVisualStyleBackColor = False
        '
        'txCodEncam
        '
        Me.txCodEncam.Enabled = False
        Me.txCodEncam.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txCodEncam.Location = New System.Drawing.Point(12, 65)
        Me.txCodEncam.Name = "txCodEncam"
        Me.txCodEncam.Size = New System.Drawing.Size(85, 20)
        Me.txCodEncam.TabIndex = 35
        '
        'txHorasAfastamento
        '
        Me.txHorasAfastamento.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txHorasAfastamento.Location = New System.Drawing.Point(324, 16)
        Me.txHorasAfastamento.MaxLength = 3
        Me.txHorasAfastamento.Name = "txHorasAfastamento"
        Me.txHorasAfastamento.Size = New System.Drawing.Size(37, 20)
        Me.txHorasAfastamento.TabIndex = 34
        '
        'txMinutosAfastamento
        '
        Me.txMinutosAfastamento.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txMinutosAfastamento.Location = New System.Drawing.Point(324, 36)
        Me.txMinutosAfastamento.MaxLength = 3
        Me.txMinutosAfastamento.Name = "txMinutosAfastamento"
        Me.txMinutosAfastamento.Size = New System.Drawing.Size(37, 20)
        Me.txMinutosAfastamento.TabIndex = 33
        '
        'txeDataEntregaAtestado
        '
        Me.txeDataEntregaAtestado.ClipMode = VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
        Me.txeDataEntregaAtestado.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.txeDataEntregaAtestado.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txeDataEntregaAtestado.HidePromptOnLeave = True
        Me.txeDataEntregaAtestado.Location = New System.Drawing.Point(128, 17)
        Me.txeDataEntregaAtestado.Mask = "##/##/####"
        Me.txeDataEntregaAtestado.Name = "txeDataEntregaAtestado"
        Me.txeDataEntregaAtestado.ResetOnPrompt = False
        Me.txeDataEntregaAtestado.ResetOnSpace = False
        Me.txeDataEntregaAtestado.Size = New System.Drawing.Size(77, 20)
        Me.txeDataEntregaAtestado.TabIndex = 39
        Me.txeDataEntregaAtestado.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'Label5
        '
        Me.Label5.Appearance = VBLibrary.VB6AppearanceConstants.vbFlat
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.SystemColors.Window
        Me.Label5.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label5.Location = New System.Drawing.Point(12, 88)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(39, 13)
        Me.Label5.TabIndex = 46
        Me.Label5.Text = "Motivo"
        '
        'lblMotivo
        '
        Me.lblMotivo.BackColor = System.Drawing.SystemColors.Control
        Me.lblMotivo.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbFixedSingle
        Me.lblMotivo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMotivo.ForeColor = System.Drawing.Color.Blue
        Me.lblMotivo.Location = New System.Drawing.Point(128, 103)
        Me.lblMotivo.Name = "lblMotivo"
        Me.lblMotivo.Size = New System.Drawing.Size(234, 17)
        Me.lblMotivo.TabIndex = 45
        Me.lblMotivo.Text = "lblMotivo"
        '
        'lblEncaminhamento
        '
        Me.lblEncaminhamento.BackColor = System.Drawing.SystemColors.Control
        Me.lblEncaminhamento.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbFixedSingle
        Me.lblEncaminhamento.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEncaminhamento.ForeColor = System.Drawing.Color.Blue
        Me.lblEncaminhamento.Location = New System.Drawing.Point(128, 67)
        Me.lblEncaminhamento.Name = "lblEncaminhamento"
        Me.lblEncaminhamento.Size = New System.Drawing.Size(232, 17)
        Me.lblEncaminhamento.TabIndex = 44
        Me.lblEncaminhamento.Text = "lblEncaminhamento"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.SystemColors.Control
        Me.Label18.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label18.Location = New System.Drawing.Point(12, 48)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(89, 13)
        Me.Label18.TabIndex = 43
        Me.Label18.Text = "Encaminhamento"
        '
        'lblHorasAfastamento
        '
        Me.lblHorasAfastamento.Appearance = VBLibrary.VB6AppearanceConstants.vbFlat
        Me.lblHorasAfastamento.AutoSize = True
        Me.lblHorasAfastamento.BackColor = System.Drawing.SystemColors.Window
        Me.lblHorasAfastamento.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.lblHorasAfastamento.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHorasAfastamento.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblHorasAfastamento.Location = New System.Drawing.Point(224, 19)
        Me.lblHorasAfastamento.Name = "lblHorasAfastamento"
        Me.lblHorasAfastamento.Size = New System.Drawing.Size(97, 13)
        Me.lblHorasAfastamento.TabIndex = 42
        Me.lblHorasAfastamento.Text = "Horas Afastamento"
        '
        'lblMinutosAfastamento
        '
        Me.lblMinutosAfastamento.Appearance = VBLibrary.VB6AppearanceConstants.vbFlat
        Me.lblMinutosAfastamento.AutoSize = True
        Me.lblMinutosAfastamento.BackColor = System.Drawing.SystemColors.Window
        Me.lblMinutosAfastamento.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.lblMinutosAfastamento.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMinutosAfastamento.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblMinutosAfastamento.Location = New System.Drawing.Point(224, 39)
        Me.lblMinutosAfastamento.Name = "lblMinutosAfastamento"
        Me.lblMinutosAfastamento.Size = New System.Drawing.Size(95, 13)
        Me.lblMinutosAfastamento.TabIndex = 41
        Me.lblMinutosAfastamento.Text = "Minut.Afastamento"
        '
        'Label21
        '
        Me.Label21.Appearance = VBLibrary.VB6AppearanceConstants.vbFlat
        Me.Label21.AutoSize = True
        Me.Label21.BackColor = System.Drawing.SystemColors.Control
        Me.Label21.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label21.Location = New System.Drawing.Point(12, 20)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(115, 13)
        Me.Label21.TabIndex = 40
        Me.Label21.Text = "Data Entrega Atestado"
        '
        'frEstabil
        '
        Me.frEstabil.BackColor = System.Drawing.SystemColors.Control
        Me.frEstabil.Controls.Add(Me.txeDataFimEstabil)
        Me.frEstabil.Controls.Add(Me.Label13)
        Me.frEstabil.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frEstabil.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frEstabil.Location = New System.Drawing.Point(164, 192)
        Me.frEstabil.Name = "frEstabil"
        Me.frEstabil.Size = New System.Drawing.Size(93, 53)
        Me.frEstabil.TabIndex = 29
        Me.frEstabil.TabStop = False
        '
        'txeDataFimEstabil
        '
        Me.txeDataFimEstabil.ClipMode = VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
        Me.txeDataFimEstabil.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.txeDataFimEstabil.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txeDataFimEstabil.HidePromptOnLeave = True
        Me.txeDataFimEstabil.Location = New System.Drawing.Point(8, 28)
        Me.txeDataFimEstabil.Mask = "##/##/####"
        Me.txeDataFimEstabil.Name = "txeDataFimEstabil"
        Me.txeDataFimEstabil.ResetOnPrompt = False
        Me.txeDataFimEstabil.ResetOnSpace = False
        Me.txeDataFimEstabil.Size = New System.Drawing.Size(77, 20)
        Me.txeDataFimEstabil.TabIndex = 31
        Me.txeDataFimEstabil.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'Label13
        '
        Me.Label13.Appearance = VBLibrary.VB6AppearanceConstants.vbFlat
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.SystemColors.Window
        Me.Label13.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label13.Location = New System.Drawing.Point(5, 12)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(83, 13)
        Me.Label13.TabIndex = 32
        Me.Label13.Text = "Fim Estabilidade"
        '
        'Picture1
        '
        Me.Picture1.BackColor = System.Drawing.SystemColors.Window
        Me.Picture1.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbFixedSingle
        Me.Picture1.Controls.Add(Me.lblTitulo)
        Me.Picture1.Controls.Add(Me.Label11)
        Me.Picture1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Picture1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Picture1.Location = New System.Drawing.Point(0, 0)
        Me.Picture1.Name = "Picture1"
        Me.Picture1.Size = New System.Drawing.Size(1268, 49)
        Me.Picture1.TabIndex = 19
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
        Me.lblTitulo.Size = New System.Drawing.Size(155, 13)
        Me.lblTitulo.TabIndex = 21
        Me.lblTitulo.Text = "Histórico de Afastamentos"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.SystemColors.Control
        Me.Label11.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(20, 24)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(320, 13)
        Me.Label11.TabIndex = 20
        Me.Label11.Text = "Históricos dos Afastamentos por Doenças, Acidentes de Trabalho."
        '
        'PL1
        '
        Me.PL1.BackColor = System.Drawing.SystemColors.Control
        Me.PL1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PL1.InvisibleAtRuntime = True
        Me.PL1.KeyPreview = True
        Me.PL1.Location = New System.Drawing.Point(648, 88)
        Me.PL1.Name = "PL1"
        Me.PL1.Size = New System.Drawing.Size(22, 22)
        Me.PL1.TabIndex = 128
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.cmdPlst1_004)
        Me.Frame2.Controls.Add(Me.txRetREMAG)
        Me.Frame2.Controls.Add(Me.txeDataRetorno)
        Me.Frame2.Controls.Add(Me.Label15)
        Me.Frame2.Controls.Add(Me.Label9)
        Me.Frame2.Controls.Add(Me.Label7)
        Me.Frame2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(164, 116)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Size = New System.Drawing.Size(193, 77)
        Me.Frame2.TabIndex = 14
        Me.Frame2.TabStop = False
        Me.Frame2.Text = "Fim Afastamento"
        '
        'cmdPlst1_004
        '
        Me.cmdPlst1_004.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPlst1_004.DisabledPicture = CType(resources.GetObject("cmdPlst1_004.DisabledPicture"), System.Drawing.Image)
        Me.cmdPlst1_004.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPlst1_004.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPlst1_004.Location = New System.Drawing.Point(104, 39)
        Me.cmdPlst1_004.Name = "cmdPlst1_004"
        Me.cmdPlst1_004.Picture = CType(resources.GetObject("cmdPlst1_004.Picture"), System.Drawing.Image)
        Me.cmdPlst1_004.Size = New System.Drawing.Size(24, 22)
        Me.cmdPlst1_004.TabIndex = 4
        Me.cmdPlst1_004.Text = "..."
        Me.cmdPlst1_004.UseVisualStyleBackColor = False
        '
        'txRetREMAG
        '
        Me.txRetREMAG.Enabled = False
        Me.txRetREMAG.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txRetREMAG.Location = New System.Drawing.Point(64, 40)
        Me.txRetREMAG.MaxLength = 2
        Me.txRetREMAG.Name = "txRetREMAG"
        Me.txRetREMAG.Size = New System.Drawing.Size(37, 20)
        Me.txRetREMAG.TabIndex = 15
        '
        'txeDataRetorno
        '
        Me.txeDataRetorno.ClipMode = VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
        Me.txeDataRetorno.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.txeDataRetorno.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txeDataRetorno.HidePromptOnLeave = True
        Me.txeDataRetorno.Location = New System.Drawing.Point(64, 16)
        Me.txeDataRetorno.Mask = "##/##/####"
        Me.txeDataRetorno.Name = "txeDataRetorno"
        Me.txeDataRetorno.ResetOnPrompt = False
        Me.txeDataRetorno.ResetOnSpace = False
        Me.txeDataRetorno.Size = New System.Drawing.Size(77, 20)
        Me.txeDataRetorno.TabIndex = 3
        Me.txeDataRetorno.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'Label15
        '
        Me.Label15.Appearance = VBLibrary.VB6AppearanceConstants.vbFlat
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.SystemColors.Window
        Me.Label15.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.Blue
        Me.Label15.Location = New System.Drawing.Point(32, 60)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(132, 13)
        Me.Label15.TabIndex = 23
        Me.Label15.Text = "Último dia de afastamento."
        '
        'Label9
        '
        Me.Label9.Appearance = VBLibrary.VB6AppearanceConstants.vbFlat
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label9.Location = New System.Drawing.Point(25, 18)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(33, 13)
        Me.Label9.TabIndex = 17
        Me.Label9.Text = "Data "
        '
        'Label7
        '
        Me.Label7.Appearance = VBLibrary.VB6AppearanceConstants.vbFlat
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.SystemColors.Window
        Me.Label7.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label7.Location = New System.Drawing.Point(25, 42)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(31, 13)
        Me.Label7.TabIndex = 16
        Me.Label7.Text = "GFIP"
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.txRais)
        Me.Frame1.Controls.Add(Me.cmdPlst1_003)
        Me.Frame1.Controls.Add(Me.cmdPlst1_002)
        Me.Frame1.Controls.Add(Me.txREMAG)
        Me.Frame1.Controls.Add(Me.txeData)
        Me.Frame1.Controls.Add(Me.Label16)
        Me.Frame1.Controls.Add(Me.Label14)
        Me.Frame1.Controls.Add(Me.Label12)
        Me.Frame1.Controls.Add(Me.Label10)
        Me.Frame1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(8, 116)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Size = New System.Drawing.Size(149, 105)
        Me.Frame1.TabIndex = 10
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Afastamento"
        '
        'txRais
        '
        Me.txRais.Enabled = False
        Me.txRais.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txRais.Location = New System.Drawing.Point(56, 66)
        Me.txRais.MaxLength = 2
        Me.txRais.Name = "txRais"
        Me.txRais.Size = New System.Drawing.Size(37, 20)
        Me.txRais.TabIndex = 24
        '
        'cmdPlst1_003
        '
        Me.cmdPlst1_003.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPlst1_003.DisabledPicture = CType(resources.GetObject("cmdPlst1_003.DisabledPicture"), System.Drawing.Image)
        Me.cmdPlst1_003.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPlst1_003.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPlst1_003.Location = New System.Drawing.Point(96, 65)
        Me.cmdPlst1_003.Name = "cmdPlst1_003"
        Me.cmdPlst1_003.Picture = CType(resources.GetObject("cmdPlst1_003.Picture"), System.Drawing.Image)
        Me.cmdPlst1_003.Size = New System.Drawing.Size(24, 22)
        Me.cmdPlst1_003.TabIndex = 2
        Me.cmdPlst1_003.Text = "..."
        Me.cmdPlst1_003.UseVisualStyleBackColor = False
        '
        'cmdPlst1_002
        '
        Me.cmdPlst1_002.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPlst1_002.DisabledPicture = CType(resources.GetObject("cmdPlst1_002.DisabledPicture"), System.Drawing.Image)
        Me.cmdPlst1_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPlst1_002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPlst1_002.Location = New System.Drawing.Point(96, 42)
        Me.cmdPlst1_002.Name = "cmdPlst1_002"
        Me.cmdPlst1_002.Picture = CType(resources.GetObject("cmdPlst1_002.Picture"), System.Drawing.Image)
        Me.cmdPlst1_002.Size = New System.Drawing.Size(24, 22)
        Me.cmdPlst1_002.TabIndex = 1
        Me.cmdPlst1_002.Text = "..."
        Me.cmdPlst1_002.UseVisualStyleBackColor = False
        '
        'txREMAG
        '
        Me.txREMAG.Enabled = False
        Me.txREMAG.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txREMAG.Location = New System.Drawing.Point(56, 43)
        Me.txREMAG.MaxLength = 2
        Me.txREMAG.Name = "txREMAG"
        Me.txREMAG.Size = New System.Drawing.Size(37, 20)
        Me.txREMAG.TabIndex = 11
        '
        'txeData
        '
        Me.txeData.ClipMode = VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
        Me.txeData.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.txeData.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txeData.HidePromptOnLeave = True
        Me.txeData.Location = New System.Drawing.Point(56, 20)
        Me.txeData.Mask = "##/##/####"
        Me.txeData.Name = "txeData"
        Me.txeData.ResetOnPrompt = False
        Me.txeData.ResetOnSpace = False
        Me.txeData.Size = New System.Drawing.Size(77, 20)
        Me.txeData.TabIndex = 0
        Me.txeData.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'Label16
        '
        Me.Label16.Appearance = VBLibrary.VB6AppearanceConstants.vbFlat
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.SystemColors.Window
        Me.Label16.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label16.Location = New System.Drawing.Point(17, 68)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(32, 13)
        Me.Label16.TabIndex = 25
        Me.Label16.Text = "RAIS"
        '
        'Label14
        '
        Me.Label14.Appearance = VBLibrary.VB6AppearanceConstants.vbFlat
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.SystemColors.Window
        Me.Label14.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.Blue
        Me.Label14.Location = New System.Drawing.Point(8, 89)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(140, 13)
        Me.Label14.TabIndex = 22
        Me.Label14.Text = "Primeiro dia de afastamento."
        '
        'Label12
        '
        Me.Label12.Appearance = VBLibrary.VB6AppearanceConstants.vbFlat
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.SystemColors.Window
        Me.Label12.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label12.Location = New System.Drawing.Point(14, 22)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(30, 13)
        Me.Label12.TabIndex = 13
        Me.Label12.Text = "Data"
        '
        'Label10
        '
        Me.Label10.Appearance = VBLibrary.VB6AppearanceConstants.vbFlat
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.SystemColors.Window
        Me.Label10.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label10.Location = New System.Drawing.Point(14, 48)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(31, 13)
        Me.Label10.TabIndex = 12
        Me.Label10.Text = "GFIP"
        '
        'txTipoAfastamento
        '
        Me.txTipoAfastamento.Enabled = False
        Me.txTipoAfastamento.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txTipoAfastamento.Location = New System.Drawing.Point(100, 90)
        Me.txTipoAfastamento.MaxLength = 40
        Me.txTipoAfastamento.Name = "txTipoAfastamento"
        Me.txTipoAfastamento.Size = New System.Drawing.Size(77, 20)
        Me.txTipoAfastamento.TabIndex = 7
        Me.txTipoAfastamento.TabStop = False
        '
        'txObservacao
        '
        Me.txObservacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txObservacao.Location = New System.Drawing.Point(8, 268)
        Me.txObservacao.MaxLength = 250
        Me.txObservacao.Multiline = True
        Me.txObservacao.Name = "txObservacao"
        Me.txObservacao.ScrollBars = VBLibrary.VBRUN.ScrollBarConstants.vbVertical
        Me.txObservacao.Size = New System.Drawing.Size(369, 49)
        Me.txObservacao.TabIndex = 5
        '
        'CRTBAR1
        '
        Me.CRTBAR1.Align = VBLibrary.VBRUN.AlignConstants.vbAlignTop
        Me.CRTBAR1.BackColor = System.Drawing.SystemColors.Control
        Me.CRTBAR1.Dock = System.Windows.Forms.DockStyle.Top
        Me.CRTBAR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CRTBAR1.Location = New System.Drawing.Point(0, 49)
        Me.CRTBAR1.Name = "CRTBAR1"
        Me.CRTBAR1.Size = New System.Drawing.Size(1268, 39)
        Me.CRTBAR1.TabIndex = 27
        '
        'txeDataDocumento
        '
        Me.txeDataDocumento.ClipMode = VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
        Me.txeDataDocumento.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.txeDataDocumento.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txeDataDocumento.HidePromptOnLeave = True
        Me.txeDataDocumento.Location = New System.Drawing.Point(423, 21)
        Me.txeDataDocumento.Mask = "##/##/####"
        Me.txeDataDocumento.Name = "txeDataDocumento"
        Me.txeDataDocumento.ResetOnPrompt = False
        Me.txeDataDocumento.ResetOnSpace = False
        Me.txeDataDocumento.Size = New System.Drawing.Size(77, 20)
        Me.txeDataDocumento.TabIndex = 84
        Me.txeDataDocumento.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'txeDataRetroativa
        '
        Me.txeDataRetroativa.ClipMode = VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
        Me.txeDataRetroativa.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.txeDataRetroativa.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txeDataRetroativa.HidePromptOnLeave = True
        Me.txeDataRetroativa.Location = New System.Drawing.Point(423, 51)
        Me.txeDataRetroativa.Mask = "##/##/####"
        Me.txeDataRetroativa.Name = "txeDataRetroativa"
        Me.txeDataRetroativa.ResetOnPrompt = False
        Me.txeDataRetroativa.ResetOnSpace = False
        Me.txeDataRetroativa.Size = New System.Drawing.Size(77, 20)
        Me.txeDataRetroativa.TabIndex = 85
        Me.txeDataRetroativa.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'Label30
        '
        Me.Label30.Appearance = VBLibrary.VB6AppearanceConstants.vbFlat
        Me.Label30.AutoSize = True
        Me.Label30.BackColor = System.Drawing.SystemColors.Window
        Me.Label30.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label30.Location = New System.Drawing.Point(6, 24)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(117, 13)
        Me.Label30.TabIndex = 88
        Me.Label30.Text = "Número do Documento"
        '
        'Label29
        '
        Me.Label29.Appearance = VBLibrary.VB6AppearanceConstants.vbFlat
        Me.Label29.AutoSize = True
        Me.Label29.BackColor = System.Drawing.SystemColors.Window
        Me.Label29.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label29.Location = New System.Drawing.Point(334, 24)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(89, 13)
        Me.Label29.TabIndex = 87
        Me.Label29.Text = "Data de Término:"
        '
        'Label28
        '
        Me.Label28.Appearance = VBLibrary.VB6AppearanceConstants.vbFlat
        Me.Label28.AutoSize = True
        Me.Label28.BackColor = System.Drawing.SystemColors.Window
        Me.Label28.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label28.Location = New System.Drawing.Point(337, 54)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(85, 13)
        Me.Label28.TabIndex = 86
        Me.Label28.Text = "Data Retroativa:"
        '
        'lblPerLicMat
        '
        Me.lblPerLicMat.Appearance = VBLibrary.VB6AppearanceConstants.vbFlat
        Me.lblPerLicMat.BackColor = System.Drawing.SystemColors.Window
        Me.lblPerLicMat.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.lblPerLicMat.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPerLicMat.ForeColor = System.Drawing.Color.Blue
        Me.lblPerLicMat.Location = New System.Drawing.Point(616, 96)
        Me.lblPerLicMat.Name = "lblPerLicMat"
        Me.lblPerLicMat.Size = New System.Drawing.Size(122, 13)
        Me.lblPerLicMat.TabIndex = 28
        Me.lblPerLicMat.Text = "lblPerLicMat"
        Me.lblPerLicMat.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label17
        '
        Me.Label17.Appearance = VBLibrary.VB6AppearanceConstants.vbFlat
        Me.Label17.BackColor = System.Drawing.SystemColors.Window
        Me.Label17.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.Red
        Me.Label17.Location = New System.Drawing.Point(8, 513)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(522, 26)
        Me.Label17.TabIndex = 26
        Me.Label17.Text = "Confirme as datas de Fim de Afastamento e Fim da Estabilidade sugeridas para a Li" & _
    "cença Maternidade e Afastamento Acidentário respectivamente."
        '
        'lblTpAfast
        '
        Me.lblTpAfast.BackColor = System.Drawing.SystemColors.Control
        Me.lblTpAfast.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbFixedSingle
        Me.lblTpAfast.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTpAfast.ForeColor = System.Drawing.Color.Blue
        Me.lblTpAfast.Location = New System.Drawing.Point(208, 92)
        Me.lblTpAfast.Name = "lblTpAfast"
        Me.lblTpAfast.Size = New System.Drawing.Size(421, 17)
        Me.lblTpAfast.TabIndex = 18
        '
        'Label6
        '
        Me.Label6.Appearance = VBLibrary.VB6AppearanceConstants.vbFlat
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.SystemColors.Window
        Me.Label6.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label6.Location = New System.Drawing.Point(8, 94)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(90, 13)
        Me.Label6.TabIndex = 9
        Me.Label6.Text = "Tipo Afastamento"
        '
        'Label8
        '
        Me.Label8.Appearance = VBLibrary.VB6AppearanceConstants.vbFlat
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.SystemColors.Window
        Me.Label8.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label8.Location = New System.Drawing.Point(5, 252)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(65, 13)
        Me.Label8.TabIndex = 8
        Me.Label8.Text = "Observação"
        '
        'frIntegraESocial
        '
        Me.frIntegraESocial.BackColor = System.Drawing.SystemColors.Control
        Me.frIntegraESocial.Controls.Add(Me.chkIntegraESocial)
        Me.frIntegraESocial.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frIntegraESocial.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frIntegraESocial.Location = New System.Drawing.Point(608, 339)
        Me.frIntegraESocial.Name = "frIntegraESocial"
        Me.frIntegraESocial.Size = New System.Drawing.Size(129, 30)
        Me.frIntegraESocial.TabIndex = 127
        Me.frIntegraESocial.TabStop = False
        '
        'chkESIndAfastMesmoMtv
        '
        Me.chkESIndAfastMesmoMtv.BackColor = System.Drawing.SystemColors.Control
        Me.chkESIndAfastMesmoMtv.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkESIndAfastMesmoMtv.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkESIndAfastMesmoMtv.Location = New System.Drawing.Point(13, 227)
        Me.chkESIndAfastMesmoMtv.Name = "chkESIndAfastMesmoMtv"
        Me.chkESIndAfastMesmoMtv.Size = New System.Drawing.Size(149, 17)
        Me.chkESIndAfastMesmoMtv.TabIndex = 130
        Me.chkESIndAfastMesmoMtv.Text = "Mesmo Motivo (eSocial)"
        Me.ToolTip1.SetToolTip(Me.chkESIndAfastMesmoMtv, "O afastamento decorre pelo mesmo motivo do afastamento anterior (códigos 01 e 03) " & _
        "dentro de 60 dias.")
        Me.chkESIndAfastMesmoMtv.UseVisualStyleBackColor = False
        '
        'SSTab1
        '
        Me.SSTab1.Controls.Add(Me.SSTab1_TabPage0)
        Me.SSTab1.Controls.Add(Me.SSTab1_TabPage1)
        Me.SSTab1.Controls.Add(Me.SSTab1_TabPage2)
        Me.SSTab1.Controls.Add(Me.SSTab1_TabPage3)
        Me.SSTab1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1.ItemSize = New System.Drawing.Size(62, 20)
        Me.SSTab1.Location = New System.Drawing.Point(8, 379)
        Me.SSTab1.Multiline = True
        Me.SSTab1.Name = "SSTab1"
        Me.SSTab1.SelectedIndex = 0
        Me.SSTab1.ShowToolTips = True
        Me.SSTab1.Size = New System.Drawing.Size(729, 119)
        Me.SSTab1.SizeMode = System.Windows.Forms.TabSizeMode.FillToRight
        Me.SSTab1.Tab = 0
        Me.SSTab1.TabCaptionAlignment = System.Drawing.StringAlignment.Center
        Me.SSTab1.TabIndex = 131
        Me.SSTab1.TabMaxWidth = 0.0!
        '
        'SSTab1_TabPage0
        '
        Me.SSTab1_TabPage0.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage0.Controls.Add(Me.frESCodMotivoAnterior)
        Me.SSTab1_TabPage0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage0.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage0.Name = "SSTab1_TabPage0"
        Me.SSTab1_TabPage0.Size = New System.Drawing.Size(721, 91)
        Me.SSTab1_TabPage0.TabIndex = 0
        Me.SSTab1_TabPage0.Text = "Alteração de Motivo de Afastamento "
        '
        'frESCodMotivoAnterior
        '
        Me.frESCodMotivoAnterior.BackColor = System.Drawing.SystemColors.Control
        Me.frESCodMotivoAnterior.Controls.Add(Me.txProcesso)
        Me.frESCodMotivoAnterior.Controls.Add(Me.cmdPlst1_011)
        Me.frESCodMotivoAnterior.Controls.Add(Me.Frame6)
        Me.frESCodMotivoAnterior.Controls.Add(Me.txESCodMotivoAnterior)
        Me.frESCodMotivoAnterior.Controls.Add(Me.cmdPlst1_009)
        Me.frESCodMotivoAnterior.Controls.Add(Me.txeESDtAltMotivo)
        Me.frESCodMotivoAnterior.Controls.Add(Me.Label31)
        Me.frESCodMotivoAnterior.Controls.Add(Me.Label25)
        Me.frESCodMotivoAnterior.Controls.Add(Me.lbESCodMotivoAnterior)
        Me.frESCodMotivoAnterior.Controls.Add(Me.Label24)
        Me.frESCodMotivoAnterior.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frESCodMotivoAnterior.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frESCodMotivoAnterior.Location = New System.Drawing.Point(8, 4)
        Me.frESCodMotivoAnterior.Name = "frESCodMotivoAnterior"
        Me.frESCodMotivoAnterior.Size = New System.Drawing.Size(709, 85)
        Me.frESCodMotivoAnterior.TabIndex = 102
        Me.frESCodMotivoAnterior.TabStop = False
        Me.frESCodMotivoAnterior.Text = "Alteração de Motivo (eSocial) de Afastamento (Verificar na documentação do eSocia" & _
    "l esta possibilidade - somente como retificação)"
        '
        'txProcesso
        '
        Me.txProcesso.Enabled = False
        Me.txProcesso.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txProcesso.Location = New System.Drawing.Point(488, 60)
        Me.txProcesso.MaxLength = 20
        Me.txProcesso.Name = "txProcesso"
        Me.txProcesso.Size = New System.Drawing.Size(189, 20)
        Me.txProcesso.TabIndex = 117
        '
        'cmdPlst1_011
        '
        Me.cmdPlst1_011.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPlst1_011.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPlst1_011.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPlst1_011.Location = New System.Drawing.Point(680, 59)
        Me.cmdPlst1_011.Name = "cmdPlst1_011"
        Me.cmdPlst1_011.Picture = CType(resources.GetObject("cmdPlst1_011.Picture"), System.Drawing.Image)
        Me.cmdPlst1_011.Size = New System.Drawing.Size(24, 22)
        Me.cmdPlst1_011.TabIndex = 116
        Me.cmdPlst1_011.Text = "..."
        Me.cmdPlst1_011.UseVisualStyleBackColor = False
        '
        'Frame6
        '
        Me.Frame6.BackColor = System.Drawing.SystemColors.Control
        Me.Frame6.Controls.Add(Me.opAltMotivo_002)
        Me.Frame6.Controls.Add(Me.opAltMotivo_001)
        Me.Frame6.Controls.Add(Me.opAltMotivo_000)
        Me.Frame6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame6.Location = New System.Drawing.Point(8, 43)
        Me.Frame6.Name = "Frame6"
        Me.Frame6.Size = New System.Drawing.Size(393, 35)
        Me.Frame6.TabIndex = 112
        Me.Frame6.TabStop = False
        Me.Frame6.Text = "Origem da Alteração de Motivo"
        '
        'opAltMotivo_002
        '
        Me.opAltMotivo_002.BackColor = System.Drawing.SystemColors.Control
        Me.opAltMotivo_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opAltMotivo_002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opAltMotivo_002.Location = New System.Drawing.Point(256, 15)
        Me.opAltMotivo_002.Name = "opAltMotivo_002"
        Me.opAltMotivo_002.Size = New System.Drawing.Size(133, 17)
        Me.opAltMotivo_002.TabIndex = 115
        Me.opAltMotivo_002.TabStop = True
        Me.opAltMotivo_002.Text = "Determinação Judicial"
        Me.opAltMotivo_002.UseVisualStyleBackColor = False
        '
        'opAltMotivo_001
        '
        Me.opAltMotivo_001.BackColor = System.Drawing.SystemColors.Control
        Me.opAltMotivo_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opAltMotivo_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opAltMotivo_001.Location = New System.Drawing.Point(112, 15)
        Me.opAltMotivo_001.Name = "opAltMotivo_001"
        Me.opAltMotivo_001.Size = New System.Drawing.Size(141, 17)
        Me.opAltMotivo_001.TabIndex = 114
        Me.opAltMotivo_001.TabStop = True
        Me.opAltMotivo_001.Text = "Revisão Administrativa"
        Me.opAltMotivo_001.UseVisualStyleBackColor = False
        '
        'opAltMotivo_000
        '
        Me.opAltMotivo_000.BackColor = System.Drawing.SystemColors.Control
        Me.opAltMotivo_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opAltMotivo_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opAltMotivo_000.Location = New System.Drawing.Point(12, 15)
        Me.opAltMotivo_000.Name = "opAltMotivo_000"
        Me.opAltMotivo_000.Size = New System.Drawing.Size(93, 17)
        Me.opAltMotivo_000.TabIndex = 113
        Me.opAltMotivo_000.TabStop = True
        Me.opAltMotivo_000.Text = "Empregador"
        Me.opAltMotivo_000.UseVisualStyleBackColor = False
        '
        'txESCodMotivoAnterior
        '
        Me.txESCodMotivoAnterior.Enabled = False
        Me.txESCodMotivoAnterior.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txESCodMotivoAnterior.Location = New System.Drawing.Point(52, 20)
        Me.txESCodMotivoAnterior.MaxLength = 2
        Me.txESCodMotivoAnterior.Name = "txESCodMotivoAnterior"
        Me.txESCodMotivoAnterior.Size = New System.Drawing.Size(41, 20)
        Me.txESCodMotivoAnterior.TabIndex = 104
        '
        'cmdPlst1_009
        '
        Me.cmdPlst1_009.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPlst1_009.DisabledPicture = CType(resources.GetObject("cmdPlst1_009.DisabledPicture"), System.Drawing.Image)
        Me.cmdPlst1_009.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPlst1_009.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPlst1_009.Location = New System.Drawing.Point(95, 19)
        Me.cmdPlst1_009.Name = "cmdPlst1_009"
        Me.cmdPlst1_009.Picture = CType(resources.GetObject("cmdPlst1_009.Picture"), System.Drawing.Image)
        Me.cmdPlst1_009.Size = New System.Drawing.Size(24, 22)
        Me.cmdPlst1_009.TabIndex = 103
        Me.cmdPlst1_009.Text = "..."
        Me.cmdPlst1_009.UseVisualStyleBackColor = False
        '
        'txeESDtAltMotivo
        '
        Me.txeESDtAltMotivo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txeESDtAltMotivo.HidePromptOnLeave = True
        Me.txeESDtAltMotivo.Location = New System.Drawing.Point(626, 25)
        Me.txeESDtAltMotivo.Mask = "##/##/####"
        Me.txeESDtAltMotivo.Name = "txeESDtAltMotivo"
        Me.txeESDtAltMotivo.ResetOnPrompt = False
        Me.txeESDtAltMotivo.ResetOnSpace = False
        Me.txeESDtAltMotivo.Size = New System.Drawing.Size(77, 20)
        Me.txeESDtAltMotivo.TabIndex = 108
        Me.txeESDtAltMotivo.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'Label31
        '
        Me.Label31.BackColor = System.Drawing.SystemColors.Control
        Me.Label31.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label31.Location = New System.Drawing.Point(432, 52)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(54, 28)
        Me.Label31.TabIndex = 118
        Me.Label31.Text = "Nro. do Processo"
        '
        'Label25
        '
        Me.Label25.Appearance = VBLibrary.VB6AppearanceConstants.vbFlat
        Me.Label25.AutoSize = True
        Me.Label25.BackColor = System.Drawing.SystemColors.Window
        Me.Label25.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label25.Location = New System.Drawing.Point(556, 28)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(68, 13)
        Me.Label25.TabIndex = 111
        Me.Label25.Text = "Data Original"
        '
        'lbESCodMotivoAnterior
        '
        Me.lbESCodMotivoAnterior.BackColor = System.Drawing.SystemColors.Control
        Me.lbESCodMotivoAnterior.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbFixedSingle
        Me.lbESCodMotivoAnterior.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbESCodMotivoAnterior.ForeColor = System.Drawing.Color.Blue
        Me.lbESCodMotivoAnterior.Location = New System.Drawing.Point(120, 21)
        Me.lbESCodMotivoAnterior.Name = "lbESCodMotivoAnterior"
        Me.lbESCodMotivoAnterior.Size = New System.Drawing.Size(428, 17)
        Me.lbESCodMotivoAnterior.TabIndex = 110
        '
        'Label24
        '
        Me.Label24.BackColor = System.Drawing.SystemColors.Control
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label24.Location = New System.Drawing.Point(8, 16)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(44, 26)
        Me.Label24.TabIndex = 109
        Me.Label24.Text = "Cód. Anterior"
        '
        'SSTab1_TabPage1
        '
        Me.SSTab1_TabPage1.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage1.Controls.Add(Me.frESCessaoCNPJCessionario)
        Me.SSTab1_TabPage1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage1.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage1.Name = "SSTab1_TabPage1"
        Me.SSTab1_TabPage1.Size = New System.Drawing.Size(721, 91)
        Me.SSTab1_TabPage1.TabIndex = 1
        Me.SSTab1_TabPage1.Text = "Cessão"
        '
        'frESCessaoCNPJCessionario
        '
        Me.frESCessaoCNPJCessionario.BackColor = System.Drawing.SystemColors.Control
        Me.frESCessaoCNPJCessionario.Controls.Add(Me.VB6Frame3)
        Me.frESCessaoCNPJCessionario.Controls.Add(Me.txeESCessaoCNPJCessionario)
        Me.frESCessaoCNPJCessionario.Controls.Add(Me.Label79)
        Me.frESCessaoCNPJCessionario.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frESCessaoCNPJCessionario.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frESCessaoCNPJCessionario.Location = New System.Drawing.Point(12, 12)
        Me.frESCessaoCNPJCessionario.Name = "frESCessaoCNPJCessionario"
        Me.frESCessaoCNPJCessionario.Size = New System.Drawing.Size(705, 62)
        Me.frESCessaoCNPJCessionario.TabIndex = 95
        Me.frESCessaoCNPJCessionario.TabStop = False
        Me.frESCessaoCNPJCessionario.Text = "Cessionário eSocial"
        '
        'VB6Frame3
        '
        Me.VB6Frame3.BackColor = System.Drawing.SystemColors.Control
        Me.VB6Frame3.Controls.Add(Me.opESCessaoRespRemun_001)
        Me.VB6Frame3.Controls.Add(Me.opESCessaoRespRemun_000)
        Me.VB6Frame3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.VB6Frame3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.VB6Frame3.Location = New System.Drawing.Point(303, 16)
        Me.VB6Frame3.Name = "VB6Frame3"
        Me.VB6Frame3.Size = New System.Drawing.Size(370, 37)
        Me.VB6Frame3.TabIndex = 133
        Me.VB6Frame3.TabStop = False
        Me.VB6Frame3.Text = "Empregador/Órgão Público Continuará Informando S-1200/S-1202"
        '
        'opESCessaoRespRemun_001
        '
        Me.opESCessaoRespRemun_001.BackColor = System.Drawing.SystemColors.Control
        Me.opESCessaoRespRemun_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opESCessaoRespRemun_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opESCessaoRespRemun_001.Location = New System.Drawing.Point(212, 16)
        Me.opESCessaoRespRemun_001.Name = "opESCessaoRespRemun_001"
        Me.opESCessaoRespRemun_001.Size = New System.Drawing.Size(46, 17)
        Me.opESCessaoRespRemun_001.TabIndex = 126
        Me.opESCessaoRespRemun_001.TabStop = True
        Me.opESCessaoRespRemun_001.Text = "Não"
        Me.ToolTip1.SetToolTip(Me.opESCessaoRespRemun_001, "Sindicato")
        Me.opESCessaoRespRemun_001.UseVisualStyleBackColor = False
        '
        'opESCessaoRespRemun_000
        '
        Me.opESCessaoRespRemun_000.BackColor = System.Drawing.SystemColors.Control
        Me.opESCessaoRespRemun_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opESCessaoRespRemun_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opESCessaoRespRemun_000.Location = New System.Drawing.Point(52, 16)
        Me.opESCessaoRespRemun_000.Name = "opESCessaoRespRemun_000"
        Me.opESCessaoRespRemun_000.Size = New System.Drawing.Size(50, 17)
        Me.opESCessaoRespRemun_000.TabIndex = 125
        Me.opESCessaoRespRemun_000.TabStop = True
        Me.opESCessaoRespRemun_000.Text = "Sim"
        Me.ToolTip1.SetToolTip(Me.opESCessaoRespRemun_000, "Empregador")
        Me.opESCessaoRespRemun_000.UseVisualStyleBackColor = False
        '
        'txeESCessaoCNPJCessionario
        '
        Me.txeESCessaoCNPJCessionario.AllowPromptAsInput = False
        Me.txeESCessaoCNPJCessionario.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txeESCessaoCNPJCessionario.HidePromptOnLeave = True
        Me.txeESCessaoCNPJCessionario.Location = New System.Drawing.Point(139, 28)
        Me.txeESCessaoCNPJCessionario.Name = "txeESCessaoCNPJCessionario"
        Me.txeESCessaoCNPJCessionario.ResetOnPrompt = False
        Me.txeESCessaoCNPJCessionario.ResetOnSpace = False
        Me.txeESCessaoCNPJCessionario.Size = New System.Drawing.Size(117, 20)
        Me.txeESCessaoCNPJCessionario.TabIndex = 100
        Me.txeESCessaoCNPJCessionario.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.ToolTip1.SetToolTip(Me.txeESCessaoCNPJCessionario, "Descrição da situação relativa a exercício em outro órgão, em caso diferente de c" & _
        "essão.")
        '
        'Label79
        '
        Me.Label79.Appearance = VBLibrary.VB6AppearanceConstants.vbFlat
        Me.Label79.BackColor = System.Drawing.SystemColors.Window
        Me.Label79.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label79.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label79.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label79.Location = New System.Drawing.Point(46, 29)
        Me.Label79.Name = "Label79"
        Me.Label79.Size = New System.Drawing.Size(92, 14)
        Me.Label79.TabIndex = 101
        Me.Label79.Text = "CNPJ Cessionário"
        '
        'SSTab1_TabPage2
        '
        Me.SSTab1_TabPage2.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage2.Controls.Add(Me.frESMSSindCNPJSindicato)
        Me.SSTab1_TabPage2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage2.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage2.Name = "SSTab1_TabPage2"
        Me.SSTab1_TabPage2.Size = New System.Drawing.Size(721, 91)
        Me.SSTab1_TabPage2.TabIndex = 2
        Me.SSTab1_TabPage2.Text = "Mandato Sindical"
        '
        'frESMSSindCNPJSindicato
        '
        Me.frESMSSindCNPJSindicato.BackColor = System.Drawing.SystemColors.Control
        Me.frESMSSindCNPJSindicato.Controls.Add(Me.frESMSSindInfoOnus)
        Me.frESMSSindCNPJSindicato.Controls.Add(Me.txeESMSindCNPJSindicato)
        Me.frESMSSindCNPJSindicato.Controls.Add(Me.Label23)
        Me.frESMSSindCNPJSindicato.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frESMSSindCNPJSindicato.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frESMSSindCNPJSindicato.Location = New System.Drawing.Point(12, 12)
        Me.frESMSSindCNPJSindicato.Name = "frESMSSindCNPJSindicato"
        Me.frESMSSindCNPJSindicato.Size = New System.Drawing.Size(705, 61)
        Me.frESMSSindCNPJSindicato.TabIndex = 123
        Me.frESMSSindCNPJSindicato.TabStop = False
        Me.frESMSSindCNPJSindicato.Text = "Sindicato eSocial"
        '
        'frESMSSindInfoOnus
        '
        Me.frESMSSindInfoOnus.BackColor = System.Drawing.SystemColors.Control
        Me.frESMSSindInfoOnus.Controls.Add(Me.opESMSindInfoOnus_002)
        Me.frESMSSindInfoOnus.Controls.Add(Me.opESMSindInfoOnus_001)
        Me.frESMSSindInfoOnus.Controls.Add(Me.opESMSindInfoOnus_000)
        Me.frESMSSindInfoOnus.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frESMSSindInfoOnus.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frESMSSindInfoOnus.Location = New System.Drawing.Point(152, 16)
        Me.frESMSSindInfoOnus.Name = "frESMSSindInfoOnus"
        Me.frESMSSindInfoOnus.Size = New System.Drawing.Size(545, 37)
        Me.frESMSSindInfoOnus.TabIndex = 124
        Me.frESMSSindInfoOnus.TabStop = False
        Me.frESMSSindInfoOnus.Text = "Ônus Remuneração"
        '
        'opESMSindInfoOnus_002
        '
        Me.opESMSindInfoOnus_002.BackColor = System.Drawing.SystemColors.Control
        Me.opESMSindInfoOnus_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opESMSindInfoOnus_002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opESMSindInfoOnus_002.Location = New System.Drawing.Point(276, 16)
        Me.opESMSindInfoOnus_002.Name = "opESMSindInfoOnus_002"
        Me.opESMSindInfoOnus_002.Size = New System.Drawing.Size(257, 17)
        Me.opESMSindInfoOnus_002.TabIndex = 127
        Me.opESMSindInfoOnus_002.TabStop = True
        Me.opESMSindInfoOnus_002.Text = "Parte Empregador e Complemento pelo Sindicato"
        Me.ToolTip1.SetToolTip(Me.opESMSindInfoOnus_002, "Diferença salarial Paga pelo sindicato.")
        Me.opESMSindInfoOnus_002.UseVisualStyleBackColor = False
        '
        'opESMSindInfoOnus_001
        '
        Me.opESMSindInfoOnus_001.BackColor = System.Drawing.SystemColors.Control
        Me.opESMSindInfoOnus_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opESMSindInfoOnus_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opESMSindInfoOnus_001.Location = New System.Drawing.Point(140, 16)
        Me.opESMSindInfoOnus_001.Name = "opESMSindInfoOnus_001"
        Me.opESMSindInfoOnus_001.Size = New System.Drawing.Size(125, 17)
        Me.opESMSindInfoOnus_001.TabIndex = 126
        Me.opESMSindInfoOnus_001.TabStop = True
        Me.opESMSindInfoOnus_001.Text = "Apenas do Sindicato"
        Me.ToolTip1.SetToolTip(Me.opESMSindInfoOnus_001, "Sindicato")
        Me.opESMSindInfoOnus_001.UseVisualStyleBackColor = False
        '
        'opESMSindInfoOnus_000
        '
        Me.opESMSindInfoOnus_000.BackColor = System.Drawing.SystemColors.Control
        Me.opESMSindInfoOnus_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opESMSindInfoOnus_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opESMSindInfoOnus_000.Location = New System.Drawing.Point(8, 16)
        Me.opESMSindInfoOnus_000.Name = "opESMSindInfoOnus_000"
        Me.opESMSindInfoOnus_000.Size = New System.Drawing.Size(121, 17)
        Me.opESMSindInfoOnus_000.TabIndex = 125
        Me.opESMSindInfoOnus_000.TabStop = True
        Me.opESMSindInfoOnus_000.Text = "Apenas Empregador"
        Me.ToolTip1.SetToolTip(Me.opESMSindInfoOnus_000, "Empregador")
        Me.opESMSindInfoOnus_000.UseVisualStyleBackColor = False
        '
        'txeESMSindCNPJSindicato
        '
        Me.txeESMSindCNPJSindicato.AllowPromptAsInput = False
        Me.txeESMSindCNPJSindicato.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txeESMSindCNPJSindicato.HidePromptOnLeave = True
        Me.txeESMSindCNPJSindicato.Location = New System.Drawing.Point(12, 32)
        Me.txeESMSindCNPJSindicato.Name = "txeESMSindCNPJSindicato"
        Me.txeESMSindCNPJSindicato.ResetOnPrompt = False
        Me.txeESMSindCNPJSindicato.ResetOnSpace = False
        Me.txeESMSindCNPJSindicato.Size = New System.Drawing.Size(125, 20)
        Me.txeESMSindCNPJSindicato.TabIndex = 128
        Me.txeESMSindCNPJSindicato.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'Label23
        '
        Me.Label23.Appearance = VBLibrary.VB6AppearanceConstants.vbFlat
        Me.Label23.AutoSize = True
        Me.Label23.BackColor = System.Drawing.SystemColors.Window
        Me.Label23.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label23.Location = New System.Drawing.Point(12, 16)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(81, 13)
        Me.Label23.TabIndex = 129
        Me.Label23.Text = "CNPJ Sindicato"
        '
        'SSTab1_TabPage3
        '
        Me.SSTab1_TabPage3.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage3.Controls.Add(Me.frESMEMandElet)
        Me.SSTab1_TabPage3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.SSTab1_TabPage3.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage3.Name = "SSTab1_TabPage3"
        Me.SSTab1_TabPage3.Size = New System.Drawing.Size(721, 91)
        Me.SSTab1_TabPage3.TabIndex = 3
        Me.SSTab1_TabPage3.Text = "Mandato Eletivo"
        '
        'frESMEMandElet
        '
        Me.frESMEMandElet.BackColor = System.Drawing.SystemColors.Control
        Me.frESMEMandElet.Controls.Add(Me.VB6Label2)
        Me.frESMEMandElet.Controls.Add(Me.VB6Frame2)
        Me.frESMEMandElet.Controls.Add(Me.txeESMECnpjMandElet)
        Me.frESMEMandElet.Controls.Add(Me.VB6Label1)
        Me.frESMEMandElet.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frESMEMandElet.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frESMEMandElet.Location = New System.Drawing.Point(12, 12)
        Me.frESMEMandElet.Name = "frESMEMandElet"
        Me.frESMEMandElet.Size = New System.Drawing.Size(702, 61)
        Me.frESMEMandElet.TabIndex = 91
        Me.frESMEMandElet.TabStop = False
        Me.frESMEMandElet.Text = "Mandato Eletivo"
        '
        'VB6Label2
        '
        Me.VB6Label2.BackColor = System.Drawing.SystemColors.Control
        Me.VB6Label2.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.VB6Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.VB6Label2.ForeColor = System.Drawing.Color.Blue
        Me.VB6Label2.Location = New System.Drawing.Point(172, 24)
        Me.VB6Label2.Name = "VB6Label2"
        Me.VB6Label2.Size = New System.Drawing.Size(172, 29)
        Me.VB6Label2.TabIndex = 133
        Me.VB6Label2.Text = "CNPJ  do órgão no qual o servidor exercerá o mandato eletivo."
        '
        'VB6Frame2
        '
        Me.VB6Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.VB6Frame2.Controls.Add(Me.opESMEIndRemunCargo_001)
        Me.VB6Frame2.Controls.Add(Me.opESMEIndRemunCargo_000)
        Me.VB6Frame2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.VB6Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.VB6Frame2.Location = New System.Drawing.Point(462, 16)
        Me.VB6Frame2.Name = "VB6Frame2"
        Me.VB6Frame2.Size = New System.Drawing.Size(198, 37)
        Me.VB6Frame2.TabIndex = 132
        Me.VB6Frame2.TabStop = False
        Me.VB6Frame2.Text = "Opção Remuneração Cargo Efetivo"
        '
        'opESMEIndRemunCargo_001
        '
        Me.opESMEIndRemunCargo_001.BackColor = System.Drawing.SystemColors.Control
        Me.opESMEIndRemunCargo_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opESMEIndRemunCargo_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opESMEIndRemunCargo_001.Location = New System.Drawing.Point(133, 16)
        Me.opESMEIndRemunCargo_001.Name = "opESMEIndRemunCargo_001"
        Me.opESMEIndRemunCargo_001.Size = New System.Drawing.Size(46, 17)
        Me.opESMEIndRemunCargo_001.TabIndex = 126
        Me.opESMEIndRemunCargo_001.TabStop = True
        Me.opESMEIndRemunCargo_001.Text = "Não"
        Me.ToolTip1.SetToolTip(Me.opESMEIndRemunCargo_001, "Sindicato")
        Me.opESMEIndRemunCargo_001.UseVisualStyleBackColor = False
        '
        'opESMEIndRemunCargo_000
        '
        Me.opESMEIndRemunCargo_000.BackColor = System.Drawing.SystemColors.Control
        Me.opESMEIndRemunCargo_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opESMEIndRemunCargo_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opESMEIndRemunCargo_000.Location = New System.Drawing.Point(24, 16)
        Me.opESMEIndRemunCargo_000.Name = "opESMEIndRemunCargo_000"
        Me.opESMEIndRemunCargo_000.Size = New System.Drawing.Size(50, 17)
        Me.opESMEIndRemunCargo_000.TabIndex = 125
        Me.opESMEIndRemunCargo_000.TabStop = True
        Me.opESMEIndRemunCargo_000.Text = "Sim"
        Me.ToolTip1.SetToolTip(Me.opESMEIndRemunCargo_000, "Empregador")
        Me.opESMEIndRemunCargo_000.UseVisualStyleBackColor = False
        '
        'txeESMECnpjMandElet
        '
        Me.txeESMECnpjMandElet.AllowPromptAsInput = False
        Me.txeESMECnpjMandElet.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txeESMECnpjMandElet.HidePromptOnLeave = True
        Me.txeESMECnpjMandElet.Location = New System.Drawing.Point(32, 33)
        Me.txeESMECnpjMandElet.Name = "txeESMECnpjMandElet"
        Me.txeESMECnpjMandElet.ResetOnPrompt = False
        Me.txeESMECnpjMandElet.ResetOnSpace = False
        Me.txeESMECnpjMandElet.Size = New System.Drawing.Size(125, 20)
        Me.txeESMECnpjMandElet.TabIndex = 130
        Me.txeESMECnpjMandElet.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'VB6Label1
        '
        Me.VB6Label1.Appearance = VBLibrary.VB6AppearanceConstants.vbFlat
        Me.VB6Label1.AutoSize = True
        Me.VB6Label1.BackColor = System.Drawing.SystemColors.Window
        Me.VB6Label1.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.VB6Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.VB6Label1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.VB6Label1.Location = New System.Drawing.Point(30, 19)
        Me.VB6Label1.Name = "VB6Label1"
        Me.VB6Label1.Size = New System.Drawing.Size(34, 13)
        Me.VB6Label1.TabIndex = 131
        Me.VB6Label1.Text = "CNPJ"
        '
        'fraDocumento
        '
        Me.fraDocumento.Controls.Add(Me.Frame3)
        Me.fraDocumento.Controls.Add(Me.Frame4)
        Me.fraDocumento.Controls.Add(Me.txNumeroDocumento)
        Me.fraDocumento.Controls.Add(Me.txeDataDocumento)
        Me.fraDocumento.Controls.Add(Me.txeDataRetroativa)
        Me.fraDocumento.Controls.Add(Me.Label30)
        Me.fraDocumento.Controls.Add(Me.Label29)
        Me.fraDocumento.Controls.Add(Me.Label28)
        Me.fraDocumento.Location = New System.Drawing.Point(744, 82)
        Me.fraDocumento.Name = "fraDocumento"
        Me.fraDocumento.Size = New System.Drawing.Size(517, 519)
        Me.fraDocumento.TabIndex = 132
        Me.fraDocumento.TabStop = False
        Me.fraDocumento.Visible = False
        '
        'Frame3
        '
        Me.Frame3.BackColor = System.Drawing.SystemColors.Control
        Me.Frame3.Controls.Add(Me.cmdPlst1_010)
        Me.Frame3.Controls.Add(Me.txTipoMovimento)
        Me.Frame3.Controls.Add(Me.txtObservacaoDoc)
        Me.Frame3.Controls.Add(Me.lblTipoMovimento)
        Me.Frame3.Controls.Add(Me.Label27)
        Me.Frame3.Controls.Add(Me.Label26)
        Me.Frame3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame3.Location = New System.Drawing.Point(6, 75)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.Size = New System.Drawing.Size(505, 232)
        Me.Frame3.TabIndex = 91
        Me.Frame3.TabStop = False
        Me.Frame3.Text = "Detalhamento da Alteração"
        '
        'cmdPlst1_010
        '
        Me.cmdPlst1_010.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPlst1_010.DisabledPicture = CType(resources.GetObject("cmdPlst1_010.DisabledPicture"), System.Drawing.Image)
        Me.cmdPlst1_010.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPlst1_010.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPlst1_010.Location = New System.Drawing.Point(48, 39)
        Me.cmdPlst1_010.Name = "cmdPlst1_010"
        Me.cmdPlst1_010.Picture = CType(resources.GetObject("cmdPlst1_010.Picture"), System.Drawing.Image)
        Me.cmdPlst1_010.Size = New System.Drawing.Size(24, 22)
        Me.cmdPlst1_010.TabIndex = 89
        Me.cmdPlst1_010.Text = "..."
        Me.cmdPlst1_010.UseVisualStyleBackColor = False
        '
        'txTipoMovimento
        '
        Me.txTipoMovimento.Enabled = False
        Me.txTipoMovimento.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txTipoMovimento.Location = New System.Drawing.Point(8, 40)
        Me.txTipoMovimento.MaxLength = 70
        Me.txTipoMovimento.Name = "txTipoMovimento"
        Me.txTipoMovimento.ReadOnly = True
        Me.txTipoMovimento.Size = New System.Drawing.Size(37, 20)
        Me.txTipoMovimento.TabIndex = 80
        Me.txTipoMovimento.TabStop = False
        '
        'txtObservacaoDoc
        '
        Me.txtObservacaoDoc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtObservacaoDoc.Location = New System.Drawing.Point(8, 80)
        Me.txtObservacaoDoc.MaxLength = 250
        Me.txtObservacaoDoc.Multiline = True
        Me.txtObservacaoDoc.Name = "txtObservacaoDoc"
        Me.txtObservacaoDoc.Size = New System.Drawing.Size(488, 137)
        Me.txtObservacaoDoc.TabIndex = 79
        '
        'lblTipoMovimento
        '
        Me.lblTipoMovimento.BackColor = System.Drawing.SystemColors.Control
        Me.lblTipoMovimento.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.lblTipoMovimento.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTipoMovimento.ForeColor = System.Drawing.Color.Blue
        Me.lblTipoMovimento.Location = New System.Drawing.Point(73, 42)
        Me.lblTipoMovimento.Name = "lblTipoMovimento"
        Me.lblTipoMovimento.Size = New System.Drawing.Size(428, 16)
        Me.lblTipoMovimento.TabIndex = 83
        Me.lblTipoMovimento.Text = "lblTipoMovimento"
        '
        'Label27
        '
        Me.Label27.Appearance = VBLibrary.VB6AppearanceConstants.vbFlat
        Me.Label27.AutoSize = True
        Me.Label27.BackColor = System.Drawing.SystemColors.Window
        Me.Label27.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label27.Location = New System.Drawing.Point(8, 64)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(65, 13)
        Me.Label27.TabIndex = 82
        Me.Label27.Text = "Observação"
        '
        'Label26
        '
        Me.Label26.Appearance = VBLibrary.VB6AppearanceConstants.vbFlat
        Me.Label26.AutoSize = True
        Me.Label26.BackColor = System.Drawing.SystemColors.Window
        Me.Label26.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label26.Location = New System.Drawing.Point(5, 24)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(116, 13)
        Me.Label26.TabIndex = 81
        Me.Label26.Text = "Tipo de Movimentação"
        '
        'chkAtestSCtrPatr
        '
        Me.chkAtestSCtrPatr.BackColor = System.Drawing.SystemColors.Control
        Me.chkAtestSCtrPatr.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkAtestSCtrPatr.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkAtestSCtrPatr.Location = New System.Drawing.Point(164, 248)
        Me.chkAtestSCtrPatr.Name = "chkAtestSCtrPatr"
        Me.chkAtestSCtrPatr.Size = New System.Drawing.Size(204, 17)
        Me.chkAtestSCtrPatr.TabIndex = 133
        Me.chkAtestSCtrPatr.Text = "Atestado Sem Contribuição Patronal"
        Me.ToolTip1.SetToolTip(Me.chkAtestSCtrPatr, "Período sobre o qual não incide contribuição patronal.")
        Me.chkAtestSCtrPatr.UseVisualStyleBackColor = False
        '
        'f76HistoricoAfastEditaNv
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.vbFixedSingle
        Me.ClientSize = New System.Drawing.Size(1268, 606)
        Me.Controls.Add(Me.chkAtestSCtrPatr)
        Me.Controls.Add(Me.fraDocumento)
        Me.Controls.Add(Me.SSTab1)
        Me.Controls.Add(Me.chkESIndAfastMesmoMtv)
        Me.Controls.Add(Me.CRTBAR1)
        Me.Controls.Add(Me.Picture1)
        Me.Controls.Add(Me.frIntegraESocial)
        Me.Controls.Add(Me.frmProtocolo)
        Me.Controls.Add(Me.Frame10)
        Me.Controls.Add(Me.cmdPlst1_000)
        Me.Controls.Add(Me.frESTpAcidenteTransito)
        Me.Controls.Add(Me.frDataParto)
        Me.Controls.Add(Me.frCodCID)
        Me.Controls.Add(Me.Frame5)
        Me.Controls.Add(Me.frAtestado)
        Me.Controls.Add(Me.frEstabil)
        Me.Controls.Add(Me.PL1)
        Me.Controls.Add(Me.Frame2)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.txTipoAfastamento)
        Me.Controls.Add(Me.txObservacao)
        Me.Controls.Add(Me.lblPerLicMat)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.lblTpAfast)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label8)
        Me.HelpContextID = 40201100
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(1426, 46)
        Me.MaxButton = False
        Me.MinButton = False
        Me.MinimizeBox = False
        Me.Name = "f76HistoricoAfastEditaNv"
        Me.Padding = New System.Windows.Forms.Padding(0, 0, 0, 3)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Histórico de Afastamentos "
        Me.frmProtocolo.ResumeLayout(False)
        Me.frmProtocolo.PerformLayout()
        Me.Frame4.ResumeLayout(False)
        Me.Frame4.PerformLayout()
        Me.Frame10.ResumeLayout(False)
        Me.Frame10.PerformLayout()
        Me.frESTpAcidenteTransito.ResumeLayout(False)
        Me.frDataParto.ResumeLayout(False)
        Me.frDataParto.PerformLayout()
        Me.frCodCID.ResumeLayout(False)
        Me.frCodCID.PerformLayout()
        Me.Frame5.ResumeLayout(False)
        Me.Frame5.PerformLayout()
        Me.frAtestado.ResumeLayout(False)
        Me.frAtestado.PerformLayout()
        Me.frEstabil.ResumeLayout(False)
        Me.frEstabil.PerformLayout()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Picture1.ResumeLayout(False)
        Me.Picture1.PerformLayout()
        CType(Me.PL1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Frame2.ResumeLayout(False)
        Me.Frame2.PerformLayout()
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frIntegraESocial.ResumeLayout(False)
        CType(Me.SSTab1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SSTab1.ResumeLayout(False)
        Me.SSTab1_TabPage0.ResumeLayout(False)
        Me.frESCodMotivoAnterior.ResumeLayout(False)
        Me.frESCodMotivoAnterior.PerformLayout()
        Me.Frame6.ResumeLayout(False)
        Me.SSTab1_TabPage1.ResumeLayout(False)
        Me.frESCessaoCNPJCessionario.ResumeLayout(False)
        Me.frESCessaoCNPJCessionario.PerformLayout()
        Me.VB6Frame3.ResumeLayout(False)
        Me.SSTab1_TabPage2.ResumeLayout(False)
        Me.frESMSSindCNPJSindicato.ResumeLayout(False)
        Me.frESMSSindCNPJSindicato.PerformLayout()
        Me.frESMSSindInfoOnus.ResumeLayout(False)
        Me.SSTab1_TabPage3.ResumeLayout(False)
        Me.frESMEMandElet.ResumeLayout(False)
        Me.frESMEMandElet.PerformLayout()
        Me.VB6Frame2.ResumeLayout(False)
        Me.fraDocumento.ResumeLayout(False)
        Me.fraDocumento.PerformLayout()
        Me.Frame3.ResumeLayout(False)
        Me.Frame3.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region 
End Class
