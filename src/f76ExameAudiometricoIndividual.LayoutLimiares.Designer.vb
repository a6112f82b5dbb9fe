Partial Class f76ExameAudiometricoIndividual
    Inherits VBLibrary.VB6Form

    'Observação: o procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        Me.ChkLOOEA_004.Location = New System.Drawing.Point(524, 147)
        Me.ChkLOOEA_004.Name = "ChkLOOEA_004"
        Me.ChkLOOEA_004.Size = New System.Drawing.Size(30, 14)
        Me.ChkLOOEA_004.TabIndex = 192
        Me.ChkLOOEA_004.Text = "A"
        Me.ToolTip1.SetToolTip(Me.ChkLOOEA_004, "Ausente")
        Me.ChkLOOEA_004.UseVisualStyleBackColor = False
        '
        'ChkLOOEA_003
        '
        Me.ChkLOOEA_003.BackColor = System.Drawing.SystemColors.Control
        Me.ChkLOOEA_003.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkLOOEA_003.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkLOOEA_003.Location = New System.Drawing.Point(492, 147)
        Me.ChkLOOEA_003.Name = "ChkLOOEA_003"
        Me.ChkLOOEA_003.Size = New System.Drawing.Size(30, 14)
        Me.ChkLOOEA_003.TabIndex = 191
        Me.ChkLOOEA_003.Text = "A"
        Me.ToolTip1.SetToolTip(Me.ChkLOOEA_003, "Ausente")
        Me.ChkLOOEA_003.UseVisualStyleBackColor = False
        '
        'ChkLOOEA_002
        '
        Me.ChkLOOEA_002.BackColor = System.Drawing.SystemColors.Control
        Me.ChkLOOEA_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkLOOEA_002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkLOOEA_002.Location = New System.Drawing.Point(460, 147)
        Me.ChkLOOEA_002.Name = "ChkLOOEA_002"
        Me.ChkLOOEA_002.Size = New System.Drawing.Size(30, 14)
        Me.ChkLOOEA_002.TabIndex = 190
        Me.ChkLOOEA_002.Text = "A"
        Me.ToolTip1.SetToolTip(Me.ChkLOOEA_002, "Ausente")
        Me.ChkLOOEA_002.UseVisualStyleBackColor = False
        '
        'ChkLOOEA_001
        '
        Me.ChkLOOEA_001.BackColor = System.Drawing.SystemColors.Control
        Me.ChkLOOEA_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkLOOEA_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkLOOEA_001.Location = New System.Drawing.Point(428, 147)
        Me.ChkLOOEA_001.Name = "ChkLOOEA_001"
        Me.ChkLOOEA_001.Size = New System.Drawing.Size(30, 14)
        Me.ChkLOOEA_001.TabIndex = 189
        Me.ChkLOOEA_001.Text = "A"
        Me.ToolTip1.SetToolTip(Me.ChkLOOEA_001, "Ausente")
        Me.ChkLOOEA_001.UseVisualStyleBackColor = False
        '
        'ChkLOOEA_000
        '
        Me.ChkLOOEA_000.BackColor = System.Drawing.SystemColors.Control
        Me.ChkLOOEA_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkLOOEA_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkLOOEA_000.Location = New System.Drawing.Point(396, 147)
        Me.ChkLOOEA_000.Name = "ChkLOOEA_000"
        Me.ChkLOOEA_000.Size = New System.Drawing.Size(30, 14)
        Me.ChkLOOEA_000.TabIndex = 188
        Me.ChkLOOEA_000.Text = "A"
        Me.ToolTip1.SetToolTip(Me.ChkLOOEA_000, "Ausente")
        Me.ChkLOOEA_000.UseVisualStyleBackColor = False
        Me.ChkLOOEA_000.Visible = False
        '
        'ChkLOOEM_009
        '
        Me.ChkLOOEM_009.BackColor = System.Drawing.SystemColors.Control
        Me.ChkLOOEM_009.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkLOOEM_009.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkLOOEM_009.Location = New System.Drawing.Point(684, 132)
        Me.ChkLOOEM_009.Name = "ChkLOOEM_009"
        Me.ChkLOOEM_009.Size = New System.Drawing.Size(30, 14)
        Me.ChkLOOEM_009.TabIndex = 187
        Me.ChkLOOEM_009.Text = "M"
        Me.ToolTip1.SetToolTip(Me.ChkLOOEM_009, "Mascarado")
        Me.ChkLOOEM_009.UseVisualStyleBackColor = False
        Me.ChkLOOEM_009.Visible = False
        '
        'ChkLOOEM_008
        '
        Me.ChkLOOEM_008.BackColor = System.Drawing.SystemColors.Control
        Me.ChkLOOEM_008.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkLOOEM_008.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkLOOEM_008.Location = New System.Drawing.Point(652, 132)
        Me.ChkLOOEM_008.Name = "ChkLOOEM_008"
        Me.ChkLOOEM_008.Size = New System.Drawing.Size(30, 14)
        Me.ChkLOOEM_008.TabIndex = 186
        Me.ChkLOOEM_008.Text = "M"
        Me.ToolTip1.SetToolTip(Me.ChkLOOEM_008, "Mascarado")
        Me.ChkLOOEM_008.UseVisualStyleBackColor = False
        Me.ChkLOOEM_008.Visible = False
        '
        'ChkLOOEM_007
        '
        Me.ChkLOOEM_007.BackColor = System.Drawing.SystemColors.Control
        Me.ChkLOOEM_007.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkLOOEM_007.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkLOOEM_007.Location = New System.Drawing.Point(620, 132)
        Me.ChkLOOEM_007.Name = "ChkLOOEM_007"
        Me.ChkLOOEM_007.Size = New System.Drawing.Size(30, 14)
        Me.ChkLOOEM_007.TabIndex = 185
        Me.ChkLOOEM_007.Text = "M"
        Me.ToolTip1.SetToolTip(Me.ChkLOOEM_007, "Mascarado")
        Me.ChkLOOEM_007.UseVisualStyleBackColor = False
        Me.ChkLOOEM_007.Visible = False
        '
        'ChkLOOEM_006
        '
        Me.ChkLOOEM_006.BackColor = System.Drawing.SystemColors.Control
        Me.ChkLOOEM_006.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkLOOEM_006.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkLOOEM_006.Location = New System.Drawing.Point(588, 132)
        Me.ChkLOOEM_006.Name = "ChkLOOEM_006"
        Me.ChkLOOEM_006.Size = New System.Drawing.Size(30, 14)
        Me.ChkLOOEM_006.TabIndex = 184
        Me.ChkLOOEM_006.Text = "M"
        Me.ToolTip1.SetToolTip(Me.ChkLOOEM_006, "Mascarado")
        Me.ChkLOOEM_006.UseVisualStyleBackColor = False
        '
        'ChkLOOEM_005
        '
        Me.ChkLOOEM_005.BackColor = System.Drawing.SystemColors.Control
        Me.ChkLOOEM_005.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkLOOEM_005.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkLOOEM_005.Location = New System.Drawing.Point(556, 132)
        Me.ChkLOOEM_005.Name = "ChkLOOEM_005"
        Me.ChkLOOEM_005.Size = New System.Drawing.Size(30, 14)
        Me.ChkLOOEM_005.TabIndex = 183
        Me.ChkLOOEM_005.Text = "M"
        Me.ToolTip1.SetToolTip(Me.ChkLOOEM_005, "Mascarado")
        Me.ChkLOOEM_005.UseVisualStyleBackColor = False
        '
        'ChkLOOEM_004
        '
        Me.ChkLOOEM_004.BackColor = System.Drawing.SystemColors.Control
        Me.ChkLOOEM_004.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkLOOEM_004.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkLOOEM_004.Location = New System.Drawing.Point(524, 132)
        Me.ChkLOOEM_004.Name = "ChkLOOEM_004"
        Me.ChkLOOEM_004.Size = New System.Drawing.Size(30, 14)
        Me.ChkLOOEM_004.TabIndex = 182
        Me.ChkLOOEM_004.Text = "M"
        Me.ToolTip1.SetToolTip(Me.ChkLOOEM_004, "Mascarado")
        Me.ChkLOOEM_004.UseVisualStyleBackColor = False
        '
        'ChkLOOEM_003
        '
        Me.ChkLOOEM_003.BackColor = System.Drawing.SystemColors.Control
        Me.ChkLOOEM_003.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkLOOEM_003.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkLOOEM_003.Location = New System.Drawing.Point(492, 132)
        Me.ChkLOOEM_003.Name = "ChkLOOEM_003"
        Me.ChkLOOEM_003.Size = New System.Drawing.Size(30, 14)
        Me.ChkLOOEM_003.TabIndex = 181
        Me.ChkLOOEM_003.Text = "M"
        Me.ToolTip1.SetToolTip(Me.ChkLOOEM_003, "Mascarado")
        Me.ChkLOOEM_003.UseVisualStyleBackColor = False
        '
        'ChkLOOEM_002
        '
        Me.ChkLOOEM_002.BackColor = System.Drawing.SystemColors.Control
        Me.ChkLOOEM_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkLOOEM_002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkLOOEM_002.Location = New System.Drawing.Point(460, 132)
        Me.ChkLOOEM_002.Name = "ChkLOOEM_002"
        Me.ChkLOOEM_002.Size = New System.Drawing.Size(30, 14)
        Me.ChkLOOEM_002.TabIndex = 180
        Me.ChkLOOEM_002.Text = "M"
        Me.ToolTip1.SetToolTip(Me.ChkLOOEM_002, "Mascarado")
        Me.ChkLOOEM_002.UseVisualStyleBackColor = False
        '
        'ChkLOOEM_001
        '
        Me.ChkLOOEM_001.BackColor = System.Drawing.SystemColors.Control
        Me.ChkLOOEM_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkLOOEM_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkLOOEM_001.Location = New System.Drawing.Point(428, 132)
        Me.ChkLOOEM_001.Name = "ChkLOOEM_001"
        Me.ChkLOOEM_001.Size = New System.Drawing.Size(30, 14)
        Me.ChkLOOEM_001.TabIndex = 179
        Me.ChkLOOEM_001.Text = "M"
        Me.ToolTip1.SetToolTip(Me.ChkLOOEM_001, "Mascarado")
        Me.ChkLOOEM_001.UseVisualStyleBackColor = False
        '
        'ChkLOOEM_000
        '
        Me.ChkLOOEM_000.BackColor = System.Drawing.SystemColors.Control
        Me.ChkLOOEM_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkLOOEM_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkLOOEM_000.Location = New System.Drawing.Point(396, 132)
        Me.ChkLOOEM_000.Name = "ChkLOOEM_000"
        Me.ChkLOOEM_000.Size = New System.Drawing.Size(30, 14)
        Me.ChkLOOEM_000.TabIndex = 178
        Me.ChkLOOEM_000.Text = "M"
        Me.ToolTip1.SetToolTip(Me.ChkLOOEM_000, "Mascarado")
        Me.ChkLOOEM_000.UseVisualStyleBackColor = False
        Me.ChkLOOEM_000.Visible = False
        '
        'txLOOE_009
        '
        Me.txLOOE_009.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txLOOE_009.Location = New System.Drawing.Point(684, 108)
        Me.txLOOE_009.MaxLength = 3
        Me.txLOOE_009.Name = "txLOOE_009"
        Me.txLOOE_009.Size = New System.Drawing.Size(27, 20)
        Me.txLOOE_009.TabIndex = 177
        Me.txLOOE_009.Visible = False
        '
        'txLOOE_008
        '
        Me.txLOOE_008.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txLOOE_008.Location = New System.Drawing.Point(652, 108)
        Me.txLOOE_008.MaxLength = 3
        Me.txLOOE_008.Name = "txLOOE_008"
        Me.txLOOE_008.Size = New System.Drawing.Size(27, 20)
        Me.txLOOE_008.TabIndex = 176
        Me.txLOOE_008.Visible = False
        '
        'ChkLOODA_009
        '
        Me.ChkLOODA_009.BackColor = System.Drawing.SystemColors.Control
        Me.ChkLOODA_009.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkLOODA_009.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkLOODA_009.Location = New System.Drawing.Point(356, 147)
        Me.ChkLOODA_009.Name = "ChkLOODA_009"
        Me.ChkLOODA_009.Size = New System.Drawing.Size(30, 14)
        Me.ChkLOODA_009.TabIndex = 175
        Me.ChkLOODA_009.Text = "A"
        Me.ToolTip1.SetToolTip(Me.ChkLOODA_009, "Ausente")
        Me.ChkLOODA_009.UseVisualStyleBackColor = False
        Me.ChkLOODA_009.Visible = False
        '
        'ChkLOODA_008
        '
        Me.ChkLOODA_008.BackColor = System.Drawing.SystemColors.Control
        Me.ChkLOODA_008.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkLOODA_008.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkLOODA_008.Location = New System.Drawing.Point(324, 147)
        Me.ChkLOODA_008.Name = "ChkLOODA_008"
        Me.ChkLOODA_008.Size = New System.Drawing.Size(30, 14)
        Me.ChkLOODA_008.TabIndex = 174
        Me.ChkLOODA_008.Text = "A"
        Me.ToolTip1.SetToolTip(Me.ChkLOODA_008, "Ausente")
        Me.ChkLOODA_008.UseVisualStyleBackColor = False
        Me.ChkLOODA_008.Visible = False
        '
        'ChkLOODA_007
        '
        Me.ChkLOODA_007.BackColor = System.Drawing.SystemColors.Control
        Me.ChkLOODA_007.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkLOODA_007.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkLOODA_007.Location = New System.Drawing.Point(288, 147)
        Me.ChkLOODA_007.Name = "ChkLOODA_007"
        Me.ChkLOODA_007.Size = New System.Drawing.Size(30, 14)
        Me.ChkLOODA_007.TabIndex = 173
        Me.ChkLOODA_007.Text = "A"
        Me.ToolTip1.SetToolTip(Me.ChkLOODA_007, "Ausente")
        Me.ChkLOODA_007.UseVisualStyleBackColor = False
        Me.ChkLOODA_007.Visible = False
        '
        'ChkLOODA_006
        '
        Me.ChkLOODA_006.BackColor = System.Drawing.SystemColors.Control
        Me.ChkLOODA_006.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkLOODA_006.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkLOODA_006.Location = New System.Drawing.Point(256, 147)
        Me.ChkLOODA_006.Name = "ChkLOODA_006"
        Me.ChkLOODA_006.Size = New System.Drawing.Size(30, 14)
        Me.ChkLOODA_006.TabIndex = 172
        Me.ChkLOODA_006.Text = "A"
        Me.ToolTip1.SetToolTip(Me.ChkLOODA_006, "Ausente")
        Me.ChkLOODA_006.UseVisualStyleBackColor = False
        '
        'ChkLOODA_005
        '
        Me.ChkLOODA_005.BackColor = System.Drawing.SystemColors.Control
        Me.ChkLOODA_005.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkLOODA_005.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkLOODA_005.Location = New System.Drawing.Point(224, 147)
        Me.ChkLOODA_005.Name = "ChkLOODA_005"
        Me.ChkLOODA_005.Size = New System.Drawing.Size(30, 14)
        Me.ChkLOODA_005.TabIndex = 171
        Me.ChkLOODA_005.Text = "A"
        Me.ToolTip1.SetToolTip(Me.ChkLOODA_005, "Ausente")
        Me.ChkLOODA_005.UseVisualStyleBackColor = False
        '
        'ChkLOODA_004
        '
        Me.ChkLOODA_004.BackColor = System.Drawing.SystemColors.Control
        Me.ChkLOODA_004.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkLOODA_004.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkLOODA_004.Location = New System.Drawing.Point(192, 147)
        Me.ChkLOODA_004.Name = "ChkLOODA_004"
        Me.ChkLOODA_004.Size = New System.Drawing.Size(30, 14)
        Me.ChkLOODA_004.TabIndex = 170
        Me.ChkLOODA_004.Text = "A"
        Me.ToolTip1.SetToolTip(Me.ChkLOODA_004, "Ausente")
        Me.ChkLOODA_004.UseVisualStyleBackColor = False
        '
        'ChkLOODA_003
        '
        Me.ChkLOODA_003.BackColor = System.Drawing.SystemColors.Control
        Me.ChkLOODA_003.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkLOODA_003.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkLOODA_003.Location = New System.Drawing.Point(160, 147)
        Me.ChkLOODA_003.Name = "ChkLOODA_003"
        Me.ChkLOODA_003.Size = New System.Drawing.Size(27, 14)
        Me.ChkLOODA_003.TabIndex = 169
        Me.ChkLOODA_003.Text = "A"
        Me.ToolTip1.SetToolTip(Me.ChkLOODA_003, "Ausente")
        Me.ChkLOODA_003.UseVisualStyleBackColor = False
        '
        'ChkLOODA_002
        '
        Me.ChkLOODA_002.BackColor = System.Drawing.SystemColors.Control
        Me.ChkLOODA_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkLOODA_002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkLOODA_002.Location = New System.Drawing.Point(128, 147)
        Me.ChkLOODA_002.Name = "ChkLOODA_002"
        Me.ChkLOODA_002.Size = New System.Drawing.Size(30, 14)
        Me.ChkLOODA_002.TabIndex = 168
        Me.ChkLOODA_002.Text = "A"
        Me.ToolTip1.SetToolTip(Me.ChkLOODA_002, "Ausente")
        Me.ChkLOODA_002.UseVisualStyleBackColor = False
        '
        'ChkLOODA_001
        '
        Me.ChkLOODA_001.BackColor = System.Drawing.SystemColors.Control
        Me.ChkLOODA_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkLOODA_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkLOODA_001.Location = New System.Drawing.Point(96, 147)
        Me.ChkLOODA_001.Name = "ChkLOODA_001"
        Me.ChkLOODA_001.Size = New System.Drawing.Size(30, 14)
        Me.ChkLOODA_001.TabIndex = 167
        Me.ChkLOODA_001.Text = "A"
        Me.ToolTip1.SetToolTip(Me.ChkLOODA_001, "Ausente")
        Me.ChkLOODA_001.UseVisualStyleBackColor = False
        '
        'ChkLOODA_000
        '
        Me.ChkLOODA_000.BackColor = System.Drawing.SystemColors.Control
        Me.ChkLOODA_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkLOODA_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkLOODA_000.Location = New System.Drawing.Point(64, 147)
        Me.ChkLOODA_000.Name = "ChkLOODA_000"
        Me.ChkLOODA_000.Size = New System.Drawing.Size(30, 14)
        Me.ChkLOODA_000.TabIndex = 166
        Me.ChkLOODA_000.Text = "A"
        Me.ToolTip1.SetToolTip(Me.ChkLOODA_000, "Ausente")
        Me.ChkLOODA_000.UseVisualStyleBackColor = False
        Me.ChkLOODA_000.Visible = False
        '
        'ChkLOODM_009
        '
        Me.ChkLOODM_009.BackColor = System.Drawing.SystemColors.Control
        Me.ChkLOODM_009.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkLOODM_009.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkLOODM_009.Location = New System.Drawing.Point(356, 132)
        Me.ChkLOODM_009.Name = "ChkLOODM_009"
        Me.ChkLOODM_009.Size = New System.Drawing.Size(30, 14)
        Me.ChkLOODM_009.TabIndex = 165
        Me.ChkLOODM_009.Text = "M"
        Me.ToolTip1.SetToolTip(Me.ChkLOODM_009, "Mascarado")
        Me.ChkLOODM_009.UseVisualStyleBackColor = False
        Me.ChkLOODM_009.Visible = False
        '
        'ChkLOODM_008
        '
        Me.ChkLOODM_008.BackColor = System.Drawing.SystemColors.Control
        Me.ChkLOODM_008.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkLOODM_008.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkLOODM_008.Location = New System.Drawing.Point(324, 132)
        Me.ChkLOODM_008.Name = "ChkLOODM_008"
        Me.ChkLOODM_008.Size = New System.Drawing.Size(30, 14)
        Me.ChkLOODM_008.TabIndex = 164
        Me.ChkLOODM_008.Text = "M"
        Me.ToolTip1.SetToolTip(Me.ChkLOODM_008, "Mascarado")
        Me.ChkLOODM_008.UseVisualStyleBackColor = False
        Me.ChkLOODM_008.Visible = False
        '
        'ChkLOODM_007
        '
        Me.ChkLOODM_007.BackColor = System.Drawing.SystemColors.Control
        Me.ChkLOODM_007.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkLOODM_007.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkLOODM_007.Location = New System.Drawing.Point(288, 132)
        Me.ChkLOODM_007.Name = "ChkLOODM_007"
        Me.ChkLOODM_007.Size = New System.Drawing.Size(30, 14)
        Me.ChkLOODM_007.TabIndex = 163
        Me.ChkLOODM_007.Text = "M"
        Me.ToolTip1.SetToolTip(Me.ChkLOODM_007, "Mascarado")
        Me.ChkLOODM_007.UseVisualStyleBackColor = False
        Me.ChkLOODM_007.Visible = False
        '
        'ChkLOODM_006
        '
        Me.ChkLOODM_006.BackColor = System.Drawing.SystemColors.Control
        Me.ChkLOODM_006.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkLOODM_006.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkLOODM_006.Location = New System.Drawing.Point(256, 132)
        Me.ChkLOODM_006.Name = "ChkLOODM_006"
        Me.ChkLOODM_006.Size = New System.Drawing.Size(30, 14)
        Me.ChkLOODM_006.TabIndex = 162
        Me.ChkLOODM_006.Text = "M"
        Me.ToolTip1.SetToolTip(Me.ChkLOODM_006, "Mascarado")
        Me.ChkLOODM_006.UseVisualStyleBackColor = False
        '
        'ChkLOODM_005
        '
        Me.ChkLOODM_005.BackColor = System.Drawing.SystemColors.Control
        Me.ChkLOODM_005.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkLOODM_005.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkLOODM_005.Location = New System.Drawing.Point(224, 132)
        Me.ChkLOODM_005.Name = "ChkLOODM_005"
        Me.ChkLOODM_005.Size = New System.Drawing.Size(30, 14)
        Me.ChkLOODM_005.TabIndex = 161
        Me.ChkLOODM_005.Text = "M"
        Me.ToolTip1.SetToolTip(Me.ChkLOODM_005, "Mascarado")
        Me.ChkLOODM_005.UseVisualStyleBackColor = False
        '
        'ChkLOODM_004
        '
        Me.ChkLOODM_004.BackColor = System.Drawing.SystemColors.Control
        Me.ChkLOODM_004.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkLOODM_004.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkLOODM_004.Location = New System.Drawing.Point(192, 132)
        Me.ChkLOODM_004.Name = "ChkLOODM_004"
        Me.ChkLOODM_004.Size = New System.Drawing.Size(30, 14)
        Me.ChkLOODM_004.TabIndex = 160
        Me.ChkLOODM_004.Text = "M"
        Me.ToolTip1.SetToolTip(Me.ChkLOODM_004, "Mascarado")
        Me.ChkLOODM_004.UseVisualStyleBackColor = False
        '
        'ChkLOODM_003
        '
        Me.ChkLOODM_003.BackColor = System.Drawing.SystemColors.Control
        Me.ChkLOODM_003.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkLOODM_003.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkLOODM_003.Location = New System.Drawing.Point(160, 132)
        Me.ChkLOODM_003.Name = "ChkLOODM_003"
        Me.ChkLOODM_003.Size = New System.Drawing.Size(30, 14)
        Me.ChkLOODM_003.TabIndex = 159
        Me.ChkLOODM_003.Text = "M"
        Me.ToolTip1.SetToolTip(Me.ChkLOODM_003, "Mascarado")
        Me.ChkLOODM_003.UseVisualStyleBackColor = False
        '
        'ChkLOODM_002
        '
        Me.ChkLOODM_002.BackColor = System.Drawing.SystemColors.Control
        Me.ChkLOODM_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkLOODM_002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkLOODM_002.Location = New System.Drawing.Point(128, 132)
        Me.ChkLOODM_002.Name = "ChkLOODM_002"
        Me.ChkLOODM_002.Size = New System.Drawing.Size(30, 14)
        Me.ChkLOODM_002.TabIndex = 158
        Me.ChkLOODM_002.Text = "M"
        Me.ToolTip1.SetToolTip(Me.ChkLOODM_002, "Mascarado")
        Me.ChkLOODM_002.UseVisualStyleBackColor = False
        '
        'ChkLOODM_001
        '
        Me.ChkLOODM_001.BackColor = System.Drawing.SystemColors.Control
        Me.ChkLOODM_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkLOODM_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkLOODM_001.Location = New System.Drawing.Point(96, 132)
        Me.ChkLOODM_001.Name = "ChkLOODM_001"
        Me.ChkLOODM_001.Size = New System.Drawing.Size(30, 14)
        Me.ChkLOODM_001.TabIndex = 157
        Me.ChkLOODM_001.Text = "M"
        Me.ToolTip1.SetToolTip(Me.ChkLOODM_001, "Mascarado")
        Me.ChkLOODM_001.UseVisualStyleBackColor = False
        '
        'ChkLOODM_000
        '
        Me.ChkLOODM_000.BackColor = System.Drawing.SystemColors.Control
        Me.ChkLOODM_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkLOODM_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkLOODM_000.Location = New System.Drawing.Point(64, 132)
        Me.ChkLOODM_000.Name = "ChkLOODM_000"
        Me.ChkLOODM_000.Size = New System.Drawing.Size(30, 14)
        Me.ChkLOODM_000.TabIndex = 156
        Me.ChkLOODM_000.Text = "M"
        Me.ToolTip1.SetToolTip(Me.ChkLOODM_000, "Mascarado")
        Me.ChkLOODM_000.UseVisualStyleBackColor = False
        Me.ChkLOODM_000.Visible = False
        '
        'txLOOD_009
        '
        Me.txLOOD_009.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txLOOD_009.Location = New System.Drawing.Point(356, 108)
        Me.txLOOD_009.MaxLength = 3
        Me.txLOOD_009.Name = "txLOOD_009"
        Me.txLOOD_009.Size = New System.Drawing.Size(27, 20)
        Me.txLOOD_009.TabIndex = 155
        Me.txLOOD_009.Visible = False
        '
        'txLOOD_008
        '
        Me.txLOOD_008.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txLOOD_008.Location = New System.Drawing.Point(324, 108)
        Me.txLOOD_008.MaxLength = 3
        Me.txLOOD_008.Name = "txLOOD_008"
        Me.txLOOD_008.Size = New System.Drawing.Size(27, 20)
        Me.txLOOD_008.TabIndex = 154
        Me.txLOOD_008.Visible = False
        '
        'ChkLAOEA_009
        '
        Me.ChkLAOEA_009.BackColor = System.Drawing.SystemColors.Control
        Me.ChkLAOEA_009.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkLAOEA_009.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkLAOEA_009.Location = New System.Drawing.Point(684, 87)
        Me.ChkLAOEA_009.Name = "ChkLAOEA_009"
        Me.ChkLAOEA_009.Size = New System.Drawing.Size(30, 14)
        Me.ChkLAOEA_009.TabIndex = 153
        Me.ChkLAOEA_009.Text = "A"
        Me.ToolTip1.SetToolTip(Me.ChkLAOEA_009, "Ausente")
        Me.ChkLAOEA_009.UseVisualStyleBackColor = False
        '
        'ChkLAOEA_008
        '
        Me.ChkLAOEA_008.BackColor = System.Drawing.SystemColors.Control
        Me.ChkLAOEA_008.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkLAOEA_008.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkLAOEA_008.Location = New System.Drawing.Point(652, 87)
        Me.ChkLAOEA_008.Name = "ChkLAOEA_008"
        Me.ChkLAOEA_008.Size = New System.Drawing.Size(30, 14)
        Me.ChkLAOEA_008.TabIndex = 152
        Me.ChkLAOEA_008.Text = "A"
        Me.ToolTip1.SetToolTip(Me.ChkLAOEA_008, "Ausente")
        Me.ChkLAOEA_008.UseVisualStyleBackColor = False
        '
        'ChkLAOEA_007
        '
        Me.ChkLAOEA_007.BackColor = System.Drawing.SystemColors.Control
        Me.ChkLAOEA_007.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkLAOEA_007.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkLAOEA_007.Location = New System.Drawing.Point(620, 87)
        Me.ChkLAOEA_007.Name = "ChkLAOEA_007"
        Me.ChkLAOEA_007.Size = New System.Drawing.Size(30, 14)
        Me.ChkLAOEA_007.TabIndex = 151
        Me.ChkLAOEA_007.Text = "A"
        Me.ToolTip1.SetToolTip(Me.ChkLAOEA_007, "Ausente")
        Me.ChkLAOEA_007.UseVisualStyleBackColor = False
        '
        'ChkLAOEA_006
        '
        Me.ChkLAOEA_006.BackColor = System.Drawing.SystemColors.Control
        Me.ChkLAOEA_006.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkLAOEA_006.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkLAOEA_006.Location = New System.Drawing.Point(588, 87)
        Me.ChkLAOEA_006.Name = "ChkLAOEA_006"
        Me.ChkLAOEA_006.Size = New System.Drawing.Size(30, 14)
        Me.ChkLAOEA_006.TabIndex = 150
        Me.ChkLAOEA_006.Text = "A"
        Me.ToolTip1.SetToolTip(Me.ChkLAOEA_006, "Ausente")
        Me.ChkLAOEA_006.UseVisualStyleBackColor = False
        '
        'ChkLAOEA_005
        '
        Me.ChkLAOEA_005.BackColor = System.Drawing.SystemColors.Control
        Me.ChkLAOEA_005.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkLAOEA_005.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkLAOEA_005.Location = New System.Drawing.Point(556, 87)
        Me.ChkLAOEA_005.Name = "ChkLAOEA_005"
        Me.ChkLAOEA_005.Size = New System.Drawing.Size(30, 14)
        Me.ChkLAOEA_005.TabIndex = 149
        Me.ChkLAOEA_005.Text = "A"
        Me.ToolTip1.SetToolTip(Me.ChkLAOEA_005, "Ausente")
        Me.ChkLAOEA_005.UseVisualStyleBackColor = False
        '
        'ChkLAOEA_004
        '
        Me.ChkLAOEA_004.BackColor = System.Drawing.SystemColors.Control
        Me.ChkLAOEA_004.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkLAOEA_004.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkLAOEA_004.Location = New System.Drawing.Point(524, 87)
        Me.ChkLAOEA_004.Name = "ChkLAOEA_004"
        Me.ChkLAOEA_004.Size = New System.Drawing.Size(30, 14)
        Me.ChkLAOEA_004.TabIndex = 148
        Me.ChkLAOEA_004.Text = "A"
        Me.ToolTip1.SetToolTip(Me.ChkLAOEA_004, "Ausente")
        Me.ChkLAOEA_004.UseVisualStyleBackColor = False
        '
        'ChkLAOEA_003
        '
        Me.ChkLAOEA_003.BackColor = System.Drawing.SystemColors.Control
        Me.ChkLAOEA_003.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkLAOEA_003.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkLAOEA_003.Location = New System.Drawing.Point(492, 87)
        Me.ChkLAOEA_003.Name = "ChkLAOEA_003"
        Me.ChkLAOEA_003.Size = New System.Drawing.Size(30, 14)
        Me.ChkLAOEA_003.TabIndex = 147
        Me.ChkLAOEA_003.Text = "A"
        Me.ToolTip1.SetToolTip(Me.ChkLAOEA_003, "Ausente")
        Me.ChkLAOEA_003.UseVisualStyleBackColor = False
        '
        'ChkLAOEA_002
        '
        Me.ChkLAOEA_002.BackColor = System.Drawing.SystemColors.Control
        Me.ChkLAOEA_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkLAOEA_002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkLAOEA_002.Location = New System.Drawing.Point(460, 87)
        Me.ChkLAOEA_002.Name = "ChkLAOEA_002"
        Me.ChkLAOEA_002.Size = New System.Drawing.Size(30, 14)
        Me.ChkLAOEA_002.TabIndex = 146
        Me.ChkLAOEA_002.Text = "A"
        Me.ToolTip1.SetToolTip(Me.ChkLAOEA_002, "Ausente")
        Me.ChkLAOEA_002.UseVisualStyleBackColor = False
        '
        'ChkLAOEA_001
        '
        Me.ChkLAOEA_001.BackColor = System.Drawing.SystemColors.Control
        Me.ChkLAOEA_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkLAOEA_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkLAOEA_001.Location = New System.Drawing.Point(428, 87)
        Me.ChkLAOEA_001.Name = "ChkLAOEA_001"
        Me.ChkLAOEA_001.Size = New System.Drawing.Size(30, 14)
        Me.ChkLAOEA_001.TabIndex = 145
        Me.ChkLAOEA_001.Text = "A"
        Me.ToolTip1.SetToolTip(Me.ChkLAOEA_001, "Ausente")
        Me.ChkLAOEA_001.UseVisualStyleBackColor = False
        '
        'ChkLAOEA_000
        '
        Me.ChkLAOEA_000.BackColor = System.Drawing.SystemColors.Control
        Me.ChkLAOEA_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkLAOEA_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkLAOEA_000.Location = New System.Drawing.Point(396, 87)
        Me.ChkLAOEA_000.Name = "ChkLAOEA_000"
        Me.ChkLAOEA_000.Size = New System.Drawing.Size(30, 14)
        Me.ChkLAOEA_000.TabIndex = 144
        Me.ChkLAOEA_000.Text = "A"
        Me.ToolTip1.SetToolTip(Me.ChkLAOEA_000, "Ausente")
        Me.ChkLAOEA_000.UseVisualStyleBackColor = False
        '
        'ChkLAOEM_009
        '
        Me.ChkLAOEM_009.BackColor = System.Drawing.SystemColors.Control
        Me.ChkLAOEM_009.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkLAOEM_009.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkLAOEM_009.Location = New System.Drawing.Point(684, 72)
        Me.ChkLAOEM_009.Name = "ChkLAOEM_009"
        Me.ChkLAOEM_009.Size = New System.Drawing.Size(30, 14)
        Me.ChkLAOEM_009.TabIndex = 143
        Me.ChkLAOEM_009.Text = "M"
        Me.ToolTip1.SetToolTip(Me.ChkLAOEM_009, "Mascarado")
        Me.ChkLAOEM_009.UseVisualStyleBackColor = False
        '
        'ChkLAOEM_008
        '
        Me.ChkLAOEM_008.BackColor = System.Drawing.SystemColors.Control
        Me.ChkLAOEM_008.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkLAOEM_008.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkLAOEM_008.Location = New System.Drawing.Point(652, 72)
        Me.ChkLAOEM_008.Name = "ChkLAOEM_008"
        Me.ChkLAOEM_008.Size = New System.Drawing.Size(30, 14)
        Me.ChkLAOEM_008.TabIndex = 142
        Me.ChkLAOEM_008.Text = "M"
        Me.ToolTip1.SetToolTip(Me.ChkLAOEM_008, "Mascarado")
        Me.ChkLAOEM_008.UseVisualStyleBackColor = False
        '
        'ChkLAOEM_007
        '
        Me.ChkLAOEM_007.BackColor = System.Drawing.SystemColors.Control
        Me.ChkLAOEM_007.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkLAOEM_007.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkLAOEM_007.Location = New System.Drawing.Point(620, 72)
        Me.ChkLAOEM_007.Name = "ChkLAOEM_007"
        Me.ChkLAOEM_007.Size = New System.Drawing.Size(30, 14)
        Me.ChkLAOEM_007.TabIndex = 141
        Me.ChkLAOEM_007.Text = "M"
        Me.ToolTip1.SetToolTip(Me.ChkLAOEM_007, "Mascarado")
        Me.ChkLAOEM_007.UseVisualStyleBackColor = False
        '
        'ChkLAOEM_006
        '
        Me.ChkLAOEM_006.BackColor = System.Drawing.SystemColors.Control
        Me.ChkLAOEM_006.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkLAOEM_006.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkLAOEM_006.Location = New System.Drawing.Point(588, 72)
        Me.ChkLAOEM_006.Name = "ChkLAOEM_006"
        Me.ChkLAOEM_006.Size = New System.Drawing.Size(30, 14)
        Me.ChkLAOEM_006.TabIndex = 140
        Me.ChkLAOEM_006.Text = "M"
        Me.ToolTip1.SetToolTip(Me.ChkLAOEM_006, "Mascarado")
        Me.ChkLAOEM_006.UseVisualStyleBackColor = False
        '
        'ChkLAOEM_005
        '
        Me.ChkLAOEM_005.BackColor = System.Drawing.SystemColors.Control
        Me.ChkLAOEM_005.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkLAOEM_005.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkLAOEM_005.Location = New System.Drawing.Point(556, 72)
        Me.ChkLAOEM_005.Name = "ChkLAOEM_005"
        Me.ChkLAOEM_005.Size = New System.Drawing.Size(30, 14)
        Me.ChkLAOEM_005.TabIndex = 139
        Me.ChkLAOEM_005.Text = "M"
        Me.ToolTip1.SetToolTip(Me.ChkLAOEM_005, "Mascarado")
        Me.ChkLAOEM_005.UseVisualStyleBackColor = False
        '
        'ChkLAOEM_004
        '
        Me.ChkLAOEM_004.BackColor = System.Drawing.SystemColors.Control
        Me.ChkLAOEM_004.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkLAOEM_004.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkLAOEM_004.Location = New System.Drawing.Point(524, 72)
        Me.ChkLAOEM_004.Name = "ChkLAOEM_004"
        Me.ChkLAOEM_004.Size = New System.Drawing.Size(30, 14)
        Me.ChkLAOEM_004.TabIndex = 138
        Me.ChkLAOEM_004.Text = "M"
        Me.ToolTip1.SetToolTip(Me.ChkLAOEM_004, "Mascarado")
        Me.ChkLAOEM_004.UseVisualStyleBackColor = False
        '
        'ChkLAOEM_003
        '
        Me.ChkLAOEM_003.BackColor = System.Drawing.SystemColors.Control
        Me.ChkLAOEM_003.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkLAOEM_003.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkLAOEM_003.Location = New System.Drawing.Point(492, 72)
        Me.ChkLAOEM_003.Name = "ChkLAOEM_003"
        Me.ChkLAOEM_003.Size = New System.Drawing.Size(30, 14)
        Me.ChkLAOEM_003.TabIndex = 137
        Me.ChkLAOEM_003.Text = "M"
        Me.ToolTip1.SetToolTip(Me.ChkLAOEM_003, "Mascarado")
        Me.ChkLAOEM_003.UseVisualStyleBackColor = False
        '
        'ChkLAOEM_002
        '
        Me.ChkLAOEM_002.BackColor = System.Drawing.SystemColors.Control
        Me.ChkLAOEM_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkLAOEM_002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkLAOEM_002.Location = New System.Drawing.Point(460, 72)
        Me.ChkLAOEM_002.Name = "ChkLAOEM_002"
        Me.ChkLAOEM_002.Size = New System.Drawing.Size(30, 14)
        Me.ChkLAOEM_002.TabIndex = 136
        Me.ChkLAOEM_002.Text = "M"
        Me.ToolTip1.SetToolTip(Me.ChkLAOEM_002, "Mascarado")
        Me.ChkLAOEM_002.UseVisualStyleBackColor = False
        '
        'ChkLAOEM_001
        '
        Me.ChkLAOEM_001.BackColor = System.Drawing.SystemColors.Control
        Me.ChkLAOEM_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkLAOEM_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkLAOEM_001.Location = New System.Drawing.Point(428, 72)
        Me.ChkLAOEM_001.Name = "ChkLAOEM_001"
        Me.ChkLAOEM_001.Size = New System.Drawing.Size(30, 14)
        Me.ChkLAOEM_001.TabIndex = 135
        Me.ChkLAOEM_001.Text = "M"
        Me.ToolTip1.SetToolTip(Me.ChkLAOEM_001, "Mascarado")
        Me.ChkLAOEM_001.UseVisualStyleBackColor = False
        '
        'ChkLAOEM_000
        '
        Me.ChkLAOEM_000.BackColor = System.Drawing.SystemColors.Control
        Me.ChkLAOEM_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkLAOEM_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkLAOEM_000.Location = New System.Drawing.Point(396, 72)
        Me.ChkLAOEM_000.Name = "ChkLAOEM_000"
        Me.ChkLAOEM_000.Size = New System.Drawing.Size(30, 14)
        Me.ChkLAOEM_000.TabIndex = 134
        Me.ChkLAOEM_000.Text = "M"
        Me.ToolTip1.SetToolTip(Me.ChkLAOEM_000, "Mascarado")
        Me.ChkLAOEM_000.UseVisualStyleBackColor = False
        '
        'ChkLAODA_009
        '
        Me.ChkLAODA_009.BackColor = System.Drawing.SystemColors.Control
        Me.ChkLAODA_009.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkLAODA_009.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkLAODA_009.Location = New System.Drawing.Point(352, 87)
        Me.ChkLAODA_009.Name = "ChkLAODA_009"
        Me.ChkLAODA_009.Size = New System.Drawing.Size(30, 14)
        Me.ChkLAODA_009.TabIndex = 133
        Me.ChkLAODA_009.Text = "A"
        Me.ToolTip1.SetToolTip(Me.ChkLAODA_009, "Ausente")
        Me.ChkLAODA_009.UseVisualStyleBackColor = False
        '
        'ChkLAODA_008
        '
        Me.ChkLAODA_008.BackColor = System.Drawing.SystemColors.Control
        Me.ChkLAODA_008.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkLAODA_008.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkLAODA_008.Location = New System.Drawing.Point(320, 87)
        Me.ChkLAODA_008.Name = "ChkLAODA_008"
        Me.ChkLAODA_008.Size = New System.Drawing.Size(30, 14)
        Me.ChkLAODA_008.TabIndex = 132
        Me.ChkLAODA_008.Text = "A"
        Me.ToolTip1.SetToolTip(Me.ChkLAODA_008, "Ausente")
        Me.ChkLAODA_008.UseVisualStyleBackColor = False
        '
        'ChkLAODA_007
        '
        Me.ChkLAODA_007.BackColor = System.Drawing.SystemColors.Control
        Me.ChkLAODA_007.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkLAODA_007.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkLAODA_007.Location = New System.Drawing.Point(288, 87)
        Me.ChkLAODA_007.Name = "ChkLAODA_007"
        Me.ChkLAODA_007.Size = New System.Drawing.Size(30, 14)
        Me.ChkLAODA_007.TabIndex = 131
        Me.ChkLAODA_007.Text = "A"
        Me.ToolTip1.SetToolTip(Me.ChkLAODA_007, "Ausente")
    End Sub

End Class
