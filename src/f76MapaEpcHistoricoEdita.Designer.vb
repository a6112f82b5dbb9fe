<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class f76MapaEpcHistoricoEdita
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponents()
	End Sub
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overrides Sub InitializeComponents()
		Me.ObjectIsInitializing = True
		InitializeComponent()
		cmdPLst = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)(New VBLibrary.VB6CommandButton() {cmdPLst_000})
		Me.ObjectIsInitializing = False
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		Try
			If Disposing Then
				If Not components Is Nothing Then
					components.Dispose()
				End If
			End If
		Finally
			MyBase.Dispose(Disposing)
		End Try
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public cmdPLst As VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f76MapaEpcHistoricoEdita))
		Me.Picture1 = New VBLibrary.VB6PictureBox()
		Me.Label4 = New VBLibrary.VB6Label()
		Me.Label8 = New VBLibrary.VB6Label()
		Me.Frame1 = New VBLibrary.VB6Frame()
		Me.cbTpPess = New VBLibrary.VB6ComboBox()
		Me.cmdPLst_000 = New VBLibrary.VB6CommandButton()
		Me.txMatr = New VBLibrary.VB6TextBox()
		Me.cbFilialResp = New VBLibrary.VB6ComboBox()
		Me.Label22 = New VBLibrary.VB6Label()
		Me.Label9 = New VBLibrary.VB6Label()
		Me.lblNomeCol = New VBLibrary.VB6Label()
		Me.Label7 = New VBLibrary.VB6Label()
		Me.txObserv = New VBLibrary.VB6TextBox()
		Me.cbOperacao = New VBLibrary.VB6ComboBox()
		Me.txeDataRegistro = New VBLibrary.VB6MaskEdBox()
		Me.txeDataSaida = New VBLibrary.VB6MaskEdBox()
		Me.txeDataOperacao = New VBLibrary.VB6MaskEdBox()
		Me.txeDataRetorno = New VBLibrary.VB6MaskEdBox()
		Me.stBar = New VBLibrary.VB6StatusBar()
		Me.stBar_Control = New System.Windows.Forms.StatusStrip()
		Me.stBar_Panel1 = New System.Windows.Forms.ToolStripStatusLabel()
		Me.stBar_Panel2 = New System.Windows.Forms.ToolStripStatusLabel()
		Me.stBar_Panel3 = New System.Windows.Forms.ToolStripStatusLabel()
		Me.stBar_Panel4 = New System.Windows.Forms.ToolStripStatusLabel()
		Me.PL1 = New CRPLst80.PL()
		Me.CRTBAR1 = New CRToolBar80.CRTBAR()
		Me.Label6 = New VBLibrary.VB6Label()
		Me.Label5 = New VBLibrary.VB6Label()
		Me.Label3 = New VBLibrary.VB6Label()
		Me.Label2 = New VBLibrary.VB6Label()
		Me.Label1 = New VBLibrary.VB6Label()
		Me.Label13 = New VBLibrary.VB6Label()
		CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.Picture1.SuspendLayout()
		Me.Frame1.SuspendLayout()
		CType(Me.stBar, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.stBar_Control.SuspendLayout()
		CType(Me.PL1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'Picture1
		'
		Me.Picture1.AutoRedraw = True
		Me.Picture1.AutoSize = True
		Me.Picture1.BackColor = System.Drawing.SystemColors.Window
		Me.Picture1.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbFixedSingle
		Me.Picture1.Controls.Add(Me.Label4)
		Me.Picture1.Controls.Add(Me.Label8)
		Me.Picture1.Dock = System.Windows.Forms.DockStyle.Top
		Me.Picture1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Picture1.Location = New System.Drawing.Point(0, 0)
		Me.Picture1.Name = "Picture1"
		Me.Picture1.Size = New System.Drawing.Size(707, 49)
		Me.Picture1.TabIndex = 22
		'
		'Label4
		'
		Me.Label4.AutoSize = True
		Me.Label4.BackColor = System.Drawing.SystemColors.Control
		Me.Label4.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label4.Location = New System.Drawing.Point(8, 4)
		Me.Label4.Name = "Label4"
		Me.Label4.Size = New System.Drawing.Size(299, 13)
		Me.Label4.TabIndex = 23
		Me.Label4.Text = "Histórico Equipamentos de Proteção Coletiva - EPC"
		'
		'Label8
		'
		Me.Label8.AutoSize = True
		Me.Label8.BackColor = System.Drawing.SystemColors.Control
		Me.Label8.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label8.Location = New System.Drawing.Point(24, 24)
		Me.Label8.Name = "Label8"
		Me.Label8.Size = New System.Drawing.Size(341, 13)
		Me.Label8.TabIndex = 24
		Me.Label8.Text = "Manutenção do histórico de Equipamentos de Proteção Coletiva - EPC"
		'
		'Frame1
		'
		Me.Frame1.BackColor = System.Drawing.SystemColors.Control
		Me.Frame1.Controls.Add(Me.cbTpPess)
		Me.Frame1.Controls.Add(Me.cmdPLst_000)
		Me.Frame1.Controls.Add(Me.txMatr)
		Me.Frame1.Controls.Add(Me.cbFilialResp)
		Me.Frame1.Controls.Add(Me.Label22)
		Me.Frame1.Controls.Add(Me.Label9)
		Me.Frame1.Controls.Add(Me.lblNomeCol)
		Me.Frame1.Controls.Add(Me.Label7)
		Me.Frame1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame1.Location = New System.Drawing.Point(320, 204)
		Me.Frame1.Name = "Frame1"
		Me.Frame1.Size = New System.Drawing.Size(377, 89)
		Me.Frame1.TabIndex = 13
		Me.Frame1.TabStop = False
		Me.Frame1.Text = "Responsável"
		'
		'cbTpPess
		'
		Me.cbTpPess.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cbTpPess.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cbTpPess.Location = New System.Drawing.Point(76, 16)
		Me.cbTpPess.Name = "cbTpPess"
		Me.cbTpPess.Size = New System.Drawing.Size(157, 21)
		Me.cbTpPess.Style = VBLibrary.VBRUN.ComboBoxConstants.vbComboDropdownList
		Me.cbTpPess.TabIndex = 17
		'
		'cmdPLst_000
		'
		Me.cmdPLst_000.BackColor = System.Drawing.SystemColors.Control
		Me.cmdPLst_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdPLst_000.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdPLst_000.Location = New System.Drawing.Point(100, 59)
		Me.cmdPLst_000.Name = "cmdPLst_000"
		Me.cmdPLst_000.Picture = CType(resources.GetObject("cmdPLst_000.Picture"), System.Drawing.Image)
		Me.cmdPLst_000.Size = New System.Drawing.Size(24, 22)
		Me.cmdPLst_000.TabIndex = 16
		Me.cmdPLst_000.Text = "..."
		Me.cmdPLst_000.UseVisualStyleBackColor = False
		'
		'txMatr
		'
		Me.txMatr.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txMatr.Location = New System.Drawing.Point(12, 60)
		Me.txMatr.Name = "txMatr"
		Me.txMatr.Size = New System.Drawing.Size(85, 20)
		Me.txMatr.TabIndex = 15
		'
		'cbFilialResp
		'
		Me.cbFilialResp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cbFilialResp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cbFilialResp.Location = New System.Drawing.Point(284, 16)
		Me.cbFilialResp.Name = "cbFilialResp"
		Me.cbFilialResp.Size = New System.Drawing.Size(81, 21)
		Me.cbFilialResp.Style = VBLibrary.VBRUN.ComboBoxConstants.vbComboDropdownList
		Me.cbFilialResp.TabIndex = 14
		'
		'Label22
		'
		Me.Label22.AutoSize = True
		Me.Label22.BackColor = System.Drawing.SystemColors.Control
		Me.Label22.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label22.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label22.Location = New System.Drawing.Point(6, 19)
		Me.Label22.Name = "Label22"
		Me.Label22.Size = New System.Drawing.Size(66, 13)
		Me.Label22.TabIndex = 21
		Me.Label22.Text = "Tipo Pessoa"
		'
		'Label9
		'
		Me.Label9.AutoSize = True
		Me.Label9.BackColor = System.Drawing.SystemColors.Control
		Me.Label9.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label9.Location = New System.Drawing.Point(9, 44)
		Me.Label9.Name = "Label9"
		Me.Label9.Size = New System.Drawing.Size(52, 13)
		Me.Label9.TabIndex = 20
		Me.Label9.Text = "Matrícula"
		'
		'lblNomeCol
		'
		Me.lblNomeCol.AutoSize = True
		Me.lblNomeCol.BackColor = System.Drawing.SystemColors.Control
		Me.lblNomeCol.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblNomeCol.ForeColor = System.Drawing.Color.Blue
		Me.lblNomeCol.Location = New System.Drawing.Point(128, 63)
		Me.lblNomeCol.Name = "lblNomeCol"
		Me.lblNomeCol.Size = New System.Drawing.Size(60, 13)
		Me.lblNomeCol.TabIndex = 19
		Me.lblNomeCol.Text = "lblNomeCol"
		'
		'Label7
		'
		Me.Label7.AutoSize = True
		Me.Label7.BackColor = System.Drawing.SystemColors.Control
		Me.Label7.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label7.Location = New System.Drawing.Point(254, 19)
		Me.Label7.Name = "Label7"
		Me.Label7.Size = New System.Drawing.Size(27, 13)
		Me.Label7.TabIndex = 18
		Me.Label7.Text = "Filial"
		'
		'txObserv
		'
		Me.txObserv.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txObserv.Location = New System.Drawing.Point(8, 212)
		Me.txObserv.MaxLength = 250
		Me.txObserv.Multiline = True
		Me.txObserv.Name = "txObserv"
		Me.txObserv.ScrollBars = VBLibrary.VBRUN.ScrollBarConstants.vbVertical
		Me.txObserv.Size = New System.Drawing.Size(301, 81)
		Me.txObserv.TabIndex = 11
		'
		'cbOperacao
		'
		Me.cbOperacao.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cbOperacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cbOperacao.Location = New System.Drawing.Point(256, 116)
		Me.cbOperacao.Name = "cbOperacao"
		Me.cbOperacao.Size = New System.Drawing.Size(137, 21)
		Me.cbOperacao.Style = VBLibrary.VBRUN.ComboBoxConstants.vbComboDropdownList
		Me.cbOperacao.TabIndex = 2
		'
		'txeDataRegistro
		'
		Me.txeDataRegistro.AllowPromptAsInput = False
		Me.txeDataRegistro.ClipMode = VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
		Me.txeDataRegistro.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
		Me.txeDataRegistro.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txeDataRegistro.HidePromptOnLeave = True
		Me.txeDataRegistro.Location = New System.Drawing.Point(84, 116)
		Me.txeDataRegistro.Mask = "##/##/####"
		Me.txeDataRegistro.Name = "txeDataRegistro"
		Me.txeDataRegistro.ResetOnPrompt = False
		Me.txeDataRegistro.ResetOnSpace = False
		Me.txeDataRegistro.Size = New System.Drawing.Size(81, 20)
		Me.txeDataRegistro.TabIndex = 0
		Me.txeDataRegistro.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
		'
		'txeDataSaida
		'
		Me.txeDataSaida.AllowPromptAsInput = False
		Me.txeDataSaida.ClipMode = VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
		Me.txeDataSaida.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
		Me.txeDataSaida.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txeDataSaida.HidePromptOnLeave = True
		Me.txeDataSaida.Location = New System.Drawing.Point(84, 160)
		Me.txeDataSaida.Mask = "##/##/####"
		Me.txeDataSaida.Name = "txeDataSaida"
		Me.txeDataSaida.ResetOnPrompt = False
		Me.txeDataSaida.ResetOnSpace = False
		Me.txeDataSaida.Size = New System.Drawing.Size(81, 20)
		Me.txeDataSaida.TabIndex = 4
		Me.txeDataSaida.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
		'
		'txeDataOperacao
		'
		Me.txeDataOperacao.AllowPromptAsInput = False
		Me.txeDataOperacao.ClipMode = VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
		Me.txeDataOperacao.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
		Me.txeDataOperacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txeDataOperacao.HidePromptOnLeave = True
		Me.txeDataOperacao.Location = New System.Drawing.Point(264, 160)
		Me.txeDataOperacao.Mask = "##/##/####"
		Me.txeDataOperacao.Name = "txeDataOperacao"
		Me.txeDataOperacao.ResetOnPrompt = False
		Me.txeDataOperacao.ResetOnSpace = False
		Me.txeDataOperacao.Size = New System.Drawing.Size(81, 20)
		Me.txeDataOperacao.TabIndex = 6
		Me.txeDataOperacao.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
		'
		'txeDataRetorno
		'
		Me.txeDataRetorno.AllowPromptAsInput = False
		Me.txeDataRetorno.ClipMode = VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
		Me.txeDataRetorno.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
		Me.txeDataRetorno.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txeDataRetorno.HidePromptOnLeave = True
		Me.txeDataRetorno.Location = New System.Drawing.Point(456, 160)
		Me.txeDataRetorno.Mask = "##/##/####"
		Me.txeDataRetorno.Name = "txeDataRetorno"
		Me.txeDataRetorno.ResetOnPrompt = False
		Me.txeDataRetorno.ResetOnSpace = False
		Me.txeDataRetorno.Size = New System.Drawing.Size(81, 20)
		Me.txeDataRetorno.TabIndex = 8
		Me.txeDataRetorno.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
		'
		'stBar
		'
		Me.stBar.Location = New System.Drawing.Point(0, 88)
		Me.stBar.Name = "stBar"
		Me.stBar.Size = New System.Drawing.Size(2, 2)
		Me.stBar.StatusStrip = Me.stBar_Control
		'
		'stBar_Control
		'
		Me.stBar_Control.BackColor = System.Drawing.SystemColors.Control
		Me.stBar_Control.Dock = System.Windows.Forms.DockStyle.Top
		Me.stBar_Control.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.stBar_Control.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.stBar_Panel1, Me.stBar_Panel2, Me.stBar_Panel3, Me.stBar_Panel4})
		Me.stBar_Control.Location = New System.Drawing.Point(0, 88)
		Me.stBar_Control.Name = "stBar_Control"
		Me.stBar_Control.ShowItemToolTips = True
		Me.stBar_Control.Size = New System.Drawing.Size(707, 22)
		Me.stBar_Control.SizingGrip = False
		Me.stBar_Control.TabIndex = 10
		'
		'stBar_Panel1
		'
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
		Me.stBar_Panel1.Tag = "MinWidth" & Global.Microsoft.VisualBasic.ChrW(13) & "1250" & Global.Microsoft.VisualBasic.ChrW(10)
		Me.stBar_Panel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.stBar_Panel1.ToolTipText = "Filial"
		'
		'stBar_Panel2
		'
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
		Me.stBar_Panel2.Tag = "MinWidth" & Global.Microsoft.VisualBasic.ChrW(13) & "2250" & Global.Microsoft.VisualBasic.ChrW(10)
		Me.stBar_Panel2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.stBar_Panel2.ToolTipText = "Lotação"
		'
		'stBar_Panel3
		'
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
		Me.stBar_Panel3.Tag = "MinWidth" & Global.Microsoft.VisualBasic.ChrW(13) & "2100" & Global.Microsoft.VisualBasic.ChrW(10)
		Me.stBar_Panel3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.stBar_Panel3.ToolTipText = "Cód. Equipamento"
		'
		'stBar_Panel4
		'
		Me.stBar_Panel4.AutoSize = False
		Me.stBar_Panel4.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
		Me.stBar_Panel4.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
		Me.stBar_Panel4.DoubleClickEnabled = True
		Me.stBar_Panel4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.stBar_Panel4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.stBar_Panel4.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.stBar_Panel4.Name = "stBar_Panel4"
		Me.stBar_Panel4.Size = New System.Drawing.Size(98, 17)
		Me.stBar_Panel4.Tag = "MinWidth" & Global.Microsoft.VisualBasic.ChrW(13) & "4920" & Global.Microsoft.VisualBasic.ChrW(10)
		Me.stBar_Panel4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.stBar_Panel4.ToolTipText = "Denom. Equipamento"
		'
		'PL1
		'
		Me.PL1.BackColor = System.Drawing.SystemColors.Control
		Me.PL1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.PL1.InvisibleAtRuntime = True
		Me.PL1.KeyPreview = True
		Me.PL1.Location = New System.Drawing.Point(636, 116)
		Me.PL1.Name = "PL1"
		Me.PL1.Size = New System.Drawing.Size(22, 22)
		Me.PL1.TabIndex = 24
		'
		'CRTBAR1
		'
		Me.CRTBAR1.Align = VBLibrary.VBRUN.AlignConstants.vbAlignTop
		Me.CRTBAR1.BackColor = System.Drawing.SystemColors.Control
		Me.CRTBAR1.Dock = System.Windows.Forms.DockStyle.Top
		Me.CRTBAR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CRTBAR1.Location = New System.Drawing.Point(0, 49)
		Me.CRTBAR1.Name = "CRTBAR1"
		Me.CRTBAR1.Size = New System.Drawing.Size(707, 39)
		Me.CRTBAR1.TabIndex = 25
		'
		'Label6
		'
		Me.Label6.AutoSize = True
		Me.Label6.BackColor = System.Drawing.SystemColors.Control
		Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label6.Location = New System.Drawing.Point(5, 196)
		Me.Label6.Name = "Label6"
		Me.Label6.Size = New System.Drawing.Size(65, 13)
		Me.Label6.TabIndex = 12
		Me.Label6.Text = "Observação"
		'
		'Label5
		'
		Me.Label5.AutoSize = True
		Me.Label5.BackColor = System.Drawing.SystemColors.Control
		Me.Label5.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label5.Location = New System.Drawing.Point(382, 163)
		Me.Label5.Name = "Label5"
		Me.Label5.Size = New System.Drawing.Size(71, 13)
		Me.Label5.TabIndex = 9
		Me.Label5.Text = "Data Retorno"
		'
		'Label3
		'
		Me.Label3.AutoSize = True
		Me.Label3.BackColor = System.Drawing.SystemColors.Control
		Me.Label3.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label3.Location = New System.Drawing.Point(181, 163)
		Me.Label3.Name = "Label3"
		Me.Label3.Size = New System.Drawing.Size(80, 13)
		Me.Label3.TabIndex = 7
		Me.Label3.Text = "Data Operação"
		'
		'Label2
		'
		Me.Label2.AutoSize = True
		Me.Label2.BackColor = System.Drawing.SystemColors.Control
		Me.Label2.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label2.Location = New System.Drawing.Point(18, 163)
		Me.Label2.Name = "Label2"
		Me.Label2.Size = New System.Drawing.Size(62, 13)
		Me.Label2.TabIndex = 5
		Me.Label2.Text = "Data Saída"
		'
		'Label1
		'
		Me.Label1.AutoSize = True
		Me.Label1.BackColor = System.Drawing.SystemColors.Control
		Me.Label1.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.Location = New System.Drawing.Point(198, 119)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(54, 13)
		Me.Label1.TabIndex = 3
		Me.Label1.Text = "Operação"
		'
		'Label13
		'
		Me.Label13.AutoSize = True
		Me.Label13.BackColor = System.Drawing.SystemColors.Control
		Me.Label13.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label13.Location = New System.Drawing.Point(9, 119)
		Me.Label13.Name = "Label13"
		Me.Label13.Size = New System.Drawing.Size(72, 13)
		Me.Label13.TabIndex = 1
		Me.Label13.Text = "Data Registro"
		'
		'f76MapaEpcHistoricoEdita
		'
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
		Me.AutoSize = True
		Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
		Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.vbFixedSingle
		Me.ClientSize = New System.Drawing.Size(707, 305)
		Me.Controls.Add(Me.stBar)
		Me.Controls.Add(Me.Frame1)
		Me.Controls.Add(Me.txObserv)
		Me.Controls.Add(Me.cbOperacao)
		Me.Controls.Add(Me.txeDataRegistro)
		Me.Controls.Add(Me.txeDataSaida)
		Me.Controls.Add(Me.txeDataOperacao)
		Me.Controls.Add(Me.txeDataRetorno)
		Me.Controls.Add(Me.PL1)
		Me.Controls.Add(Me.Label6)
		Me.Controls.Add(Me.Label5)
		Me.Controls.Add(Me.Label3)
		Me.Controls.Add(Me.Label2)
		Me.Controls.Add(Me.Label1)
		Me.Controls.Add(Me.Label13)
		Me.Controls.Add(Me.stBar_Control)
		Me.Controls.Add(Me.CRTBAR1)
		Me.Controls.Add(Me.Picture1)
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Location = New System.Drawing.Point(0, -3)
		Me.MaxButton = False
		Me.MinButton = False
		Me.MinimizeBox = False
		Me.Name = "f76MapaEpcHistoricoEdita"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
		Me.Tag = "8302000"
		Me.Text = "Edição Histórico Equipamentos de Proteção Coletiva - EPC"
		CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.Picture1.ResumeLayout(False)
		Me.Picture1.PerformLayout()
		Me.Frame1.ResumeLayout(False)
		Me.Frame1.PerformLayout()
		CType(Me.stBar, System.ComponentModel.ISupportInitialize).EndInit()
		Me.stBar_Control.ResumeLayout(False)
		Me.stBar_Control.PerformLayout()
		CType(Me.PL1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
#End Region
	Public WithEvents Picture1 As VBLibrary.VB6PictureBox
	Public WithEvents Label8 As VBLibrary.VB6Label
	Public WithEvents Label4 As VBLibrary.VB6Label
	Public WithEvents Frame1 As VBLibrary.VB6Frame
	Public WithEvents cbTpPess As VBLibrary.VB6ComboBox
	Public WithEvents cmdPLst_000 As VBLibrary.VB6CommandButton
	Public WithEvents txMatr As VBLibrary.VB6TextBox
	Public WithEvents cbFilialResp As VBLibrary.VB6ComboBox
	Public WithEvents Label22 As VBLibrary.VB6Label
	Public WithEvents Label9 As VBLibrary.VB6Label
	Public WithEvents lblNomeCol As VBLibrary.VB6Label
	Public WithEvents Label7 As VBLibrary.VB6Label
	Public WithEvents txObserv As VBLibrary.VB6TextBox
	Public WithEvents cbOperacao As VBLibrary.VB6ComboBox
	Public WithEvents txeDataRegistro As VBLibrary.VB6MaskEdBox
	Public WithEvents txeDataSaida As VBLibrary.VB6MaskEdBox
	Public WithEvents txeDataOperacao As VBLibrary.VB6MaskEdBox
	Public WithEvents txeDataRetorno As VBLibrary.VB6MaskEdBox
	Public WithEvents stBar As VBLibrary.VB6StatusBar
	Public WithEvents PL1 As CRPLst80.PL
	Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
	Public WithEvents Label6 As VBLibrary.VB6Label
	Public WithEvents Label5 As VBLibrary.VB6Label
	Public WithEvents Label3 As VBLibrary.VB6Label
	Public WithEvents Label2 As VBLibrary.VB6Label
	Public WithEvents Label1 As VBLibrary.VB6Label
	Public WithEvents Label13 As VBLibrary.VB6Label
    Public WithEvents stBar_Control As System.Windows.Forms.StatusStrip
    Public WithEvents stBar_Panel1 As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents stBar_Panel2 As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents stBar_Panel3 As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents stBar_Panel4 As System.Windows.Forms.ToolStripStatusLabel
End Class
