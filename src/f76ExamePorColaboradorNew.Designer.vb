<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class f76ExamePorColaboradorNew
#Region "Windows Form Designer generated code "
    'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> _
	Protected Overrides Sub Dispose(ByVal disposing As Boolean)
		Try
			If disposing AndAlso components IsNot Nothing Then
				components.Dispose()
			End If
		Finally
			MyBase.Dispose(disposing)
		End Try
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public opCand As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
	Public cmdPLst As VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)
	Public WithEvents Frame4 As VBLibrary.VB6Frame
	Public WithEvents txeDtVerif As VBLibrary.VB6MaskEdBox
	Public WithEvents Label1 As VBLibrary.VB6Label
	Public WithEvents Frame3 As VBLibrary.VB6Frame
    Public WithEvents grExmMap As VBLibrary.VB6MSFlexGrid
	Public WithEvents Picture1 As VBLibrary.VB6PictureBox
	Public WithEvents Label4 As VBLibrary.VB6Label
	Public WithEvents Label3 As VBLibrary.VB6Label
    Public WithEvents cmdEmissaoAso As VBLibrary.VB6CommandButton
	Public WithEvents Frame2 As VBLibrary.VB6Frame
	Public WithEvents opCand_000 As VBLibrary.VB6OptionButton
	Public WithEvents opCand_001 As VBLibrary.VB6OptionButton
    Public WithEvents cmdExmAudiometrico As VBLibrary.VB6CommandButton
	Public WithEvents Frame1 As VBLibrary.VB6Frame
    Public WithEvents txCodExameMedico As VBLibrary.VB6TextBox
	Public WithEvents cmdPLst_000 As VBLibrary.VB6CommandButton
	Public WithEvents Label6 As VBLibrary.VB6Label
	Public WithEvents CRMATR1 As CRSelMat80.CRMATR
    Public WithEvents cmdParExmOcup As VBLibrary.VB6CommandButton
    Public WithEvents txObserv As VBLibrary.VB6TextBox
    Public WithEvents grExmPess As VBLibrary.VB6MSFlexGrid
    Public WithEvents PL1 As CRPLst80.PL
    Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
    Public WithEvents cmdDocumentos As VBLibrary.VB6CommandButton
    Public WithEvents CRFoto1 As CRFotoMgr.CRFoto
