Imports VBLibrary

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class f77GSECargo
	Inherits VBLibrary.VB6Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> _
	Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponents()
	End Sub
	<System.Diagnostics.DebuggerNonUserCode()> _
	Protected Overrides Sub InitializeComponents()
		MyBase.ObjectIsInitializing = True
		InitializeComponent()
		MyBase.ObjectIsInitializing = False
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> _
	Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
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
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.  
	'Do not modify it using the code editor.
    Public WithEvents cmdVcLotac As VBLibrary.VB6CommandButton
    Public WithEvents frEdicao As VBLibrary.VB6Frame
    Public WithEvents txDenomArea As VBLibrary.VB6TextBox
    Public WithEvents txCodArea As VBLibrary.VB6TextBox
    Public WithEvents Label6 As VBLibrary.VB6Label
	Public WithEvents Label7 As VBLibrary.VB6Label
    Public WithEvents grArea As VBLibrary.VB6MSFlexGrid
    Public WithEvents Picture1 As VBLibrary.VB6PictureBox
	Public WithEvents Label20 As VBLibrary.VB6Label
	Public WithEvents Label17 As VBLibrary.VB6Label
    Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
    Public WithEvents grAreaAux As VBLibrary.VB6MSFlexGrid
    'NOTE: The following procedure is required by the Windows Form Designer
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f77GSECargo))
        Me.cmdVcLotac = New VBLibrary.VB6CommandButton
        Me.frEdicao = New VBLibrary.VB6Frame
        Me.txDenomArea = New VBLibrary.VB6TextBox
        Me.txCodArea = New VBLibrary.VB6TextBox
        Me.Label6 = New VBLibrary.VB6Label
        Me.Label7 = New VBLibrary.VB6Label
        Me.grArea = New VBLibrary.VB6MSFlexGrid
        Me.Picture1 = New VBLibrary.VB6PictureBox
        Me.Label20 = New VBLibrary.VB6Label
        Me.Label17 = New VBLibrary.VB6Label
        Me.CRTBAR1 = New CRToolBar80.CRTBAR
        Me.grAreaAux = New VBLibrary.VB6MSFlexGrid
        Me.frEdicao.SuspendLayout()
        CType(Me.grArea, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Picture1.SuspendLayout()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grAreaAux, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdVcLotac
        '
        Me.cmdVcLotac.BackColor = System.Drawing.SystemColors.Control
        Me.cmdVcLotac.Enabled = False
        Me.cmdVcLotac.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdVcLotac.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdVcLotac.HelpContextID = 805100
        Me.cmdVcLotac.Location = New System.Drawing.Point(400, 300)
        Me.cmdVcLotac.Name = "cmdVcLotac"
        Me.cmdVcLotac.Size = New System.Drawing.Size(149, 22)
        Me.cmdVcLotac.TabIndex = 10
        Me.cmdVcLotac.Text = "Vinculação Cargos"
        Me.cmdVcLotac.UseVisualStyleBackColor = False
        '
        'frEdicao
        '
        Me.frEdicao.BackColor = System.Drawing.SystemColors.Control
        Me.frEdicao.Controls.Add(Me.txDenomArea)
        Me.frEdicao.Controls.Add(Me.txCodArea)
        Me.frEdicao.Controls.Add(Me.Label6)
        Me.frEdicao.Controls.Add(Me.Label7)
        Me.frEdicao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frEdicao.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frEdicao.Location = New System.Drawing.Point(72, 144)
        Me.frEdicao.Name = "frEdicao"
        Me.frEdicao.Size = New System.Drawing.Size(425, 81)
        Me.frEdicao.TabIndex = 5
        Me.frEdicao.TabStop = False
        Me.frEdicao.Text = "<>"
        Me.frEdicao.Visible = False
        '
        'txDenomArea
        '
        Me.txDenomArea.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txDenomArea.Location = New System.Drawing.Point(120, 48)
        Me.txDenomArea.MaxLength = 30
        Me.txDenomArea.Name = "txDenomArea"
        Me.txDenomArea.Size = New System.Drawing.Size(265, 20)
        Me.txDenomArea.TabIndex = 7
        '
        'txCodArea
        '
        Me.txCodArea.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txCodArea.Location = New System.Drawing.Point(120, 20)
        Me.txCodArea.MaxLength = 10
        Me.txCodArea.Name = "txCodArea"
        Me.txCodArea.Size = New System.Drawing.Size(147, 20)
        Me.txCodArea.TabIndex = 6
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(35, 23)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(81, 13)
        Me.Label6.TabIndex = 9
        Me.Label6.Text = "Código do GHE"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(43, 51)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(73, 13)
        Me.Label7.TabIndex = 8
        Me.Label7.Text = "Denominação"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'grArea
        '
        Me.grArea.AllowBigSelection = False
        Me.grArea.AllowUserResizing = MSFlexGridLib.AllowUserResizeSettings.flexResizeColumns
        Me.grArea.Appearance = MSFlexGridLib.AppearanceSettings.flexFlat
        Me.grArea.BackColorBkg = System.Drawing.Color.Empty
        Me.grArea.BackColorFixed = System.Drawing.Color.Empty
        Me.grArea.BackColorSel = System.Drawing.Color.Empty
        Me.grArea.BorderStyle = MSFlexGridLib.BorderStyleSettings.flexBorderNone
        Me.grArea.FixedCols = 0
        Me.grArea.FocusRect = MSFlexGridLib.FocusRectSettings.flexFocusNone
        Me.grArea.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grArea.ForeColorFixed = System.Drawing.Color.Empty
        Me.grArea.ForeColorSel = System.Drawing.Color.Red
        Me.grArea.FormatString = Nothing
        Me.grArea.GridColor = System.Drawing.Color.Empty
        Me.grArea.GridColorFixed = System.Drawing.Color.Empty
        Me.grArea.GridLines = MSFlexGridLib.GridLineSettings.flexGridNone
        Me.grArea.GridLinesFixed = MSFlexGridLib.GridLineSettings.flexGridNone
        Me.grArea.GridLineWidth = CType(0, Short)
        Me.grArea.HighLight = MSFlexGridLib.HighLightSettings.flexHighlightNever
        Me.grArea.Location = New System.Drawing.Point(8, 96)
        Me.grArea.Name = "grArea"
        Me.grArea.Redraw = False
        Me.grArea.ScrollBars = MSFlexGridLib.ScrollBarsSettings.flexScrollBarVertical
        Me.grArea.SelectionMode = MSFlexGridLib.SelectionModeSettings.flexSelectionByRow
        Me.grArea.Size = New System.Drawing.Size(541, 193)
        Me.grArea.TabIndex = 4
        '
        'Picture1
        '
        Me.Picture1.BackColor = System.Drawing.SystemColors.Window
        Me.Picture1.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbFixedSingle
        Me.Picture1.Controls.Add(Me.Label20)
        Me.Picture1.Controls.Add(Me.Label17)
        Me.Picture1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Picture1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Picture1.Location = New System.Drawing.Point(0, 0)
        Me.Picture1.Name = "Picture1"
        Me.Picture1.Size = New System.Drawing.Size(556, 49)
        Me.Picture1.TabIndex = 1
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.BackColor = System.Drawing.SystemColors.Control
        Me.Label20.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label20.Location = New System.Drawing.Point(8, 4)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(289, 13)
        Me.Label20.TabIndex = 3
        Me.Label20.Text = "Grupos Homogênios de Exposição (GHE) - Cargos"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.SystemColors.Control
        Me.Label17.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label17.Location = New System.Drawing.Point(32, 24)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(329, 13)
        Me.Label17.TabIndex = 2
        Me.Label17.Text = "Cadastro dos grupos homogênios de exposição baseado em cargos."
        '
        'CRTBAR1
        '
        Me.CRTBAR1.Align = VBLibrary.VBRUN.AlignConstants.vbAlignTop
        Me.CRTBAR1.BackColor = System.Drawing.SystemColors.Control
        Me.CRTBAR1.Dock = System.Windows.Forms.DockStyle.Top
        Me.CRTBAR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CRTBAR1.Location = New System.Drawing.Point(0, 49)
        Me.CRTBAR1.Name = "CRTBAR1"
        Me.CRTBAR1.Size = New System.Drawing.Size(556, 39)
        Me.CRTBAR1.TabIndex = 0
        '
        'grAreaAux
        '
        Me.grAreaAux.AllowBigSelection = False
        Me.grAreaAux.Appearance = MSFlexGridLib.AppearanceSettings.flexFlat
        Me.grAreaAux.BackColorBkg = System.Drawing.Color.Empty
        Me.grAreaAux.BackColorFixed = System.Drawing.Color.Empty
        Me.grAreaAux.BackColorSel = System.Drawing.Color.Empty
        Me.grAreaAux.BorderStyle = MSFlexGridLib.BorderStyleSettings.flexBorderNone
        Me.grAreaAux.FixedCols = 0
        Me.grAreaAux.FocusRect = MSFlexGridLib.FocusRectSettings.flexFocusNone
        Me.grAreaAux.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grAreaAux.ForeColorFixed = System.Drawing.Color.Empty
        Me.grAreaAux.ForeColorSel = System.Drawing.Color.Red
        Me.grAreaAux.FormatString = Nothing
        Me.grAreaAux.GridColor = System.Drawing.Color.Empty
        Me.grAreaAux.GridColorFixed = System.Drawing.Color.Empty
        Me.grAreaAux.GridLines = MSFlexGridLib.GridLineSettings.flexGridNone
        Me.grAreaAux.GridLinesFixed = MSFlexGridLib.GridLineSettings.flexGridNone
        Me.grAreaAux.GridLineWidth = CType(0, Short)
        Me.grAreaAux.HighLight = MSFlexGridLib.HighLightSettings.flexHighlightNever
        Me.grAreaAux.Location = New System.Drawing.Point(8, 96)
        Me.grAreaAux.Name = "grAreaAux"
        Me.grAreaAux.Redraw = False
        Me.grAreaAux.ScrollBars = MSFlexGridLib.ScrollBarsSettings.flexScrollBarVertical
        Me.grAreaAux.SelectionMode = MSFlexGridLib.SelectionModeSettings.flexSelectionByRow
        Me.grAreaAux.Size = New System.Drawing.Size(541, 193)
        Me.grAreaAux.TabIndex = 11
        '
        'f77GSECargo
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.vbFixedSingle
        Me.ClientSize = New System.Drawing.Size(556, 331)
        Me.Controls.Add(Me.CRTBAR1)
        Me.Controls.Add(Me.Picture1)
        Me.Controls.Add(Me.cmdVcLotac)
        Me.Controls.Add(Me.frEdicao)
        Me.Controls.Add(Me.grArea)
        Me.Controls.Add(Me.grAreaAux)
        Me.HelpContextID = 10114000
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(367, 189)
        Me.MaxButton = False
        Me.MDIChild = True
        Me.Name = "f77GSECargo"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Tag = "1104000"
        Me.Text = "Cadastros"
        Me.frEdicao.ResumeLayout(False)
        Me.frEdicao.PerformLayout()
        CType(Me.grArea, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Picture1.ResumeLayout(False)
        Me.Picture1.PerformLayout()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grAreaAux, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
#End Region
End Class
