<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class f76EquipSeguranca
#Region "Windows Form Designer generated code "
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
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
	Public optOrdem As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
	Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
	Public WithEvents Frame1 As VBLibrary.VB6Frame
	Public WithEvents optOrdem_003 As VBLibrary.VB6OptionButton
	Public WithEvents optOrdem_002 As VBLibrary.VB6OptionButton
	Public WithEvents optOrdem_001 As VBLibrary.VB6OptionButton
	Public WithEvents optOrdem_000 As VBLibrary.VB6OptionButton
	Public WithEvents grEquip As VBLibrary.VB6MSFlexGrid
	Public WithEvents Picture1 As VBLibrary.VB6PictureBox
	Public WithEvents Label3 As VBLibrary.VB6Label
	Public WithEvents Label4 As VBLibrary.VB6Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.

	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f76EquipSeguranca))
		Me.CRTBAR1 = New CRToolBar80.CRTBAR()
		Me.Frame1 = New VBLibrary.VB6Frame()
		Me.optOrdem_003 = New VBLibrary.VB6OptionButton()
		Me.optOrdem_002 = New VBLibrary.VB6OptionButton()
		Me.optOrdem_001 = New VBLibrary.VB6OptionButton()
		Me.optOrdem_000 = New VBLibrary.VB6OptionButton()
		Me.grEquip = New VBLibrary.VB6MSFlexGrid()
		Me.Picture1 = New VBLibrary.VB6PictureBox()
		Me.Label3 = New VBLibrary.VB6Label()
		Me.Label4 = New VBLibrary.VB6Label()
		CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.Frame1.SuspendLayout()
		CType(Me.grEquip, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.Picture1.SuspendLayout()
		Me.SuspendLayout()
		'
		'CRTBAR1
		'
		Me.CRTBAR1.Align = VBLibrary.VBRUN.AlignConstants.vbAlignTop
		Me.CRTBAR1.BackColor = System.Drawing.SystemColors.Control
		Me.CRTBAR1.Dock = System.Windows.Forms.DockStyle.Top
		Me.CRTBAR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CRTBAR1.Location = New System.Drawing.Point(0, 49)
		Me.CRTBAR1.Margin = New System.Windows.Forms.Padding(4)
		Me.CRTBAR1.Name = "CRTBAR1"
		Me.CRTBAR1.Size = New System.Drawing.Size(967, 39)
		Me.CRTBAR1.TabIndex = 9
		'
		'Frame1
		'
		Me.Frame1.BackColor = System.Drawing.SystemColors.Control
		Me.Frame1.Controls.Add(Me.optOrdem_003)
		Me.Frame1.Controls.Add(Me.optOrdem_002)
		Me.Frame1.Controls.Add(Me.optOrdem_001)
		Me.Frame1.Controls.Add(Me.optOrdem_000)
		Me.Frame1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame1.Location = New System.Drawing.Point(9, 512)
		Me.Frame1.Name = "Frame1"
		Me.Frame1.Size = New System.Drawing.Size(483, 41)
		Me.Frame1.TabIndex = 11
		Me.Frame1.TabStop = False
		Me.Frame1.Text = "Ordem de Exibição"
		'
		'optOrdem_003
		'
		Me.optOrdem_003.BackColor = System.Drawing.SystemColors.Control
		Me.optOrdem_003.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.optOrdem_003.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optOrdem_003.Location = New System.Drawing.Point(386, 18)
		Me.optOrdem_003.Name = "optOrdem_003"
		Me.optOrdem_003.Size = New System.Drawing.Size(93, 17)
		Me.optOrdem_003.TabIndex = 5
		Me.optOrdem_003.TabStop = True
		Me.optOrdem_003.Text = "Número CA"
		Me.optOrdem_003.UseVisualStyleBackColor = False
		'
		'optOrdem_002
		'
		Me.optOrdem_002.BackColor = System.Drawing.SystemColors.Control
		Me.optOrdem_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.optOrdem_002.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optOrdem_002.Location = New System.Drawing.Point(257, 18)
		Me.optOrdem_002.Name = "optOrdem_002"
		Me.optOrdem_002.Size = New System.Drawing.Size(125, 17)
		Me.optOrdem_002.TabIndex = 4
		Me.optOrdem_002.TabStop = True
		Me.optOrdem_002.Text = "Tipo Equipamento"
		Me.optOrdem_002.UseVisualStyleBackColor = False
		'
		'optOrdem_001
		'
		Me.optOrdem_001.BackColor = System.Drawing.SystemColors.Control
		Me.optOrdem_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.optOrdem_001.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optOrdem_001.Location = New System.Drawing.Point(146, 18)
		Me.optOrdem_001.Name = "optOrdem_001"
		Me.optOrdem_001.Size = New System.Drawing.Size(105, 17)
		Me.optOrdem_001.TabIndex = 3
		Me.optOrdem_001.TabStop = True
		Me.optOrdem_001.Text = "Denominação"
		Me.optOrdem_001.UseVisualStyleBackColor = False
		'
		'optOrdem_000
		'
		Me.optOrdem_000.BackColor = System.Drawing.SystemColors.Control
		Me.optOrdem_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.optOrdem_000.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optOrdem_000.Location = New System.Drawing.Point(8, 18)
		Me.optOrdem_000.Name = "optOrdem_000"
		Me.optOrdem_000.Size = New System.Drawing.Size(135, 17)
		Me.optOrdem_000.TabIndex = 2
		Me.optOrdem_000.TabStop = True
		Me.optOrdem_000.Text = "Código Equipamento"
		Me.optOrdem_000.UseVisualStyleBackColor = False
		'
		'grEquip
		'
		Me.grEquip.AllowBigSelection = False
		Me.grEquip.AllowUserResizing = CType(1, VBLibrary.MSFlexGridLib.AllowUserResizeSettings)
		Me.grEquip.Appearance = CType(0, VBLibrary.MSFlexGridLib.AppearanceSettings)
		Me.grEquip.BackColorBkg = System.Drawing.Color.Empty
		Me.grEquip.BackColorFixed = System.Drawing.Color.Empty
		Me.grEquip.BackColorSel = System.Drawing.Color.Empty
		Me.grEquip.BorderStyle = CType(0, VBLibrary.MSFlexGridLib.BorderStyleSettings)
		Me.grEquip.Cols = 12
		Me.grEquip.FixedCols = 2
		Me.grEquip.FocusRect = CType(2, VBLibrary.MSFlexGridLib.FocusRectSettings)
		Me.grEquip.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.grEquip.ForeColorFixed = System.Drawing.Color.Empty
		Me.grEquip.ForeColorSel = System.Drawing.Color.Empty
		Me.grEquip.FormatString = Nothing
		Me.grEquip.GridColor = System.Drawing.Color.Empty
		Me.grEquip.GridColorFixed = System.Drawing.Color.Empty
		Me.grEquip.GridLines = CType(0, VBLibrary.MSFlexGridLib.GridLineSettings)
		Me.grEquip.GridLinesFixed = CType(0, VBLibrary.MSFlexGridLib.GridLineSettings)
		Me.grEquip.GridLineWidth = CType(0, Short)
		Me.grEquip.HighLight = CType(2, VBLibrary.MSFlexGridLib.HighLightSettings)
		Me.grEquip.Location = New System.Drawing.Point(9, 96)
		Me.grEquip.Name = "grEquip"
		Me.grEquip.Redraw = False
		Me.grEquip.Rows = 3
		Me.grEquip.SelectionMode = CType(1, VBLibrary.MSFlexGridLib.SelectionModeSettings)
		Me.grEquip.Size = New System.Drawing.Size(949, 409)
		Me.grEquip.TabIndex = 10
		Me.grEquip.WordWrap = True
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
		Me.Picture1.Size = New System.Drawing.Size(967, 49)
		Me.Picture1.TabIndex = 12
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
		Me.Label3.Size = New System.Drawing.Size(158, 13)
		Me.Label3.TabIndex = 8
		Me.Label3.Text = "Cadastro de Equipamentos"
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
		Me.Label4.Size = New System.Drawing.Size(136, 13)
		Me.Label4.TabIndex = 7
		Me.Label4.Text = "Cadastro de equipamentos."
		'
		'f76EquipSeguranca
		'
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
		Me.AutoSize = True
		Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
		Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.vbFixedSingle
		Me.ClientSize = New System.Drawing.Size(967, 563)
		Me.Controls.Add(Me.Frame1)
		Me.Controls.Add(Me.grEquip)
		Me.Controls.Add(Me.CRTBAR1)
		Me.Controls.Add(Me.Picture1)
		Me.HelpContextID = 70107000
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Location = New System.Drawing.Point(83, 65)
		Me.Margin = New System.Windows.Forms.Padding(4)
		Me.MaxButton = False
		Me.MDIChild = True
		Me.Name = "f76EquipSeguranca"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
		Me.Tag = "7102000"
		Me.Text = "Cadastros"
		CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.Frame1.ResumeLayout(False)
		CType(Me.grEquip, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.Picture1.ResumeLayout(False)
		Me.Picture1.PerformLayout()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
#End Region 
End Class
