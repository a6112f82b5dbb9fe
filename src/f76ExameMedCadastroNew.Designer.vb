<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class f76ExameMedCadastroNew
    Inherits VBLibrary.VB6Form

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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f76ExameMedCadastroNew))
        Me.cmdVincGHE = New VBLibrary.VB6CommandButton()
        Me.Picture1 = New VBLibrary.VB6PictureBox()
        Me.Label3 = New VBLibrary.VB6Label()
        Me.Label4 = New VBLibrary.VB6Label()
        Me.cmdParExmOcup = New VBLibrary.VB6CommandButton()
        Me.cmdQuadroII = New VBLibrary.VB6CommandButton()
        Me.cmdQuadroI = New VBLibrary.VB6CommandButton()
        Me.grExMed = New VBLibrary.VB6MSFlexGrid()
        Me.CRTBAR1 = New CRToolBar80.CRTBAR()
        CType(Me.Picture1,System.ComponentModel.ISupportInitialize).BeginInit
        Me.Picture1.SuspendLayout
        CType(Me.grExMed,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.CRTBAR1,System.ComponentModel.ISupportInitialize).BeginInit
        Me.SuspendLayout
        '
        'cmdVincGHE
        '
        Me.cmdVincGHE.BackColor = System.Drawing.SystemColors.Control
        Me.cmdVincGHE.Enabled = false
        Me.cmdVincGHE.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.cmdVincGHE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdVincGHE.Location = New System.Drawing.Point(864, 388)
        Me.cmdVincGHE.Name = "cmdVincGHE"
        Me.cmdVincGHE.Size = New System.Drawing.Size(119, 22)
        Me.cmdVincGHE.TabIndex = 8
        Me.cmdVincGHE.Text = "Vínculo GHE Cargos"
        Me.cmdVincGHE.UseVisualStyleBackColor = false
        '
        'Picture1
        '
        Me.Picture1.AutoRedraw = true
        Me.Picture1.AutoSize = true
        Me.Picture1.BackColor = System.Drawing.SystemColors.Window
        Me.Picture1.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbFixedSingle
        Me.Picture1.Controls.Add(Me.Label3)
        Me.Picture1.Controls.Add(Me.Label4)
        Me.Picture1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Picture1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Picture1.Location = New System.Drawing.Point(0, 0)
        Me.Picture1.Name = "Picture1"
        Me.Picture1.Size = New System.Drawing.Size(989, 49)
        Me.Picture1.TabIndex = 4
        '
        'Label3
        '
        Me.Label3.AutoSize = true
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(8, 4)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(101, 13)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Exames Médicos"
        '
        'Label4
        '
        Me.Label4.AutoSize = true
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(24, 24)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(148, 13)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Cadastro de exames médicos."
        '
        'cmdParExmOcup
        '
        Me.cmdParExmOcup.BackColor = System.Drawing.SystemColors.Control
        Me.cmdParExmOcup.Enabled = false
        Me.cmdParExmOcup.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.cmdParExmOcup.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdParExmOcup.Location = New System.Drawing.Point(480, 388)
        Me.cmdParExmOcup.Name = "cmdParExmOcup"
        Me.cmdParExmOcup.Size = New System.Drawing.Size(123, 22)
        Me.cmdParExmOcup.TabIndex = 3
        Me.cmdParExmOcup.Text = "Exame Ocupacional"
        Me.cmdParExmOcup.UseVisualStyleBackColor = false
        '
        'cmdQuadroII
        '
        Me.cmdQuadroII.BackColor = System.Drawing.SystemColors.Control
        Me.cmdQuadroII.Enabled = false
        Me.cmdQuadroII.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.cmdQuadroII.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdQuadroII.Location = New System.Drawing.Point(736, 388)
        Me.cmdQuadroII.Name = "cmdQuadroII"
        Me.cmdQuadroII.Size = New System.Drawing.Size(123, 22)
        Me.cmdQuadroII.TabIndex = 2
        Me.cmdQuadroII.Text = "Inf. Compl. Quadro II"
        Me.cmdQuadroII.UseVisualStyleBackColor = false
        '
        'cmdQuadroI
        '
        Me.cmdQuadroI.BackColor = System.Drawing.SystemColors.Control
        Me.cmdQuadroI.Enabled = false
        Me.cmdQuadroI.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.cmdQuadroI.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdQuadroI.Location = New System.Drawing.Point(608, 388)
        Me.cmdQuadroI.Name = "cmdQuadroI"
        Me.cmdQuadroI.Size = New System.Drawing.Size(123, 22)
        Me.cmdQuadroI.TabIndex = 1
        Me.cmdQuadroI.Text = "Inf. Compl. Quadro I"
        Me.cmdQuadroI.UseVisualStyleBackColor = false
        '
        'grExMed
        '
        Me.grExMed.AllowBigSelection = false
        Me.grExMed.AllowUserResizing = VBLibrary.MSFlexGridLib.AllowUserResizeSettings.flexResizeColumns
        Me.grExMed.Appearance = VBLibrary.MSFlexGridLib.AppearanceSettings.flexFlat
        Me.grExMed.BackColorBkg = System.Drawing.Color.Empty
        Me.grExMed.BackColorFixed = System.Drawing.Color.Empty
        Me.grExMed.BackColorSel = System.Drawing.Color.Empty
        Me.grExMed.BorderStyle = VBLibrary.MSFlexGridLib.BorderStyleSettings.flexBorderNone
        Me.grExMed.Cols = 3
        Me.grExMed.FixedCols = 2
        Me.grExMed.FocusRect = VBLibrary.MSFlexGridLib.FocusRectSettings.flexFocusHeavy
        Me.grExMed.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.grExMed.ForeColorFixed = System.Drawing.Color.Empty
        Me.grExMed.ForeColorSel = System.Drawing.Color.Empty
        Me.grExMed.FormatString = Nothing
        Me.grExMed.GridColor = System.Drawing.Color.Empty
        Me.grExMed.GridColorFixed = System.Drawing.Color.Empty
        Me.grExMed.GridLines = VBLibrary.MSFlexGridLib.GridLineSettings.flexGridNone
        Me.grExMed.GridLinesFixed = VBLibrary.MSFlexGridLib.GridLineSettings.flexGridNone
        Me.grExMed.GridLineWidth = CType(0,Short)
        Me.grExMed.HighLight = VBLibrary.MSFlexGridLib.HighLightSettings.flexHighlightWithFocus
        Me.grExMed.Location = New System.Drawing.Point(8, 92)
        Me.grExMed.Name = "grExMed"
        Me.grExMed.Redraw = false
        Me.grExMed.Rows = 3
        Me.grExMed.SelectionMode = VBLibrary.MSFlexGridLib.SelectionModeSettings.flexSelectionByRow
        Me.grExMed.Size = New System.Drawing.Size(973, 285)
        Me.grExMed.TabIndex = 0
        Me.grExMed.WordWrap = true
        '
        'CRTBAR1
        '
        Me.CRTBAR1.Align = VBLibrary.VBRUN.AlignConstants.vbAlignTop
        Me.CRTBAR1.BackColor = System.Drawing.SystemColors.Control
        Me.CRTBAR1.Dock = System.Windows.Forms.DockStyle.Top
        Me.CRTBAR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.CRTBAR1.Location = New System.Drawing.Point(0, 49)
        Me.CRTBAR1.Name = "CRTBAR1"
        Me.CRTBAR1.Size = New System.Drawing.Size(989, 39)
        Me.CRTBAR1.TabIndex = 7
        '
        'f76ExameMedCadastroNew
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoSize = true
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.vbFixedSingle
        Me.ClientSize = New System.Drawing.Size(989, 418)
        Me.Controls.Add(Me.CRTBAR1)
        Me.Controls.Add(Me.Picture1)
        Me.Controls.Add(Me.cmdVincGHE)
        Me.Controls.Add(Me.cmdParExmOcup)
        Me.Controls.Add(Me.cmdQuadroII)
        Me.Controls.Add(Me.cmdQuadroI)
        Me.Controls.Add(Me.grExMed)
        Me.HelpContextID = 70101000
        Me.Icon = CType(resources.GetObject("$this.Icon"),System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(83, 65)
        Me.MaxButton = false
        Me.MDIChild = true
        Me.Name = "f76ExameMedCadastroNew"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Tag = "7102000"
        Me.Text = "Cadastros"
        CType(Me.Picture1,System.ComponentModel.ISupportInitialize).EndInit
        Me.Picture1.ResumeLayout(false)
        Me.Picture1.PerformLayout
        CType(Me.grExMed,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.CRTBAR1,System.ComponentModel.ISupportInitialize).EndInit
        Me.ResumeLayout(false)
        Me.PerformLayout

End Sub
    Public WithEvents cmdVincGHE As VBLibrary.VB6CommandButton
    Public WithEvents Picture1 As VBLibrary.VB6PictureBox
    Public WithEvents Label4 As VBLibrary.VB6Label
    Public WithEvents Label3 As VBLibrary.VB6Label
    Public WithEvents cmdParExmOcup As VBLibrary.VB6CommandButton
    Public WithEvents cmdQuadroII As VBLibrary.VB6CommandButton
    Public WithEvents cmdQuadroI As VBLibrary.VB6CommandButton
    Public WithEvents grExMed As VBLibrary.VB6MSFlexGrid
    Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
End Class
