Partial Friend Class f76ExameAudiometricoIndividual
	Inherits VBLibrary.VB6Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponentPart4()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f76ExameAudiometricoIndividual))
        Me.opSeqOENAEA_000.BackColor = System.Drawing.SystemColors.Control
        Me.opSeqOENAEA_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opSeqOENAEA_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opSeqOENAEA_000.Location = New System.Drawing.Point(16, 20)
        Me.opSeqOENAEA_000.Name = "opSeqOENAEA_000"
        Me.opSeqOENAEA_000.Size = New System.Drawing.Size(65, 17)
        Me.opSeqOENAEA_000.TabIndex = 45
        Me.opSeqOENAEA_000.TabStop = True
        Me.opSeqOENAEA_000.Text = "Normal"
        Me.opSeqOENAEA_000.UseVisualStyleBackColor = False
        Me.opSeqOENAEA_001.BackColor = System.Drawing.SystemColors.Control
        Me.opSeqOENAEA_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opSeqOENAEA_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opSeqOENAEA_001.Location = New System.Drawing.Point(16, 39)
        Me.opSeqOENAEA_001.Name = "opSeqOENAEA_001"
        Me.opSeqOENAEA_001.Size = New System.Drawing.Size(69, 16)
        Me.opSeqOENAEA_001.TabIndex = 46
        Me.opSeqOENAEA_001.TabStop = True
        Me.opSeqOENAEA_001.Text = "Anormal"
        Me.opSeqOENAEA_001.UseVisualStyleBackColor = False
        Me.opSeqOENAEA_002.BackColor = System.Drawing.SystemColors.Control
        Me.opSeqOENAEA_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opSeqOENAEA_002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opSeqOENAEA_002.Location = New System.Drawing.Point(16, 56)
        Me.opSeqOENAEA_002.Name = "opSeqOENAEA_002"
        Me.opSeqOENAEA_002.Size = New System.Drawing.Size(61, 17)
        Me.opSeqOENAEA_002.TabIndex = 47
        Me.opSeqOENAEA_002.TabStop = True
        Me.opSeqOENAEA_002.Text = "Estável"
        Me.opSeqOENAEA_002.UseVisualStyleBackColor = False
        Me.opSeqOENAEA_003.BackColor = System.Drawing.SystemColors.Control
        Me.opSeqOENAEA_003.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opSeqOENAEA_003.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opSeqOENAEA_003.Location = New System.Drawing.Point(16, 72)
        Me.opSeqOENAEA_003.Name = "opSeqOENAEA_003"
        Me.opSeqOENAEA_003.Size = New System.Drawing.Size(89, 21)
        Me.opSeqOENAEA_003.TabIndex = 48
        Me.opSeqOENAEA_003.TabStop = True
        Me.opSeqOENAEA_003.Text = "Agravamento"
        Me.opSeqOENAEA_003.UseVisualStyleBackColor = False
        Me.frRef.BackColor = System.Drawing.SystemColors.Control
        Me.frRef.Controls.Add(Me.chkPPPOcupRefOE)
        Me.frRef.Controls.Add(Me.chkPPPOcupRefOD)
        Me.frRef.Controls.Add(Me.Frame4)
        Me.frRef.Controls.Add(Me.Frame3)
        Me.frRef.Enabled = False
        Me.frRef.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frRef.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frRef.Location = New System.Drawing.Point(384, 16)
        Me.frRef.Name = "frRef"
        Me.frRef.Size = New System.Drawing.Size(349, 185)
        Me.frRef.TabIndex = 100
        Me.frRef.TabStop = False
        Me.frRef.Text = "Exame Audiométrico de Referência"
        Me.chkPPPOcupRefOE.BackColor = System.Drawing.SystemColors.Control
        Me.chkPPPOcupRefOE.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkPPPOcupRefOE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkPPPOcupRefOE.Location = New System.Drawing.Point(192, 104)
        Me.chkPPPOcupRefOE.Name = "chkPPPOcupRefOE"
        Me.chkPPPOcupRefOE.Size = New System.Drawing.Size(97, 17)
        Me.chkPPPOcupRefOE.TabIndex = 56
        Me.chkPPPOcupRefOE.Text = "Ocupacional"
        Me.chkPPPOcupRefOE.UseVisualStyleBackColor = False
        Me.chkPPPOcupRefOD.BackColor = System.Drawing.SystemColors.Control
        Me.chkPPPOcupRefOD.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkPPPOcupRefOD.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkPPPOcupRefOD.Location = New System.Drawing.Point(20, 104)
        Me.chkPPPOcupRefOD.Name = "chkPPPOcupRefOD"
        Me.chkPPPOcupRefOD.Size = New System.Drawing.Size(89, 17)
        Me.chkPPPOcupRefOD.TabIndex = 55
        Me.chkPPPOcupRefOD.Text = "Ocupacional"
        Me.chkPPPOcupRefOD.UseVisualStyleBackColor = False
        Me.Frame4.BackColor = System.Drawing.SystemColors.Control
        Me.Frame4.Controls.Add(Me.opRefODNA_000)
        Me.Frame4.Controls.Add(Me.opRefODNA_001)
        Me.Frame4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame4.Location = New System.Drawing.Point(20, 24)
        Me.Frame4.Name = "Frame4"
        Me.Frame4.Size = New System.Drawing.Size(145, 69)
        Me.Frame4.TabIndex = 102
        Me.Frame4.TabStop = False
        Me.Frame4.Text = "Orelha Direita"
        Me.opRefODNA_000.BackColor = System.Drawing.SystemColors.Control
        Me.opRefODNA_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opRefODNA_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opRefODNA_000.Location = New System.Drawing.Point(16, 20)
        Me.opRefODNA_000.Name = "opRefODNA_000"
        Me.opRefODNA_000.Size = New System.Drawing.Size(67, 16)
        Me.opRefODNA_000.TabIndex = 51
        Me.opRefODNA_000.TabStop = True
        Me.opRefODNA_000.Text = "Normal"
        Me.opRefODNA_000.UseVisualStyleBackColor = False
        Me.opRefODNA_001.BackColor = System.Drawing.SystemColors.Control
        Me.opRefODNA_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opRefODNA_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opRefODNA_001.Location = New System.Drawing.Point(16, 40)
        Me.opRefODNA_001.Name = "opRefODNA_001"
        Me.opRefODNA_001.Size = New System.Drawing.Size(74, 16)
        Me.opRefODNA_001.TabIndex = 52
        Me.opRefODNA_001.TabStop = True
        Me.opRefODNA_001.Text = "Anormal"
        Me.opRefODNA_001.UseVisualStyleBackColor = False
        Me.Frame3.BackColor = System.Drawing.SystemColors.Control
        Me.Frame3.Controls.Add(Me.opRefOENA_000)
        Me.Frame3.Controls.Add(Me.opRefOENA_001)
        Me.Frame3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame3.Location = New System.Drawing.Point(192, 24)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.Size = New System.Drawing.Size(145, 69)
        Me.Frame3.TabIndex = 101
        Me.Frame3.TabStop = False
        Me.Frame3.Text = "Orelha Esquerda"
        Me.opRefOENA_000.BackColor = System.Drawing.SystemColors.Control
        Me.opRefOENA_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opRefOENA_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opRefOENA_000.Location = New System.Drawing.Point(16, 20)
        Me.opRefOENA_000.Name = "opRefOENA_000"
        Me.opRefOENA_000.Size = New System.Drawing.Size(74, 16)
        Me.opRefOENA_000.TabIndex = 53
        Me.opRefOENA_000.TabStop = True
        Me.opRefOENA_000.Text = "Normal"
        Me.opRefOENA_000.UseVisualStyleBackColor = False
        Me.opRefOENA_001.BackColor = System.Drawing.SystemColors.Control
        Me.opRefOENA_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opRefOENA_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opRefOENA_001.Location = New System.Drawing.Point(16, 40)
        Me.opRefOENA_001.Name = "opRefOENA_001"
        Me.opRefOENA_001.Size = New System.Drawing.Size(82, 16)
        Me.opRefOENA_001.TabIndex = 54
        Me.opRefOENA_001.TabStop = True
        Me.opRefOENA_001.Text = "Anormal"
        Me.opRefOENA_001.UseVisualStyleBackColor = False
        Me.SSTab1_TabPage2.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage2.Controls.Add(Me.txOutrasInfom)
        Me.SSTab1_TabPage2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage2.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage2.Name = "SSTab1_TabPage2"
        Me.SSTab1_TabPage2.Size = New System.Drawing.Size(742, 370)
        Me.SSTab1_TabPage2.TabIndex = 2
        Me.SSTab1_TabPage2.Text = "Outras Informações"
        Me.txOutrasInfom.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txOutrasInfom.Location = New System.Drawing.Point(8, 20)
        Me.txOutrasInfom.MaxLength = 950
        Me.txOutrasInfom.Multiline = True
        Me.txOutrasInfom.Name = "txOutrasInfom"
        Me.txOutrasInfom.ScrollBars = VBLibrary.VBRUN.ScrollBarConstants.vbVertical
        Me.txOutrasInfom.Size = New System.Drawing.Size(717, 337)
        Me.txOutrasInfom.TabIndex = 203
        Me.Line2.Container = Me.Frame2
        Me.Line2.Name = "Line2"
        Me.Line2.Name6 = "Line2"
        Me.Line2.ParentForm = CType(Me, VBLibrary.IVB6ComponentContainer)
        Me.Line2.X1 = 5820.0!
        Me.Line2.X2 = 5820.0!
        Me.Line2.Y1 = 180.0!
        Me.Line2.Y2 = 2040.0!
        Me.Line1.Container = Me.Frame1
        Me.Line1.Name = "Line1"
        Me.Line1.Name6 = "Line1"
        Me.Line1.ParentForm = CType(Me, VBLibrary.IVB6ComponentContainer)
        Me.Line1.X1 = 5820.0!
        Me.Line1.X2 = 5820.0!
        Me.Line1.Y1 = 180.0!
        Me.Line1.Y2 = 2340.0!
        Me.Lineeee.Container = Me.SSTab1_TabPage0
        Me.Lineeee.Name = "Lineeee"
        Me.Lineeee.Name6 = "Lineeee"
        Me.Lineeee.ParentForm = CType(Me, VBLibrary.IVB6ComponentContainer)
        Me.Lineeee.X1 = 5940.0!
        Me.Lineeee.X2 = 5940.0!
        Me.Lineeee.Y1 = 184.5454!
        Me.Lineeee.Y2 = 784.5454!
        Me.txCodAudiometro.Enabled = False
        Me.txCodAudiometro.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txCodAudiometro.Location = New System.Drawing.Point(73, 135)
        Me.txCodAudiometro.Name = "txCodAudiometro"
        Me.txCodAudiometro.Size = New System.Drawing.Size(81, 20)
        Me.txCodAudiometro.TabIndex = 76
        Me.cmdHistorico.BackColor = System.Drawing.SystemColors.Control
        Me.cmdHistorico.Enabled = False
        Me.cmdHistorico.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdHistorico.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdHistorico.Location = New System.Drawing.Point(668, 585)
        Me.cmdHistorico.Name = "cmdHistorico"
        Me.cmdHistorico.Size = New System.Drawing.Size(88, 23)
        Me.cmdHistorico.TabIndex = 75
        Me.cmdHistorico.Text = "&Histórico"
        Me.cmdHistorico.UseVisualStyleBackColor = False
        Me.cmdGrafico.BackColor = System.Drawing.SystemColors.Control
        Me.cmdGrafico.Enabled = False
        Me.cmdGrafico.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdGrafico.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdGrafico.Location = New System.Drawing.Point(576, 585)
        Me.cmdGrafico.Name = "cmdGrafico"
        Me.cmdGrafico.Size = New System.Drawing.Size(89, 23)
        Me.cmdGrafico.TabIndex = 74
        Me.cmdGrafico.Text = "&Gráfico"
        Me.cmdGrafico.UseVisualStyleBackColor = False
        Me.CRTBAR1.Align = VBLibrary.VBRUN.AlignConstants.vbAlignTop
        Me.CRTBAR1.BackColor = System.Drawing.SystemColors.Control
        Me.CRTBAR1.Dock = System.Windows.Forms.DockStyle.Top
        Me.CRTBAR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CRTBAR1.Location = New System.Drawing.Point(0, 49)
        Me.CRTBAR1.Name = "CRTBAR1"
        Me.CRTBAR1.Size = New System.Drawing.Size(765, 39)
        Me.CRTBAR1.TabIndex = 206
        Me.cmdPList_000.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPList_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPList_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPList_000.Location = New System.Drawing.Point(157, 134)
        Me.cmdPList_000.Name = "cmdPList_000"
        Me.cmdPList_000.Size = New System.Drawing.Size(24, 22)
        Me.cmdPList_000.TabIndex = 1
        Me.cmdPList_000.Text = "..."
        Me.cmdPList_000.UseVisualStyleBackColor = False
        Me.PL1.BackColor = System.Drawing.SystemColors.Control
        Me.PL1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PL1.InvisibleAtRuntime = True
        Me.PL1.KeyPreview = True
        Me.PL1.Location = New System.Drawing.Point(684, 504)
        Me.PL1.Name = "PL1"
        Me.PL1.Size = New System.Drawing.Size(22, 22)
        Me.PL1.TabIndex = 207
        Me.stBar.Location = New System.Drawing.Point(0, 88)
        Me.stBar.Name = "stBar"
        Me.stBar.Size = New System.Drawing.Size(2, 2)
        Me.stBar.StatusStrip = Me.stBar_Control
        Me.stBar_Control.BackColor = System.Drawing.SystemColors.Control
        Me.stBar_Control.Dock = System.Windows.Forms.DockStyle.Top
        Me.stBar_Control.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stBar_Control.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.stBar_Panel1, Me.stBar_Panel2, Me.stBar_Panel3})
        Me.stBar_Control.Location = New System.Drawing.Point(0, 88)
        Me.stBar_Control.Name = "stBar_Control"
        Me.stBar_Control.ShowItemToolTips = True
        Me.stBar_Control.Size = New System.Drawing.Size(765, 22)
        Me.stBar_Control.SizingGrip = False
        Me.stBar_Control.TabIndex = 61
        Me.stBar_Panel1.AutoSize = False
        Me.stBar_Panel1.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.stBar_Panel1.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me.stBar_Panel1.DoubleClickEnabled = True
        Me.stBar_Panel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stBar_Panel1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.stBar_Panel1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.stBar_Panel1.Name = "stBar_Panel1"
        Me.stBar_Panel1.Size = New System.Drawing.Size(98, 17)
        Me.stBar_Panel1.Tag = "MinWidth" & Global.Microsoft.VisualBasic.ChrW(13) & "1050" & Global.Microsoft.VisualBasic.ChrW(10)
        Me.stBar_Panel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.stBar_Panel1.ToolTipText = "Matrícula do Colaborador"
        Me.stBar_Panel2.AutoSize = False
        Me.stBar_Panel2.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.stBar_Panel2.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me.stBar_Panel2.DoubleClickEnabled = True
        Me.stBar_Panel2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stBar_Panel2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.stBar_Panel2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.stBar_Panel2.Name = "stBar_Panel2"
        Me.stBar_Panel2.Size = New System.Drawing.Size(98, 17)
        Me.stBar_Panel2.Tag = "AutoSize" & Global.Microsoft.VisualBasic.ChrW(13) & "1" & Global.Microsoft.VisualBasic.ChrW(10)
        Me.stBar_Panel2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.stBar_Panel2.ToolTipText = "Nome do Colaborador"
        Me.stBar_Panel3.AutoSize = False
        Me.stBar_Panel3.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.stBar_Panel3.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me.stBar_Panel3.DoubleClickEnabled = True
        Me.stBar_Panel3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stBar_Panel3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.stBar_Panel3.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.stBar_Panel3.Name = "stBar_Panel3"
        Me.stBar_Panel3.Size = New System.Drawing.Size(98, 17)
        Me.stBar_Panel3.Tag = "MinWidth" & Global.Microsoft.VisualBasic.ChrW(13) & "2000" & Global.Microsoft.VisualBasic.ChrW(10)
        Me.stBar_Panel3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.stBar_Panel3.ToolTipText = "Lotação"
        Me.Picture1.BackColor = System.Drawing.SystemColors.Window
        Me.Picture1.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbFixedSingle
        Me.Picture1.Controls.Add(Me.lblTitulo)
        Me.Picture1.Controls.Add(Me.Label11)
        Me.Picture1.Controls.Add(Me.Label7)
        Me.Picture1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Picture1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Picture1.Location = New System.Drawing.Point(0, 0)
        Me.Picture1.Name = "Picture1"
        Me.Picture1.Size = New System.Drawing.Size(765, 49)
        Me.Picture1.TabIndex = 58
        Me.lblTitulo.AutoSize = True
        Me.lblTitulo.BackColor = System.Drawing.SystemColors.Control
        Me.lblTitulo.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.lblTitulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitulo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTitulo.Location = New System.Drawing.Point(8, 4)
        Me.lblTitulo.Name = "lblTitulo"
        Me.lblTitulo.Size = New System.Drawing.Size(180, 13)
        Me.lblTitulo.TabIndex = 59
        Me.lblTitulo.Text = "Exame Audiométrico Individual"
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.SystemColors.Control
        Me.Label11.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(20, 24)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(290, 13)
        Me.Label11.TabIndex = 60
        Me.Label11.Text = "Dados do Exame Audiométrico do Colaborador selecionado."
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(1, 292)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(120, 13)
        Me.Label7.TabIndex = 67
        Me.Label7.Text = "Limiares Ósseos (dBNA)"
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.SystemColors.Control
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label16.Location = New System.Drawing.Point(8, 589)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(101, 13)
        Me.Label16.TabIndex = 207
        Me.Label16.Text = "Tempo de Repouso"
        Me.Label22.AutoSize = True
        Me.Label22.BackColor = System.Drawing.SystemColors.Control
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label22.Location = New System.Drawing.Point(173, 589)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(23, 13)
        Me.Label22.TabIndex = 206
        Me.Label22.Text = "Hs."
        Me.lblNomeMedico.AutoSize = True
        Me.lblNomeMedico.BackColor = System.Drawing.SystemColors.Control
        Me.lblNomeMedico.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNomeMedico.ForeColor = System.Drawing.Color.Blue
        Me.lblNomeMedico.Location = New System.Drawing.Point(149, 162)
        Me.lblNomeMedico.Name = "lblNomeMedico"
        Me.lblNomeMedico.Size = New System.Drawing.Size(80, 13)
        Me.lblNomeMedico.TabIndex = 109
        Me.lblNomeMedico.Text = "lblNomeMedico"
        Me.Label34.AutoSize = True
        Me.Label34.BackColor = System.Drawing.SystemColors.Control
        Me.Label34.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label34.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label34.Location = New System.Drawing.Point(25, 162)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(42, 13)
        Me.Label34.TabIndex = 108
        Me.Label34.Text = "Médico"
        Me.lblAudiometro.BackColor = System.Drawing.SystemColors.Control
        Me.lblAudiometro.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAudiometro.ForeColor = System.Drawing.Color.Blue
        Me.lblAudiometro.Location = New System.Drawing.Point(181, 138)
        Me.lblAudiometro.Name = "lblAudiometro"
        Me.lblAudiometro.Size = New System.Drawing.Size(245, 13)
        Me.lblAudiometro.TabIndex = 106
        Me.lblAudiometro.Text = "Audiometro"
        Me.lblExameRefer.BackColor = System.Drawing.SystemColors.Control
        Me.lblExameRefer.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbFixedSingle
        Me.lblExameRefer.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblExameRefer.ForeColor = System.Drawing.Color.Blue
        Me.lblExameRefer.Location = New System.Drawing.Point(556, 160)
        Me.lblExameRefer.Name = "lblExameRefer"
        Me.lblExameRefer.Size = New System.Drawing.Size(41, 17)
        Me.lblExameRefer.TabIndex = 105
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.SystemColors.Control
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.Location = New System.Drawing.Point(441, 162)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(109, 13)
        Me.Label14.TabIndex = 104
        Me.Label14.Text = "Exame de Referência"
        Me.lblDataExame.BackColor = System.Drawing.SystemColors.Control
        Me.lblDataExame.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbFixedSingle
        Me.lblDataExame.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDataExame.ForeColor = System.Drawing.Color.Blue
        Me.lblDataExame.Location = New System.Drawing.Point(556, 113)
        Me.lblDataExame.Name = "lblDataExame"
        Me.lblDataExame.Size = New System.Drawing.Size(77, 17)
        Me.lblDataExame.TabIndex = 103
        Me.lblPeriodicidade.BackColor = System.Drawing.SystemColors.Control
        Me.lblPeriodicidade.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbFixedSingle
        Me.lblPeriodicidade.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPeriodicidade.ForeColor = System.Drawing.Color.Blue
        Me.lblPeriodicidade.Location = New System.Drawing.Point(556, 136)
        Me.lblPeriodicidade.Name = "lblPeriodicidade"
        Me.lblPeriodicidade.Size = New System.Drawing.Size(105, 17)
        Me.lblPeriodicidade.TabIndex = 69
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.SystemColors.Control
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(424, 138)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(126, 13)
        Me.Label13.TabIndex = 68
        Me.Label13.Text = "Tipo Exame Ocupacional"
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(7, 138)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(60, 13)
        Me.Label4.TabIndex = 66
        Me.Label4.Text = "Audiômetro"
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(665, 115)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(30, 13)
        Me.Label3.TabIndex = 65
        Me.Label3.Text = "Hora"
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(521, 115)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(30, 13)
        Me.Label2.TabIndex = 64
        Me.Label2.Text = "Data"
        Me.lblExame.BackColor = System.Drawing.SystemColors.Control
        Me.lblExame.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbFixedSingle
        Me.lblExame.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblExame.ForeColor = System.Drawing.SystemColors.Highlight
        Me.lblExame.Location = New System.Drawing.Point(73, 112)
        Me.lblExame.Name = "lblExame"
        Me.lblExame.Size = New System.Drawing.Size(405, 19)
        Me.lblExame.TabIndex = 63
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(28, 115)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(39, 13)
        Me.Label1.TabIndex = 62
        Me.Label1.Text = "Exame"
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.vbFixedSingle
        Me.ClientSize = New System.Drawing.Size(765, 614)
        Me.Controls.Add(Me.stBar)
        Me.Controls.Add(Me.chkCabineAcustica)
        Me.Controls.Add(Me.txTempoRepouso)
        Me.Controls.Add(Me.cmdPList_005)
        Me.Controls.Add(Me.txCodMedico)
        Me.Controls.Add(Me.txeHoraExame)
        Me.Controls.Add(Me.SSTab1)
        Me.Controls.Add(Me.txCodAudiometro)
        Me.Controls.Add(Me.cmdHistorico)
        Me.Controls.Add(Me.cmdGrafico)
        Me.Controls.Add(Me.cmdPList_000)
        Me.Controls.Add(Me.PL1)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.lblNomeMedico)
        Me.Controls.Add(Me.Label34)
        Me.Controls.Add(Me.lblAudiometro)
        Me.Controls.Add(Me.lblExameRefer)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.lblDataExame)
        Me.Controls.Add(Me.lblPeriodicidade)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lblExame)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.stBar_Control)
        Me.Controls.Add(Me.CRTBAR1)
        Me.Controls.Add(Me.Picture1)
        Me.HelpContextID = 70205300
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(0, 4)
        Me.MaxButton = False
        Me.MDIChild = True
        Me.MinButton = False
        Me.MinimizeBox = False
        Me.Name = "f76ExameAudiometricoIndividual"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Exame Audiométrico"
        CType(Me.SSTab1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SSTab1.ResumeLayout(False)
        Me.SSTab1_TabPage0.ResumeLayout(False)
        Me.SSTab1_TabPage0.PerformLayout()
        Me.Frame2.ResumeLayout(False)
        Me.Frame2.PerformLayout()
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.SSTab1_TabPage1.ResumeLayout(False)
        Me.frSeq.ResumeLayout(False)
        Me.Frame9.ResumeLayout(False)
        Me.Frame10.ResumeLayout(False)
        Me.frRef.ResumeLayout(False)
        Me.Frame4.ResumeLayout(False)
        Me.Frame3.ResumeLayout(False)
        Me.SSTab1_TabPage2.ResumeLayout(False)
        Me.SSTab1_TabPage2.PerformLayout()
        CType(Me.Line2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Line1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Lineeee, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PL1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stBar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.stBar_Control.ResumeLayout(False)
        Me.stBar_Control.PerformLayout()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Picture1.ResumeLayout(False)
        Me.Picture1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

	End Sub
#End Region 
End Class
