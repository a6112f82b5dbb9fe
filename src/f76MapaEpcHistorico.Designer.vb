Option Strict Off
Option Explicit On

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class f76MapaEpcHistorico
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponents()
	End Sub
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overrides Sub InitializeComponents()
		MyBase.ObjectIsInitializing = True
		InitializeComponent()
		MyBase.ObjectIsInitializing = False
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		Try
			If Disposing Then
				If Not components Is Nothing Then
					components.Dispose()
				End If
			End If
		Finally
			MyBase.Dispose(Disposing)
		End Try
	End Sub
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
	'NOTE: THE FOLLOWING PROCEDURE IS REQUIRED BY THE WINDOWS FORM DESIGNER
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f76MapaEpcHistorico))
		Me.Picture1 = New VBLibrary.VB6PictureBox
		Me.Label3 = New VBLibrary.VB6Label
		Me.Label4 = New VBLibrary.VB6Label
		Me.StatusBar1 = New VBLibrary.VB6StatusBar
		Me.StatusBar1_Control = New System.Windows.Forms.StatusStrip
		Me.StatusBar1_Panel1 = New System.Windows.Forms.ToolStripStatusLabel
		Me.StatusBar1_Panel2 = New System.Windows.Forms.ToolStripStatusLabel
		Me.StatusBar1_Panel3 = New System.Windows.Forms.ToolStripStatusLabel
		Me.StatusBar1_Panel4 = New System.Windows.Forms.ToolStripStatusLabel
		Me.grHsEpc = New VBLibrary.VB6MSFlexGrid
		Me.stBar = New VBLibrary.VB6StatusBar
		Me.stBar_Control = New System.Windows.Forms.StatusStrip
		Me.stBar_Panel1 = New System.Windows.Forms.ToolStripStatusLabel
		Me.stBar_Panel2 = New System.Windows.Forms.ToolStripStatusLabel
		Me.stBar_Panel3 = New System.Windows.Forms.ToolStripStatusLabel
		Me.stBar_Panel4 = New System.Windows.Forms.ToolStripStatusLabel
		Me.txeDtVerif = New VBLibrary.VB6MaskEdBox
		Me.CRTBAR1 = New CRToolBar80.CRTBAR
		Me.Label1 = New VBLibrary.VB6Label
		Me.Shape1 = New VBLibrary.VB6Shape
		CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.Picture1.SuspendLayout()
		CType(Me.StatusBar1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.StatusBar1_Control.SuspendLayout()
		CType(Me.grHsEpc, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.stBar, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.stBar_Control.SuspendLayout()
		CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Shape1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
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
		Me.Picture1.Size = New System.Drawing.Size(758, 49)
		Me.Picture1.TabIndex = 5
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
		Me.Label3.Size = New System.Drawing.Size(299, 13)
		Me.Label3.TabIndex = 7
		Me.Label3.Text = "Histórico Equipamentos de Proteção Coletiva - EPC"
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
		Me.Label4.Size = New System.Drawing.Size(325, 13)
		Me.Label4.TabIndex = 6
		Me.Label4.Text = "Registros do histórico de Equipamentos de Proteção Coletiva - EPC"
		'
		'StatusBar1
		'
		Me.StatusBar1.Location = New System.Drawing.Point(0, 409)
		Me.StatusBar1.Name = "StatusBar1"
		Me.StatusBar1.Size = New System.Drawing.Size(2, 2)
		Me.StatusBar1.StatusStrip = Me.StatusBar1_Control
		Me.StatusBar1_Control.BackColor = System.Drawing.SystemColors.Control
		Me.StatusBar1_Control.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.StatusBar1_Control.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StatusBar1_Panel1, Me.StatusBar1_Panel2, Me.StatusBar1_Panel3, Me.StatusBar1_Panel4})
		Me.StatusBar1_Control.Location = New System.Drawing.Point(0, 409)
		Me.StatusBar1_Control.Name = "StatusBar1_Control"
		Me.StatusBar1_Control.ShowItemToolTips = True
		Me.StatusBar1_Control.Size = New System.Drawing.Size(758, 22)
		Me.StatusBar1_Control.SizingGrip = False
		Me.StatusBar1_Control.TabIndex = 4
		'
		'StatusBar1_Panel1
		'
		Me.StatusBar1_Panel1.AutoSize = False
		Me.StatusBar1_Panel1.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
				Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
				Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
		Me.StatusBar1_Panel1.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
		Me.StatusBar1_Panel1.DoubleClickEnabled = true
		Me.StatusBar1_Panel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.StatusBar1_Panel1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.StatusBar1_Panel1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.StatusBar1_Panel1.Name = "StatusBar1_Panel1"
		Me.StatusBar1_Panel1.Size = New System.Drawing.Size(98, 17)
		Me.StatusBar1_Panel1.Tag = "MinWidth" & Global.Microsoft.VisualBasic.ChrW(13) & "2800" & Global.Microsoft.VisualBasic.ChrW(10)
		Me.StatusBar1_Panel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'StatusBar1_Panel2
		'
		Me.StatusBar1_Panel2.AutoSize = False
		Me.StatusBar1_Panel2.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
				Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
				Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
		Me.StatusBar1_Panel2.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
		Me.StatusBar1_Panel2.DoubleClickEnabled = true
		Me.StatusBar1_Panel2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.StatusBar1_Panel2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.StatusBar1_Panel2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.StatusBar1_Panel2.Name = "StatusBar1_Panel2"
		Me.StatusBar1_Panel2.Size = New System.Drawing.Size(98, 17)
		Me.StatusBar1_Panel2.Tag = "MinWidth" & Global.Microsoft.VisualBasic.ChrW(13) & "2800" & Global.Microsoft.VisualBasic.ChrW(10)
		Me.StatusBar1_Panel2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'StatusBar1_Panel3
		'
		Me.StatusBar1_Panel3.AutoSize = False
		Me.StatusBar1_Panel3.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
				Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
				Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
		Me.StatusBar1_Panel3.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
		Me.StatusBar1_Panel3.DoubleClickEnabled = true
		Me.StatusBar1_Panel3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.StatusBar1_Panel3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.StatusBar1_Panel3.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.StatusBar1_Panel3.Name = "StatusBar1_Panel3"
		Me.StatusBar1_Panel3.Size = New System.Drawing.Size(98, 17)
		Me.StatusBar1_Panel3.Tag = "MinWidth" & Global.Microsoft.VisualBasic.ChrW(13) & "2800" & Global.Microsoft.VisualBasic.ChrW(10)
		Me.StatusBar1_Panel3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'StatusBar1_Panel4
		'
		Me.StatusBar1_Panel4.AutoSize = False
		Me.StatusBar1_Panel4.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
				Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
				Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
		Me.StatusBar1_Panel4.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
		Me.StatusBar1_Panel4.DoubleClickEnabled = true
		Me.StatusBar1_Panel4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.StatusBar1_Panel4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.StatusBar1_Panel4.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.StatusBar1_Panel4.Name = "StatusBar1_Panel4"
		Me.StatusBar1_Panel4.Size = New System.Drawing.Size(98, 17)
		Me.StatusBar1_Panel4.Tag = "MinWidth" & Global.Microsoft.VisualBasic.ChrW(13) & "2800" & Global.Microsoft.VisualBasic.ChrW(10)
		Me.StatusBar1_Panel4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'grHsEpc
		'
		Me.grHsEpc.AllowBigSelection = False
		Me.grHsEpc.AllowUserResizing = VBLibrary.MSFlexGridLib.AllowUserResizeSettings.flexResizeColumns
		Me.grHsEpc.Appearance = VBLibrary.MSFlexGridLib.AppearanceSettings.flexFlat
		Me.grHsEpc.BackColorBkg = System.Drawing.Color.Empty
		Me.grHsEpc.BackColorFixed = System.Drawing.Color.Empty
		Me.grHsEpc.BackColorSel = System.Drawing.Color.Empty
		Me.grHsEpc.BorderStyle = VBLibrary.MSFlexGridLib.BorderStyleSettings.flexBorderNone
		Me.grHsEpc.Cols = 7
		Me.grHsEpc.FixedCols = 0
		Me.grHsEpc.FocusRect = VBLibrary.MSFlexGridLib.FocusRectSettings.flexFocusHeavy
		Me.grHsEpc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.grHsEpc.ForeColorFixed = System.Drawing.Color.Empty
		Me.grHsEpc.ForeColorSel = System.Drawing.Color.Empty
		Me.grHsEpc.FormatString = Nothing
		Me.grHsEpc.GridColor = System.Drawing.Color.Empty
		Me.grHsEpc.GridColorFixed = System.Drawing.Color.Empty
		Me.grHsEpc.GridLines = VBLibrary.MSFlexGridLib.GridLineSettings.flexGridNone
		Me.grHsEpc.GridLinesFixed = VBLibrary.MSFlexGridLib.GridLineSettings.flexGridNone
		Me.grHsEpc.GridLineWidth = 0
		Me.grHsEpc.HighLight = VBLibrary.MSFlexGridLib.HighLightSettings.flexHighlightWithFocus
		Me.grHsEpc.Location = New System.Drawing.Point(8, 152)
		Me.grHsEpc.Name = "grHsEpc"
		Me.grHsEpc.Redraw = False
		Me.grHsEpc.Rows = 3
		Me.grHsEpc.SelectionMode = VBLibrary.MSFlexGridLib.SelectionModeSettings.flexSelectionByRow
		Me.grHsEpc.Size = New System.Drawing.Size(743, 253)
		Me.grHsEpc.TabIndex = 0
		Me.grHsEpc.WordWrap = True
		'
		'stBar
		'
		Me.stBar.Location = New System.Drawing.Point(0, 88)
		Me.stBar.Name = "stBar"
		Me.stBar.Size = New System.Drawing.Size(2, 2)
		Me.stBar.StatusStrip = Me.stBar_Control
		Me.stBar_Control.BackColor = System.Drawing.SystemColors.Control
		Me.stBar_Control.Dock = System.Windows.Forms.DockStyle.Top
		Me.stBar_Control.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.stBar_Control.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.stBar_Panel1, Me.stBar_Panel2, Me.stBar_Panel3, Me.stBar_Panel4})
		Me.stBar_Control.Location = New System.Drawing.Point(0, 88)
		Me.stBar_Control.Name = "stBar_Control"
		Me.stBar_Control.ShowItemToolTips = True
		Me.stBar_Control.Size = New System.Drawing.Size(758, 22)
		Me.stBar_Control.TabIndex = 1
		'
		'stBar_Panel1
		'
		Me.stBar_Panel1.AutoSize = False
		Me.stBar_Panel1.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
				Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
				Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
		Me.stBar_Panel1.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
		Me.stBar_Panel1.DoubleClickEnabled = true
		Me.stBar_Panel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.stBar_Panel1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.stBar_Panel1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.stBar_Panel1.Name = "stBar_Panel1"
		Me.stBar_Panel1.Size = New System.Drawing.Size(98, 17)
		Me.stBar_Panel1.Tag = "MinWidth" & Global.Microsoft.VisualBasic.ChrW(13) & "1250" & Global.Microsoft.VisualBasic.ChrW(10)
		Me.stBar_Panel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.stBar_Panel1.ToolTipText = "Filial"
		'
		'stBar_Panel2
		'
		Me.stBar_Panel2.AutoSize = False
		Me.stBar_Panel2.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
				Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
				Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
		Me.stBar_Panel2.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
		Me.stBar_Panel2.DoubleClickEnabled = true
		Me.stBar_Panel2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.stBar_Panel2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.stBar_Panel2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.stBar_Panel2.Name = "stBar_Panel2"
		Me.stBar_Panel2.Size = New System.Drawing.Size(98, 17)
		Me.stBar_Panel2.Tag = "MinWidth" & Global.Microsoft.VisualBasic.ChrW(13) & "2250" & Global.Microsoft.VisualBasic.ChrW(10)
		Me.stBar_Panel2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.stBar_Panel2.ToolTipText = "Lotação"
		'
		'stBar_Panel3
		'
		Me.stBar_Panel3.AutoSize = False
		Me.stBar_Panel3.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
				Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
				Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
		Me.stBar_Panel3.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
		Me.stBar_Panel3.DoubleClickEnabled = true
		Me.stBar_Panel3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.stBar_Panel3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.stBar_Panel3.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.stBar_Panel3.Name = "stBar_Panel3"
		Me.stBar_Panel3.Size = New System.Drawing.Size(98, 17)
		Me.stBar_Panel3.Tag = "MinWidth" & Global.Microsoft.VisualBasic.ChrW(13) & "2100" & Global.Microsoft.VisualBasic.ChrW(10)
		Me.stBar_Panel3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.stBar_Panel3.ToolTipText = "Cód. Equipamento"
		'
		'stBar_Panel4
		'
		Me.stBar_Panel4.AutoSize = False
		Me.stBar_Panel4.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
				Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
				Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
		Me.stBar_Panel4.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
		Me.stBar_Panel4.DoubleClickEnabled = true
		Me.stBar_Panel4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.stBar_Panel4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.stBar_Panel4.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.stBar_Panel4.Name = "stBar_Panel4"
		Me.stBar_Panel4.Size = New System.Drawing.Size(98, 17)
		Me.stBar_Panel4.Tag = "MinWidth" & Global.Microsoft.VisualBasic.ChrW(13) & "5600" & Global.Microsoft.VisualBasic.ChrW(10)
		Me.stBar_Panel4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.stBar_Panel4.ToolTipText = "Denom. Equipamento"
		'
		'txeDtVerif
		'
		Me.txeDtVerif.AllowPromptAsInput = False
		Me.txeDtVerif.ClipMode = VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
		Me.txeDtVerif.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
		Me.txeDtVerif.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txeDtVerif.HidePromptOnLeave = True
		Me.txeDtVerif.Location = New System.Drawing.Point(120, 120)
		Me.txeDtVerif.Mask = "##/##/####"
		Me.txeDtVerif.Name = "txeDtVerif"
		Me.txeDtVerif.ResetOnPrompt = False
		Me.txeDtVerif.ResetOnSpace = False
		Me.txeDtVerif.Size = New System.Drawing.Size(93, 20)
		Me.txeDtVerif.TabIndex = 2
		Me.txeDtVerif.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
		'
		'CRTBAR1
		'
		Me.CRTBAR1.Align = VBLibrary.VBRUN.AlignConstants.vbAlignTop
		Me.CRTBAR1.BackColor = System.Drawing.SystemColors.Control
		Me.CRTBAR1.Dock = System.Windows.Forms.DockStyle.Top
		Me.CRTBAR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CRTBAR1.Location = New System.Drawing.Point(0, 49)
		Me.CRTBAR1.Name = "CRTBAR1"
		Me.CRTBAR1.Size = New System.Drawing.Size(758, 39)
		Me.CRTBAR1.TabIndex = 8
		'
		'Label1
		'
		Me.Label1.AutoSize = True
		Me.Label1.BackColor = System.Drawing.SystemColors.Control
		Me.Label1.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.Location = New System.Drawing.Point(16, 123)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(100, 13)
		Me.Label1.TabIndex = 3
		Me.Label1.Text = "Data de Referência"
		'
		'Shape1
		'
		Me.Shape1.Container = Me
		Me.Shape1.Height = 495.0!
		Me.Shape1.Left = 120.0!
		Me.Shape1.Name = "Shape1"
		Me.Shape1.Name6 = "Shape1"
		Me.Shape1.ParentForm = Me
		Me.Shape1.Top = 1680.0!
		Me.Shape1.Width = 3255.0!
		'
		'f76MapaEpcHistorico
		'
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
		Me.AutoSize = True
		Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
		Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.vbFixedSingle
		Me.ClientSize = New System.Drawing.Size(758, 431)
		Me.Controls.Add(Me.StatusBar1)
		Me.Controls.Add(Me.stBar)
		Me.Controls.Add(Me.grHsEpc)
		Me.Controls.Add(Me.txeDtVerif)
		Me.Controls.Add(Me.Label1)
		Me.Controls.Add(Me.StatusBar1_Control)
		Me.Controls.Add(Me.stBar_Control)
		Me.Controls.Add(Me.CRTBAR1)
		Me.Controls.Add(Me.Picture1)
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Location = New System.Drawing.Point(15, 65)
		Me.MaxButton = False
		Me.MinButton = False
		Me.MinimizeBox = False
		Me.Name = "f76MapaEpcHistorico"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
		Me.Tag = "7201000"
		Me.Text = "Histórico"
		CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.Picture1.ResumeLayout(False)
		Me.Picture1.PerformLayout()
		CType(Me.StatusBar1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.StatusBar1_Control.ResumeLayout(False)
		Me.StatusBar1_Control.PerformLayout()
		CType(Me.grHsEpc, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.stBar, System.ComponentModel.ISupportInitialize).EndInit()
		Me.stBar_Control.ResumeLayout(False)
		Me.stBar_Control.PerformLayout()
		CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Shape1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
	Public WithEvents Picture1 As VBLibrary.VB6PictureBox
	Public WithEvents Label3 As VBLibrary.VB6Label
	Public WithEvents Label4 As VBLibrary.VB6Label
	Public WithEvents StatusBar1 As VBLibrary.VB6StatusBar
	Public WithEvents grHsEpc As VBLibrary.VB6MSFlexGrid
	Public WithEvents stBar As VBLibrary.VB6StatusBar
	Public WithEvents txeDtVerif As VBLibrary.VB6MaskEdBox
    Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
    Public WithEvents Label1 As VBLibrary.VB6Label
    Public WithEvents Shape1 As VBLibrary.VB6Shape
    Public WithEvents StatusBar1_Control As System.Windows.Forms.StatusStrip
    Public WithEvents StatusBar1_Panel1 As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents StatusBar1_Panel2 As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents StatusBar1_Panel3 As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents StatusBar1_Panel4 As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents stBar_Control As System.Windows.Forms.StatusStrip
    Public WithEvents stBar_Panel1 As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents stBar_Panel2 As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents stBar_Panel3 As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents stBar_Panel4 As System.Windows.Forms.ToolStripStatusLabel
#End Region
End Class
