Partial Class f76HistoricoAfastComplemento
    Inherits VBLibrary.VB6Form

    'OBSERVAÇÃO: o procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f76HistoricoAfastComplemento))
        Me.Label8.BackStyle = VBLibrary.VB6BackStyleConstants.VbTransparent
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label8.Location = New System.Drawing.Point(12, 312)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(116, 13)
        Me.Label8.TabIndex = 236
        Me.Label8.Text = "Lotação da Ocorrência"
        Me.lblLotac.BackColor = System.Drawing.SystemColors.Control
        Me.lblLotac.BackStyle = VBLibrary.VB6BackStyleConstants.VbTransparent
        Me.lblLotac.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLotac.ForeColor = System.Drawing.Color.Blue
        Me.lblLotac.Location = New System.Drawing.Point(160, 332)
        Me.lblLotac.Name = "lblLotac"
        Me.lblLotac.Size = New System.Drawing.Size(439, 13)
        Me.lblLotac.TabIndex = 235
        Me.lblLotac.Text = "Lotacao"
        Me.Label87_001.AutoSize = True
        Me.Label87_001.BackColor = System.Drawing.SystemColors.Control
        Me.Label87_001.BackStyle = VBLibrary.VB6BackStyleConstants.VbTransparent
        Me.Label87_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label87_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label87_001.Location = New System.Drawing.Point(6, 151)
        Me.Label87_001.Name = "Label87_001"
        Me.Label87_001.Size = New System.Drawing.Size(63, 13)
        Me.Label87_001.TabIndex = 225
        Me.Label87_001.Text = "CNPJ Local"
        Me.Label70.AutoSize = True
        Me.Label70.BackColor = System.Drawing.SystemColors.Control
        Me.Label70.BackStyle = VBLibrary.VB6BackStyleConstants.VbTransparent
        Me.Label70.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label70.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label70.Location = New System.Drawing.Point(248, 127)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(113, 13)
        Me.Label70.TabIndex = 154
        Me.Label70.Text = "Cód. Município (IBGE)"
        Me.Label69.Appearance = VBLibrary.VB6AppearanceConstants.vbFlat
        Me.Label69.AutoSize = True
        Me.Label69.BackColor = System.Drawing.SystemColors.Window
        Me.Label69.BackStyle = VBLibrary.VB6BackStyleConstants.VbTransparent
        Me.Label69.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label69.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label69.Location = New System.Drawing.Point(136, 127)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(26, 13)
        Me.Label69.TabIndex = 153
        Me.Label69.Text = "Cep"
        Me.Label68.Appearance = VBLibrary.VB6AppearanceConstants.vbFlat
        Me.Label68.AutoSize = True
        Me.Label68.BackColor = System.Drawing.SystemColors.Window
        Me.Label68.BackStyle = VBLibrary.VB6BackStyleConstants.VbTransparent
        Me.Label68.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label68.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label68.Location = New System.Drawing.Point(35, 103)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(34, 13)
        Me.Label68.TabIndex = 152
        Me.Label68.Text = "Bairro"
        Me.Label67.Appearance = VBLibrary.VB6AppearanceConstants.vbFlat
        Me.Label67.AutoSize = True
        Me.Label67.BackColor = System.Drawing.SystemColors.Window
        Me.Label67.BackStyle = VBLibrary.VB6BackStyleConstants.VbTransparent
        Me.Label67.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label67.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label67.Location = New System.Drawing.Point(201, 79)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(71, 13)
        Me.Label67.TabIndex = 151
        Me.Label67.Text = "Complemento"
        Me.Label65.Appearance = VBLibrary.VB6AppearanceConstants.vbFlat
        Me.Label65.AutoSize = True
        Me.Label65.BackColor = System.Drawing.SystemColors.Window
        Me.Label65.BackStyle = VBLibrary.VB6BackStyleConstants.VbTransparent
        Me.Label65.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label65.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label65.Location = New System.Drawing.Point(25, 79)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(44, 13)
        Me.Label65.TabIndex = 150
        Me.Label65.Text = "Número"
        Me.Label38.Appearance = VBLibrary.VB6AppearanceConstants.vbFlat
        Me.Label38.AutoSize = True
        Me.Label38.BackColor = System.Drawing.SystemColors.Window
        Me.Label38.BackStyle = VBLibrary.VB6BackStyleConstants.VbTransparent
        Me.Label38.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label38.Location = New System.Drawing.Point(8, 55)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(61, 13)
        Me.Label38.TabIndex = 149
        Me.Label38.Text = "Logradouro"
        Me.Label29.AutoSize = True
        Me.Label29.BackColor = System.Drawing.SystemColors.Control
        Me.Label29.BackStyle = VBLibrary.VB6BackStyleConstants.VbTransparent
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label29.Location = New System.Drawing.Point(8, 246)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(172, 13)
        Me.Label29.TabIndex = 96
        Me.Label29.Text = "Detalhamento Especificação Local"
        Me.lblEspecifLocal.BackColor = System.Drawing.SystemColors.Control
        Me.lblEspecifLocal.BackStyle = VBLibrary.VB6BackStyleConstants.VbTransparent
        Me.lblEspecifLocal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEspecifLocal.ForeColor = System.Drawing.Color.Blue
        Me.lblEspecifLocal.Location = New System.Drawing.Point(192, 224)
        Me.lblEspecifLocal.Name = "lblEspecifLocal"
        Me.lblEspecifLocal.Size = New System.Drawing.Size(359, 13)
        Me.lblEspecifLocal.TabIndex = 95
        Me.lblEspecifLocal.Text = "lblEspecifLocal"
        Me.Label25.Appearance = VBLibrary.VB6AppearanceConstants.vbFlat
        Me.Label25.AutoSize = True
        Me.Label25.BackColor = System.Drawing.SystemColors.Window
        Me.Label25.BackStyle = VBLibrary.VB6BackStyleConstants.VbTransparent
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label25.Location = New System.Drawing.Point(1, 223)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(68, 13)
        Me.Label25.TabIndex = 94
        Me.Label25.Text = "Espcif. Local"
        Me.Label24.AutoSize = True
        Me.Label24.BackColor = System.Drawing.SystemColors.Control
        Me.Label24.BackStyle = VBLibrary.VB6BackStyleConstants.VbTransparent
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label24.Location = New System.Drawing.Point(307, 103)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(54, 13)
        Me.Label24.TabIndex = 92
        Me.Label24.Text = "Município"
        Me.Label22.Appearance = VBLibrary.VB6AppearanceConstants.vbFlat
        Me.Label22.AutoSize = True
        Me.Label22.BackColor = System.Drawing.SystemColors.Window
        Me.Label22.BackStyle = VBLibrary.VB6BackStyleConstants.VbTransparent
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label22.Location = New System.Drawing.Point(29, 127)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(40, 13)
        Me.Label22.TabIndex = 91
        Me.Label22.Text = "Estado"
        Me.Label87_000.AutoSize = True
        Me.Label87_000.BackColor = System.Drawing.SystemColors.Control
        Me.Label87_000.BackStyle = VBLibrary.VB6BackStyleConstants.VbTransparent
        Me.Label87_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label87_000.ForeColor = System.Drawing.Color.Blue
        Me.Label87_000.Location = New System.Drawing.Point(200, 152)
        Me.Label87_000.Name = "Label87_000"
        Me.Label87_000.Size = New System.Drawing.Size(71, 13)
        Me.Label87_000.TabIndex = 89
        Me.Label87_000.Text = "(CAT Padrão)"
        Me.lblLocalAcidente.BackColor = System.Drawing.SystemColors.Control
        Me.lblLocalAcidente.BackStyle = VBLibrary.VB6BackStyleConstants.VbTransparent
        Me.lblLocalAcidente.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLocalAcidente.ForeColor = System.Drawing.Color.Blue
        Me.lblLocalAcidente.Location = New System.Drawing.Point(128, 28)
        Me.lblLocalAcidente.Name = "lblLocalAcidente"
        Me.lblLocalAcidente.Size = New System.Drawing.Size(474, 13)
        Me.lblLocalAcidente.TabIndex = 88
        Me.lblLocalAcidente.Text = "lblLocalAcidente"
        Me.Label17.Appearance = VBLibrary.VB6AppearanceConstants.vbFlat
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.SystemColors.Window
        Me.Label17.BackStyle = VBLibrary.VB6BackStyleConstants.VbTransparent
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label17.Location = New System.Drawing.Point(9, 8)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(72, 13)
        Me.Label17.TabIndex = 87
        Me.Label17.Text = "Tipo de Local"
        Me.SSTab1_TabPage2.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage2.Controls.Add(Me.txESObservacao)
        Me.SSTab1_TabPage2.Controls.Add(Me.txESCodSitGeradora)
        Me.SSTab1_TabPage2.Controls.Add(Me.cmdPlst_003)
        Me.SSTab1_TabPage2.Controls.Add(Me.cmdPlst_004)
        Me.SSTab1_TabPage2.Controls.Add(Me.txGravidade)
        Me.SSTab1_TabPage2.Controls.Add(Me.cmdPlst_002)
        Me.SSTab1_TabPage2.Controls.Add(Me.cmdPlst_001)
        Me.SSTab1_TabPage2.Controls.Add(Me.txCodAcid)
        Me.SSTab1_TabPage2.Controls.Add(Me.txCodDoencaOcup)
        Me.SSTab1_TabPage2.Controls.Add(Me.Frame11)
        Me.SSTab1_TabPage2.Controls.Add(Me.Frame9)
        Me.SSTab1_TabPage2.Controls.Add(Me.txSitGeradora)
        Me.SSTab1_TabPage2.Controls.Add(Me.Label39)
        Me.SSTab1_TabPage2.Controls.Add(Me.Label66)
        Me.SSTab1_TabPage2.Controls.Add(Me.lblESCodSitGeradora)
        Me.SSTab1_TabPage2.Controls.Add(Me.lblGrav)
        Me.SSTab1_TabPage2.Controls.Add(Me.Label16)
        Me.SSTab1_TabPage2.Controls.Add(Me.lblDoenca)
        Me.SSTab1_TabPage2.Controls.Add(Me.lblAcid)
        Me.SSTab1_TabPage2.Controls.Add(Me.Label10)
        Me.SSTab1_TabPage2.Controls.Add(Me.Label9)
        Me.SSTab1_TabPage2.Controls.Add(Me.Label40)
        Me.SSTab1_TabPage2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage2.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage2.Name = "SSTab1_TabPage2"
        Me.SSTab1_TabPage2.Size = New System.Drawing.Size(611, 358)
        Me.SSTab1_TabPage2.TabIndex = 2
        Me.SSTab1_TabPage2.Text = "Situação Geradora"
        Me.txESObservacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txESObservacao.Location = New System.Drawing.Point(12, 140)
        Me.txESObservacao.MaxLength = 999
        Me.txESObservacao.Multiline = True
        Me.txESObservacao.Name = "txESObservacao"
        Me.txESObservacao.ScrollBars = VBLibrary.VBRUN.ScrollBarConstants.VbVertical
        Me.txESObservacao.Size = New System.Drawing.Size(585, 109)
        Me.txESObservacao.TabIndex = 253
        Me.txESCodSitGeradora.Enabled = False
        Me.txESCodSitGeradora.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txESCodSitGeradora.Location = New System.Drawing.Point(81, 12)
        Me.txESCodSitGeradora.Name = "txESCodSitGeradora"
        Me.txESCodSitGeradora.Size = New System.Drawing.Size(105, 20)
        Me.txESCodSitGeradora.TabIndex = 145
        Me.txESCodSitGeradora.TabStop = False
        Me.cmdPlst_003.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPlst_003.DisabledPicture = CType(resources.GetObject("cmdPlst_003.DisabledPicture"), System.Drawing.Image)
        Me.cmdPlst_003.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPlst_003.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPlst_003.Location = New System.Drawing.Point(189, 11)
        Me.cmdPlst_003.Name = "cmdPlst_003"
        Me.cmdPlst_003.Picture = CType(resources.GetObject("cmdPlst_003.Picture"), System.Drawing.Image)
        Me.cmdPlst_003.Size = New System.Drawing.Size(24, 22)
        Me.cmdPlst_003.TabIndex = 144
        Me.cmdPlst_003.Text = "..."
        Me.cmdPlst_003.UseVisualStyleBackColor = False
        Me.cmdPlst_004.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPlst_004.DisabledPicture = CType(resources.GetObject("cmdPlst_004.DisabledPicture"), System.Drawing.Image)
        Me.cmdPlst_004.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPlst_004.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPlst_004.Location = New System.Drawing.Point(432, 275)
        Me.cmdPlst_004.Name = "cmdPlst_004"
        Me.cmdPlst_004.Picture = CType(resources.GetObject("cmdPlst_004.Picture"), System.Drawing.Image)
        Me.cmdPlst_004.Size = New System.Drawing.Size(24, 22)
        Me.cmdPlst_004.TabIndex = 42
        Me.cmdPlst_004.Text = "..."
        Me.cmdPlst_004.UseVisualStyleBackColor = False
        Me.txGravidade.Enabled = False
        Me.txGravidade.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txGravidade.Location = New System.Drawing.Point(356, 276)
        Me.txGravidade.Name = "txGravidade"
        Me.txGravidade.Size = New System.Drawing.Size(73, 20)
        Me.txGravidade.TabIndex = 106
        Me.txGravidade.TabStop = False
        Me.cmdPlst_002.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPlst_002.DisabledPicture = CType(resources.GetObject("cmdPlst_002.DisabledPicture"), System.Drawing.Image)
        Me.cmdPlst_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPlst_002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPlst_002.Location = New System.Drawing.Point(200, 323)
        Me.cmdPlst_002.Name = "cmdPlst_002"
        Me.cmdPlst_002.Picture = CType(resources.GetObject("cmdPlst_002.Picture"), System.Drawing.Image)
        Me.cmdPlst_002.Size = New System.Drawing.Size(24, 22)
        Me.cmdPlst_002.TabIndex = 44
        Me.cmdPlst_002.Text = "..."
        Me.cmdPlst_002.UseVisualStyleBackColor = False
        Me.cmdPlst_001.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPlst_001.DisabledPicture = CType(resources.GetObject("cmdPlst_001.DisabledPicture"), System.Drawing.Image)
        Me.cmdPlst_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPlst_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPlst_001.Location = New System.Drawing.Point(200, 299)
        Me.cmdPlst_001.Name = "cmdPlst_001"
        Me.cmdPlst_001.Picture = CType(resources.GetObject("cmdPlst_001.Picture"), System.Drawing.Image)
        Me.cmdPlst_001.Size = New System.Drawing.Size(24, 22)
        Me.cmdPlst_001.TabIndex = 43
        Me.cmdPlst_001.Text = "..."
        Me.cmdPlst_001.UseVisualStyleBackColor = False
        Me.txCodAcid.Enabled = False
        Me.txCodAcid.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txCodAcid.Location = New System.Drawing.Point(124, 300)
        Me.txCodAcid.Name = "txCodAcid"
        Me.txCodAcid.Size = New System.Drawing.Size(73, 20)
        Me.txCodAcid.TabIndex = 101
        Me.txCodAcid.TabStop = False
        Me.txCodDoencaOcup.Enabled = False
        Me.txCodDoencaOcup.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txCodDoencaOcup.Location = New System.Drawing.Point(124, 324)
        Me.txCodDoencaOcup.Name = "txCodDoencaOcup"
        Me.txCodDoencaOcup.Size = New System.Drawing.Size(73, 20)
        Me.txCodDoencaOcup.TabIndex = 100
        Me.txCodDoencaOcup.TabStop = False
        Me.Frame11.BackColor = System.Drawing.SystemColors.Control
        Me.Frame11.Controls.Add(Me.opMorte_001)
        Me.Frame11.Controls.Add(Me.opMorte_000)
        Me.Frame11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame11.Location = New System.Drawing.Point(176, 256)
        Me.Frame11.Name = "Frame11"
        Me.Frame11.Size = New System.Drawing.Size(157, 37)
        Me.Frame11.TabIndex = 99
        Me.Frame11.TabStop = False
        Me.Frame11.Text = "Houve Morte"
        Me.opMorte_001.BackColor = System.Drawing.SystemColors.Control
        Me.opMorte_001.Checked = True
        Me.opMorte_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opMorte_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opMorte_001.Location = New System.Drawing.Point(84, 16)
        Me.opMorte_001.Name = "opMorte_001"
        Me.opMorte_001.Size = New System.Drawing.Size(54, 16)
        Me.opMorte_001.TabIndex = 41
        Me.opMorte_001.TabStop = True
        Me.opMorte_001.Text = "Não"
        Me.opMorte_001.UseVisualStyleBackColor = False
        Me.opMorte_000.BackColor = System.Drawing.SystemColors.Control
        Me.opMorte_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opMorte_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opMorte_000.Location = New System.Drawing.Point(12, 16)
        Me.opMorte_000.Name = "opMorte_000"
        Me.opMorte_000.Size = New System.Drawing.Size(54, 16)
        Me.opMorte_000.TabIndex = 40
        Me.opMorte_000.TabStop = True
        Me.opMorte_000.Text = "Sim"
        Me.opMorte_000.UseVisualStyleBackColor = False
        Me.Frame9.BackColor = System.Drawing.SystemColors.Control
        Me.Frame9.Controls.Add(Me.opRegPol_001)
        Me.Frame9.Controls.Add(Me.opRegPol_000)
        Me.Frame9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame9.Location = New System.Drawing.Point(20, 256)
        Me.Frame9.Name = "Frame9"
        Me.Frame9.Size = New System.Drawing.Size(141, 37)
        Me.Frame9.TabIndex = 98
        Me.Frame9.TabStop = False
        Me.Frame9.Text = "Houve Registro Policial"
        Me.opRegPol_001.BackColor = System.Drawing.SystemColors.Control
        Me.opRegPol_001.Checked = True
        Me.opRegPol_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opRegPol_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opRegPol_001.Location = New System.Drawing.Point(72, 16)
        Me.opRegPol_001.Name = "opRegPol_001"
        Me.opRegPol_001.Size = New System.Drawing.Size(54, 16)
        Me.opRegPol_001.TabIndex = 39
        Me.opRegPol_001.TabStop = True
        Me.opRegPol_001.Text = "Não"
        Me.opRegPol_001.UseVisualStyleBackColor = False
        Me.opRegPol_000.BackColor = System.Drawing.SystemColors.Control
        Me.opRegPol_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opRegPol_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opRegPol_000.Location = New System.Drawing.Point(12, 16)
        Me.opRegPol_000.Name = "opRegPol_000"
        Me.opRegPol_000.Size = New System.Drawing.Size(54, 16)
        Me.opRegPol_000.TabIndex = 38
        Me.opRegPol_000.TabStop = True
        Me.opRegPol_000.Text = "Sim"
        Me.opRegPol_000.UseVisualStyleBackColor = False
        Me.txSitGeradora.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txSitGeradora.Location = New System.Drawing.Point(12, 52)
        Me.txSitGeradora.MaxLength = 250
        Me.txSitGeradora.Multiline = True
        Me.txSitGeradora.Name = "txSitGeradora"
        Me.txSitGeradora.ScrollBars = VBLibrary.VBRUN.ScrollBarConstants.VbVertical
        Me.txSitGeradora.Size = New System.Drawing.Size(585, 69)
        Me.txSitGeradora.TabIndex = 37
        Me.Label39.AutoSize = True
        Me.Label39.BackColor = System.Drawing.SystemColors.Control
        Me.Label39.BackStyle = VBLibrary.VB6BackStyleConstants.VbTransparent
        Me.Label39.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label39.Location = New System.Drawing.Point(9, 124)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(65, 13)
        Me.Label39.TabIndex = 254
        Me.Label39.Text = "Observação"
        Me.Label66.Appearance = VBLibrary.VB6AppearanceConstants.vbFlat
        Me.Label66.AutoSize = True
        Me.Label66.BackColor = System.Drawing.SystemColors.Window
        Me.Label66.BackStyle = VBLibrary.VB6BackStyleConstants.VbTransparent
        Me.Label66.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label66.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label66.Location = New System.Drawing.Point(9, 15)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(69, 13)
        Me.Label66.TabIndex = 147
        Me.Label66.Text = "Sit. Geradora"
        Me.lblESCodSitGeradora.BackColor = System.Drawing.SystemColors.Control
        Me.lblESCodSitGeradora.BackStyle = VBLibrary.VB6BackStyleConstants.VbTransparent
        Me.lblESCodSitGeradora.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblESCodSitGeradora.ForeColor = System.Drawing.Color.Blue
        Me.lblESCodSitGeradora.Location = New System.Drawing.Point(215, 12)
        Me.lblESCodSitGeradora.Name = "lblESCodSitGeradora"
        Me.lblESCodSitGeradora.Size = New System.Drawing.Size(387, 25)
        Me.lblESCodSitGeradora.TabIndex = 146
        Me.lblESCodSitGeradora.Text = "Acid Trab"
        Me.lblGrav.AutoSize = True
        Me.lblGrav.BackColor = System.Drawing.SystemColors.Control
        Me.lblGrav.BackStyle = VBLibrary.VB6BackStyleConstants.VbTransparent
        Me.lblGrav.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGrav.ForeColor = System.Drawing.Color.Blue
        Me.lblGrav.Location = New System.Drawing.Point(456, 280)
        Me.lblGrav.Name = "lblGrav"
        Me.lblGrav.Size = New System.Drawing.Size(56, 13)
        Me.lblGrav.TabIndex = 108
        Me.lblGrav.Text = "Gravidade"
        Me.Label16.Appearance = VBLibrary.VB6AppearanceConstants.vbFlat
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.SystemColors.Window
        Me.Label16.BackStyle = VBLibrary.VB6BackStyleConstants.VbTransparent
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label16.Location = New System.Drawing.Point(353, 260)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(56, 13)
        Me.Label16.TabIndex = 107
        Me.Label16.Text = "Gravidade"
        Me.lblDoenca.BackColor = System.Drawing.SystemColors.Control
        Me.lblDoenca.BackStyle = VBLibrary.VB6BackStyleConstants.VbTransparent
        Me.lblDoenca.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDoenca.ForeColor = System.Drawing.Color.Blue
        Me.lblDoenca.Location = New System.Drawing.Point(225, 328)
        Me.lblDoenca.Name = "lblDoenca"
        Me.lblDoenca.Size = New System.Drawing.Size(382, 15)
        Me.lblDoenca.TabIndex = 105
        Me.lblDoenca.Text = "Doenca"
        Me.lblAcid.BackColor = System.Drawing.SystemColors.Control
        Me.lblAcid.BackStyle = VBLibrary.VB6BackStyleConstants.VbTransparent
        Me.lblAcid.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAcid.ForeColor = System.Drawing.Color.Blue
        Me.lblAcid.Location = New System.Drawing.Point(226, 303)
        Me.lblAcid.Name = "lblAcid"
        Me.lblAcid.Size = New System.Drawing.Size(379, 14)
        Me.lblAcid.TabIndex = 104
        Me.lblAcid.Text = "Acid Trab"
        Me.Label10.Appearance = VBLibrary.VB6AppearanceConstants.vbFlat
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.SystemColors.Window
        Me.Label10.BackStyle = VBLibrary.VB6BackStyleConstants.VbTransparent
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label10.Location = New System.Drawing.Point(20, 303)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(100, 13)
        Me.Label10.TabIndex = 103
        Me.Label10.Text = "Tipo Acid. Trabalho"
        Me.Label9.Appearance = VBLibrary.VB6AppearanceConstants.vbFlat
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.SystemColors.Window
        Me.Label9.BackStyle = VBLibrary.VB6BackStyleConstants.VbTransparent
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label9.Location = New System.Drawing.Point(19, 327)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(101, 13)
        Me.Label9.TabIndex = 102
        Me.Label9.Text = "Tipo Doença Ocup."
        Me.Label40.AutoSize = True
        Me.Label40.BackColor = System.Drawing.SystemColors.Control
        Me.Label40.BackStyle = VBLibrary.VB6BackStyleConstants.VbTransparent
        Me.Label40.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label40.Location = New System.Drawing.Point(9, 36)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(278, 13)
        Me.Label40.TabIndex = 97
        Me.Label40.Text = "Descrição da Situação Geradora do Acidente ou Doença"
        Me.SSTab1_TabPage3.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage3.Controls.Add(Me.Frame22)
        Me.SSTab1_TabPage3.Controls.Add(Me.Frame21)
        Me.SSTab1_TabPage3.Controls.Add(Me.Frame20)
        Me.SSTab1_TabPage3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage3.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage3.Name = "SSTab1_TabPage3"
        Me.SSTab1_TabPage3.Size = New System.Drawing.Size(611, 358)
        Me.SSTab1_TabPage3.TabIndex = 3
        Me.SSTab1_TabPage3.Text = "Parte(s) Atingida(s)"
        Me.Frame22.BackColor = System.Drawing.SystemColors.Control
        Me.Frame22.Controls.Add(Me.cmdExclAgCDoe)
        Me.Frame22.Controls.Add(Me.cmdIncAgCDoe)
        Me.Frame22.Controls.Add(Me.lstAgCauDoe)
        Me.Frame22.Controls.Add(Me.txAgCauDoenca)
        Me.Frame22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame22.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame22.Location = New System.Drawing.Point(12, 229)
        Me.Frame22.Name = "Frame22"
        Me.Frame22.Size = New System.Drawing.Size(589, 95)
        Me.Frame22.TabIndex = 233
        Me.Frame22.TabStop = False
        Me.Frame22.Text = "Ag. Causador Doença"
        Me.cmdExclAgCDoe.BackColor = System.Drawing.SystemColors.Control
        Me.cmdExclAgCDoe.Enabled = False
        Me.cmdExclAgCDoe.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdExclAgCDoe.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdExclAgCDoe.Location = New System.Drawing.Point(504, 66)
        Me.cmdExclAgCDoe.Name = "cmdExclAgCDoe"
        Me.cmdExclAgCDoe.Size = New System.Drawing.Size(73, 22)
        Me.cmdExclAgCDoe.TabIndex = 242
        Me.cmdExclAgCDoe.Text = "&Exclui"
        Me.cmdExclAgCDoe.UseVisualStyleBackColor = False
        Me.cmdIncAgCDoe.BackColor = System.Drawing.SystemColors.Control
        Me.cmdIncAgCDoe.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdIncAgCDoe.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdIncAgCDoe.Location = New System.Drawing.Point(504, 42)
        Me.cmdIncAgCDoe.Name = "cmdIncAgCDoe"
        Me.cmdIncAgCDoe.Size = New System.Drawing.Size(73, 22)
        Me.cmdIncAgCDoe.TabIndex = 240
        Me.cmdIncAgCDoe.Text = "&Inclui"
        Me.cmdIncAgCDoe.UseVisualStyleBackColor = False
        Me.lstAgCauDoe.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstAgCauDoe.Location = New System.Drawing.Point(8, 17)
        Me.lstAgCauDoe.Name = "lstAgCauDoe"
        Me.lstAgCauDoe.Size = New System.Drawing.Size(489, 69)
        Me.lstAgCauDoe.TabIndex = 238
        Me.txAgCauDoenca.Enabled = False
        Me.txAgCauDoenca.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txAgCauDoenca.Location = New System.Drawing.Point(468, 20)
        Me.txAgCauDoenca.Name = "txAgCauDoenca"
        Me.txAgCauDoenca.Size = New System.Drawing.Size(17, 20)
        Me.txAgCauDoenca.TabIndex = 244
        Me.txAgCauDoenca.TabStop = False
        Me.txAgCauDoenca.Visible = False
        Me.Frame21.BackColor = System.Drawing.SystemColors.Control
        Me.Frame21.Controls.Add(Me.cmdExclAgCAcid)
        Me.Frame21.Controls.Add(Me.cmdIncAgCAcid)
        Me.Frame21.Controls.Add(Me.lstAgCauAcid)
        Me.Frame21.Controls.Add(Me.txAgCauAcid)
        Me.Frame21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame21.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame21.Location = New System.Drawing.Point(12, 128)
        Me.Frame21.Name = "Frame21"
        Me.Frame21.Size = New System.Drawing.Size(589, 95)
        Me.Frame21.TabIndex = 232
        Me.Frame21.TabStop = False
        Me.Frame21.Text = "Ag. Causador Acidente"
        Me.cmdExclAgCAcid.BackColor = System.Drawing.SystemColors.Control
        Me.cmdExclAgCAcid.Enabled = False
        Me.cmdExclAgCAcid.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdExclAgCAcid.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdExclAgCAcid.Location = New System.Drawing.Point(504, 66)
        Me.cmdExclAgCAcid.Name = "cmdExclAgCAcid"
        Me.cmdExclAgCAcid.Size = New System.Drawing.Size(73, 22)
        Me.cmdExclAgCAcid.TabIndex = 241
        Me.cmdExclAgCAcid.Text = "&Exclui"
        Me.cmdExclAgCAcid.UseVisualStyleBackColor = False
        Me.cmdIncAgCAcid.BackColor = System.Drawing.SystemColors.Control
        Me.cmdIncAgCAcid.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdIncAgCAcid.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdIncAgCAcid.Location = New System.Drawing.Point(504, 42)
        Me.cmdIncAgCAcid.Name = "cmdIncAgCAcid"
        Me.cmdIncAgCAcid.Size = New System.Drawing.Size(73, 22)
        Me.cmdIncAgCAcid.TabIndex = 239
        Me.cmdIncAgCAcid.Text = "&Inclui"
        Me.cmdIncAgCAcid.UseVisualStyleBackColor = False
        Me.lstAgCauAcid.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstAgCauAcid.Location = New System.Drawing.Point(8, 17)
        Me.lstAgCauAcid.Name = "lstAgCauAcid"
        Me.lstAgCauAcid.Size = New System.Drawing.Size(489, 69)
        Me.lstAgCauAcid.TabIndex = 237
        Me.txAgCauAcid.Enabled = False
        Me.txAgCauAcid.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txAgCauAcid.Location = New System.Drawing.Point(472, 24)
        Me.txAgCauAcid.Name = "txAgCauAcid"
        Me.txAgCauAcid.Size = New System.Drawing.Size(17, 20)
        Me.txAgCauAcid.TabIndex = 243
        Me.txAgCauAcid.TabStop = False
        Me.txAgCauAcid.Visible = False
        Me.Frame20.BackColor = System.Drawing.SystemColors.Control
        Me.Frame20.Controls.Add(Me.cmdIncPAtg)
        Me.Frame20.Controls.Add(Me.cmdExclPAtg)
        Me.Frame20.Controls.Add(Me.lstPartAtg)
        Me.Frame20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame20.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame20.Location = New System.Drawing.Point(12, 8)
        Me.Frame20.Name = "Frame20"
        Me.Frame20.Size = New System.Drawing.Size(589, 114)
        Me.Frame20.TabIndex = 228
        Me.Frame20.TabStop = False
        Me.Frame20.Text = "Parte(s) do Corpo Atingida(s)"
        Me.cmdIncPAtg.BackColor = System.Drawing.SystemColors.Control
        Me.cmdIncPAtg.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdIncPAtg.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdIncPAtg.Location = New System.Drawing.Point(504, 54)
        Me.cmdIncPAtg.Name = "cmdIncPAtg"
        Me.cmdIncPAtg.Size = New System.Drawing.Size(73, 22)
        Me.cmdIncPAtg.TabIndex = 230
        Me.cmdIncPAtg.Text = "&Inclui"
        Me.cmdIncPAtg.UseVisualStyleBackColor = False
        Me.cmdExclPAtg.BackColor = System.Drawing.SystemColors.Control
        Me.cmdExclPAtg.Enabled = False
        Me.cmdExclPAtg.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdExclPAtg.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdExclPAtg.Location = New System.Drawing.Point(504, 78)
        Me.cmdExclPAtg.Name = "cmdExclPAtg"
        Me.cmdExclPAtg.Size = New System.Drawing.Size(73, 22)
        Me.cmdExclPAtg.TabIndex = 229
        Me.cmdExclPAtg.Text = "&Exclui"
        Me.cmdExclPAtg.UseVisualStyleBackColor = False
        Me.lstPartAtg.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstPartAtg.Location = New System.Drawing.Point(8, 17)
        Me.lstPartAtg.Name = "lstPartAtg"
        Me.lstPartAtg.Size = New System.Drawing.Size(489, 82)
        Me.lstPartAtg.TabIndex = 231
        Me.SSTab1_TabPage4.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage4.Controls.Add(Me.Frame15)
        Me.SSTab1_TabPage4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage4.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage4.Name = "SSTab1_TabPage4"
        Me.SSTab1_TabPage4.Size = New System.Drawing.Size(611, 358)
        Me.SSTab1_TabPage4.TabIndex = 4
        Me.SSTab1_TabPage4.Text = "Testemunha"
        Me.Frame15.BackColor = System.Drawing.SystemColors.Control
        Me.Frame15.Controls.Add(Me.cmdPlst_011)
        Me.Frame15.Controls.Add(Me.txESTestem1DenLogradouro)
        Me.Frame15.Controls.Add(Me.txESTestem1TpLogradouro)
        Me.Frame15.Controls.Add(Me.txTelTe1)
        Me.Frame15.Controls.Add(Me.txUFTe1)
        Me.Frame15.Controls.Add(Me.txMunicTe1)
        Me.Frame15.Controls.Add(Me.txBairroTe1)
        Me.Frame15.Controls.Add(Me.txCplTe1)
        Me.Frame15.Controls.Add(Me.txNroTe1)
        Me.Frame15.Controls.Add(Me.txRuaTe1)
        Me.Frame15.Controls.Add(Me.cmdPlst_016)
        Me.Frame15.Controls.Add(Me.txNomeTe1)
        Me.Frame15.Controls.Add(Me.txeCepTe1)
        Me.Frame15.Controls.Add(Me.txeTestem1CodMunicipio)
        Me.Frame15.Controls.Add(Me.Label71)
        Me.Frame15.Controls.Add(Me.Label42)
        Me.Frame15.Controls.Add(Me.Label43)
        Me.Frame15.Controls.Add(Me.Label44)
        Me.Frame15.Controls.Add(Me.Label45)
        Me.Frame15.Controls.Add(Me.Label46)
        Me.Frame15.Controls.Add(Me.Label47)
        Me.Frame15.Controls.Add(Me.Label48)
        Me.Frame15.Controls.Add(Me.Label49)
        Me.Frame15.Controls.Add(Me.Label50)
        Me.Frame15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame15.Location = New System.Drawing.Point(12, 12)
        Me.Frame15.Name = "Frame15"
        Me.Frame15.Size = New System.Drawing.Size(589, 289)
        Me.Frame15.TabIndex = 155
        Me.Frame15.TabStop = False
        Me.cmdPlst_011.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPlst_011.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPlst_011.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPlst_011.Location = New System.Drawing.Point(48, 77)
        Me.cmdPlst_011.Name = "cmdPlst_011"
        Me.cmdPlst_011.Picture = CType(resources.GetObject("cmdPlst_011.Picture"), System.Drawing.Image)
        Me.cmdPlst_011.Size = New System.Drawing.Size(24, 22)
        Me.cmdPlst_011.TabIndex = 177
        Me.cmdPlst_011.Text = "..."
        Me.cmdPlst_011.UseVisualStyleBackColor = False
        Me.txESTestem1DenLogradouro.Enabled = False
        Me.txESTestem1DenLogradouro.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txESTestem1DenLogradouro.Location = New System.Drawing.Point(76, 78)
        Me.txESTestem1DenLogradouro.Name = "txESTestem1DenLogradouro"
        Me.txESTestem1DenLogradouro.Size = New System.Drawing.Size(79, 20)
        Me.txESTestem1DenLogradouro.TabIndex = 176
        Me.txESTestem1TpLogradouro.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txESTestem1TpLogradouro.Location = New System.Drawing.Point(12, 78)
        Me.txESTestem1TpLogradouro.MaxLength = 2
        Me.txESTestem1TpLogradouro.Name = "txESTestem1TpLogradouro"
        Me.txESTestem1TpLogradouro.Size = New System.Drawing.Size(33, 20)
        Me.txESTestem1TpLogradouro.TabIndex = 175
        Me.txTelTe1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txTelTe1.Location = New System.Drawing.Point(452, 251)
        Me.txTelTe1.MaxLength = 20
        Me.txTelTe1.Name = "txTelTe1"
        Me.txTelTe1.Size = New System.Drawing.Size(121, 20)
        Me.txTelTe1.TabIndex = 164
    End Sub

End Class
