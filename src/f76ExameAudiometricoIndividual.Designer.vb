Partial Class f76ExameAudiometricoIndividual
    Inherits VBLibrary.VB6Form
#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f76ExameAudiometricoIndividual))
        Me.chkCabineAcustica = New VBLibrary.VB6CheckBox()
        Me.txTempoRepouso = New VBLibrary.VB6TextBox()
        Me.cmdPList_005 = New VBLibrary.VB6CommandButton()
        Me.txCodMedico = New VBLibrary.VB6TextBox()
        Me.txeHoraExame = New VBLibrary.VB6MaskEdBox()
        Me.SSTab1 = New VBLibrary.VB6SSTab()
        Me.SSTab1_TabPage0 = New System.Windows.Forms.TabPage()
        Me.cmdPList_007 = New VBLibrary.VB6CommandButton()
        Me.txMeatoscopia1 = New VBLibrary.VB6TextBox()
        Me.cmdPList_006 = New VBLibrary.VB6CommandButton()
        Me.Frame2 = New VBLibrary.VB6Frame()
        Me.txIntODAtual = New VBLibrary.VB6TextBox()
        Me.txIntODSeq = New VBLibrary.VB6TextBox()
        Me.txIntOEAtual = New VBLibrary.VB6TextBox()
        Me.txIntOESeq = New VBLibrary.VB6TextBox()
        Me.chkODOcup = New VBLibrary.VB6CheckBox()
        Me.chkOEOcup = New VBLibrary.VB6CheckBox()
        Me.cmdPList_001 = New VBLibrary.VB6CommandButton()
        Me.cmdPList_002 = New VBLibrary.VB6CommandButton()
        Me.cmdPList_003 = New VBLibrary.VB6CommandButton()
        Me.cmdPList_004 = New VBLibrary.VB6CommandButton()
        Me.Label9 = New VBLibrary.VB6Label()
        Me.lblExameSeq = New VBLibrary.VB6Label()
        Me.lblIntODAtual = New VBLibrary.VB6Label()
        Me.lblIntODSeq = New VBLibrary.VB6Label()
        Me.lblIntOEAtual = New VBLibrary.VB6Label()
        Me.lblIntOESeq = New VBLibrary.VB6Label()
        Me.Frame1 = New VBLibrary.VB6Frame()
        Me.ChkLOOEA_009 = New VBLibrary.VB6CheckBox()
        Me.ChkLOOEA_008 = New VBLibrary.VB6CheckBox()
        Me.ChkLOOEA_007 = New VBLibrary.VB6CheckBox()
        Me.ChkLOOEA_006 = New VBLibrary.VB6CheckBox()
        Me.ChkLOOEA_005 = New VBLibrary.VB6CheckBox()
        Me.ChkLOOEA_004 = New VBLibrary.VB6CheckBox()
        Me.ChkLOOEA_003 = New VBLibrary.VB6CheckBox()
        Me.ChkLOOEA_002 = New VBLibrary.VB6CheckBox()
        Me.ChkLOOEA_001 = New VBLibrary.VB6CheckBox()
        Me.ChkLOOEA_000 = New VBLibrary.VB6CheckBox()
        Me.ChkLOOEM_009 = New VBLibrary.VB6CheckBox()
        Me.ChkLOOEM_008 = New VBLibrary.VB6CheckBox()
        Me.ChkLOOEM_007 = New VBLibrary.VB6CheckBox()
        Me.ChkLOOEM_006 = New VBLibrary.VB6CheckBox()
        Me.ChkLOOEM_005 = New VBLibrary.VB6CheckBox()
        Me.ChkLOOEM_004 = New VBLibrary.VB6CheckBox()
        Me.ChkLOOEM_003 = New VBLibrary.VB6CheckBox()
        Me.ChkLOOEM_002 = New VBLibrary.VB6CheckBox()
        Me.ChkLOOEM_001 = New VBLibrary.VB6CheckBox()
        Me.ChkLOOEM_000 = New VBLibrary.VB6CheckBox()
        Me.txLOOE_009 = New VBLibrary.VB6TextBox()
        Me.txLOOE_008 = New VBLibrary.VB6TextBox()
        Me.ChkLOODA_009 = New VBLibrary.VB6CheckBox()
        Me.ChkLOODA_008 = New VBLibrary.VB6CheckBox()
        Me.ChkLOODA_007 = New VBLibrary.VB6CheckBox()
        Me.ChkLOODA_006 = New VBLibrary.VB6CheckBox()
        Me.ChkLOODA_005 = New VBLibrary.VB6CheckBox()
        Me.ChkLOODA_004 = New VBLibrary.VB6CheckBox()
        Me.ChkLOODA_003 = New VBLibrary.VB6CheckBox()
        Me.ChkLOODA_002 = New VBLibrary.VB6CheckBox()
        Me.ChkLOODA_001 = New VBLibrary.VB6CheckBox()
        Me.ChkLOODA_000 = New VBLibrary.VB6CheckBox()
        Me.ChkLOODM_009 = New VBLibrary.VB6CheckBox()
        Me.ChkLOODM_008 = New VBLibrary.VB6CheckBox()
        Me.ChkLOODM_007 = New VBLibrary.VB6CheckBox()
        Me.ChkLOODM_006 = New VBLibrary.VB6CheckBox()
        Me.ChkLOODM_005 = New VBLibrary.VB6CheckBox()
        Me.ChkLOODM_004 = New VBLibrary.VB6CheckBox()
        Me.ChkLOODM_003 = New VBLibrary.VB6CheckBox()
        Me.ChkLOODM_002 = New VBLibrary.VB6CheckBox()
        Me.ChkLOODM_001 = New VBLibrary.VB6CheckBox()
        Me.ChkLOODM_000 = New VBLibrary.VB6CheckBox()
        Me.txLOOD_009 = New VBLibrary.VB6TextBox()
        Me.txLOOD_008 = New VBLibrary.VB6TextBox()
        Me.ChkLAOEA_009 = New VBLibrary.VB6CheckBox()
        Me.ChkLAOEA_008 = New VBLibrary.VB6CheckBox()
        Me.ChkLAOEA_007 = New VBLibrary.VB6CheckBox()
        Me.ChkLAOEA_006 = New VBLibrary.VB6CheckBox()
        Me.ChkLAOEA_005 = New VBLibrary.VB6CheckBox()
        Me.ChkLAOEA_004 = New VBLibrary.VB6CheckBox()
        Me.ChkLAOEA_003 = New VBLibrary.VB6CheckBox()
        Me.ChkLAOEA_002 = New VBLibrary.VB6CheckBox()
        Me.ChkLAOEA_001 = New VBLibrary.VB6CheckBox()
        Me.ChkLAOEA_000 = New VBLibrary.VB6CheckBox()
        Me.ChkLAOEM_009 = New VBLibrary.VB6CheckBox()
        Me.ChkLAOEM_008 = New VBLibrary.VB6CheckBox()
        Me.ChkLAOEM_007 = New VBLibrary.VB6CheckBox()
        Me.ChkLAOEM_006 = New VBLibrary.VB6CheckBox()
        Me.ChkLAOEM_005 = New VBLibrary.VB6CheckBox()
        Me.ChkLAOEM_004 = New VBLibrary.VB6CheckBox()
        Me.ChkLAOEM_003 = New VBLibrary.VB6CheckBox()
        Me.ChkLAOEM_002 = New VBLibrary.VB6CheckBox()
        Me.ChkLAOEM_001 = New VBLibrary.VB6CheckBox()
        Me.ChkLAOEM_000 = New VBLibrary.VB6CheckBox()
        Me.ChkLAODA_009 = New VBLibrary.VB6CheckBox()
        Me.ChkLAODA_008 = New VBLibrary.VB6CheckBox()
        Me.ChkLAODA_007 = New VBLibrary.VB6CheckBox()
        Me.ChkLAODA_006 = New VBLibrary.VB6CheckBox()
        Me.ChkLAODA_005 = New VBLibrary.VB6CheckBox()
        Me.ChkLAODA_004 = New VBLibrary.VB6CheckBox()
        Me.ChkLAODA_003 = New VBLibrary.VB6CheckBox()
        Me.ChkLAODA_002 = New VBLibrary.VB6CheckBox()
        Me.ChkLAODA_001 = New VBLibrary.VB6CheckBox()
        Me.chkLAODM_009 = New VBLibrary.VB6CheckBox()
        Me.chkLAODM_008 = New VBLibrary.VB6CheckBox()
        Me.chkLAODM_007 = New VBLibrary.VB6CheckBox()
        Me.chkLAODM_006 = New VBLibrary.VB6CheckBox()
        Me.chkLAODM_005 = New VBLibrary.VB6CheckBox()
        Me.chkLAODM_004 = New VBLibrary.VB6CheckBox()
        Me.chkLAODM_003 = New VBLibrary.VB6CheckBox()
        Me.chkLAODM_002 = New VBLibrary.VB6CheckBox()
        Me.chkLAODM_001 = New VBLibrary.VB6CheckBox()
        Me.ChkLAODA_000 = New VBLibrary.VB6CheckBox()
        Me.chkLAODM_000 = New VBLibrary.VB6CheckBox()
        Me.txLAOE_009 = New VBLibrary.VB6TextBox()
        Me.txLAOE_008 = New VBLibrary.VB6TextBox()
        Me.txLAOD_009 = New VBLibrary.VB6TextBox()
        Me.txLAOD_008 = New VBLibrary.VB6TextBox()
        Me.txLOOE_007 = New VBLibrary.VB6TextBox()
        Me.txLOOD_007 = New VBLibrary.VB6TextBox()
        Me.txLAOE_007 = New VBLibrary.VB6TextBox()
        Me.txLAOD_007 = New VBLibrary.VB6TextBox()
        Me.txLOOE_006 = New VBLibrary.VB6TextBox()
        Me.txLOOE_005 = New VBLibrary.VB6TextBox()
        Me.txLOOD_006 = New VBLibrary.VB6TextBox()
        Me.txLOOD_005 = New VBLibrary.VB6TextBox()
        Me.txLOOD_004 = New VBLibrary.VB6TextBox()
        Me.txLOOD_003 = New VBLibrary.VB6TextBox()
        Me.txLOOD_002 = New VBLibrary.VB6TextBox()
        Me.txLOOD_001 = New VBLibrary.VB6TextBox()
        Me.txLOOD_000 = New VBLibrary.VB6TextBox()
        Me.txLAOD_006 = New VBLibrary.VB6TextBox()
        Me.txLAOD_005 = New VBLibrary.VB6TextBox()
        Me.txLAOD_004 = New VBLibrary.VB6TextBox()
        Me.txLAOD_003 = New VBLibrary.VB6TextBox()
        Me.txLAOD_002 = New VBLibrary.VB6TextBox()
        Me.txLAOD_001 = New VBLibrary.VB6TextBox()
        Me.txLAOD_000 = New VBLibrary.VB6TextBox()
        Me.txLOOE_004 = New VBLibrary.VB6TextBox()
        Me.txLOOE_003 = New VBLibrary.VB6TextBox()
        Me.txLOOE_002 = New VBLibrary.VB6TextBox()
        Me.txLOOE_001 = New VBLibrary.VB6TextBox()
        Me.txLOOE_000 = New VBLibrary.VB6TextBox()
        Me.txLAOE_006 = New VBLibrary.VB6TextBox()
        Me.txLAOE_005 = New VBLibrary.VB6TextBox()
        Me.txLAOE_004 = New VBLibrary.VB6TextBox()
        Me.txLAOE_003 = New VBLibrary.VB6TextBox()
        Me.txLAOE_002 = New VBLibrary.VB6TextBox()
        Me.txLAOE_001 = New VBLibrary.VB6TextBox()
        Me.txLAOE_000 = New VBLibrary.VB6TextBox()
        Me.Label26 = New VBLibrary.VB6Label()
        Me.Label25 = New VBLibrary.VB6Label()
        Me.Label24 = New VBLibrary.VB6Label()
        Me.Label23 = New VBLibrary.VB6Label()
        Me.Label12 = New VBLibrary.VB6Label()
        Me.Label15 = New VBLibrary.VB6Label()
        Me.lblLimOsseo = New VBLibrary.VB6Label()
        Me.Label17 = New VBLibrary.VB6Label()
        Me.Label10 = New VBLibrary.VB6Label()
        Me.Label6 = New VBLibrary.VB6Label()
        Me.Label8 = New VBLibrary.VB6Label()
        Me.txMeatoscopia = New VBLibrary.VB6TextBox()
        Me.Label21 = New VBLibrary.VB6Label()
        Me.Label5 = New VBLibrary.VB6Label()
        Me.SSTab1_TabPage1 = New System.Windows.Forms.TabPage()
        Me.frSeq = New VBLibrary.VB6Frame()
        Me.chkPPPOcupSeqOE = New VBLibrary.VB6CheckBox()
        Me.chkPPPOcupSeqOD = New VBLibrary.VB6CheckBox()
        Me.Frame9 = New VBLibrary.VB6Frame()
        Me.opSeqODNAEA_001 = New VBLibrary.VB6OptionButton()
        Me.opSeqODNAEA_002 = New VBLibrary.VB6OptionButton()
        Me.opSeqODNAEA_003 = New VBLibrary.VB6OptionButton()
        Me.opSeqODNAEA_000 = New VBLibrary.VB6OptionButton()
        Me.Frame10 = New VBLibrary.VB6Frame()
        Me.opSeqOENAEA_000 = New VBLibrary.VB6OptionButton()
        Me.opSeqOENAEA_001 = New VBLibrary.VB6OptionButton()
        Me.opSeqOENAEA_002 = New VBLibrary.VB6OptionButton()
        Me.opSeqOENAEA_003 = New VBLibrary.VB6OptionButton()
        Me.frRef = New VBLibrary.VB6Frame()
        Me.chkPPPOcupRefOE = New VBLibrary.VB6CheckBox()
        Me.chkPPPOcupRefOD = New VBLibrary.VB6CheckBox()
        Me.Frame4 = New VBLibrary.VB6Frame()
        Me.opRefODNA_000 = New VBLibrary.VB6OptionButton()
        Me.opRefODNA_001 = New VBLibrary.VB6OptionButton()
        Me.Frame3 = New VBLibrary.VB6Frame()
        Me.opRefOENA_000 = New VBLibrary.VB6OptionButton()
        Me.opRefOENA_001 = New VBLibrary.VB6OptionButton()
        Me.SSTab1_TabPage2 = New System.Windows.Forms.TabPage()
        Me.txOutrasInfom = New VBLibrary.VB6TextBox()
        Me.Line2 = New VBLibrary.VB6Line()
        Me.Line1 = New VBLibrary.VB6Line()
        Me.Lineeee = New VBLibrary.VB6Line()
        Me.txCodAudiometro = New VBLibrary.VB6TextBox()
        Me.cmdHistorico = New VBLibrary.VB6CommandButton()
        Me.cmdGrafico = New VBLibrary.VB6CommandButton()
        Me.CRTBAR1 = New CRToolBar80.CRTBAR()
        Me.cmdPList_000 = New VBLibrary.VB6CommandButton()
        Me.PL1 = New CRPLst80.PL()
        Me.stBar = New VBLibrary.VB6StatusBar()
        Me.stBar_Control = New System.Windows.Forms.StatusStrip()
        Me.stBar_Panel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.stBar_Panel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.stBar_Panel3 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Picture1 = New VBLibrary.VB6PictureBox()
        Me.lblTitulo = New VBLibrary.VB6Label()
        Me.Label11 = New VBLibrary.VB6Label()
        Me.Label7 = New VBLibrary.VB6Label()
        Me.Label16 = New VBLibrary.VB6Label()
        Me.Label22 = New VBLibrary.VB6Label()
        Me.lblNomeMedico = New VBLibrary.VB6Label()
        Me.Label34 = New VBLibrary.VB6Label()
        Me.lblAudiometro = New VBLibrary.VB6Label()
        Me.lblExameRefer = New VBLibrary.VB6Label()
        Me.Label14 = New VBLibrary.VB6Label()
        Me.lblDataExame = New VBLibrary.VB6Label()
        Me.lblPeriodicidade = New VBLibrary.VB6Label()
        Me.Label13 = New VBLibrary.VB6Label()
        Me.Label4 = New VBLibrary.VB6Label()
        Me.Label3 = New VBLibrary.VB6Label()
        Me.Label2 = New VBLibrary.VB6Label()
        Me.lblExame = New VBLibrary.VB6Label()
        Me.Label1 = New VBLibrary.VB6Label()
        CType(Me.SSTab1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SSTab1.SuspendLayout()
        Me.SSTab1_TabPage0.SuspendLayout()
        Me.Frame2.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.SSTab1_TabPage1.SuspendLayout()
        Me.frSeq.SuspendLayout()
        Me.Frame9.SuspendLayout()
        Me.Frame10.SuspendLayout()
        Me.frRef.SuspendLayout()
        Me.Frame4.SuspendLayout()
        Me.Frame3.SuspendLayout()
        Me.SSTab1_TabPage2.SuspendLayout()
        CType(Me.Line2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Line1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Lineeee, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PL1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stBar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.stBar_Control.SuspendLayout()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Picture1.SuspendLayout()
        Me.SuspendLayout()
        '
        'chkCabineAcustica
        '
        Me.chkCabineAcustica.BackColor = System.Drawing.SystemColors.Control
        Me.chkCabineAcustica.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkCabineAcustica.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCabineAcustica.Location = New System.Drawing.Point(206, 588)
        Me.chkCabineAcustica.Name = "chkCabineAcustica"
        Me.chkCabineAcustica.Size = New System.Drawing.Size(105, 17)
        Me.chkCabineAcustica.TabIndex = 205
        Me.chkCabineAcustica.Text = "Cabine Acústica"
        Me.chkCabineAcustica.UseVisualStyleBackColor = False
        '
        'txTempoRepouso
        '
        Me.txTempoRepouso.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txTempoRepouso.Location = New System.Drawing.Point(113, 586)
        Me.txTempoRepouso.MaxLength = 6
        Me.txTempoRepouso.Multiline = True
        Me.txTempoRepouso.Name = "txTempoRepouso"
        Me.txTempoRepouso.Size = New System.Drawing.Size(53, 19)
        Me.txTempoRepouso.TabIndex = 204
        Me.txTempoRepouso.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cmdPList_005
        '
        Me.cmdPList_005.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPList_005.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPList_005.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPList_005.Location = New System.Drawing.Point(125, 158)
        Me.cmdPList_005.Name = "cmdPList_005"
        Me.cmdPList_005.Picture = CType(resources.GetObject("cmdPList_005.Picture"), System.Drawing.Image)
        Me.cmdPList_005.Size = New System.Drawing.Size(24, 22)
        Me.cmdPList_005.TabIndex = 2
        Me.cmdPList_005.Text = "..."
        Me.cmdPList_005.UseVisualStyleBackColor = False
        '
        'txCodMedico
        '
        Me.txCodMedico.Enabled = False
        Me.txCodMedico.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txCodMedico.Location = New System.Drawing.Point(73, 159)
        Me.txCodMedico.Name = "txCodMedico"
        Me.txCodMedico.Size = New System.Drawing.Size(49, 20)
        Me.txCodMedico.TabIndex = 107
        '
        'txeHoraExame
        '
        Me.txeHoraExame.ClipMode = VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
        Me.txeHoraExame.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.txeHoraExame.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txeHoraExame.HidePromptOnLeave = True
        Me.txeHoraExame.Location = New System.Drawing.Point(700, 112)
        Me.txeHoraExame.Mask = "##:##"
        Me.txeHoraExame.Name = "txeHoraExame"
        Me.txeHoraExame.ResetOnPrompt = False
        Me.txeHoraExame.ResetOnSpace = False
        Me.txeHoraExame.Size = New System.Drawing.Size(41, 20)
        Me.txeHoraExame.TabIndex = 0
        Me.txeHoraExame.TextMaskFormat = Global.System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'SSTab1
        '
        Me.SSTab1.Controls.Add(Me.SSTab1_TabPage0)
        Me.SSTab1.Controls.Add(Me.SSTab1_TabPage1)
        Me.SSTab1.Controls.Add(Me.SSTab1_TabPage2)
        Me.SSTab1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1.ItemSize = New System.Drawing.Size(62, 20)
        Me.SSTab1.Location = New System.Drawing.Point(8, 184)
        Me.SSTab1.Multiline = True
        Me.SSTab1.Name = "SSTab1"
        Me.SSTab1.SelectedIndex = 0
        Me.SSTab1.ShowToolTips = True
        Me.SSTab1.Size = New System.Drawing.Size(750, 398)
        Me.SSTab1.SizeMode = System.Windows.Forms.TabSizeMode.FillToRight
        Me.SSTab1.Tab = CType(0, Short)
        Me.SSTab1.TabCaptionAlignment = System.Drawing.StringAlignment.Center
        Me.SSTab1.TabIndex = 77
        Me.SSTab1.TabMaxWidth = CType(0, Single)
        '
        'SSTab1_TabPage0
        '
        Me.SSTab1_TabPage0.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage0.Controls.Add(Me.cmdPList_007)
        Me.SSTab1_TabPage0.Controls.Add(Me.txMeatoscopia1)
        Me.SSTab1_TabPage0.Controls.Add(Me.cmdPList_006)
        Me.SSTab1_TabPage0.Controls.Add(Me.Frame2)
        Me.SSTab1_TabPage0.Controls.Add(Me.Frame1)
        Me.SSTab1_TabPage0.Controls.Add(Me.txMeatoscopia)
        Me.SSTab1_TabPage0.Controls.Add(Me.Label21)
        Me.SSTab1_TabPage0.Controls.Add(Me.Label5)
        Me.SSTab1_TabPage0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage0.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage0.Name = "SSTab1_TabPage0"
        Me.SSTab1_TabPage0.Size = New System.Drawing.Size(742, 370)
        Me.SSTab1_TabPage0.TabIndex = 0
        Me.SSTab1_TabPage0.Text = "Exame"
        '
        'cmdPList_007
        '
        Me.cmdPList_007.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPList_007.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPList_007.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPList_007.Location = New System.Drawing.Point(710, 19)
        Me.cmdPList_007.Name = "cmdPList_007"
        Me.cmdPList_007.Size = New System.Drawing.Size(24, 22)
        Me.cmdPList_007.TabIndex = 211
        Me.cmdPList_007.Text = "..."
        Me.cmdPList_007.UseVisualStyleBackColor = False
        '
        'txMeatoscopia1
        '
        Me.txMeatoscopia1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txMeatoscopia1.Location = New System.Drawing.Point(408, 20)
        Me.txMeatoscopia1.MaxLength = 250
        Me.txMeatoscopia1.Multiline = True
        Me.txMeatoscopia1.Name = "txMeatoscopia1"
        Me.txMeatoscopia1.ScrollBars = VBLibrary.VBRUN.ScrollBarConstants.vbVertical
        Me.txMeatoscopia1.Size = New System.Drawing.Size(297, 37)
        Me.txMeatoscopia1.TabIndex = 209
        '
        'cmdPList_006
        '
        Me.cmdPList_006.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPList_006.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPList_006.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPList_006.Location = New System.Drawing.Point(312, 19)
        Me.cmdPList_006.Name = "cmdPList_006"
        Me.cmdPList_006.Size = New System.Drawing.Size(24, 22)
        Me.cmdPList_006.TabIndex = 208
        Me.cmdPList_006.Text = "..."
        Me.cmdPList_006.UseVisualStyleBackColor = False
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.txIntODAtual)
        Me.Frame2.Controls.Add(Me.txIntODSeq)
        Me.Frame2.Controls.Add(Me.txIntOEAtual)
        Me.Frame2.Controls.Add(Me.txIntOESeq)
        Me.Frame2.Controls.Add(Me.chkODOcup)
        Me.Frame2.Controls.Add(Me.chkOEOcup)
        Me.Frame2.Controls.Add(Me.cmdPList_001)
        Me.Frame2.Controls.Add(Me.cmdPList_002)
        Me.Frame2.Controls.Add(Me.cmdPList_003)
        Me.Frame2.Controls.Add(Me.cmdPList_004)
        Me.Frame2.Controls.Add(Me.Label9)
        Me.Frame2.Controls.Add(Me.lblExameSeq)
        Me.Frame2.Controls.Add(Me.lblIntODAtual)
        Me.Frame2.Controls.Add(Me.lblIntODSeq)
        Me.Frame2.Controls.Add(Me.lblIntOEAtual)
        Me.Frame2.Controls.Add(Me.lblIntOESeq)
        Me.Frame2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(8, 224)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Size = New System.Drawing.Size(725, 141)
        Me.Frame2.TabIndex = 86
        Me.Frame2.TabStop = False
        Me.Frame2.Text = "Interpretação"
        '
        'txIntODAtual
        '
        Me.txIntODAtual.Enabled = False
        Me.txIntODAtual.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txIntODAtual.Location = New System.Drawing.Point(80, 16)
        Me.txIntODAtual.Name = "txIntODAtual"
        Me.txIntODAtual.Size = New System.Drawing.Size(40, 20)
        Me.txIntODAtual.TabIndex = 90
        '
        'txIntODSeq
        '
        Me.txIntODSeq.Enabled = False
        Me.txIntODSeq.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txIntODSeq.Location = New System.Drawing.Point(80, 72)
        Me.txIntODSeq.Name = "txIntODSeq"
        Me.txIntODSeq.Size = New System.Drawing.Size(40, 20)
        Me.txIntODSeq.TabIndex = 89
        '
        'txIntOEAtual
        '
        Me.txIntOEAtual.Enabled = False
        Me.txIntOEAtual.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txIntOEAtual.Location = New System.Drawing.Point(404, 16)
        Me.txIntOEAtual.Name = "txIntOEAtual"
        Me.txIntOEAtual.Size = New System.Drawing.Size(40, 20)
        Me.txIntOEAtual.TabIndex = 88
        '
        'txIntOESeq
        '
        Me.txIntOESeq.Enabled = False
        Me.txIntOESeq.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txIntOESeq.Location = New System.Drawing.Point(404, 72)
        Me.txIntOESeq.Name = "txIntOESeq"
        Me.txIntOESeq.Size = New System.Drawing.Size(40, 20)
        Me.txIntOESeq.TabIndex = 87
        '
        'chkODOcup
        '
        Me.chkODOcup.BackColor = System.Drawing.SystemColors.Control
        Me.chkODOcup.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkODOcup.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkODOcup.Location = New System.Drawing.Point(8, 116)
        Me.chkODOcup.Name = "chkODOcup"
        Me.chkODOcup.Size = New System.Drawing.Size(101, 17)
        Me.chkODOcup.TabIndex = 40
        Me.chkODOcup.Text = "Ocupacional"
        Me.chkODOcup.UseVisualStyleBackColor = False
        '
        'chkOEOcup
        '
        Me.chkOEOcup.BackColor = System.Drawing.SystemColors.Control
        Me.chkOEOcup.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkOEOcup.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkOEOcup.Location = New System.Drawing.Point(399, 116)
        Me.chkOEOcup.Name = "chkOEOcup"
        Me.chkOEOcup.Size = New System.Drawing.Size(100, 17)
        Me.chkOEOcup.TabIndex = 41
        Me.chkOEOcup.Text = "Ocupacional"
        Me.chkOEOcup.UseVisualStyleBackColor = False
        '
        'cmdPList_001
        '
        Me.cmdPList_001.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPList_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPList_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPList_001.Location = New System.Drawing.Point(124, 15)
        Me.cmdPList_001.Name = "cmdPList_001"
        Me.cmdPList_001.Size = New System.Drawing.Size(24, 22)
        Me.cmdPList_001.TabIndex = 36
        Me.cmdPList_001.Text = "..."
        Me.cmdPList_001.UseVisualStyleBackColor = False
        '
        'cmdPList_002
        '
        Me.cmdPList_002.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPList_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPList_002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPList_002.Location = New System.Drawing.Point(448, 15)
        Me.cmdPList_002.Name = "cmdPList_002"
        Me.cmdPList_002.Size = New System.Drawing.Size(24, 22)
        Me.cmdPList_002.TabIndex = 37
        Me.cmdPList_002.Text = "..."
        Me.cmdPList_002.UseVisualStyleBackColor = False
        '
        'cmdPList_003
        '
        Me.cmdPList_003.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPList_003.Enabled = False
        Me.cmdPList_003.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPList_003.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPList_003.Location = New System.Drawing.Point(124, 71)
        Me.cmdPList_003.Name = "cmdPList_003"
        Me.cmdPList_003.Size = New System.Drawing.Size(24, 22)
        Me.cmdPList_003.TabIndex = 38
        Me.cmdPList_003.Text = "..."
        Me.cmdPList_003.UseVisualStyleBackColor = False
        '
        'cmdPList_004
        '
        Me.cmdPList_004.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPList_004.Enabled = False
        Me.cmdPList_004.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPList_004.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPList_004.Location = New System.Drawing.Point(448, 71)
        Me.cmdPList_004.Name = "cmdPList_004"
        Me.cmdPList_004.Size = New System.Drawing.Size(24, 22)
        Me.cmdPList_004.TabIndex = 39
        Me.cmdPList_004.Text = "..."
        Me.cmdPList_004.UseVisualStyleBackColor = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(45, 19)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(31, 13)
        Me.Label9.TabIndex = 96
        Me.Label9.Text = "Atual"
        '
        'lblExameSeq
        '
        Me.lblExameSeq.AutoSize = True
        Me.lblExameSeq.BackColor = System.Drawing.SystemColors.Control
        Me.lblExameSeq.Enabled = False
        Me.lblExameSeq.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblExameSeq.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblExameSeq.Location = New System.Drawing.Point(16, 75)
        Me.lblExameSeq.Name = "lblExameSeq"
        Me.lblExameSeq.Size = New System.Drawing.Size(60, 13)
        Me.lblExameSeq.TabIndex = 95
        Me.lblExameSeq.Text = "Sequencial"
        '
        'lblIntODAtual
        '
        Me.lblIntODAtual.BackColor = System.Drawing.SystemColors.Control
        Me.lblIntODAtual.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIntODAtual.ForeColor = System.Drawing.Color.Blue
        Me.lblIntODAtual.Location = New System.Drawing.Point(148, 20)
        Me.lblIntODAtual.Name = "lblIntODAtual"
        Me.lblIntODAtual.Size = New System.Drawing.Size(233, 53)
        Me.lblIntODAtual.TabIndex = 94
        Me.lblIntODAtual.Text = "Interp.  OD atual"
        '
        'lblIntODSeq
        '
        Me.lblIntODSeq.BackColor = System.Drawing.SystemColors.Control
        Me.lblIntODSeq.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIntODSeq.ForeColor = System.Drawing.Color.Blue
        Me.lblIntODSeq.Location = New System.Drawing.Point(148, 75)
        Me.lblIntODSeq.Name = "lblIntODSeq"
        Me.lblIntODSeq.Size = New System.Drawing.Size(233, 53)
        Me.lblIntODSeq.TabIndex = 93
        Me.lblIntODSeq.Text = "Interp.  OD Seq"
        '
        'lblIntOEAtual
        '
        Me.lblIntOEAtual.BackColor = System.Drawing.SystemColors.Control
        Me.lblIntOEAtual.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIntOEAtual.ForeColor = System.Drawing.Color.Blue
        Me.lblIntOEAtual.Location = New System.Drawing.Point(476, 20)
        Me.lblIntOEAtual.Name = "lblIntOEAtual"
        Me.lblIntOEAtual.Size = New System.Drawing.Size(239, 53)
        Me.lblIntOEAtual.TabIndex = 92
        Me.lblIntOEAtual.Text = "Interp.  OE atual"
        '
        'lblIntOESeq
        '
        Me.lblIntOESeq.BackColor = System.Drawing.SystemColors.Control
        Me.lblIntOESeq.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIntOESeq.ForeColor = System.Drawing.Color.Blue
        Me.lblIntOESeq.Location = New System.Drawing.Point(476, 75)
        Me.lblIntOESeq.Name = "lblIntOESeq"
        Me.lblIntOESeq.Size = New System.Drawing.Size(239, 53)
        Me.lblIntOESeq.TabIndex = 91
        Me.lblIntOESeq.Text = "Interp.  OE Seq"
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.ChkLOOEA_009)
        Me.Frame1.Controls.Add(Me.ChkLOOEA_008)
        Me.Frame1.Controls.Add(Me.ChkLOOEA_007)
        Me.Frame1.Controls.Add(Me.ChkLOOEA_006)
        Me.Frame1.Controls.Add(Me.ChkLOOEA_005)
        Me.Frame1.Controls.Add(Me.ChkLOOEA_004)
        Me.Frame1.Controls.Add(Me.ChkLOOEA_003)
        Me.Frame1.Controls.Add(Me.ChkLOOEA_002)
        Me.Frame1.Controls.Add(Me.ChkLOOEA_001)
        Me.Frame1.Controls.Add(Me.ChkLOOEA_000)
        Me.Frame1.Controls.Add(Me.ChkLOOEM_009)
        Me.Frame1.Controls.Add(Me.ChkLOOEM_008)
        Me.Frame1.Controls.Add(Me.ChkLOOEM_007)
        Me.Frame1.Controls.Add(Me.ChkLOOEM_006)
        Me.Frame1.Controls.Add(Me.ChkLOOEM_005)
        Me.Frame1.Controls.Add(Me.ChkLOOEM_004)
        Me.Frame1.Controls.Add(Me.ChkLOOEM_003)
        Me.Frame1.Controls.Add(Me.ChkLOOEM_002)
        Me.Frame1.Controls.Add(Me.ChkLOOEM_001)
        Me.Frame1.Controls.Add(Me.ChkLOOEM_000)
        Me.Frame1.Controls.Add(Me.txLOOE_009)
        Me.Frame1.Controls.Add(Me.txLOOE_008)
        Me.Frame1.Controls.Add(Me.ChkLOODA_009)
        Me.Frame1.Controls.Add(Me.ChkLOODA_008)
        Me.Frame1.Controls.Add(Me.ChkLOODA_007)
        Me.Frame1.Controls.Add(Me.ChkLOODA_006)
        Me.Frame1.Controls.Add(Me.ChkLOODA_005)
        Me.Frame1.Controls.Add(Me.ChkLOODA_004)
        Me.Frame1.Controls.Add(Me.ChkLOODA_003)
        Me.Frame1.Controls.Add(Me.ChkLOODA_002)
        Me.Frame1.Controls.Add(Me.ChkLOODA_001)
        Me.Frame1.Controls.Add(Me.ChkLOODA_000)
        Me.Frame1.Controls.Add(Me.ChkLOODM_009)
        Me.Frame1.Controls.Add(Me.ChkLOODM_008)
        Me.Frame1.Controls.Add(Me.ChkLOODM_007)
        Me.Frame1.Controls.Add(Me.ChkLOODM_006)
        Me.Frame1.Controls.Add(Me.ChkLOODM_005)
        Me.Frame1.Controls.Add(Me.ChkLOODM_004)
        Me.Frame1.Controls.Add(Me.ChkLOODM_003)
        Me.Frame1.Controls.Add(Me.ChkLOODM_002)
        Me.Frame1.Controls.Add(Me.ChkLOODM_001)
        Me.Frame1.Controls.Add(Me.ChkLOODM_000)
        Me.Frame1.Controls.Add(Me.txLOOD_009)
        Me.Frame1.Controls.Add(Me.txLOOD_008)
        Me.Frame1.Controls.Add(Me.ChkLAOEA_009)
        Me.Frame1.Controls.Add(Me.ChkLAOEA_008)
        Me.Frame1.Controls.Add(Me.ChkLAOEA_007)
        Me.Frame1.Controls.Add(Me.ChkLAOEA_006)
        Me.Frame1.Controls.Add(Me.ChkLAOEA_005)
        Me.Frame1.Controls.Add(Me.ChkLAOEA_004)
        Me.Frame1.Controls.Add(Me.ChkLAOEA_003)
        Me.Frame1.Controls.Add(Me.ChkLAOEA_002)
        Me.Frame1.Controls.Add(Me.ChkLAOEA_001)
        Me.Frame1.Controls.Add(Me.ChkLAOEA_000)
        Me.Frame1.Controls.Add(Me.ChkLAOEM_009)
        Me.Frame1.Controls.Add(Me.ChkLAOEM_008)
        Me.Frame1.Controls.Add(Me.ChkLAOEM_007)
        Me.Frame1.Controls.Add(Me.ChkLAOEM_006)
        Me.Frame1.Controls.Add(Me.ChkLAOEM_005)
        Me.Frame1.Controls.Add(Me.ChkLAOEM_004)
        Me.Frame1.Controls.Add(Me.ChkLAOEM_003)
        Me.Frame1.Controls.Add(Me.ChkLAOEM_002)
        Me.Frame1.Controls.Add(Me.ChkLAOEM_001)
        Me.Frame1.Controls.Add(Me.ChkLAOEM_000)
        Me.Frame1.Controls.Add(Me.ChkLAODA_009)
        Me.Frame1.Controls.Add(Me.ChkLAODA_008)
        Me.Frame1.Controls.Add(Me.ChkLAODA_007)
        Me.Frame1.Controls.Add(Me.ChkLAODA_006)
        Me.Frame1.Controls.Add(Me.ChkLAODA_005)
        Me.Frame1.Controls.Add(Me.ChkLAODA_004)
        Me.Frame1.Controls.Add(Me.ChkLAODA_003)
        Me.Frame1.Controls.Add(Me.ChkLAODA_002)
        Me.Frame1.Controls.Add(Me.ChkLAODA_001)
        Me.Frame1.Controls.Add(Me.chkLAODM_009)
        Me.Frame1.Controls.Add(Me.chkLAODM_008)
        Me.Frame1.Controls.Add(Me.chkLAODM_007)
        Me.Frame1.Controls.Add(Me.chkLAODM_006)
        Me.Frame1.Controls.Add(Me.chkLAODM_005)
        Me.Frame1.Controls.Add(Me.chkLAODM_004)
        Me.Frame1.Controls.Add(Me.chkLAODM_003)
        Me.Frame1.Controls.Add(Me.chkLAODM_002)
        Me.Frame1.Controls.Add(Me.chkLAODM_001)
        Me.Frame1.Controls.Add(Me.ChkLAODA_000)
        Me.Frame1.Controls.Add(Me.chkLAODM_000)
        Me.Frame1.Controls.Add(Me.txLAOE_009)
        Me.Frame1.Controls.Add(Me.txLAOE_008)
        Me.Frame1.Controls.Add(Me.txLAOD_009)
        Me.Frame1.Controls.Add(Me.txLAOD_008)
        Me.Frame1.Controls.Add(Me.txLOOE_007)
        Me.Frame1.Controls.Add(Me.txLOOD_007)
        Me.Frame1.Controls.Add(Me.txLAOE_007)
        Me.Frame1.Controls.Add(Me.txLAOD_007)
        Me.Frame1.Controls.Add(Me.txLOOE_006)
        Me.Frame1.Controls.Add(Me.txLOOE_005)
        Me.Frame1.Controls.Add(Me.txLOOD_006)
        Me.Frame1.Controls.Add(Me.txLOOD_005)
        Me.Frame1.Controls.Add(Me.txLOOD_004)
        Me.Frame1.Controls.Add(Me.txLOOD_003)
        Me.Frame1.Controls.Add(Me.txLOOD_002)
        Me.Frame1.Controls.Add(Me.txLOOD_001)
        Me.Frame1.Controls.Add(Me.txLOOD_000)
        Me.Frame1.Controls.Add(Me.txLAOD_006)
        Me.Frame1.Controls.Add(Me.txLAOD_005)
        Me.Frame1.Controls.Add(Me.txLAOD_004)
        Me.Frame1.Controls.Add(Me.txLAOD_003)
        Me.Frame1.Controls.Add(Me.txLAOD_002)
        Me.Frame1.Controls.Add(Me.txLAOD_001)
        Me.Frame1.Controls.Add(Me.txLAOD_000)
        Me.Frame1.Controls.Add(Me.txLOOE_004)
        Me.Frame1.Controls.Add(Me.txLOOE_003)
        Me.Frame1.Controls.Add(Me.txLOOE_002)
        Me.Frame1.Controls.Add(Me.txLOOE_001)
        Me.Frame1.Controls.Add(Me.txLOOE_000)
        Me.Frame1.Controls.Add(Me.txLAOE_006)
        Me.Frame1.Controls.Add(Me.txLAOE_005)
        Me.Frame1.Controls.Add(Me.txLAOE_004)
        Me.Frame1.Controls.Add(Me.txLAOE_003)
        Me.Frame1.Controls.Add(Me.txLAOE_002)
        Me.Frame1.Controls.Add(Me.txLAOE_001)
        Me.Frame1.Controls.Add(Me.txLAOE_000)
        Me.Frame1.Controls.Add(Me.Label26)
        Me.Frame1.Controls.Add(Me.Label25)
        Me.Frame1.Controls.Add(Me.Label24)
        Me.Frame1.Controls.Add(Me.Label23)
        Me.Frame1.Controls.Add(Me.Label12)
        Me.Frame1.Controls.Add(Me.Label15)
        Me.Frame1.Controls.Add(Me.lblLimOsseo)
        Me.Frame1.Controls.Add(Me.Label17)
        Me.Frame1.Controls.Add(Me.Label10)
        Me.Frame1.Controls.Add(Me.Label6)
        Me.Frame1.Controls.Add(Me.Label8)
        Me.Frame1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(8, 58)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Size = New System.Drawing.Size(725, 165)
        Me.Frame1.TabIndex = 79
        Me.Frame1.TabStop = False
        '
        'ChkLOOEA_009
        '
        Me.ChkLOOEA_009.BackColor = System.Drawing.SystemColors.Control
        Me.ChkLOOEA_009.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkLOOEA_009.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkLOOEA_009.Location = New System.Drawing.Point(684, 147)
        Me.ChkLOOEA_009.Name = "ChkLOOEA_009"
        Me.ChkLOOEA_009.Size = New System.Drawing.Size(30, 14)
        Me.ChkLOOEA_009.TabIndex = 197
        Me.ChkLOOEA_009.Text = "A"
        Me.ToolTip1.SetToolTip(Me.ChkLOOEA_009, "Ausente")
        Me.ChkLOOEA_009.UseVisualStyleBackColor = False
        Me.ChkLOOEA_009.Visible = False
        '
        'ChkLOOEA_008
        '
        Me.ChkLOOEA_008.BackColor = System.Drawing.SystemColors.Control
        Me.ChkLOOEA_008.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkLOOEA_008.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkLOOEA_008.Location = New System.Drawing.Point(652, 147)
        Me.ChkLOOEA_008.Name = "ChkLOOEA_008"
        Me.ChkLOOEA_008.Size = New System.Drawing.Size(30, 14)
        Me.ChkLOOEA_008.TabIndex = 196
        Me.ChkLOOEA_008.Text = "A"
        Me.ToolTip1.SetToolTip(Me.ChkLOOEA_008, "Ausente")
        Me.ChkLOOEA_008.UseVisualStyleBackColor = False
        Me.ChkLOOEA_008.Visible = False
        '
        'ChkLOOEA_007
        '
        Me.ChkLOOEA_007.BackColor = System.Drawing.SystemColors.Control
        Me.ChkLOOEA_007.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkLOOEA_007.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkLOOEA_007.Location = New System.Drawing.Point(620, 147)
        Me.ChkLOOEA_007.Name = "ChkLOOEA_007"
        Me.ChkLOOEA_007.Size = New System.Drawing.Size(30, 14)
        Me.ChkLOOEA_007.TabIndex = 195
        Me.ChkLOOEA_007.Text = "A"
        Me.ToolTip1.SetToolTip(Me.ChkLOOEA_007, "Ausente")
        Me.ChkLOOEA_007.UseVisualStyleBackColor = False
        Me.ChkLOOEA_007.Visible = False
        '
        'ChkLOOEA_006
        '
        Me.ChkLOOEA_006.BackColor = System.Drawing.SystemColors.Control
        Me.ChkLOOEA_006.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkLOOEA_006.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkLOOEA_006.Location = New System.Drawing.Point(588, 147)
        Me.ChkLOOEA_006.Name = "ChkLOOEA_006"
        Me.ChkLOOEA_006.Size = New System.Drawing.Size(30, 14)
        Me.ChkLOOEA_006.TabIndex = 194
        Me.ChkLOOEA_006.Text = "A"
        Me.ToolTip1.SetToolTip(Me.ChkLOOEA_006, "Ausente")
        Me.ChkLOOEA_006.UseVisualStyleBackColor = False
        '
        'ChkLOOEA_005
        '
        Me.ChkLOOEA_005.BackColor = System.Drawing.SystemColors.Control
        Me.ChkLOOEA_005.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkLOOEA_005.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkLOOEA_005.Location = New System.Drawing.Point(556, 147)
        Me.ChkLOOEA_005.Name = "ChkLOOEA_005"
        Me.ChkLOOEA_005.Size = New System.Drawing.Size(30, 14)
        Me.ChkLOOEA_005.TabIndex = 193
        Me.ChkLOOEA_005.Text = "A"
        Me.ToolTip1.SetToolTip(Me.ChkLOOEA_005, "Ausente")
        Me.ChkLOOEA_005.UseVisualStyleBackColor = False
        '
        'ChkLOOEA_004
        '
        Me.ChkLOOEA_004.BackColor = System.Drawing.SystemColors.Control
        Me.ChkLOOEA_004.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkLOOEA_004.ForeColor = System.Drawing.SystemColors.ControlText
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
    End Sub
#End Region
End Class
