<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class f77InfLatPartAtingida
    Inherits VBLibrary.VB6Form

    'Formulário substituiu o Dispose para limpar a lista de componentes.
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

    'Exigido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Public WithEvents opESLateralidade_000 As VBLibrary.VB6OptionButton
    Public WithEvents opESLateralidade_001 As VBLibrary.VB6OptionButton
    Public WithEvents opESLateralidade_002 As VBLibrary.VB6OptionButton
    Public WithEvents opESLateralidade_003 As VBLibrary.VB6OptionButton

    'OBSERVAÇÃO: o procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Frame23 = New VBLibrary.VB6Frame()
        Me.opESLateralidade_000 = New VBLibrary.VB6OptionButton()
        Me.opESLateralidade_001 = New VBLibrary.VB6OptionButton()
        Me.opESLateralidade_002 = New VBLibrary.VB6OptionButton()
        Me.opESLateralidade_003 = New VBLibrary.VB6OptionButton()
        Me.cmdOK = New VBLibrary.VB6CommandButton()
        Me.Frame23.SuspendLayout()
        Me.SuspendLayout()
        '
        'Frame23
        '
        Me.Frame23.BackColor = System.Drawing.SystemColors.Control
        Me.Frame23.Controls.Add(Me.opESLateralidade_000)
        Me.Frame23.Controls.Add(Me.opESLateralidade_001)
        Me.Frame23.Controls.Add(Me.opESLateralidade_002)
        Me.Frame23.Controls.Add(Me.opESLateralidade_003)
        Me.Frame23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame23.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame23.Location = New System.Drawing.Point(8, 8)
        Me.Frame23.Name = "Frame23"
        Me.Frame23.Size = New System.Drawing.Size(205, 101)
        Me.Frame23.TabIndex = 1
        Me.Frame23.TabStop = false
        Me.Frame23.Text = "Lateralidade"
        '
        'opESLateralidade_000
        '
        Me.opESLateralidade_000.BackColor = System.Drawing.SystemColors.Control
        Me.opESLateralidade_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opESLateralidade_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opESLateralidade_000.Location = New System.Drawing.Point(12, 18)
        Me.opESLateralidade_000.Name = "opESLateralidade_000"
        Me.opESLateralidade_000.Size = New System.Drawing.Size(102, 17)
        Me.opESLateralidade_000.TabIndex = 5
        Me.opESLateralidade_000.TabStop = true
        Me.opESLateralidade_000.Text = "0-Não Aplicável"
        Me.opESLateralidade_000.UseVisualStyleBackColor = false
        '
        'opESLateralidade_001
        '
        Me.opESLateralidade_001.BackColor = System.Drawing.SystemColors.Control
        Me.opESLateralidade_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opESLateralidade_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opESLateralidade_001.Location = New System.Drawing.Point(12, 38)
        Me.opESLateralidade_001.Name = "opESLateralidade_001"
        Me.opESLateralidade_001.Size = New System.Drawing.Size(86, 17)
        Me.opESLateralidade_001.TabIndex = 4
        Me.opESLateralidade_001.TabStop = true
        Me.opESLateralidade_001.Text = "1-Esquerda"
        Me.opESLateralidade_001.UseVisualStyleBackColor = false
        '
        'opESLateralidade_002
        '
        Me.opESLateralidade_002.BackColor = System.Drawing.SystemColors.Control
        Me.opESLateralidade_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opESLateralidade_002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opESLateralidade_002.Location = New System.Drawing.Point(12, 58)
        Me.opESLateralidade_002.Name = "opESLateralidade_002"
        Me.opESLateralidade_002.Size = New System.Drawing.Size(70, 17)
        Me.opESLateralidade_002.TabIndex = 3
        Me.opESLateralidade_002.TabStop = true
        Me.opESLateralidade_002.Text = "2-Direita"
        Me.opESLateralidade_002.UseVisualStyleBackColor = false
        '
        'opESLateralidade_003
        '
        Me.opESLateralidade_003.BackColor = System.Drawing.SystemColors.Control
        Me.opESLateralidade_003.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opESLateralidade_003.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opESLateralidade_003.Location = New System.Drawing.Point(12, 78)
        Me.opESLateralidade_003.Name = "opESLateralidade_003"
        Me.opESLateralidade_003.Size = New System.Drawing.Size(74, 17)
        Me.opESLateralidade_003.TabIndex = 2
        Me.opESLateralidade_003.TabStop = true
        Me.opESLateralidade_003.Text = "3-Ambas"
        Me.opESLateralidade_003.UseVisualStyleBackColor = false
        '
        'cmdOK
        '
        Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOK.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOK.Location = New System.Drawing.Point(140, 116)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(73, 22)
        Me.cmdOK.TabIndex = 0
        Me.cmdOK.Text = "Continua"
        Me.cmdOK.UseVisualStyleBackColor = false
        '
        'f77InfLatPartAtingida
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoSize = true
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.vbFixedSingle
        Me.ClientSize = New System.Drawing.Size(222, 145)
        Me.ControlBox = false
        Me.Controls.Add(Me.Frame23)
        Me.Controls.Add(Me.cmdOK)
        Me.HelpContextID = 308210
        Me.Location = New System.Drawing.Point(79, 102)
        Me.MaxButton = false
        Me.MinButton = false
        Me.MinimizeBox = false
        Me.Name = "f77InfLatPartAtingida"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Lateralidade da Parte Atingida"
        Me.Frame23.ResumeLayout(false)
        Me.ResumeLayout(false)

End Sub
    Public WithEvents Frame23 As VBLibrary.VB6Frame
    Public WithEvents cmdOK As VBLibrary.VB6CommandButton
End Class
