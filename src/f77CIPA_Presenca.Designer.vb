<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class f77CIPA_Presenca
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

    Public WithEvents frmMembro As VBLibrary.VB6Frame
    Public WithEvents grdMembros As VBLibrary.VB6MSFlexGrid
    Public WithEvents frmReunioes As VBLibrary.VB6Frame
    Public WithEvents grid As VBLibrary.VB6MSFlexGrid
    Public WithEvents Picture1 As VBLibrary.VB6PictureBox
    Public WithEvents Label4 As VBLibrary.VB6Label
    Public WithEvents Label2 As VBLibrary.VB6Label
    Public WithEvents stBar As VBLibrary.VB6StatusBar
    Public WithEvents frmReuOrd As VBLibrary.VB6Frame
    Public WithEvents frmPresente As VBLibrary.VB6Frame
    Public WithEvents optPresenteNao As VBLibrary.VB6OptionButton
    Public WithEvents optPresenteSim As VBLibrary.VB6OptionButton
    Public WithEvents txtJustObs As VBLibrary.VB6TextBox
    Public WithEvents frmJustificativa As VBLibrary.VB6Frame
    Public WithEvents optJustificaSim As VBLibrary.VB6OptionButton
    Public WithEvents optJustificaNao As VBLibrary.VB6OptionButton
    Public WithEvents Frame3 As VBLibrary.VB6Frame
    Public WithEvents txtMembro As VBLibrary.VB6TextBox
    Public WithEvents txtNro As VBLibrary.VB6TextBox
    Public WithEvents txtDescricao As VBLibrary.VB6TextBox
    Public WithEvents txtDtReuRealizada As VBLibrary.VB6MaskEdBox
    Public WithEvents Label1 As VBLibrary.VB6Label
    Public WithEvents Label5 As VBLibrary.VB6Label
    Public WithEvents Label3 As VBLibrary.VB6Label
    Public WithEvents Label6 As VBLibrary.VB6Label
    Public WithEvents PL1 As CRPLst80.PL
    Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
    Public WithEvents stBar_Control As System.Windows.Forms.StatusStrip
    Public WithEvents stBar_Panel1 As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents stBar_Panel2 As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents stBar_Panel3 As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents stBar_Panel4 As System.Windows.Forms.ToolStripStatusLabel

    'NOTA: O procedimento a seguir é exigido pelo Windows Form Designer
    'Ele pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f77CIPA_Presenca))
        Me.frmMembro = New VBLibrary.VB6Frame()
        Me.grdMembros = New VBLibrary.VB6MSFlexGrid()
        Me.frmReunioes = New VBLibrary.VB6Frame()
        Me.grid = New VBLibrary.VB6MSFlexGrid()
        Me.Picture1 = New VBLibrary.VB6PictureBox()
        Me.Label2 = New VBLibrary.VB6Label()
        Me.Label4 = New VBLibrary.VB6Label()
        Me.stBar = New VBLibrary.VB6StatusBar()
        Me.stBar_Control = New System.Windows.Forms.StatusStrip()
        Me.stBar_Panel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.stBar_Panel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.stBar_Panel3 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.stBar_Panel4 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.frmReuOrd = New VBLibrary.VB6Frame()
        Me.frmPresente = New VBLibrary.VB6Frame()
        Me.optPresenteNao = New VBLibrary.VB6OptionButton()
        Me.optPresenteSim = New VBLibrary.VB6OptionButton()
        Me.txtJustObs = New VBLibrary.VB6TextBox()
        Me.frmJustificativa = New VBLibrary.VB6Frame()
        Me.optJustificaSim = New VBLibrary.VB6OptionButton()
        Me.optJustificaNao = New VBLibrary.VB6OptionButton()
        Me.Frame3 = New VBLibrary.VB6Frame()
        Me.txtMembro = New VBLibrary.VB6TextBox()
        Me.txtNro = New VBLibrary.VB6TextBox()
        Me.txtDescricao = New VBLibrary.VB6TextBox()
        Me.txtDtReuRealizada = New VBLibrary.VB6MaskEdBox()
        Me.Label1 = New VBLibrary.VB6Label()
        Me.Label5 = New VBLibrary.VB6Label()
        Me.Label3 = New VBLibrary.VB6Label()
        Me.Label6 = New VBLibrary.VB6Label()
        Me.PL1 = New CRPLst80.PL()
        Me.CRTBAR1 = New CRToolBar80.CRTBAR()
        Me.frmMembro.SuspendLayout()
        CType(Me.grdMembros, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.frmReunioes.SuspendLayout()
        CType(Me.grid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Picture1.SuspendLayout()
        CType(Me.stBar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.stBar_Control.SuspendLayout()
        Me.frmReuOrd.SuspendLayout()
        Me.frmPresente.SuspendLayout()
        Me.frmJustificativa.SuspendLayout()
        Me.Frame3.SuspendLayout()
        CType(Me.PL1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'frmMembro
        '
        Me.frmMembro.BackColor = System.Drawing.SystemColors.Control
        Me.frmMembro.Controls.Add(Me.grdMembros)
        Me.frmMembro.Enabled = False
        Me.frmMembro.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frmMembro.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frmMembro.Location = New System.Drawing.Point(380, 115)
        Me.frmMembro.Name = "frmMembro"
        Me.frmMembro.Size = New System.Drawing.Size(441, 246)
        Me.frmMembro.TabIndex = 22
        Me.frmMembro.TabStop = False
        Me.frmMembro.Text = "Membros da CIPA"
        '
        'grdMembros
        '
        Me.grdMembros.AllowBigSelection = False
        Me.grdMembros.AllowUserResizing = VBLibrary.MSFlexGridLib.AllowUserResizeSettings.flexResizeColumns
        Me.grdMembros.Appearance = VBLibrary.MSFlexGridLib.AppearanceSettings.flexFlat
        Me.grdMembros.BackColorBkg = System.Drawing.Color.Empty
        Me.grdMembros.BackColorFixed = System.Drawing.Color.Empty
        Me.grdMembros.BackColorSel = System.Drawing.Color.Empty
        Me.grdMembros.BorderStyle = VBLibrary.MSFlexGridLib.BorderStyleSettings.flexBorderNone
        Me.grdMembros.FixedCols = 0
        Me.grdMembros.FocusRect = VBLibrary.MSFlexGridLib.FocusRectSettings.flexFocusNone
        Me.grdMembros.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grdMembros.ForeColorFixed = System.Drawing.Color.Empty
        Me.grdMembros.ForeColorSel = System.Drawing.Color.Empty
        Me.grdMembros.FormatString = Nothing
        Me.grdMembros.GridColor = System.Drawing.Color.Empty
        Me.grdMembros.GridColorFixed = System.Drawing.Color.Empty
        Me.grdMembros.GridLines = VBLibrary.MSFlexGridLib.GridLineSettings.flexGridNone
        Me.grdMembros.GridLinesFixed = VBLibrary.MSFlexGridLib.GridLineSettings.flexGridNone
        Me.grdMembros.GridLineWidth = CType(0, Short)
        Me.grdMembros.HighLight = VBLibrary.MSFlexGridLib.HighLightSettings.flexHighlightNever
        Me.grdMembros.Location = New System.Drawing.Point(10, 20)
        Me.grdMembros.Name = "grdMembros"
        Me.grdMembros.Redraw = False
        Me.grdMembros.ScrollBars = VBLibrary.MSFlexGridLib.ScrollBarsSettings.flexScrollBarVertical
        Me.grdMembros.SelectionMode = VBLibrary.MSFlexGridLib.SelectionModeSettings.flexSelectionByRow
        Me.grdMembros.Size = New System.Drawing.Size(419, 216)
        Me.grdMembros.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.grdMembros, "Para marcar PRESENÇA utilize o duplo clique na linha, para AUSÊNCIA utilize os ca" & _
        "mpos abaixo...")
        '
        'frmReunioes
        '
        Me.frmReunioes.BackColor = System.Drawing.SystemColors.Control
        Me.frmReunioes.Controls.Add(Me.grid)
        Me.frmReunioes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frmReunioes.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frmReunioes.Location = New System.Drawing.Point(5, 115)
        Me.frmReunioes.Name = "frmReunioes"
        Me.frmReunioes.Size = New System.Drawing.Size(366, 246)
        Me.frmReunioes.TabIndex = 21
        Me.frmReunioes.TabStop = False
        Me.frmReunioes.Text = "Reuniões Realizadas"
        '
        'grid
        '
        Me.grid.AllowBigSelection = False
        Me.grid.AllowUserResizing = VBLibrary.MSFlexGridLib.AllowUserResizeSettings.flexResizeColumns
        Me.grid.Appearance = VBLibrary.MSFlexGridLib.AppearanceSettings.flexFlat
        Me.grid.BackColorBkg = System.Drawing.Color.Empty
        Me.grid.BackColorFixed = System.Drawing.Color.Empty
        Me.grid.BackColorSel = System.Drawing.Color.Empty
        Me.grid.BorderStyle = VBLibrary.MSFlexGridLib.BorderStyleSettings.flexBorderNone
        Me.grid.FixedCols = 0
        Me.grid.FocusRect = VBLibrary.MSFlexGridLib.FocusRectSettings.flexFocusNone
        Me.grid.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grid.ForeColorFixed = System.Drawing.Color.Empty
        Me.grid.ForeColorSel = System.Drawing.Color.Empty
        Me.grid.FormatString = Nothing
        Me.grid.GridColor = System.Drawing.Color.Empty
        Me.grid.GridColorFixed = System.Drawing.Color.Empty
        Me.grid.GridLines = VBLibrary.MSFlexGridLib.GridLineSettings.flexGridNone
        Me.grid.GridLinesFixed = VBLibrary.MSFlexGridLib.GridLineSettings.flexGridNone
        Me.grid.GridLineWidth = CType(0, Short)
        Me.grid.HighLight = VBLibrary.MSFlexGridLib.HighLightSettings.flexHighlightNever
        Me.grid.Location = New System.Drawing.Point(10, 20)
        Me.grid.Name = "grid"
        Me.grid.Redraw = False
        Me.grid.ScrollBars = VBLibrary.MSFlexGridLib.ScrollBarsSettings.flexScrollBarVertical
        Me.grid.SelectionMode = VBLibrary.MSFlexGridLib.SelectionModeSettings.flexSelectionByRow
        Me.grid.Size = New System.Drawing.Size(344, 216)
        Me.grid.TabIndex = 1
        '
        'Picture1
        '
        Me.Picture1.AutoRedraw = True
        Me.Picture1.AutoSize = True
        Me.Picture1.BackColor = System.Drawing.SystemColors.Window
        Me.Picture1.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbFixedSingle
        Me.Picture1.Controls.Add(Me.Label2)
        Me.Picture1.Controls.Add(Me.Label4)
        Me.Picture1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Picture1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Picture1.Location = New System.Drawing.Point(0, 0)
        Me.Picture1.Name = "Picture1"
        Me.Picture1.Size = New System.Drawing.Size(826, 49)
        Me.Picture1.TabIndex = 13
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(8, 4)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(252, 13)
        Me.Label2.TabIndex = 14
        Me.Label2.Text = "Presença nas Reuniões Ordinárias da CIPA"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(24, 24)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(323, 13)
        Me.Label4.TabIndex = 15
        Me.Label4.Text = "Registra ou justifica participação nas Reuniões Ordinárias da CIPA."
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
        Me.stBar_Control.Size = New System.Drawing.Size(826, 22)
        Me.stBar_Control.SizingGrip = False
        Me.stBar_Control.TabIndex = 12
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
        Me.stBar_Panel1.Tag = "MinWidth" & Global.Microsoft.VisualBasic.ChrW(13) & "1200" & Global.Microsoft.VisualBasic.ChrW(10)
        Me.stBar_Panel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.stBar_Panel1.ToolTipText = "Código da CIPA"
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
        Me.stBar_Panel2.Tag = "AutoSize" & Global.Microsoft.VisualBasic.ChrW(13) & "1" & Global.Microsoft.VisualBasic.ChrW(10)
        Me.stBar_Panel2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.stBar_Panel2.ToolTipText = "Nome da CIPA"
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
        Me.stBar_Panel3.Tag = "MinWidth" & Global.Microsoft.VisualBasic.ChrW(13) & "1200" & Global.Microsoft.VisualBasic.ChrW(10)
        Me.stBar_Panel3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.stBar_Panel3.ToolTipText = "Data de Início"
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
        Me.stBar_Panel4.Tag = "MinWidth" & Global.Microsoft.VisualBasic.ChrW(13) & "1200" & Global.Microsoft.VisualBasic.ChrW(10)
        Me.stBar_Panel4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.stBar_Panel4.ToolTipText = "Data de Término"
        '
        'frmReuOrd
        '
        Me.frmReuOrd.BackColor = System.Drawing.SystemColors.Control
        Me.frmReuOrd.Controls.Add(Me.frmPresente)
        Me.frmReuOrd.Controls.Add(Me.txtJustObs)
        Me.frmReuOrd.Controls.Add(Me.frmJustificativa)
        Me.frmReuOrd.Controls.Add(Me.Frame3)
        Me.frmReuOrd.Enabled = False
        Me.frmReuOrd.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frmReuOrd.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frmReuOrd.Location = New System.Drawing.Point(5, 370)
        Me.frmReuOrd.Name = "frmReuOrd"
        Me.frmReuOrd.Size = New System.Drawing.Size(814, 167)
        Me.frmReuOrd.TabIndex = 0
        Me.frmReuOrd.TabStop = False
        Me.frmReuOrd.Text = "Presença na Reunião Ordinária da CIPA"
        '
        'frmPresente
        '
        Me.frmPresente.BackColor = System.Drawing.SystemColors.Control
        Me.frmPresente.Controls.Add(Me.optPresenteNao)
        Me.frmPresente.Controls.Add(Me.optPresenteSim)
        Me.frmPresente.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frmPresente.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frmPresente.Location = New System.Drawing.Point(725, 20)
        Me.frmPresente.Name = "frmPresente"
        Me.frmPresente.Size = New System.Drawing.Size(81, 66)
        Me.frmPresente.TabIndex = 25
        Me.frmPresente.TabStop = False
        Me.frmPresente.Text = "Presente?"
        '
        'optPresenteNao
        '
        Me.optPresenteNao.BackColor = System.Drawing.SystemColors.Control
        Me.optPresenteNao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optPresenteNao.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optPresenteNao.Location = New System.Drawing.Point(15, 37)
        Me.optPresenteNao.Name = "optPresenteNao"
        Me.optPresenteNao.Size = New System.Drawing.Size(51, 17)
        Me.optPresenteNao.TabIndex = 8
        Me.optPresenteNao.TabStop = True
        Me.optPresenteNao.Text = "Não"
        Me.optPresenteNao.UseVisualStyleBackColor = False
        '
        'optPresenteSim
        '
        Me.optPresenteSim.BackColor = System.Drawing.SystemColors.Control
        Me.optPresenteSim.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optPresenteSim.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optPresenteSim.Location = New System.Drawing.Point(15, 17)
        Me.optPresenteSim.Name = "optPresenteSim"
        Me.optPresenteSim.Size = New System.Drawing.Size(46, 17)
        Me.optPresenteSim.TabIndex = 7
        Me.optPresenteSim.TabStop = True
        Me.optPresenteSim.Text = "Sim"
        Me.optPresenteSim.UseVisualStyleBackColor = False
        '
        'txtJustObs
        '
        Me.txtJustObs.Enabled = False
        Me.txtJustObs.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtJustObs.Location = New System.Drawing.Point(100, 95)
        Me.txtJustObs.MaxLength = 999
        Me.txtJustObs.Multiline = True
        Me.txtJustObs.Name = "txtJustObs"
        Me.txtJustObs.ScrollBars = VBLibrary.VBRUN.ScrollBarConstants.vbVertical
        Me.txtJustObs.Size = New System.Drawing.Size(705, 61)
        Me.txtJustObs.TabIndex = 11
        '
        'frmJustificativa
        '
        Me.frmJustificativa.BackColor = System.Drawing.SystemColors.Control
        Me.frmJustificativa.Controls.Add(Me.optJustificaSim)
        Me.frmJustificativa.Controls.Add(Me.optJustificaNao)
        Me.frmJustificativa.Enabled = False
        Me.frmJustificativa.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frmJustificativa.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frmJustificativa.Location = New System.Drawing.Point(10, 90)
        Me.frmJustificativa.Name = "frmJustificativa"
        Me.frmJustificativa.Size = New System.Drawing.Size(82, 66)
        Me.frmJustificativa.TabIndex = 20
        Me.frmJustificativa.TabStop = False
        Me.frmJustificativa.Text = "Justificativa?"
        '
        'optJustificaSim
        '
        Me.optJustificaSim.BackColor = System.Drawing.SystemColors.Control
        Me.optJustificaSim.Enabled = False
        Me.optJustificaSim.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optJustificaSim.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optJustificaSim.Location = New System.Drawing.Point(15, 17)
        Me.optJustificaSim.Name = "optJustificaSim"
        Me.optJustificaSim.Size = New System.Drawing.Size(46, 17)
        Me.optJustificaSim.TabIndex = 9
        Me.optJustificaSim.TabStop = True
        Me.optJustificaSim.Text = "Sim"
        Me.optJustificaSim.UseVisualStyleBackColor = False
        '
        'optJustificaNao
        '
        Me.optJustificaNao.BackColor = System.Drawing.SystemColors.Control
        Me.optJustificaNao.Enabled = False
        Me.optJustificaNao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optJustificaNao.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optJustificaNao.Location = New System.Drawing.Point(15, 37)
        Me.optJustificaNao.Name = "optJustificaNao"
        Me.optJustificaNao.Size = New System.Drawing.Size(51, 17)
        Me.optJustificaNao.TabIndex = 10
        Me.optJustificaNao.TabStop = True
        Me.optJustificaNao.Text = "Não"
        Me.optJustificaNao.UseVisualStyleBackColor = False
        '
        'Frame3
        '
        Me.Frame3.BackColor = System.Drawing.SystemColors.Control
        Me.Frame3.Controls.Add(Me.txtMembro)
        Me.Frame3.Controls.Add(Me.txtNro)
        Me.Frame3.Controls.Add(Me.txtDescricao)
        Me.Frame3.Controls.Add(Me.txtDtReuRealizada)
        Me.Frame3.Controls.Add(Me.Label1)
        Me.Frame3.Controls.Add(Me.Label5)
        Me.Frame3.Controls.Add(Me.Label3)
        Me.Frame3.Controls.Add(Me.Label6)
        Me.Frame3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame3.Location = New System.Drawing.Point(10, 20)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.Size = New System.Drawing.Size(706, 66)
        Me.Frame3.TabIndex = 17
        Me.Frame3.TabStop = False
        Me.Frame3.Text = "Descrição"
        '
        'txtMembro
        '
        Me.txtMembro.BackColor = System.Drawing.SystemColors.Menu
        Me.txtMembro.Enabled = False
        Me.txtMembro.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMembro.Location = New System.Drawing.Point(388, 30)
        Me.txtMembro.Name = "txtMembro"
        Me.txtMembro.Size = New System.Drawing.Size(303, 20)
        Me.txtMembro.TabIndex = 6
        Me.txtMembro.TabStop = False
        '
        'txtNro
        '
        Me.txtNro.BackColor = System.Drawing.SystemColors.Menu
        Me.txtNro.Enabled = False
        Me.txtNro.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNro.Location = New System.Drawing.Point(10, 30)
        Me.txtNro.Name = "txtNro"
        Me.txtNro.Size = New System.Drawing.Size(36, 20)
        Me.txtNro.TabIndex = 3
        Me.txtNro.TabStop = False
        Me.txtNro.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDescricao
        '
        Me.txtDescricao.BackColor = System.Drawing.SystemColors.Menu
        Me.txtDescricao.Enabled = False
        Me.txtDescricao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDescricao.Location = New System.Drawing.Point(55, 30)
        Me.txtDescricao.Name = "txtDescricao"
        Me.txtDescricao.Size = New System.Drawing.Size(231, 20)
        Me.txtDescricao.TabIndex = 4
        Me.txtDescricao.TabStop = False
        '
        'txtDtReuRealizada
        '
        Me.txtDtReuRealizada.BackColor = System.Drawing.SystemColors.Menu
        Me.txtDtReuRealizada.ClipMode = VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
        Me.txtDtReuRealizada.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.txtDtReuRealizada.Enabled = False
        Me.txtDtReuRealizada.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDtReuRealizada.HidePromptOnLeave = True
        Me.txtDtReuRealizada.Location = New System.Drawing.Point(295, 30)
        Me.txtDtReuRealizada.Mask = "##/##/####"
        Me.txtDtReuRealizada.Name = "txtDtReuRealizada"
        Me.txtDtReuRealizada.ResetOnPrompt = False
        Me.txtDtReuRealizada.ResetOnSpace = False
        Me.txtDtReuRealizada.Size = New System.Drawing.Size(87, 20)
        Me.txtDtReuRealizada.TabIndex = 5
        Me.txtDtReuRealizada.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'Label1
        '
        Me.Label1.Appearance = VBLibrary.VB6AppearanceConstants.vbFlat
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Window
        Me.Label1.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label1.Location = New System.Drawing.Point(384, 14)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(45, 13)
        Me.Label1.TabIndex = 24
        Me.Label1.Text = "Membro"
        '
        'Label5
        '
        Me.Label5.Appearance = VBLibrary.VB6AppearanceConstants.vbFlat
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label5.Location = New System.Drawing.Point(292, 14)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(30, 13)
        Me.Label5.TabIndex = 23
        Me.Label5.Text = "Data"
        '
        'Label3
        '
        Me.Label3.Appearance = VBLibrary.VB6AppearanceConstants.vbFlat
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Window
        Me.Label3.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label3.Location = New System.Drawing.Point(7, 14)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(27, 13)
        Me.Label3.TabIndex = 19
        Me.Label3.Text = "Nro."
        '
        'Label6
        '
        Me.Label6.Appearance = VBLibrary.VB6AppearanceConstants.vbFlat
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.SystemColors.Window
        Me.Label6.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label6.Location = New System.Drawing.Point(52, 14)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(55, 13)
        Me.Label6.TabIndex = 18
        Me.Label6.Text = "Descrição"
        '
        'PL1
        '
        Me.PL1.BackColor = System.Drawing.SystemColors.Control
        Me.PL1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PL1.InvisibleAtRuntime = True
        Me.PL1.KeyPreview = True
        Me.PL1.Location = New System.Drawing.Point(764, 348)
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
        Me.CRTBAR1.Size = New System.Drawing.Size(826, 39)
        Me.CRTBAR1.TabIndex = 16
        '
        'f77CIPA_Presenca
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.vbFixedSingle
        Me.ClientSize = New System.Drawing.Size(826, 542)
        Me.Controls.Add(Me.stBar_Control)
        Me.Controls.Add(Me.stBar)
        Me.Controls.Add(Me.CRTBAR1)
        Me.Controls.Add(Me.Picture1)
        Me.Controls.Add(Me.frmMembro)
        Me.Controls.Add(Me.frmReunioes)
        Me.Controls.Add(Me.frmReuOrd)
        Me.Controls.Add(Me.PL1)
        Me.HelpContextID = 70110100
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(170, 94)
        Me.MaxButton = False
        Me.MinButton = False
        Me.MinimizeBox = False
        Me.Name = "f77CIPA_Presenca"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Cadastros da CIPA"
        Me.frmMembro.ResumeLayout(False)
        CType(Me.grdMembros, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frmReunioes.ResumeLayout(False)
        CType(Me.grid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Picture1.ResumeLayout(False)
        Me.Picture1.PerformLayout()
        CType(Me.stBar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.stBar_Control.ResumeLayout(False)
        Me.stBar_Control.PerformLayout()
        Me.frmReuOrd.ResumeLayout(False)
        Me.frmReuOrd.PerformLayout()
        Me.frmPresente.ResumeLayout(False)
        Me.frmJustificativa.ResumeLayout(False)
        Me.Frame3.ResumeLayout(False)
        Me.Frame3.PerformLayout()
        CType(Me.PL1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
