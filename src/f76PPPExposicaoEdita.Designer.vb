Imports VB6 = VBLibrary
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class f76PPPExposicaoEdita
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponents()
	End Sub
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overrides Sub InitializeComponents()
		Me.ObjectIsInitializing = True
		InitializeComponent()
		cmdPlst = New VB6.VB6ControlArray(Of VB6.VB6CommandButton)(New VB6.VB6CommandButton() {cmdPlst_001, cmdPlst_000})
		Me.ObjectIsInitializing = False
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		Try
			If Disposing AndAlso components IsNot Nothing Then
				components.Dispose()
			End If
		Finally
			MyBase.Dispose(Disposing)
		End Try
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public cmdPlst As VB6.VB6ControlArray(Of VB6.VB6CommandButton)
	
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f76PPPExposicaoEdita))
		Me.Frame2 = New VB6.VB6Frame
		Me.chkEPINA = New VB6.VB6CheckBox
		Me.chkProtEficazEPI = New VB6.VB6CheckBox
		Me.Frame1 = New VB6.VB6Frame
		Me.chkProtEficazEPC = New VB6.VB6CheckBox
		Me.chkEPCNA = New VB6.VB6CheckBox
		Me.Picture1 = New VB6.VB6PictureBox
		Me.Label9 = New VB6.VB6Label
		Me.Label10 = New VB6.VB6Label
		Me.txObservacao = New VB6.VB6TextBox
		Me.txSubsAtiva = New VB6.VB6TextBox
		Me.txNroCA = New VB6.VB6TextBox
		Me.cmdPlst_001 = New VB6.VB6CommandButton
		Me.txIntensConcentracao = New VB6.VB6TextBox
		Me.txDenomTecnica = New VB6.VB6TextBox
		Me.txDenomAgenteNocivo = New VB6.VB6TextBox
		Me.cmdPlst_000 = New VB6.VB6CommandButton
		Me.txCodRisco = New VB6.VB6TextBox
		Me.txeDataFinalExpos = New VB6.VB6MaskEdBox
		Me.txeDataInicialExpos = New VB6.VB6MaskEdBox
		Me.PL1 = New CRPLst80.PL
		Me.CRTBAR1 = New CRToolBar80.CRTBAR
		Me.Label4 = New VB6.VB6Label
		Me.Label3 = New VB6.VB6Label
		Me.Label2 = New VB6.VB6Label
		Me.Label7 = New VB6.VB6Label
		Me.Label1 = New VB6.VB6Label
		Me.Label8 = New VB6.VB6Label
		Me.Label5 = New VB6.VB6Label
		Me.Label13 = New VB6.VB6Label
		Me.Label6 = New VB6.VB6Label
		Me.Frame2.SuspendLayout()
		Me.Frame1.SuspendLayout()
		CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.Picture1.SuspendLayout()
		CType(Me.PL1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'BEGIN: VB6.VB6Frame
		Me.Frame2.BackColor = System.Drawing.SystemColors.Control
		Me.Frame2.Controls.Add(chkEPINA)
		Me.Frame2.Controls.Add(chkProtEficazEPI)
		Me.Frame2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame2.Location = New System.Drawing.Point(260, 300)
		Me.Frame2.Name = "Frame2"
		Me.Frame2.Size = New System.Drawing.Size(239, 33)
		Me.Frame2.TabIndex = 25
		Me.Frame2.TabStop = False
		'END: VB6.VB6Frame
		'BEGIN: VB6.VB6CheckBox
		Me.chkEPINA.BackColor = System.Drawing.SystemColors.Control
		Me.chkEPINA.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkEPINA.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkEPINA.Location = New System.Drawing.Point(140, 11)
		Me.chkEPINA.Name = "chkEPINA"
		Me.chkEPINA.Size = New System.Drawing.Size(96, 17)
		Me.chkEPINA.TabIndex = 29
		Me.chkEPINA.Text = "Não se Aplica"
		Me.chkEPINA.UseVisualStyleBackColor = False
		'END: VB6.VB6CheckBox
		'BEGIN: VB6.VB6CheckBox
		Me.chkProtEficazEPI.BackColor = System.Drawing.SystemColors.Control
		Me.chkProtEficazEPI.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkProtEficazEPI.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkProtEficazEPI.Location = New System.Drawing.Point(8, 11)
		Me.chkProtEficazEPI.Name = "chkProtEficazEPI"
		Me.chkProtEficazEPI.Size = New System.Drawing.Size(130, 17)
		Me.chkProtEficazEPI.TabIndex = 28
		Me.chkProtEficazEPI.Text = "Proteção Eficaz EPI"
		Me.chkProtEficazEPI.UseVisualStyleBackColor = False
		'END: VB6.VB6CheckBox
		'BEGIN: VB6.VB6Frame
		Me.Frame1.BackColor = System.Drawing.SystemColors.Control
		Me.Frame1.Controls.Add(chkProtEficazEPC)
		Me.Frame1.Controls.Add(chkEPCNA)
		Me.Frame1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame1.Location = New System.Drawing.Point(8, 300)
		Me.Frame1.Name = "Frame1"
		Me.Frame1.Size = New System.Drawing.Size(245, 33)
		Me.Frame1.TabIndex = 24
		Me.Frame1.TabStop = False
		'END: VB6.VB6Frame
		'BEGIN: VB6.VB6CheckBox
		Me.chkProtEficazEPC.BackColor = System.Drawing.SystemColors.Control
		Me.chkProtEficazEPC.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkProtEficazEPC.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkProtEficazEPC.Location = New System.Drawing.Point(8, 11)
		Me.chkProtEficazEPC.Name = "chkProtEficazEPC"
		Me.chkProtEficazEPC.Size = New System.Drawing.Size(134, 17)
		Me.chkProtEficazEPC.TabIndex = 27
		Me.chkProtEficazEPC.Text = "Proteção Eficaz EPC"
		Me.chkProtEficazEPC.UseVisualStyleBackColor = False
		'END: VB6.VB6CheckBox
		'BEGIN: VB6.VB6CheckBox
		Me.chkEPCNA.BackColor = System.Drawing.SystemColors.Control
		Me.chkEPCNA.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkEPCNA.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkEPCNA.Location = New System.Drawing.Point(146, 11)
		Me.chkEPCNA.Name = "chkEPCNA"
		Me.chkEPCNA.Size = New System.Drawing.Size(94, 17)
		Me.chkEPCNA.TabIndex = 26
		Me.chkEPCNA.Text = "Não se Aplica"
		Me.chkEPCNA.UseVisualStyleBackColor = False
		'END: VB6.VB6CheckBox
		'BEGIN: VB6.VB6PictureBox
		Me.Picture1.AutoRedraw = True
		Me.Picture1.AutoSize = True
		Me.Picture1.BackColor = System.Drawing.SystemColors.Window
		Me.Picture1.BorderStyle = VB6.VB6BorderStyleConstants.vbFixedSingle
		Me.Picture1.Controls.Add(Label9)
		Me.Picture1.Controls.Add(Label10)
		Me.Picture1.Dock = System.Windows.Forms.DockStyle.Top
		Me.Picture1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Picture1.Location = New System.Drawing.Point(0, 0)
		Me.Picture1.Name = "Picture1"
		Me.Picture1.Size = New System.Drawing.Size(507, 49)
		Me.Picture1.TabIndex = 20
		'END: VB6.VB6PictureBox
		'BEGIN: VB6.VB6Label
		Me.Label9.AutoSize = True
		Me.Label9.BackColor = System.Drawing.SystemColors.Control
		Me.Label9.BackStyle = VB6.VB6BackStyleConstants.vbTransparent
		Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label9.Location = New System.Drawing.Point(8, 4)
		Me.Label9.Name = "Label9"
		Me.Label9.Size = New System.Drawing.Size(176, 13)
		Me.Label9.TabIndex = 21
		Me.Label9.Text = "Exposição à Agentes Nocivos"
		'END: VB6.VB6Label
		'BEGIN: VB6.VB6Label
		Me.Label10.AutoSize = True
		Me.Label10.BackColor = System.Drawing.SystemColors.Control
		Me.Label10.BackStyle = VB6.VB6BackStyleConstants.vbTransparent
		Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label10.Location = New System.Drawing.Point(24, 24)
		Me.Label10.Name = "Label10"
		Me.Label10.Size = New System.Drawing.Size(256, 13)
		Me.Label10.TabIndex = 22
		Me.Label10.Text = "Edição do histórico da exposição a agentos nocivos."
		'END: VB6.VB6Label
		'BEGIN: VB6.VB6TextBox
		Me.txObservacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txObservacao.Location = New System.Drawing.Point(10, 384)
		Me.txObservacao.MaxLength = 250
		Me.txObservacao.Multiline = True
		Me.txObservacao.Name = "txObservacao"
		Me.txObservacao.ScrollBars = VB6.VBRUN.ScrollBarConstants.vbVertical
		Me.txObservacao.Size = New System.Drawing.Size(489, 73)
		Me.txObservacao.TabIndex = 9
		'END: VB6.VB6TextBox
		'BEGIN: VB6.VB6TextBox
		Me.txSubsAtiva.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txSubsAtiva.Location = New System.Drawing.Point(8, 184)
		Me.txSubsAtiva.MaxLength = 40
		Me.txSubsAtiva.Name = "txSubsAtiva"
		Me.txSubsAtiva.Size = New System.Drawing.Size(491, 20)
		Me.txSubsAtiva.TabIndex = 4
		'END: VB6.VB6TextBox
		'BEGIN: VB6.VB6TextBox
		Me.txNroCA.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txNroCA.Location = New System.Drawing.Point(304, 356)
		Me.txNroCA.MaxLength = 15
		Me.txNroCA.Name = "txNroCA"
		Me.txNroCA.Size = New System.Drawing.Size(195, 20)
		Me.txNroCA.TabIndex = 8
		'END: VB6.VB6TextBox
		'BEGIN: VB6.VB6CommandButton
		Me.cmdPlst_001.BackColor = System.Drawing.SystemColors.Control
		Me.cmdPlst_001.DisabledPicture = CType(resources.GetObject("cmdPlst_001.DisabledPicture"), System.Drawing.Image)
		Me.cmdPlst_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdPlst_001.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdPlst_001.Location = New System.Drawing.Point(475, 271)
		Me.cmdPlst_001.Name = "cmdPlst_001"
		Me.cmdPlst_001.Picture = CType(resources.GetObject("cmdPlst_001.Picture"), System.Drawing.Image)
		Me.cmdPlst_001.Size = New System.Drawing.Size(24, 22)
		Me.cmdPlst_001.TabIndex = 7
		Me.cmdPlst_001.Text = "..."
		Me.cmdPlst_001.UseVisualStyleBackColor = False
		'END: VB6.VB6CommandButton
		'BEGIN: VB6.VB6TextBox
		Me.txIntensConcentracao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txIntensConcentracao.Location = New System.Drawing.Point(8, 228)
		Me.txIntensConcentracao.MaxLength = 40
		Me.txIntensConcentracao.Name = "txIntensConcentracao"
		Me.txIntensConcentracao.Size = New System.Drawing.Size(490, 20)
		Me.txIntensConcentracao.TabIndex = 5
		'END: VB6.VB6TextBox
		'BEGIN: VB6.VB6TextBox
		Me.txDenomTecnica.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txDenomTecnica.Location = New System.Drawing.Point(8, 272)
		Me.txDenomTecnica.MaxLength = 50
		Me.txDenomTecnica.Name = "txDenomTecnica"
		Me.txDenomTecnica.Size = New System.Drawing.Size(463, 20)
		Me.txDenomTecnica.TabIndex = 6
		'END: VB6.VB6TextBox
		'BEGIN: VB6.VB6TextBox
		Me.txDenomAgenteNocivo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txDenomAgenteNocivo.Location = New System.Drawing.Point(116, 140)
		Me.txDenomAgenteNocivo.MaxLength = 50
		Me.txDenomAgenteNocivo.Name = "txDenomAgenteNocivo"
		Me.txDenomAgenteNocivo.Size = New System.Drawing.Size(383, 20)
		Me.txDenomAgenteNocivo.TabIndex = 3
		'END: VB6.VB6TextBox
		'BEGIN: VB6.VB6CommandButton
		Me.cmdPlst_000.BackColor = System.Drawing.SystemColors.Control
		Me.cmdPlst_000.DisabledPicture = CType(resources.GetObject("cmdPlst_000.DisabledPicture"), System.Drawing.Image)
		Me.cmdPlst_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdPlst_000.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdPlst_000.Location = New System.Drawing.Point(84, 139)
		Me.cmdPlst_000.Name = "cmdPlst_000"
		Me.cmdPlst_000.Picture = CType(resources.GetObject("cmdPlst_000.Picture"), System.Drawing.Image)
		Me.cmdPlst_000.Size = New System.Drawing.Size(24, 22)
		Me.cmdPlst_000.TabIndex = 2
		Me.cmdPlst_000.Text = "..."
		Me.cmdPlst_000.UseVisualStyleBackColor = False
		'END: VB6.VB6CommandButton
		'BEGIN: VB6.VB6TextBox
		Me.txCodRisco.Enabled = False
		Me.txCodRisco.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txCodRisco.Location = New System.Drawing.Point(8, 140)
		Me.txCodRisco.MaxLength = 5
		Me.txCodRisco.Name = "txCodRisco"
		Me.txCodRisco.Size = New System.Drawing.Size(73, 20)
		Me.txCodRisco.TabIndex = 10
		Me.txCodRisco.TabStop = False
		'END: VB6.VB6TextBox
		'BEGIN: VB6.VB6MaskEdBox
		Me.txeDataFinalExpos.AllowPromptAsInput = False
		Me.txeDataFinalExpos.ClipMode = VB6.MSMask.ClipModeConstants.mskExcludeLiterals
		Me.txeDataFinalExpos.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
		Me.txeDataFinalExpos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txeDataFinalExpos.HidePromptOnLeave = True
		Me.txeDataFinalExpos.Location = New System.Drawing.Point(258, 92)
		Me.txeDataFinalExpos.Mask = "##/##/####"
		Me.txeDataFinalExpos.Name = "txeDataFinalExpos"
		Me.txeDataFinalExpos.ResetOnPrompt = False
		Me.txeDataFinalExpos.ResetOnSpace = False
		Me.txeDataFinalExpos.Size = New System.Drawing.Size(77, 20)
		Me.txeDataFinalExpos.TabIndex = 1
		Me.txeDataFinalExpos.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
		'END: VB6.VB6MaskEdBox
		'BEGIN: VB6.VB6MaskEdBox
		Me.txeDataInicialExpos.AllowPromptAsInput = False
		Me.txeDataInicialExpos.ClipMode = VB6.MSMask.ClipModeConstants.mskExcludeLiterals
		Me.txeDataInicialExpos.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
		Me.txeDataInicialExpos.Enabled = False
		Me.txeDataInicialExpos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txeDataInicialExpos.HidePromptOnLeave = True
		Me.txeDataInicialExpos.Location = New System.Drawing.Point(70, 92)
		Me.txeDataInicialExpos.Mask = "##/##/####"
		Me.txeDataInicialExpos.Name = "txeDataInicialExpos"
		Me.txeDataInicialExpos.ResetOnPrompt = False
		Me.txeDataInicialExpos.ResetOnSpace = False
		Me.txeDataInicialExpos.Size = New System.Drawing.Size(77, 20)
		Me.txeDataInicialExpos.TabIndex = 0
		Me.txeDataInicialExpos.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
		'END: VB6.VB6MaskEdBox
		'BEGIN: CRPLst80.PL
		Me.PL1.BackColor = System.Drawing.SystemColors.Control
		Me.PL1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.PL1.InvisibleAtRuntime = True
		Me.PL1.KeyPreview = True
		Me.PL1.Location = New System.Drawing.Point(444, 96)
		Me.PL1.Name = "PL1"
		Me.PL1.Size = New System.Drawing.Size(22, 22)
		Me.PL1.TabIndex = 26
		'END: CRPLst80.PL
		'BEGIN: CRToolBar80.CRTBAR
		Me.CRTBAR1.Align = VB6.VBRUN.AlignConstants.vbAlignTop
		Me.CRTBAR1.BackColor = System.Drawing.SystemColors.Control
		Me.CRTBAR1.Dock = System.Windows.Forms.DockStyle.Top
		Me.CRTBAR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CRTBAR1.Location = New System.Drawing.Point(0, 49)
		Me.CRTBAR1.Name = "CRTBAR1"
		Me.CRTBAR1.Size = New System.Drawing.Size(507, 39)
		Me.CRTBAR1.TabIndex = 23
		'END: CRToolBar80.CRTBAR
		'BEGIN: VB6.VB6Label
		Me.Label4.Appearance = VB6.VB6AppearanceConstants.vbFlat
		Me.Label4.AutoSize = True
		Me.Label4.BackColor = System.Drawing.SystemColors.Window
		Me.Label4.BackStyle = VB6.VB6BackStyleConstants.vbTransparent
		Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label4.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Label4.Location = New System.Drawing.Point(9, 368)
		Me.Label4.Name = "Label4"
		Me.Label4.Size = New System.Drawing.Size(65, 13)
		Me.Label4.TabIndex = 19
		Me.Label4.Text = "Observação"
		'END: VB6.VB6Label
		'BEGIN: VB6.VB6Label
		Me.Label3.Appearance = VB6.VB6AppearanceConstants.vbFlat
		Me.Label3.AutoSize = True
		Me.Label3.BackColor = System.Drawing.SystemColors.Window
		Me.Label3.BackStyle = VB6.VB6BackStyleConstants.vbTransparent
		Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label3.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Label3.Location = New System.Drawing.Point(5, 168)
		Me.Label3.Name = "Label3"
		Me.Label3.Size = New System.Drawing.Size(87, 13)
		Me.Label3.TabIndex = 18
		Me.Label3.Text = "Substância Ativa"
		'END: VB6.VB6Label
		'BEGIN: VB6.VB6Label
		Me.Label2.AutoSize = True
		Me.Label2.BackColor = System.Drawing.SystemColors.Control
		Me.Label2.BackStyle = VB6.VB6BackStyleConstants.vbTransparent
		Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label2.Location = New System.Drawing.Point(301, 340)
		Me.Label2.Name = "Label2"
		Me.Label2.Size = New System.Drawing.Size(165, 13)
		Me.Label2.TabIndex = 17
		Me.Label2.Text = "Certificado de  Aprovação do EPI"
		'END: VB6.VB6Label
		'BEGIN: VB6.VB6Label
		Me.Label7.Appearance = VB6.VB6AppearanceConstants.vbFlat
		Me.Label7.AutoSize = True
		Me.Label7.BackColor = System.Drawing.SystemColors.Window
		Me.Label7.BackStyle = VB6.VB6BackStyleConstants.vbTransparent
		Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label7.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Label7.Location = New System.Drawing.Point(4, 95)
		Me.Label7.Name = "Label7"
		Me.Label7.Size = New System.Drawing.Size(60, 13)
		Me.Label7.TabIndex = 16
		Me.Label7.Text = "Data Início"
		'END: VB6.VB6Label
		'BEGIN: VB6.VB6Label
		Me.Label1.Appearance = VB6.VB6AppearanceConstants.vbFlat
		Me.Label1.AutoSize = True
		Me.Label1.BackColor = System.Drawing.SystemColors.Window
		Me.Label1.BackStyle = VB6.VB6BackStyleConstants.vbTransparent
		Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Label1.Location = New System.Drawing.Point(194, 94)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(55, 13)
		Me.Label1.TabIndex = 15
		Me.Label1.Text = "Data Final"
		'END: VB6.VB6Label
		'BEGIN: VB6.VB6Label
		Me.Label8.Appearance = VB6.VB6AppearanceConstants.vbFlat
		Me.Label8.AutoSize = True
		Me.Label8.BackColor = System.Drawing.SystemColors.Window
		Me.Label8.BackStyle = VB6.VB6BackStyleConstants.vbTransparent
		Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label8.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Label8.Location = New System.Drawing.Point(5, 212)
		Me.Label8.Name = "Label8"
		Me.Label8.Size = New System.Drawing.Size(134, 13)
		Me.Label8.TabIndex = 14
		Me.Label8.Text = "Intensidade/Concentração"
		'END: VB6.VB6Label
		'BEGIN: VB6.VB6Label
		Me.Label5.AutoSize = True
		Me.Label5.BackColor = System.Drawing.SystemColors.Control
		Me.Label5.BackStyle = VB6.VB6BackStyleConstants.vbTransparent
		Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label5.Location = New System.Drawing.Point(5, 256)
		Me.Label5.Name = "Label5"
		Me.Label5.Size = New System.Drawing.Size(89, 13)
		Me.Label5.TabIndex = 13
		Me.Label5.Text = "Técnica Utilizada"
		'END: VB6.VB6Label
		'BEGIN: VB6.VB6Label
		Me.Label13.AutoSize = True
		Me.Label13.BackColor = System.Drawing.SystemColors.Control
		Me.Label13.BackStyle = VB6.VB6BackStyleConstants.vbTransparent
		Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label13.Location = New System.Drawing.Point(113, 124)
		Me.Label13.Name = "Label13"
		Me.Label13.Size = New System.Drawing.Size(78, 13)
		Me.Label13.TabIndex = 12
		Me.Label13.Text = "Agente Nocivo"
		'END: VB6.VB6Label
		'BEGIN: VB6.VB6Label
		Me.Label6.Appearance = VB6.VB6AppearanceConstants.vbFlat
		Me.Label6.AutoSize = True
		Me.Label6.BackColor = System.Drawing.SystemColors.Window
		Me.Label6.BackStyle = VB6.VB6BackStyleConstants.vbTransparent
		Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label6.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Label6.Location = New System.Drawing.Point(5, 124)
		Me.Label6.Name = "Label6"
		Me.Label6.Size = New System.Drawing.Size(59, 13)
		Me.Label6.TabIndex = 11
		Me.Label6.Text = "Cód. Risco"
		'END: VB6.VB6Label
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
		Me.AutoSize = True
		Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
		Me.BorderStyle = VB6.VBRUN.FormBorderStyleConstants.vbFixedSingle
		Me.ClientSize = New System.Drawing.Size(507, 465)
		Me.Controls.Add(CRTBAR1)
		Me.Controls.Add(Picture1)
		Me.Controls.Add(Frame2)
		Me.Controls.Add(Frame1)
		Me.Controls.Add(txObservacao)
		Me.Controls.Add(txSubsAtiva)
		Me.Controls.Add(txNroCA)
		Me.Controls.Add(cmdPlst_001)
		Me.Controls.Add(txIntensConcentracao)
		Me.Controls.Add(txDenomTecnica)
		Me.Controls.Add(txDenomAgenteNocivo)
		Me.Controls.Add(cmdPlst_000)
		Me.Controls.Add(txCodRisco)
		Me.Controls.Add(txeDataFinalExpos)
		Me.Controls.Add(txeDataInicialExpos)
		Me.Controls.Add(PL1)
		Me.Controls.Add(Label4)
		Me.Controls.Add(Label3)
		Me.Controls.Add(Label2)
		Me.Controls.Add(Label7)
		Me.Controls.Add(Label1)
		Me.Controls.Add(Label8)
		Me.Controls.Add(Label5)
		Me.Controls.Add(Label13)
		Me.Controls.Add(Label6)
		Me.HelpContextID = 70502410
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Location = New System.Drawing.Point(119, 117)
		Me.MaxButton = False
		Me.MinButton = False
		Me.MinimizeBox = False
		Me.Name = "f76PPPExposicaoEdita"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
		Me.Text = "Form3"
		Me.Frame2.ResumeLayout(False)
		Me.Frame1.ResumeLayout(False)
		CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.Picture1.ResumeLayout(False)
		Me.Picture1.PerformLayout()
		CType(Me.PL1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)
		Me.PerformLayout()
	End Sub
	Public WithEvents Frame2 As VB6.VB6Frame
	Public WithEvents chkEPINA As VB6.VB6CheckBox
	Public WithEvents chkProtEficazEPI As VB6.VB6CheckBox
	Public WithEvents Frame1 As VB6.VB6Frame
	Public WithEvents chkProtEficazEPC As VB6.VB6CheckBox
	Public WithEvents chkEPCNA As VB6.VB6CheckBox
	Public WithEvents Picture1 As VB6.VB6PictureBox
	Public WithEvents Label10 As VB6.VB6Label
	Public WithEvents Label9 As VB6.VB6Label
	Public WithEvents txObservacao As VB6.VB6TextBox
	Public WithEvents txSubsAtiva As VB6.VB6TextBox
	Public WithEvents txNroCA As VB6.VB6TextBox
	Public WithEvents cmdPlst_001 As VB6.VB6CommandButton
	Public WithEvents txIntensConcentracao As VB6.VB6TextBox
	Public WithEvents txDenomTecnica As VB6.VB6TextBox
	Public WithEvents txDenomAgenteNocivo As VB6.VB6TextBox
	Public WithEvents cmdPlst_000 As VB6.VB6CommandButton
	Public WithEvents txCodRisco As VB6.VB6TextBox
	Public WithEvents txeDataFinalExpos As VB6.VB6MaskEdBox
	Public WithEvents txeDataInicialExpos As VB6.VB6MaskEdBox
	Public WithEvents PL1 As CRPLst80.PL
	Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
	Public WithEvents Label4 As VB6.VB6Label
	Public WithEvents Label3 As VB6.VB6Label
	Public WithEvents Label2 As VB6.VB6Label
	Public WithEvents Label7 As VB6.VB6Label
	Public WithEvents Label1 As VB6.VB6Label
	Public WithEvents Label8 As VB6.VB6Label
	Public WithEvents Label5 As VB6.VB6Label
	Public WithEvents Label13 As VB6.VB6Label
	Public WithEvents Label6 As VB6.VB6Label
#End Region 
End Class