#End Region 
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f76ExamePorColaboradorNew))
        Me.Frame4 = New VBLibrary.VB6Frame
        Me.txeDtVerif = New VBLibrary.VB6MaskEdBox
        Me.Label1 = New VBLibrary.VB6Label
        Me.Frame3 = New VBLibrary.VB6Frame
        Me.grExmMap = New VBLibrary.VB6MSFlexGrid
        Me.Picture1 = New VBLibrary.VB6PictureBox
        Me.Label3 = New VBLibrary.VB6Label
        Me.Label4 = New VBLibrary.VB6Label
        Me.cmdEmissaoAso = New VBLibrary.VB6CommandButton
        Me.Frame2 = New VBLibrary.VB6Frame
        Me.opCand_000 = New VBLibrary.VB6OptionButton
        Me.opCand_001 = New VBLibrary.VB6OptionButton
        Me.cmdExmAudiometrico = New VBLibrary.VB6CommandButton
        Me.Frame1 = New VBLibrary.VB6Frame
        Me.txCodExameMedico = New VBLibrary.VB6TextBox
        Me.cmdPLst_000 = New VBLibrary.VB6CommandButton
        Me.Label6 = New VBLibrary.VB6Label
        Me.CRMATR1 = New CRSelMat80.CRMATR
        Me.cmdParExmOcup = New VBLibrary.VB6CommandButton
        Me.txObserv = New VBLibrary.VB6TextBox
        Me.grExmPess = New VBLibrary.VB6MSFlexGrid
        Me.PL1 = New CRPLst80.PL
        Me.CRTBAR1 = New CRToolBar80.CRTBAR
        Me.cmdDocumentos = New VBLibrary.VB6CommandButton
        Me.CRFoto1 = New CRFotoMgr.CRFoto
        Me.Frame4.SuspendLayout()
        Me.Frame3.SuspendLayout()
        CType(Me.grExmMap, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Picture1.SuspendLayout()
        Me.Frame2.SuspendLayout()
        Me.Frame1.SuspendLayout()
        CType(Me.CRMATR1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grExmPess, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PL1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CRFoto1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Frame4
        '
        Me.Frame4.BackColor = System.Drawing.SystemColors.Control
        Me.Frame4.Controls.Add(Me.txeDtVerif)
        Me.Frame4.Controls.Add(Me.Label1)
        Me.Frame4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame4.Location = New System.Drawing.Point(149, 92)
        Me.Frame4.Name = "Frame4"
        Me.Frame4.Size = New System.Drawing.Size(201, 43)
        Me.Frame4.TabIndex = 18
        Me.Frame4.TabStop = False
        '
        'txeDtVerif
        '
        Me.txeDtVerif.AllowPromptAsInput = False
        Me.txeDtVerif.ClipMode = VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
        Me.txeDtVerif.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.txeDtVerif.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txeDtVerif.HidePromptOnLeave = True
        Me.txeDtVerif.Location = New System.Drawing.Point(110, 15)
        Me.txeDtVerif.Mask = "##/##/####"
        Me.txeDtVerif.Name = "txeDtVerif"
        Me.txeDtVerif.ResetOnPrompt = False
        Me.txeDtVerif.ResetOnSpace = False
        Me.txeDtVerif.Size = New System.Drawing.Size(81, 20)
        Me.txeDtVerif.TabIndex = 19
        Me.txeDtVerif.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(6, 18)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(100, 13)
        Me.Label1.TabIndex = 20
        Me.Label1.Text = "Data de Referência"
        '
        'Frame3
        '
        Me.Frame3.BackColor = System.Drawing.SystemColors.Control
        Me.Frame3.Controls.Add(Me.grExmMap)
        Me.Frame3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame3.Location = New System.Drawing.Point(555, 92)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.Size = New System.Drawing.Size(557, 186)
        Me.Frame3.TabIndex = 17
        Me.Frame3.TabStop = False
        Me.Frame3.Text = "Exames Médicos Mapeados"
        '
        'grExmMap
        '
        Me.grExmMap.AllowBigSelection = False
        Me.grExmMap.AllowUserResizing = VBLibrary.MSFlexGridLib.AllowUserResizeSettings.flexResizeColumns
        Me.grExmMap.Appearance = VBLibrary.MSFlexGridLib.AppearanceSettings.flexFlat
        Me.grExmMap.BackColorBkg = System.Drawing.Color.Empty
        Me.grExmMap.BackColorFixed = System.Drawing.Color.Empty
        Me.grExmMap.BackColorSel = System.Drawing.Color.Empty
        Me.grExmMap.BorderStyle = VBLibrary.MSFlexGridLib.BorderStyleSettings.flexBorderNone
        Me.grExmMap.Cols = 4
        Me.grExmMap.FixedCols = 0
        Me.grExmMap.FocusRect = VBLibrary.MSFlexGridLib.FocusRectSettings.flexFocusHeavy
        Me.grExmMap.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grExmMap.ForeColorFixed = System.Drawing.Color.Empty
        Me.grExmMap.ForeColorSel = System.Drawing.Color.Empty
        Me.grExmMap.FormatString = Nothing
        Me.grExmMap.GridColor = System.Drawing.Color.Empty
        Me.grExmMap.GridColorFixed = System.Drawing.Color.Empty
        Me.grExmMap.GridLines = VBLibrary.MSFlexGridLib.GridLineSettings.flexGridNone
        Me.grExmMap.GridLinesFixed = VBLibrary.MSFlexGridLib.GridLineSettings.flexGridNone
        Me.grExmMap.GridLineWidth = CType(0, Short)
        Me.grExmMap.HighLight = VBLibrary.MSFlexGridLib.HighLightSettings.flexHighlightWithFocus
        Me.grExmMap.Location = New System.Drawing.Point(9, 18)
        Me.grExmMap.Name = "grExmMap"
        Me.grExmMap.Redraw = False
        Me.grExmMap.Rows = 3
        Me.grExmMap.SelectionMode = VBLibrary.MSFlexGridLib.SelectionModeSettings.flexSelectionByRow
        Me.grExmMap.Size = New System.Drawing.Size(541, 162)
        Me.grExmMap.TabIndex = 21
        Me.grExmMap.WordWrap = True
        '
        'Picture1
        '
        Me.Picture1.AutoRedraw = True
        Me.Picture1.AutoSize = True
        Me.Picture1.BackColor = System.Drawing.SystemColors.Window
        Me.Picture1.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbFixedSingle
        Me.Picture1.Controls.Add(Me.Label3)
        Me.Picture1.Controls.Add(Me.Label4)
        Me.Picture1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Picture1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Picture1.Location = New System.Drawing.Point(0, 0)
        Me.Picture1.Name = "Picture1"
        Me.Picture1.Size = New System.Drawing.Size(1124, 49)
        Me.Picture1.TabIndex = 13
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(8, 4)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(258, 13)
        Me.Label3.TabIndex = 14
        Me.Label3.Text = "Exames Médicos por Colaborador/Candidato"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(24, 24)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(150, 13)
        Me.Label4.TabIndex = 15
        Me.Label4.Text = "Registro dos exames médicos."
        '
        'cmdEmissaoAso
        '
        Me.cmdEmissaoAso.BackColor = System.Drawing.SystemColors.Control
        Me.cmdEmissaoAso.Enabled = False
        Me.cmdEmissaoAso.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdEmissaoAso.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdEmissaoAso.Location = New System.Drawing.Point(8, 558)
        Me.cmdEmissaoAso.Name = "cmdEmissaoAso"
        Me.cmdEmissaoAso.Size = New System.Drawing.Size(149, 24)
        Me.cmdEmissaoAso.TabIndex = 12
        Me.cmdEmissaoAso.Text = "Emissão do A.S.O."
        Me.cmdEmissaoAso.UseVisualStyleBackColor = False
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.opCand_000)
        Me.Frame2.Controls.Add(Me.opCand_001)
        Me.Frame2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(357, 92)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Size = New System.Drawing.Size(196, 43)
        Me.Frame2.TabIndex = 9
        Me.Frame2.TabStop = False
        '
        'opCand_000
        '
        Me.opCand_000.BackColor = System.Drawing.SystemColors.Control
        Me.opCand_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opCand_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opCand_000.Location = New System.Drawing.Point(16, 18)
        Me.opCand_000.Name = "opCand_000"
        Me.opCand_000.Size = New System.Drawing.Size(89, 15)
        Me.opCand_000.TabIndex = 11
        Me.opCand_000.TabStop = True
        Me.opCand_000.Text = "Colaborador"
        Me.opCand_000.UseVisualStyleBackColor = False
        '
        'opCand_001
        '
        Me.opCand_001.BackColor = System.Drawing.SystemColors.Control
        Me.opCand_001.Checked = True
        Me.opCand_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opCand_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opCand_001.Location = New System.Drawing.Point(112, 18)
        Me.opCand_001.Name = "opCand_001"
        Me.opCand_001.Size = New System.Drawing.Size(77, 15)
        Me.opCand_001.TabIndex = 10
        Me.opCand_001.TabStop = True
        Me.opCand_001.Text = "Candidato"
        Me.opCand_001.UseVisualStyleBackColor = False
        '
        'cmdExmAudiometrico
        '
        Me.cmdExmAudiometrico.BackColor = System.Drawing.SystemColors.Control
        Me.cmdExmAudiometrico.Enabled = False
        Me.cmdExmAudiometrico.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdExmAudiometrico.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdExmAudiometrico.Location = New System.Drawing.Point(793, 558)
        Me.cmdExmAudiometrico.Name = "cmdExmAudiometrico"
        Me.cmdExmAudiometrico.Size = New System.Drawing.Size(147, 24)
        Me.cmdExmAudiometrico.TabIndex = 8
        Me.cmdExmAudiometrico.Text = "Exame Audiométrico"
        Me.cmdExmAudiometrico.UseVisualStyleBackColor = False
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.txCodExameMedico)
        Me.Frame1.Controls.Add(Me.cmdPLst_000)
        Me.Frame1.Controls.Add(Me.Label6)
        Me.Frame1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(149, 133)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Size = New System.Drawing.Size(404, 60)
        Me.Frame1.TabIndex = 4
        Me.Frame1.TabStop = False
        '
        'txCodExameMedico
        '
        Me.txCodExameMedico.Enabled = False
        Me.txCodExameMedico.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txCodExameMedico.Location = New System.Drawing.Point(8, 28)
        Me.txCodExameMedico.MaxLength = 40
        Me.txCodExameMedico.Name = "txCodExameMedico"
        Me.txCodExameMedico.Size = New System.Drawing.Size(357, 20)
        Me.txCodExameMedico.TabIndex = 6
        Me.txCodExameMedico.TabStop = False
        '
        'cmdPLst_000
        '
        Me.cmdPLst_000.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPLst_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPLst_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPLst_000.Location = New System.Drawing.Point(368, 27)
        Me.cmdPLst_000.Name = "cmdPLst_000"
        Me.cmdPLst_000.Picture = CType(resources.GetObject("cmdPLst_000.Picture"), System.Drawing.Image)
        Me.cmdPLst_000.Size = New System.Drawing.Size(24, 22)
        Me.cmdPLst_000.TabIndex = 5
        Me.cmdPLst_000.Text = "..."
        Me.cmdPLst_000.UseVisualStyleBackColor = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(5, 12)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(131, 13)
        Me.Label6.TabIndex = 7
        Me.Label6.Text = "Exame Médico Específico"
        '
        'CRMATR1
        '
        Me.CRMATR1.BackColor = System.Drawing.SystemColors.Control
        Me.CRMATR1.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.CRMATR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CRMATR1.Location = New System.Drawing.Point(144, 191)
        Me.CRMATR1.MaximumSize = New System.Drawing.Size(694, 98)
        Me.CRMATR1.MinimumSize = New System.Drawing.Size(414, 76)
        Me.CRMATR1.Name = "CRMATR1"
        Me.CRMATR1.ScaleMode = VBLibrary.VBRUN.ScaleModeConstants.vbPixels
        Me.CRMATR1.Size = New System.Drawing.Size(414, 98)
        Me.CRMATR1.TabIndex = 3
        '
        'cmdParExmOcup
        '
        Me.cmdParExmOcup.BackColor = System.Drawing.SystemColors.Control
        Me.cmdParExmOcup.Enabled = False
        Me.cmdParExmOcup.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdParExmOcup.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdParExmOcup.Location = New System.Drawing.Point(946, 558)
        Me.cmdParExmOcup.Name = "cmdParExmOcup"
        Me.cmdParExmOcup.Size = New System.Drawing.Size(166, 24)
        Me.cmdParExmOcup.TabIndex = 2
        Me.cmdParExmOcup.Text = "Ficha de Avaliação Médica"
        Me.cmdParExmOcup.UseVisualStyleBackColor = False
        '
        'txObserv
        '
        Me.txObserv.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txObserv.Location = New System.Drawing.Point(8, 498)
        Me.txObserv.Multiline = True
        Me.txObserv.Name = "txObserv"
        Me.txObserv.ScrollBars = VBLibrary.VBRUN.ScrollBarConstants.vbVertical
        Me.txObserv.Size = New System.Drawing.Size(1104, 54)
        Me.txObserv.TabIndex = 0
        '
        'grExmPess
        '
        Me.grExmPess.AllowBigSelection = False
        Me.grExmPess.AllowUserResizing = VBLibrary.MSFlexGridLib.AllowUserResizeSettings.flexResizeColumns
        Me.grExmPess.Appearance = VBLibrary.MSFlexGridLib.AppearanceSettings.flexFlat
        Me.grExmPess.BackColorBkg = System.Drawing.Color.Empty
        Me.grExmPess.BackColorFixed = System.Drawing.Color.Empty
        Me.grExmPess.BackColorSel = System.Drawing.Color.Empty
        Me.grExmPess.BorderStyle = VBLibrary.MSFlexGridLib.BorderStyleSettings.flexBorderNone
        Me.grExmPess.Cols = 14
        Me.grExmPess.FixedCols = 0
        Me.grExmPess.FocusRect = VBLibrary.MSFlexGridLib.FocusRectSettings.flexFocusHeavy
        Me.grExmPess.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grExmPess.ForeColorFixed = System.Drawing.Color.Empty
        Me.grExmPess.ForeColorSel = System.Drawing.Color.Empty
        Me.grExmPess.FormatString = Nothing
        Me.grExmPess.GridColor = System.Drawing.Color.Empty
        Me.grExmPess.GridColorFixed = System.Drawing.Color.Empty
        Me.grExmPess.GridLines = VBLibrary.MSFlexGridLib.GridLineSettings.flexGridNone
        Me.grExmPess.GridLinesFixed = VBLibrary.MSFlexGridLib.GridLineSettings.flexGridNone
        Me.grExmPess.GridLineWidth = CType(0, Short)
        Me.grExmPess.HighLight = VBLibrary.MSFlexGridLib.HighLightSettings.flexHighlightWithFocus
        Me.grExmPess.Location = New System.Drawing.Point(8, 284)
        Me.grExmPess.Name = "grExmPess"
        Me.grExmPess.Redraw = False
        Me.grExmPess.Rows = 3
        Me.grExmPess.SelectionMode = VBLibrary.MSFlexGridLib.SelectionModeSettings.flexSelectionByRow
        Me.grExmPess.Size = New System.Drawing.Size(1104, 208)
        Me.grExmPess.TabIndex = 1
        Me.grExmPess.WordWrap = True
        '
        'PL1
        '
        Me.PL1.BackColor = System.Drawing.SystemColors.Control
        Me.PL1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PL1.InvisibleAtRuntime = True
        Me.PL1.KeyPreview = True
        Me.PL1.Location = New System.Drawing.Point(492, 558)
        Me.PL1.Name = "PL1"
        Me.PL1.Size = New System.Drawing.Size(22, 22)
        Me.PL1.TabIndex = 19
        '
        'CRTBAR1
        '
        Me.CRTBAR1.Align = VBLibrary.VBRUN.AlignConstants.vbAlignTop
        Me.CRTBAR1.BackColor = System.Drawing.SystemColors.Control
        Me.CRTBAR1.Dock = System.Windows.Forms.DockStyle.Top
        Me.CRTBAR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CRTBAR1.Location = New System.Drawing.Point(0, 49)
        Me.CRTBAR1.Name = "CRTBAR1"
        Me.CRTBAR1.Size = New System.Drawing.Size(1124, 39)
        Me.CRTBAR1.TabIndex = 16
        '
        'cmdDocumentos
        '
        Me.cmdDocumentos.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDocumentos.Enabled = False
        Me.cmdDocumentos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDocumentos.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDocumentos.Location = New System.Drawing.Point(163, 558)
        Me.cmdDocumentos.Name = "cmdDocumentos"
        Me.cmdDocumentos.Size = New System.Drawing.Size(158, 24)
        Me.cmdDocumentos.TabIndex = 23
        Me.cmdDocumentos.Text = "A.S.O. Assinado"
        Me.cmdDocumentos.UseVisualStyleBackColor = False
        '
        'CRFoto1
        '
        Me.CRFoto1.BackColor = System.Drawing.Color.Red
        Me.CRFoto1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CRFoto1.Location = New System.Drawing.Point(8, 107)
        Me.CRFoto1.Name = "CRFoto1"
        Me.CRFoto1.Size = New System.Drawing.Size(85, 113)
        Me.CRFoto1.TabIndex = 164
        '
        'f76ExamePorColaboradorNew
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.vbFixedSingle
        Me.ClientSize = New System.Drawing.Size(1124, 585)
        Me.Controls.Add(Me.CRFoto1)
        Me.Controls.Add(Me.cmdDocumentos)
        Me.Controls.Add(Me.CRTBAR1)
        Me.Controls.Add(Me.Picture1)
        Me.Controls.Add(Me.Frame4)
        Me.Controls.Add(Me.Frame3)
        Me.Controls.Add(Me.cmdEmissaoAso)
        Me.Controls.Add(Me.Frame2)
        Me.Controls.Add(Me.cmdExmAudiometrico)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.cmdParExmOcup)
        Me.Controls.Add(Me.txObserv)
        Me.Controls.Add(Me.grExmPess)
        Me.Controls.Add(Me.PL1)
        Me.Controls.Add(Me.CRMATR1)
        Me.HelpContextID = 70205000
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(15, 65)
        Me.MaxButton = False
        Me.MDIChild = True
        Me.Name = "f76ExamePorColaboradorNew"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Tag = "7201000"
        Me.Text = "Mapas/Exames"
        Me.Frame4.ResumeLayout(False)
        Me.Frame4.PerformLayout()
        Me.Frame3.ResumeLayout(False)
        CType(Me.grExmMap, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Picture1.ResumeLayout(False)
        Me.Picture1.PerformLayout()
        Me.Frame2.ResumeLayout(False)
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        CType(Me.CRMATR1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grExmPess, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PL1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CRFoto1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
