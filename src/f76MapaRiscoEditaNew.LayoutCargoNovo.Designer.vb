Partial Class f76MapaRiscoEditaNew
    Inherits VBLibrary.VB6Form
#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart5()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f76MapaRiscoEditaNew))
        Me.frCargoNovo.Controls.Add(Me.txCodCargoNovo)
        Me.frCargoNovo.Controls.Add(Me.cmdPLst_004)
        Me.frCargoNovo.Controls.Add(Me.cmdConfirma)
        Me.frCargoNovo.Controls.Add(Me.txeDataRegNovo)
        Me.frCargoNovo.Controls.Add(Me.Label29)
        Me.frCargoNovo.Controls.Add(Me.lblNomeCargoNovo)
        Me.frCargoNovo.Controls.Add(Me.Label28)
        Me.frCargoNovo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frCargoNovo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frCargoNovo.Location = New System.Drawing.Point(12, 424)
        Me.frCargoNovo.Name = "frCargoNovo"
        Me.frCargoNovo.Size = New System.Drawing.Size(641, 65)
        Me.frCargoNovo.TabIndex = 38
        Me.frCargoNovo.TabStop = False
        Me.frCargoNovo.Text = "Transporte definições do cargo atual para cargo novo"
        '
        'cmdConfirmaGeral
        '
        Me.cmdConfirmaGeral.BackColor = System.Drawing.SystemColors.Control
        Me.cmdConfirmaGeral.Enabled = False
        Me.cmdConfirmaGeral.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdConfirmaGeral.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdConfirmaGeral.Location = New System.Drawing.Point(488, 36)
        Me.cmdConfirmaGeral.Name = "cmdConfirmaGeral"
        Me.cmdConfirmaGeral.Size = New System.Drawing.Size(145, 22)
        Me.cmdConfirmaGeral.TabIndex = 44
        Me.cmdConfirmaGeral.Text = "Todos os Riscos do Cargo"
        Me.ToolTip1.SetToolTip(Me.cmdConfirmaGeral, "Esta opção transporta todos os riscos vinculados a este cargo para o cargo novo.")
        Me.cmdConfirmaGeral.UseVisualStyleBackColor = False
        '
        'txCodCargoNovo
        '
        Me.txCodCargoNovo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txCodCargoNovo.Location = New System.Drawing.Point(76, 16)
        Me.txCodCargoNovo.Name = "txCodCargoNovo"
        Me.txCodCargoNovo.Size = New System.Drawing.Size(77, 20)
        Me.txCodCargoNovo.TabIndex = 41
        '
        'cmdPLst_004
        '
        Me.cmdPLst_004.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPLst_004.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPLst_004.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPLst_004.Location = New System.Drawing.Point(156, 16)
        Me.cmdPLst_004.Name = "cmdPLst_004"
        Me.cmdPLst_004.Picture = CType(resources.GetObject("cmdPLst_004.Picture"), System.Drawing.Image)
        Me.cmdPLst_004.Size = New System.Drawing.Size(19, 19)
        Me.cmdPLst_004.TabIndex = 40
        Me.cmdPLst_004.Text = "..."
        Me.cmdPLst_004.UseVisualStyleBackColor = False
        '
        'cmdConfirma
        '
        Me.cmdConfirma.BackColor = System.Drawing.SystemColors.Control
        Me.cmdConfirma.Enabled = False
        Me.cmdConfirma.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdConfirma.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdConfirma.Location = New System.Drawing.Point(488, 12)
        Me.cmdConfirma.Name = "cmdConfirma"
        Me.cmdConfirma.Size = New System.Drawing.Size(145, 22)
        Me.cmdConfirma.TabIndex = 39
        Me.cmdConfirma.Text = "Somente Risco Selecionado"
        Me.ToolTip1.SetToolTip(Me.cmdConfirma, "Esta opção somente transporta o risco selecionado para o novo cargo.")
        Me.cmdConfirma.UseVisualStyleBackColor = False
        '
        'txeDataRegNovo
        '
        Me.txeDataRegNovo.AllowPromptAsInput = False
        Me.txeDataRegNovo.ClipMode = VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
        Me.txeDataRegNovo.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.txeDataRegNovo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txeDataRegNovo.HidePromptOnLeave = True
        Me.txeDataRegNovo.Location = New System.Drawing.Point(76, 40)
        Me.txeDataRegNovo.Mask = "##/##/####"
        Me.txeDataRegNovo.Name = "txeDataRegNovo"
        Me.txeDataRegNovo.ResetOnPrompt = False
        Me.txeDataRegNovo.ResetOnSpace = False
        Me.txeDataRegNovo.Size = New System.Drawing.Size(77, 20)
        Me.txeDataRegNovo.TabIndex = 45
        Me.txeDataRegNovo.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.BackColor = System.Drawing.SystemColors.Control
        Me.Label29.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label29.Location = New System.Drawing.Point(4, 40)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(72, 13)
        Me.Label29.TabIndex = 46
        Me.Label29.Text = "Data Registro"
        '
        'lblNomeCargoNovo
        '
        Me.lblNomeCargoNovo.BackColor = System.Drawing.SystemColors.Control
        Me.lblNomeCargoNovo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNomeCargoNovo.ForeColor = System.Drawing.Color.Blue
        Me.lblNomeCargoNovo.Location = New System.Drawing.Point(180, 20)
        Me.lblNomeCargoNovo.Name = "lblNomeCargoNovo"
        Me.lblNomeCargoNovo.Size = New System.Drawing.Size(296, 13)
        Me.lblNomeCargoNovo.TabIndex = 43
        Me.lblNomeCargoNovo.Text = "lblNomeCargoNovo"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.BackColor = System.Drawing.SystemColors.Control
        Me.Label28.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label28.Location = New System.Drawing.Point(44, 16)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(35, 13)
        Me.Label28.TabIndex = 42
        Me.Label28.Text = "Cargo"
        '
        'lblGSECargo
        '
        Me.lblGSECargo.BackColor = System.Drawing.SystemColors.Control
        Me.lblGSECargo.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbFixedSingle
        Me.lblGSECargo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGSECargo.ForeColor = System.Drawing.Color.Blue
        Me.lblGSECargo.Location = New System.Drawing.Point(472, 132)
        Me.lblGSECargo.Name = "lblGSECargo"
        Me.lblGSECargo.Size = New System.Drawing.Size(493, 17)
        Me.lblGSECargo.TabIndex = 57
        Me.lblGSECargo.Text = "lblGSECargo"
        '
        'lblGSELotacao
        '
        Me.lblGSELotacao.BackColor = System.Drawing.SystemColors.Control
        Me.lblGSELotacao.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbFixedSingle
        Me.lblGSELotacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGSELotacao.ForeColor = System.Drawing.Color.Blue
        Me.lblGSELotacao.Location = New System.Drawing.Point(472, 92)
        Me.lblGSELotacao.Name = "lblGSELotacao"
        Me.lblGSELotacao.Size = New System.Drawing.Size(493, 17)
        Me.lblGSELotacao.TabIndex = 56
        Me.lblGSELotacao.Text = "lblGSELotacao"
        '
        'Shape1
        '
        Me.Shape1.BorderColor = System.Drawing.Color.Red
        Me.Shape1.Container = Me
        Me.Shape1.Height = 495.0!
        Me.Shape1.Left = 10980.0!
        Me.Shape1.Name = "Shape1"
        Me.Shape1.Name6 = "Shape1"
        Me.Shape1.ParentForm = Me
        Me.Shape1.Top = 2700.0!
        Me.Shape1.Width = 3495.0!
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(742, 191)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(121, 13)
        Me.Label10.TabIndex = 21
        Me.Label10.Text = "Data Registro Ambiental"
        '
        'lblNomeRisco
        '
        Me.lblNomeRisco.BackColor = System.Drawing.SystemColors.Control
        Me.lblNomeRisco.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.lblNomeRisco.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbFixedSingle
        Me.lblNomeRisco.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNomeRisco.ForeColor = System.Drawing.Color.Red
        Me.lblNomeRisco.Location = New System.Drawing.Point(332, 199)
        Me.lblNomeRisco.Name = "lblNomeRisco"
        Me.lblNomeRisco.Size = New System.Drawing.Size(389, 17)
        Me.lblNomeRisco.TabIndex = 19
        Me.lblNomeRisco.Text = "lblNomeRisco"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(234, 180)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(85, 13)
        Me.Label8.TabIndex = 18
        Me.Label8.Text = "Código do Risco"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(9, 176)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(81, 13)
        Me.Label4.TabIndex = 17
        Me.Label4.Text = "Grupo de Risco"
        '
        'lblCodLotacao
        '
        Me.lblCodLotacao.AutoSize = True
        Me.lblCodLotacao.BackColor = System.Drawing.SystemColors.Control
        Me.lblCodLotacao.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.lblCodLotacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCodLotacao.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCodLotacao.Location = New System.Drawing.Point(301, 92)
        Me.lblCodLotacao.Name = "lblCodLotacao"
        Me.lblCodLotacao.Size = New System.Drawing.Size(46, 13)
        Me.lblCodLotacao.TabIndex = 16
        Me.lblCodLotacao.Text = "Lotação"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(9, 93)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(27, 13)
        Me.Label7.TabIndex = 15
        Me.Label7.Text = "Filial"
        '
        'lblNomeLotacao
        '
        Me.lblNomeLotacao.BackColor = System.Drawing.SystemColors.Control
        Me.lblNomeLotacao.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbFixedSingle
        Me.lblNomeLotacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNomeLotacao.ForeColor = System.Drawing.Color.Blue
        Me.lblNomeLotacao.Location = New System.Drawing.Point(472, 112)
        Me.lblNomeLotacao.Name = "lblNomeLotacao"
        Me.lblNomeLotacao.Size = New System.Drawing.Size(493, 17)
        Me.lblNomeLotacao.TabIndex = 14
        Me.lblNomeLotacao.Text = "lblNomeLotacao"
        '
        'lblCodCargo
        '
        Me.lblCodCargo.AutoSize = True
        Me.lblCodCargo.BackColor = System.Drawing.SystemColors.Control
        Me.lblCodCargo.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.lblCodCargo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCodCargo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCodCargo.Location = New System.Drawing.Point(349, 132)
        Me.lblCodCargo.Name = "lblCodCargo"
        Me.lblCodCargo.Size = New System.Drawing.Size(35, 13)
        Me.lblCodCargo.TabIndex = 13
        Me.lblCodCargo.Text = "Cargo"
        '
        'lblNomeCargo
        '
        Me.lblNomeCargo.BackColor = System.Drawing.SystemColors.Control
        Me.lblNomeCargo.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbFixedSingle
        Me.lblNomeCargo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNomeCargo.ForeColor = System.Drawing.Color.Blue
        Me.lblNomeCargo.Location = New System.Drawing.Point(472, 152)
        Me.lblNomeCargo.Name = "lblNomeCargo"
        Me.lblNomeCargo.Size = New System.Drawing.Size(493, 17)
        Me.lblNomeCargo.TabIndex = 12
        Me.lblNomeCargo.Text = "lblNomeCargo"
        '
        'f76MapaRiscoEditaNew
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.vbFixedSingle
        Me.ClientSize = New System.Drawing.Size(975, 569)
        Me.Controls.Add(Me.CRTBAR1)
        Me.Controls.Add(Me.Picture1)
        Me.Controls.Add(Me.cmdMapaRiscoIndiv)
        Me.Controls.Add(Me.frAbrangLotacao)
        Me.Controls.Add(Me.cmdIncProx)
        Me.Controls.Add(Me.txCodCargo)
        Me.Controls.Add(Me.cmdPLst_003)
        Me.Controls.Add(Me.SSTab1)
        Me.Controls.Add(Me.cmdPLst_001)
        Me.Controls.Add(Me.frAbrangencia)
        Me.Controls.Add(Me.txCodRisco)
        Me.Controls.Add(Me.cbGrupoRisco)
        Me.Controls.Add(Me.cmdPLst_000)
        Me.Controls.Add(Me.txCodLotacao)
        Me.Controls.Add(Me.cbFilial)
        Me.Controls.Add(Me.PL1)
        Me.Controls.Add(Me.txeData)
        Me.Controls.Add(Me.frCargoNovo)
        Me.Controls.Add(Me.lblGSECargo)
        Me.Controls.Add(Me.lblGSELotacao)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.lblNomeRisco)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.lblCodLotacao)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.lblNomeLotacao)
        Me.Controls.Add(Me.lblCodCargo)
        Me.Controls.Add(Me.lblNomeCargo)
        Me.HelpContextID = 70201100
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(0, -3)
        Me.MaxButton = False
        Me.MinButton = False
        Me.MinimizeBox = False
        Me.Name = "f76MapaRiscoEditaNew"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Tag = "8302000"
        Me.Text = "Edição Mapa de Risco"
        Me.frAbrangLotacao.ResumeLayout(False)
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Picture1.ResumeLayout(False)
        Me.Picture1.PerformLayout()
        CType(Me.SSTab1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SSTab1.ResumeLayout(False)
        Me.SSTab1_TabPage0.ResumeLayout(False)
        Me.SSTab1_TabPage0.PerformLayout()
        Me.frEpc.ResumeLayout(False)
        Me.Frame34.ResumeLayout(False)
        Me.Frame34.PerformLayout()
        CType(Me.SSTab2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SSTab2.ResumeLayout(False)
        Me.SSTab2_TabPage0.ResumeLayout(False)
        Me.SSTab2_TabPage0.PerformLayout()
        Me.Frame18.ResumeLayout(False)
        Me.Frame33.ResumeLayout(False)
        Me.Frame17.ResumeLayout(False)
        Me.Frame17.PerformLayout()
        Me.Frame16.ResumeLayout(False)
        Me.frContratante.ResumeLayout(False)
        Me.frContratante.PerformLayout()
        Me.SSTab2_TabPage1.ResumeLayout(False)
        Me.SSTab2_TabPage1.PerformLayout()
        Me.SSTab2_TabPage2.ResumeLayout(False)
        Me.SSTab2_TabPage2.PerformLayout()
        Me.Frame7.ResumeLayout(False)
        Me.frEpi.ResumeLayout(False)
        Me.frGerExp.ResumeLayout(False)
        Me.Frame2.ResumeLayout(False)
        Me.Frame2.PerformLayout()
        Me.Frame6.ResumeLayout(False)
        Me.Frame6.PerformLayout()
        Me.SSTab1_TabPage2.ResumeLayout(False)
        CType(Me.SSTab3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SSTab3.ResumeLayout(False)
        Me.SSTab3_TabPage0.ResumeLayout(False)
        Me.Frame21.ResumeLayout(False)
        Me.frCalor.ResumeLayout(False)
        Me.frCalor.PerformLayout()
        Me.Frame3.ResumeLayout(False)
        Me.Frame4.ResumeLayout(False)
        Me.Frame20.ResumeLayout(False)
        Me.Frame20.PerformLayout()
        Me.frFrio.ResumeLayout(False)
        Me.frFrio.PerformLayout()
        Me.SSTab3_TabPage1.ResumeLayout(False)
        Me.Frame19.ResumeLayout(False)
        Me.Frame19.PerformLayout()
        Me.Frame1.ResumeLayout(False)
        Me.SSTab3_TabPage2.ResumeLayout(False)
        Me.Frame23.ResumeLayout(False)
        Me.Frame23.PerformLayout()
        Me.Frame14.ResumeLayout(False)
        Me.SSTab3_TabPage3.ResumeLayout(False)
        Me.Frame22.ResumeLayout(False)
        Me.Frame22.PerformLayout()
        Me.SSTab3_TabPage4.ResumeLayout(False)
        Me.Frame24.ResumeLayout(False)
        Me.Frame24.PerformLayout()
        Me.SSTab3_TabPage5.ResumeLayout(False)
        Me.Frame25.ResumeLayout(False)
        Me.Frame25.PerformLayout()
        Me.SSTab1_TabPage7.ResumeLayout(False)
        Me.Frame26.ResumeLayout(False)
        Me.Frame26.PerformLayout()
        Me.SSTab1_TabPage8.ResumeLayout(False)
        Me.Frame27.ResumeLayout(False)
        Me.Frame12.ResumeLayout(False)
        Me.Frame13.ResumeLayout(False)
        Me.SSTab1_TabPage9.ResumeLayout(False)
        Me.Frame28.ResumeLayout(False)
        Me.Frame8.ResumeLayout(False)
        Me.Frame9.ResumeLayout(False)
        Me.Frame10.ResumeLayout(False)
        Me.Frame11.ResumeLayout(False)
        Me.SSTab1_TabPage10.ResumeLayout(False)
        Me.Frame29.ResumeLayout(False)
        Me.frPotAcid.ResumeLayout(False)
        Me.SSTab1_TabPage11.ResumeLayout(False)
        Me.frMonitoracao.ResumeLayout(False)
        Me.frMonitoracao.PerformLayout()
        Me.Frame15.ResumeLayout(False)
        Me.Frame30.ResumeLayout(False)
        Me.Frame30.PerformLayout()
        Me.SSTab1_TabPage12.ResumeLayout(False)
        Me.Frame31.ResumeLayout(False)
        Me.Frame31.PerformLayout()
        Me.SSTab1_TabPage13.ResumeLayout(False)
        Me.Frame32.ResumeLayout(False)
        CType(Me.grEquip, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SSTab1_TabPage14.ResumeLayout(False)
        Me.SSTab1_TabPage14.PerformLayout()
        CType(Me.grExame, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frAbrangencia.ResumeLayout(False)
        CType(Me.PL1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frCargoNovo.ResumeLayout(False)
        Me.frCargoNovo.PerformLayout()
        CType(Me.Shape1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region
End Class
