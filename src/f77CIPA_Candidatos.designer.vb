Imports VBLibrary

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class f77CIPA_Candidatos
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
        InitializeComponents()
	End Sub
    <System.Diagnostics.DebuggerNonUserCode()> Protected Overrides Sub InitializeComponents()
        MyBase.ObjectIsInitializing = True
        InitializeComponent()
        MyBase.ObjectIsInitializing = False
    End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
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
	Public WithEvents Picture1 As VB6PictureBox
	Public WithEvents Label4 As VB6Label
	Public WithEvents Label2 As VB6Label
    Public WithEvents stBar As VB6StatusBar
    Public WithEvents grid As VB6MSFlexGrid
    Public WithEvents frMembro As VB6Frame
    Public WithEvents Frame2 As VB6Frame
    Public WithEvents optEleito As VB6OptionButton
    Public WithEvents optInscrito As VB6OptionButton
    Public WithEvents Frame1 As VB6Frame
    Public WithEvents txtNumero As VB6TextBox
    Public WithEvents txtVotos As VB6TextBox
    Public WithEvents txtDataFimEstab As VB6MaskEdBox
    Public WithEvents txtDataIniEstab As VB6MaskEdBox
    Public WithEvents Label6 As VB6Label
    Public WithEvents Label7 As VB6Label
    Public WithEvents Label5 As VB6Label
    Public WithEvents Label3 As VB6Label
    Public WithEvents CRMATR1 As CRSelMat80.CRMATR
    Public WithEvents txObserv As VB6TextBox
    Public WithEvents Label1 As VB6Label
    Public WithEvents PL1 As CRPLst80.PL
    Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
    Public WithEvents stBar_Control As System.Windows.Forms.StatusStrip ' Ajustado de forma | 13/04/10
    Public WithEvents stBar_Panel1 As System.Windows.Forms.ToolStripStatusLabel ' Ajustado de forma | 13/04/10
    Public WithEvents stBar_Panel2 As System.Windows.Forms.ToolStripStatusLabel ' Ajustado de forma | 13/04/10
    Public WithEvents stBar_Panel3 As System.Windows.Forms.ToolStripStatusLabel ' Ajustado de forma | 13/04/10
    Public WithEvents stBar_Panel4 As System.Windows.Forms.ToolStripStatusLabel ' Ajustado de forma | 13/04/10

    '-- **** AVISO **** --
    '-- Ajustes de Controles: ------ ------
    '-- StatusBar: stBar ===> Ajustado de forma | Conversão: stBar_Control(VB6StatusBar => StatusStrip)
    '-- Panel: stBar.Panels( 1 ) ===> Ajustado de forma | Conversão: stBar_Panel1(VB6Panel => ToolStripStatusLabel)
    '-- Panel: stBar.Panels( 2 ) ===> Ajustado de forma | Conversão: stBar_Panel2(VB6Panel => ToolStripStatusLabel)
    '-- Panel: stBar.Panels( 3 ) ===> Ajustado de forma | Conversão: stBar_Panel3(VB6Panel => ToolStripStatusLabel)
    '-- Panel: stBar.Panels( 4 ) ===> Ajustado de forma | Conversão: stBar_Panel4(VB6Panel => ToolStripStatusLabel)
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f77CIPA_Candidatos))
        Me.Picture1 = New VB6PictureBox
        Me.Label2 = New VB6Label
        Me.Label4 = New VB6Label
        Me.stBar = New VB6StatusBar
        Me.stBar_Control = New System.Windows.Forms.StatusStrip
        Me.stBar_Panel1 = New System.Windows.Forms.ToolStripStatusLabel
        Me.stBar_Panel2 = New System.Windows.Forms.ToolStripStatusLabel
        Me.stBar_Panel3 = New System.Windows.Forms.ToolStripStatusLabel
        Me.stBar_Panel4 = New System.Windows.Forms.ToolStripStatusLabel
        Me.grid = New VB6MSFlexGrid
        Me.frMembro = New VB6Frame
        Me.Frame2 = New VB6Frame
        Me.optEleito = New VB6OptionButton
        Me.optInscrito = New VB6OptionButton
        Me.Frame1 = New VB6Frame
        Me.txtNumero = New VB6TextBox
        Me.txtVotos = New VB6TextBox
        Me.txtDataFimEstab = New VB6MaskEdBox
        Me.txtDataIniEstab = New VB6MaskEdBox
        Me.Label6 = New VB6Label
        Me.Label7 = New VB6Label
        Me.Label5 = New VB6Label
        Me.Label3 = New VB6Label
        Me.CRMATR1 = New CRSelMat80.CRMATR
        Me.txObserv = New VB6TextBox
        Me.Label1 = New VB6Label
        Me.PL1 = New CRPLst80.PL
        Me.CRTBAR1 = New CRToolBar80.CRTBAR
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Picture1.SuspendLayout()
        CType(Me.stBar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.stBar_Control.SuspendLayout()
        CType(Me.grid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.frMembro.SuspendLayout()
        Me.Frame2.SuspendLayout()
        Me.Frame1.SuspendLayout()
        CType(Me.CRMATR1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PL1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Picture1
        '
        Me.Picture1.AutoRedraw = True
        Me.Picture1.AutoSize = True
        Me.Picture1.BackColor = System.Drawing.SystemColors.Window
        Me.Picture1.BorderStyle = VB6BorderStyleConstants.vbFixedSingle
        Me.Picture1.Controls.Add(Me.Label2)
        Me.Picture1.Controls.Add(Me.Label4)
        Me.Picture1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Picture1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Picture1.Location = New System.Drawing.Point(0, 0)
        Me.Picture1.Name = "Picture1"
        Me.Picture1.Size = New System.Drawing.Size(545, 49)
        Me.Picture1.TabIndex = 12
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.BackStyle = VB6BackStyleConstants.vbTransparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(8, 4)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(120, 13)
        Me.Label2.TabIndex = 13
        Me.Label2.Text = "Candidatos da CIPA"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.BackStyle = VB6BackStyleConstants.vbTransparent
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(24, 24)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(164, 13)
        Me.Label4.TabIndex = 14
        Me.Label4.Text = "Cadastro de candidatos da CIPA."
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
        Me.stBar_Control.Size = New System.Drawing.Size(545, 22)
        Me.stBar_Control.SizingGrip = False
        Me.stBar_Control.TabIndex = 11
        '
        'stBar_Panel1
        '
        Me.stBar_Panel1.AutoSize = False
        Me.stBar_Panel1.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
                    Or  System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
                    Or  System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides) 
        Me.stBar_Panel1.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me.stBar_Panel1.DoubleClickEnabled = True
        Me.stBar_Panel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stBar_Panel1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.stBar_Panel1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.stBar_Panel1.Name = "stBar_Panel1"
        Me.stBar_Panel1.Size = New System.Drawing.Size(98, 17)
        Me.stBar_Panel1.Tag = "MinWidth" & Global.Microsoft.VisualBasic.ChrW(13) & "1200" & Global.Microsoft.VisualBasic.ChrW(10)
        Me.stBar_Panel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.stBar_Panel1.ToolTipText = "Código da CIPA"
        '
        'stBar_Panel2
        '
        Me.stBar_Panel2.AutoSize = False
        Me.stBar_Panel2.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
                    Or  System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
                    Or  System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides) 
        Me.stBar_Panel2.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me.stBar_Panel2.DoubleClickEnabled = True
        Me.stBar_Panel2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stBar_Panel2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.stBar_Panel2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.stBar_Panel2.Name = "stBar_Panel2"
        Me.stBar_Panel2.Size = New System.Drawing.Size(98, 17)
        Me.stBar_Panel2.Tag = "AutoSize" & Global.Microsoft.VisualBasic.ChrW(13) & "1" & Global.Microsoft.VisualBasic.ChrW(10)
        Me.stBar_Panel2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.stBar_Panel2.ToolTipText = "Nome da CIPA"
        '
        'stBar_Panel3
        '
        Me.stBar_Panel3.AutoSize = False
        Me.stBar_Panel3.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
                    Or  System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
                    Or  System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides) 
        Me.stBar_Panel3.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me.stBar_Panel3.DoubleClickEnabled = True
        Me.stBar_Panel3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stBar_Panel3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.stBar_Panel3.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.stBar_Panel3.Name = "stBar_Panel3"
        Me.stBar_Panel3.Size = New System.Drawing.Size(98, 17)
        Me.stBar_Panel3.Tag = "MinWidth" & Global.Microsoft.VisualBasic.ChrW(13) & "1200" & Global.Microsoft.VisualBasic.ChrW(10)
        Me.stBar_Panel3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.stBar_Panel3.ToolTipText = "Data de Início"
        '
        'stBar_Panel4
        '
        Me.stBar_Panel4.AutoSize = False
        Me.stBar_Panel4.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
                    Or  System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
                    Or  System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides) 
        Me.stBar_Panel4.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me.stBar_Panel4.DoubleClickEnabled = True
        Me.stBar_Panel4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stBar_Panel4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.stBar_Panel4.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.stBar_Panel4.Name = "stBar_Panel4"
        Me.stBar_Panel4.Size = New System.Drawing.Size(98, 17)
        Me.stBar_Panel4.Tag = "MinWidth" & Global.Microsoft.VisualBasic.ChrW(13) & "1200" & Global.Microsoft.VisualBasic.ChrW(10)
        Me.stBar_Panel4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.stBar_Panel4.ToolTipText = "Data de Término"
        '
        'grid
        '
        Me.grid.AllowBigSelection = False
        Me.grid.AllowUserResizing = MSFlexGridLib.AllowUserResizeSettings.flexResizeColumns
        Me.grid.Appearance = MSFlexGridLib.AppearanceSettings.flexFlat
        Me.grid.BackColorBkg = System.Drawing.Color.Empty
        Me.grid.BackColorFixed = System.Drawing.Color.Empty
        Me.grid.BackColorSel = System.Drawing.Color.Empty
        Me.grid.BorderStyle = MSFlexGridLib.BorderStyleSettings.flexBorderNone
        Me.grid.FixedCols = 0
        Me.grid.FocusRect = MSFlexGridLib.FocusRectSettings.flexFocusNone
        Me.grid.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grid.ForeColorFixed = System.Drawing.Color.Empty
        Me.grid.ForeColorSel = System.Drawing.Color.Empty
        Me.grid.FormatString = Nothing
        Me.grid.GridColor = System.Drawing.Color.Empty
        Me.grid.GridColorFixed = System.Drawing.Color.Empty
        Me.grid.GridLines = MSFlexGridLib.GridLineSettings.flexGridNone
        Me.grid.GridLinesFixed = MSFlexGridLib.GridLineSettings.flexGridNone
        Me.grid.GridLineWidth = 0S
        Me.grid.HighLight = MSFlexGridLib.HighLightSettings.flexHighlightNever
        Me.grid.Location = New System.Drawing.Point(8, 112)
        Me.grid.Name = "grid"
        Me.grid.Redraw = False
        Me.grid.ScrollBars = MSFlexGridLib.ScrollBarsSettings.flexScrollBarVertical
        Me.grid.SelectionMode = MSFlexGridLib.SelectionModeSettings.flexSelectionByRow
        Me.grid.Size = New System.Drawing.Size(529, 101)
        Me.grid.TabIndex = 3
        '
        'frMembro
        '
        Me.frMembro.BackColor = System.Drawing.SystemColors.Control
        Me.frMembro.Controls.Add(Me.Frame2)
        Me.frMembro.Controls.Add(Me.Frame1)
        Me.frMembro.Controls.Add(Me.CRMATR1)
        Me.frMembro.Controls.Add(Me.txObserv)
        Me.frMembro.Controls.Add(Me.Label1)
        Me.frMembro.Enabled = False
        Me.frMembro.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frMembro.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frMembro.Location = New System.Drawing.Point(8, 220)
        Me.frMembro.Name = "frMembro"
        Me.frMembro.Size = New System.Drawing.Size(529, 227)
        Me.frMembro.TabIndex = 0
        Me.frMembro.TabStop = False
        Me.frMembro.Text = "Dados do Candidato"
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.optEleito)
        Me.Frame2.Controls.Add(Me.optInscrito)
        Me.Frame2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(435, 150)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Size = New System.Drawing.Size(83, 62)
        Me.Frame2.TabIndex = 20
        Me.Frame2.TabStop = False
        Me.Frame2.Text = "Situação"
        '
        'optEleito
        '
        Me.optEleito.BackColor = System.Drawing.SystemColors.Control
        Me.optEleito.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optEleito.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optEleito.Location = New System.Drawing.Point(5, 40)
        Me.optEleito.Name = "optEleito"
        Me.optEleito.Size = New System.Drawing.Size(71, 16)
        Me.optEleito.TabIndex = 10
        Me.optEleito.TabStop = True
        Me.optEleito.Text = "Eleito"
        Me.optEleito.UseVisualStyleBackColor = False
        '
        'optInscrito
        '
        Me.optInscrito.BackColor = System.Drawing.SystemColors.Control
        Me.optInscrito.Checked = True
        Me.optInscrito.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optInscrito.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optInscrito.Location = New System.Drawing.Point(5, 20)
        Me.optInscrito.Name = "optInscrito"
        Me.optInscrito.Size = New System.Drawing.Size(71, 16)
        Me.optInscrito.TabIndex = 9
        Me.optInscrito.TabStop = True
        Me.optInscrito.Text = "Inscrito"
        Me.optInscrito.UseVisualStyleBackColor = False
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.txtNumero)
        Me.Frame1.Controls.Add(Me.txtVotos)
        Me.Frame1.Controls.Add(Me.txtDataFimEstab)
        Me.Frame1.Controls.Add(Me.txtDataIniEstab)
        Me.Frame1.Controls.Add(Me.Label6)
        Me.Frame1.Controls.Add(Me.Label7)
        Me.Frame1.Controls.Add(Me.Label5)
        Me.Frame1.Controls.Add(Me.Label3)
        Me.Frame1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(12, 95)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Size = New System.Drawing.Size(506, 46)
        Me.Frame1.TabIndex = 16
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Dados da Eleição"
        '
        'txtNumero
        '
        Me.txtNumero.BackColor = System.Drawing.SystemColors.Menu
        Me.txtNumero.Enabled = False
        Me.txtNumero.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNumero.Location = New System.Drawing.Point(51, 20)
        Me.txtNumero.Name = "txtNumero"
        Me.txtNumero.Size = New System.Drawing.Size(26, 20)
        Me.txtNumero.TabIndex = 4
        Me.txtNumero.TabStop = False
        Me.txtNumero.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtVotos
        '
        Me.txtVotos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVotos.Location = New System.Drawing.Point(465, 18)
        Me.txtVotos.Name = "txtVotos"
        Me.txtVotos.Size = New System.Drawing.Size(31, 20)
        Me.txtVotos.TabIndex = 7
        Me.txtVotos.TabStop = False
        '
        'txtDataFimEstab
        '
        Me.txtDataFimEstab.ClipMode = MSMask.ClipModeConstants.mskExcludeLiterals
        Me.txtDataFimEstab.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.txtDataFimEstab.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDataFimEstab.HidePromptOnLeave = True
        Me.txtDataFimEstab.Location = New System.Drawing.Point(346, 18)
        Me.txtDataFimEstab.Mask = "##/##/####"
        Me.txtDataFimEstab.Name = "txtDataFimEstab"
        Me.txtDataFimEstab.ResetOnPrompt = False
        Me.txtDataFimEstab.ResetOnSpace = False
        Me.txtDataFimEstab.Size = New System.Drawing.Size(77, 20)
        Me.txtDataFimEstab.TabIndex = 6
        Me.txtDataFimEstab.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'txtDataIniEstab
        '
        Me.txtDataIniEstab.ClipMode = MSMask.ClipModeConstants.mskExcludeLiterals
        Me.txtDataIniEstab.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.txtDataIniEstab.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDataIniEstab.HidePromptOnLeave = True
        Me.txtDataIniEstab.Location = New System.Drawing.Point(179, 18)
        Me.txtDataIniEstab.Mask = "##/##/####"
        Me.txtDataIniEstab.Name = "txtDataIniEstab"
        Me.txtDataIniEstab.ResetOnPrompt = False
        Me.txtDataIniEstab.ResetOnSpace = False
        Me.txtDataIniEstab.Size = New System.Drawing.Size(77, 20)
        Me.txtDataIniEstab.TabIndex = 5
        Me.txtDataIniEstab.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(3, 23)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(44, 13)
        Me.Label6.TabIndex = 21
        Me.Label6.Text = "Número"
        '
        'Label7
        '
        Me.Label7.Appearance = VB6AppearanceConstants.vbFlat
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.SystemColors.Window
        Me.Label7.BackStyle = VB6BackStyleConstants.vbTransparent
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label7.Location = New System.Drawing.Point(259, 21)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(83, 13)
        Me.Label7.TabIndex = 19
        Me.Label7.Text = "Fim Estabilidade"
        '
        'Label5
        '
        Me.Label5.Appearance = VB6AppearanceConstants.vbFlat
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.BackStyle = VB6BackStyleConstants.vbTransparent
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label5.Location = New System.Drawing.Point(83, 21)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(92, 13)
        Me.Label5.TabIndex = 18
        Me.Label5.Text = "Inicio Estabilidade"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(428, 21)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(34, 13)
        Me.Label3.TabIndex = 17
        Me.Label3.Text = "Votos"
        '
        'CRMATR1
        '
        Me.CRMATR1.BackColor = System.Drawing.SystemColors.Control
        Me.CRMATR1.BackStyle = VB6BackStyleConstants.vbTransparent
        Me.CRMATR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CRMATR1.Location = New System.Drawing.Point(7, 16)
        Me.CRMATR1.MaximumSize = New System.Drawing.Size(694, 98)
        Me.CRMATR1.MinimumSize = New System.Drawing.Size(414, 76)
        Me.CRMATR1.Name = "CRMATR1"
        Me.CRMATR1.ScaleMode = VBRUN.ScaleModeConstants.vbPixels
        Me.CRMATR1.Size = New System.Drawing.Size(512, 76)
        Me.CRMATR1.TabIndex = 2
        '
        'txObserv
        '
        Me.txObserv.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txObserv.Location = New System.Drawing.Point(12, 169)
        Me.txObserv.MaxLength = 250
        Me.txObserv.Multiline = True
        Me.txObserv.Name = "txObserv"
        Me.txObserv.ScrollBars = VBRUN.ScrollBarConstants.vbVertical
        Me.txObserv.Size = New System.Drawing.Size(415, 41)
        Me.txObserv.TabIndex = 8
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(9, 153)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(65, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Observação"
        '
        'PL1
        '
        Me.PL1.BackColor = System.Drawing.SystemColors.Control
        Me.PL1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PL1.InvisibleAtRuntime = True
        Me.PL1.KeyPreview = True
        Me.PL1.Location = New System.Drawing.Point(524, 208)
        Me.PL1.Name = "PL1"
        Me.PL1.Size = New System.Drawing.Size(22, 22)
        Me.PL1.TabIndex = 14
        '
        'CRTBAR1
        '
        Me.CRTBAR1.Align = VBRUN.AlignConstants.vbAlignTop
        Me.CRTBAR1.BackColor = System.Drawing.SystemColors.Control
        Me.CRTBAR1.Dock = System.Windows.Forms.DockStyle.Top
        Me.CRTBAR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CRTBAR1.Location = New System.Drawing.Point(0, 49)
        Me.CRTBAR1.Name = "CRTBAR1"
        Me.CRTBAR1.Size = New System.Drawing.Size(545, 39)
        Me.CRTBAR1.TabIndex = 15
        '
        'f77CIPA_Candidatos
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BorderStyle = VBRUN.FormBorderStyleConstants.vbFixedSingle
        Me.ClientSize = New System.Drawing.Size(545, 456)
        Me.Controls.Add(Me.stBar_Control)
        Me.Controls.Add(Me.stBar)
        Me.Controls.Add(Me.CRTBAR1)
        Me.Controls.Add(Me.Picture1)
        Me.Controls.Add(Me.grid)
        Me.Controls.Add(Me.frMembro)
        Me.Controls.Add(Me.PL1)
        Me.HelpContextID = 70110100
        Me.Icon = CType(resources.GetObject("$this.Icon"),System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(316, 128)
        Me.MaxButton = False
        Me.MinButton = False
        Me.MinimizeBox = False
        Me.Name = "f77CIPA_Candidatos"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Cadastros da CIPA"
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Picture1.ResumeLayout(false)
        Me.Picture1.PerformLayout
        CType(Me.stBar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.stBar_Control.ResumeLayout(false)
        Me.stBar_Control.PerformLayout
        CType(Me.grid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frMembro.ResumeLayout(false)
        Me.frMembro.PerformLayout
        Me.Frame2.ResumeLayout(false)
        Me.Frame1.ResumeLayout(false)
        Me.Frame1.PerformLayout
        CType(Me.CRMATR1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PL1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(false)
        Me.PerformLayout

End Sub
#End Region 
End Class
