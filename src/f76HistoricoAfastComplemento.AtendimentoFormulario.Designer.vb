Partial Friend Class f76HistoricoAfastComplemento
	Inherits VBLibrary.VB6Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart5()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f76HistoricoAfastComplemento))
        '
        'txESDurTratamento
        '
        Me.txESDurTratamento.Location = New System.Drawing.Point(212, 13)
        Me.txESDurTratamento.MaxLength = 6
        Me.txESDurTratamento.Name = "txESDurTratamento"
        Me.txESDurTratamento.Size = New System.Drawing.Size(53, 20)
        Me.txESDurTratamento.TabIndex = 216
        '
        'chkIndInternacao
        '
        Me.chkIndInternacao.BackColor = System.Drawing.SystemColors.Control
        Me.chkIndInternacao.Font = New System.Drawing.Font("Microsoft Sans Serif", CType(8.0!, Single), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIndInternacao.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkIndInternacao.Location = New System.Drawing.Point(8, 13)
        Me.chkIndInternacao.Name = "chkIndInternacao"
        Me.chkIndInternacao.Size = New System.Drawing.Size(83, 17)
        Me.chkIndInternacao.TabIndex = 215
        Me.chkIndInternacao.Text = "Internação"
        Me.chkIndInternacao.UseVisualStyleBackColor = False
        '
        'Label78
        '
        Me.Label78.AutoSize = True
        Me.Label78.BackColor = System.Drawing.SystemColors.Control
        Me.Label78.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label78.Font = New System.Drawing.Font("Microsoft Sans Serif", CType(8.0!, Single), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label78.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label78.Location = New System.Drawing.Point(100, 16)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(108, 13)
        Me.Label78.TabIndex = 217
        Me.Label78.Text = "Nro. Dias Tratamento"
        '
        'Frame19
        '
        Me.Frame19.BackColor = System.Drawing.SystemColors.Control
        Me.Frame19.Controls.Add(Me.txeESDtAtendimento)
        Me.Frame19.Controls.Add(Me.txeESHrAtendimento)
        Me.Frame19.Controls.Add(Me.Label77)
        Me.Frame19.Controls.Add(Me.Label76)
        Me.Frame19.Font = New System.Drawing.Font("Microsoft Sans Serif", CType(8.0!, Single), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame19.Location = New System.Drawing.Point(12, 20)
        Me.Frame19.Name = "Frame19"
        Me.Frame19.Size = New System.Drawing.Size(277, 53)
        Me.Frame19.TabIndex = 218
        Me.Frame19.TabStop = False
        Me.Frame19.Text = "Atendimento"
        '
        'txeESDtAtendimento
        '
        Me.txeESDtAtendimento.AllowPromptAsInput = False
        Me.txeESDtAtendimento.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txeESDtAtendimento.HidePromptOnLeave = True
        Me.txeESDtAtendimento.Location = New System.Drawing.Point(60, 20)
        Me.txeESDtAtendimento.Mask = "##/##/####"
        Me.txeESDtAtendimento.Name = "txeESDtAtendimento"
        Me.txeESDtAtendimento.ResetOnPrompt = False
        Me.txeESDtAtendimento.ResetOnSpace = False
        Me.txeESDtAtendimento.Size = New System.Drawing.Size(81, 20)
        Me.txeESDtAtendimento.TabIndex = 219
        Me.txeESDtAtendimento.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'txeESHrAtendimento
        '
        Me.txeESHrAtendimento.AllowPromptAsInput = False
        Me.txeESHrAtendimento.Font = New System.Drawing.Font("Microsoft Sans Serif", CType(8.0!, Single), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txeESHrAtendimento.Format = "hh:mm"
        Me.txeESHrAtendimento.HidePromptOnLeave = True
        Me.txeESHrAtendimento.Location = New System.Drawing.Point(192, 20)
        Me.txeESHrAtendimento.Mask = "##:##"
        Me.txeESHrAtendimento.Name = "txeESHrAtendimento"
        Me.txeESHrAtendimento.ResetOnPrompt = False
        Me.txeESHrAtendimento.ResetOnSpace = False
        Me.txeESHrAtendimento.Size = New System.Drawing.Size(53, 20)
        Me.txeESHrAtendimento.TabIndex = 220
        Me.txeESHrAtendimento.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'Label77
        '
        Me.Label77.AutoSize = True
        Me.Label77.BackColor = System.Drawing.SystemColors.Control
        Me.Label77.Font = New System.Drawing.Font("Microsoft Sans Serif", CType(8.0!, Single), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label77.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label77.Location = New System.Drawing.Point(157, 23)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(30, 13)
        Me.Label77.TabIndex = 222
        Me.Label77.Text = "Hora"
        '
        'Label76
        '
        Me.Label76.AutoSize = True
        Me.Label76.BackColor = System.Drawing.SystemColors.Control
        Me.Label76.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label76.Font = New System.Drawing.Font("Microsoft Sans Serif", CType(8.0!, Single), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label76.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label76.Location = New System.Drawing.Point(25, 23)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(30, 13)
        Me.Label76.TabIndex = 221
        Me.Label76.Text = "Data"
        '
        'txESCodCNES
        '
        Me.txESCodCNES.Font = New System.Drawing.Font("Microsoft Sans Serif", CType(8.0!, Single), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txESCodCNES.Location = New System.Drawing.Point(188, 264)
        Me.txESCodCNES.MaxLength = 10
        Me.txESCodCNES.Name = "txESCodCNES"
        Me.txESCodCNES.Size = New System.Drawing.Size(101, 20)
        Me.txESCodCNES.TabIndex = 212
        '
        'Label75
        '
        Me.Label75.AutoSize = True
        Me.Label75.BackColor = System.Drawing.SystemColors.Control
        Me.Label75.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label75.Font = New System.Drawing.Font("Microsoft Sans Serif", CType(8.0!, Single), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label75.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label75.Location = New System.Drawing.Point(7, 267)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(177, 13)
        Me.Label75.TabIndex = 213
        Me.Label75.Text = "Código CNES Unidade Atendimento"
        '
        'PL1
        '
        Me.PL1.BackColor = System.Drawing.SystemColors.Control
        Me.PL1.Font = New System.Drawing.Font("Microsoft Sans Serif", CType(8.0!, Single), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PL1.InvisibleAtRuntime = True
        Me.PL1.KeyPreview = True
        Me.PL1.Location = New System.Drawing.Point(284, 579)
        Me.PL1.Name = "PL1"
        Me.PL1.Size = New System.Drawing.Size(22, 22)
        Me.PL1.TabIndex = 133
        '
        'f76HistoricoAfastComplemento
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.vbFixedSingle
        Me.ClientSize = New System.Drawing.Size(632, 607)
        Me.Controls.Add(Me.PL1)
        Me.Controls.Add(Me.Frame12)
        Me.Controls.Add(Me.cmdImprime)
        Me.Controls.Add(Me.cmdSalva)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.SSTab1)
        Me.Controls.Add(Me.CRTBAR1)
        Me.Controls.Add(Me.Picture1)
        Me.HelpContextID = 70208200
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(1, 84)
        Me.MaxButton = False
        Me.MDIChild = True
        Me.MinButton = False
        Me.MinimizeBox = False
        Me.Name = "f76HistoricoAfastComplemento"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Complementação do Acidente"
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Picture1.ResumeLayout(False)
        Me.Picture1.PerformLayout()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Frame12.ResumeLayout(False)
        Me.Frame12.PerformLayout()
        CType(Me.SSTab1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SSTab1.ResumeLayout(False)
        Me.SSTab1_TabPage0.ResumeLayout(False)
        Me.SSTab1_TabPage0.PerformLayout()
        Me.frContratante.ResumeLayout(False)
        Me.frContratante.PerformLayout()
        Me.Frame14.ResumeLayout(False)
        Me.Frame13.ResumeLayout(False)
        Me.Frame13.PerformLayout()
        Me.Frame10.ResumeLayout(False)
        Me.Frame10.PerformLayout()
        Me.Frame8.ResumeLayout(False)
        Me.Frame7.ResumeLayout(False)
        Me.Frame6.ResumeLayout(False)
        Me.Frame4.ResumeLayout(False)
        Me.Frame4.PerformLayout()
        Me.Frame3.ResumeLayout(False)
        Me.SSTab1_TabPage1.ResumeLayout(False)
        Me.SSTab1_TabPage1.PerformLayout()
        Me.SSTab1_TabPage2.ResumeLayout(False)
        Me.SSTab1_TabPage2.PerformLayout()
        Me.Frame11.ResumeLayout(False)
        Me.Frame9.ResumeLayout(False)
        Me.SSTab1_TabPage3.ResumeLayout(False)
        Me.Frame22.ResumeLayout(False)
        Me.Frame22.PerformLayout()
        Me.Frame21.ResumeLayout(False)
        Me.Frame21.PerformLayout()
        Me.Frame20.ResumeLayout(False)
        Me.SSTab1_TabPage4.ResumeLayout(False)
        Me.Frame15.ResumeLayout(False)
        Me.Frame15.PerformLayout()
        Me.SSTab1_TabPage5.ResumeLayout(False)
        Me.Frame16.ResumeLayout(False)
        Me.Frame16.PerformLayout()
        Me.SSTab1_TabPage6.ResumeLayout(False)
        Me.SSTab1_TabPage6.PerformLayout()
        CType(Me.SSTab2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SSTab2.ResumeLayout(False)
        Me.SSTab2_TabPage0.ResumeLayout(False)
        CType(Me.grGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SSTab2_TabPage1.ResumeLayout(False)
        Me.SSTab2_TabPage1.PerformLayout()
        Me.SSTab1_TabPage7.ResumeLayout(False)
        Me.Frame17.ResumeLayout(False)
        Me.Frame17.PerformLayout()
        CType(Me.SSTab3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SSTab3.ResumeLayout(False)
        Me.SSTab3_TabPage0.ResumeLayout(False)
        Me.SSTab3_TabPage0.PerformLayout()
        Me.SSTab3_TabPage1.ResumeLayout(False)
        Me.SSTab3_TabPage1.PerformLayout()
        Me.Frame18.ResumeLayout(False)
        Me.Frame18.PerformLayout()
        Me.Frame19.ResumeLayout(False)
        Me.Frame19.PerformLayout()
        CType(Me.PL1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
#End Region

End Class
