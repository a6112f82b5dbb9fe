Partial Class f76MapaRiscoEditaNew
	Inherits VBLibrary.VB6Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart3()
		Me.SSTab3_TabPage1.Controls.Add(Frame19)
		Me.SSTab3_TabPage1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.SSTab3_TabPage1.Location = New System.Drawing.Point(4, 24)
		Me.SSTab3_TabPage1.Name = "SSTab3_TabPage1"
		Me.SSTab3_TabPage1.Size = New System.Drawing.Size(926, 216)
		Me.SSTab3_TabPage1.TabIndex = 1
		Me.SSTab3_TabPage1.Text = "Ruído"
		Me.Frame19.BackColor = System.Drawing.SystemColors.Control
		Me.Frame19.Controls.Add(Frame1)
		Me.Frame19.Controls.Add(txFRNivMed)
		Me.Frame19.Controls.Add(txFRNivToler)
		Me.Frame19.Controls.Add(txFRNivMedMin)
		Me.Frame19.Controls.Add(txFRNivMedMax)
		Me.Frame19.Controls.Add(txeTempoExp)
		Me.Frame19.Controls.Add(Label11)
		Me.Frame19.Controls.Add(Label23)
		Me.Frame19.Controls.Add(Label24)
		Me.Frame19.Controls.Add(Label41)
		Me.Frame19.Controls.Add(Label42)
		Me.Frame19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame19.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame19.Location = New System.Drawing.Point(16, 16)
		Me.Frame19.Name = "Frame19"
		Me.Frame19.Size = New System.Drawing.Size(493, 169)
		Me.Frame19.TabIndex = 103
		Me.Frame19.TabStop = False
		Me.Frame1.BackColor = System.Drawing.SystemColors.Control
		Me.Frame1.Controls.Add(opRuidoImpacto_001)
		Me.Frame1.Controls.Add(opRuidoImpacto_000)
		Me.Frame1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame1.Location = New System.Drawing.Point(208, 16)
		Me.Frame1.Name = "Frame1"
		Me.Frame1.Size = New System.Drawing.Size(121, 37)
		Me.Frame1.TabIndex = 108
		Me.Frame1.TabStop = False
		Me.Frame1.Text = "Impacto"
		Me.opRuidoImpacto_001.BackColor = System.Drawing.SystemColors.Control
		Me.opRuidoImpacto_001.Checked = True
		Me.opRuidoImpacto_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.opRuidoImpacto_001.ForeColor = System.Drawing.SystemColors.ControlText
		Me.opRuidoImpacto_001.Location = New System.Drawing.Point(68, 15)
		Me.opRuidoImpacto_001.Name = "opRuidoImpacto_001"
		Me.opRuidoImpacto_001.Size = New System.Drawing.Size(48, 17)
		Me.opRuidoImpacto_001.TabIndex = 110
		Me.opRuidoImpacto_001.TabStop = True
		Me.opRuidoImpacto_001.Text = "Sim"
		Me.opRuidoImpacto_001.UseVisualStyleBackColor = False
		Me.opRuidoImpacto_000.BackColor = System.Drawing.SystemColors.Control
		Me.opRuidoImpacto_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.opRuidoImpacto_000.ForeColor = System.Drawing.SystemColors.ControlText
		Me.opRuidoImpacto_000.Location = New System.Drawing.Point(12, 15)
		Me.opRuidoImpacto_000.Name = "opRuidoImpacto_000"
		Me.opRuidoImpacto_000.Size = New System.Drawing.Size(48, 16)
		Me.opRuidoImpacto_000.TabIndex = 109
		Me.opRuidoImpacto_000.TabStop = True
		Me.opRuidoImpacto_000.Text = "Não"
		Me.opRuidoImpacto_000.UseVisualStyleBackColor = False
		Me.txFRNivMed.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txFRNivMed.Location = New System.Drawing.Point(184, 84)
		Me.txFRNivMed.MaxLength = 40
		Me.txFRNivMed.Name = "txFRNivMed"
		Me.txFRNivMed.Size = New System.Drawing.Size(83, 20)
		Me.txFRNivMed.TabIndex = 107
		Me.txFRNivMed.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.txFRNivToler.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txFRNivToler.Location = New System.Drawing.Point(184, 132)
		Me.txFRNivToler.MaxLength = 40
		Me.txFRNivToler.Name = "txFRNivToler"
		Me.txFRNivToler.Size = New System.Drawing.Size(83, 20)
		Me.txFRNivToler.TabIndex = 106
		Me.txFRNivToler.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.txFRNivMedMin.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txFRNivMedMin.Location = New System.Drawing.Point(16, 84)
		Me.txFRNivMedMin.MaxLength = 40
		Me.txFRNivMedMin.Name = "txFRNivMedMin"
		Me.txFRNivMedMin.Size = New System.Drawing.Size(83, 20)
		Me.txFRNivMedMin.TabIndex = 105
		Me.txFRNivMedMin.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.txFRNivMedMax.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txFRNivMedMax.Location = New System.Drawing.Point(16, 132)
		Me.txFRNivMedMax.MaxLength = 40
		Me.txFRNivMedMax.Name = "txFRNivMedMax"
		Me.txFRNivMedMax.Size = New System.Drawing.Size(83, 20)
		Me.txFRNivMedMax.TabIndex = 104
		Me.txFRNivMedMax.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.txeTempoExp.AllowPromptAsInput = False
		Me.txeTempoExp.ClipMode = VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
		Me.txeTempoExp.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
		Me.txeTempoExp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txeTempoExp.HidePromptOnLeave = True
		Me.txeTempoExp.Location = New System.Drawing.Point(128, 24)
		Me.txeTempoExp.Mask = "##:##"
		Me.txeTempoExp.Name = "txeTempoExp"
		Me.txeTempoExp.ResetOnPrompt = False
		Me.txeTempoExp.ResetOnSpace = False
		Me.txeTempoExp.Size = New System.Drawing.Size(49, 20)
		Me.txeTempoExp.TabIndex = 111
		Me.txeTempoExp.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
		Me.Label11.AutoSize = True
		Me.Label11.BackColor = System.Drawing.SystemColors.Control
		Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label11.Location = New System.Drawing.Point(16, 27)
		Me.Label11.Name = "Label11"
		Me.Label11.Size = New System.Drawing.Size(107, 13)
		Me.Label11.TabIndex = 116
		Me.Label11.Text = "Tempo de Exposição"
		Me.Label23.AutoSize = True
		Me.Label23.BackColor = System.Drawing.SystemColors.Control
		Me.Label23.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label23.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label23.Location = New System.Drawing.Point(182, 68)
		Me.Label23.Name = "Label23"
		Me.Label23.Size = New System.Drawing.Size(81, 13)
		Me.Label23.TabIndex = 115
		Me.Label23.Text = "Níveis Medidos"
		Me.Label24.AutoSize = True
		Me.Label24.BackColor = System.Drawing.SystemColors.Control
		Me.Label24.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label24.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label24.Location = New System.Drawing.Point(182, 116)
		Me.Label24.Name = "Label24"
		Me.Label24.Size = New System.Drawing.Size(88, 13)
		Me.Label24.TabIndex = 114
		Me.Label24.Text = "Níveis Tolerados"
		Me.Label41.AutoSize = True
		Me.Label41.BackColor = System.Drawing.SystemColors.Control
		Me.Label41.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label41.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label41.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label41.Location = New System.Drawing.Point(13, 68)
		Me.Label41.Name = "Label41"
		Me.Label41.Size = New System.Drawing.Size(124, 13)
		Me.Label41.TabIndex = 113
		Me.Label41.Text = "Níveis Medidos Mínimos"
		Me.Label42.AutoSize = True
		Me.Label42.BackColor = System.Drawing.SystemColors.Control
		Me.Label42.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label42.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label42.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label42.Location = New System.Drawing.Point(13, 116)
		Me.Label42.Name = "Label42"
		Me.Label42.Size = New System.Drawing.Size(125, 13)
		Me.Label42.TabIndex = 112
		Me.Label42.Text = "Níveis Medidos Máximos"
		Me.SSTab3_TabPage2.BackColor = System.Drawing.SystemColors.Control
		Me.SSTab3_TabPage2.Controls.Add(Frame23)
		Me.SSTab3_TabPage2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.SSTab3_TabPage2.Location = New System.Drawing.Point(4, 24)
		Me.SSTab3_TabPage2.Name = "SSTab3_TabPage2"
		Me.SSTab3_TabPage2.Size = New System.Drawing.Size(926, 216)
		Me.SSTab3_TabPage2.TabIndex = 2
		Me.SSTab3_TabPage2.Text = "Radiação"
		Me.Frame23.BackColor = System.Drawing.SystemColors.Control
		Me.Frame23.Controls.Add(Frame14)
		Me.Frame23.Controls.Add(txFRadNivMed)
		Me.Frame23.Controls.Add(txFRadNivToler)
		Me.Frame23.Controls.Add(txFRadDenominacao)
		Me.Frame23.Controls.Add(Label34)
		Me.Frame23.Controls.Add(Label35)
		Me.Frame23.Controls.Add(Label43)
		Me.Frame23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame23.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame23.Location = New System.Drawing.Point(16, 8)
		Me.Frame23.Name = "Frame23"
		Me.Frame23.Size = New System.Drawing.Size(825, 197)
		Me.Frame23.TabIndex = 145
		Me.Frame23.TabStop = False
		Me.Frame14.BackColor = System.Drawing.SystemColors.Control
		Me.Frame14.Controls.Add(opRadTipo_000)
		Me.Frame14.Controls.Add(opRadTipo_001)
		Me.Frame14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame14.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame14.Location = New System.Drawing.Point(12, 60)
		Me.Frame14.Name = "Frame14"
		Me.Frame14.Size = New System.Drawing.Size(217, 37)
		Me.Frame14.TabIndex = 151
		Me.Frame14.TabStop = False
		Me.Frame14.Text = "Tipo Radiação"
		Me.opRadTipo_000.BackColor = System.Drawing.SystemColors.Control
		Me.opRadTipo_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.opRadTipo_000.ForeColor = System.Drawing.SystemColors.ControlText
		Me.opRadTipo_000.Location = New System.Drawing.Point(12, 16)
		Me.opRadTipo_000.Name = "opRadTipo_000"
		Me.opRadTipo_000.Size = New System.Drawing.Size(81, 16)
		Me.opRadTipo_000.TabIndex = 153
		Me.opRadTipo_000.TabStop = True
		Me.opRadTipo_000.Text = "Ionizante"
		Me.opRadTipo_000.UseVisualStyleBackColor = False
		Me.opRadTipo_001.BackColor = System.Drawing.SystemColors.Control
		Me.opRadTipo_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.opRadTipo_001.ForeColor = System.Drawing.SystemColors.ControlText
		Me.opRadTipo_001.Location = New System.Drawing.Point(104, 16)
		Me.opRadTipo_001.Name = "opRadTipo_001"
		Me.opRadTipo_001.Size = New System.Drawing.Size(101, 16)
		Me.opRadTipo_001.TabIndex = 152
		Me.opRadTipo_001.TabStop = True
		Me.opRadTipo_001.Text = "Não Ionizante"
		Me.opRadTipo_001.UseVisualStyleBackColor = False
		Me.txFRadNivMed.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txFRadNivMed.Location = New System.Drawing.Point(12, 120)
		Me.txFRadNivMed.MaxLength = 40
		Me.txFRadNivMed.Name = "txFRadNivMed"
		Me.txFRadNivMed.Size = New System.Drawing.Size(83, 20)
		Me.txFRadNivMed.TabIndex = 150
		Me.txFRadNivMed.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.txFRadNivToler.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txFRadNivToler.Location = New System.Drawing.Point(12, 164)
		Me.txFRadNivToler.MaxLength = 40
		Me.txFRadNivToler.Name = "txFRadNivToler"
		Me.txFRadNivToler.Size = New System.Drawing.Size(83, 20)
		Me.txFRadNivToler.TabIndex = 149
		Me.txFRadNivToler.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.txFRadDenominacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txFRadDenominacao.Location = New System.Drawing.Point(12, 32)
		Me.txFRadDenominacao.MaxLength = 80
		Me.txFRadDenominacao.Name = "txFRadDenominacao"
		Me.txFRadDenominacao.Size = New System.Drawing.Size(617, 20)
		Me.txFRadDenominacao.TabIndex = 148
		Me.Label34.AutoSize = True
		Me.Label34.BackColor = System.Drawing.SystemColors.Control
		Me.Label34.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label34.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label34.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label34.Location = New System.Drawing.Point(10, 104)
		Me.Label34.Name = "Label34"
		Me.Label34.Size = New System.Drawing.Size(81, 13)
		Me.Label34.TabIndex = 156
		Me.Label34.Text = "Níveis Medidos"
		Me.Label35.AutoSize = True
		Me.Label35.BackColor = System.Drawing.SystemColors.Control
		Me.Label35.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label35.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label35.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label35.Location = New System.Drawing.Point(10, 148)
		Me.Label35.Name = "Label35"
		Me.Label35.Size = New System.Drawing.Size(88, 13)
		Me.Label35.TabIndex = 155
		Me.Label35.Text = "Níveis Tolerados"
		Me.Label43.Appearance = VBLibrary.VB6AppearanceConstants.vbFlat
		Me.Label43.AutoSize = True
		Me.Label43.BackColor = System.Drawing.SystemColors.Window
		Me.Label43.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label43.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label43.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Label43.Location = New System.Drawing.Point(9, 16)
		Me.Label43.Name = "Label43"
		Me.Label43.Size = New System.Drawing.Size(73, 13)
		Me.Label43.TabIndex = 154
		Me.Label43.Text = "Denominação"
		Me.SSTab3_TabPage3.BackColor = System.Drawing.SystemColors.Control
		Me.SSTab3_TabPage3.Controls.Add(Frame22)
		Me.SSTab3_TabPage3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.SSTab3_TabPage3.Location = New System.Drawing.Point(4, 24)
		Me.SSTab3_TabPage3.Name = "SSTab3_TabPage3"
		Me.SSTab3_TabPage3.Size = New System.Drawing.Size(926, 216)
		Me.SSTab3_TabPage3.TabIndex = 3
		Me.SSTab3_TabPage3.Text = "Umidade"
		Me.Frame22.BackColor = System.Drawing.SystemColors.Control
		Me.Frame22.Controls.Add(txFUmiNivMed)
		Me.Frame22.Controls.Add(txFUmiNivToler)
		Me.Frame22.Controls.Add(Label32)
		Me.Frame22.Controls.Add(Label33)
		Me.Frame22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame22.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame22.Location = New System.Drawing.Point(16, 24)
		Me.Frame22.Name = "Frame22"
		Me.Frame22.Size = New System.Drawing.Size(297, 141)
		Me.Frame22.TabIndex = 144
		Me.Frame22.TabStop = False
		Me.txFUmiNivMed.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txFUmiNivMed.Location = New System.Drawing.Point(12, 40)
		Me.txFUmiNivMed.MaxLength = 40
		Me.txFUmiNivMed.Name = "txFUmiNivMed"
		Me.txFUmiNivMed.Size = New System.Drawing.Size(83, 20)
		Me.txFUmiNivMed.TabIndex = 158
		Me.txFUmiNivMed.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.txFUmiNivToler.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txFUmiNivToler.Location = New System.Drawing.Point(12, 92)
		Me.txFUmiNivToler.MaxLength = 40
		Me.txFUmiNivToler.Name = "txFUmiNivToler"
		Me.txFUmiNivToler.Size = New System.Drawing.Size(83, 20)
		Me.txFUmiNivToler.TabIndex = 157
		Me.txFUmiNivToler.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.Label32.AutoSize = True
		Me.Label32.BackColor = System.Drawing.SystemColors.Control
		Me.Label32.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label32.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label32.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label32.Location = New System.Drawing.Point(9, 24)
		Me.Label32.Name = "Label32"
		Me.Label32.Size = New System.Drawing.Size(117, 13)
		Me.Label32.TabIndex = 160
		Me.Label32.Text = "Níveis Medidos IBUTG"
		Me.Label33.AutoSize = True
		Me.Label33.BackColor = System.Drawing.SystemColors.Control
		Me.Label33.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label33.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label33.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label33.Location = New System.Drawing.Point(9, 76)
		Me.Label33.Name = "Label33"
		Me.Label33.Size = New System.Drawing.Size(124, 13)
		Me.Label33.TabIndex = 159
		Me.Label33.Text = "Níveis Tolerados IBUTG"
		Me.SSTab3_TabPage4.BackColor = System.Drawing.SystemColors.Control
		Me.SSTab3_TabPage4.Controls.Add(Frame24)
		Me.SSTab3_TabPage4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.SSTab3_TabPage4.Location = New System.Drawing.Point(4, 24)
		Me.SSTab3_TabPage4.Name = "SSTab3_TabPage4"
		Me.SSTab3_TabPage4.Size = New System.Drawing.Size(926, 216)
		Me.SSTab3_TabPage4.TabIndex = 4
		Me.SSTab3_TabPage4.Text = "Vibração"
		Me.Frame24.BackColor = System.Drawing.SystemColors.Control
		Me.Frame24.Controls.Add(txFVibNivMed)
		Me.Frame24.Controls.Add(txFVibNivToler)
		Me.Frame24.Controls.Add(Label36)
		Me.Frame24.Controls.Add(Label37)
		Me.Frame24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame24.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame24.Location = New System.Drawing.Point(16, 24)
		Me.Frame24.Name = "Frame24"
		Me.Frame24.Size = New System.Drawing.Size(297, 141)
		Me.Frame24.TabIndex = 146
		Me.Frame24.TabStop = False
		Me.txFVibNivMed.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txFVibNivMed.Location = New System.Drawing.Point(12, 40)
		Me.txFVibNivMed.MaxLength = 40
		Me.txFVibNivMed.Name = "txFVibNivMed"
		Me.txFVibNivMed.Size = New System.Drawing.Size(83, 20)
		Me.txFVibNivMed.TabIndex = 162
		Me.txFVibNivMed.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.txFVibNivToler.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txFVibNivToler.Location = New System.Drawing.Point(12, 92)
		Me.txFVibNivToler.MaxLength = 40
		Me.txFVibNivToler.Name = "txFVibNivToler"
		Me.txFVibNivToler.Size = New System.Drawing.Size(83, 20)
		Me.txFVibNivToler.TabIndex = 161
		Me.txFVibNivToler.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.Label36.AutoSize = True
		Me.Label36.BackColor = System.Drawing.SystemColors.Control
		Me.Label36.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label36.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label36.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label36.Location = New System.Drawing.Point(9, 24)
		Me.Label36.Name = "Label36"
		Me.Label36.Size = New System.Drawing.Size(81, 13)
		Me.Label36.TabIndex = 164
		Me.Label36.Text = "Níveis Medidos"
		Me.Label37.AutoSize = True
		Me.Label37.BackColor = System.Drawing.SystemColors.Control
		Me.Label37.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label37.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label37.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label37.Location = New System.Drawing.Point(9, 76)
		Me.Label37.Name = "Label37"
		Me.Label37.Size = New System.Drawing.Size(88, 13)
		Me.Label37.TabIndex = 163
		Me.Label37.Text = "Níveis Tolerados"
		Me.SSTab3_TabPage5.BackColor = System.Drawing.SystemColors.Control
		Me.SSTab3_TabPage5.Controls.Add(Frame25)
		Me.SSTab3_TabPage5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.SSTab3_TabPage5.Location = New System.Drawing.Point(4, 24)
		Me.SSTab3_TabPage5.Name = "SSTab3_TabPage5"
		Me.SSTab3_TabPage5.Size = New System.Drawing.Size(926, 216)
		Me.SSTab3_TabPage5.TabIndex = 5
		Me.SSTab3_TabPage5.Text = "Pressão"
		Me.Frame25.BackColor = System.Drawing.SystemColors.Control
		Me.Frame25.Controls.Add(txFPreNivMed)
		Me.Frame25.Controls.Add(txFPreNivToler)
		Me.Frame25.Controls.Add(txePreTempoExp)
		Me.Frame25.Controls.Add(Label38)
		Me.Frame25.Controls.Add(Label39)
		Me.Frame25.Controls.Add(Label40)
		Me.Frame25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame25.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame25.Location = New System.Drawing.Point(16, 24)
		Me.Frame25.Name = "Frame25"
		Me.Frame25.Size = New System.Drawing.Size(297, 169)
		Me.Frame25.TabIndex = 147
		Me.Frame25.TabStop = False
		Me.txFPreNivMed.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txFPreNivMed.Location = New System.Drawing.Point(20, 68)
		Me.txFPreNivMed.MaxLength = 40
		Me.txFPreNivMed.Name = "txFPreNivMed"
		Me.txFPreNivMed.Size = New System.Drawing.Size(83, 20)
		Me.txFPreNivMed.TabIndex = 166
		Me.txFPreNivMed.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.txFPreNivToler.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txFPreNivToler.Location = New System.Drawing.Point(20, 116)
		Me.txFPreNivToler.MaxLength = 40
		Me.txFPreNivToler.Name = "txFPreNivToler"
		Me.txFPreNivToler.Size = New System.Drawing.Size(83, 20)
		Me.txFPreNivToler.TabIndex = 165
		Me.txFPreNivToler.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.txePreTempoExp.AllowPromptAsInput = False
		Me.txePreTempoExp.ClipMode = VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
		Me.txePreTempoExp.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
		Me.txePreTempoExp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txePreTempoExp.HidePromptOnLeave = True
		Me.txePreTempoExp.Location = New System.Drawing.Point(128, 20)
		Me.txePreTempoExp.Mask = "##:##"
		Me.txePreTempoExp.Name = "txePreTempoExp"
		Me.txePreTempoExp.ResetOnPrompt = False
		Me.txePreTempoExp.ResetOnSpace = False
		Me.txePreTempoExp.Size = New System.Drawing.Size(49, 20)
		Me.txePreTempoExp.TabIndex = 167
		Me.txePreTempoExp.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
		Me.Label38.AutoSize = True
		Me.Label38.BackColor = System.Drawing.SystemColors.Control
		Me.Label38.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label38.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label38.Location = New System.Drawing.Point(17, 23)
		Me.Label38.Name = "Label38"
		Me.Label38.Size = New System.Drawing.Size(107, 13)
		Me.Label38.TabIndex = 170
		Me.Label38.Text = "Tempo de Exposição"
		Me.Label39.AutoSize = True
		Me.Label39.BackColor = System.Drawing.SystemColors.Control
		Me.Label39.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label39.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label39.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label39.Location = New System.Drawing.Point(17, 52)
		Me.Label39.Name = "Label39"
		Me.Label39.Size = New System.Drawing.Size(122, 13)
		Me.Label39.TabIndex = 169
		Me.Label39.Text = "Níveis Medidos Kgf/cm²"
		Me.Label40.AutoSize = True
		Me.Label40.BackColor = System.Drawing.SystemColors.Control
		Me.Label40.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label40.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label40.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label40.Location = New System.Drawing.Point(17, 100)
		Me.Label40.Name = "Label40"
		Me.Label40.Size = New System.Drawing.Size(129, 13)
		Me.Label40.TabIndex = 168
		Me.Label40.Text = "Níveis Tolerados Kgf/cm²"
		Me.SSTab1_TabPage3.BackColor = System.Drawing.SystemColors.Control
		Me.SSTab1_TabPage3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.SSTab1_TabPage3.Location = New System.Drawing.Point(4, 24)
		Me.SSTab1_TabPage3.Name = "SSTab1_TabPage3"
		Me.SSTab1_TabPage3.Size = New System.Drawing.Size(952, 279)
		Me.SSTab1_TabPage3.TabIndex = 3
		Me.SSTab1_TabPage3.Text = "F_Ra"
		Me.SSTab1_TabPage4.BackColor = System.Drawing.SystemColors.Control
		Me.SSTab1_TabPage4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.SSTab1_TabPage4.Location = New System.Drawing.Point(4, 24)
		Me.SSTab1_TabPage4.Name = "SSTab1_TabPage4"
		Me.SSTab1_TabPage4.Size = New System.Drawing.Size(952, 279)
		Me.SSTab1_TabPage4.TabIndex = 4
		Me.SSTab1_TabPage4.Text = "F-Um"
		Me.SSTab1_TabPage5.BackColor = System.Drawing.SystemColors.Control
		Me.SSTab1_TabPage5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.SSTab1_TabPage5.Location = New System.Drawing.Point(4, 24)
		Me.SSTab1_TabPage5.Name = "SSTab1_TabPage5"
		Me.SSTab1_TabPage5.Size = New System.Drawing.Size(952, 279)
		Me.SSTab1_TabPage5.TabIndex = 5
		Me.SSTab1_TabPage5.Text = "F-Vi"
		Me.SSTab1_TabPage6.BackColor = System.Drawing.SystemColors.Control
		Me.SSTab1_TabPage6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.SSTab1_TabPage6.Location = New System.Drawing.Point(4, 24)
		Me.SSTab1_TabPage6.Name = "SSTab1_TabPage6"
		Me.SSTab1_TabPage6.Size = New System.Drawing.Size(952, 279)
		Me.SSTab1_TabPage6.TabIndex = 6
		Me.SSTab1_TabPage6.Text = "F-P"
		Me.SSTab1_TabPage7.BackColor = System.Drawing.SystemColors.Control
		Me.SSTab1_TabPage7.Controls.Add(Frame26)
		Me.SSTab1_TabPage7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.SSTab1_TabPage7.Location = New System.Drawing.Point(4, 24)
		Me.SSTab1_TabPage7.Name = "SSTab1_TabPage7"
		Me.SSTab1_TabPage7.Size = New System.Drawing.Size(952, 279)
		Me.SSTab1_TabPage7.TabIndex = 7
		Me.SSTab1_TabPage7.Text = "Químicos"
		Me.Frame26.BackColor = System.Drawing.SystemColors.Control
		Me.Frame26.Controls.Add(txMgm)
		Me.Frame26.Controls.Add(txPPM)
		Me.Frame26.Controls.Add(txSubsAtiva)
		Me.Frame26.Controls.Add(txQNivMed)
		Me.Frame26.Controls.Add(txQNivToler)
		Me.Frame26.Controls.Add(Label16)
		Me.Frame26.Controls.Add(Label15)
		Me.Frame26.Controls.Add(Label27)
		Me.Frame26.Controls.Add(Label21)
		Me.Frame26.Controls.Add(Label22)
		Me.Frame26.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame26.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame26.Location = New System.Drawing.Point(12, 40)
		Me.Frame26.Name = "Frame26"
		Me.Frame26.Size = New System.Drawing.Size(685, 181)
		Me.Frame26.TabIndex = 171
		Me.Frame26.TabStop = False
		Me.txMgm.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txMgm.Location = New System.Drawing.Point(140, 32)
		Me.txMgm.MaxLength = 40
		Me.txMgm.Name = "txMgm"
		Me.txMgm.Size = New System.Drawing.Size(71, 20)
		Me.txMgm.TabIndex = 182
		Me.txMgm.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.txPPM.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txPPM.Location = New System.Drawing.Point(12, 32)
		Me.txPPM.MaxLength = 40
		Me.txPPM.Name = "txPPM"
		Me.txPPM.Size = New System.Drawing.Size(79, 20)
		Me.txPPM.TabIndex = 181
		Me.txPPM.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.txSubsAtiva.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txSubsAtiva.Location = New System.Drawing.Point(12, 136)
		Me.txSubsAtiva.MaxLength = 40
		Me.txSubsAtiva.Name = "txSubsAtiva"
		Me.txSubsAtiva.Size = New System.Drawing.Size(617, 20)
		Me.txSubsAtiva.TabIndex = 180
		Me.txQNivMed.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txQNivMed.Location = New System.Drawing.Point(12, 84)
		Me.txQNivMed.MaxLength = 40
		Me.txQNivMed.Name = "txQNivMed"
		Me.txQNivMed.Size = New System.Drawing.Size(75, 20)
		Me.txQNivMed.TabIndex = 179
		Me.txQNivMed.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.txQNivToler.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txQNivToler.Location = New System.Drawing.Point(136, 84)
		Me.txQNivToler.MaxLength = 40
		Me.txQNivToler.Name = "txQNivToler"
		Me.txQNivToler.Size = New System.Drawing.Size(79, 20)
		Me.txQNivToler.TabIndex = 178
		Me.txQNivToler.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.Label16.AutoSize = True
		Me.Label16.BackColor = System.Drawing.SystemColors.Control
		Me.Label16.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label16.Location = New System.Drawing.Point(137, 16)
		Me.Label16.Name = "Label16"
		Me.Label16.Size = New System.Drawing.Size(38, 13)
		Me.Label16.TabIndex = 187
		Me.Label16.Text = "Mg/m³"
		Me.Label15.AutoSize = True
		Me.Label15.BackColor = System.Drawing.SystemColors.Control
		Me.Label15.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label15.Location = New System.Drawing.Point(9, 16)
		Me.Label15.Name = "Label15"
		Me.Label15.Size = New System.Drawing.Size(30, 13)
		Me.Label15.TabIndex = 186
		Me.Label15.Text = "PPM"
		Me.Label27.Appearance = VBLibrary.VB6AppearanceConstants.vbFlat
		Me.Label27.AutoSize = True
		Me.Label27.BackColor = System.Drawing.SystemColors.Window
		Me.Label27.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label27.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Label27.Location = New System.Drawing.Point(9, 120)
		Me.Label27.Name = "Label27"
		Me.Label27.Size = New System.Drawing.Size(87, 13)
		Me.Label27.TabIndex = 185
		Me.Label27.Text = "Substância Ativa"
		Me.Label21.AutoSize = True
		Me.Label21.BackColor = System.Drawing.SystemColors.Control
		Me.Label21.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label21.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label21.Location = New System.Drawing.Point(9, 68)
		Me.Label21.Name = "Label21"
		Me.Label21.Size = New System.Drawing.Size(81, 13)
		Me.Label21.TabIndex = 184
		Me.Label21.Text = "Níveis Medidos"
		Me.Label22.AutoSize = True
		Me.Label22.BackColor = System.Drawing.SystemColors.Control
		Me.Label22.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label22.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label22.Location = New System.Drawing.Point(133, 68)
		Me.Label22.Name = "Label22"
		Me.Label22.Size = New System.Drawing.Size(88, 13)
		Me.Label22.TabIndex = 183
		Me.Label22.Text = "Níveis Tolerados"
		Me.SSTab1_TabPage8.BackColor = System.Drawing.SystemColors.Control
		Me.SSTab1_TabPage8.Controls.Add(Frame27)
		Me.SSTab1_TabPage8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.SSTab1_TabPage8.Location = New System.Drawing.Point(4, 24)
		Me.SSTab1_TabPage8.Name = "SSTab1_TabPage8"
		Me.SSTab1_TabPage8.Size = New System.Drawing.Size(952, 279)
		Me.SSTab1_TabPage8.TabIndex = 8
		Me.SSTab1_TabPage8.Text = "Biológicos"
		Me.Frame27.BackColor = System.Drawing.SystemColors.Control
		Me.Frame27.Controls.Add(Frame12)
		Me.Frame27.Controls.Add(Frame13)
		Me.Frame27.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame27.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame27.Location = New System.Drawing.Point(12, 40)
		Me.Frame27.Name = "Frame27"
		Me.Frame27.Size = New System.Drawing.Size(605, 157)
		Me.Frame27.TabIndex = 172
		Me.Frame27.TabStop = False
		Me.Frame12.BackColor = System.Drawing.SystemColors.Control
		Me.Frame12.Controls.Add(opGerAvaliado_000)
		Me.Frame12.Controls.Add(opGerAvaliado_001)
		Me.Frame12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame12.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame12.Location = New System.Drawing.Point(16, 28)
		Me.Frame12.Name = "Frame12"
		Me.Frame12.Size = New System.Drawing.Size(145, 37)
		Me.Frame12.TabIndex = 204
		Me.Frame12.TabStop = False
		Me.Frame12.Text = "Avaliado"
		Me.opGerAvaliado_000.BackColor = System.Drawing.SystemColors.Control
		Me.opGerAvaliado_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.opGerAvaliado_000.ForeColor = System.Drawing.SystemColors.ControlText
		Me.opGerAvaliado_000.Location = New System.Drawing.Point(16, 16)
		Me.opGerAvaliado_000.Name = "opGerAvaliado_000"
		Me.opGerAvaliado_000.Size = New System.Drawing.Size(65, 16)
		Me.opGerAvaliado_000.TabIndex = 206
		Me.opGerAvaliado_000.TabStop = True
		Me.opGerAvaliado_000.Text = "Sim"
		Me.opGerAvaliado_000.UseVisualStyleBackColor = False
		Me.opGerAvaliado_001.BackColor = System.Drawing.SystemColors.Control
		Me.opGerAvaliado_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.opGerAvaliado_001.ForeColor = System.Drawing.SystemColors.ControlText
		Me.opGerAvaliado_001.Location = New System.Drawing.Point(88, 16)
		Me.opGerAvaliado_001.Name = "opGerAvaliado_001"
		Me.opGerAvaliado_001.Size = New System.Drawing.Size(50, 16)
		Me.opGerAvaliado_001.TabIndex = 205
		Me.opGerAvaliado_001.TabStop = True
		Me.opGerAvaliado_001.Text = "Não"
		Me.opGerAvaliado_001.UseVisualStyleBackColor = False
		Me.Frame13.BackColor = System.Drawing.SystemColors.Control
		Me.Frame13.Controls.Add(opBioGravidade_000)
		Me.Frame13.Controls.Add(opBioGravidade_001)
		Me.Frame13.Controls.Add(opBioGravidade_002)
		Me.Frame13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame13.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame13.Location = New System.Drawing.Point(16, 84)
		Me.Frame13.Name = "Frame13"
		Me.Frame13.Size = New System.Drawing.Size(285, 37)
		Me.Frame13.TabIndex = 200
		Me.Frame13.TabStop = False
		Me.Frame13.Text = "Gravidade"
		Me.opBioGravidade_000.BackColor = System.Drawing.SystemColors.Control
		Me.opBioGravidade_000.Checked = True
		Me.opBioGravidade_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.opBioGravidade_000.ForeColor = System.Drawing.SystemColors.ControlText
		Me.opBioGravidade_000.Location = New System.Drawing.Point(12, 16)
		Me.opBioGravidade_000.Name = "opBioGravidade_000"
		Me.opBioGravidade_000.Size = New System.Drawing.Size(82, 16)
		Me.opBioGravidade_000.TabIndex = 203
		Me.opBioGravidade_000.TabStop = True
		Me.opBioGravidade_000.Text = "Pequeno"
		Me.opBioGravidade_000.UseVisualStyleBackColor = False
		Me.opBioGravidade_001.BackColor = System.Drawing.SystemColors.Control
		Me.opBioGravidade_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.opBioGravidade_001.ForeColor = System.Drawing.SystemColors.ControlText
	End Sub
#End Region
End Class
