Imports VB = Microsoft.VisualBasic
Imports VBLibrary
Imports VBLibrary.VB6.Util
Imports ADODB
Partial Friend Class f76HistoricoAfastComplemento
    Inherits VB6Form
	
      <System.Diagnostics.DebuggerStepThrough()> _
      Private Sub InitializeComponentPart2()
        ' The Resources object for get embedded resources.
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f76HistoricoAfastComplemento))
        Me.Frame7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame7.Location = New System.Drawing.Point(140, 251)
        Me.Frame7.Name = "Frame7"
        Me.Frame7.Size = New System.Drawing.Size(152, 41)
        Me.Frame7.TabIndex = 82
        Me.Frame7.TabStop = False
        Me.Frame7.Text = "Área"
        Me.opArea_000.BackColor = System.Drawing.SystemColors.Control
        Me.opArea_000.Checked = True
        Me.opArea_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opArea_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opArea_000.Location = New System.Drawing.Point(20, 19)
        Me.opArea_000.Name = "opArea_000"
        Me.opArea_000.Size = New System.Drawing.Size(65, 17)
        Me.opArea_000.TabIndex = 14
        Me.opArea_000.TabStop = True
        Me.opArea_000.Text = "Urbana"
        Me.opArea_000.UseVisualStyleBackColor = False
        Me.opArea_001.BackColor = System.Drawing.SystemColors.Control
        Me.opArea_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opArea_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opArea_001.Location = New System.Drawing.Point(92, 19)
        Me.opArea_001.Name = "opArea_001"
        Me.opArea_001.Size = New System.Drawing.Size(55, 17)
        Me.opArea_001.TabIndex = 15
        Me.opArea_001.TabStop = True
        Me.opArea_001.Text = "Rural"
        Me.opArea_001.UseVisualStyleBackColor = False
        Me.Frame6.BackColor = System.Drawing.SystemColors.Control
        Me.Frame6.Controls.Add(Me.opTpPrev_003)
        Me.Frame6.Controls.Add(Me.opTpPrev_002)
        Me.Frame6.Controls.Add(Me.opTpPrev_001)
        Me.Frame6.Controls.Add(Me.opTpPrev_000)
        Me.Frame6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame6.Location = New System.Drawing.Point(12, 196)
        Me.Frame6.Name = "Frame6"
        Me.Frame6.Size = New System.Drawing.Size(453, 44)
        Me.Frame6.TabIndex = 81
        Me.Frame6.TabStop = False
        Me.Frame6.Text = "Filiação à Previdência Social"
        Me.opTpPrev_003.BackColor = System.Drawing.SystemColors.Control
        Me.opTpPrev_003.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opTpPrev_003.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opTpPrev_003.Location = New System.Drawing.Point(332, 20)
        Me.opTpPrev_003.Name = "opTpPrev_003"
        Me.opTpPrev_003.Size = New System.Drawing.Size(119, 17)
        Me.opTpPrev_003.TabIndex = 11
        Me.opTpPrev_003.TabStop = True
        Me.opTpPrev_003.Text = "Médico Residente"
        Me.opTpPrev_003.UseVisualStyleBackColor = False
        Me.opTpPrev_002.BackColor = System.Drawing.SystemColors.Control
        Me.opTpPrev_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opTpPrev_002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opTpPrev_002.Location = New System.Drawing.Point(216, 20)
        Me.opTpPrev_002.Name = "opTpPrev_002"
        Me.opTpPrev_002.Size = New System.Drawing.Size(106, 17)
        Me.opTpPrev_002.TabIndex = 10
        Me.opTpPrev_002.TabStop = True
        Me.opTpPrev_002.Text = "Seg. Especial"
        Me.opTpPrev_002.UseVisualStyleBackColor = False
        Me.opTpPrev_001.BackColor = System.Drawing.SystemColors.Control
        Me.opTpPrev_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opTpPrev_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opTpPrev_001.Location = New System.Drawing.Point(112, 20)
        Me.opTpPrev_001.Name = "opTpPrev_001"
        Me.opTpPrev_001.Size = New System.Drawing.Size(98, 17)
        Me.opTpPrev_001.TabIndex = 9
        Me.opTpPrev_001.TabStop = True
        Me.opTpPrev_001.Text = "Trab. Avulso"
        Me.opTpPrev_001.UseVisualStyleBackColor = False
        Me.opTpPrev_000.BackColor = System.Drawing.SystemColors.Control
        Me.opTpPrev_000.Checked = True
        Me.opTpPrev_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opTpPrev_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opTpPrev_000.Location = New System.Drawing.Point(12, 20)
        Me.opTpPrev_000.Name = "opTpPrev_000"
        Me.opTpPrev_000.Size = New System.Drawing.Size(91, 17)
        Me.opTpPrev_000.TabIndex = 8
        Me.opTpPrev_000.TabStop = True
        Me.opTpPrev_000.Text = "Empregado"
        Me.opTpPrev_000.UseVisualStyleBackColor = False
        Me.Frame4.BackColor = System.Drawing.SystemColors.Control
        Me.Frame4.Controls.Add(Me.txESNrCatOrigem)
        Me.Frame4.Controls.Add(Me.opTpCAT_002)
        Me.Frame4.Controls.Add(Me.opTpCAT_001)
        Me.Frame4.Controls.Add(Me.opTpCAT_000)
        Me.Frame4.Controls.Add(Me.txeDtObito)
        Me.Frame4.Controls.Add(Me.txeESDtCatOrigem)
        Me.Frame4.Controls.Add(Me.Label74)
        Me.Frame4.Controls.Add(Me.Label73)
        Me.Frame4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame4.Location = New System.Drawing.Point(12, 129)
        Me.Frame4.Name = "Frame4"
        Me.Frame4.Size = New System.Drawing.Size(589, 51)
        Me.Frame4.TabIndex = 80
        Me.Frame4.TabStop = False
        Me.Frame4.Text = "Tipo de C.A.T."
        Me.txESNrCatOrigem.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txESNrCatOrigem.Location = New System.Drawing.Point(156, 24)
        Me.txESNrCatOrigem.MaxLength = 24
        Me.txESNrCatOrigem.Name = "txESNrCatOrigem"
        Me.txESNrCatOrigem.Size = New System.Drawing.Size(165, 20)
        Me.txESNrCatOrigem.TabIndex = 205
        Me.opTpCAT_002.BackColor = System.Drawing.SystemColors.Control
        Me.opTpCAT_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opTpCAT_002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opTpCAT_002.Location = New System.Drawing.Point(422, 26)
        Me.opTpCAT_002.Name = "opTpCAT_002"
        Me.opTpCAT_002.Size = New System.Drawing.Size(56, 17)
        Me.opTpCAT_002.TabIndex = 6
        Me.opTpCAT_002.TabStop = True
        Me.opTpCAT_002.Text = "Óbito"
        Me.opTpCAT_002.UseVisualStyleBackColor = False
        Me.opTpCAT_001.BackColor = System.Drawing.SystemColors.Control
        Me.opTpCAT_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opTpCAT_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opTpCAT_001.Location = New System.Drawing.Point(72, 25)
        Me.opTpCAT_001.Name = "opTpCAT_001"
        Me.opTpCAT_001.Size = New System.Drawing.Size(79, 17)
        Me.opTpCAT_001.TabIndex = 5
        Me.opTpCAT_001.TabStop = True
        Me.opTpCAT_001.Text = "Reabertura"
        Me.opTpCAT_001.UseVisualStyleBackColor = False
        Me.opTpCAT_000.BackColor = System.Drawing.SystemColors.Control
        Me.opTpCAT_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opTpCAT_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opTpCAT_000.Location = New System.Drawing.Point(8, 25)
        Me.opTpCAT_000.Name = "opTpCAT_000"
        Me.opTpCAT_000.Size = New System.Drawing.Size(60, 17)
        Me.opTpCAT_000.TabIndex = 4
        Me.opTpCAT_000.TabStop = True
        Me.opTpCAT_000.Text = "Início"
        Me.opTpCAT_000.UseVisualStyleBackColor = False
        Me.txeDtObito.AllowPromptAsInput = False
        Me.txeDtObito.Enabled = False
        Me.txeDtObito.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txeDtObito.HidePromptOnLeave = True
        Me.txeDtObito.Location = New System.Drawing.Point(488, 25)
        Me.txeDtObito.Mask = "##/##/####"
        Me.txeDtObito.Name = "txeDtObito"
        Me.txeDtObito.ResetOnPrompt = False
        Me.txeDtObito.ResetOnSpace = False
        Me.txeDtObito.Size = New System.Drawing.Size(83, 20)
        Me.txeDtObito.TabIndex = 7
        Me.txeDtObito.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.txeESDtCatOrigem.AllowPromptAsInput = False
        Me.txeESDtCatOrigem.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txeESDtCatOrigem.HidePromptOnLeave = True
        Me.txeESDtCatOrigem.Location = New System.Drawing.Point(328, 24)
        Me.txeESDtCatOrigem.Mask = "##/##/####"
        Me.txeESDtCatOrigem.Name = "txeESDtCatOrigem"
        Me.txeESDtCatOrigem.ResetOnPrompt = False
        Me.txeESDtCatOrigem.ResetOnSpace = False
        Me.txeESDtCatOrigem.Size = New System.Drawing.Size(83, 20)
        Me.txeESDtCatOrigem.TabIndex = 206
        Me.txeESDtCatOrigem.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.Label74.AutoSize = True
        Me.Label74.BackColor = System.Drawing.SystemColors.Control
        Me.Label74.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label74.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label74.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label74.Location = New System.Drawing.Point(154, 8)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(209, 13)
        Me.Label74.TabIndex = 208
        Me.Label74.Text = "C.A.T.  Original  (Número  e  Data  Original)"
        Me.Label73.AutoSize = True
        Me.Label73.BackColor = System.Drawing.SystemColors.Control
        Me.Label73.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label73.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label73.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label73.Location = New System.Drawing.Point(484, 9)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(73, 13)
        Me.Label73.TabIndex = 207
        Me.Label73.Text = "Data do Óbito"
        Me.Frame3.BackColor = System.Drawing.SystemColors.Control
        Me.Frame3.Controls.Add(Me.opAcidDoenca_002)
        Me.Frame3.Controls.Add(Me.opAcidDoenca_000)
        Me.Frame3.Controls.Add(Me.opAcidDoenca_001)
        Me.Frame3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame3.Location = New System.Drawing.Point(12, 77)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.Size = New System.Drawing.Size(417, 41)
        Me.Frame3.TabIndex = 79
        Me.Frame3.TabStop = False
        Me.Frame3.Text = "Tipo de Acidente"
        Me.opAcidDoenca_002.BackColor = System.Drawing.SystemColors.Control
        Me.opAcidDoenca_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opAcidDoenca_002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opAcidDoenca_002.Location = New System.Drawing.Point(276, 18)
        Me.opAcidDoenca_002.Name = "opAcidDoenca_002"
        Me.opAcidDoenca_002.Size = New System.Drawing.Size(131, 17)
        Me.opAcidDoenca_002.TabIndex = 2
        Me.opAcidDoenca_002.TabStop = True
        Me.opAcidDoenca_002.Text = "Acidente de Trajeto"
        Me.opAcidDoenca_002.UseVisualStyleBackColor = False
        Me.opAcidDoenca_000.BackColor = System.Drawing.SystemColors.Control
        Me.opAcidDoenca_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opAcidDoenca_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opAcidDoenca_000.Location = New System.Drawing.Point(12, 18)
        Me.opAcidDoenca_000.Name = "opAcidDoenca_000"
        Me.opAcidDoenca_000.Size = New System.Drawing.Size(119, 17)
        Me.opAcidDoenca_000.TabIndex = 0
        Me.opAcidDoenca_000.TabStop = True
        Me.opAcidDoenca_000.Text = "Acidente Típico"
        Me.opAcidDoenca_000.UseVisualStyleBackColor = False
        Me.opAcidDoenca_001.BackColor = System.Drawing.SystemColors.Control
        Me.opAcidDoenca_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opAcidDoenca_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opAcidDoenca_001.Location = New System.Drawing.Point(132, 18)
        Me.opAcidDoenca_001.Name = "opAcidDoenca_001"
        Me.opAcidDoenca_001.Size = New System.Drawing.Size(139, 17)
        Me.opAcidDoenca_001.TabIndex = 1
        Me.opAcidDoenca_001.TabStop = True
        Me.opAcidDoenca_001.Text = "Doença Ocupacional"
        Me.opAcidDoenca_001.UseVisualStyleBackColor = False
        Me.txeDataEmissaoCAT.AllowPromptAsInput = False
        Me.txeDataEmissaoCAT.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txeDataEmissaoCAT.HidePromptOnLeave = True
        Me.txeDataEmissaoCAT.Location = New System.Drawing.Point(344, 328)
        Me.txeDataEmissaoCAT.Mask = "##/##/####"
        Me.txeDataEmissaoCAT.Name = "txeDataEmissaoCAT"
        Me.txeDataEmissaoCAT.ResetOnPrompt = False
        Me.txeDataEmissaoCAT.ResetOnSpace = False
        Me.txeDataEmissaoCAT.Size = New System.Drawing.Size(87, 20)
        Me.txeDataEmissaoCAT.TabIndex = 19
        Me.txeDataEmissaoCAT.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.Label37.AutoSize = True
        Me.Label37.BackColor = System.Drawing.SystemColors.Control
        Me.Label37.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label37.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label37.Location = New System.Drawing.Point(49, 43)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(130, 13)
        Me.Label37.TabIndex = 251
        Me.Label37.Text = "Iniciativa da Emissão CAT"
        Me.Label41.BackColor = System.Drawing.SystemColors.Control
        Me.Label41.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label41.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label41.Location = New System.Drawing.Point(13, 14)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(168, 15)
        Me.Label41.TabIndex = 246
        Me.Label41.Text = "Tipo Identificação do Registrador"
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(341, 312)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(96, 13)
        Me.Label3.TabIndex = 112
        Me.Label3.Text = "Data Emissão CAT"
        Me.Label60.AutoSize = True
        Me.Label60.BackColor = System.Drawing.SystemColors.Control
        Me.Label60.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label60.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label60.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label60.Location = New System.Drawing.Point(440, 312)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(77, 13)
        Me.Label60.TabIndex = 111
        Me.Label60.Text = "Número C.A.T."
        Me.Label2.Appearance = VBLibrary.VB6AppearanceConstants.vbFlat
        Me.Label2.BackColor = System.Drawing.SystemColors.Window
        Me.Label2.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label2.Location = New System.Drawing.Point(322, 271)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(207, 18)
        Me.Label2.TabIndex = 84
        Me.Label2.Text = "Acidente após quantas horas trabalhadas"
        Me.Label31.AutoSize = True
        Me.Label31.BackColor = System.Drawing.SystemColors.Control
        Me.Label31.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label31.Location = New System.Drawing.Point(236, 48)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(54, 13)
        Me.Label31.TabIndex = 73
        Me.Label31.Text = "Município"
        Me.Label30.Appearance = VBLibrary.VB6AppearanceConstants.vbFlat
        Me.Label30.AutoSize = True
        Me.Label30.BackColor = System.Drawing.SystemColors.Window
        Me.Label30.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label30.Location = New System.Drawing.Point(456, 48)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(40, 13)
        Me.Label30.TabIndex = 72
        Me.Label30.Text = "Estado"
        Me.Label28.AutoSize = True
        Me.Label28.BackColor = System.Drawing.SystemColors.Control
        Me.Label28.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label28.Location = New System.Drawing.Point(124, 88)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(49, 13)
        Me.Label28.TabIndex = 71
        Me.Label28.Text = "Telefone"
        Me.Label27.AutoSize = True
        Me.Label27.BackColor = System.Drawing.SystemColors.Control
        Me.Label27.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label27.Location = New System.Drawing.Point(248, 88)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(24, 13)
        Me.Label27.TabIndex = 70
        Me.Label27.Text = "Fax"
        Me.Label21.AutoSize = True
        Me.Label21.BackColor = System.Drawing.SystemColors.Control
        Me.Label21.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label21.Location = New System.Drawing.Point(12, 88)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(28, 13)
        Me.Label21.TabIndex = 69
        Me.Label21.Text = "CEP"
        Me.SSTab1_TabPage1.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage1.Controls.Add(Me.txtpESInscLocal)
        Me.SSTab1_TabPage1.Controls.Add(Me.cmdPlst_021)
        Me.SSTab1_TabPage1.Controls.Add(Me.txnrESInscLocal)
        Me.SSTab1_TabPage1.Controls.Add(Me.txCodPostal)
        Me.SSTab1_TabPage1.Controls.Add(Me.txCodPais)
        Me.SSTab1_TabPage1.Controls.Add(Me.cmdPlst_019)
        Me.SSTab1_TabPage1.Controls.Add(Me.txCodLotac)
        Me.SSTab1_TabPage1.Controls.Add(Me.cmdPlst_000)
        Me.SSTab1_TabPage1.Controls.Add(Me.txESDenLogradouro)
        Me.SSTab1_TabPage1.Controls.Add(Me.txESBairro)
        Me.SSTab1_TabPage1.Controls.Add(Me.txESComplemento)
        Me.SSTab1_TabPage1.Controls.Add(Me.txESNrLogradouro)
        Me.SSTab1_TabPage1.Controls.Add(Me.txESDescLogradouro)
        Me.SSTab1_TabPage1.Controls.Add(Me.cmdPlst_013)
        Me.SSTab1_TabPage1.Controls.Add(Me.txESTpLogradouro)
        Me.SSTab1_TabPage1.Controls.Add(Me.txDetalhamLocal)
        Me.SSTab1_TabPage1.Controls.Add(Me.cmdPlst_006)
        Me.SSTab1_TabPage1.Controls.Add(Me.txEspecifLocal)
        Me.SSTab1_TabPage1.Controls.Add(Me.cmdPlst_009)
        Me.SSTab1_TabPage1.Controls.Add(Me.txMunicLocal)
        Me.SSTab1_TabPage1.Controls.Add(Me.txUFLocal)
        Me.SSTab1_TabPage1.Controls.Add(Me.cmdPlst_005)
        Me.SSTab1_TabPage1.Controls.Add(Me.txLocAcid)
        Me.SSTab1_TabPage1.Controls.Add(Me.txeCGCLocal)
        Me.SSTab1_TabPage1.Controls.Add(Me.txeESCEP)
        Me.SSTab1_TabPage1.Controls.Add(Me.txeCodMunicipio)
        Me.SSTab1_TabPage1.Controls.Add(Me.Label87_003)
        Me.SSTab1_TabPage1.Controls.Add(Me.Label87_002)
        Me.SSTab1_TabPage1.Controls.Add(Me.lblPais)
        Me.SSTab1_TabPage1.Controls.Add(Me.Label135)
        Me.SSTab1_TabPage1.Controls.Add(Me.Label113)
        Me.SSTab1_TabPage1.Controls.Add(Me.Label8)
        Me.SSTab1_TabPage1.Controls.Add(Me.lblLotac)
        Me.SSTab1_TabPage1.Controls.Add(Me.Label87_001)
        Me.SSTab1_TabPage1.Controls.Add(Me.Label70)
        Me.SSTab1_TabPage1.Controls.Add(Me.Label69)
        Me.SSTab1_TabPage1.Controls.Add(Me.Label68)
        Me.SSTab1_TabPage1.Controls.Add(Me.Label67)
        Me.SSTab1_TabPage1.Controls.Add(Me.Label65)
        Me.SSTab1_TabPage1.Controls.Add(Me.Label38)
        Me.SSTab1_TabPage1.Controls.Add(Me.Label29)
        Me.SSTab1_TabPage1.Controls.Add(Me.lblEspecifLocal)
        Me.SSTab1_TabPage1.Controls.Add(Me.Label25)
        Me.SSTab1_TabPage1.Controls.Add(Me.Label24)
        Me.SSTab1_TabPage1.Controls.Add(Me.Label22)
        Me.SSTab1_TabPage1.Controls.Add(Me.Label87_000)
        Me.SSTab1_TabPage1.Controls.Add(Me.lblLocalAcidente)
        Me.SSTab1_TabPage1.Controls.Add(Me.Label17)
        Me.SSTab1_TabPage1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage1.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage1.Name = "SSTab1_TabPage1"
        Me.SSTab1_TabPage1.Size = New System.Drawing.Size(611, 358)
        Me.SSTab1_TabPage1.TabIndex = 1
        Me.SSTab1_TabPage1.Text = "  Local   "
        Me.txtpESInscLocal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtpESInscLocal.Location = New System.Drawing.Point(364, 148)
        Me.txtpESInscLocal.MaxLength = 1
        Me.txtpESInscLocal.Name = "txtpESInscLocal"
        Me.txtpESInscLocal.Size = New System.Drawing.Size(17, 20)
        Me.txtpESInscLocal.TabIndex = 272
        Me.txtpESInscLocal.Text = " "
        Me.cmdPlst_021.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPlst_021.DisabledPicture = CType(resources.GetObject("cmdPlst_021.DisabledPicture"), System.Drawing.Image)
        Me.cmdPlst_021.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPlst_021.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPlst_021.Location = New System.Drawing.Point(512, 147)
        Me.cmdPlst_021.Name = "cmdPlst_021"
        Me.cmdPlst_021.Picture = CType(resources.GetObject("cmdPlst_021.Picture"), System.Drawing.Image)
        Me.cmdPlst_021.Size = New System.Drawing.Size(24, 22)
        Me.cmdPlst_021.TabIndex = 268
        Me.cmdPlst_021.Text = "..."
        Me.cmdPlst_021.UseVisualStyleBackColor = False
        Me.txnrESInscLocal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txnrESInscLocal.Location = New System.Drawing.Point(385, 148)
        Me.txnrESInscLocal.MaxLength = 15
        Me.txnrESInscLocal.Name = "txnrESInscLocal"
        Me.txnrESInscLocal.Size = New System.Drawing.Size(124, 20)
        Me.txnrESInscLocal.TabIndex = 266
        Me.txnrESInscLocal.Text = " "
        Me.txCodPostal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txCodPostal.Location = New System.Drawing.Point(72, 196)
        Me.txCodPostal.MaxLength = 20
        Me.txCodPostal.Name = "txCodPostal"
        Me.txCodPostal.Size = New System.Drawing.Size(108, 20)
        Me.txCodPostal.TabIndex = 33
        Me.txCodPais.Enabled = False
        Me.txCodPais.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txCodPais.Location = New System.Drawing.Point(72, 172)
        Me.txCodPais.MaxLength = 3
        Me.txCodPais.Name = "txCodPais"
        Me.txCodPais.Size = New System.Drawing.Size(45, 20)
        Me.txCodPais.TabIndex = 261
        Me.cmdPlst_019.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPlst_019.DisabledPicture = CType(resources.GetObject("cmdPlst_019.DisabledPicture"), System.Drawing.Image)
        Me.cmdPlst_019.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPlst_019.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPlst_019.Location = New System.Drawing.Point(120, 171)
        Me.cmdPlst_019.Name = "cmdPlst_019"
        Me.cmdPlst_019.Picture = CType(resources.GetObject("cmdPlst_019.Picture"), System.Drawing.Image)
        Me.cmdPlst_019.Size = New System.Drawing.Size(24, 22)
        Me.cmdPlst_019.TabIndex = 32
        Me.cmdPlst_019.Text = "..."
        Me.cmdPlst_019.UseVisualStyleBackColor = False
        Me.txCodLotac.Enabled = False
        Me.txCodLotac.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txCodLotac.Location = New System.Drawing.Point(12, 328)
        Me.txCodLotac.Name = "txCodLotac"
        Me.txCodLotac.Size = New System.Drawing.Size(117, 20)
        Me.txCodLotac.TabIndex = 234
        Me.txCodLotac.TabStop = False
        Me.cmdPlst_000.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPlst_000.DisabledPicture = CType(resources.GetObject("cmdPlst_000.DisabledPicture"), System.Drawing.Image)
        Me.cmdPlst_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPlst_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPlst_000.Location = New System.Drawing.Point(132, 327)
        Me.cmdPlst_000.Name = "cmdPlst_000"
        Me.cmdPlst_000.Picture = CType(resources.GetObject("cmdPlst_000.Picture"), System.Drawing.Image)
        Me.cmdPlst_000.Size = New System.Drawing.Size(24, 22)
        Me.cmdPlst_000.TabIndex = 36
        Me.cmdPlst_000.Text = "..."
        Me.cmdPlst_000.UseVisualStyleBackColor = False
        Me.txESDenLogradouro.Enabled = False
        Me.txESDenLogradouro.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txESDenLogradouro.Location = New System.Drawing.Point(135, 52)
        Me.txESDenLogradouro.Name = "txESDenLogradouro"
        Me.txESDenLogradouro.Size = New System.Drawing.Size(81, 20)
        Me.txESDenLogradouro.TabIndex = 224
        Me.txESBairro.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txESBairro.Location = New System.Drawing.Point(72, 100)
        Me.txESBairro.MaxLength = 30
        Me.txESBairro.Name = "txESBairro"
        Me.txESBairro.Size = New System.Drawing.Size(230, 20)
        Me.txESBairro.TabIndex = 26
        Me.txESBairro.Text = " "
        Me.txESComplemento.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txESComplemento.Location = New System.Drawing.Point(276, 76)
        Me.txESComplemento.MaxLength = 20
        Me.txESComplemento.Name = "txESComplemento"
        Me.txESComplemento.Size = New System.Drawing.Size(327, 20)
        Me.txESComplemento.TabIndex = 25
        Me.txESComplemento.Text = " "
        Me.txESNrLogradouro.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txESNrLogradouro.Location = New System.Drawing.Point(72, 76)
        Me.txESNrLogradouro.MaxLength = 10
        Me.txESNrLogradouro.Name = "txESNrLogradouro"
        Me.txESNrLogradouro.Size = New System.Drawing.Size(81, 20)
        Me.txESNrLogradouro.TabIndex = 24
        Me.txESNrLogradouro.Text = " "
        Me.txESDescLogradouro.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txESDescLogradouro.Location = New System.Drawing.Point(220, 52)
        Me.txESDescLogradouro.MaxLength = 80
        Me.txESDescLogradouro.Name = "txESDescLogradouro"
        Me.txESDescLogradouro.Size = New System.Drawing.Size(383, 20)
        Me.txESDescLogradouro.TabIndex = 23
        Me.txESDescLogradouro.Text = " "
        Me.cmdPlst_013.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPlst_013.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPlst_013.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPlst_013.Location = New System.Drawing.Point(108, 51)
        Me.cmdPlst_013.Name = "cmdPlst_013"
        Me.cmdPlst_013.Picture = CType(resources.GetObject("cmdPlst_013.Picture"), System.Drawing.Image)
        Me.cmdPlst_013.Size = New System.Drawing.Size(24, 22)
        Me.cmdPlst_013.TabIndex = 22
        Me.cmdPlst_013.Text = "..."
        Me.cmdPlst_013.UseVisualStyleBackColor = False
        Me.txESTpLogradouro.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txESTpLogradouro.Location = New System.Drawing.Point(72, 52)
        Me.txESTpLogradouro.MaxLength = 2
        Me.txESTpLogradouro.Name = "txESTpLogradouro"
        Me.txESTpLogradouro.Size = New System.Drawing.Size(33, 20)
        Me.txESTpLogradouro.TabIndex = 148
        Me.txDetalhamLocal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txDetalhamLocal.Location = New System.Drawing.Point(12, 262)
        Me.txDetalhamLocal.MaxLength = 255
        Me.txDetalhamLocal.Multiline = True
        Me.txDetalhamLocal.Name = "txDetalhamLocal"
        Me.txDetalhamLocal.ScrollBars = VBLibrary.VBRUN.ScrollBarConstants.vbVertical
        Me.txDetalhamLocal.Size = New System.Drawing.Size(589, 47)
        Me.txDetalhamLocal.TabIndex = 35
        Me.cmdPlst_006.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPlst_006.DisabledPicture = CType(resources.GetObject("cmdPlst_006.DisabledPicture"), System.Drawing.Image)
        Me.cmdPlst_006.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPlst_006.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPlst_006.Location = New System.Drawing.Point(164, 219)
        Me.cmdPlst_006.Name = "cmdPlst_006"
        Me.cmdPlst_006.Picture = CType(resources.GetObject("cmdPlst_006.Picture"), System.Drawing.Image)
        Me.cmdPlst_006.Size = New System.Drawing.Size(24, 22)
        Me.cmdPlst_006.TabIndex = 34
        Me.cmdPlst_006.Text = "..."
        Me.cmdPlst_006.UseVisualStyleBackColor = False
        Me.txEspecifLocal.Enabled = False
        Me.txEspecifLocal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txEspecifLocal.Location = New System.Drawing.Point(72, 220)
        Me.txEspecifLocal.Name = "txEspecifLocal"
        Me.txEspecifLocal.Size = New System.Drawing.Size(89, 20)
        Me.txEspecifLocal.TabIndex = 93
        Me.txEspecifLocal.TabStop = False
        Me.cmdPlst_009.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPlst_009.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPlst_009.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPlst_009.Location = New System.Drawing.Point(108, 123)
        Me.cmdPlst_009.Name = "cmdPlst_009"
        Me.cmdPlst_009.Picture = CType(resources.GetObject("cmdPlst_009.Picture"), System.Drawing.Image)
        Me.cmdPlst_009.Size = New System.Drawing.Size(24, 22)
        Me.cmdPlst_009.TabIndex = 90
        Me.cmdPlst_009.Text = "..."
        Me.cmdPlst_009.UseVisualStyleBackColor = False
        Me.txMunicLocal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txMunicLocal.Location = New System.Drawing.Point(364, 100)
        Me.txMunicLocal.MaxLength = 40
        Me.txMunicLocal.Name = "txMunicLocal"
        Me.txMunicLocal.Size = New System.Drawing.Size(239, 20)
        Me.txMunicLocal.TabIndex = 27
        Me.txUFLocal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txUFLocal.Location = New System.Drawing.Point(72, 124)
        Me.txUFLocal.MaxLength = 2
        Me.txUFLocal.Name = "txUFLocal"
        Me.txUFLocal.Size = New System.Drawing.Size(33, 20)
        Me.txUFLocal.TabIndex = 28
        Me.cmdPlst_005.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPlst_005.DisabledPicture = CType(resources.GetObject("cmdPlst_005.DisabledPicture"), System.Drawing.Image)
        Me.cmdPlst_005.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPlst_005.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPlst_005.Location = New System.Drawing.Point(104, 23)
        Me.cmdPlst_005.Name = "cmdPlst_005"
        Me.cmdPlst_005.Picture = CType(resources.GetObject("cmdPlst_005.Picture"), System.Drawing.Image)
        Me.cmdPlst_005.Size = New System.Drawing.Size(24, 22)
        Me.cmdPlst_005.TabIndex = 21
        Me.cmdPlst_005.Text = "..."
        Me.cmdPlst_005.UseVisualStyleBackColor = False
        Me.txLocAcid.Enabled = False
        Me.txLocAcid.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txLocAcid.Location = New System.Drawing.Point(12, 24)
        Me.txLocAcid.Name = "txLocAcid"
        Me.txLocAcid.Size = New System.Drawing.Size(89, 20)
        Me.txLocAcid.TabIndex = 86
        Me.txLocAcid.TabStop = False
        Me.txeCGCLocal.AllowPromptAsInput = False
        Me.txeCGCLocal.Enabled = False
        Me.txeCGCLocal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txeCGCLocal.HidePromptOnLeave = True
        Me.txeCGCLocal.Location = New System.Drawing.Point(72, 148)
        Me.txeCGCLocal.Mask = "########\/####\-##"
        Me.txeCGCLocal.Name = "txeCGCLocal"
        Me.txeCGCLocal.ResetOnPrompt = False
        Me.txeCGCLocal.ResetOnSpace = False
        Me.txeCGCLocal.Size = New System.Drawing.Size(123, 20)
        Me.txeCGCLocal.TabIndex = 31
        Me.txeCGCLocal.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.txeESCEP.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txeESCEP.HidePromptOnLeave = True
        Me.txeESCEP.Location = New System.Drawing.Point(166, 124)
        Me.txeESCEP.Mask = "#####\-###"
        Me.txeESCEP.Name = "txeESCEP"
        Me.txeESCEP.ResetOnPrompt = False
        Me.txeESCEP.ResetOnSpace = False
        Me.txeESCEP.Size = New System.Drawing.Size(77, 20)
        Me.txeESCEP.TabIndex = 29
        Me.txeESCEP.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.txeCodMunicipio.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txeCodMunicipio.HidePromptOnLeave = True
        Me.txeCodMunicipio.Location = New System.Drawing.Point(364, 124)
        Me.txeCodMunicipio.Name = "txeCodMunicipio"
        Me.txeCodMunicipio.ResetOnPrompt = False
        Me.txeCodMunicipio.ResetOnSpace = False
        Me.txeCodMunicipio.Size = New System.Drawing.Size(171, 20)
        Me.txeCodMunicipio.TabIndex = 30
        Me.txeCodMunicipio.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.Label87_003.AutoSize = True
        Me.Label87_003.BackColor = System.Drawing.SystemColors.Control
        Me.Label87_003.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label87_003.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label87_003.ForeColor = System.Drawing.Color.Blue
        Me.Label87_003.Location = New System.Drawing.Point(536, 152)
        Me.Label87_003.Name = "Label87_003"
        Me.Label87_003.Size = New System.Drawing.Size(72, 13)
        Me.Label87_003.TabIndex = 267
        Me.Label87_003.Text = "(CAT eSocial)"
        Me.Label87_002.AutoSize = True
        Me.Label87_002.BackColor = System.Drawing.SystemColors.Control
        Me.Label87_002.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label87_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label87_002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label87_002.Location = New System.Drawing.Point(276, 151)
        Me.Label87_002.Name = "Label87_002"
        Me.Label87_002.Size = New System.Drawing.Size(80, 13)
        Me.Label87_002.TabIndex = 265
        Me.Label87_002.Text = "Tp./Inscr.Local"
        Me.lblPais.BackColor = System.Drawing.SystemColors.Control
        Me.lblPais.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.lblPais.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPais.ForeColor = System.Drawing.Color.Blue
        Me.lblPais.Location = New System.Drawing.Point(148, 176)
        Me.lblPais.Name = "lblPais"
        Me.lblPais.Size = New System.Drawing.Size(359, 13)
        Me.lblPais.TabIndex = 264
        Me.lblPais.Text = "lblPais"
        Me.Label135.AutoSize = True
        Me.Label135.BackColor = System.Drawing.SystemColors.Control
        Me.Label135.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label135.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label135.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label135.Location = New System.Drawing.Point(8, 199)
        Me.Label135.Name = "Label135"
        Me.Label135.Size = New System.Drawing.Size(61, 13)
        Me.Label135.TabIndex = 263
        Me.Label135.Text = "Cód. Postal"
        Me.Label113.AutoSize = True
        Me.Label113.BackColor = System.Drawing.SystemColors.Control
        Me.Label113.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label113.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label113.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label113.Location = New System.Drawing.Point(18, 175)
        Me.Label113.Name = "Label113"
        Me.Label113.Size = New System.Drawing.Size(51, 13)
        Me.Label113.TabIndex = 262
        Me.Label113.Text = "Cód.País"
        Me.Label8.Appearance = VBLibrary.VB6AppearanceConstants.vbFlat
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.SystemColors.Window
    End Sub

End Class
