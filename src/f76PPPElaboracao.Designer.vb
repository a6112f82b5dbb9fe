<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class f76PPPElaboracao
    Inherits VBLibrary.VB6Form

    'Form substitui o método Dispose para limpar a lista de componentes.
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

    'Requerido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'OBSERVAÇÃO: o procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f76PPPElaboracao))
        Me.Picture1 = New VBLibrary.VB6PictureBox
        Me.Label3 = New VBLibrary.VB6Label
        Me.Label4 = New VBLibrary.VB6Label
        Me.txObservacao = New VBLibrary.VB6TextBox
        Me.Frame8 = New VBLibrary.VB6Frame
        Me.txAnoElab = New VBLibrary.VB6TextBox
        Me.txeData = New VBLibrary.VB6MaskEdBox
        Me.Label27 = New VBLibrary.VB6Label
        Me.Label1 = New VBLibrary.VB6Label
        Me.stBar = New VBLibrary.VB6StatusBar
        Me.stBar_Control = New System.Windows.Forms.StatusStrip
        Me.stBar_Panel1 = New System.Windows.Forms.ToolStripStatusLabel
        Me.stBar_Panel2 = New System.Windows.Forms.ToolStripStatusLabel
        Me.CRTBAR1 = New CRToolBar80.CRTBAR
        Me.Label2 = New VBLibrary.VB6Label
        Me.Label20 = New VBLibrary.VB6Label
        Me.Label19 = New VBLibrary.VB6Label
        Me.Label18 = New VBLibrary.VB6Label
        Me.Label17 = New VBLibrary.VB6Label
        Me.Label16 = New VBLibrary.VB6Label
        Me.frAtenNR5 = New VBLibrary.VB6Frame
        Me.opAtenNR5_000 = New VBLibrary.VB6OptionButton
        Me.opAtenNR5_001 = New VBLibrary.VB6OptionButton
        Me.opAtenNR5_002 = New VBLibrary.VB6OptionButton
        Me.frAtenNR4 = New VBLibrary.VB6Frame
        Me.opAtenNR4_002 = New VBLibrary.VB6OptionButton
        Me.opAtenNR4_001 = New VBLibrary.VB6OptionButton
        Me.opAtenNR4_000 = New VBLibrary.VB6OptionButton
        Me.frAtenNR3 = New VBLibrary.VB6Frame
        Me.opAtenNR3_000 = New VBLibrary.VB6OptionButton
        Me.opAtenNR3_001 = New VBLibrary.VB6OptionButton
        Me.opAtenNR3_002 = New VBLibrary.VB6OptionButton
        Me.frAtenNR2 = New VBLibrary.VB6Frame
        Me.opAtenNR2_002 = New VBLibrary.VB6OptionButton
        Me.opAtenNR2_001 = New VBLibrary.VB6OptionButton
        Me.opAtenNR2_000 = New VBLibrary.VB6OptionButton
        Me.frAtenNR1 = New VBLibrary.VB6Frame
        Me.opAtenNR1_000 = New VBLibrary.VB6OptionButton
        Me.opAtenNR1_001 = New VBLibrary.VB6OptionButton
        Me.opAtenNR1_002 = New VBLibrary.VB6OptionButton
        Me.frAtendNR = New VBLibrary.VB6Frame
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Picture1.SuspendLayout()
        Me.Frame8.SuspendLayout()
        CType(Me.stBar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.stBar_Control.SuspendLayout()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.frAtenNR5.SuspendLayout()
        Me.frAtenNR4.SuspendLayout()
        Me.frAtenNR3.SuspendLayout()
        Me.frAtenNR2.SuspendLayout()
        Me.frAtenNR1.SuspendLayout()
        Me.frAtendNR.SuspendLayout()
        Me.SuspendLayout()
        '
        'Picture1
        '
        Me.Picture1.AutoRedraw = True
        Me.Picture1.AutoSize = True
        Me.Picture1.BackColor = System.Drawing.SystemColors.Window
        Me.Picture1.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbFixedSingle
        Me.Picture1.Controls.Add(Me.Label3)
        Me.Picture1.Controls.Add(Me.Label4)
        Me.Picture1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Picture1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Picture1.Location = New System.Drawing.Point(0, 0)
        Me.Picture1.Name = "Picture1"
        Me.Picture1.Size = New System.Drawing.Size(864, 49)
        Me.Picture1.TabIndex = 34
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(8, 4)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(129, 13)
        Me.Label3.TabIndex = 36
        Me.Label3.Text = "Dados da Elaboração"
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
        Me.Label4.Size = New System.Drawing.Size(172, 13)
        Me.Label4.TabIndex = 35
        Me.Label4.Text = "Registro dos dados da elaboração."
        '
        'txObservacao
        '
        Me.txObservacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txObservacao.Location = New System.Drawing.Point(8, 168)
        Me.txObservacao.MaxLength = 5000
        Me.txObservacao.Multiline = True
        Me.txObservacao.Name = "txObservacao"
        Me.txObservacao.ScrollBars = VBLibrary.VBRUN.ScrollBarConstants.vbVertical
        Me.txObservacao.Size = New System.Drawing.Size(845, 121)
        Me.txObservacao.TabIndex = 6
        '
        'Frame8
        '
        Me.Frame8.BackColor = System.Drawing.SystemColors.Control
        Me.Frame8.Controls.Add(Me.txAnoElab)
        Me.Frame8.Controls.Add(Me.txeData)
        Me.Frame8.Controls.Add(Me.Label27)
        Me.Frame8.Controls.Add(Me.Label1)
        Me.Frame8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame8.Location = New System.Drawing.Point(8, 112)
        Me.Frame8.Name = "Frame8"
        Me.Frame8.Size = New System.Drawing.Size(453, 49)
        Me.Frame8.TabIndex = 2
        Me.Frame8.TabStop = False
        '
        'txAnoElab
        '
        Me.txAnoElab.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txAnoElab.Location = New System.Drawing.Point(112, 20)
        Me.txAnoElab.MaxLength = 4
        Me.txAnoElab.Name = "txAnoElab"
        Me.txAnoElab.Size = New System.Drawing.Size(77, 20)
        Me.txAnoElab.TabIndex = 0
        '
        'txeData
        '
        Me.txeData.AllowPromptAsInput = False
        Me.txeData.ClipMode = VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
        Me.txeData.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.txeData.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txeData.HidePromptOnLeave = True
        Me.txeData.Location = New System.Drawing.Point(304, 20)
        Me.txeData.Mask = "##/##/####"
        Me.txeData.Name = "txeData"
        Me.txeData.ResetOnPrompt = False
        Me.txeData.ResetOnSpace = False
        Me.txeData.Size = New System.Drawing.Size(77, 20)
        Me.txeData.TabIndex = 1
        Me.txeData.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.BackColor = System.Drawing.SystemColors.Control
        Me.Label27.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label27.Location = New System.Drawing.Point(229, 23)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(72, 13)
        Me.Label27.TabIndex = 4
        Me.Label27.Text = "Data Emissão"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(25, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(83, 13)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Ano Elaboração"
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
        Me.stBar_Control.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.stBar_Panel1, Me.stBar_Panel2})
        Me.stBar_Control.Location = New System.Drawing.Point(0, 88)
        Me.stBar_Control.Name = "stBar_Control"
        Me.stBar_Control.ShowItemToolTips = True
        Me.stBar_Control.Size = New System.Drawing.Size(864, 22)
        Me.stBar_Control.SizingGrip = False
        Me.stBar_Control.TabIndex = 5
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
        Me.stBar_Panel1.Tag = "MinWidth" & Global.Microsoft.VisualBasic.ChrW(13) & "1215" & Global.Microsoft.VisualBasic.ChrW(10)
        Me.stBar_Panel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.stBar_Panel1.ToolTipText = "Matrícula do Colaborador"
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
        Me.stBar_Panel2.ToolTipText = "Nome do Colaborador"
        '
        'CRTBAR1
        '
        Me.CRTBAR1.Align = VBLibrary.VBRUN.AlignConstants.vbAlignTop
        Me.CRTBAR1.BackColor = System.Drawing.SystemColors.Control
        Me.CRTBAR1.Dock = System.Windows.Forms.DockStyle.Top
        Me.CRTBAR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CRTBAR1.Location = New System.Drawing.Point(0, 49)
        Me.CRTBAR1.Name = "CRTBAR1"
        Me.CRTBAR1.Size = New System.Drawing.Size(864, 39)
        Me.CRTBAR1.TabIndex = 37
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(8, 152)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(65, 13)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "Observação"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.BackColor = System.Drawing.SystemColors.Control
        Me.Label20.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label20.Location = New System.Drawing.Point(12, 180)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(148, 13)
        Me.Label20.TabIndex = 29
        Me.Label20.Text = "Foi observada a higienização."
        '
        'Label19
        '
        Me.Label19.BackColor = System.Drawing.SystemColors.Control
        Me.Label19.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label19.Location = New System.Drawing.Point(12, 132)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(660, 36)
        Me.Label19.TabIndex = 30
        Me.Label19.Text = "Foi observada a periodicidade de troca definida pelos programas ambientais, compr" & _
            "ovada mediante recibo assinado pelo usuário em época própria."
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.SystemColors.Control
        Me.Label18.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label18.Location = New System.Drawing.Point(12, 100)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(404, 13)
        Me.Label18.TabIndex = 31
        Me.Label18.Text = "Foi observado o prazo de validade, conforme Certificado de Aprovação-CA do MTE."
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.SystemColors.Control
        Me.Label17.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label17.Location = New System.Drawing.Point(12, 60)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(660, 36)
        Me.Label17.TabIndex = 32
        Me.Label17.Text = "Foram observadas as condições de funcionamento e do uso ininterrupto do EPI ao lon" & _
            "go do tempo, conforme especificação técnica do fabricante, ajustada às condições" & _
            " de campo."
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.SystemColors.Control
        Me.Label16.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label16.Location = New System.Drawing.Point(12, 20)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(660, 36)
        Me.Label16.TabIndex = 33
        Me.Label16.Text = resources.GetString("Label16.Text")
        '
        'frAtenNR5
        '
        Me.frAtenNR5.BackColor = System.Drawing.SystemColors.Control
        Me.frAtenNR5.Controls.Add(Me.opAtenNR5_000)
        Me.frAtenNR5.Controls.Add(Me.opAtenNR5_001)
        Me.frAtenNR5.Controls.Add(Me.opAtenNR5_002)
        Me.frAtenNR5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frAtenNR5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frAtenNR5.Location = New System.Drawing.Point(684, 168)
        Me.frAtenNR5.Name = "frAtenNR5"
        Me.frAtenNR5.Size = New System.Drawing.Size(149, 35)
        Me.frAtenNR5.TabIndex = 9
        Me.frAtenNR5.TabStop = False
        '
        'opAtenNR5_000
        '
        Me.opAtenNR5_000.BackColor = System.Drawing.SystemColors.Control
        Me.opAtenNR5_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opAtenNR5_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opAtenNR5_000.Location = New System.Drawing.Point(8, 13)
        Me.opAtenNR5_000.Name = "opAtenNR5_000"
        Me.opAtenNR5_000.Size = New System.Drawing.Size(42, 17)
        Me.opAtenNR5_000.TabIndex = 12
        Me.opAtenNR5_000.TabStop = True
        Me.opAtenNR5_000.Text = "Sim"
        Me.opAtenNR5_000.UseVisualStyleBackColor = False
        '
        'opAtenNR5_001
        '
        Me.opAtenNR5_001.BackColor = System.Drawing.SystemColors.Control
        Me.opAtenNR5_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opAtenNR5_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opAtenNR5_001.Location = New System.Drawing.Point(56, 13)
        Me.opAtenNR5_001.Name = "opAtenNR5_001"
        Me.opAtenNR5_001.Size = New System.Drawing.Size(46, 17)
        Me.opAtenNR5_001.TabIndex = 11
        Me.opAtenNR5_001.TabStop = True
        Me.opAtenNR5_001.Text = "Não"
        Me.opAtenNR5_001.UseVisualStyleBackColor = False
        '
        'opAtenNR5_002
        '
        Me.opAtenNR5_002.BackColor = System.Drawing.SystemColors.Control
        Me.opAtenNR5_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opAtenNR5_002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opAtenNR5_002.Location = New System.Drawing.Point(104, 13)
        Me.opAtenNR5_002.Name = "opAtenNR5_002"
        Me.opAtenNR5_002.Size = New System.Drawing.Size(42, 17)
        Me.opAtenNR5_002.TabIndex = 10
        Me.opAtenNR5_002.TabStop = True
        Me.opAtenNR5_002.Text = "BR"
        Me.ToolTip1.SetToolTip(Me.opAtenNR5_002, "Não preenchido.")
        Me.opAtenNR5_002.UseVisualStyleBackColor = False
        '
        'frAtenNR4
        '
        Me.frAtenNR4.BackColor = System.Drawing.SystemColors.Control
        Me.frAtenNR4.Controls.Add(Me.opAtenNR4_002)
        Me.frAtenNR4.Controls.Add(Me.opAtenNR4_001)
        Me.frAtenNR4.Controls.Add(Me.opAtenNR4_000)
        Me.frAtenNR4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frAtenNR4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frAtenNR4.Location = New System.Drawing.Point(684, 132)
        Me.frAtenNR4.Name = "frAtenNR4"
        Me.frAtenNR4.Size = New System.Drawing.Size(149, 35)
        Me.frAtenNR4.TabIndex = 13
        Me.frAtenNR4.TabStop = False
        '
        'opAtenNR4_002
        '
        Me.opAtenNR4_002.BackColor = System.Drawing.SystemColors.Control
        Me.opAtenNR4_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opAtenNR4_002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opAtenNR4_002.Location = New System.Drawing.Point(104, 13)
        Me.opAtenNR4_002.Name = "opAtenNR4_002"
        Me.opAtenNR4_002.Size = New System.Drawing.Size(42, 17)
        Me.opAtenNR4_002.TabIndex = 16
        Me.opAtenNR4_002.TabStop = True
        Me.opAtenNR4_002.Text = "BR"
        Me.ToolTip1.SetToolTip(Me.opAtenNR4_002, "Não preenchido.")
        Me.opAtenNR4_002.UseVisualStyleBackColor = False
        '
        'opAtenNR4_001
        '
        Me.opAtenNR4_001.BackColor = System.Drawing.SystemColors.Control
        Me.opAtenNR4_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opAtenNR4_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opAtenNR4_001.Location = New System.Drawing.Point(56, 13)
        Me.opAtenNR4_001.Name = "opAtenNR4_001"
        Me.opAtenNR4_001.Size = New System.Drawing.Size(46, 17)
        Me.opAtenNR4_001.TabIndex = 15
        Me.opAtenNR4_001.TabStop = True
        Me.opAtenNR4_001.Text = "Não"
        Me.opAtenNR4_001.UseVisualStyleBackColor = False
        '
        'opAtenNR4_000
        '
        Me.opAtenNR4_000.BackColor = System.Drawing.SystemColors.Control
        Me.opAtenNR4_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opAtenNR4_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opAtenNR4_000.Location = New System.Drawing.Point(8, 13)
        Me.opAtenNR4_000.Name = "opAtenNR4_000"
        Me.opAtenNR4_000.Size = New System.Drawing.Size(42, 17)
        Me.opAtenNR4_000.TabIndex = 14
        Me.opAtenNR4_000.TabStop = True
        Me.opAtenNR4_000.Text = "Sim"
        Me.opAtenNR4_000.UseVisualStyleBackColor = False
        '
        'frAtenNR3
        '
        Me.frAtenNR3.BackColor = System.Drawing.SystemColors.Control
        Me.frAtenNR3.Controls.Add(Me.opAtenNR3_000)
        Me.frAtenNR3.Controls.Add(Me.opAtenNR3_001)
        Me.frAtenNR3.Controls.Add(Me.opAtenNR3_002)
        Me.frAtenNR3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frAtenNR3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frAtenNR3.Location = New System.Drawing.Point(684, 96)
        Me.frAtenNR3.Name = "frAtenNR3"
        Me.frAtenNR3.Size = New System.Drawing.Size(149, 35)
        Me.frAtenNR3.TabIndex = 17
        Me.frAtenNR3.TabStop = False
        '
        'opAtenNR3_000
        '
        Me.opAtenNR3_000.BackColor = System.Drawing.SystemColors.Control
        Me.opAtenNR3_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opAtenNR3_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opAtenNR3_000.Location = New System.Drawing.Point(8, 12)
        Me.opAtenNR3_000.Name = "opAtenNR3_000"
        Me.opAtenNR3_000.Size = New System.Drawing.Size(42, 17)
        Me.opAtenNR3_000.TabIndex = 20
        Me.opAtenNR3_000.TabStop = True
        Me.opAtenNR3_000.Text = "Sim"
        Me.opAtenNR3_000.UseVisualStyleBackColor = False
        '
        'opAtenNR3_001
        '
        Me.opAtenNR3_001.BackColor = System.Drawing.SystemColors.Control
        Me.opAtenNR3_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opAtenNR3_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opAtenNR3_001.Location = New System.Drawing.Point(56, 13)
        Me.opAtenNR3_001.Name = "opAtenNR3_001"
        Me.opAtenNR3_001.Size = New System.Drawing.Size(46, 17)
        Me.opAtenNR3_001.TabIndex = 19
        Me.opAtenNR3_001.TabStop = True
        Me.opAtenNR3_001.Text = "Não"
        Me.opAtenNR3_001.UseVisualStyleBackColor = False
        '
        'opAtenNR3_002
        '
        Me.opAtenNR3_002.BackColor = System.Drawing.SystemColors.Control
        Me.opAtenNR3_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opAtenNR3_002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opAtenNR3_002.Location = New System.Drawing.Point(104, 13)
        Me.opAtenNR3_002.Name = "opAtenNR3_002"
        Me.opAtenNR3_002.Size = New System.Drawing.Size(42, 17)
        Me.opAtenNR3_002.TabIndex = 18
        Me.opAtenNR3_002.TabStop = True
        Me.opAtenNR3_002.Text = "BR"
        Me.ToolTip1.SetToolTip(Me.opAtenNR3_002, "Não preenchido.")
        Me.opAtenNR3_002.UseVisualStyleBackColor = False
        '
        'frAtenNR2
        '
        Me.frAtenNR2.BackColor = System.Drawing.SystemColors.Control
        Me.frAtenNR2.Controls.Add(Me.opAtenNR2_002)
        Me.frAtenNR2.Controls.Add(Me.opAtenNR2_001)
        Me.frAtenNR2.Controls.Add(Me.opAtenNR2_000)
        Me.frAtenNR2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frAtenNR2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frAtenNR2.Location = New System.Drawing.Point(684, 56)
        Me.frAtenNR2.Name = "frAtenNR2"
        Me.frAtenNR2.Size = New System.Drawing.Size(149, 35)
        Me.frAtenNR2.TabIndex = 21
        Me.frAtenNR2.TabStop = False
        '
        'opAtenNR2_002
        '
        Me.opAtenNR2_002.BackColor = System.Drawing.SystemColors.Control
        Me.opAtenNR2_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opAtenNR2_002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opAtenNR2_002.Location = New System.Drawing.Point(104, 13)
        Me.opAtenNR2_002.Name = "opAtenNR2_002"
        Me.opAtenNR2_002.Size = New System.Drawing.Size(42, 17)
        Me.opAtenNR2_002.TabIndex = 24
        Me.opAtenNR2_002.TabStop = True
        Me.opAtenNR2_002.Text = "BR"
        Me.ToolTip1.SetToolTip(Me.opAtenNR2_002, "Não preenchido.")
        Me.opAtenNR2_002.UseVisualStyleBackColor = False
        '
        'opAtenNR2_001
        '
        Me.opAtenNR2_001.BackColor = System.Drawing.SystemColors.Control
        Me.opAtenNR2_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opAtenNR2_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opAtenNR2_001.Location = New System.Drawing.Point(56, 13)
        Me.opAtenNR2_001.Name = "opAtenNR2_001"
        Me.opAtenNR2_001.Size = New System.Drawing.Size(46, 17)
        Me.opAtenNR2_001.TabIndex = 23
        Me.opAtenNR2_001.TabStop = True
        Me.opAtenNR2_001.Text = "Não"
        Me.opAtenNR2_001.UseVisualStyleBackColor = False
        '
        'opAtenNR2_000
        '
        Me.opAtenNR2_000.BackColor = System.Drawing.SystemColors.Control
        Me.opAtenNR2_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opAtenNR2_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opAtenNR2_000.Location = New System.Drawing.Point(8, 13)
        Me.opAtenNR2_000.Name = "opAtenNR2_000"
        Me.opAtenNR2_000.Size = New System.Drawing.Size(42, 17)
        Me.opAtenNR2_000.TabIndex = 22
        Me.opAtenNR2_000.TabStop = True
        Me.opAtenNR2_000.Text = "Sim"
        Me.opAtenNR2_000.UseVisualStyleBackColor = False
        '
        'frAtenNR1
        '
        Me.frAtenNR1.BackColor = System.Drawing.SystemColors.Control
        Me.frAtenNR1.Controls.Add(Me.opAtenNR1_000)
        Me.frAtenNR1.Controls.Add(Me.opAtenNR1_001)
        Me.frAtenNR1.Controls.Add(Me.opAtenNR1_002)
        Me.frAtenNR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frAtenNR1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frAtenNR1.Location = New System.Drawing.Point(684, 16)
        Me.frAtenNR1.Name = "frAtenNR1"
        Me.frAtenNR1.Size = New System.Drawing.Size(149, 35)
        Me.frAtenNR1.TabIndex = 25
        Me.frAtenNR1.TabStop = False
        '
        'opAtenNR1_000
        '
        Me.opAtenNR1_000.BackColor = System.Drawing.SystemColors.Control
        Me.opAtenNR1_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opAtenNR1_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opAtenNR1_000.Location = New System.Drawing.Point(8, 13)
        Me.opAtenNR1_000.Name = "opAtenNR1_000"
        Me.opAtenNR1_000.Size = New System.Drawing.Size(42, 17)
        Me.opAtenNR1_000.TabIndex = 28
        Me.opAtenNR1_000.TabStop = True
        Me.opAtenNR1_000.Text = "Sim"
        Me.opAtenNR1_000.UseVisualStyleBackColor = False
        '
        'opAtenNR1_001
        '
        Me.opAtenNR1_001.BackColor = System.Drawing.SystemColors.Control
        Me.opAtenNR1_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opAtenNR1_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opAtenNR1_001.Location = New System.Drawing.Point(56, 13)
        Me.opAtenNR1_001.Name = "opAtenNR1_001"
        Me.opAtenNR1_001.Size = New System.Drawing.Size(46, 17)
        Me.opAtenNR1_001.TabIndex = 27
        Me.opAtenNR1_001.TabStop = True
        Me.opAtenNR1_001.Text = "Não"
        Me.opAtenNR1_001.UseVisualStyleBackColor = False
        '
        'opAtenNR1_002
        '
        Me.opAtenNR1_002.BackColor = System.Drawing.SystemColors.Control
        Me.opAtenNR1_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opAtenNR1_002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opAtenNR1_002.Location = New System.Drawing.Point(104, 13)
        Me.opAtenNR1_002.Name = "opAtenNR1_002"
        Me.opAtenNR1_002.Size = New System.Drawing.Size(42, 17)
        Me.opAtenNR1_002.TabIndex = 26
        Me.opAtenNR1_002.TabStop = True
        Me.opAtenNR1_002.Text = "BR"
        Me.ToolTip1.SetToolTip(Me.opAtenNR1_002, "Não preenchido.")
        Me.opAtenNR1_002.UseVisualStyleBackColor = False
        '
        'frAtendNR
        '
        Me.frAtendNR.BackColor = System.Drawing.SystemColors.Control
        Me.frAtendNR.Controls.Add(Me.frAtenNR1)
        Me.frAtendNR.Controls.Add(Me.frAtenNR2)
        Me.frAtendNR.Controls.Add(Me.frAtenNR3)
        Me.frAtendNR.Controls.Add(Me.frAtenNR4)
        Me.frAtendNR.Controls.Add(Me.frAtenNR5)
        Me.frAtendNR.Controls.Add(Me.Label16)
        Me.frAtendNR.Controls.Add(Me.Label17)
        Me.frAtendNR.Controls.Add(Me.Label18)
        Me.frAtendNR.Controls.Add(Me.Label19)
        Me.frAtendNR.Controls.Add(Me.Label20)
        Me.frAtendNR.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frAtendNR.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frAtendNR.Location = New System.Drawing.Point(12, 300)
        Me.frAtendNR.Name = "frAtendNR"
        Me.frAtendNR.Size = New System.Drawing.Size(845, 213)
        Me.frAtendNR.TabIndex = 8
        Me.frAtendNR.TabStop = False
        Me.frAtendNR.Text = "Atendimento aos requisitos das NR-06 e NR-09 do MTE pelos EPI informados. "
        '
        'f76PPPElaboracao
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.vbFixedSingle
        Me.ClientSize = New System.Drawing.Size(864, 521)
        Me.Controls.Add(Me.stBar)
        Me.Controls.Add(Me.frAtendNR)
        Me.Controls.Add(Me.txObservacao)
        Me.Controls.Add(Me.Frame8)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.stBar_Control)
        Me.Controls.Add(Me.CRTBAR1)
        Me.Controls.Add(Me.Picture1)
        Me.HelpContextID = 70502600
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(67, 60)
        Me.MaxButton = False
        Me.MinButton = False
        Me.MinimizeBox = False
        Me.Name = "f76PPPElaboracao"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Tag = "0103000"
        Me.Text = "Perfil profissiográfico Previdenciário"
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Picture1.ResumeLayout(False)
        Me.Picture1.PerformLayout()
        Me.Frame8.ResumeLayout(False)
        Me.Frame8.PerformLayout()
        CType(Me.stBar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.stBar_Control.ResumeLayout(False)
        Me.stBar_Control.PerformLayout()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frAtenNR5.ResumeLayout(False)
        Me.frAtenNR4.ResumeLayout(False)
        Me.frAtenNR3.ResumeLayout(False)
        Me.frAtenNR2.ResumeLayout(False)
        Me.frAtenNR1.ResumeLayout(False)
        Me.frAtendNR.ResumeLayout(False)
        Me.frAtendNR.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents Picture1 As VBLibrary.VB6PictureBox
    Public WithEvents Label3 As VBLibrary.VB6Label
    Public WithEvents Label4 As VBLibrary.VB6Label
    Public WithEvents txObservacao As VBLibrary.VB6TextBox
    Public WithEvents Frame8 As VBLibrary.VB6Frame
    Public WithEvents txAnoElab As VBLibrary.VB6TextBox
    Public WithEvents txeData As VBLibrary.VB6MaskEdBox
    Public WithEvents Label27 As VBLibrary.VB6Label
    Public WithEvents Label1 As VBLibrary.VB6Label
    Public WithEvents stBar As VBLibrary.VB6StatusBar
    Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
    Public WithEvents Label2 As VBLibrary.VB6Label
    Public WithEvents stBar_Control As System.Windows.Forms.StatusStrip
    Public WithEvents stBar_Panel1 As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents stBar_Panel2 As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents Label20 As VBLibrary.VB6Label
    Public WithEvents Label19 As VBLibrary.VB6Label
    Public WithEvents Label18 As VBLibrary.VB6Label
    Public WithEvents Label17 As VBLibrary.VB6Label
    Public WithEvents Label16 As VBLibrary.VB6Label
    Public WithEvents frAtenNR5 As VBLibrary.VB6Frame
    Public WithEvents opAtenNR5_000 As VBLibrary.VB6OptionButton
    Public WithEvents opAtenNR5_001 As VBLibrary.VB6OptionButton
    Public WithEvents opAtenNR5_002 As VBLibrary.VB6OptionButton
    Public WithEvents frAtenNR4 As VBLibrary.VB6Frame
    Public WithEvents opAtenNR4_002 As VBLibrary.VB6OptionButton
    Public WithEvents opAtenNR4_001 As VBLibrary.VB6OptionButton
    Public WithEvents opAtenNR4_000 As VBLibrary.VB6OptionButton
    Public WithEvents frAtenNR3 As VBLibrary.VB6Frame
    Public WithEvents opAtenNR3_000 As VBLibrary.VB6OptionButton
    Public WithEvents opAtenNR3_001 As VBLibrary.VB6OptionButton
    Public WithEvents opAtenNR3_002 As VBLibrary.VB6OptionButton
    Public WithEvents frAtenNR2 As VBLibrary.VB6Frame
    Public WithEvents opAtenNR2_002 As VBLibrary.VB6OptionButton
    Public WithEvents opAtenNR2_001 As VBLibrary.VB6OptionButton
    Public WithEvents opAtenNR2_000 As VBLibrary.VB6OptionButton
    Public WithEvents frAtenNR1 As VBLibrary.VB6Frame
    Public WithEvents opAtenNR1_000 As VBLibrary.VB6OptionButton
    Public WithEvents opAtenNR1_001 As VBLibrary.VB6OptionButton
    Public WithEvents opAtenNR1_002 As VBLibrary.VB6OptionButton
    Public WithEvents frAtendNR As VBLibrary.VB6Frame
End Class
