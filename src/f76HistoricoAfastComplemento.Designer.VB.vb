Partial Class f76HistoricoAfastComplemento
    Inherits VBLibrary.VB6Form
    
    <System.Diagnostics.DebuggerStepThrough()>  _
    Private Sub InitializeComponentPart4()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f76HistoricoAfastComplemento))
        Me.txUFTe1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txUFTe1.Location = New System.Drawing.Point(12, 251)
        Me.txUFTe1.MaxLength = 2
        Me.txUFTe1.Name = "txUFTe1"
        Me.txUFTe1.Size = New System.Drawing.Size(33, 20)
        Me.txUFTe1.TabIndex = 163
        '
        'txMunicTe1
        '
        Me.txMunicTe1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txMunicTe1.Location = New System.Drawing.Point(12, 208)
        Me.txMunicTe1.MaxLength = 40
        Me.txMunicTe1.Name = "txMunicTe1"
        Me.txMunicTe1.Size = New System.Drawing.Size(369, 20)
        Me.txMunicTe1.TabIndex = 162
        '
        'txBairroTe1
        '
        Me.txBairroTe1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txBairroTe1.Location = New System.Drawing.Point(12, 165)
        Me.txBairroTe1.MaxLength = 30
        Me.txBairroTe1.Name = "txBairroTe1"
        Me.txBairroTe1.Size = New System.Drawing.Size(369, 20)
        Me.txBairroTe1.TabIndex = 161
        '
        'txCplTe1
        '
        Me.txCplTe1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txCplTe1.Location = New System.Drawing.Point(200, 123)
        Me.txCplTe1.MaxLength = 20
        Me.txCplTe1.Name = "txCplTe1"
        Me.txCplTe1.Size = New System.Drawing.Size(377, 20)
        Me.txCplTe1.TabIndex = 160
        '
        'txNroTe1
        '
        Me.txNroTe1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txNroTe1.Location = New System.Drawing.Point(12, 123)
        Me.txNroTe1.MaxLength = 10
        Me.txNroTe1.Name = "txNroTe1"
        Me.txNroTe1.Size = New System.Drawing.Size(143, 20)
        Me.txNroTe1.TabIndex = 159
        '
        'txRuaTe1
        '
        Me.txRuaTe1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txRuaTe1.Location = New System.Drawing.Point(160, 78)
        Me.txRuaTe1.MaxLength = 80
        Me.txRuaTe1.Name = "txRuaTe1"
        Me.txRuaTe1.Size = New System.Drawing.Size(417, 20)
        Me.txRuaTe1.TabIndex = 158
        '
        'cmdPlst_016
        '
        Me.cmdPlst_016.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPlst_016.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.cmdPlst_016.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPlst_016.Location = New System.Drawing.Point(48, 250)
        Me.cmdPlst_016.Name = "cmdPlst_016"
        Me.cmdPlst_016.Picture = CType(resources.GetObject("cmdPlst_016.Picture"),System.Drawing.Image)
        Me.cmdPlst_016.Size = New System.Drawing.Size(24, 22)
        Me.cmdPlst_016.TabIndex = 157
        Me.cmdPlst_016.Text = "..."
        Me.cmdPlst_016.UseVisualStyleBackColor = false
        '
        'txNomeTe1
        '
        Me.txNomeTe1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txNomeTe1.Location = New System.Drawing.Point(12, 34)
        Me.txNomeTe1.MaxLength = 80
        Me.txNomeTe1.Name = "txNomeTe1"
        Me.txNomeTe1.Size = New System.Drawing.Size(565, 20)
        Me.txNomeTe1.TabIndex = 156
        '
        'txeCepTe1
        '
        Me.txeCepTe1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txeCepTe1.Format = "0000#-###"
        Me.txeCepTe1.HidePromptOnLeave = true
        Me.txeCepTe1.Location = New System.Drawing.Point(120, 251)
        Me.txeCepTe1.Mask = "#####-###"
        Me.txeCepTe1.Name = "txeCepTe1"
        Me.txeCepTe1.ResetOnPrompt = false
        Me.txeCepTe1.ResetOnSpace = false
        Me.txeCepTe1.Size = New System.Drawing.Size(81, 20)
        Me.txeCepTe1.TabIndex = 165
        Me.txeCepTe1.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'txeTestem1CodMunicipio
        '
        Me.txeTestem1CodMunicipio.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txeTestem1CodMunicipio.HidePromptOnLeave = true
        Me.txeTestem1CodMunicipio.Location = New System.Drawing.Point(276, 251)
        Me.txeTestem1CodMunicipio.Name = "txeTestem1CodMunicipio"
        Me.txeTestem1CodMunicipio.ResetOnPrompt = false
        Me.txeTestem1CodMunicipio.ResetOnSpace = false
        Me.txeTestem1CodMunicipio.Size = New System.Drawing.Size(105, 20)
        Me.txeTestem1CodMunicipio.TabIndex = 178
        Me.txeTestem1CodMunicipio.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'Label71
        '
        Me.Label71.AutoSize = true
        Me.Label71.BackColor = System.Drawing.SystemColors.Control
        Me.Label71.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label71.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label71.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label71.Location = New System.Drawing.Point(273, 235)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(113, 13)
        Me.Label71.TabIndex = 179
        Me.Label71.Text = "Cód. Município (IBGE)"
        '
        'Label42
        '
        Me.Label42.AutoSize = true
        Me.Label42.BackColor = System.Drawing.SystemColors.Control
        Me.Label42.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label42.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label42.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label42.Location = New System.Drawing.Point(117, 235)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(28, 13)
        Me.Label42.TabIndex = 174
        Me.Label42.Text = "CEP"
        '
        'Label43
        '
        Me.Label43.AutoSize = true
        Me.Label43.BackColor = System.Drawing.SystemColors.Control
        Me.Label43.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label43.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label43.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label43.Location = New System.Drawing.Point(449, 235)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(49, 13)
        Me.Label43.TabIndex = 173
        Me.Label43.Text = "Telefone"
        '
        'Label44
        '
        Me.Label44.Appearance = VBLibrary.VB6AppearanceConstants.vbFlat
        Me.Label44.AutoSize = true
        Me.Label44.BackColor = System.Drawing.SystemColors.Control
        Me.Label44.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label44.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label44.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label44.Location = New System.Drawing.Point(9, 235)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(40, 13)
        Me.Label44.TabIndex = 172
        Me.Label44.Text = "Estado"
        '
        'Label45
        '
        Me.Label45.AutoSize = true
        Me.Label45.BackColor = System.Drawing.SystemColors.Control
        Me.Label45.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label45.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label45.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label45.Location = New System.Drawing.Point(9, 192)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(54, 13)
        Me.Label45.TabIndex = 171
        Me.Label45.Text = "Município"
        '
        'Label46
        '
        Me.Label46.AutoSize = true
        Me.Label46.BackColor = System.Drawing.SystemColors.Control
        Me.Label46.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label46.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label46.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label46.Location = New System.Drawing.Point(9, 148)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(34, 13)
        Me.Label46.TabIndex = 170
        Me.Label46.Text = "Bairro"
        '
        'Label47
        '
        Me.Label47.AutoSize = true
        Me.Label47.BackColor = System.Drawing.SystemColors.Control
        Me.Label47.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label47.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label47.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label47.Location = New System.Drawing.Point(197, 107)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(71, 13)
        Me.Label47.TabIndex = 169
        Me.Label47.Text = "Complemento"
        '
        'Label48
        '
        Me.Label48.AutoSize = true
        Me.Label48.BackColor = System.Drawing.SystemColors.Control
        Me.Label48.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label48.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label48.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label48.Location = New System.Drawing.Point(9, 106)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(44, 13)
        Me.Label48.TabIndex = 168
        Me.Label48.Text = "Número"
        '
        'Label49
        '
        Me.Label49.AutoSize = true
        Me.Label49.BackColor = System.Drawing.SystemColors.Control
        Me.Label49.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label49.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label49.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label49.Location = New System.Drawing.Point(9, 61)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(61, 13)
        Me.Label49.TabIndex = 167
        Me.Label49.Text = "Logradouro"
        '
        'Label50
        '
        Me.Label50.AutoSize = true
        Me.Label50.BackColor = System.Drawing.SystemColors.Control
        Me.Label50.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label50.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label50.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label50.Location = New System.Drawing.Point(9, 17)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(97, 13)
        Me.Label50.TabIndex = 166
        Me.Label50.Text = "Nome Testemunha"
        '
        'SSTab1_TabPage5
        '
        Me.SSTab1_TabPage5.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage5.Controls.Add(Me.Frame16)
        Me.SSTab1_TabPage5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.SSTab1_TabPage5.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage5.Name = "SSTab1_TabPage5"
        Me.SSTab1_TabPage5.Size = New System.Drawing.Size(611, 358)
        Me.SSTab1_TabPage5.TabIndex = 5
        Me.SSTab1_TabPage5.Text = "Testemunha"
        '
        'Frame16
        '
        Me.Frame16.BackColor = System.Drawing.SystemColors.Control
        Me.Frame16.Controls.Add(Me.cmdPlst_012)
        Me.Frame16.Controls.Add(Me.txESTestem2DenLogradouro)
        Me.Frame16.Controls.Add(Me.txESTestem2TpLogradouro)
        Me.Frame16.Controls.Add(Me.txTelTe2)
        Me.Frame16.Controls.Add(Me.txUFTe2)
        Me.Frame16.Controls.Add(Me.txMunicTe2)
        Me.Frame16.Controls.Add(Me.txBairroTe2)
        Me.Frame16.Controls.Add(Me.cmdPlst_017)
        Me.Frame16.Controls.Add(Me.txCplTe2)
        Me.Frame16.Controls.Add(Me.txNroTe2)
        Me.Frame16.Controls.Add(Me.txRuaTe2)
        Me.Frame16.Controls.Add(Me.txNomeTe2)
        Me.Frame16.Controls.Add(Me.txeCepTe2)
        Me.Frame16.Controls.Add(Me.txeTestem2CodMunicipio)
        Me.Frame16.Controls.Add(Me.Label72)
        Me.Frame16.Controls.Add(Me.Label51)
        Me.Frame16.Controls.Add(Me.Label52)
        Me.Frame16.Controls.Add(Me.Label53)
        Me.Frame16.Controls.Add(Me.Label54)
        Me.Frame16.Controls.Add(Me.Label55)
        Me.Frame16.Controls.Add(Me.Label56)
        Me.Frame16.Controls.Add(Me.Label57)
        Me.Frame16.Controls.Add(Me.Label58)
        Me.Frame16.Controls.Add(Me.Label59)
        Me.Frame16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Frame16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame16.Location = New System.Drawing.Point(12, 12)
        Me.Frame16.Name = "Frame16"
        Me.Frame16.Size = New System.Drawing.Size(589, 289)
        Me.Frame16.TabIndex = 180
        Me.Frame16.TabStop = false
        '
        'cmdPlst_012
        '
        Me.cmdPlst_012.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPlst_012.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.cmdPlst_012.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPlst_012.Location = New System.Drawing.Point(48, 77)
        Me.cmdPlst_012.Name = "cmdPlst_012"
        Me.cmdPlst_012.Picture = CType(resources.GetObject("cmdPlst_012.Picture"),System.Drawing.Image)
        Me.cmdPlst_012.Size = New System.Drawing.Size(24, 22)
        Me.cmdPlst_012.TabIndex = 202
        Me.cmdPlst_012.Text = "..."
        Me.cmdPlst_012.UseVisualStyleBackColor = false
        '
        'txESTestem2DenLogradouro
        '
        Me.txESTestem2DenLogradouro.Enabled = false
        Me.txESTestem2DenLogradouro.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txESTestem2DenLogradouro.Location = New System.Drawing.Point(76, 78)
        Me.txESTestem2DenLogradouro.Name = "txESTestem2DenLogradouro"
        Me.txESTestem2DenLogradouro.Size = New System.Drawing.Size(79, 20)
        Me.txESTestem2DenLogradouro.TabIndex = 201
        '
        'txESTestem2TpLogradouro
        '
        Me.txESTestem2TpLogradouro.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txESTestem2TpLogradouro.Location = New System.Drawing.Point(12, 78)
        Me.txESTestem2TpLogradouro.MaxLength = 2
        Me.txESTestem2TpLogradouro.Name = "txESTestem2TpLogradouro"
        Me.txESTestem2TpLogradouro.Size = New System.Drawing.Size(33, 20)
        Me.txESTestem2TpLogradouro.TabIndex = 200
        '
        'txTelTe2
        '
        Me.txTelTe2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txTelTe2.Location = New System.Drawing.Point(452, 251)
        Me.txTelTe2.MaxLength = 20
        Me.txTelTe2.Name = "txTelTe2"
        Me.txTelTe2.Size = New System.Drawing.Size(121, 20)
        Me.txTelTe2.TabIndex = 196
        '
        'txUFTe2
        '
        Me.txUFTe2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txUFTe2.Location = New System.Drawing.Point(12, 251)
        Me.txUFTe2.MaxLength = 2
        Me.txUFTe2.Name = "txUFTe2"
        Me.txUFTe2.Size = New System.Drawing.Size(33, 20)
        Me.txUFTe2.TabIndex = 192
        '
        'txMunicTe2
        '
        Me.txMunicTe2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txMunicTe2.Location = New System.Drawing.Point(12, 208)
        Me.txMunicTe2.MaxLength = 40
        Me.txMunicTe2.Name = "txMunicTe2"
        Me.txMunicTe2.Size = New System.Drawing.Size(369, 20)
        Me.txMunicTe2.TabIndex = 191
        '
        'txBairroTe2
        '
        Me.txBairroTe2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txBairroTe2.Location = New System.Drawing.Point(12, 165)
        Me.txBairroTe2.MaxLength = 30
        Me.txBairroTe2.Name = "txBairroTe2"
        Me.txBairroTe2.Size = New System.Drawing.Size(369, 20)
        Me.txBairroTe2.TabIndex = 190
        '
        'cmdPlst_017
        '
        Me.cmdPlst_017.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPlst_017.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.cmdPlst_017.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPlst_017.Location = New System.Drawing.Point(48, 250)
        Me.cmdPlst_017.Name = "cmdPlst_017"
        Me.cmdPlst_017.Picture = CType(resources.GetObject("cmdPlst_017.Picture"),System.Drawing.Image)
        Me.cmdPlst_017.Size = New System.Drawing.Size(24, 22)
        Me.cmdPlst_017.TabIndex = 189
        Me.cmdPlst_017.Text = "..."
        Me.cmdPlst_017.UseVisualStyleBackColor = false
        '
        'txCplTe2
        '
        Me.txCplTe2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txCplTe2.Location = New System.Drawing.Point(200, 123)
        Me.txCplTe2.MaxLength = 20
        Me.txCplTe2.Name = "txCplTe2"
        Me.txCplTe2.Size = New System.Drawing.Size(377, 20)
        Me.txCplTe2.TabIndex = 185
        '
        'txNroTe2
        '
        Me.txNroTe2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txNroTe2.Location = New System.Drawing.Point(12, 123)
        Me.txNroTe2.MaxLength = 10
        Me.txNroTe2.Name = "txNroTe2"
        Me.txNroTe2.Size = New System.Drawing.Size(143, 20)
        Me.txNroTe2.TabIndex = 184
        '
        'txRuaTe2
        '
        Me.txRuaTe2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txRuaTe2.Location = New System.Drawing.Point(160, 78)
        Me.txRuaTe2.MaxLength = 80
        Me.txRuaTe2.Name = "txRuaTe2"
        Me.txRuaTe2.Size = New System.Drawing.Size(417, 20)
        Me.txRuaTe2.TabIndex = 183
        '
        'txNomeTe2
        '
        Me.txNomeTe2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txNomeTe2.Location = New System.Drawing.Point(12, 34)
        Me.txNomeTe2.MaxLength = 80
        Me.txNomeTe2.Name = "txNomeTe2"
        Me.txNomeTe2.Size = New System.Drawing.Size(565, 20)
        Me.txNomeTe2.TabIndex = 181
        '
        'txeCepTe2
        '
        Me.txeCepTe2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txeCepTe2.Format = "0000#-###"
        Me.txeCepTe2.HidePromptOnLeave = true
        Me.txeCepTe2.Location = New System.Drawing.Point(120, 251)
        Me.txeCepTe2.Mask = "#####-###"
        Me.txeCepTe2.Name = "txeCepTe2"
        Me.txeCepTe2.ResetOnPrompt = false
        Me.txeCepTe2.ResetOnSpace = false
        Me.txeCepTe2.Size = New System.Drawing.Size(81, 20)
        Me.txeCepTe2.TabIndex = 197
        Me.txeCepTe2.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'txeTestem2CodMunicipio
        '
        Me.txeTestem2CodMunicipio.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txeTestem2CodMunicipio.HidePromptOnLeave = true
        Me.txeTestem2CodMunicipio.Location = New System.Drawing.Point(276, 251)
        Me.txeTestem2CodMunicipio.Name = "txeTestem2CodMunicipio"
        Me.txeTestem2CodMunicipio.ResetOnPrompt = false
        Me.txeTestem2CodMunicipio.ResetOnSpace = false
        Me.txeTestem2CodMunicipio.Size = New System.Drawing.Size(105, 20)
        Me.txeTestem2CodMunicipio.TabIndex = 203
        Me.txeTestem2CodMunicipio.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'Label72
        '
        Me.Label72.AutoSize = true
        Me.Label72.BackColor = System.Drawing.SystemColors.Control
        Me.Label72.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label72.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label72.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label72.Location = New System.Drawing.Point(273, 235)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(113, 13)
        Me.Label72.TabIndex = 204
        Me.Label72.Text = "Cód. Município (IBGE)"
        '
        'Label51
        '
        Me.Label51.AutoSize = true
        Me.Label51.BackColor = System.Drawing.SystemColors.Control
        Me.Label51.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label51.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label51.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label51.Location = New System.Drawing.Point(117, 235)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(28, 13)
        Me.Label51.TabIndex = 199
        Me.Label51.Text = "CEP"
        '
        'Label52
        '
        Me.Label52.AutoSize = true
        Me.Label52.BackColor = System.Drawing.SystemColors.Control
        Me.Label52.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label52.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label52.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label52.Location = New System.Drawing.Point(449, 235)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(49, 13)
        Me.Label52.TabIndex = 198
        Me.Label52.Text = "Telefone"
        '
        'Label53
        '
        Me.Label53.Appearance = VBLibrary.VB6AppearanceConstants.vbFlat
        Me.Label53.AutoSize = true
        Me.Label53.BackColor = System.Drawing.SystemColors.Control
        Me.Label53.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label53.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label53.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label53.Location = New System.Drawing.Point(9, 235)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(40, 13)
        Me.Label53.TabIndex = 195
        Me.Label53.Text = "Estado"
        '
        'Label54
        '
        Me.Label54.AutoSize = true
        Me.Label54.BackColor = System.Drawing.SystemColors.Control
        Me.Label54.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label54.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label54.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label54.Location = New System.Drawing.Point(9, 192)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(54, 13)
        Me.Label54.TabIndex = 194
        Me.Label54.Text = "Município"
        '
        'Label55
        '
        Me.Label55.AutoSize = true
        Me.Label55.BackColor = System.Drawing.SystemColors.Control
        Me.Label55.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label55.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label55.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label55.Location = New System.Drawing.Point(9, 148)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(34, 13)
        Me.Label55.TabIndex = 193
        Me.Label55.Text = "Bairro"
        '
        'Label56
        '
        Me.Label56.AutoSize = true
        Me.Label56.BackColor = System.Drawing.SystemColors.Control
        Me.Label56.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label56.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label56.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label56.Location = New System.Drawing.Point(197, 107)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(71, 13)
        Me.Label56.TabIndex = 188
        Me.Label56.Text = "Complemento"
        '
        'Label57
        '
        Me.Label57.AutoSize = true
        Me.Label57.BackColor = System.Drawing.SystemColors.Control
        Me.Label57.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label57.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label57.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label57.Location = New System.Drawing.Point(9, 106)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(44, 13)
        Me.Label57.TabIndex = 187
        Me.Label57.Text = "Número"
        '
        'Label58
        '
        Me.Label58.AutoSize = true
        Me.Label58.BackColor = System.Drawing.SystemColors.Control
        Me.Label58.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label58.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label58.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label58.Location = New System.Drawing.Point(9, 61)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(61, 13)
        Me.Label58.TabIndex = 186
        Me.Label58.Text = "Logradouro"
        '
        'Label59
        '
        Me.Label59.AutoSize = true
        Me.Label59.BackColor = System.Drawing.SystemColors.Control
        Me.Label59.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label59.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label59.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label59.Location = New System.Drawing.Point(9, 17)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(97, 13)
        Me.Label59.TabIndex = 182
        Me.Label59.Text = "Nome Testemunha"
        '
        'SSTab1_TabPage6
        '
        Me.SSTab1_TabPage6.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage6.Controls.Add(Me.SSTab2)
        Me.SSTab1_TabPage6.Controls.Add(Me.txtTipoTexto_003)
        Me.SSTab1_TabPage6.Controls.Add(Me.txtTipoTexto_002)
        Me.SSTab1_TabPage6.Controls.Add(Me.txtTipoTexto_001)
        Me.SSTab1_TabPage6.Controls.Add(Me.Label64)
        Me.SSTab1_TabPage6.Controls.Add(Me.Label63)
        Me.SSTab1_TabPage6.Controls.Add(Me.Label62)
        Me.SSTab1_TabPage6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.SSTab1_TabPage6.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage6.Name = "SSTab1_TabPage6"
        Me.SSTab1_TabPage6.Size = New System.Drawing.Size(611, 358)
        Me.SSTab1_TabPage6.TabIndex = 6
        Me.SSTab1_TabPage6.Text = "Pós Acidente"
        '
        'SSTab2
        '
        Me.SSTab2.Controls.Add(Me.SSTab2_TabPage0)
        Me.SSTab2.Controls.Add(Me.SSTab2_TabPage1)
        Me.SSTab2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.SSTab2.ItemSize = New System.Drawing.Size(62, 20)
        Me.SSTab2.Location = New System.Drawing.Point(20, 220)
        Me.SSTab2.Multiline = true
        Me.SSTab2.Name = "SSTab2"
        Me.SSTab2.SelectedIndex = 0
        Me.SSTab2.ShowToolTips = true
        Me.SSTab2.Size = New System.Drawing.Size(584, 133)
        Me.SSTab2.SizeMode = System.Windows.Forms.TabSizeMode.FillToRight
        Me.SSTab2.Tab = CType(0,Short)
        Me.SSTab2.TabCaptionAlignment = System.Drawing.StringAlignment.Center
        Me.SSTab2.TabIndex = 123
        Me.SSTab2.TabMaxWidth = 0!
        '
        'SSTab2_TabPage0
        '
        Me.SSTab2_TabPage0.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab2_TabPage0.Controls.Add(Me.cmdCustos)
        Me.SSTab2_TabPage0.Controls.Add(Me.grGrid)
        Me.SSTab2_TabPage0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.SSTab2_TabPage0.Location = New System.Drawing.Point(4, 24)
        Me.SSTab2_TabPage0.Name = "SSTab2_TabPage0"
        Me.SSTab2_TabPage0.Size = New System.Drawing.Size(576, 105)
        Me.SSTab2_TabPage0.TabIndex = 0
        Me.SSTab2_TabPage0.Text = "Custos (Visualização)"
        '
        'cmdCustos
        '
        Me.cmdCustos.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCustos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.cmdCustos.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCustos.Location = New System.Drawing.Point(468, 78)
        Me.cmdCustos.Name = "cmdCustos"
        Me.cmdCustos.Size = New System.Drawing.Size(102, 23)
        Me.cmdCustos.TabIndex = 126
        Me.cmdCustos.Text = "Edição Custos"
        Me.cmdCustos.UseVisualStyleBackColor = false
        '
        'grGrid
        '
        Me.grGrid.AllowBigSelection = false
        Me.grGrid.AllowUserResizing = VBLibrary.MSFlexGridLib.AllowUserResizeSettings.flexResizeColumns
        Me.grGrid.Appearance = VBLibrary.MSFlexGridLib.AppearanceSettings.flexFlat
        Me.grGrid.BackColorBkg = System.Drawing.Color.Empty
        Me.grGrid.BackColorFixed = System.Drawing.Color.Empty
        Me.grGrid.BackColorSel = System.Drawing.Color.Empty
        Me.grGrid.BorderStyle = VBLibrary.MSFlexGridLib.BorderStyleSettings.flexBorderNone
        Me.grGrid.Cols = 3
        Me.grGrid.FixedCols = 0
        Me.grGrid.FocusRect = VBLibrary.MSFlexGridLib.FocusRectSettings.flexFocusNone
        Me.grGrid.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.grGrid.ForeColorFixed = System.Drawing.Color.Empty
        Me.grGrid.ForeColorSel = System.Drawing.Color.Empty
        Me.grGrid.FormatString = Nothing
        Me.grGrid.GridColor = System.Drawing.Color.Empty
        Me.grGrid.GridColorFixed = System.Drawing.Color.Empty
        Me.grGrid.GridLines = VBLibrary.MSFlexGridLib.GridLineSettings.flexGridNone
        Me.grGrid.GridLinesFixed = VBLibrary.MSFlexGridLib.GridLineSettings.flexGridNone
        Me.grGrid.GridLineWidth = CType(0,Short)
        Me.grGrid.HighLight = VBLibrary.MSFlexGridLib.HighLightSettings.flexHighlightNever
        Me.grGrid.Location = New System.Drawing.Point(8, 4)
        Me.grGrid.Name = "grGrid"
        Me.grGrid.Redraw = false
        Me.grGrid.SelectionMode = VBLibrary.MSFlexGridLib.SelectionModeSettings.flexSelectionByRow
        Me.grGrid.Size = New System.Drawing.Size(561, 71)
        Me.grGrid.TabIndex = 125
        '
        'SSTab2_TabPage1
        '
        Me.SSTab2_TabPage1.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab2_TabPage1.Controls.Add(Me.txtTipoTexto_004)
        Me.SSTab2_TabPage1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.SSTab2_TabPage1.Location = New System.Drawing.Point(4, 24)
        Me.SSTab2_TabPage1.Name = "SSTab2_TabPage1"
        Me.SSTab2_TabPage1.Size = New System.Drawing.Size(576, 105)
        Me.SSTab2_TabPage1.TabIndex = 1
        Me.SSTab2_TabPage1.Text = "Descrição Custos"
        '
        'txtTipoTexto_004
        '
        Me.txtTipoTexto_004.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtTipoTexto_004.Location = New System.Drawing.Point(10, 12)
        Me.txtTipoTexto_004.MaxLength = 1000
        Me.txtTipoTexto_004.Multiline = true
        Me.txtTipoTexto_004.Name = "txtTipoTexto_004"
        Me.txtTipoTexto_004.Size = New System.Drawing.Size(557, 76)
        Me.txtTipoTexto_004.TabIndex = 124
        '
        'txtTipoTexto_003
        '
        Me.txtTipoTexto_003.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtTipoTexto_003.Location = New System.Drawing.Point(20, 164)
        Me.txtTipoTexto_003.MaxLength = 1000
        Me.txtTipoTexto_003.Multiline = true
        Me.txtTipoTexto_003.Name = "txtTipoTexto_003"
        Me.txtTipoTexto_003.Size = New System.Drawing.Size(580, 52)
        Me.txtTipoTexto_003.TabIndex = 121
        '
        'txtTipoTexto_002
        '
        Me.txtTipoTexto_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtTipoTexto_002.Location = New System.Drawing.Point(20, 92)
        Me.txtTipoTexto_002.MaxLength = 1000
        Me.txtTipoTexto_002.Multiline = true
        Me.txtTipoTexto_002.Name = "txtTipoTexto_002"
        Me.txtTipoTexto_002.Size = New System.Drawing.Size(580, 52)
        Me.txtTipoTexto_002.TabIndex = 119
        '
        'txtTipoTexto_001
        '
        Me.txtTipoTexto_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtTipoTexto_001.Location = New System.Drawing.Point(20, 24)
        Me.txtTipoTexto_001.MaxLength = 1000
        Me.txtTipoTexto_001.Multiline = true
        Me.txtTipoTexto_001.Name = "txtTipoTexto_001"
        Me.txtTipoTexto_001.Size = New System.Drawing.Size(580, 48)
        Me.txtTipoTexto_001.TabIndex = 118
        '
        'Label64
        '
        Me.Label64.AutoSize = true
        Me.Label64.BackColor = System.Drawing.SystemColors.Control
        Me.Label64.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label64.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label64.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label64.Location = New System.Drawing.Point(17, 148)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(97, 13)
        Me.Label64.TabIndex = 122
        Me.Label64.Text = "Medidas Corretivas"
        '
        'Label63
        '
        Me.Label63.AutoSize = true
        Me.Label63.BackColor = System.Drawing.SystemColors.Control
        Me.Label63.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label63.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label63.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label63.Location = New System.Drawing.Point(17, 76)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(120, 13)
        Me.Label63.TabIndex = 120
        Me.Label63.Text = "Análise da Investigação"
        '
        'Label62
        '
        Me.Label62.AutoSize = true
        Me.Label62.BackColor = System.Drawing.SystemColors.Control
        Me.Label62.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label62.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label62.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label62.Location = New System.Drawing.Point(17, 8)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(134, 13)
        Me.Label62.TabIndex = 117
        Me.Label62.Text = "Descrição da Investigação"
        '
        'SSTab1_TabPage7
        '
        Me.SSTab1_TabPage7.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage7.Controls.Add(Me.Frame17)
        Me.SSTab1_TabPage7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.SSTab1_TabPage7.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage7.Name = "SSTab1_TabPage7"
        Me.SSTab1_TabPage7.Size = New System.Drawing.Size(611, 358)
        Me.SSTab1_TabPage7.TabIndex = 7
        Me.SSTab1_TabPage7.Text = "Atestado"
        '
        'Frame17
        '
        Me.Frame17.BackColor = System.Drawing.SystemColors.Control
        Me.Frame17.Controls.Add(Me.SSTab3)
        Me.Frame17.Controls.Add(Me.Frame18)
        Me.Frame17.Controls.Add(Me.Frame19)
        Me.Frame17.Controls.Add(Me.txESCodCNES)
        Me.Frame17.Controls.Add(Me.Label75)
        Me.Frame17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Frame17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame17.Location = New System.Drawing.Point(12, 12)
        Me.Frame17.Name = "Frame17"
        Me.Frame17.Size = New System.Drawing.Size(589, 297)
        Me.Frame17.TabIndex = 211
        Me.Frame17.TabStop = false
        '
        'SSTab3
        '
        Me.SSTab3.Controls.Add(Me.SSTab3_TabPage0)
        Me.SSTab3.Controls.Add(Me.SSTab3_TabPage1)
        Me.SSTab3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.SSTab3.ItemSize = New System.Drawing.Size(62, 20)
        Me.SSTab3.Location = New System.Drawing.Point(12, 92)
        Me.SSTab3.Multiline = true
        Me.SSTab3.Name = "SSTab3"
        Me.SSTab3.SelectedIndex = 0
        Me.SSTab3.ShowToolTips = true
        Me.SSTab3.Size = New System.Drawing.Size(568, 149)
        Me.SSTab3.SizeMode = System.Windows.Forms.TabSizeMode.FillToRight
        Me.SSTab3.Tab = CType(0,Short)
        Me.SSTab3.TabCaptionAlignment = System.Drawing.StringAlignment.Center
        Me.SSTab3.TabIndex = 226
        Me.SSTab3.TabMaxWidth = 0!
        '
        'SSTab3_TabPage0
        '
        Me.SSTab3_TabPage0.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab3_TabPage0.Controls.Add(Me.txESDescLesao)
        Me.SSTab3_TabPage0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.SSTab3_TabPage0.Location = New System.Drawing.Point(4, 24)
        Me.SSTab3_TabPage0.Name = "SSTab3_TabPage0"
        Me.SSTab3_TabPage0.Size = New System.Drawing.Size(560, 121)
        Me.SSTab3_TabPage0.TabIndex = 0
        Me.SSTab3_TabPage0.Text = "Descrição e Natureza da Lesão"
        '
        'txESDescLesao
        '
        Me.txESDescLesao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txESDescLesao.Location = New System.Drawing.Point(9, 12)
        Me.txESDescLesao.MaxLength = 400
        Me.txESDescLesao.Multiline = true
        Me.txESDescLesao.Name = "txESDescLesao"
        Me.txESDescLesao.ScrollBars = VBLibrary.VBRUN.ScrollBarConstants.vbVertical
        Me.txESDescLesao.Size = New System.Drawing.Size(541, 101)
        Me.txESDescLesao.TabIndex = 227
        '
        'SSTab3_TabPage1
        '
        Me.SSTab3_TabPage1.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab3_TabPage1.Controls.Add(Me.txESDiagProvavel)
        Me.SSTab3_TabPage1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.SSTab3_TabPage1.Location = New System.Drawing.Point(4, 24)
        Me.SSTab3_TabPage1.Name = "SSTab3_TabPage1"
        Me.SSTab3_TabPage1.Size = New System.Drawing.Size(560, 121)
        Me.SSTab3_TabPage1.TabIndex = 1
        Me.SSTab3_TabPage1.Text = "Diagnóstico Provável"
        '
        'txESDiagProvavel
        '
        Me.txESDiagProvavel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txESDiagProvavel.Location = New System.Drawing.Point(9, 12)
        Me.txESDiagProvavel.MaxLength = 100
        Me.txESDiagProvavel.Multiline = true
        Me.txESDiagProvavel.Name = "txESDiagProvavel"
        Me.txESDiagProvavel.ScrollBars = VBLibrary.VBRUN.ScrollBarConstants.vbVertical
        Me.txESDiagProvavel.Size = New System.Drawing.Size(541, 101)
        Me.txESDiagProvavel.TabIndex = 252
        '
        'Frame18
        '
        Me.Frame18.BackColor = System.Drawing.SystemColors.Control
        Me.Frame18.Controls.Add(Me.chkIndAfastamento)
        Me.Frame18.Controls.Add(Me.txESDurTratamento)
        Me.Frame18.Controls.Add(Me.chkIndInternacao)
        Me.Frame18.Controls.Add(Me.Label78)
        Me.Frame18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Frame18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame18.Location = New System.Drawing.Point(300, 20)
        Me.Frame18.Name = "Frame18"
        Me.Frame18.Size = New System.Drawing.Size(277, 53)
        Me.Frame18.TabIndex = 214
        Me.Frame18.TabStop = false
        '
        'chkIndAfastamento
        '
        Me.chkIndAfastamento.BackColor = System.Drawing.SystemColors.Control
        Me.chkIndAfastamento.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.chkIndAfastamento.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkIndAfastamento.Location = New System.Drawing.Point(8, 32)
        Me.chkIndAfastamento.Name = "chkIndAfastamento"
        Me.chkIndAfastamento.Size = New System.Drawing.Size(163, 17)
        Me.chkIndAfastamento.TabIndex = 223
        Me.chkIndAfastamento.Text = "Indicação de Afastamento"
        Me.chkIndAfastamento.UseVisualStyleBackColor = false
        '
        'txESDurTratamento
        '
        Me.txESDurTratamento.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        
    End Sub
End Class
