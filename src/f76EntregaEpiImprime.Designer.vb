<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class f76EntregaEpiImprime
	Inherits VBLibrary.VB6Form

	'Descartar substituições de formulário para limpar a lista de componentes.
	<System.Diagnostics.DebuggerNonUserCode()> _
	Protected Overrides Sub Dispose(ByVal disposing As Boolean)
		Try
			If disposing AndAlso components IsNot Nothing Then
				components.Dispose()
			End If
		Finally
			MyBase.Dispose(disposing)
		End Try
	End Sub

	'Exigido pelo Windows Form Designer
	Private components As System.ComponentModel.IContainer

	'OBSERVAÇÃO: o procedimento a seguir é exigido pelo Windows Form Designer
	'Pode ser modificado usando o Windows Form Designer.  
	'Não o modifique usando o editor de códigos.
	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
                Me.components = New System.ComponentModel.Container()
                Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f76EntregaEpiImprime))
                Me.Frame1 = New VBLibrary.VB6Frame()
                Me.cmdDesmTodos = New VBLibrary.VB6CommandButton()
                Me.cmdSelTodos = New VBLibrary.VB6CommandButton()
                Me.lstTpPes = New VBLibrary.VB6CheckedListBox()
                Me.Picture1 = New VBLibrary.VB6PictureBox()
                Me.lblTitulo = New VBLibrary.VB6Label()
                Me.Label96 = New VBLibrary.VB6Label()
                Me.cmdPLst_000 = New VBLibrary.VB6CommandButton()
                Me.Frame3 = New VBLibrary.VB6Frame()
                Me.txeDataInicio = New VBLibrary.VB6MaskEdBox()
                Me.txeDataFinal = New VBLibrary.VB6MaskEdBox()
                Me.Label3 = New VBLibrary.VB6Label()
                Me.Label4 = New VBLibrary.VB6Label()
                Me.Frame2 = New VBLibrary.VB6Frame()
                Me.optOpc_003 = New VBLibrary.VB6OptionButton()
                Me.optOpc_002 = New VBLibrary.VB6OptionButton()
                Me.optOpc_001 = New VBLibrary.VB6OptionButton()
                Me.optOpc_000 = New VBLibrary.VB6OptionButton()
                Me.txNomeLotacao = New VBLibrary.VB6TextBox()
                Me.txLotac = New VBLibrary.VB6TextBox()
                Me.cbFilial = New VBLibrary.VB6ComboBox()
                Me.PL1 = New CRPLst80.PL()
                Me.txeData = New VBLibrary.VB6MaskEdBox()
                Me.CRTBAR1 = New CRToolBar80.CRTBAR()
                Me.CRMATR1 = New CRSelMat80.CRMATR()
                Me.Label13 = New VBLibrary.VB6Label()
                Me.Label2 = New VBLibrary.VB6Label()
                Me.Label7 = New VBLibrary.VB6Label()
                Me.Frame1.SuspendLayout()
                CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
                Me.Picture1.SuspendLayout()
                Me.Frame3.SuspendLayout()
                Me.Frame2.SuspendLayout()
                CType(Me.PL1, System.ComponentModel.ISupportInitialize).BeginInit()
                CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
                CType(Me.CRMATR1, System.ComponentModel.ISupportInitialize).BeginInit()
                Me.SuspendLayout()
                '
                'Frame1
                '
                Me.Frame1.BackColor = System.Drawing.SystemColors.Control
                Me.Frame1.Controls.Add(Me.cmdDesmTodos)
                Me.Frame1.Controls.Add(Me.cmdSelTodos)
                Me.Frame1.Controls.Add(Me.lstTpPes)
                Me.Frame1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
                Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
                Me.Frame1.Location = New System.Drawing.Point(8, 232)
                Me.Frame1.Name = "Frame1"
                Me.Frame1.Size = New System.Drawing.Size(401, 93)
                Me.Frame1.TabIndex = 22
                Me.Frame1.TabStop = False
                Me.Frame1.Text = "Seleção de Tipos de Pessoa"
                '
                'cmdDesmTodos
                '
                Me.cmdDesmTodos.BackColor = System.Drawing.SystemColors.Control
                Me.cmdDesmTodos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
                Me.cmdDesmTodos.ForeColor = System.Drawing.SystemColors.ControlText
                Me.cmdDesmTodos.Location = New System.Drawing.Point(286, 64)
                Me.cmdDesmTodos.Name = "cmdDesmTodos"
                Me.cmdDesmTodos.Size = New System.Drawing.Size(107, 22)
                Me.cmdDesmTodos.TabIndex = 25
                Me.cmdDesmTodos.Text = "&Desmarca Todos"
                Me.cmdDesmTodos.UseVisualStyleBackColor = False
                '
                'cmdSelTodos
                '
                Me.cmdSelTodos.BackColor = System.Drawing.SystemColors.Control
                Me.cmdSelTodos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
                Me.cmdSelTodos.ForeColor = System.Drawing.SystemColors.ControlText
                Me.cmdSelTodos.Location = New System.Drawing.Point(286, 40)
                Me.cmdSelTodos.Name = "cmdSelTodos"
                Me.cmdSelTodos.Size = New System.Drawing.Size(107, 22)
                Me.cmdSelTodos.TabIndex = 24
                Me.cmdSelTodos.Text = "&Seleciona Todos"
                Me.cmdSelTodos.UseVisualStyleBackColor = False
                '
                'lstTpPes
                '
                Me.lstTpPes.CheckOnClick = True
                Me.lstTpPes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
                Me.lstTpPes.Location = New System.Drawing.Point(8, 16)
                Me.lstTpPes.Name = "lstTpPes"
                Me.lstTpPes.Size = New System.Drawing.Size(269, 64)
                Me.lstTpPes.Sorted = True
                Me.lstTpPes.TabIndex = 23
                '
                'Picture1
                '
                Me.Picture1.AutoSize = True
                Me.Picture1.BackColor = System.Drawing.SystemColors.Window
                Me.Picture1.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbFixedSingle
                Me.Picture1.Controls.Add(Me.lblTitulo)
                Me.Picture1.Controls.Add(Me.Label96)
                Me.Picture1.Dock = System.Windows.Forms.DockStyle.Top
                Me.Picture1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
                Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
                Me.Picture1.Location = New System.Drawing.Point(0, 0)
                Me.Picture1.Name = "Picture1"
                Me.Picture1.Size = New System.Drawing.Size(420, 49)
                Me.Picture1.TabIndex = 16
                '
                'lblTitulo
                '
                Me.lblTitulo.AutoSize = True
                Me.lblTitulo.BackColor = System.Drawing.SystemColors.Control
                Me.lblTitulo.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
                Me.lblTitulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
                Me.lblTitulo.ForeColor = System.Drawing.SystemColors.ControlText
                Me.lblTitulo.Location = New System.Drawing.Point(8, 4)
                Me.lblTitulo.Name = "lblTitulo"
                Me.lblTitulo.Size = New System.Drawing.Size(64, 13)
                Me.lblTitulo.TabIndex = 17
                Me.lblTitulo.Text = "Impressão"
                '
                'Label96
                '
                Me.Label96.AutoSize = True
                Me.Label96.BackColor = System.Drawing.SystemColors.Control
                Me.Label96.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
                Me.Label96.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
                Me.Label96.ForeColor = System.Drawing.SystemColors.ControlText
                Me.Label96.Location = New System.Drawing.Point(28, 24)
                Me.Label96.Name = "Label96"
                Me.Label96.Size = New System.Drawing.Size(384, 13)
                Me.Label96.TabIndex = 18
                Me.Label96.Text = "Emissão da relação dos Equipamentos de Proteção Individual (EPI) distribuídos."
                '
                'cmdPLst_000
                '
                Me.cmdPLst_000.BackColor = System.Drawing.SystemColors.Control
                Me.cmdPLst_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
                Me.cmdPLst_000.ForeColor = System.Drawing.SystemColors.ControlText
                Me.cmdPLst_000.Location = New System.Drawing.Point(146, 346)
                Me.cmdPLst_000.Name = "cmdPLst_000"
                Me.cmdPLst_000.Picture = CType(resources.GetObject("cmdPLst_000.Picture"), System.Drawing.Image)
                Me.cmdPLst_000.Size = New System.Drawing.Size(24, 22)
                Me.cmdPLst_000.TabIndex = 15
                Me.cmdPLst_000.Text = "..."
                Me.cmdPLst_000.UseVisualStyleBackColor = False
                '
                'Frame3
                '
                Me.Frame3.BackColor = System.Drawing.SystemColors.Control
                Me.Frame3.Controls.Add(Me.txeDataInicio)
                Me.Frame3.Controls.Add(Me.txeDataFinal)
                Me.Frame3.Controls.Add(Me.Label3)
                Me.Frame3.Controls.Add(Me.Label4)
                Me.Frame3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
                Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
                Me.Frame3.Location = New System.Drawing.Point(8, 376)
                Me.Frame3.Name = "Frame3"
                Me.Frame3.Size = New System.Drawing.Size(401, 45)
                Me.Frame3.TabIndex = 9
                Me.Frame3.TabStop = False
                Me.Frame3.Text = "Seleção de Datas de Emissão do Relatório"
                '
                'txeDataInicio
                '
                Me.txeDataInicio.AllowPromptAsInput = False
                Me.txeDataInicio.ClipMode = VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
                Me.txeDataInicio.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
                Me.txeDataInicio.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
                Me.txeDataInicio.HidePromptOnLeave = True
                Me.txeDataInicio.Location = New System.Drawing.Point(68, 20)
                Me.txeDataInicio.Mask = "##/##/####"
                Me.txeDataInicio.Name = "txeDataInicio"
                Me.txeDataInicio.ResetOnPrompt = False
                Me.txeDataInicio.ResetOnSpace = False
                Me.txeDataInicio.Size = New System.Drawing.Size(81, 20)
                Me.txeDataInicio.TabIndex = 10
                Me.txeDataInicio.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
                '
                'txeDataFinal
                '
                Me.txeDataFinal.AllowPromptAsInput = False
                Me.txeDataFinal.ClipMode = VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
                Me.txeDataFinal.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
                Me.txeDataFinal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
                Me.txeDataFinal.HidePromptOnLeave = True
                Me.txeDataFinal.Location = New System.Drawing.Point(276, 20)
                Me.txeDataFinal.Mask = "##/##/####"
                Me.txeDataFinal.Name = "txeDataFinal"
                Me.txeDataFinal.ResetOnPrompt = False
                Me.txeDataFinal.ResetOnSpace = False
                Me.txeDataFinal.Size = New System.Drawing.Size(81, 20)
                Me.txeDataFinal.TabIndex = 11
                Me.txeDataFinal.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
                '
                'Label3
                '
                Me.Label3.Appearance = VBLibrary.VB6AppearanceConstants.vbFlat
                Me.Label3.AutoSize = True
                Me.Label3.BackColor = System.Drawing.SystemColors.Window
                Me.Label3.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
                Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
                Me.Label3.ForeColor = System.Drawing.SystemColors.WindowText
                Me.Label3.Location = New System.Drawing.Point(244, 23)
                Me.Label3.Name = "Label3"
                Me.Label3.Size = New System.Drawing.Size(29, 13)
                Me.Label3.TabIndex = 13
                Me.Label3.Text = "Final"
                '
                'Label4
                '
                Me.Label4.Appearance = VBLibrary.VB6AppearanceConstants.vbFlat
                Me.Label4.AutoSize = True
                Me.Label4.BackColor = System.Drawing.SystemColors.Window
                Me.Label4.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
                Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
                Me.Label4.ForeColor = System.Drawing.SystemColors.WindowText
                Me.Label4.Location = New System.Drawing.Point(31, 23)
                Me.Label4.Name = "Label4"
                Me.Label4.Size = New System.Drawing.Size(34, 13)
                Me.Label4.TabIndex = 12
                Me.Label4.Text = "Início"
                '
                'Frame2
                '
                Me.Frame2.BackColor = System.Drawing.SystemColors.Control
                Me.Frame2.Controls.Add(Me.optOpc_003)
                Me.Frame2.Controls.Add(Me.optOpc_002)
                Me.Frame2.Controls.Add(Me.optOpc_001)
                Me.Frame2.Controls.Add(Me.optOpc_000)
                Me.Frame2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
                Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
                Me.Frame2.Location = New System.Drawing.Point(8, 432)
                Me.Frame2.Name = "Frame2"
                Me.Frame2.Size = New System.Drawing.Size(401, 45)
                Me.Frame2.TabIndex = 5
                Me.Frame2.TabStop = False
                Me.Frame2.Text = "Opções de Emissão"
                '
                'optOpc_003
                '
                Me.optOpc_003.BackColor = System.Drawing.SystemColors.Control
                Me.optOpc_003.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
                Me.optOpc_003.ForeColor = System.Drawing.SystemColors.ControlText
                Me.optOpc_003.Location = New System.Drawing.Point(8, 20)
                Me.optOpc_003.Name = "optOpc_003"
                Me.optOpc_003.Size = New System.Drawing.Size(76, 17)
                Me.optOpc_003.TabIndex = 14
                Me.optOpc_003.TabStop = True
                Me.optOpc_003.Text = "Empresa"
                Me.optOpc_003.UseVisualStyleBackColor = False
                '
                'optOpc_002
                '
                Me.optOpc_002.BackColor = System.Drawing.SystemColors.Control
                Me.optOpc_002.Enabled = False
                Me.optOpc_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
                Me.optOpc_002.ForeColor = System.Drawing.SystemColors.ControlText
                Me.optOpc_002.Location = New System.Drawing.Point(304, 20)
                Me.optOpc_002.Name = "optOpc_002"
                Me.optOpc_002.Size = New System.Drawing.Size(92, 17)
                Me.optOpc_002.TabIndex = 8
                Me.optOpc_002.TabStop = True
                Me.optOpc_002.Text = "Colaborador "
                Me.optOpc_002.UseVisualStyleBackColor = False
                '
                'optOpc_001
                '
                Me.optOpc_001.BackColor = System.Drawing.SystemColors.Control
                Me.optOpc_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
                Me.optOpc_001.ForeColor = System.Drawing.SystemColors.ControlText
                Me.optOpc_001.Location = New System.Drawing.Point(205, 20)
                Me.optOpc_001.Name = "optOpc_001"
                Me.optOpc_001.Size = New System.Drawing.Size(84, 17)
                Me.optOpc_001.TabIndex = 7
                Me.optOpc_001.TabStop = True
                Me.optOpc_001.Text = "Lotação"
                Me.optOpc_001.UseVisualStyleBackColor = False
                '
                'optOpc_000
                '
                Me.optOpc_000.BackColor = System.Drawing.SystemColors.Control
                Me.optOpc_000.Checked = True
                Me.optOpc_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
                Me.optOpc_000.ForeColor = System.Drawing.SystemColors.ControlText
                Me.optOpc_000.Location = New System.Drawing.Point(116, 20)
                Me.optOpc_000.Name = "optOpc_000"
                Me.optOpc_000.Size = New System.Drawing.Size(66, 17)
                Me.optOpc_000.TabIndex = 6
                Me.optOpc_000.TabStop = True
                Me.optOpc_000.Text = "Filial"
                Me.optOpc_000.UseVisualStyleBackColor = False
                '
                'txNomeLotacao
                '
                Me.txNomeLotacao.Enabled = False
                Me.txNomeLotacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
                Me.txNomeLotacao.Location = New System.Drawing.Point(176, 347)
                Me.txNomeLotacao.Name = "txNomeLotacao"
                Me.txNomeLotacao.Size = New System.Drawing.Size(233, 20)
                Me.txNomeLotacao.TabIndex = 3
                '
                'txLotac
                '
                Me.txLotac.Enabled = False
                Me.txLotac.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
                Me.txLotac.Location = New System.Drawing.Point(8, 347)
                Me.txLotac.MaxLength = 17
                Me.txLotac.Name = "txLotac"
                Me.txLotac.Size = New System.Drawing.Size(133, 20)
                Me.txLotac.TabIndex = 1
                '
                'cbFilial
                '
                Me.cbFilial.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
                Me.cbFilial.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
                Me.cbFilial.Location = New System.Drawing.Point(8, 200)
                Me.cbFilial.Name = "cbFilial"
                Me.cbFilial.Size = New System.Drawing.Size(85, 21)
                Me.cbFilial.Style = VBLibrary.VBRUN.ComboBoxConstants.vbComboDropdownList
                Me.cbFilial.TabIndex = 0
                '
                'PL1
                '
                Me.PL1.BackColor = System.Drawing.SystemColors.Control
                Me.PL1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
                Me.PL1.InvisibleAtRuntime = True
                Me.PL1.KeyPreview = True
                Me.PL1.Location = New System.Drawing.Point(312, 480)
                Me.PL1.Name = "PL1"
                Me.PL1.Size = New System.Drawing.Size(22, 22)
                Me.PL1.TabIndex = 23
                '
                'txeData
                '
                Me.txeData.AllowPromptAsInput = False
                Me.txeData.ClipMode = VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
                Me.txeData.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
                Me.txeData.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
                Me.txeData.HidePromptOnLeave = True
                Me.txeData.Location = New System.Drawing.Point(99, 484)
                Me.txeData.Mask = "##/##/####"
                Me.txeData.Name = "txeData"
                Me.txeData.ResetOnPrompt = False
                Me.txeData.ResetOnSpace = False
                Me.txeData.Size = New System.Drawing.Size(81, 20)
                Me.txeData.TabIndex = 19
                Me.txeData.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
                '
                'CRTBAR1
                '
                Me.CRTBAR1.Align = VBLibrary.VBRUN.AlignConstants.vbAlignTop
                Me.CRTBAR1.BackColor = System.Drawing.SystemColors.Control
                Me.CRTBAR1.Dock = System.Windows.Forms.DockStyle.Top
                Me.CRTBAR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
                Me.CRTBAR1.Location = New System.Drawing.Point(0, 49)
                Me.CRTBAR1.Name = "CRTBAR1"
                Me.CRTBAR1.Size = New System.Drawing.Size(420, 39)
                Me.CRTBAR1.TabIndex = 21
                '
                'CRMATR1
                '
                Me.CRMATR1.BackColor = System.Drawing.SystemColors.Control
                Me.CRMATR1.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
                Me.CRMATR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
                Me.CRMATR1.Location = New System.Drawing.Point(3, 88)
                Me.CRMATR1.MaximumSize = New System.Drawing.Size(694, 98)
                Me.CRMATR1.MinimumSize = New System.Drawing.Size(414, 76)
                Me.CRMATR1.Name = "CRMATR1"
                Me.CRMATR1.ScaleMode = VBLibrary.VBRUN.ScaleModeConstants.vbPixels
                Me.CRMATR1.Size = New System.Drawing.Size(414, 98)
                Me.CRMATR1.TabIndex = 26
                '
                'Label13
                '
                Me.Label13.AutoSize = True
                Me.Label13.BackColor = System.Drawing.SystemColors.Control
                Me.Label13.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
                Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
                Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
                Me.Label13.Location = New System.Drawing.Point(8, 487)
                Me.Label13.Name = "Label13"
                Me.Label13.Size = New System.Drawing.Size(87, 13)
                Me.Label13.TabIndex = 20
                Me.Label13.Text = "Data de Emissão"
                '
                'Label2
                '
                Me.Label2.AutoSize = True
                Me.Label2.BackColor = System.Drawing.SystemColors.Control
                Me.Label2.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
                Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
                Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
                Me.Label2.Location = New System.Drawing.Point(4, 331)
                Me.Label2.Name = "Label2"
                Me.Label2.Size = New System.Drawing.Size(46, 13)
                Me.Label2.TabIndex = 4
                Me.Label2.Text = "Lotação"
                '
                'Label7
                '
                Me.Label7.AutoSize = True
                Me.Label7.BackColor = System.Drawing.SystemColors.Control
                Me.Label7.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
                Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
                Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
                Me.Label7.Location = New System.Drawing.Point(5, 184)
                Me.Label7.Name = "Label7"
                Me.Label7.Size = New System.Drawing.Size(27, 13)
                Me.Label7.TabIndex = 2
                Me.Label7.Text = "Filial"
                '
                'f76EntregaEpiImprime
                '
                Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
                Me.AutoSize = True
                Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
                Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.vbFixedSingle
                Me.ClientSize = New System.Drawing.Size(420, 512)
                Me.Controls.Add(Me.CRTBAR1)
                Me.Controls.Add(Me.Picture1)
                Me.Controls.Add(Me.Frame1)
                Me.Controls.Add(Me.cmdPLst_000)
                Me.Controls.Add(Me.Frame3)
                Me.Controls.Add(Me.Frame2)
                Me.Controls.Add(Me.txNomeLotacao)
                Me.Controls.Add(Me.txLotac)
                Me.Controls.Add(Me.cbFilial)
                Me.Controls.Add(Me.PL1)
                Me.Controls.Add(Me.txeData)
                Me.Controls.Add(Me.CRMATR1)
                Me.Controls.Add(Me.Label13)
                Me.Controls.Add(Me.Label2)
                Me.Controls.Add(Me.Label7)
                Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
                Me.Location = New System.Drawing.Point(64, 65)
                Me.MaxButton = False
                Me.MDIChild = True
                Me.MinButton = False
                Me.MinimizeBox = False
                Me.Name = "f76EntregaEpiImprime"
                Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
                Me.Text = "Relatório de Entrega de EPI"
                Me.Frame1.ResumeLayout(False)
                CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
                Me.Picture1.ResumeLayout(False)
                Me.Picture1.PerformLayout()
                Me.Frame3.ResumeLayout(False)
                Me.Frame3.PerformLayout()
                Me.Frame2.ResumeLayout(False)
                CType(Me.PL1, System.ComponentModel.ISupportInitialize).EndInit()
                CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
                CType(Me.CRMATR1, System.ComponentModel.ISupportInitialize).EndInit()
                Me.ResumeLayout(False)
                Me.PerformLayout()

        End Sub
        Public cmdPLst As VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)
        Public optOpc As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
        Public WithEvents Frame1 As VBLibrary.VB6Frame
        Public WithEvents cmdDesmTodos As VBLibrary.VB6CommandButton
        Public WithEvents cmdSelTodos As VBLibrary.VB6CommandButton
        Public WithEvents lstTpPes As VBLibrary.VB6CheckedListBox
        Public WithEvents Picture1 As VBLibrary.VB6PictureBox
        Public WithEvents Label96 As VBLibrary.VB6Label
        Public WithEvents lblTitulo As VBLibrary.VB6Label
        Public WithEvents cmdPLst_000 As VBLibrary.VB6CommandButton
        Public WithEvents Frame3 As VBLibrary.VB6Frame
        Public WithEvents txeDataInicio As VBLibrary.VB6MaskEdBox
        Public WithEvents txeDataFinal As VBLibrary.VB6MaskEdBox
        Public WithEvents Label3 As VBLibrary.VB6Label
        Public WithEvents Label4 As VBLibrary.VB6Label
        Public WithEvents Frame2 As VBLibrary.VB6Frame
        Public WithEvents optOpc_003 As VBLibrary.VB6OptionButton
        Public WithEvents optOpc_002 As VBLibrary.VB6OptionButton
        Public WithEvents optOpc_001 As VBLibrary.VB6OptionButton
        Public WithEvents optOpc_000 As VBLibrary.VB6OptionButton
        Public WithEvents txNomeLotacao As VBLibrary.VB6TextBox
        Public WithEvents txLotac As VBLibrary.VB6TextBox
        Public WithEvents cbFilial As VBLibrary.VB6ComboBox
        Public WithEvents PL1 As CRPLst80.PL
        Public WithEvents txeData As VBLibrary.VB6MaskEdBox
        Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
        Public WithEvents CRMATR1 As CRSelMat80.CRMATR
        Public WithEvents Label13 As VBLibrary.VB6Label
        Public WithEvents Label2 As VBLibrary.VB6Label
        Public WithEvents Label7 As VBLibrary.VB6Label
End Class
