Partial Class f76MapaRiscoEditaNew
    Inherits VBLibrary.VB6Form

    'ATENÇÃO: o procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.   
    'Não o modifique usando o editor de códigos.
<System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f76MapaRiscoEditaNew))
        Me.opLocalAmbiente_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opLocalAmbiente_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opLocalAmbiente_000.Location = New System.Drawing.Point(25, 26)
        Me.opLocalAmbiente_000.Name = "opLocalAmbiente_000"
        Me.opLocalAmbiente_000.Size = New System.Drawing.Size(86, 17)
        Me.opLocalAmbiente_000.TabIndex = 73
        Me.opLocalAmbiente_000.TabStop = True
        Me.opLocalAmbiente_000.Text = "Empregador"
        Me.opLocalAmbiente_000.UseVisualStyleBackColor = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Blue
        Me.Label6.Location = New System.Drawing.Point(512, -16)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(325, 13)
        Me.Label6.TabIndex = 219
        Me.Label6.Text = "(Clique na aba desejada para buscar a descrição automaticamente)"
        '
        'SSTab2_TabPage1
        '
        Me.SSTab2_TabPage1.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab2_TabPage1.Controls.Add(Me.Label48)
        Me.SSTab2_TabPage1.Controls.Add(Me.txDescrRisco)
        Me.SSTab2_TabPage1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab2_TabPage1.Location = New System.Drawing.Point(4, 24)
        Me.SSTab2_TabPage1.Name = "SSTab2_TabPage1"
        Me.SSTab2_TabPage1.Size = New System.Drawing.Size(917, 113)
        Me.SSTab2_TabPage1.TabIndex = 1
        Me.SSTab2_TabPage1.Text = "Descrição do Risco"
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.BackColor = System.Drawing.SystemColors.Control
        Me.Label48.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label48.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label48.ForeColor = System.Drawing.Color.Blue
        Me.Label48.Location = New System.Drawing.Point(512, -16)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(325, 13)
        Me.Label48.TabIndex = 220
        Me.Label48.Text = "(Clique na aba desejada para buscar a descrição automaticamente)"
        '
        'txDescrRisco
        '
        Me.txDescrRisco.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txDescrRisco.Location = New System.Drawing.Point(12, 12)
        Me.txDescrRisco.MaxLength = 1480
        Me.txDescrRisco.Multiline = True
        Me.txDescrRisco.Name = "txDescrRisco"
        Me.txDescrRisco.ScrollBars = VBLibrary.VBRUN.ScrollBarConstants.vbVertical
        Me.txDescrRisco.Size = New System.Drawing.Size(901, 89)
        Me.txDescrRisco.TabIndex = 70
        '
        'SSTab2_TabPage2
        '
        Me.SSTab2_TabPage2.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab2_TabPage2.Controls.Add(Me.Label55)
        Me.SSTab2_TabPage2.Controls.Add(Me.txNomeAmbiente)
        Me.SSTab2_TabPage2.Controls.Add(Me.Label52)
        Me.SSTab2_TabPage2.Controls.Add(Me.Label49)
        Me.SSTab2_TabPage2.Controls.Add(Me.txDescrAmbiente)
        Me.SSTab2_TabPage2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab2_TabPage2.Location = New System.Drawing.Point(4, 24)
        Me.SSTab2_TabPage2.Name = "SSTab2_TabPage2"
        Me.SSTab2_TabPage2.Size = New System.Drawing.Size(917, 113)
        Me.SSTab2_TabPage2.TabIndex = 2
        Me.SSTab2_TabPage2.Text = "*Descrição do Ambiente (eSocial)"
        '
        'Label55
        '
        Me.Label55.Appearance = VBLibrary.VB6AppearanceConstants.vbFlat
        Me.Label55.BackColor = System.Drawing.SystemColors.Window
        Me.Label55.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label55.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label55.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label55.Location = New System.Drawing.Point(3, 27)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(124, 13)
        Me.Label55.TabIndex = 240
        Me.Label55.Text = "Descrição"
        '
        'txNomeAmbiente
        '
        Me.txNomeAmbiente.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txNomeAmbiente.Location = New System.Drawing.Point(98, 5)
        Me.txNomeAmbiente.MaxLength = 100
        Me.txNomeAmbiente.Name = "txNomeAmbiente"
        Me.txNomeAmbiente.Size = New System.Drawing.Size(817, 20)
        Me.txNomeAmbiente.TabIndex = 238
        '
        'Label52
        '
        Me.Label52.Appearance = VBLibrary.VB6AppearanceConstants.vbFlat
        Me.Label52.BackColor = System.Drawing.SystemColors.Window
        Me.Label52.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label52.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label52.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label52.Location = New System.Drawing.Point(2, 8)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(102, 13)
        Me.Label52.TabIndex = 239
        Me.Label52.Text = "Nome do Ambiente"
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.BackColor = System.Drawing.SystemColors.Control
        Me.Label49.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label49.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label49.ForeColor = System.Drawing.Color.Blue
        Me.Label49.Location = New System.Drawing.Point(512, -16)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(325, 13)
        Me.Label49.TabIndex = 221
        Me.Label49.Text = "(Clique na aba desejada para buscar a descrição automaticamente)"
        '
        'txDescrAmbiente
        '
        Me.txDescrAmbiente.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txDescrAmbiente.Location = New System.Drawing.Point(5, 43)
        Me.txDescrAmbiente.MaxLength = 999
        Me.txDescrAmbiente.Multiline = True
        Me.txDescrAmbiente.Name = "txDescrAmbiente"
        Me.txDescrAmbiente.ScrollBars = VBLibrary.VBRUN.ScrollBarConstants.vbVertical
        Me.txDescrAmbiente.Size = New System.Drawing.Size(908, 56)
        Me.txDescrAmbiente.TabIndex = 93
        '
        'Frame7
        '
        Me.Frame7.BackColor = System.Drawing.SystemColors.Control
        Me.Frame7.Controls.Add(Me.chkAposEsp)
        Me.Frame7.Controls.Add(Me.chkPeric)
        Me.Frame7.Controls.Add(Me.chkInsal)
        Me.Frame7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame7.Location = New System.Drawing.Point(576, 80)
        Me.Frame7.Name = "Frame7"
        Me.Frame7.Size = New System.Drawing.Size(357, 40)
        Me.Frame7.TabIndex = 97
        Me.Frame7.TabStop = False
        Me.Frame7.Text = "Insalubridade/Periculosidade/Aposentadoria Especial (eSocial)"
        Me.Frame7.Visible = False
        '
        'chkAposEsp
        '
        Me.chkAposEsp.BackColor = System.Drawing.SystemColors.Control
        Me.chkAposEsp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkAposEsp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkAposEsp.Location = New System.Drawing.Point(211, 19)
        Me.chkAposEsp.Name = "chkAposEsp"
        Me.chkAposEsp.Size = New System.Drawing.Size(142, 16)
        Me.chkAposEsp.TabIndex = 100
        Me.chkAposEsp.Text = "*Aposentadoria Especial"
        Me.chkAposEsp.UseVisualStyleBackColor = False
        '
        'chkPeric
        '
        Me.chkPeric.BackColor = System.Drawing.SystemColors.Control
        Me.chkPeric.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkPeric.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkPeric.Location = New System.Drawing.Point(107, 19)
        Me.chkPeric.Name = "chkPeric"
        Me.chkPeric.Size = New System.Drawing.Size(101, 16)
        Me.chkPeric.TabIndex = 99
        Me.chkPeric.Text = "*Periculosidade"
        Me.chkPeric.UseVisualStyleBackColor = False
        '
        'chkInsal
        '
        Me.chkInsal.BackColor = System.Drawing.SystemColors.Control
        Me.chkInsal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkInsal.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkInsal.Location = New System.Drawing.Point(7, 19)
        Me.chkInsal.Name = "chkInsal"
        Me.chkInsal.Size = New System.Drawing.Size(93, 16)
        Me.chkInsal.TabIndex = 98
        Me.chkInsal.Text = "Insalubridade"
        Me.chkInsal.UseVisualStyleBackColor = False
        '
        'frEpi
        '
        Me.frEpi.BackColor = System.Drawing.SystemColors.Control
        Me.frEpi.Controls.Add(Me.chkEpiNaoUsado)
        Me.frEpi.Controls.Add(Me.chkEPINA)
        Me.frEpi.Controls.Add(Me.chkEpiEficaz)
        Me.frEpi.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frEpi.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frEpi.Location = New System.Drawing.Point(12, 80)
        Me.frEpi.Name = "frEpi"
        Me.frEpi.Size = New System.Drawing.Size(464, 40)
        Me.frEpi.TabIndex = 81
        Me.frEpi.TabStop = False
        '
        'chkEpiNaoUsado
        '
        Me.chkEpiNaoUsado.BackColor = System.Drawing.SystemColors.Control
        Me.chkEpiNaoUsado.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkEpiNaoUsado.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkEpiNaoUsado.Location = New System.Drawing.Point(351, 16)
        Me.chkEpiNaoUsado.Name = "chkEpiNaoUsado"
        Me.chkEpiNaoUsado.Size = New System.Drawing.Size(94, 16)
        Me.chkEpiNaoUsado.TabIndex = 84
        Me.chkEpiNaoUsado.Text = "*Não Utilizado"
        Me.chkEpiNaoUsado.UseVisualStyleBackColor = False
        '
        'chkEPINA
        '
        Me.chkEPINA.BackColor = System.Drawing.SystemColors.Control
        Me.chkEPINA.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkEPINA.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkEPINA.Location = New System.Drawing.Point(173, 16)
        Me.chkEPINA.Name = "chkEPINA"
        Me.chkEPINA.Size = New System.Drawing.Size(97, 16)
        Me.chkEPINA.TabIndex = 83
        Me.chkEPINA.Text = "*Não se Aplica"
        Me.chkEPINA.UseVisualStyleBackColor = False
        '
        'chkEpiEficaz
        '
        Me.chkEpiEficaz.BackColor = System.Drawing.SystemColors.Control
        Me.chkEpiEficaz.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkEpiEficaz.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkEpiEficaz.Location = New System.Drawing.Point(19, 16)
        Me.chkEpiEficaz.Name = "chkEpiEficaz"
        Me.chkEpiEficaz.Size = New System.Drawing.Size(76, 16)
        Me.chkEpiEficaz.TabIndex = 82
        Me.chkEpiEficaz.Text = "EPI Eficaz"
        Me.chkEpiEficaz.UseVisualStyleBackColor = False
        '
        'frGerExp
        '
        Me.frGerExp.BackColor = System.Drawing.SystemColors.Control
        Me.frGerExp.Controls.Add(Me.opGerExp_000)
        Me.frGerExp.Controls.Add(Me.opGerExp_001)
        Me.frGerExp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frGerExp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frGerExp.Location = New System.Drawing.Point(12, 12)
        Me.frGerExp.Name = "frGerExp"
        Me.frGerExp.Size = New System.Drawing.Size(101, 57)
        Me.frGerExp.TabIndex = 78
        Me.frGerExp.TabStop = False
        Me.frGerExp.Text = "Exposição"
        '
        'opGerExp_000
        '
        Me.opGerExp_000.BackColor = System.Drawing.SystemColors.Control
        Me.opGerExp_000.Checked = True
        Me.opGerExp_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opGerExp_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opGerExp_000.Location = New System.Drawing.Point(9, 16)
        Me.opGerExp_000.Name = "opGerExp_000"
        Me.opGerExp_000.Size = New System.Drawing.Size(80, 16)
        Me.opGerExp_000.TabIndex = 80
        Me.opGerExp_000.TabStop = True
        Me.opGerExp_000.Text = "Eventual"
        Me.opGerExp_000.UseVisualStyleBackColor = False
        '
        'opGerExp_001
        '
        Me.opGerExp_001.BackColor = System.Drawing.SystemColors.Control
        Me.opGerExp_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opGerExp_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opGerExp_001.Location = New System.Drawing.Point(9, 36)
        Me.opGerExp_001.Name = "opGerExp_001"
        Me.opGerExp_001.Size = New System.Drawing.Size(86, 16)
        Me.opGerExp_001.TabIndex = 79
        Me.opGerExp_001.TabStop = True
        Me.opGerExp_001.Text = "Permanente"
        Me.opGerExp_001.UseVisualStyleBackColor = False
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.Label50)
        Me.Frame2.Controls.Add(Me.txIntensConcentracao)
        Me.Frame2.Controls.Add(Me.cmdPLst_002)
        Me.Frame2.Controls.Add(Me.txDenomTecnica)
        Me.Frame2.Controls.Add(Me.Label25)
        Me.Frame2.Controls.Add(Me.Label26)
        Me.Frame2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(120, 12)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Size = New System.Drawing.Size(589, 57)
        Me.Frame2.TabIndex = 32
        Me.Frame2.TabStop = False
        Me.Frame2.Text = "Perfil Profissiográfico Previdenciário"
        '
        'Label50
        '
        Me.Label50.BackColor = System.Drawing.SystemColors.Control
        Me.Label50.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label50.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label50.ForeColor = System.Drawing.Color.Blue
        Me.Label50.Location = New System.Drawing.Point(150, 13)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(118, 39)
        Me.Label50.TabIndex = 226
        Me.Label50.Text = "(Informe somente números ou separado por vírgula.)"
        '
        'txIntensConcentracao
        '
        Me.txIntensConcentracao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txIntensConcentracao.Location = New System.Drawing.Point(12, 32)
        Me.txIntensConcentracao.MaxLength = 40
        Me.txIntensConcentracao.Name = "txIntensConcentracao"
        Me.txIntensConcentracao.Size = New System.Drawing.Size(135, 20)
        Me.txIntensConcentracao.TabIndex = 35
        '
        'cmdPLst_002
        '
        Me.cmdPLst_002.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPLst_002.DisabledPicture = CType(resources.GetObject("cmdPLst_002.DisabledPicture"), System.Drawing.Image)
        Me.cmdPLst_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPLst_002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPLst_002.Location = New System.Drawing.Point(557, 31)
        Me.cmdPLst_002.Name = "cmdPLst_002"
        Me.cmdPLst_002.Picture = CType(resources.GetObject("cmdPLst_002.Picture"), System.Drawing.Image)
        Me.cmdPLst_002.Size = New System.Drawing.Size(24, 22)
        Me.cmdPLst_002.TabIndex = 34
        Me.cmdPLst_002.Text = "..."
        Me.cmdPLst_002.UseVisualStyleBackColor = False
        '
        'txDenomTecnica
        '
        Me.txDenomTecnica.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txDenomTecnica.Location = New System.Drawing.Point(271, 32)
        Me.txDenomTecnica.MaxLength = 50
        Me.txDenomTecnica.Name = "txDenomTecnica"
        Me.txDenomTecnica.Size = New System.Drawing.Size(281, 20)
        Me.txDenomTecnica.TabIndex = 33
        '
        'Label25
        '
        Me.Label25.Appearance = VBLibrary.VB6AppearanceConstants.vbFlat
        Me.Label25.AutoSize = True
        Me.Label25.BackColor = System.Drawing.SystemColors.Window
        Me.Label25.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label25.Location = New System.Drawing.Point(9, 16)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(138, 13)
        Me.Label25.TabIndex = 37
        Me.Label25.Text = "*Intensidade/Concentração"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.BackColor = System.Drawing.SystemColors.Control
        Me.Label26.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label26.Location = New System.Drawing.Point(268, 16)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(93, 13)
        Me.Label26.TabIndex = 36
        Me.Label26.Text = "*Técnica Utilizada"
        '
        'Frame6
        '
        Me.Frame6.BackColor = System.Drawing.SystemColors.Control
        Me.Frame6.Controls.Add(Me.chkRiscoElim)
        Me.Frame6.Controls.Add(Me.txeDataEliminacao)
        Me.Frame6.Controls.Add(Me.Label9)
        Me.Frame6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame6.Location = New System.Drawing.Point(834, 12)
        Me.Frame6.Name = "Frame6"
        Me.Frame6.Size = New System.Drawing.Size(99, 57)
        Me.Frame6.TabIndex = 94
        Me.Frame6.TabStop = False
        '
        'chkRiscoElim
        '
        Me.chkRiscoElim.BackColor = System.Drawing.SystemColors.Control
        Me.chkRiscoElim.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkRiscoElim.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkRiscoElim.Location = New System.Drawing.Point(12, 0)
        Me.chkRiscoElim.Name = "chkRiscoElim"
        Me.chkRiscoElim.Size = New System.Drawing.Size(60, 17)
        Me.chkRiscoElim.TabIndex = 101
        Me.chkRiscoElim.Text = "Risco"
        Me.chkRiscoElim.UseVisualStyleBackColor = False
        '
        'txeDataEliminacao
        '
        Me.txeDataEliminacao.AllowPromptAsInput = False
        Me.txeDataEliminacao.ClipMode = VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
        Me.txeDataEliminacao.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.txeDataEliminacao.Enabled = False
        Me.txeDataEliminacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txeDataEliminacao.HidePromptOnLeave = True
        Me.txeDataEliminacao.Location = New System.Drawing.Point(10, 31)
        Me.txeDataEliminacao.Mask = "##/##/####"
        Me.txeDataEliminacao.Name = "txeDataEliminacao"
        Me.txeDataEliminacao.ResetOnPrompt = False
        Me.txeDataEliminacao.ResetOnSpace = False
        Me.txeDataEliminacao.Size = New System.Drawing.Size(77, 20)
        Me.txeDataEliminacao.TabIndex = 95
        Me.txeDataEliminacao.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'Label9
        '
        Me.Label9.Appearance = VBLibrary.VB6AppearanceConstants.vbFlat
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.SystemColors.Window
        Me.Label9.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label9.Location = New System.Drawing.Point(7, 16)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(84, 13)
        Me.Label9.TabIndex = 96
        Me.Label9.Text = "Data Eliminação"
        '
        'Label20
        '
        Me.Label20.BackColor = System.Drawing.SystemColors.Control
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.Blue
        Me.Label20.Location = New System.Drawing.Point(352, 16)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(153, 45)
        Me.Label20.TabIndex = 31
        Me.Label20.Text = "Conjunto das Habilidades e/ou Conhecimentos desenvolvidos por este curso"
        '
        'SSTab1_TabPage1
        '
        Me.SSTab1_TabPage1.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage1.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage1.Name = "SSTab1_TabPage1"
        Me.SSTab1_TabPage1.Size = New System.Drawing.Size(952, 279)
        Me.SSTab1_TabPage1.TabIndex = 1
        Me.SSTab1_TabPage1.Text = "F-CF"
        '
        'SSTab1_TabPage2
        '
        Me.SSTab1_TabPage2.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage2.Controls.Add(Me.SSTab3)
        Me.SSTab1_TabPage2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage2.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage2.Name = "SSTab1_TabPage2"
        Me.SSTab1_TabPage2.Size = New System.Drawing.Size(952, 279)
        Me.SSTab1_TabPage2.TabIndex = 2
        Me.SSTab1_TabPage2.Text = "Físicos"
        '
        'SSTab3
        '
        Me.SSTab3.Controls.Add(Me.SSTab3_TabPage0)
        Me.SSTab3.Controls.Add(Me.SSTab3_TabPage1)
        Me.SSTab3.Controls.Add(Me.SSTab3_TabPage2)
        Me.SSTab3.Controls.Add(Me.SSTab3_TabPage3)
        Me.SSTab3.Controls.Add(Me.SSTab3_TabPage4)
        Me.SSTab3.Controls.Add(Me.SSTab3_TabPage5)
        Me.SSTab3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab3.ItemSize = New System.Drawing.Size(62, 20)
        Me.SSTab3.Location = New System.Drawing.Point(12, 20)
        Me.SSTab3.Multiline = True
        Me.SSTab3.Name = "SSTab3"
        Me.SSTab3.SelectedIndex = 0
        Me.SSTab3.ShowToolTips = True
        Me.SSTab3.Size = New System.Drawing.Size(934, 244)
        Me.SSTab3.SizeMode = System.Windows.Forms.TabSizeMode.FillToRight
        Me.SSTab3.Tab = CType(0, Short)
        Me.SSTab3.TabCaptionAlignment = System.Drawing.StringAlignment.Center
        Me.SSTab3.TabIndex = 102
        Me.SSTab3.TabMaxWidth = 0.0!
        '
        'SSTab3_TabPage0
        '
        Me.SSTab3_TabPage0.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab3_TabPage0.Controls.Add(Me.Frame21)
        Me.SSTab3_TabPage0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab3_TabPage0.Location = New System.Drawing.Point(4, 24)
        Me.SSTab3_TabPage0.Name = "SSTab3_TabPage0"
        Me.SSTab3_TabPage0.Size = New System.Drawing.Size(926, 216)
        Me.SSTab3_TabPage0.TabIndex = 0
        Me.SSTab3_TabPage0.Text = "Calor/Frio"
        '
        'Frame21
        '
        Me.Frame21.BackColor = System.Drawing.SystemColors.Control
        Me.Frame21.Controls.Add(Me.frCalor)
        Me.Frame21.Controls.Add(Me.Frame20)
        Me.Frame21.Controls.Add(Me.frFrio)
        Me.Frame21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame21.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame21.Location = New System.Drawing.Point(16, 8)
        Me.Frame21.Name = "Frame21"
        Me.Frame21.Size = New System.Drawing.Size(901, 197)
        Me.Frame21.TabIndex = 117
        Me.Frame21.TabStop = False
        '
        'frCalor
        '
        Me.frCalor.BackColor = System.Drawing.SystemColors.Control
        Me.frCalor.Controls.Add(Me.Frame3)
        Me.frCalor.Controls.Add(Me.Frame4)
        Me.frCalor.Controls.Add(Me.txTG)
        Me.frCalor.Controls.Add(Me.txTU)
        Me.frCalor.Controls.Add(Me.txIBUTG)
        Me.frCalor.Controls.Add(Me.Label12)
        Me.frCalor.Controls.Add(Me.Label13)
        Me.frCalor.Controls.Add(Me.Label14)
        Me.frCalor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frCalor.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frCalor.Location = New System.Drawing.Point(12, 24)
        Me.frCalor.Name = "frCalor"
        Me.frCalor.Size = New System.Drawing.Size(273, 145)
        Me.frCalor.TabIndex = 130
        Me.frCalor.TabStop = False
        Me.frCalor.Text = "Calor"
        '
        'Frame3
        '
        Me.Frame3.BackColor = System.Drawing.SystemColors.Control
        Me.Frame3.Controls.Add(Me.opCalorDesc_001)
        Me.Frame3.Controls.Add(Me.opCalorDesc_000)
        Me.Frame3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame3.Location = New System.Drawing.Point(20, 16)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.Size = New System.Drawing.Size(233, 37)
        Me.Frame3.TabIndex = 138
        Me.Frame3.TabStop = False
        Me.Frame3.Text = "Descanso"
        '
        'opCalorDesc_001
        '
        Me.opCalorDesc_001.BackColor = System.Drawing.SystemColors.Control
        Me.opCalorDesc_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opCalorDesc_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opCalorDesc_001.Location = New System.Drawing.Point(136, 16)
        Me.opCalorDesc_001.Name = "opCalorDesc_001"
        Me.opCalorDesc_001.Size = New System.Drawing.Size(90, 17)
        Me.opCalorDesc_001.TabIndex = 140
        Me.opCalorDesc_001.TabStop = True
        Me.opCalorDesc_001.Text = "Outro Local"
        Me.opCalorDesc_001.UseVisualStyleBackColor = False
        '
        'opCalorDesc_000
        '
        Me.opCalorDesc_000.BackColor = System.Drawing.SystemColors.Control
        Me.opCalorDesc_000.Checked = True
        Me.opCalorDesc_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opCalorDesc_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opCalorDesc_000.Location = New System.Drawing.Point(12, 16)
        Me.opCalorDesc_000.Name = "opCalorDesc_000"
        Me.opCalorDesc_000.Size = New System.Drawing.Size(120, 17)
        Me.opCalorDesc_000.TabIndex = 139
        Me.opCalorDesc_000.TabStop = True
        Me.opCalorDesc_000.Text = "Local de Trabalho"
        Me.opCalorDesc_000.UseVisualStyleBackColor = False
        '
        'Frame4
        '
        Me.Frame4.BackColor = System.Drawing.SystemColors.Control
        Me.Frame4.Controls.Add(Me.opCalorAtiv_002)
        Me.Frame4.Controls.Add(Me.opCalorAtiv_001)
        Me.Frame4.Controls.Add(Me.opCalorAtiv_000)
        Me.Frame4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame4.Location = New System.Drawing.Point(20, 56)
        Me.Frame4.Name = "Frame4"
        Me.Frame4.Size = New System.Drawing.Size(233, 38)
        Me.Frame4.TabIndex = 134
        Me.Frame4.TabStop = False
        Me.Frame4.Text = "Atividade"
        '
        'opCalorAtiv_002
        '
        Me.opCalorAtiv_002.BackColor = System.Drawing.SystemColors.Control
        Me.opCalorAtiv_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opCalorAtiv_002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opCalorAtiv_002.Location = New System.Drawing.Point(156, 16)
        Me.opCalorAtiv_002.Name = "opCalorAtiv_002"
        Me.opCalorAtiv_002.Size = New System.Drawing.Size(68, 17)
        Me.opCalorAtiv_002.TabIndex = 137
        Me.opCalorAtiv_002.TabStop = True
        Me.opCalorAtiv_002.Text = "Pesada"
        Me.opCalorAtiv_002.UseVisualStyleBackColor = False
        '
        'opCalorAtiv_001
        '
        Me.opCalorAtiv_001.BackColor = System.Drawing.SystemColors.Control
        Me.opCalorAtiv_001.Checked = True
        Me.opCalorAtiv_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opCalorAtiv_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opCalorAtiv_001.Location = New System.Drawing.Point(68, 16)
        Me.opCalorAtiv_001.Name = "opCalorAtiv_001"
        Me.opCalorAtiv_001.Size = New System.Drawing.Size(80, 17)
        Me.opCalorAtiv_001.TabIndex = 136
        Me.opCalorAtiv_001.TabStop = True
        Me.opCalorAtiv_001.Text = "Moderada"
        Me.opCalorAtiv_001.UseVisualStyleBackColor = False
        '
        'opCalorAtiv_000
        '
        Me.opCalorAtiv_000.BackColor = System.Drawing.SystemColors.Control
        Me.opCalorAtiv_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opCalorAtiv_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opCalorAtiv_000.Location = New System.Drawing.Point(8, 16)
        Me.opCalorAtiv_000.Name = "opCalorAtiv_000"
        Me.opCalorAtiv_000.Size = New System.Drawing.Size(56, 16)
        Me.opCalorAtiv_000.TabIndex = 135
        Me.opCalorAtiv_000.TabStop = True
        Me.opCalorAtiv_000.Text = "Leve"
        Me.opCalorAtiv_000.UseVisualStyleBackColor = False
        '
        'txTG
        '
        Me.txTG.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txTG.Location = New System.Drawing.Point(12, 117)
        Me.txTG.MaxLength = 40
        Me.txTG.Name = "txTG"
        Me.txTG.Size = New System.Drawing.Size(71, 20)
        Me.txTG.TabIndex = 133
        Me.txTG.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txTU
        '
        Me.txTU.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txTU.Location = New System.Drawing.Point(100, 117)
        Me.txTU.MaxLength = 40
        Me.txTU.Name = "txTU"
        Me.txTU.Size = New System.Drawing.Size(71, 20)
        Me.txTU.TabIndex = 132
        Me.txTU.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txIBUTG
        '
        Me.txIBUTG.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txIBUTG.Location = New System.Drawing.Point(188, 117)
        Me.txIBUTG.MaxLength = 40
        Me.txIBUTG.Name = "txIBUTG"
        Me.txIBUTG.Size = New System.Drawing.Size(71, 20)
        Me.txIBUTG.TabIndex = 131
        Me.txIBUTG.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.SystemColors.Control
        Me.Label12.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(9, 101)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(22, 13)
        Me.Label12.TabIndex = 143
        Me.Label12.Text = "TG"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.SystemColors.Control
        Me.Label13.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(97, 101)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(22, 13)
        Me.Label13.TabIndex = 142
        Me.Label13.Text = "TU"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.SystemColors.Control
        Me.Label14.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.Location = New System.Drawing.Point(185, 101)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(40, 13)
        Me.Label14.TabIndex = 141
        Me.Label14.Text = "IBUTG"
        '
        'Frame20
        '
        Me.Frame20.BackColor = System.Drawing.SystemColors.Control
        Me.Frame20.Controls.Add(Me.txFCNivMed)
        Me.Frame20.Controls.Add(Me.txFCNivToler)
        Me.Frame20.Controls.Add(Me.Label17)
        Me.Frame20.Controls.Add(Me.Label18)
        Me.Frame20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame20.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame20.Location = New System.Drawing.Point(702, 24)
        Me.Frame20.Name = "Frame20"
        Me.Frame20.Size = New System.Drawing.Size(175, 145)
        Me.Frame20.TabIndex = 125
        Me.Frame20.TabStop = False
        Me.Frame20.Text = "Geral (Comum aos dois riscos)"
        '
        'txFCNivMed
        '
        Me.txFCNivMed.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txFCNivMed.Location = New System.Drawing.Point(46, 48)
        Me.txFCNivMed.MaxLength = 40
        Me.txFCNivMed.Name = "txFCNivMed"
        Me.txFCNivMed.Size = New System.Drawing.Size(83, 20)
        Me.txFCNivMed.TabIndex = 127
        Me.txFCNivMed.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txFCNivToler
        '
        Me.txFCNivToler.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txFCNivToler.Location = New System.Drawing.Point(46, 96)
        Me.txFCNivToler.MaxLength = 40
        Me.txFCNivToler.Name = "txFCNivToler"
        Me.txFCNivToler.Size = New System.Drawing.Size(83, 20)
        Me.txFCNivToler.TabIndex = 126
        Me.txFCNivToler.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.SystemColors.Control
        Me.Label17.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label17.Location = New System.Drawing.Point(43, 32)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(81, 13)
        Me.Label17.TabIndex = 129
        Me.Label17.Text = "Níveis Medidos"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.SystemColors.Control
        Me.Label18.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label18.Location = New System.Drawing.Point(43, 80)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(88, 13)
        Me.Label18.TabIndex = 128
        Me.Label18.Text = "Níveis Tolerados"
        '
        'frFrio
        '
        Me.frFrio.BackColor = System.Drawing.SystemColors.Control
        Me.frFrio.Controls.Add(Me.chkFrioTrabCamFria)
        Me.frFrio.Controls.Add(Me.chkFrioMovMerc)
        Me.frFrio.Controls.Add(Me.txFrioTempMaxExp)
        Me.frFrio.Controls.Add(Me.txFrioTempMinDesc)
        Me.frFrio.Controls.Add(Me.Label3)
        Me.frFrio.Controls.Add(Me.Label47)
        Me.frFrio.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frFrio.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frFrio.Location = New System.Drawing.Point(320, 24)
        Me.frFrio.Name = "frFrio"
        Me.frFrio.Size = New System.Drawing.Size(353, 145)
        Me.frFrio.TabIndex = 118
        Me.frFrio.TabStop = False
        Me.frFrio.Text = "Frio"
        '
        'chkFrioTrabCamFria
        '
        Me.chkFrioTrabCamFria.BackColor = System.Drawing.SystemColors.Control
        Me.chkFrioTrabCamFria.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkFrioTrabCamFria.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkFrioTrabCamFria.Location = New System.Drawing.Point(12, 24)
        Me.chkFrioTrabCamFria.Name = "chkFrioTrabCamFria"
        Me.chkFrioTrabCamFria.Size = New System.Drawing.Size(209, 15)
        Me.chkFrioTrabCamFria.TabIndex = 122
        Me.chkFrioTrabCamFria.Text = "Trabalha no interior de câmara fria"
        Me.chkFrioTrabCamFria.UseVisualStyleBackColor = False
        '
        'chkFrioMovMerc
        '
        Me.chkFrioMovMerc.BackColor = System.Drawing.SystemColors.Control
        Me.chkFrioMovMerc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkFrioMovMerc.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkFrioMovMerc.Location = New System.Drawing.Point(12, 48)
        Me.chkFrioMovMerc.Name = "chkFrioMovMerc"
        Me.chkFrioMovMerc.Size = New System.Drawing.Size(325, 16)
        Me.chkFrioMovMerc.TabIndex = 121
        Me.chkFrioMovMerc.Text = "Movimenta mercadoria do ambiente quente (Normal) para o ambiente frio e vice-versa"
        Me.chkFrioMovMerc.UseVisualStyleBackColor = False
        '
        'txFrioTempMaxExp
        '
        Me.txFrioTempMaxExp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txFrioTempMaxExp.Location = New System.Drawing.Point(262, 80)
        Me.txFrioTempMaxExp.MaxLength = 40
        Me.txFrioTempMaxExp.Name = "txFrioTempMaxExp"
        Me.txFrioTempMaxExp.Size = New System.Drawing.Size(83, 20)
        Me.txFrioTempMaxExp.TabIndex = 120
        Me.txFrioTempMaxExp.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txFrioTempMinDesc
        '
        Me.txFrioTempMinDesc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txFrioTempMinDesc.Location = New System.Drawing.Point(262, 108)
        Me.txFrioTempMinDesc.MaxLength = 40
        Me.txFrioTempMinDesc.Name = "txFrioTempMinDesc"
        Me.txFrioTempMinDesc.Size = New System.Drawing.Size(83, 20)
        Me.txFrioTempMinDesc.TabIndex = 119
        Me.txFrioTempMinDesc.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(8, 84)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(144, 13)
        Me.Label3.TabIndex = 124
        Me.Label3.Text = "Tempo máximo de exposição"
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.BackColor = System.Drawing.SystemColors.Control
        Me.Label47.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label47.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label47.Location = New System.Drawing.Point(8, 112)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(238, 13)
        Me.Label47.TabIndex = 123
        Me.Label47.Text = "Tempo mínimo de descanso (fora da câmara fria)"
        '
        'SSTab3_TabPage1
        '
        Me.SSTab3_TabPage1.BackColor = System.Drawing.SystemColors.Control
    End Sub 'InitializeComponentPart2

End Class
