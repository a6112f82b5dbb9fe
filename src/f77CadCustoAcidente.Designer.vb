<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class f77CadCustoAcidente
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponents()
	End Sub
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overrides Sub InitializeComponents()
		MyBase.ObjectIsInitializing = True
		InitializeComponent()
		MyBase.ObjectIsInitializing = False
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
		Try
			If Disposing AndAlso components IsNot Nothing Then
				components.Dispose()
			End If
		Finally
			MyBase.Dispose(Disposing)
		End Try
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f77CadCustoAcidente))
		Me.picTitulo = New VBLibrary.VB6PictureBox
		Me.lblTitulo = New VBLibrary.VB6Label
		Me.lblSubtitulo = New VBLibrary.VB6Label
		Me.CRTBAR1 = New CRToolBar80.CRTBAR
		Me.SSTab1 = New VBLibrary.VB6SSTab
		Me.SSTab1_TabPage0 = New System.Windows.Forms.TabPage
		Me.grGrid = New VBLibrary.VB6MSFlexGrid
		Me.SSTab1_TabPage1 = New System.Windows.Forms.TabPage
		Me.Label3 = New VBLibrary.VB6Label
		Me.lblDataIni = New VBLibrary.VB6Label
		Me.lblCodigoCusto = New VBLibrary.VB6Label
		Me.PL1 = New CRPLst80.PL
		Me.txeDataOcorrencia = New VBLibrary.VB6MaskEdBox
		Me.txCodigoCusto = New VBLibrary.VB6TextBox
		Me.txValorCusto = New VBLibrary.VB6MaskEdBox
		Me.cmdCodigoCusto = New VBLibrary.VB6CommandButton
		CType(Me.picTitulo, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.picTitulo.SuspendLayout()
		CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.SSTab1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SSTab1.SuspendLayout()
		Me.SSTab1_TabPage0.SuspendLayout()
		CType(Me.grGrid, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SSTab1_TabPage1.SuspendLayout()
		CType(Me.PL1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'picTitulo
		'
		Me.picTitulo.BackColor = System.Drawing.SystemColors.HighlightText
		Me.picTitulo.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbFixedSingle
		Me.picTitulo.Controls.Add(Me.lblTitulo)
		Me.picTitulo.Controls.Add(Me.lblSubtitulo)
		Me.picTitulo.Dock = System.Windows.Forms.DockStyle.Top
		Me.picTitulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.picTitulo.ForeColor = System.Drawing.SystemColors.ControlText
		Me.picTitulo.Location = New System.Drawing.Point(0, 0)
		Me.picTitulo.Name = "picTitulo"
		Me.picTitulo.Size = New System.Drawing.Size(649, 49)
		Me.picTitulo.TabIndex = 0
		'
		'lblTitulo
		'
		Me.lblTitulo.AutoSize = True
		Me.lblTitulo.BackColor = System.Drawing.SystemColors.Control
		Me.lblTitulo.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.lblTitulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblTitulo.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblTitulo.Location = New System.Drawing.Point(12, 8)
		Me.lblTitulo.Name = "lblTitulo"
		Me.lblTitulo.Size = New System.Drawing.Size(183, 13)
		Me.lblTitulo.TabIndex = 2
		Me.lblTitulo.Text = "Custo do Acidente de Trabalho"
		'
		'lblSubtitulo
		'
		Me.lblSubtitulo.AutoSize = True
		Me.lblSubtitulo.BackColor = System.Drawing.SystemColors.Control
		Me.lblSubtitulo.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.lblSubtitulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblSubtitulo.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblSubtitulo.Location = New System.Drawing.Point(28, 28)
		Me.lblSubtitulo.Name = "lblSubtitulo"
		Me.lblSubtitulo.Size = New System.Drawing.Size(337, 13)
		Me.lblSubtitulo.TabIndex = 1
		Me.lblSubtitulo.Text = "Cadastro da composição dos itens do Custo do Acidente de Trabalho."
		'
		'CRTBAR1
		'
		Me.CRTBAR1.Align = VBLibrary.VBRUN.AlignConstants.vbAlignTop
		Me.CRTBAR1.BackColor = System.Drawing.SystemColors.Control
		Me.CRTBAR1.Dock = System.Windows.Forms.DockStyle.Top
		Me.CRTBAR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CRTBAR1.Location = New System.Drawing.Point(0, 49)
		Me.CRTBAR1.Name = "CRTBAR1"
		Me.CRTBAR1.Size = New System.Drawing.Size(649, 39)
		Me.CRTBAR1.TabIndex = 3
		'
		'SSTab1
		'
		Me.SSTab1.Controls.Add(Me.SSTab1_TabPage0)
		Me.SSTab1.Controls.Add(Me.SSTab1_TabPage1)
		Me.SSTab1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.SSTab1.ItemSize = New System.Drawing.Size(62, 20)
		Me.SSTab1.Location = New System.Drawing.Point(8, 100)
		Me.SSTab1.Multiline = True
		Me.SSTab1.Name = "SSTab1"
		Me.SSTab1.SelectedIndex = 0
		Me.SSTab1.ShowToolTips = True
		Me.SSTab1.Size = New System.Drawing.Size(635, 212)
		Me.SSTab1.SizeMode = System.Windows.Forms.TabSizeMode.FillToRight
		Me.SSTab1.Tab = 0
		Me.SSTab1.TabCaptionAlignment = System.Drawing.StringAlignment.Center
		Me.SSTab1.TabIndex = 4
		Me.SSTab1.TabMaxWidth = 0.0!
		'
		'SSTab1_TabPage0
		'
		Me.SSTab1_TabPage0.BackColor = System.Drawing.SystemColors.Control
		Me.SSTab1_TabPage0.Controls.Add(Me.grGrid)
		Me.SSTab1_TabPage0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.SSTab1_TabPage0.Location = New System.Drawing.Point(4, 24)
		Me.SSTab1_TabPage0.Name = "SSTab1_TabPage0"
		Me.SSTab1_TabPage0.Size = New System.Drawing.Size(627, 184)
		Me.SSTab1_TabPage0.TabIndex = 0
		Me.SSTab1_TabPage0.Text = "Cadastro"
		'
		'grGrid
		'
		Me.grGrid.AllowBigSelection = False
		Me.grGrid.AllowUserResizing = VBLibrary.MSFlexGridLib.AllowUserResizeSettings.flexResizeColumns
		Me.grGrid.Appearance = VBLibrary.MSFlexGridLib.AppearanceSettings.flexFlat
		Me.grGrid.BackColorBkg = System.Drawing.Color.Empty
		Me.grGrid.BackColorFixed = System.Drawing.Color.Empty
		Me.grGrid.BackColorSel = System.Drawing.Color.Empty
		Me.grGrid.BorderStyle = VBLibrary.MSFlexGridLib.BorderStyleSettings.flexBorderNone
		Me.grGrid.Cols = 3
		Me.grGrid.FixedCols = 0
		Me.grGrid.FocusRect = VBLibrary.MSFlexGridLib.FocusRectSettings.flexFocusNone
		Me.grGrid.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.grGrid.ForeColorFixed = System.Drawing.Color.Empty
		Me.grGrid.ForeColorSel = System.Drawing.Color.Empty
		Me.grGrid.FormatString = Nothing
		Me.grGrid.GridColor = System.Drawing.Color.Empty
		Me.grGrid.GridColorFixed = System.Drawing.Color.Empty
		Me.grGrid.GridLines = VBLibrary.MSFlexGridLib.GridLineSettings.flexGridNone
		Me.grGrid.GridLinesFixed = VBLibrary.MSFlexGridLib.GridLineSettings.flexGridNone
		Me.grGrid.GridLineWidth = 0
		Me.grGrid.HighLight = VBLibrary.MSFlexGridLib.HighLightSettings.flexHighlightNever
		Me.grGrid.Location = New System.Drawing.Point(4, 4)
		Me.grGrid.Name = "grGrid"
		Me.grGrid.Redraw = False
		Me.grGrid.SelectionMode = VBLibrary.MSFlexGridLib.SelectionModeSettings.flexSelectionByRow
		Me.grGrid.Size = New System.Drawing.Size(617, 173)
		Me.grGrid.TabIndex = 5
		'
		'SSTab1_TabPage1
		'
		Me.SSTab1_TabPage1.BackColor = System.Drawing.SystemColors.Control
		Me.SSTab1_TabPage1.Controls.Add(Me.Label3)
		Me.SSTab1_TabPage1.Controls.Add(Me.lblDataIni)
		Me.SSTab1_TabPage1.Controls.Add(Me.lblCodigoCusto)
		Me.SSTab1_TabPage1.Controls.Add(Me.PL1)
		Me.SSTab1_TabPage1.Controls.Add(Me.txeDataOcorrencia)
		Me.SSTab1_TabPage1.Controls.Add(Me.txCodigoCusto)
		Me.SSTab1_TabPage1.Controls.Add(Me.txValorCusto)
		Me.SSTab1_TabPage1.Controls.Add(Me.cmdCodigoCusto)
		Me.SSTab1_TabPage1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.SSTab1_TabPage1.Location = New System.Drawing.Point(4, 24)
		Me.SSTab1_TabPage1.Name = "SSTab1_TabPage1"
		Me.SSTab1_TabPage1.Size = New System.Drawing.Size(627, 184)
		Me.SSTab1_TabPage1.TabIndex = 1
		Me.SSTab1_TabPage1.Text = "..."
		'
		'Label3
		'
		Me.Label3.AutoSize = True
		Me.Label3.BackColor = System.Drawing.SystemColors.Control
		Me.Label3.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label3.Location = New System.Drawing.Point(9, 108)
		Me.Label3.Name = "Label3"
		Me.Label3.Size = New System.Drawing.Size(61, 13)
		Me.Label3.TabIndex = 7
		Me.Label3.Text = "Valor Custo"
		'
		'lblDataIni
		'
		Me.lblDataIni.AutoSize = True
		Me.lblDataIni.BackColor = System.Drawing.SystemColors.Control
		Me.lblDataIni.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.lblDataIni.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblDataIni.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblDataIni.Location = New System.Drawing.Point(9, 28)
		Me.lblDataIni.Name = "lblDataIni"
		Me.lblDataIni.Size = New System.Drawing.Size(85, 13)
		Me.lblDataIni.TabIndex = 10
		Me.lblDataIni.Text = "Data Ocorrência"
		'
		'lblCodigoCusto
		'
		Me.lblCodigoCusto.BackColor = System.Drawing.SystemColors.Control
		Me.lblCodigoCusto.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbFixedSingle
		Me.lblCodigoCusto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblCodigoCusto.ForeColor = System.Drawing.SystemColors.Highlight
		Me.lblCodigoCusto.Location = New System.Drawing.Point(156, 80)
		Me.lblCodigoCusto.Name = "lblCodigoCusto"
		Me.lblCodigoCusto.Size = New System.Drawing.Size(453, 20)
		Me.lblCodigoCusto.TabIndex = 12
		Me.lblCodigoCusto.Text = "Grupo"
		'
		'PL1
		'
		Me.PL1.BackColor = System.Drawing.SystemColors.Control
		Me.PL1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.PL1.InvisibleAtRuntime = True
		Me.PL1.KeyPreview = True
		Me.PL1.Location = New System.Drawing.Point(228, 140)
		Me.PL1.Name = "PL1"
		Me.PL1.Size = New System.Drawing.Size(22, 22)
		Me.PL1.TabIndex = 13
		'
		'txeDataOcorrencia
		'
		Me.txeDataOcorrencia.AllowPromptAsInput = False
		Me.txeDataOcorrencia.ClipMode = VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
		Me.txeDataOcorrencia.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
		Me.txeDataOcorrencia.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txeDataOcorrencia.HidePromptOnLeave = True
		Me.txeDataOcorrencia.Location = New System.Drawing.Point(12, 44)
		Me.txeDataOcorrencia.Mask = "##/##/####"
		Me.txeDataOcorrencia.Name = "txeDataOcorrencia"
		Me.txeDataOcorrencia.ResetOnPrompt = False
		Me.txeDataOcorrencia.ResetOnSpace = False
		Me.txeDataOcorrencia.Size = New System.Drawing.Size(79, 20)
		Me.txeDataOcorrencia.TabIndex = 9
		Me.txeDataOcorrencia.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
		'
		'txCodigoCusto
		'
		Me.txCodigoCusto.Enabled = False
		Me.txCodigoCusto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txCodigoCusto.Location = New System.Drawing.Point(12, 80)
		Me.txCodigoCusto.Name = "txCodigoCusto"
		Me.txCodigoCusto.Size = New System.Drawing.Size(115, 20)
		Me.txCodigoCusto.TabIndex = 6
		'
		'txValorCusto
		'
		Me.txValorCusto.AllowPromptAsInput = False
		Me.txValorCusto.ClipMode = VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
		Me.txValorCusto.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
		Me.txValorCusto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txValorCusto.Format = "#,##0.00"
		Me.txValorCusto.HidePromptOnLeave = True
		Me.txValorCusto.Location = New System.Drawing.Point(12, 124)
		Me.txValorCusto.Name = "txValorCusto"
		Me.txValorCusto.ResetOnPrompt = False
		Me.txValorCusto.ResetOnSpace = False
		Me.txValorCusto.Size = New System.Drawing.Size(101, 20)
		Me.txValorCusto.TabIndex = 8
		Me.txValorCusto.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
		'
		'cmdCodigoCusto
		'
		Me.cmdCodigoCusto.BackColor = System.Drawing.SystemColors.Control
		Me.cmdCodigoCusto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdCodigoCusto.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdCodigoCusto.Location = New System.Drawing.Point(129, 79)
		Me.cmdCodigoCusto.Name = "cmdCodigoCusto"
		Me.cmdCodigoCusto.Size = New System.Drawing.Size(24, 22)
		Me.cmdCodigoCusto.TabIndex = 11
		Me.cmdCodigoCusto.Text = "..."
		Me.cmdCodigoCusto.UseVisualStyleBackColor = False
		'
		'f77CadCustoAcidente
		'
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
		Me.AutoSize = True
		Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
		Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.vbFixedSingle
		Me.ClientSize = New System.Drawing.Size(649, 318)
		Me.Controls.Add(Me.CRTBAR1)
		Me.Controls.Add(Me.picTitulo)
		Me.Controls.Add(Me.SSTab1)
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Location = New System.Drawing.Point(0, 4)
		Me.MaxButton = False
		Me.MinButton = False
		Me.MinimizeBox = False
		Me.Name = "f77CadCustoAcidente"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
		Me.Text = "Edição de Custos"
		CType(Me.picTitulo, System.ComponentModel.ISupportInitialize).EndInit()
		Me.picTitulo.ResumeLayout(False)
		Me.picTitulo.PerformLayout()
		CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.SSTab1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.SSTab1.ResumeLayout(False)
		Me.SSTab1_TabPage0.ResumeLayout(False)
		CType(Me.grGrid, System.ComponentModel.ISupportInitialize).EndInit()
		Me.SSTab1_TabPage1.ResumeLayout(False)
		Me.SSTab1_TabPage1.PerformLayout()
		CType(Me.PL1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)

	End Sub
	Public WithEvents picTitulo As VBLibrary.VB6PictureBox
	Public WithEvents lblTitulo As VBLibrary.VB6Label
	Public WithEvents lblSubtitulo As VBLibrary.VB6Label
	Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
	Public WithEvents SSTab1 As VBLibrary.VB6SSTab
	Public WithEvents SSTab1_TabPage0 As System.Windows.Forms.TabPage
	Public WithEvents grGrid As VBLibrary.VB6MSFlexGrid
	Public WithEvents SSTab1_TabPage1 As System.Windows.Forms.TabPage
	Public WithEvents Label3 As VBLibrary.VB6Label
	Public WithEvents lblDataIni As VBLibrary.VB6Label
	Public WithEvents lblCodigoCusto As VBLibrary.VB6Label
	Public WithEvents PL1 As CRPLst80.PL
	Public WithEvents txeDataOcorrencia As VBLibrary.VB6MaskEdBox
	Public WithEvents txCodigoCusto As VBLibrary.VB6TextBox
	Public WithEvents txValorCusto As VBLibrary.VB6MaskEdBox
	Public WithEvents cmdCodigoCusto As VBLibrary.VB6CommandButton
#End Region
End Class
