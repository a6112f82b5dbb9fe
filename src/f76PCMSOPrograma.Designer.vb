<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class f76PCMSOPrograma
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
	Public WithEvents Picture1 As VBLibrary.VB6PictureBox
	Public WithEvents Label4 As VBLibrary.VB6Label
	Public WithEvents Label3 As VBLibrary.VB6Label
	Public WithEvents cmdHistorico As VBLibrary.VB6CommandButton
	Public WithEvents txObserv As VBLibrary.VB6TextBox
	Public WithEvents cbFilial As VBLibrary.VB6ComboBox
	Public WithEvents grProgPC As VBLibrary.VB6MSFlexGrid
	Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
	Public WithEvents Label2 As VBLibrary.VB6Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f76PCMSOPrograma))
		Me.Picture1 = New VBLibrary.VB6PictureBox
		Me.Label3 = New VBLibrary.VB6Label
		Me.Label4 = New VBLibrary.VB6Label
		Me.cmdHistorico = New VBLibrary.VB6CommandButton
		Me.txObserv = New VBLibrary.VB6TextBox
		Me.cbFilial = New VBLibrary.VB6ComboBox
		Me.grProgPC = New VBLibrary.VB6MSFlexGrid
		Me.CRTBAR1 = New CRToolBar80.CRTBAR
		Me.Label2 = New VBLibrary.VB6Label
		CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.Picture1.SuspendLayout()
		CType(Me.grProgPC, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'Picture1
		'
		Me.Picture1.AutoRedraw = True
		Me.Picture1.AutoSize = True
		Me.Picture1.BackColor = System.Drawing.SystemColors.Window
		Me.Picture1.BorderStyle = 1
		Me.Picture1.Controls.Add(Me.Label3)
		Me.Picture1.Controls.Add(Me.Label4)
		Me.Picture1.Dock = System.Windows.Forms.DockStyle.Top
		Me.Picture1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Picture1.Location = New System.Drawing.Point(0, 0)
		Me.Picture1.Name = "Picture1"
		Me.Picture1.Size = New System.Drawing.Size(693, 49)
		Me.Picture1.TabIndex = 5
		'
		'Label3
		'
		Me.Label3.AutoSize = True
		Me.Label3.BackColor = System.Drawing.SystemColors.Control
		Me.Label3.BackStyle = 0
		Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label3.Location = New System.Drawing.Point(8, 4)
		Me.Label3.Name = "Label3"
		Me.Label3.Size = New System.Drawing.Size(133, 13)
		Me.Label3.TabIndex = 6
		Me.Label3.Text = "Programas P.C.M.S.O."
		'
		'Label4
		'
		Me.Label4.AutoSize = True
		Me.Label4.BackColor = System.Drawing.SystemColors.Control
		Me.Label4.BackStyle = 0
		Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label4.Location = New System.Drawing.Point(24, 24)
		Me.Label4.Name = "Label4"
		Me.Label4.Size = New System.Drawing.Size(177, 13)
		Me.Label4.TabIndex = 7
		Me.Label4.Text = "Cadastro dos programas P.C.M.S.O."
		'
		'cmdHistorico
		'
		Me.cmdHistorico.BackColor = System.Drawing.SystemColors.Control
		Me.cmdHistorico.Enabled = False
		Me.cmdHistorico.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdHistorico.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdHistorico.Location = New System.Drawing.Point(504, 446)
		Me.cmdHistorico.Name = "cmdHistorico"
		Me.cmdHistorico.Size = New System.Drawing.Size(182, 24)
		Me.cmdHistorico.TabIndex = 4
		Me.cmdHistorico.Text = "Acompanhamento Programa"
		Me.cmdHistorico.UseVisualStyleBackColor = False
		'
		'txObserv
		'
		Me.txObserv.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txObserv.Location = New System.Drawing.Point(8, 360)
		Me.txObserv.Multiline = True
		Me.txObserv.Name = "txObserv"
		Me.txObserv.ScrollBars = 2
		Me.txObserv.Size = New System.Drawing.Size(677, 77)
		Me.txObserv.TabIndex = 2
		'
		'cbFilial
		'
		Me.cbFilial.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cbFilial.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cbFilial.Location = New System.Drawing.Point(85, 103)
		Me.cbFilial.Name = "cbFilial"
		Me.cbFilial.Size = New System.Drawing.Size(81, 21)
		Me.cbFilial.Style = 2
		Me.cbFilial.TabIndex = 0
		'
		'grProgPC
		'
		Me.grProgPC.AllowBigSelection = False
		Me.grProgPC.AllowUserResizing = VBLibrary.MSFlexGridLib.AllowUserResizeSettings.flexResizeColumns
		Me.grProgPC.Appearance = VBLibrary.MSFlexGridLib.AppearanceSettings.flexFlat
		Me.grProgPC.BackColorBkg = System.Drawing.Color.Empty
		Me.grProgPC.BackColorFixed = System.Drawing.Color.Empty
		Me.grProgPC.BackColorSel = System.Drawing.Color.Empty
		Me.grProgPC.BorderStyle = VBLibrary.MSFlexGridLib.BorderStyleSettings.flexBorderNone
		Me.grProgPC.Cols = 6
		Me.grProgPC.FixedCols = 0
		Me.grProgPC.FocusRect = VBLibrary.MSFlexGridLib.FocusRectSettings.flexFocusHeavy
		Me.grProgPC.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.grProgPC.ForeColorFixed = System.Drawing.Color.Empty
		Me.grProgPC.ForeColorSel = System.Drawing.Color.Empty
		Me.grProgPC.FormatString = Nothing
		Me.grProgPC.GridColor = System.Drawing.Color.Empty
		Me.grProgPC.GridColorFixed = System.Drawing.Color.Empty
		Me.grProgPC.GridLines = VBLibrary.MSFlexGridLib.GridLineSettings.flexGridNone
		Me.grProgPC.GridLinesFixed = VBLibrary.MSFlexGridLib.GridLineSettings.flexGridNone
		Me.grProgPC.GridLineWidth = 0
		Me.grProgPC.HighLight = VBLibrary.MSFlexGridLib.HighLightSettings.flexHighlightWithFocus
		Me.grProgPC.Location = New System.Drawing.Point(8, 136)
		Me.grProgPC.Name = "grProgPC"
		Me.grProgPC.Redraw = False
		Me.grProgPC.Rows = 3
		Me.grProgPC.SelectionMode = VBLibrary.MSFlexGridLib.SelectionModeSettings.flexSelectionByRow
		Me.grProgPC.Size = New System.Drawing.Size(677, 217)
		Me.grProgPC.TabIndex = 3
		Me.grProgPC.WordWrap = True
		'
		'CRTBAR1
		'
		Me.CRTBAR1.Align = 1
		Me.CRTBAR1.BackColor = System.Drawing.SystemColors.Control
		Me.CRTBAR1.Dock = System.Windows.Forms.DockStyle.Top
		Me.CRTBAR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CRTBAR1.Location = New System.Drawing.Point(0, 49)
		Me.CRTBAR1.Name = "CRTBAR1"
		Me.CRTBAR1.Size = New System.Drawing.Size(693, 39)
		Me.CRTBAR1.TabIndex = 8
		'
		'Label2
		'
		Me.Label2.AutoSize = True
		Me.Label2.BackColor = System.Drawing.SystemColors.Control
		Me.Label2.BackStyle = 0
		Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label2.Location = New System.Drawing.Point(6, 106)
		Me.Label2.Name = "Label2"
		Me.Label2.Size = New System.Drawing.Size(72, 13)
		Me.Label2.TabIndex = 1
		Me.Label2.Text = "Filial do CNPJ"
		'
		'f76PCMSOPrograma
		'
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
		Me.AutoSize = True
		Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
		Me.BorderStyle = 1
		Me.ClientSize = New System.Drawing.Size(693, 478)
		Me.Controls.Add(Me.CRTBAR1)
		Me.Controls.Add(Me.Picture1)
		Me.Controls.Add(Me.cmdHistorico)
		Me.Controls.Add(Me.txObserv)
		Me.Controls.Add(Me.cbFilial)
		Me.Controls.Add(Me.grProgPC)
		Me.Controls.Add(Me.Label2)
		Me.HelpContextID = 70304000
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Location = New System.Drawing.Point(15, 65)
		Me.MaxButton = False
		Me.MDIChild = True
		Me.Name = "f76PCMSOPrograma"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
		Me.Tag = "7201000"
		Me.Text = "P.C.M.S.O."
		CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.Picture1.ResumeLayout(False)
		Me.Picture1.PerformLayout()
		CType(Me.grProgPC, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
#End Region 
End Class
