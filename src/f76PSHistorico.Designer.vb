Imports VBLibrary

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class f76PSHistorico
#Region "Windows Form Designer generated code "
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
	Public cmdPlst As VB6ControlArray(Of VB6CommandButton)
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f76PSHistorico))
        Me.Picture1 = New VB6PictureBox()
        Me.Label3 = New VB6Label()
        Me.Label4 = New VB6Label()
        Me.Frame1 = New VB6Frame()
        Me.txCodMedicamento = New VB6TextBox()
        Me.cmdPlst_000 = New VB6CommandButton()
        Me.lblDenomMedicamento = New VB6Label()
        Me.grComposFarm = New VB6MSFlexGrid()
        Me.PL1 = New CRPLst80.PL()
        Me.CRTBAR1 = New CRToolBar80.CRTBAR()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Picture1.SuspendLayout()
        Me.Frame1.SuspendLayout()
        CType(Me.grComposFarm, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PL1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        'Picture1
        Me.Picture1.AutoRedraw = True
        Me.Picture1.AutoSize = True
        Me.Picture1.BackColor = System.Drawing.SystemColors.Window
        Me.Picture1.BorderStyle = VB6BorderStyleConstants.vbFixedSingle
        Me.Picture1.Controls.Add(Me.Label3)
        Me.Picture1.Controls.Add(Me.Label4)
        Me.Picture1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Picture1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Picture1.Location = New System.Drawing.Point(0, 0)
        Me.Picture1.Name = "Picture1"
        Me.Picture1.Size = New System.Drawing.Size(708, 49)
        Me.Picture1.TabIndex = 5
        'Label3
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.BackStyle = VB6BackStyleConstants.vbTransparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(8, 4)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(167, 13)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "Histórico de Movimentações"
        'Label4
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.BackStyle = VB6BackStyleConstants.vbTransparent
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(24, 24)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(214, 13)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Manutenção do histórico de movimentação."
        'Frame1
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.txCodMedicamento)
        Me.Frame1.Controls.Add(Me.cmdPlst_000)
        Me.Frame1.Controls.Add(Me.lblDenomMedicamento)
        Me.Frame1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(8, 88)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Size = New System.Drawing.Size(693, 45)
        Me.Frame1.TabIndex = 1
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Medicamento Específico"
        'txCodMedicamento
        Me.txCodMedicamento.Enabled = False
        Me.txCodMedicamento.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txCodMedicamento.Location = New System.Drawing.Point(12, 20)
        Me.txCodMedicamento.MaxLength = 40
        Me.txCodMedicamento.Name = "txCodMedicamento"
        Me.txCodMedicamento.Size = New System.Drawing.Size(89, 20)
        Me.txCodMedicamento.TabIndex = 3
        Me.txCodMedicamento.TabStop = False
        'cmdPlst_000
        Me.cmdPlst_000.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPlst_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPlst_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPlst_000.Location = New System.Drawing.Point(104, 19)
        Me.cmdPlst_000.Name = "cmdPlst_000"
        Me.cmdPlst_000.Picture = CType(resources.GetObject("cmdPlst_000.Picture"), System.Drawing.Image)
        Me.cmdPlst_000.Size = New System.Drawing.Size(24, 22)
        Me.cmdPlst_000.TabIndex = 2
        Me.cmdPlst_000.Text = "..."
        Me.cmdPlst_000.UseVisualStyleBackColor = False
        'lblDenomMedicamento
        Me.lblDenomMedicamento.AutoSize = True
        Me.lblDenomMedicamento.BackColor = System.Drawing.SystemColors.Control
        Me.lblDenomMedicamento.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDenomMedicamento.ForeColor = System.Drawing.Color.Blue
        Me.lblDenomMedicamento.Location = New System.Drawing.Point(132, 23)
        Me.lblDenomMedicamento.Name = "lblDenomMedicamento"
        Me.lblDenomMedicamento.Size = New System.Drawing.Size(115, 13)
        Me.lblDenomMedicamento.TabIndex = 4
        Me.lblDenomMedicamento.Text = "lblDenomMedicamento"
        'grComposFarm
        Me.grComposFarm.AllowBigSelection = False
        Me.grComposFarm.AllowUserResizing = MSFlexGridLib.AllowUserResizeSettings.flexResizeColumns
        Me.grComposFarm.Appearance = MSFlexGridLib.AppearanceSettings.flexFlat
        Me.grComposFarm.BackColorBkg = System.Drawing.Color.Empty
        Me.grComposFarm.BackColorFixed = System.Drawing.Color.Empty
        Me.grComposFarm.BackColorSel = System.Drawing.Color.Empty
        Me.grComposFarm.BorderStyle = MSFlexGridLib.BorderStyleSettings.flexBorderNone
        Me.grComposFarm.Cols = 7
        Me.grComposFarm.FixedCols = 0
        Me.grComposFarm.FocusRect = MSFlexGridLib.FocusRectSettings.flexFocusHeavy
        Me.grComposFarm.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grComposFarm.ForeColorFixed = System.Drawing.Color.Empty
        Me.grComposFarm.ForeColorSel = System.Drawing.Color.Empty
        Me.grComposFarm.FormatString = Nothing
        Me.grComposFarm.GridColor = System.Drawing.Color.Empty
        Me.grComposFarm.GridColorFixed = System.Drawing.Color.Empty
        Me.grComposFarm.GridLines = MSFlexGridLib.GridLineSettings.flexGridNone
        Me.grComposFarm.GridLinesFixed = MSFlexGridLib.GridLineSettings.flexGridNone
        Me.grComposFarm.GridLineWidth = CType(0, Short)
        Me.grComposFarm.HighLight = MSFlexGridLib.HighLightSettings.flexHighlightWithFocus
        Me.grComposFarm.Location = New System.Drawing.Point(8, 140)
        Me.grComposFarm.Name = "grComposFarm"
        Me.grComposFarm.Redraw = False
        Me.grComposFarm.Rows = 3
        Me.grComposFarm.SelectionMode = MSFlexGridLib.SelectionModeSettings.flexSelectionByRow
        Me.grComposFarm.Size = New System.Drawing.Size(693, 229)
        Me.grComposFarm.TabIndex = 0
        Me.grComposFarm.WordWrap = True
        'PL1
        Me.PL1.BackColor = System.Drawing.SystemColors.Control
        Me.PL1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PL1.InvisibleAtRuntime = True
        Me.PL1.KeyPreview = True
        Me.PL1.Location = New System.Drawing.Point(4, 376)
        Me.PL1.Name = "PL1"
        Me.PL1.Size = New System.Drawing.Size(22, 22)
        Me.PL1.TabIndex = 6
        'CRTBAR1
        Me.CRTBAR1.Align = VBRUN.AlignConstants.vbAlignTop
        Me.CRTBAR1.BackColor = System.Drawing.SystemColors.Control
        Me.CRTBAR1.Dock = System.Windows.Forms.DockStyle.Top
        Me.CRTBAR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CRTBAR1.Location = New System.Drawing.Point(0, 49)
        Me.CRTBAR1.Name = "CRTBAR1"
        Me.CRTBAR1.Size = New System.Drawing.Size(708, 39)
        Me.CRTBAR1.TabIndex = 8
        'f76PSHistorico
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BorderStyle = VBRUN.FormBorderStyleConstants.vbFixedSingle
        Me.ClientSize = New System.Drawing.Size(708, 376)
        Me.Controls.Add(Me.CRTBAR1)
        Me.Controls.Add(Me.Picture1)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.grComposFarm)
        Me.Controls.Add(Me.PL1)
        Me.HelpContextID = 70402300
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(15, 65)
        Me.MaxButton = False
        Me.MinButton = False
        Me.MinimizeBox = False
        Me.Name = "f76PSHistorico"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Tag = "7201000"
        Me.Text = "Primeiros Socorros"
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Picture1.ResumeLayout(False)
        Me.Picture1.PerformLayout()
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        CType(Me.grComposFarm, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PL1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents Picture1 As VB6PictureBox
    Public WithEvents Label3 As VB6Label
    Public WithEvents Label4 As VB6Label
    Public WithEvents Frame1 As VB6Frame
    Public WithEvents txCodMedicamento As VB6TextBox
    Public WithEvents cmdPlst_000 As VB6CommandButton
    Public WithEvents lblDenomMedicamento As VB6Label
    Public WithEvents grComposFarm As VB6MSFlexGrid
    Public WithEvents PL1 As CRPLst80.PL
    Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
#End Region
End Class
