<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class f77CIPA_Dimen
    Inherits VBLibrary.VB6Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f77CIPA_Dimen))
        Me.frm1 = New VBLibrary.VB6Frame()
        Me.txtGrupoFaixa = New VBLibrary.VB6TextBox()
        Me.txtNroSuplentes = New VBLibrary.VB6TextBox()
        Me.txtNroEfetivos = New VBLibrary.VB6TextBox()
        Me.txtNroFaixa = New VBLibrary.VB6TextBox()
        Me.txtFaixaIni = New VBLibrary.VB6TextBox()
        Me.txtFaixaFim = New VBLibrary.VB6TextBox()
        Me.cboGrupo = New VBLibrary.VB6ComboBox()
        Me.Label9 = New VBLibrary.VB6Label()
        Me.Label8 = New VBLibrary.VB6Label()
        Me.Label6 = New VBLibrary.VB6Label()
        Me.Label5 = New VBLibrary.VB6Label()
        Me.Label3 = New VBLibrary.VB6Label()
        Me.Label1 = New VBLibrary.VB6Label()
        Me.Label7 = New VBLibrary.VB6Label()
        Me.Picture1 = New VBLibrary.VB6PictureBox()
        Me.Label2 = New VBLibrary.VB6Label()
        Me.Label4 = New VBLibrary.VB6Label()
        Me.grid = New VBLibrary.VB6MSFlexGrid()
        Me.CRTBAR1 = New CRToolBar80.CRTBAR()
        Me.frm1.SuspendLayout()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Picture1.SuspendLayout()
        CType(Me.grid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'frm1
        '
        Me.frm1.BackColor = System.Drawing.SystemColors.Control
        Me.frm1.Controls.Add(Me.txtGrupoFaixa)
        Me.frm1.Controls.Add(Me.txtNroSuplentes)
        Me.frm1.Controls.Add(Me.txtNroEfetivos)
        Me.frm1.Controls.Add(Me.txtNroFaixa)
        Me.frm1.Controls.Add(Me.txtFaixaIni)
        Me.frm1.Controls.Add(Me.txtFaixaFim)
        Me.frm1.Controls.Add(Me.cboGrupo)
        Me.frm1.Controls.Add(Me.Label9)
        Me.frm1.Controls.Add(Me.Label8)
        Me.frm1.Controls.Add(Me.Label6)
        Me.frm1.Controls.Add(Me.Label5)
        Me.frm1.Controls.Add(Me.Label3)
        Me.frm1.Controls.Add(Me.Label1)
        Me.frm1.Controls.Add(Me.Label7)
        Me.frm1.Enabled = False
        Me.frm1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frm1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frm1.Location = New System.Drawing.Point(9, 87)
        Me.frm1.Name = "frm1"
        Me.frm1.Size = New System.Drawing.Size(189, 237)
        Me.frm1.TabIndex = 12
        Me.frm1.TabStop = False
        Me.frm1.Text = "Faixa de Dimensionamento"
        '
        'txtGrupoFaixa
        '
        Me.txtGrupoFaixa.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGrupoFaixa.Location = New System.Drawing.Point(112, 202)
        Me.txtGrupoFaixa.MaxLength = 5
        Me.txtGrupoFaixa.Name = "txtGrupoFaixa"
        Me.txtGrupoFaixa.Size = New System.Drawing.Size(61, 20)
        Me.txtGrupoFaixa.TabIndex = 6
        Me.txtGrupoFaixa.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtNroSuplentes
        '
        Me.txtNroSuplentes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNroSuplentes.Location = New System.Drawing.Point(112, 172)
        Me.txtNroSuplentes.MaxLength = 5
        Me.txtNroSuplentes.Name = "txtNroSuplentes"
        Me.txtNroSuplentes.Size = New System.Drawing.Size(61, 20)
        Me.txtNroSuplentes.TabIndex = 5
        Me.txtNroSuplentes.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtNroEfetivos
        '
        Me.txtNroEfetivos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNroEfetivos.Location = New System.Drawing.Point(112, 143)
        Me.txtNroEfetivos.MaxLength = 5
        Me.txtNroEfetivos.Name = "txtNroEfetivos"
        Me.txtNroEfetivos.Size = New System.Drawing.Size(61, 20)
        Me.txtNroEfetivos.TabIndex = 4
        Me.txtNroEfetivos.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtNroFaixa
        '
        Me.txtNroFaixa.BackColor = System.Drawing.SystemColors.Menu
        Me.txtNroFaixa.Enabled = False
        Me.txtNroFaixa.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNroFaixa.Location = New System.Drawing.Point(112, 54)
        Me.txtNroFaixa.MaxLength = 249
        Me.txtNroFaixa.Name = "txtNroFaixa"
        Me.txtNroFaixa.Size = New System.Drawing.Size(61, 20)
        Me.txtNroFaixa.TabIndex = 1
        Me.txtNroFaixa.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtFaixaIni
        '
        Me.txtFaixaIni.BackColor = System.Drawing.SystemColors.Menu
        Me.txtFaixaIni.Enabled = False
        Me.txtFaixaIni.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFaixaIni.Location = New System.Drawing.Point(112, 84)
        Me.txtFaixaIni.MaxLength = 249
        Me.txtFaixaIni.Name = "txtFaixaIni"
        Me.txtFaixaIni.Size = New System.Drawing.Size(61, 20)
        Me.txtFaixaIni.TabIndex = 2
        Me.txtFaixaIni.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtFaixaFim
        '
        Me.txtFaixaFim.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFaixaFim.Location = New System.Drawing.Point(112, 113)
        Me.txtFaixaFim.MaxLength = 5
        Me.txtFaixaFim.Name = "txtFaixaFim"
        Me.txtFaixaFim.Size = New System.Drawing.Size(61, 20)
        Me.txtFaixaFim.TabIndex = 3
        Me.txtFaixaFim.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cboGrupo
        '
        Me.cboGrupo.BackColor = System.Drawing.Color.White
        Me.cboGrupo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboGrupo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboGrupo.Location = New System.Drawing.Point(79, 25)
        Me.cboGrupo.Name = "cboGrupo"
        Me.cboGrupo.Size = New System.Drawing.Size(94, 21)
        Me.cboGrupo.Style = VBLibrary.VBRUN.ComboBoxConstants.vbComboDropDownList
        Me.cboGrupo.TabIndex = 0
        '
        'Label9
        '
        Me.Label9.Appearance = VBLibrary.VB6AppearanceConstants.vbFlat
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.SystemColors.Window
        Me.Label9.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label9.Location = New System.Drawing.Point(12, 205)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(86, 13)
        Me.Label9.TabIndex = 19
        Me.Label9.Text = "Nro Grupo/Faixa"
        '
        'Label8
        '
        Me.Label8.Appearance = VBLibrary.VB6AppearanceConstants.vbFlat
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.SystemColors.Window
        Me.Label8.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label8.Location = New System.Drawing.Point(12, 175)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(54, 13)
        Me.Label8.TabIndex = 18
        Me.Label8.Text = "Suplentes"
        '
        'Label6
        '
        Me.Label6.Appearance = VBLibrary.VB6AppearanceConstants.vbFlat
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.SystemColors.Window
        Me.Label6.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label6.Location = New System.Drawing.Point(12, 146)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(45, 13)
        Me.Label6.TabIndex = 17
        Me.Label6.Text = "Efetivos"
        '
        'Label5
        '
        Me.Label5.Appearance = VBLibrary.VB6AppearanceConstants.vbFlat
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.SystemColors.Window
        Me.Label5.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label5.Location = New System.Drawing.Point(12, 57)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(87, 13)
        Me.Label5.TabIndex = 16
        Me.Label5.Text = "Número da Faixa"
        '
        'Label3
        '
        Me.Label3.Appearance = VBLibrary.VB6AppearanceConstants.vbFlat
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Window
        Me.Label3.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label3.Location = New System.Drawing.Point(12, 116)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(57, 13)
        Me.Label3.TabIndex = 15
        Me.Label3.Text = "Faixa Final"
        '
        'Label1
        '
        Me.Label1.Appearance = VBLibrary.VB6AppearanceConstants.vbFlat
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Window
        Me.Label1.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label1.Location = New System.Drawing.Point(12, 87)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(62, 13)
        Me.Label1.TabIndex = 14
        Me.Label1.Text = "Faixa Inicial"
        '
        'Label7
        '
        Me.Label7.Appearance = VBLibrary.VB6AppearanceConstants.vbFlat
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.SystemColors.Window
        Me.Label7.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label7.Location = New System.Drawing.Point(12, 28)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(63, 13)
        Me.Label7.TabIndex = 13
        Me.Label7.Text = "Grupo CIPA"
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
        Me.Picture1.Size = New System.Drawing.Size(708, 49)
        Me.Picture1.TabIndex = 7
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
        Me.Label2.Size = New System.Drawing.Size(228, 13)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "Cadastro do Dimensionamento da CIPA"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(25, 24)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(293, 13)
        Me.Label4.TabIndex = 10
        Me.Label4.Text = "Cadastro das Faixas de Grupo de Dimensionamento da CIPA"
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
        Me.grid.Location = New System.Drawing.Point(205, 93)
        Me.grid.Name = "grid"
        Me.grid.Redraw = False
        Me.grid.ScrollBars = VBLibrary.MSFlexGridLib.ScrollBarsSettings.flexScrollBarVertical
        Me.grid.SelectionMode = VBLibrary.MSFlexGridLib.SelectionModeSettings.flexSelectionByRow
        Me.grid.Size = New System.Drawing.Size(494, 393)
        Me.grid.TabIndex = 8
        '
        'CRTBAR1
        '
        Me.CRTBAR1.Align = VBLibrary.VBRUN.AlignConstants.vbAlignTop
        Me.CRTBAR1.BackColor = System.Drawing.SystemColors.Control
        Me.CRTBAR1.Dock = System.Windows.Forms.DockStyle.Top
        Me.CRTBAR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CRTBAR1.Location = New System.Drawing.Point(0, 49)
        Me.CRTBAR1.Name = "CRTBAR1"
        Me.CRTBAR1.Size = New System.Drawing.Size(708, 39)
        Me.CRTBAR1.TabIndex = 11
        '
        'f77CIPA_Dimen
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.vbFixedSingle
        Me.ClientSize = New System.Drawing.Size(708, 494)
        Me.Controls.Add(Me.CRTBAR1)
        Me.Controls.Add(Me.Picture1)
        Me.Controls.Add(Me.frm1)
        Me.Controls.Add(Me.grid)
        Me.HelpContextID = 70110100
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(208, 175)
        Me.MaxButton = False
        Me.MinButton = False
        Me.MinimizeBox = False
        Me.Name = "f77CIPA_Dimen"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Cadastros da CIPA"
        Me.frm1.ResumeLayout(False)
        Me.frm1.PerformLayout()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Picture1.ResumeLayout(False)
        Me.Picture1.PerformLayout()
        CType(Me.grid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents frm1 As VBLibrary.VB6Frame
    Public WithEvents txtGrupoFaixa As VBLibrary.VB6TextBox
    Public WithEvents txtNroSuplentes As VBLibrary.VB6TextBox
    Public WithEvents txtNroEfetivos As VBLibrary.VB6TextBox
    Public WithEvents txtNroFaixa As VBLibrary.VB6TextBox
    Public WithEvents txtFaixaIni As VBLibrary.VB6TextBox
    Public WithEvents txtFaixaFim As VBLibrary.VB6TextBox
    Public WithEvents cboGrupo As VBLibrary.VB6ComboBox
    Public WithEvents Label9 As VBLibrary.VB6Label
    Public WithEvents Label8 As VBLibrary.VB6Label
    Public WithEvents Label6 As VBLibrary.VB6Label
    Public WithEvents Label5 As VBLibrary.VB6Label
    Public WithEvents Label3 As VBLibrary.VB6Label
    Public WithEvents Label1 As VBLibrary.VB6Label
    Public WithEvents Label7 As VBLibrary.VB6Label
    Public WithEvents Picture1 As VBLibrary.VB6PictureBox
    Public WithEvents Label4 As VBLibrary.VB6Label
    Public WithEvents Label2 As VBLibrary.VB6Label
    Public WithEvents grid As VBLibrary.VB6MSFlexGrid
    Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
End Class
