Partial Class f76MapaRiscoEditaNew
    Inherits VBLibrary.VB6Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart4()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f76MapaRiscoEditaNew))
        Me.opBioGravidade_001.Location = New System.Drawing.Point(112, 16)
        Me.opBioGravidade_001.Name = "opBioGravidade_001"
        Me.opBioGravidade_001.Size = New System.Drawing.Size(62, 16)
        Me.opBioGravidade_001.TabIndex = 202
        Me.opBioGravidade_001.TabStop = True
        Me.opBioGravidade_001.Text = "Médio"
        Me.opBioGravidade_001.UseVisualStyleBackColor = False
        '
        'opBioGravidade_002
        '
        Me.opBioGravidade_002.BackColor = System.Drawing.SystemColors.Control
        Me.opBioGravidade_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opBioGravidade_002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opBioGravidade_002.Location = New System.Drawing.Point(200, 16)
        Me.opBioGravidade_002.Name = "opBioGravidade_002"
        Me.opBioGravidade_002.Size = New System.Drawing.Size(70, 16)
        Me.opBioGravidade_002.TabIndex = 201
        Me.opBioGravidade_002.TabStop = True
        Me.opBioGravidade_002.Text = "Grande"
        Me.opBioGravidade_002.UseVisualStyleBackColor = False
        '
        'SSTab1_TabPage9
        '
        Me.SSTab1_TabPage9.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage9.Controls.Add(Me.Frame28)
        Me.SSTab1_TabPage9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage9.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage9.Name = "SSTab1_TabPage9"
        Me.SSTab1_TabPage9.Size = New System.Drawing.Size(952, 279)
        Me.SSTab1_TabPage9.TabIndex = 9
        Me.SSTab1_TabPage9.Text = "Ergonômicos"
        '
        'Frame28
        '
        Me.Frame28.BackColor = System.Drawing.SystemColors.Control
        Me.Frame28.Controls.Add(Me.Frame8)
        Me.Frame28.Controls.Add(Me.Frame9)
        Me.Frame28.Controls.Add(Me.Frame10)
        Me.Frame28.Controls.Add(Me.Frame11)
        Me.Frame28.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame28.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame28.Location = New System.Drawing.Point(12, 40)
        Me.Frame28.Name = "Frame28"
        Me.Frame28.Size = New System.Drawing.Size(537, 161)
        Me.Frame28.TabIndex = 173
        Me.Frame28.TabStop = False
        '
        'Frame8
        '
        Me.Frame8.BackColor = System.Drawing.SystemColors.Control
        Me.Frame8.Controls.Add(Me.opGerCausaEstresse_000)
        Me.Frame8.Controls.Add(Me.opGerCausaEstresse_001)
        Me.Frame8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame8.Location = New System.Drawing.Point(16, 32)
        Me.Frame8.Name = "Frame8"
        Me.Frame8.Size = New System.Drawing.Size(145, 37)
        Me.Frame8.TabIndex = 197
        Me.Frame8.TabStop = False
        Me.Frame8.Text = "Causa Estresse"
        '
        'opGerCausaEstresse_000
        '
        Me.opGerCausaEstresse_000.BackColor = System.Drawing.SystemColors.Control
        Me.opGerCausaEstresse_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opGerCausaEstresse_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opGerCausaEstresse_000.Location = New System.Drawing.Point(12, 16)
        Me.opGerCausaEstresse_000.Name = "opGerCausaEstresse_000"
        Me.opGerCausaEstresse_000.Size = New System.Drawing.Size(53, 16)
        Me.opGerCausaEstresse_000.TabIndex = 199
        Me.opGerCausaEstresse_000.TabStop = True
        Me.opGerCausaEstresse_000.Text = "Sim"
        Me.opGerCausaEstresse_000.UseVisualStyleBackColor = False
        '
        'opGerCausaEstresse_001
        '
        Me.opGerCausaEstresse_001.BackColor = System.Drawing.SystemColors.Control
        Me.opGerCausaEstresse_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opGerCausaEstresse_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opGerCausaEstresse_001.Location = New System.Drawing.Point(92, 16)
        Me.opGerCausaEstresse_001.Name = "opGerCausaEstresse_001"
        Me.opGerCausaEstresse_001.Size = New System.Drawing.Size(47, 16)
        Me.opGerCausaEstresse_001.TabIndex = 198
        Me.opGerCausaEstresse_001.TabStop = True
        Me.opGerCausaEstresse_001.Text = "Não"
        Me.opGerCausaEstresse_001.UseVisualStyleBackColor = False
        '
        'Frame9
        '
        Me.Frame9.BackColor = System.Drawing.SystemColors.Control
        Me.Frame9.Controls.Add(Me.opGerCausaFadiga_001)
        Me.Frame9.Controls.Add(Me.opGerCausaFadiga_000)
        Me.Frame9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame9.Location = New System.Drawing.Point(16, 92)
        Me.Frame9.Name = "Frame9"
        Me.Frame9.Size = New System.Drawing.Size(145, 37)
        Me.Frame9.TabIndex = 194
        Me.Frame9.TabStop = False
        Me.Frame9.Text = "Causa Fadiga"
        '
        'opGerCausaFadiga_001
        '
        Me.opGerCausaFadiga_001.BackColor = System.Drawing.SystemColors.Control
        Me.opGerCausaFadiga_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opGerCausaFadiga_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opGerCausaFadiga_001.Location = New System.Drawing.Point(92, 16)
        Me.opGerCausaFadiga_001.Name = "opGerCausaFadiga_001"
        Me.opGerCausaFadiga_001.Size = New System.Drawing.Size(47, 16)
        Me.opGerCausaFadiga_001.TabIndex = 196
        Me.opGerCausaFadiga_001.TabStop = True
        Me.opGerCausaFadiga_001.Text = "Não"
        Me.opGerCausaFadiga_001.UseVisualStyleBackColor = False
        '
        'opGerCausaFadiga_000
        '
        Me.opGerCausaFadiga_000.BackColor = System.Drawing.SystemColors.Control
        Me.opGerCausaFadiga_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opGerCausaFadiga_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opGerCausaFadiga_000.Location = New System.Drawing.Point(12, 16)
        Me.opGerCausaFadiga_000.Name = "opGerCausaFadiga_000"
        Me.opGerCausaFadiga_000.Size = New System.Drawing.Size(53, 16)
        Me.opGerCausaFadiga_000.TabIndex = 195
        Me.opGerCausaFadiga_000.TabStop = True
        Me.opGerCausaFadiga_000.Text = "Sim"
        Me.opGerCausaFadiga_000.UseVisualStyleBackColor = False
        '
        'Frame10
        '
        Me.Frame10.BackColor = System.Drawing.SystemColors.Control
        Me.Frame10.Controls.Add(Me.opGerNecessIntervencao_000)
        Me.Frame10.Controls.Add(Me.opGerNecessIntervencao_001)
        Me.Frame10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame10.Location = New System.Drawing.Point(192, 32)
        Me.Frame10.Name = "Frame10"
        Me.Frame10.Size = New System.Drawing.Size(169, 37)
        Me.Frame10.TabIndex = 191
        Me.Frame10.TabStop = False
        Me.Frame10.Text = "Necessidade de Intervenção"
        '
        'opGerNecessIntervencao_000
        '
        Me.opGerNecessIntervencao_000.BackColor = System.Drawing.SystemColors.Control
        Me.opGerNecessIntervencao_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opGerNecessIntervencao_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opGerNecessIntervencao_000.Location = New System.Drawing.Point(12, 16)
        Me.opGerNecessIntervencao_000.Name = "opGerNecessIntervencao_000"
        Me.opGerNecessIntervencao_000.Size = New System.Drawing.Size(53, 16)
        Me.opGerNecessIntervencao_000.TabIndex = 193
        Me.opGerNecessIntervencao_000.TabStop = True
        Me.opGerNecessIntervencao_000.Text = "Sim"
        Me.opGerNecessIntervencao_000.UseVisualStyleBackColor = False
        '
        'opGerNecessIntervencao_001
        '
        Me.opGerNecessIntervencao_001.BackColor = System.Drawing.SystemColors.Control
        Me.opGerNecessIntervencao_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opGerNecessIntervencao_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opGerNecessIntervencao_001.Location = New System.Drawing.Point(92, 16)
        Me.opGerNecessIntervencao_001.Name = "opGerNecessIntervencao_001"
        Me.opGerNecessIntervencao_001.Size = New System.Drawing.Size(50, 16)
        Me.opGerNecessIntervencao_001.TabIndex = 192
        Me.opGerNecessIntervencao_001.TabStop = True
        Me.opGerNecessIntervencao_001.Text = "Não"
        Me.opGerNecessIntervencao_001.UseVisualStyleBackColor = False
        '
        'Frame11
        '
        Me.Frame11.BackColor = System.Drawing.SystemColors.Control
        Me.Frame11.Controls.Add(Me.opGerNecessAfastamento_001)
        Me.Frame11.Controls.Add(Me.opGerNecessAfastamento_000)
        Me.Frame11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame11.Location = New System.Drawing.Point(192, 92)
        Me.Frame11.Name = "Frame11"
        Me.Frame11.Size = New System.Drawing.Size(169, 37)
        Me.Frame11.TabIndex = 188
        Me.Frame11.TabStop = False
        Me.Frame11.Text = "Necessidade de Afastamento"
        '
        'opGerNecessAfastamento_001
        '
        Me.opGerNecessAfastamento_001.BackColor = System.Drawing.SystemColors.Control
        Me.opGerNecessAfastamento_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opGerNecessAfastamento_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opGerNecessAfastamento_001.Location = New System.Drawing.Point(92, 16)
        Me.opGerNecessAfastamento_001.Name = "opGerNecessAfastamento_001"
        Me.opGerNecessAfastamento_001.Size = New System.Drawing.Size(50, 16)
        Me.opGerNecessAfastamento_001.TabIndex = 190
        Me.opGerNecessAfastamento_001.TabStop = True
        Me.opGerNecessAfastamento_001.Text = "Não"
        Me.opGerNecessAfastamento_001.UseVisualStyleBackColor = False
        '
        'opGerNecessAfastamento_000
        '
        Me.opGerNecessAfastamento_000.BackColor = System.Drawing.SystemColors.Control
        Me.opGerNecessAfastamento_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opGerNecessAfastamento_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opGerNecessAfastamento_000.Location = New System.Drawing.Point(12, 16)
        Me.opGerNecessAfastamento_000.Name = "opGerNecessAfastamento_000"
        Me.opGerNecessAfastamento_000.Size = New System.Drawing.Size(53, 16)
        Me.opGerNecessAfastamento_000.TabIndex = 189
        Me.opGerNecessAfastamento_000.TabStop = True
        Me.opGerNecessAfastamento_000.Text = "Sim"
        Me.opGerNecessAfastamento_000.UseVisualStyleBackColor = False
        '
        'SSTab1_TabPage10
        '
        Me.SSTab1_TabPage10.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage10.Controls.Add(Me.Frame29)
        Me.SSTab1_TabPage10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage10.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage10.Name = "SSTab1_TabPage10"
        Me.SSTab1_TabPage10.Size = New System.Drawing.Size(952, 279)
        Me.SSTab1_TabPage10.TabIndex = 10
        Me.SSTab1_TabPage10.Text = "Acidentes"
        '
        'Frame29
        '
        Me.Frame29.BackColor = System.Drawing.SystemColors.Control
        Me.Frame29.Controls.Add(Me.frPotAcid)
        Me.Frame29.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame29.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame29.Location = New System.Drawing.Point(12, 40)
        Me.Frame29.Name = "Frame29"
        Me.Frame29.Size = New System.Drawing.Size(357, 145)
        Me.Frame29.TabIndex = 174
        Me.Frame29.TabStop = False
        '
        'frPotAcid
        '
        Me.frPotAcid.BackColor = System.Drawing.SystemColors.Control
        Me.frPotAcid.Controls.Add(Me.opPotAcid_002)
        Me.frPotAcid.Controls.Add(Me.opPotAcid_001)
        Me.frPotAcid.Controls.Add(Me.opPotAcid_000)
        Me.frPotAcid.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frPotAcid.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frPotAcid.Location = New System.Drawing.Point(24, 24)
        Me.frPotAcid.Name = "frPotAcid"
        Me.frPotAcid.Size = New System.Drawing.Size(181, 97)
        Me.frPotAcid.TabIndex = 207
        Me.frPotAcid.TabStop = False
        Me.frPotAcid.Text = "Potencial de Acidente"
        '
        'opPotAcid_002
        '
        Me.opPotAcid_002.BackColor = System.Drawing.SystemColors.Control
        Me.opPotAcid_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opPotAcid_002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opPotAcid_002.Location = New System.Drawing.Point(12, 68)
        Me.opPotAcid_002.Name = "opPotAcid_002"
        Me.opPotAcid_002.Size = New System.Drawing.Size(66, 18)
        Me.opPotAcid_002.TabIndex = 210
        Me.opPotAcid_002.TabStop = True
        Me.opPotAcid_002.Text = "Grande"
        Me.opPotAcid_002.UseVisualStyleBackColor = False
        '
        'opPotAcid_001
        '
        Me.opPotAcid_001.BackColor = System.Drawing.SystemColors.Control
        Me.opPotAcid_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opPotAcid_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opPotAcid_001.Location = New System.Drawing.Point(12, 44)
        Me.opPotAcid_001.Name = "opPotAcid_001"
        Me.opPotAcid_001.Size = New System.Drawing.Size(58, 18)
        Me.opPotAcid_001.TabIndex = 209
        Me.opPotAcid_001.TabStop = True
        Me.opPotAcid_001.Text = "Médio"
        Me.opPotAcid_001.UseVisualStyleBackColor = False
        '
        'opPotAcid_000
        '
        Me.opPotAcid_000.BackColor = System.Drawing.SystemColors.Control
        Me.opPotAcid_000.Checked = True
        Me.opPotAcid_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opPotAcid_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opPotAcid_000.Location = New System.Drawing.Point(12, 20)
        Me.opPotAcid_000.Name = "opPotAcid_000"
        Me.opPotAcid_000.Size = New System.Drawing.Size(78, 18)
        Me.opPotAcid_000.TabIndex = 208
        Me.opPotAcid_000.TabStop = True
        Me.opPotAcid_000.Text = "Pequeno"
        Me.opPotAcid_000.UseVisualStyleBackColor = False
        '
        'SSTab1_TabPage11
        '
        Me.SSTab1_TabPage11.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage11.Controls.Add(Me.frMonitoracao)
        Me.SSTab1_TabPage11.Controls.Add(Me.Frame30)
        Me.SSTab1_TabPage11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage11.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage11.Name = "SSTab1_TabPage11"
        Me.SSTab1_TabPage11.Size = New System.Drawing.Size(952, 279)
        Me.SSTab1_TabPage11.TabIndex = 11
        Me.SSTab1_TabPage11.Text = "Causa"
        '
        'frMonitoracao
        '
        Me.frMonitoracao.BackColor = System.Drawing.SystemColors.Control
        Me.frMonitoracao.Controls.Add(Me.Frame15)
        Me.frMonitoracao.Controls.Add(Me.txedtIniMonitoracao)
        Me.frMonitoracao.Controls.Add(Me.txedtFimMonitoracao)
        Me.frMonitoracao.Controls.Add(Me.Label46)
        Me.frMonitoracao.Controls.Add(Me.Label45)
        Me.frMonitoracao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frMonitoracao.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frMonitoracao.Location = New System.Drawing.Point(556, 32)
        Me.frMonitoracao.Name = "frMonitoracao"
        Me.frMonitoracao.Size = New System.Drawing.Size(157, 153)
        Me.frMonitoracao.TabIndex = 62
        Me.frMonitoracao.TabStop = False
        Me.frMonitoracao.Text = "Monitoração (eSocial)"
        Me.frMonitoracao.Visible = False
        '
        'Frame15
        '
        Me.Frame15.BackColor = System.Drawing.SystemColors.Control
        Me.Frame15.Controls.Add(Me.chkMonitBiologica)
        Me.Frame15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame15.Location = New System.Drawing.Point(8, 16)
        Me.Frame15.Name = "Frame15"
        Me.Frame15.Size = New System.Drawing.Size(141, 33)
        Me.Frame15.TabIndex = 67
        Me.Frame15.TabStop = False
        '
        'chkMonitBiologica
        '
        Me.chkMonitBiologica.BackColor = System.Drawing.SystemColors.Control
        Me.chkMonitBiologica.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkMonitBiologica.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkMonitBiologica.Location = New System.Drawing.Point(5, 12)
        Me.chkMonitBiologica.Name = "chkMonitBiologica"
        Me.chkMonitBiologica.Size = New System.Drawing.Size(133, 16)
        Me.chkMonitBiologica.TabIndex = 68
        Me.chkMonitBiologica.Text = "Monitoração do Risco"
        Me.ToolTip1.SetToolTip(Me.chkMonitBiologica, "Utilizado para a composição da monitoração do ASO do eSocial.")
        Me.chkMonitBiologica.UseVisualStyleBackColor = False
        '
        'txedtIniMonitoracao
        '
        Me.txedtIniMonitoracao.AllowPromptAsInput = False
        Me.txedtIniMonitoracao.ClipMode = VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
        Me.txedtIniMonitoracao.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.txedtIniMonitoracao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txedtIniMonitoracao.HidePromptOnLeave = True
        Me.txedtIniMonitoracao.Location = New System.Drawing.Point(16, 76)
        Me.txedtIniMonitoracao.Mask = "##/##/####"
        Me.txedtIniMonitoracao.Name = "txedtIniMonitoracao"
        Me.txedtIniMonitoracao.ResetOnPrompt = False
        Me.txedtIniMonitoracao.ResetOnSpace = False
        Me.txedtIniMonitoracao.Size = New System.Drawing.Size(89, 20)
        Me.txedtIniMonitoracao.TabIndex = 63
        Me.txedtIniMonitoracao.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'txedtFimMonitoracao
        '
        Me.txedtFimMonitoracao.AllowPromptAsInput = False
        Me.txedtFimMonitoracao.ClipMode = VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
        Me.txedtFimMonitoracao.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.txedtFimMonitoracao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txedtFimMonitoracao.HidePromptOnLeave = True
        Me.txedtFimMonitoracao.Location = New System.Drawing.Point(16, 120)
        Me.txedtFimMonitoracao.Mask = "##/##/####"
        Me.txedtFimMonitoracao.Name = "txedtFimMonitoracao"
        Me.txedtFimMonitoracao.ResetOnPrompt = False
        Me.txedtFimMonitoracao.ResetOnSpace = False
        Me.txedtFimMonitoracao.Size = New System.Drawing.Size(89, 20)
        Me.txedtFimMonitoracao.TabIndex = 65
        Me.txedtFimMonitoracao.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'Label46
        '
        Me.Label46.Appearance = VBLibrary.VB6AppearanceConstants.vbFlat
        Me.Label46.AutoSize = True
        Me.Label46.BackColor = System.Drawing.SystemColors.Window
        Me.Label46.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label46.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label46.Location = New System.Drawing.Point(13, 104)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(91, 13)
        Me.Label46.TabIndex = 66
        Me.Label46.Text = "Final Monitoração"
        '
        'Label45
        '
        Me.Label45.Appearance = VBLibrary.VB6AppearanceConstants.vbFlat
        Me.Label45.AutoSize = True
        Me.Label45.BackColor = System.Drawing.SystemColors.Window
        Me.Label45.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label45.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label45.Location = New System.Drawing.Point(13, 60)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(96, 13)
        Me.Label45.TabIndex = 64
        Me.Label45.Text = "Início Monitoração"
        '
        'Frame30
        '
        Me.Frame30.BackColor = System.Drawing.SystemColors.Control
        Me.Frame30.Controls.Add(Me.txCausaRisco)
        Me.Frame30.Controls.Add(Me.Label1)
        Me.Frame30.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame30.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame30.Location = New System.Drawing.Point(12, 12)
        Me.Frame30.Name = "Frame30"
        Me.Frame30.Size = New System.Drawing.Size(929, 245)
        Me.Frame30.TabIndex = 175
        Me.Frame30.TabStop = False
        '
        'txCausaRisco
        '
        Me.txCausaRisco.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txCausaRisco.Location = New System.Drawing.Point(16, 20)
        Me.txCausaRisco.MaxLength = 1480
        Me.txCausaRisco.Multiline = True
        Me.txCausaRisco.Name = "txCausaRisco"
        Me.txCausaRisco.ScrollBars = VBLibrary.VBRUN.ScrollBarConstants.vbVertical
        Me.txCausaRisco.Size = New System.Drawing.Size(897, 213)
        Me.txCausaRisco.TabIndex = 176
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(0, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(82, 13)
        Me.Label1.TabIndex = 177
        Me.Label1.Text = "Causa do Risco"
        '
        'SSTab1_TabPage12
        '
        Me.SSTab1_TabPage12.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage12.Controls.Add(Me.Frame31)
        Me.SSTab1_TabPage12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage12.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage12.Name = "SSTab1_TabPage12"
        Me.SSTab1_TabPage12.Size = New System.Drawing.Size(952, 279)
        Me.SSTab1_TabPage12.TabIndex = 12
        Me.SSTab1_TabPage12.Text = "Observação"
        '
        'Frame31
        '
        Me.Frame31.BackColor = System.Drawing.SystemColors.Control
        Me.Frame31.Controls.Add(Me.txObserv)
        Me.Frame31.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame31.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame31.Location = New System.Drawing.Point(12, 12)
        Me.Frame31.Name = "Frame31"
        Me.Frame31.Size = New System.Drawing.Size(929, 245)
        Me.Frame31.TabIndex = 211
        Me.Frame31.TabStop = False
        Me.Frame31.Text = "Observação"
        '
        'txObserv
        '
        Me.txObserv.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txObserv.Location = New System.Drawing.Point(16, 20)
        Me.txObserv.MaxLength = 1480
        Me.txObserv.Multiline = True
        Me.txObserv.Name = "txObserv"
        Me.txObserv.ScrollBars = VBLibrary.VBRUN.ScrollBarConstants.vbVertical
        Me.txObserv.Size = New System.Drawing.Size(897, 213)
        Me.txObserv.TabIndex = 212
        '
        'SSTab1_TabPage13
        '
        Me.SSTab1_TabPage13.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage13.Controls.Add(Me.Frame32)
        Me.SSTab1_TabPage13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage13.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage13.Name = "SSTab1_TabPage13"
        Me.SSTab1_TabPage13.Size = New System.Drawing.Size(952, 279)
        Me.SSTab1_TabPage13.TabIndex = 13
        Me.SSTab1_TabPage13.Text = "EPI´s/EPC´s Associados"
        '
        'Frame32
        '
        Me.Frame32.BackColor = System.Drawing.SystemColors.Control
        Me.Frame32.Controls.Add(Me.cmdExclui)
        Me.Frame32.Controls.Add(Me.cmdInclui)
        Me.Frame32.Controls.Add(Me.grEquip)
        Me.Frame32.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame32.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame32.Location = New System.Drawing.Point(12, 12)
        Me.Frame32.Name = "Frame32"
        Me.Frame32.Size = New System.Drawing.Size(921, 245)
        Me.Frame32.TabIndex = 213
        Me.Frame32.TabStop = False
        Me.Frame32.Text = "EPI's Associados"
        '
        'cmdExclui
        '
        Me.cmdExclui.BackColor = System.Drawing.SystemColors.Control
        Me.cmdExclui.Enabled = False
        Me.cmdExclui.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdExclui.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdExclui.Location = New System.Drawing.Point(840, 216)
        Me.cmdExclui.Name = "cmdExclui"
        Me.cmdExclui.Size = New System.Drawing.Size(73, 22)
        Me.cmdExclui.TabIndex = 215
        Me.cmdExclui.TabStop = False
        Me.cmdExclui.Text = "&Exclui"
        Me.cmdExclui.UseVisualStyleBackColor = False
        '
        'cmdInclui
        '
        Me.cmdInclui.BackColor = System.Drawing.SystemColors.Control
        Me.cmdInclui.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdInclui.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdInclui.Location = New System.Drawing.Point(760, 216)
        Me.cmdInclui.Name = "cmdInclui"
        Me.cmdInclui.Size = New System.Drawing.Size(73, 22)
        Me.cmdInclui.TabIndex = 214
        Me.cmdInclui.Text = "&Inclui"
        Me.cmdInclui.UseVisualStyleBackColor = False
        '
        'grEquip
        '
        Me.grEquip.AllowBigSelection = False
        Me.grEquip.AllowUserResizing = VBLibrary.MSFlexGridLib.AllowUserResizeSettings.flexResizeColumns
        Me.grEquip.Appearance = VBLibrary.MSFlexGridLib.AppearanceSettings.flexFlat
        Me.grEquip.BackColorBkg = System.Drawing.Color.Empty
        Me.grEquip.BackColorFixed = System.Drawing.Color.Empty
        Me.grEquip.BackColorSel = System.Drawing.Color.Empty
        Me.grEquip.BorderStyle = VBLibrary.MSFlexGridLib.BorderStyleSettings.flexBorderNone
        Me.grEquip.Cols = 3
        Me.grEquip.FixedCols = 0
        Me.grEquip.FocusRect = VBLibrary.MSFlexGridLib.FocusRectSettings.flexFocusHeavy
        Me.grEquip.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grEquip.ForeColorFixed = System.Drawing.Color.Empty
        Me.grEquip.ForeColorSel = System.Drawing.Color.Empty
        Me.grEquip.FormatString = Nothing
        Me.grEquip.GridColor = System.Drawing.Color.Empty
        Me.grEquip.GridColorFixed = System.Drawing.Color.Empty
        Me.grEquip.GridLines = VBLibrary.MSFlexGridLib.GridLineSettings.flexGridNone
        Me.grEquip.GridLinesFixed = VBLibrary.MSFlexGridLib.GridLineSettings.flexGridNone
        Me.grEquip.GridLineWidth = CType(0, Short)
        Me.grEquip.HighLight = VBLibrary.MSFlexGridLib.HighLightSettings.flexHighlightWithFocus
        Me.grEquip.Location = New System.Drawing.Point(12, 20)
        Me.grEquip.Name = "grEquip"
        Me.grEquip.Redraw = False
        Me.grEquip.Rows = 3
        Me.grEquip.SelectionMode = VBLibrary.MSFlexGridLib.SelectionModeSettings.flexSelectionByRow
        Me.grEquip.Size = New System.Drawing.Size(899, 189)
        Me.grEquip.TabIndex = 216
        Me.grEquip.WordWrap = True
        '
        'SSTab1_TabPage14
        '
        Me.SSTab1_TabPage14.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage14.Controls.Add(Me.Label44)
        Me.SSTab1_TabPage14.Controls.Add(Me.grExame)
        Me.SSTab1_TabPage14.Controls.Add(Me.cmdIncluiExame)
        Me.SSTab1_TabPage14.Controls.Add(Me.cmdExcluiExame)
        Me.SSTab1_TabPage14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage14.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage14.Name = "SSTab1_TabPage14"
        Me.SSTab1_TabPage14.Size = New System.Drawing.Size(952, 279)
        Me.SSTab1_TabPage14.TabIndex = 14
        Me.SSTab1_TabPage14.Text = "EA"
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.BackColor = System.Drawing.SystemColors.Control
        Me.Label44.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label44.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label44.Location = New System.Drawing.Point(5, 8)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(101, 13)
        Me.Label44.TabIndex = 59
        Me.Label44.Text = "Exames Associados"
        '
        'grExame
        '
        Me.grExame.AllowBigSelection = False
        Me.grExame.AllowUserResizing = VBLibrary.MSFlexGridLib.AllowUserResizeSettings.flexResizeColumns
        Me.grExame.Appearance = VBLibrary.MSFlexGridLib.AppearanceSettings.flexFlat
        Me.grExame.BackColorBkg = System.Drawing.Color.Empty
        Me.grExame.BackColorFixed = System.Drawing.Color.Empty
        Me.grExame.BackColorSel = System.Drawing.Color.Empty
        Me.grExame.BorderStyle = VBLibrary.MSFlexGridLib.BorderStyleSettings.flexBorderNone
        Me.grExame.Cols = 3
        Me.grExame.FixedCols = 0
        Me.grExame.FocusRect = VBLibrary.MSFlexGridLib.FocusRectSettings.flexFocusHeavy
        Me.grExame.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grExame.ForeColorFixed = System.Drawing.Color.Empty
        Me.grExame.ForeColorSel = System.Drawing.Color.Empty
        Me.grExame.FormatString = Nothing
        Me.grExame.GridColor = System.Drawing.Color.Empty
        Me.grExame.GridColorFixed = System.Drawing.Color.Empty
        Me.grExame.GridLines = VBLibrary.MSFlexGridLib.GridLineSettings.flexGridNone
        Me.grExame.GridLinesFixed = VBLibrary.MSFlexGridLib.GridLineSettings.flexGridNone
        Me.grExame.GridLineWidth = CType(0, Short)
        Me.grExame.HighLight = VBLibrary.MSFlexGridLib.HighLightSettings.flexHighlightWithFocus
        Me.grExame.Location = New System.Drawing.Point(8, 24)
        Me.grExame.Name = "grExame"
        Me.grExame.Redraw = False
        Me.grExame.Rows = 3
        Me.grExame.SelectionMode = VBLibrary.MSFlexGridLib.SelectionModeSettings.flexSelectionByRow
        Me.grExame.Size = New System.Drawing.Size(533, 185)
        Me.grExame.TabIndex = 58
        Me.grExame.WordWrap = True
        '
        'cmdIncluiExame
        '
        Me.cmdIncluiExame.BackColor = System.Drawing.SystemColors.Control
        Me.cmdIncluiExame.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdIncluiExame.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdIncluiExame.Location = New System.Drawing.Point(552, 184)
        Me.cmdIncluiExame.Name = "cmdIncluiExame"
        Me.cmdIncluiExame.Size = New System.Drawing.Size(73, 22)
        Me.cmdIncluiExame.TabIndex = 60
        Me.cmdIncluiExame.Text = "&Inclui"
        Me.cmdIncluiExame.UseVisualStyleBackColor = False
        '
        'cmdExcluiExame
        '
        Me.cmdExcluiExame.BackColor = System.Drawing.SystemColors.Control
        Me.cmdExcluiExame.Enabled = False
        Me.cmdExcluiExame.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdExcluiExame.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdExcluiExame.Location = New System.Drawing.Point(552, 152)
        Me.cmdExcluiExame.Name = "cmdExcluiExame"
        Me.cmdExcluiExame.Size = New System.Drawing.Size(73, 22)
        Me.cmdExcluiExame.TabIndex = 61
        Me.cmdExcluiExame.TabStop = False
        Me.cmdExcluiExame.Text = "&Exclui"
        Me.cmdExcluiExame.UseVisualStyleBackColor = False
        '
        'SSTab1_TabPage15
        '
        Me.SSTab1_TabPage15.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage15.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage15.Name = "SSTab1_TabPage15"
        Me.SSTab1_TabPage15.Size = New System.Drawing.Size(952, 279)
        Me.SSTab1_TabPage15.TabIndex = 15
        Me.SSTab1_TabPage15.Text = "R1"
        '
        'SSTab1_TabPage16
        '
        Me.SSTab1_TabPage16.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage16.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage16.Name = "SSTab1_TabPage16"
        Me.SSTab1_TabPage16.Size = New System.Drawing.Size(952, 279)
        Me.SSTab1_TabPage16.TabIndex = 16
        Me.SSTab1_TabPage16.Text = "R2"
        '
        'SSTab1_TabPage17
        '
        Me.SSTab1_TabPage17.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage17.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage17.Name = "SSTab1_TabPage17"
        Me.SSTab1_TabPage17.Size = New System.Drawing.Size(952, 279)
        Me.SSTab1_TabPage17.TabIndex = 17
        Me.SSTab1_TabPage17.Text = "R3"
        '
        'cmdPLst_001
        '
        Me.cmdPLst_001.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPLst_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPLst_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPLst_001.Location = New System.Drawing.Point(303, 195)
        Me.cmdPLst_001.Name = "cmdPLst_001"
        Me.cmdPLst_001.Picture = CType(resources.GetObject("cmdPLst_001.Picture"), System.Drawing.Image)
        Me.cmdPLst_001.Size = New System.Drawing.Size(24, 22)
        Me.cmdPLst_001.TabIndex = 10
        Me.cmdPLst_001.Text = "..."
        Me.cmdPLst_001.UseVisualStyleBackColor = False
        '
        'frAbrangencia
        '
        Me.frAbrangencia.BackColor = System.Drawing.SystemColors.Control
        Me.frAbrangencia.Controls.Add(Me.opAbrangCargo_002)
        Me.frAbrangencia.Controls.Add(Me.opAbrangCargo_001)
        Me.frAbrangencia.Controls.Add(Me.opAbrangCargo_000)
        Me.frAbrangencia.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frAbrangencia.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frAbrangencia.Location = New System.Drawing.Point(12, 136)
        Me.frAbrangencia.Name = "frAbrangencia"
        Me.frAbrangencia.Size = New System.Drawing.Size(325, 38)
        Me.frAbrangencia.TabIndex = 20
        Me.frAbrangencia.TabStop = False
        Me.frAbrangencia.Text = "Abrangência Cargo"
        '
        'opAbrangCargo_002
        '
        Me.opAbrangCargo_002.BackColor = System.Drawing.SystemColors.Control
        Me.opAbrangCargo_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opAbrangCargo_002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opAbrangCargo_002.Location = New System.Drawing.Point(264, 16)
        Me.opAbrangCargo_002.Name = "opAbrangCargo_002"
        Me.opAbrangCargo_002.Size = New System.Drawing.Size(58, 17)
        Me.opAbrangCargo_002.TabIndex = 52
        Me.opAbrangCargo_002.TabStop = True
        Me.opAbrangCargo_002.Text = "GHE"
        Me.ToolTip1.SetToolTip(Me.opAbrangCargo_002, "Grupo Semelhante de Exposição")
        Me.opAbrangCargo_002.UseVisualStyleBackColor = False
        '
        'opAbrangCargo_001
        '
        Me.opAbrangCargo_001.BackColor = System.Drawing.SystemColors.Control
        Me.opAbrangCargo_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opAbrangCargo_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opAbrangCargo_001.Location = New System.Drawing.Point(140, 16)
        Me.opAbrangCargo_001.Name = "opAbrangCargo_001"
        Me.opAbrangCargo_001.Size = New System.Drawing.Size(114, 17)
        Me.opAbrangCargo_001.TabIndex = 4
        Me.opAbrangCargo_001.TabStop = True
        Me.opAbrangCargo_001.Text = "Cargos em Geral"
        Me.opAbrangCargo_001.UseVisualStyleBackColor = False
        '
        'opAbrangCargo_000
        '
        Me.opAbrangCargo_000.BackColor = System.Drawing.SystemColors.Control
        Me.opAbrangCargo_000.Checked = True
        Me.opAbrangCargo_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opAbrangCargo_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opAbrangCargo_000.Location = New System.Drawing.Point(12, 16)
        Me.opAbrangCargo_000.Name = "opAbrangCargo_000"
        Me.opAbrangCargo_000.Size = New System.Drawing.Size(118, 17)
        Me.opAbrangCargo_000.TabIndex = 3
        Me.opAbrangCargo_000.TabStop = True
        Me.opAbrangCargo_000.Text = "Cargo Específico"
        Me.opAbrangCargo_000.UseVisualStyleBackColor = False
        '
        'txCodRisco
        '
        Me.txCodRisco.Enabled = False
        Me.txCodRisco.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txCodRisco.Location = New System.Drawing.Point(236, 196)
        Me.txCodRisco.MaxLength = 5
        Me.txCodRisco.Name = "txCodRisco"
        Me.txCodRisco.Size = New System.Drawing.Size(63, 20)
        Me.txCodRisco.TabIndex = 9
        '
        'cbGrupoRisco
        '
        Me.cbGrupoRisco.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbGrupoRisco.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbGrupoRisco.Location = New System.Drawing.Point(12, 192)
        Me.cbGrupoRisco.Name = "cbGrupoRisco"
        Me.cbGrupoRisco.Size = New System.Drawing.Size(209, 21)
        Me.cbGrupoRisco.Style = VBLibrary.VBRUN.ComboBoxConstants.vbComboDropdownList
        Me.cbGrupoRisco.TabIndex = 7
        '
        'cmdPLst_000
        '
        Me.cmdPLst_000.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPLst_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPLst_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPLst_000.Location = New System.Drawing.Point(443, 107)
        Me.cmdPLst_000.Name = "cmdPLst_000"
        Me.cmdPLst_000.Picture = CType(resources.GetObject("cmdPLst_000.Picture"), System.Drawing.Image)
        Me.cmdPLst_000.Size = New System.Drawing.Size(24, 22)
        Me.cmdPLst_000.TabIndex = 2
        Me.cmdPLst_000.Text = "..."
        Me.cmdPLst_000.UseVisualStyleBackColor = False
        '
        'txCodLotacao
        '
        Me.txCodLotacao.Enabled = False
        Me.txCodLotacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txCodLotacao.Location = New System.Drawing.Point(304, 108)
        Me.txCodLotacao.Name = "txCodLotacao"
        Me.txCodLotacao.Size = New System.Drawing.Size(137, 20)
        Me.txCodLotacao.TabIndex = 1
        '
        'cbFilial
        '
        Me.cbFilial.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbFilial.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbFilial.Location = New System.Drawing.Point(12, 109)
        Me.cbFilial.Name = "cbFilial"
        Me.cbFilial.Size = New System.Drawing.Size(81, 21)
        Me.cbFilial.Style = VBLibrary.VBRUN.ComboBoxConstants.vbComboDropdownList
        Me.cbFilial.TabIndex = 0
        '
        'PL1
        '
        Me.PL1.BackColor = System.Drawing.SystemColors.Control
        Me.PL1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PL1.InvisibleAtRuntime = True
        Me.PL1.KeyPreview = True
        Me.PL1.Location = New System.Drawing.Point(844, 536)
        Me.PL1.Name = "PL1"
        Me.PL1.Size = New System.Drawing.Size(22, 22)
        Me.PL1.TabIndex = 218
        '
        'txeData
        '
        Me.txeData.AllowPromptAsInput = False
        Me.txeData.ClipMode = VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
        Me.txeData.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.txeData.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txeData.HidePromptOnLeave = True
        Me.txeData.Location = New System.Drawing.Point(868, 188)
        Me.txeData.Mask = "##/##/####"
        Me.txeData.Name = "txeData"
        Me.txeData.ResetOnPrompt = False
        Me.txeData.ResetOnSpace = False
        Me.txeData.Size = New System.Drawing.Size(85, 20)
        Me.txeData.TabIndex = 8
        Me.txeData.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        '
        'CRTBAR1
        '
        Me.CRTBAR1.Align = VBLibrary.VBRUN.AlignConstants.vbAlignTop
        Me.CRTBAR1.BackColor = System.Drawing.SystemColors.Control
        Me.CRTBAR1.Dock = System.Windows.Forms.DockStyle.Top
        Me.CRTBAR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CRTBAR1.Location = New System.Drawing.Point(0, 49)
        Me.CRTBAR1.Name = "CRTBAR1"
        Me.CRTBAR1.Size = New System.Drawing.Size(975, 39)
        Me.CRTBAR1.TabIndex = 50
        '
        'frCargoNovo
        '
        Me.frCargoNovo.BackColor = System.Drawing.SystemColors.Control
        Me.frCargoNovo.Controls.Add(Me.cmdConfirmaGeral)
    End Sub
End Class
