#Region "Imports"

Imports VB = Microsoft.VisualBasic
Imports VBLibrary
Imports CRSegMgr80
Imports CRToolBar80

#End Region

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class f76PSComposicao
  Inherits VB6Form

  <System.Diagnostics.DebuggerNonUserCode()> _
  Public Sub New()
    MyBase.New()
    InitializeComponents()
  End Sub

  <System.Diagnostics.DebuggerNonUserCode()> _
  Protected Overrides Sub InitializeComponents()
    Me.ObjectIsInitializing = True
    InitializeComponent()
    Me.ObjectIsInitializing = False
  End Sub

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

  Private components As System.ComponentModel.IContainer

  Public WithEvents Picture1 As VB6PictureBox
  Public WithEvents Label4 As VB6Label
  Public WithEvents Label3 As VB6Label
  Public WithEvents grComposFarm As VB6MSFlexGrid
  Public WithEvents CRTBAR1 As CRTBAR

  <System.Diagnostics.DebuggerStepThrough()> _
  Private Sub InitializeComponent()
    Me.components = New System.ComponentModel.Container()
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f76PSComposicao))
    Me.Picture1 = New VBLibrary.VB6PictureBox()
    Me.Label3 = New VBLibrary.VB6Label()
    Me.Label4 = New VBLibrary.VB6Label()
    Me.grComposFarm = New VBLibrary.VB6MSFlexGrid()
    Me.CRTBAR1 = New CRToolBar80.CRTBAR()
    CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.Picture1.SuspendLayout()
    CType(Me.grComposFarm, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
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
    Me.Picture1.Size = New System.Drawing.Size(702, 49)
    Me.Picture1.TabIndex = 1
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
    Me.Label3.Size = New System.Drawing.Size(241, 13)
    Me.Label3.TabIndex = 2
    Me.Label3.Text = "Composição (Material Primeiros Socorros)"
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
    Me.Label4.Size = New System.Drawing.Size(219, 13)
    Me.Label4.TabIndex = 3
    Me.Label4.Text = "Composição dos Kit´s de  Primeiros Socorros."
    '
    'grComposFarm
    '
    Me.grComposFarm.AllowBigSelection = False
    Me.grComposFarm.AllowUserResizing = VBLibrary.MSFlexGridLib.AllowUserResizeSettings.flexResizeColumns
    Me.grComposFarm.Appearance = VBLibrary.MSFlexGridLib.AppearanceSettings.flexFlat
    Me.grComposFarm.BackColorBkg = System.Drawing.Color.Empty
    Me.grComposFarm.BackColorFixed = System.Drawing.Color.Empty
    Me.grComposFarm.BackColorSel = System.Drawing.Color.Empty
    Me.grComposFarm.BorderStyle = VBLibrary.MSFlexGridLib.BorderStyleSettings.flexBorderNone
    Me.grComposFarm.Cols = 7
    Me.grComposFarm.FixedCols = 0
    Me.grComposFarm.FocusRect = VBLibrary.MSFlexGridLib.FocusRectSettings.flexFocusHeavy
    Me.grComposFarm.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.grComposFarm.ForeColorFixed = System.Drawing.Color.Empty
    Me.grComposFarm.ForeColorSel = System.Drawing.Color.Empty
    Me.grComposFarm.FormatString = Nothing
    Me.grComposFarm.GridColor = System.Drawing.Color.Empty
    Me.grComposFarm.GridColorFixed = System.Drawing.Color.Empty
    Me.grComposFarm.GridLines = VBLibrary.MSFlexGridLib.GridLineSettings.flexGridNone
    Me.grComposFarm.GridLinesFixed = VBLibrary.MSFlexGridLib.GridLineSettings.flexGridNone
    Me.grComposFarm.GridLineWidth = 0
    Me.grComposFarm.HighLight = VBLibrary.MSFlexGridLib.HighLightSettings.flexHighlightWithFocus
    Me.grComposFarm.Location = New System.Drawing.Point(8, 88)
    Me.grComposFarm.Name = "grComposFarm"
    Me.grComposFarm.Redraw = False
    Me.grComposFarm.Rows = 3
    Me.grComposFarm.SelectionMode = VBLibrary.MSFlexGridLib.SelectionModeSettings.flexSelectionByRow
    Me.grComposFarm.Size = New System.Drawing.Size(687, 249)
    Me.grComposFarm.TabIndex = 0
    Me.grComposFarm.WordWrap = True
    '
    'CRTBAR1
    '
    Me.CRTBAR1.Align = VBLibrary.VBRUN.AlignConstants.vbAlignTop
    Me.CRTBAR1.BackColor = System.Drawing.SystemColors.Control
    Me.CRTBAR1.Dock = System.Windows.Forms.DockStyle.Top
    Me.CRTBAR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.CRTBAR1.Location = New System.Drawing.Point(0, 49)
    Me.CRTBAR1.Name = "CRTBAR1"
    Me.CRTBAR1.Size = New System.Drawing.Size(702, 39)
    Me.CRTBAR1.TabIndex = 4
    '
    'f76PSComposicao
    '
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
    Me.AutoSize = True
    Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
    Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.vbFixedSingle
    Me.ClientSize = New System.Drawing.Size(702, 346)
    Me.Controls.Add(Me.CRTBAR1)
    Me.Controls.Add(Me.Picture1)
    Me.Controls.Add(Me.grComposFarm)
    Me.HelpContextID = 70402200
    Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
    Me.Location = New System.Drawing.Point(15, 65)
    Me.MaxButton = False
    Me.MinButton = False
    Me.MinimizeBox = False
    Me.Name = "f76PSComposicao"
    Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
    Me.Tag = "7201000"
    Me.Text = "Primeiros Socorros"
    CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
    Me.Picture1.ResumeLayout(False)
    Me.Picture1.PerformLayout()
    CType(Me.grComposFarm, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ResumeLayout(False)
    Me.PerformLayout()
  End Sub
End Class
