<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class f76HistoricoAfastImpConsNv
    Inherits VBLibrary.VB6Form

    'Descartar substituições de formulário para limpar a lista de componentes.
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
    Public WithEvents Frame3 As VBLibrary.VB6Frame
    Public WithEvents Check2 As VBLibrary.VB6CheckBox
    Public WithEvents txeDtDoc As VBLibrary.VB6MaskEdBox
    Public WithEvents Label6 As VBLibrary.VB6Label
    Public WithEvents Picture1 As VBLibrary.VB6PictureBox
    Public WithEvents Label96 As VBLibrary.VB6Label
    Public WithEvents lblTitulo As VBLibrary.VB6Label
    Public WithEvents Frame1 As VBLibrary.VB6Frame
    Public opAfast As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    Public WithEvents opAfast_001 As VBLibrary.VB6OptionButton
    Public WithEvents opAfast_000 As VBLibrary.VB6OptionButton
    Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
    'Exigido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'OBSERVAÇÃO: o procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
    Me.components = New System.ComponentModel.Container
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f76HistoricoAfastImpConsNv))
    Me.Frame3 = New VBLibrary.VB6Frame
    Me.Check2 = New VBLibrary.VB6CheckBox
    Me.txeDtDoc = New VBLibrary.VB6MaskEdBox
    Me.Label6 = New VBLibrary.VB6Label
    Me.Picture1 = New VBLibrary.VB6PictureBox
    Me.lblTitulo = New VBLibrary.VB6Label
    Me.Label96 = New VBLibrary.VB6Label
    Me.Frame1 = New VBLibrary.VB6Frame
    Me.opAfast_001 = New VBLibrary.VB6OptionButton
    Me.opAfast_000 = New VBLibrary.VB6OptionButton
    Me.CRTBAR1 = New CRToolBar80.CRTBAR
    Me.Frame3.SuspendLayout()
    CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.Picture1.SuspendLayout()
    Me.Frame1.SuspendLayout()
    CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.SuspendLayout()
    '
    'Frame3
    '
    Me.Frame3.BackColor = System.Drawing.SystemColors.Control
    Me.Frame3.Controls.Add(Me.Check2)
    Me.Frame3.Controls.Add(Me.txeDtDoc)
    Me.Frame3.Controls.Add(Me.Label6)
    Me.Frame3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Frame3.Location = New System.Drawing.Point(12, 156)
    Me.Frame3.Name = "Frame3"
    Me.Frame3.Size = New System.Drawing.Size(269, 73)
    Me.Frame3.TabIndex = 6
    Me.Frame3.TabStop = False
    Me.Frame3.Text = "Seleção (Opcional)"
    '
    'Check2
    '
    Me.Check2.BackColor = System.Drawing.SystemColors.Control
    Me.Check2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Check2.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Check2.Location = New System.Drawing.Point(12, 48)
    Me.Check2.Name = "Check2"
    Me.Check2.Size = New System.Drawing.Size(201, 17)
    Me.Check2.TabIndex = 7
    Me.Check2.Text = "Somente afastamentos sem retorno"
    Me.Check2.UseVisualStyleBackColor = False
    '
    'txeDtDoc
    '
    Me.txeDtDoc.AllowPromptAsInput = False
    Me.txeDtDoc.ClipMode = VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
    Me.txeDtDoc.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
    Me.txeDtDoc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.txeDtDoc.HidePromptOnLeave = True
    Me.txeDtDoc.Location = New System.Drawing.Point(120, 20)
    Me.txeDtDoc.Name = "txeDtDoc"
    Me.txeDtDoc.ResetOnPrompt = False
    Me.txeDtDoc.ResetOnSpace = False
    Me.txeDtDoc.Size = New System.Drawing.Size(89, 20)
    Me.txeDtDoc.TabIndex = 8
    Me.txeDtDoc.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
    '
    'Label6
    '
    Me.Label6.Appearance = VBLibrary.VB6AppearanceConstants.vbFlat
    Me.Label6.AutoSize = True
    Me.Label6.BackColor = System.Drawing.SystemColors.Window
    Me.Label6.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
    Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label6.ForeColor = System.Drawing.SystemColors.WindowText
    Me.Label6.Location = New System.Drawing.Point(12, 20)
    Me.Label6.Name = "Label6"
    Me.Label6.Size = New System.Drawing.Size(103, 13)
    Me.Label6.TabIndex = 9
    Me.Label6.Text = "Históricos a partir de"
    '
    'Picture1
    '
    Me.Picture1.AutoSize = True
    Me.Picture1.BackColor = System.Drawing.SystemColors.Window
    Me.Picture1.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbFixedSingle
    Me.Picture1.Controls.Add(Me.lblTitulo)
    Me.Picture1.Controls.Add(Me.Label96)
    Me.Picture1.Dock = System.Windows.Forms.DockStyle.Top
    Me.Picture1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Picture1.Location = New System.Drawing.Point(0, 0)
    Me.Picture1.Name = "Picture1"
    Me.Picture1.Size = New System.Drawing.Size(294, 49)
    Me.Picture1.TabIndex = 3
    '
    'lblTitulo
    '
    Me.lblTitulo.AutoSize = True
    Me.lblTitulo.BackColor = System.Drawing.SystemColors.Control
    Me.lblTitulo.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
    Me.lblTitulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblTitulo.ForeColor = System.Drawing.SystemColors.ControlText
    Me.lblTitulo.Location = New System.Drawing.Point(8, 4)
    Me.lblTitulo.Name = "lblTitulo"
    Me.lblTitulo.Size = New System.Drawing.Size(64, 13)
    Me.lblTitulo.TabIndex = 4
    Me.lblTitulo.Text = "Impressão"
    '
    'Label96
    '
    Me.Label96.AutoSize = True
    Me.Label96.BackColor = System.Drawing.SystemColors.Control
    Me.Label96.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
    Me.Label96.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label96.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label96.Location = New System.Drawing.Point(28, 24)
    Me.Label96.Name = "Label96"
    Me.Label96.Size = New System.Drawing.Size(190, 13)
    Me.Label96.TabIndex = 5
    Me.Label96.Text = "Emissão do Histórico de Afastamentos."
    '
    'Frame1
    '
    Me.Frame1.BackColor = System.Drawing.SystemColors.Control
    Me.Frame1.Controls.Add(Me.opAfast_001)
    Me.Frame1.Controls.Add(Me.opAfast_000)
    Me.Frame1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Frame1.Location = New System.Drawing.Point(12, 92)
    Me.Frame1.Name = "Frame1"
    Me.Frame1.Size = New System.Drawing.Size(269, 57)
    Me.Frame1.TabIndex = 0
    Me.Frame1.TabStop = False
    Me.Frame1.Text = "Ocorrências"
    '
    'opAfast_001
    '
    Me.opAfast_001.BackColor = System.Drawing.SystemColors.Control
    Me.opAfast_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.opAfast_001.ForeColor = System.Drawing.SystemColors.ControlText
    Me.opAfast_001.Location = New System.Drawing.Point(16, 36)
    Me.opAfast_001.Name = "opAfast_001"
    Me.opAfast_001.Size = New System.Drawing.Size(205, 15)
    Me.opAfast_001.TabIndex = 2
    Me.opAfast_001.TabStop = True
    Me.opAfast_001.Text = "Acidente/Doença do &Trabalho"
    Me.opAfast_001.UseVisualStyleBackColor = False
    '
    'opAfast_000
    '
    Me.opAfast_000.BackColor = System.Drawing.SystemColors.Control
    Me.opAfast_000.Checked = True
    Me.opAfast_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.opAfast_000.ForeColor = System.Drawing.SystemColors.ControlText
    Me.opAfast_000.Location = New System.Drawing.Point(16, 16)
    Me.opAfast_000.Name = "opAfast_000"
    Me.opAfast_000.Size = New System.Drawing.Size(201, 15)
    Me.opAfast_000.TabIndex = 1
    Me.opAfast_000.TabStop = True
    Me.opAfast_000.Text = "&Afastamentos em Geral"
    Me.opAfast_000.UseVisualStyleBackColor = False
    '
    'CRTBAR1
    '
    Me.CRTBAR1.Align = VBLibrary.VBRUN.AlignConstants.vbAlignTop
    Me.CRTBAR1.BackColor = System.Drawing.SystemColors.Control
    Me.CRTBAR1.Dock = System.Windows.Forms.DockStyle.Top
    Me.CRTBAR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.CRTBAR1.Location = New System.Drawing.Point(0, 49)
    Me.CRTBAR1.Name = "CRTBAR1"
    Me.CRTBAR1.Size = New System.Drawing.Size(294, 39)
    Me.CRTBAR1.TabIndex = 10
    '
    'f76HistoricoAfastImpConsNv
    '
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
    Me.AutoSize = True
    Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
    Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.vbFixedSingle
    Me.ClientSize = New System.Drawing.Size(294, 241)
    Me.Controls.Add(Me.CRTBAR1)
    Me.Controls.Add(Me.Picture1)
    Me.Controls.Add(Me.Frame3)
    Me.Controls.Add(Me.Frame1)
    Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
    Me.Location = New System.Drawing.Point(240, 170)
    Me.MaxButton = False
    Me.MDIChild = True
    Me.MinButton = False
    Me.MinimizeBox = False
    Me.Name = "f76HistoricoAfastImpConsNv"
    Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
    Me.Text = "Histórico de Afastamentos"
    Me.Frame3.ResumeLayout(False)
    Me.Frame3.PerformLayout()
    CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
    Me.Picture1.ResumeLayout(False)
    Me.Picture1.PerformLayout()
    Me.Frame1.ResumeLayout(False)
    CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ResumeLayout(False)
    Me.PerformLayout()

End Sub
End Class
