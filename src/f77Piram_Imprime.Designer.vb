<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class f77Piram_Imprime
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f77Piram_Imprime))
        Me.Frame1 = New VBLibrary.VB6Frame
        Me.cbStatus = New VBLibrary.VB6ComboBox
        Me.Frame2 = New VBLibrary.VB6Frame
        Me.opTipoRelat_004 = New VBLibrary.VB6OptionButton
        Me.opTipoRelat_003 = New VBLibrary.VB6OptionButton
        Me.opTipoRelat_002 = New VBLibrary.VB6OptionButton
        Me.opTipoRelat_001 = New VBLibrary.VB6OptionButton
        Me.opTipoRelat_000 = New VBLibrary.VB6OptionButton
        Me.Frame6 = New VBLibrary.VB6Frame
        Me.mskDataIni = New VBLibrary.VB6MaskEdBox
        Me.mskDataFim = New VBLibrary.VB6MaskEdBox
        Me.Label2 = New VBLibrary.VB6Label
        Me.Label1 = New VBLibrary.VB6Label
        Me.Picture1 = New VBLibrary.VB6PictureBox
        Me.Label8 = New VBLibrary.VB6Label
        Me.Label3 = New VBLibrary.VB6Label
        Me.CRTBAR1 = New CRToolBar80.CRTBAR
        Me.SSTab = New VBLibrary.VB6SSTab
        Me.SSTab_TabPage0 = New System.Windows.Forms.TabPage
        Me.Command2 = New VBLibrary.VB6CommandButton
        Me.Command1 = New VBLibrary.VB6CommandButton
        Me.lstPiramide = New VBLibrary.VB6ListBox
        Me.SSTab_TabPage1 = New System.Windows.Forms.TabPage
        Me.lstFilial = New VBLibrary.VB6ListBox
        Me.Command3 = New VBLibrary.VB6CommandButton
        Me.Command4 = New VBLibrary.VB6CommandButton
        Me.SSTab_TabPage2 = New System.Windows.Forms.TabPage
        Me.lstLotacao = New VBLibrary.VB6ListBox
        Me.chkDesabilitadas = New VBLibrary.VB6CheckBox
        Me.cmdMarca = New VBLibrary.VB6CommandButton
        Me.cmdDesmarca = New VBLibrary.VB6CommandButton
        Me.SSTab_TabPage3 = New System.Windows.Forms.TabPage
        Me.Command7 = New VBLibrary.VB6CommandButton
        Me.Command8 = New VBLibrary.VB6CommandButton
        Me.LstTime = New VBLibrary.VB6ListBox
        Me.SSTab_TabPage4 = New System.Windows.Forms.TabPage
        Me.Command9 = New VBLibrary.VB6CommandButton
        Me.Command10 = New VBLibrary.VB6CommandButton
        Me.lstEmitente = New VBLibrary.VB6ListBox
        Me.SSTab_TabPage5 = New System.Windows.Forms.TabPage
        Me.Command5 = New VBLibrary.VB6CommandButton
        Me.Command6 = New VBLibrary.VB6CommandButton
        Me.lstColab = New VBLibrary.VB6ListBox
        Me.SSTab_TabPage6 = New System.Windows.Forms.TabPage
        Me.lstRespAcao = New VBLibrary.VB6ListBox
        Me.Command11 = New VBLibrary.VB6CommandButton
        Me.Command12 = New VBLibrary.VB6CommandButton
        Me.SSTab_TabPage7 = New System.Windows.Forms.TabPage
        Me.Command13 = New VBLibrary.VB6CommandButton
        Me.Command14 = New VBLibrary.VB6CommandButton
        Me.lstClassificacao = New VBLibrary.VB6ListBox
        Me.SSTab_TabPage8 = New System.Windows.Forms.TabPage
        Me.Command15 = New VBLibrary.VB6CommandButton
        Me.Command16 = New VBLibrary.VB6CommandButton
        Me.lstNatureza = New VBLibrary.VB6ListBox
        Me.SSTab_TabPage9 = New System.Windows.Forms.TabPage
        Me.Command17 = New VBLibrary.VB6CommandButton
        Me.Command18 = New VBLibrary.VB6CommandButton
        Me.lstLocal = New VBLibrary.VB6ListBox
        Me.Frame1.SuspendLayout()
        Me.Frame2.SuspendLayout()
        Me.Frame6.SuspendLayout()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Picture1.SuspendLayout()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SSTab, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SSTab.SuspendLayout()
        Me.SSTab_TabPage0.SuspendLayout()
        Me.SSTab_TabPage1.SuspendLayout()
        Me.SSTab_TabPage2.SuspendLayout()
        Me.SSTab_TabPage3.SuspendLayout()
        Me.SSTab_TabPage4.SuspendLayout()
        Me.SSTab_TabPage5.SuspendLayout()
        Me.SSTab_TabPage6.SuspendLayout()
        Me.SSTab_TabPage7.SuspendLayout()
        Me.SSTab_TabPage8.SuspendLayout()
        Me.SSTab_TabPage9.SuspendLayout()
        Me.SuspendLayout()
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.cbStatus)
        Me.Frame1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(336, 88)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Size = New System.Drawing.Size(297, 65)
        Me.Frame1.TabIndex = 38
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Status"
        '
        'cbStatus
        '
        Me.cbStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbStatus.ItemDataValues = "Pendente\r0\rEm\ andamento\r0\rConcluído\r0\rCancelado\r0\rTodos\r0"
        Me.cbStatus.Location = New System.Drawing.Point(40, 24)
        Me.cbStatus.Name = "cbStatus"
        Me.cbStatus.Size = New System.Drawing.Size(217, 21)
        Me.cbStatus.Style = VBLibrary.VBRUN.ComboBoxConstants.vbComboDropdownList
        Me.cbStatus.TabIndex = 2
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.opTipoRelat_004)
        Me.Frame2.Controls.Add(Me.opTipoRelat_003)
        Me.Frame2.Controls.Add(Me.opTipoRelat_002)
        Me.Frame2.Controls.Add(Me.opTipoRelat_001)
        Me.Frame2.Controls.Add(Me.opTipoRelat_000)
        Me.Frame2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(8, 160)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Size = New System.Drawing.Size(625, 65)
        Me.Frame2.TabIndex = 14
        Me.Frame2.TabStop = False
        Me.Frame2.Text = "Tipo de Relatório"
        '
        'opTipoRelat_004
        '
        Me.opTipoRelat_004.BackColor = System.Drawing.SystemColors.Control
        Me.opTipoRelat_004.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opTipoRelat_004.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opTipoRelat_004.Location = New System.Drawing.Point(240, 40)
        Me.opTipoRelat_004.Name = "opTipoRelat_004"
        Me.opTipoRelat_004.Size = New System.Drawing.Size(129, 17)
        Me.opTipoRelat_004.TabIndex = 6
        Me.opTipoRelat_004.TabStop = True
        Me.opTipoRelat_004.Text = "Totais por Pirâmides"
        Me.opTipoRelat_004.UseVisualStyleBackColor = False
        '
        'opTipoRelat_003
        '
        Me.opTipoRelat_003.BackColor = System.Drawing.SystemColors.Control
        Me.opTipoRelat_003.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opTipoRelat_003.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opTipoRelat_003.Location = New System.Drawing.Point(240, 21)
        Me.opTipoRelat_003.Name = "opTipoRelat_003"
        Me.opTipoRelat_003.Size = New System.Drawing.Size(129, 17)
        Me.opTipoRelat_003.TabIndex = 5
        Me.opTipoRelat_003.TabStop = True
        Me.opTipoRelat_003.Text = "Totais por Local"
        Me.opTipoRelat_003.UseVisualStyleBackColor = False
        '
        'opTipoRelat_002
        '
        Me.opTipoRelat_002.BackColor = System.Drawing.SystemColors.Control
        Me.opTipoRelat_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opTipoRelat_002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opTipoRelat_002.Location = New System.Drawing.Point(416, 21)
        Me.opTipoRelat_002.Name = "opTipoRelat_002"
        Me.opTipoRelat_002.Size = New System.Drawing.Size(145, 17)
        Me.opTipoRelat_002.TabIndex = 7
        Me.opTipoRelat_002.TabStop = True
        Me.opTipoRelat_002.Text = "Totais por Natureza"
        Me.opTipoRelat_002.UseVisualStyleBackColor = False
        '
        'opTipoRelat_001
        '
        Me.opTipoRelat_001.BackColor = System.Drawing.SystemColors.Control
        Me.opTipoRelat_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opTipoRelat_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opTipoRelat_001.Location = New System.Drawing.Point(24, 39)
        Me.opTipoRelat_001.Name = "opTipoRelat_001"
        Me.opTipoRelat_001.Size = New System.Drawing.Size(153, 17)
        Me.opTipoRelat_001.TabIndex = 4
        Me.opTipoRelat_001.TabStop = True
        Me.opTipoRelat_001.Text = "Totais por Classificação"
        Me.opTipoRelat_001.UseVisualStyleBackColor = False
        '
        'opTipoRelat_000
        '
        Me.opTipoRelat_000.BackColor = System.Drawing.SystemColors.Control
        Me.opTipoRelat_000.Checked = True
        Me.opTipoRelat_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opTipoRelat_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opTipoRelat_000.Location = New System.Drawing.Point(24, 20)
        Me.opTipoRelat_000.Name = "opTipoRelat_000"
        Me.opTipoRelat_000.Size = New System.Drawing.Size(161, 17)
        Me.opTipoRelat_000.TabIndex = 3
        Me.opTipoRelat_000.TabStop = True
        Me.opTipoRelat_000.Text = "Pirâmides Cadastradas"
        Me.opTipoRelat_000.UseVisualStyleBackColor = False
        '
        'Frame6
        '
        Me.Frame6.BackColor = System.Drawing.SystemColors.Control
        Me.Frame6.Controls.Add(Me.mskDataIni)
        Me.Frame6.Controls.Add(Me.mskDataFim)
        Me.Frame6.Controls.Add(Me.Label2)
        Me.Frame6.Controls.Add(Me.Label1)
        Me.Frame6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame6.Location = New System.Drawing.Point(8, 88)
        Me.Frame6.Name = "Frame6"
        Me.Frame6.Size = New System.Drawing.Size(305, 65)
        Me.Frame6.TabIndex = 13
        Me.Frame6.TabStop = False
        Me.Frame6.Text = "Competência"
        '
        'mskDataIni
        '
        Me.mskDataIni.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskDataIni.HidePromptOnLeave = True
        Me.mskDataIni.Location = New System.Drawing.Point(48, 32)
        Me.mskDataIni.Mask = "##/##/####"
        Me.mskDataIni.Name = "mskDataIni"
        Me.mskDataIni.ResetOnPrompt = False
        Me.mskDataIni.ResetOnSpace = False
        Me.mskDataIni.Size = New System.Drawing.Size(77, 20)
        Me.mskDataIni.TabIndex = 0
        Me.mskDataIni.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'mskDataFim
        '
        Me.mskDataFim.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskDataFim.HidePromptOnLeave = True
        Me.mskDataFim.Location = New System.Drawing.Point(176, 32)
        Me.mskDataFim.Mask = "##/##/####"
        Me.mskDataFim.Name = "mskDataFim"
        Me.mskDataFim.ResetOnPrompt = False
        Me.mskDataFim.ResetOnSpace = False
        Me.mskDataFim.Size = New System.Drawing.Size(77, 20)
        Me.mskDataFim.TabIndex = 1
        Me.mskDataFim.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(173, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(55, 13)
        Me.Label2.TabIndex = 37
        Me.Label2.Text = "Data Final"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(45, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(60, 13)
        Me.Label1.TabIndex = 36
        Me.Label1.Text = "Data Inicial"
        '
        'Picture1
        '
        Me.Picture1.BackColor = System.Drawing.SystemColors.Window
        Me.Picture1.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbFixedSingle
        Me.Picture1.Controls.Add(Me.Label8)
        Me.Picture1.Controls.Add(Me.Label3)
        Me.Picture1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Picture1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Picture1.Location = New System.Drawing.Point(0, 0)
        Me.Picture1.Name = "Picture1"
        Me.Picture1.Size = New System.Drawing.Size(644, 49)
        Me.Picture1.TabIndex = 9
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(12, 4)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(138, 13)
        Me.Label8.TabIndex = 11
        Me.Label8.Text = "Pirâmide de Segurança"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(36, 24)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(174, 13)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "Relatório de pirâmide de segurança"
        '
        'CRTBAR1
        '
        Me.CRTBAR1.Align = VBLibrary.VBRUN.AlignConstants.vbAlignTop
        Me.CRTBAR1.BackColor = System.Drawing.SystemColors.Control
        Me.CRTBAR1.Dock = System.Windows.Forms.DockStyle.Top
        Me.CRTBAR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CRTBAR1.Location = New System.Drawing.Point(0, 49)
        Me.CRTBAR1.Name = "CRTBAR1"
        Me.CRTBAR1.Size = New System.Drawing.Size(644, 39)
        Me.CRTBAR1.TabIndex = 12
        '
        'SSTab
        '
        Me.SSTab.Controls.Add(Me.SSTab_TabPage0)
        Me.SSTab.Controls.Add(Me.SSTab_TabPage1)
        Me.SSTab.Controls.Add(Me.SSTab_TabPage2)
        Me.SSTab.Controls.Add(Me.SSTab_TabPage3)
        Me.SSTab.Controls.Add(Me.SSTab_TabPage4)
        Me.SSTab.Controls.Add(Me.SSTab_TabPage5)
        Me.SSTab.Controls.Add(Me.SSTab_TabPage6)
        Me.SSTab.Controls.Add(Me.SSTab_TabPage7)
        Me.SSTab.Controls.Add(Me.SSTab_TabPage8)
        Me.SSTab.Controls.Add(Me.SSTab_TabPage9)
        Me.SSTab.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab.ItemSize = New System.Drawing.Size(62, 20)
        Me.SSTab.Location = New System.Drawing.Point(8, 240)
        Me.SSTab.Multiline = True
        Me.SSTab.Name = "SSTab"
        Me.SSTab.SelectedIndex = 0
        Me.SSTab.ShowToolTips = True
        Me.SSTab.Size = New System.Drawing.Size(627, 229)
        Me.SSTab.SizeMode = System.Windows.Forms.TabSizeMode.FillToRight
        Me.SSTab.Tab = CType(0, Short)
        Me.SSTab.TabCaptionAlignment = System.Drawing.StringAlignment.Center
        Me.SSTab.TabIndex = 8
        Me.SSTab.TabMaxWidth = CType(0, Single)
        '
        'SSTab_TabPage0
        '
        Me.SSTab_TabPage0.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab_TabPage0.Controls.Add(Me.Command2)
        Me.SSTab_TabPage0.Controls.Add(Me.Command1)
        Me.SSTab_TabPage0.Controls.Add(Me.lstPiramide)
        Me.SSTab_TabPage0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab_TabPage0.Location = New System.Drawing.Point(4, 24)
        Me.SSTab_TabPage0.Name = "SSTab_TabPage0"
        Me.SSTab_TabPage0.Size = New System.Drawing.Size(619, 201)
        Me.SSTab_TabPage0.TabIndex = 0
        Me.SSTab_TabPage0.Text = "Pirâmide"
        '
        'Command2
        '
        Me.Command2.BackColor = System.Drawing.SystemColors.Control
        Me.Command2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Command2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command2.Location = New System.Drawing.Point(384, 176)
        Me.Command2.Name = "Command2"
        Me.Command2.Size = New System.Drawing.Size(105, 21)
        Me.Command2.TabIndex = 48
        Me.Command2.Text = "Desmarca Todos"
        Me.Command2.UseVisualStyleBackColor = False
        '
        'Command1
        '
        Me.Command1.BackColor = System.Drawing.SystemColors.Control
        Me.Command1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Command1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command1.Location = New System.Drawing.Point(504, 176)
        Me.Command1.Name = "Command1"
        Me.Command1.Size = New System.Drawing.Size(105, 21)
        Me.Command1.TabIndex = 47
        Me.Command1.Text = "Seleciona Todas"
        Me.Command1.UseVisualStyleBackColor = False
        '
        'lstPiramide
        '
        Me.lstPiramide.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstPiramide.ItemHeight = 14
        Me.lstPiramide.Location = New System.Drawing.Point(8, 12)
        Me.lstPiramide.Name = "lstPiramide"
        Me.lstPiramide.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple
        Me.lstPiramide.Size = New System.Drawing.Size(603, 158)
        Me.lstPiramide.TabIndex = 46
        '
        'SSTab_TabPage1
        '
        Me.SSTab_TabPage1.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab_TabPage1.Controls.Add(Me.lstFilial)
        Me.SSTab_TabPage1.Controls.Add(Me.Command3)
        Me.SSTab_TabPage1.Controls.Add(Me.Command4)
        Me.SSTab_TabPage1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab_TabPage1.Location = New System.Drawing.Point(4, 24)
        Me.SSTab_TabPage1.Name = "SSTab_TabPage1"
        Me.SSTab_TabPage1.Size = New System.Drawing.Size(619, 201)
        Me.SSTab_TabPage1.TabIndex = 1
        Me.SSTab_TabPage1.Text = "Filial"
        '
        'lstFilial
        '
        Me.lstFilial.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstFilial.ItemDataValues = "lstFilial\r0"
        Me.lstFilial.ItemHeight = 14
        Me.lstFilial.Location = New System.Drawing.Point(8, 12)
        Me.lstFilial.Name = "lstFilial"
        Me.lstFilial.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple
        Me.lstFilial.Size = New System.Drawing.Size(603, 158)
        Me.lstFilial.TabIndex = 43
        '
        'Command3
        '
        Me.Command3.BackColor = System.Drawing.SystemColors.Control
        Me.Command3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Command3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command3.Location = New System.Drawing.Point(504, 176)
        Me.Command3.Name = "Command3"
        Me.Command3.Size = New System.Drawing.Size(105, 21)
        Me.Command3.TabIndex = 44
        Me.Command3.Text = "Seleciona Todas"
        Me.Command3.UseVisualStyleBackColor = False
        '
        'Command4
        '
        Me.Command4.BackColor = System.Drawing.SystemColors.Control
        Me.Command4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Command4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command4.Location = New System.Drawing.Point(384, 176)
        Me.Command4.Name = "Command4"
        Me.Command4.Size = New System.Drawing.Size(105, 21)
        Me.Command4.TabIndex = 45
        Me.Command4.Text = "Desmarca Todos"
        Me.Command4.UseVisualStyleBackColor = False
        '
        'SSTab_TabPage2
        '
        Me.SSTab_TabPage2.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab_TabPage2.Controls.Add(Me.lstLotacao)
        Me.SSTab_TabPage2.Controls.Add(Me.chkDesabilitadas)
        Me.SSTab_TabPage2.Controls.Add(Me.cmdMarca)
        Me.SSTab_TabPage2.Controls.Add(Me.cmdDesmarca)
        Me.SSTab_TabPage2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab_TabPage2.Location = New System.Drawing.Point(4, 24)
        Me.SSTab_TabPage2.Name = "SSTab_TabPage2"
        Me.SSTab_TabPage2.Size = New System.Drawing.Size(619, 201)
        Me.SSTab_TabPage2.TabIndex = 2
        Me.SSTab_TabPage2.Text = "Lotação"
        '
        'lstLotacao
        '
        Me.lstLotacao.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstLotacao.ItemHeight = 14
        Me.lstLotacao.Location = New System.Drawing.Point(8, 12)
        Me.lstLotacao.Name = "lstLotacao"
        Me.lstLotacao.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple
        Me.lstLotacao.Size = New System.Drawing.Size(603, 158)
        Me.lstLotacao.TabIndex = 39
        '
        'chkDesabilitadas
        '
        Me.chkDesabilitadas.BackColor = System.Drawing.SystemColors.Control
        Me.chkDesabilitadas.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkDesabilitadas.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkDesabilitadas.Location = New System.Drawing.Point(8, 176)
        Me.chkDesabilitadas.Name = "chkDesabilitadas"
        Me.chkDesabilitadas.Size = New System.Drawing.Size(209, 17)
        Me.chkDesabilitadas.TabIndex = 40
        Me.chkDesabilitadas.Text = "Visualiza Lotações Desabilitadas"
        Me.chkDesabilitadas.UseVisualStyleBackColor = False
        '
        'cmdMarca
        '
        Me.cmdMarca.BackColor = System.Drawing.SystemColors.Control
        Me.cmdMarca.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdMarca.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdMarca.Location = New System.Drawing.Point(504, 176)
        Me.cmdMarca.Name = "cmdMarca"
        Me.cmdMarca.Size = New System.Drawing.Size(105, 21)
        Me.cmdMarca.TabIndex = 41
        Me.cmdMarca.Text = "Seleciona Todas"
        Me.cmdMarca.UseVisualStyleBackColor = False
        '
        'cmdDesmarca
        '
        Me.cmdDesmarca.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDesmarca.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDesmarca.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDesmarca.Location = New System.Drawing.Point(384, 176)
        Me.cmdDesmarca.Name = "cmdDesmarca"
        Me.cmdDesmarca.Size = New System.Drawing.Size(105, 21)
        Me.cmdDesmarca.TabIndex = 42
        Me.cmdDesmarca.Text = "Desmarca Todos"
        Me.cmdDesmarca.UseVisualStyleBackColor = False
        '
        'SSTab_TabPage3
        '
        Me.SSTab_TabPage3.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab_TabPage3.Controls.Add(Me.Command7)
        Me.SSTab_TabPage3.Controls.Add(Me.Command8)
        Me.SSTab_TabPage3.Controls.Add(Me.LstTime)
        Me.SSTab_TabPage3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab_TabPage3.Location = New System.Drawing.Point(4, 24)
        Me.SSTab_TabPage3.Name = "SSTab_TabPage3"
        Me.SSTab_TabPage3.Size = New System.Drawing.Size(619, 201)
        Me.SSTab_TabPage3.TabIndex = 3
        Me.SSTab_TabPage3.Text = "Time"
        '
        'Command7
        '
        Me.Command7.BackColor = System.Drawing.SystemColors.Control
        Me.Command7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Command7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command7.Location = New System.Drawing.Point(384, 176)
        Me.Command7.Name = "Command7"
        Me.Command7.Size = New System.Drawing.Size(105, 21)
        Me.Command7.TabIndex = 15
        Me.Command7.Text = "Desmarca Todos"
        Me.Command7.UseVisualStyleBackColor = False
        '
        'Command8
        '
        Me.Command8.BackColor = System.Drawing.SystemColors.Control
        Me.Command8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Command8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command8.Location = New System.Drawing.Point(504, 176)
        Me.Command8.Name = "Command8"
        Me.Command8.Size = New System.Drawing.Size(105, 21)
        Me.Command8.TabIndex = 16
        Me.Command8.Text = "Seleciona Todas"
        Me.Command8.UseVisualStyleBackColor = False
        '
        'LstTime
        '
        Me.LstTime.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LstTime.ItemHeight = 14
        Me.LstTime.Location = New System.Drawing.Point(8, 12)
        Me.LstTime.Name = "LstTime"
        Me.LstTime.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple
        Me.LstTime.Size = New System.Drawing.Size(603, 158)
        Me.LstTime.TabIndex = 17
        '
        'SSTab_TabPage4
        '
        Me.SSTab_TabPage4.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab_TabPage4.Controls.Add(Me.Command9)
        Me.SSTab_TabPage4.Controls.Add(Me.Command10)
        Me.SSTab_TabPage4.Controls.Add(Me.lstEmitente)
        Me.SSTab_TabPage4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab_TabPage4.Location = New System.Drawing.Point(4, 24)
        Me.SSTab_TabPage4.Name = "SSTab_TabPage4"
        Me.SSTab_TabPage4.Size = New System.Drawing.Size(619, 201)
        Me.SSTab_TabPage4.TabIndex = 4
        Me.SSTab_TabPage4.Text = "Emitente"
        '
        'Command9
        '
        Me.Command9.BackColor = System.Drawing.SystemColors.Control
        Me.Command9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Command9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command9.Location = New System.Drawing.Point(504, 176)
        Me.Command9.Name = "Command9"
        Me.Command9.Size = New System.Drawing.Size(105, 21)
        Me.Command9.TabIndex = 21
        Me.Command9.Text = "Seleciona Todas"
        Me.Command9.UseVisualStyleBackColor = False
        '
        'Command10
        '
        Me.Command10.BackColor = System.Drawing.SystemColors.Control
        Me.Command10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Command10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command10.Location = New System.Drawing.Point(384, 176)
        Me.Command10.Name = "Command10"
        Me.Command10.Size = New System.Drawing.Size(105, 21)
        Me.Command10.TabIndex = 22
        Me.Command10.Text = "Desmarca Todos"
        Me.Command10.UseVisualStyleBackColor = False
        '
        'lstEmitente
        '
        Me.lstEmitente.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstEmitente.ItemHeight = 14
        Me.lstEmitente.Location = New System.Drawing.Point(8, 12)
        Me.lstEmitente.Name = "lstEmitente"
        Me.lstEmitente.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple
        Me.lstEmitente.Size = New System.Drawing.Size(603, 158)
        Me.lstEmitente.TabIndex = 23
        '
        'SSTab_TabPage5
        '
        Me.SSTab_TabPage5.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab_TabPage5.Controls.Add(Me.Command5)
        Me.SSTab_TabPage5.Controls.Add(Me.Command6)
        Me.SSTab_TabPage5.Controls.Add(Me.lstColab)
        Me.SSTab_TabPage5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab_TabPage5.Location = New System.Drawing.Point(4, 24)
        Me.SSTab_TabPage5.Name = "SSTab_TabPage5"
        Me.SSTab_TabPage5.Size = New System.Drawing.Size(619, 201)
        Me.SSTab_TabPage5.TabIndex = 5
        Me.SSTab_TabPage5.Text = "Resp. Cadastro"
        '
        'Command5
        '
        Me.Command5.BackColor = System.Drawing.SystemColors.Control
        Me.Command5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Command5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command5.Location = New System.Drawing.Point(384, 176)
        Me.Command5.Name = "Command5"
        Me.Command5.Size = New System.Drawing.Size(105, 21)
        Me.Command5.TabIndex = 18
        Me.Command5.Text = "Desmarca Todos"
        Me.Command5.UseVisualStyleBackColor = False
        '
        'Command6
        '
        Me.Command6.BackColor = System.Drawing.SystemColors.Control
        Me.Command6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Command6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command6.Location = New System.Drawing.Point(504, 176)
        Me.Command6.Name = "Command6"
        Me.Command6.Size = New System.Drawing.Size(105, 21)
        Me.Command6.TabIndex = 19
        Me.Command6.Text = "Seleciona Todas"
        Me.Command6.UseVisualStyleBackColor = False
        '
        'lstColab
        '
        Me.lstColab.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstColab.ItemHeight = 14
        Me.lstColab.Location = New System.Drawing.Point(8, 12)
        Me.lstColab.Name = "lstColab"
        Me.lstColab.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple
        Me.lstColab.Size = New System.Drawing.Size(603, 158)
        Me.lstColab.TabIndex = 20
        '
        'SSTab_TabPage6
        '
        Me.SSTab_TabPage6.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab_TabPage6.Controls.Add(Me.lstRespAcao)
        Me.SSTab_TabPage6.Controls.Add(Me.Command11)
        Me.SSTab_TabPage6.Controls.Add(Me.Command12)
        Me.SSTab_TabPage6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab_TabPage6.Location = New System.Drawing.Point(4, 24)
        Me.SSTab_TabPage6.Name = "SSTab_TabPage6"
        Me.SSTab_TabPage6.Size = New System.Drawing.Size(619, 201)
        Me.SSTab_TabPage6.TabIndex = 6
        Me.SSTab_TabPage6.Text = "Resp. Ação"
        '
        'lstRespAcao
        '
        Me.lstRespAcao.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstRespAcao.ItemHeight = 14
        Me.lstRespAcao.Location = New System.Drawing.Point(8, 12)
        Me.lstRespAcao.Name = "lstRespAcao"
        Me.lstRespAcao.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple
        Me.lstRespAcao.Size = New System.Drawing.Size(603, 158)
        Me.lstRespAcao.TabIndex = 24
        '
        'Command11
        '
        Me.Command11.BackColor = System.Drawing.SystemColors.Control
        Me.Command11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Command11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command11.Location = New System.Drawing.Point(504, 176)
        Me.Command11.Name = "Command11"
        Me.Command11.Size = New System.Drawing.Size(105, 21)
        Me.Command11.TabIndex = 25
        Me.Command11.Text = "Seleciona Todas"
        Me.Command11.UseVisualStyleBackColor = False
        '
        'Command12
        '
        Me.Command12.BackColor = System.Drawing.SystemColors.Control
        Me.Command12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Command12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command12.Location = New System.Drawing.Point(384, 176)
        Me.Command12.Name = "Command12"
        Me.Command12.Size = New System.Drawing.Size(105, 21)
        Me.Command12.TabIndex = 26
        Me.Command12.Text = "Desmarca Todos"
        Me.Command12.UseVisualStyleBackColor = False
        '
        'SSTab_TabPage7
        '
        Me.SSTab_TabPage7.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab_TabPage7.Controls.Add(Me.Command13)
        Me.SSTab_TabPage7.Controls.Add(Me.Command14)
        Me.SSTab_TabPage7.Controls.Add(Me.lstClassificacao)
        Me.SSTab_TabPage7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab_TabPage7.Location = New System.Drawing.Point(4, 24)
        Me.SSTab_TabPage7.Name = "SSTab_TabPage7"
        Me.SSTab_TabPage7.Size = New System.Drawing.Size(619, 201)
        Me.SSTab_TabPage7.TabIndex = 7
        Me.SSTab_TabPage7.Text = "Classificação"
        '
        'Command13
        '
        Me.Command13.BackColor = System.Drawing.SystemColors.Control
        Me.Command13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Command13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command13.Location = New System.Drawing.Point(384, 176)
        Me.Command13.Name = "Command13"
        Me.Command13.Size = New System.Drawing.Size(105, 21)
        Me.Command13.TabIndex = 27
        Me.Command13.Text = "Desmarca Todos"
        Me.Command13.UseVisualStyleBackColor = False
        '
        'Command14
        '
        Me.Command14.BackColor = System.Drawing.SystemColors.Control
        Me.Command14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Command14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command14.Location = New System.Drawing.Point(504, 176)
        Me.Command14.Name = "Command14"
        Me.Command14.Size = New System.Drawing.Size(105, 21)
        Me.Command14.TabIndex = 28
        Me.Command14.Text = "Seleciona Todas"
        Me.Command14.UseVisualStyleBackColor = False
        '
        'lstClassificacao
        '
        Me.lstClassificacao.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstClassificacao.ItemHeight = 14
        Me.lstClassificacao.Location = New System.Drawing.Point(8, 12)
        Me.lstClassificacao.Name = "lstClassificacao"
        Me.lstClassificacao.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple
        Me.lstClassificacao.Size = New System.Drawing.Size(603, 158)
        Me.lstClassificacao.TabIndex = 29
        '
        'SSTab_TabPage8
        '
        Me.SSTab_TabPage8.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab_TabPage8.Controls.Add(Me.Command15)
        Me.SSTab_TabPage8.Controls.Add(Me.Command16)
        Me.SSTab_TabPage8.Controls.Add(Me.lstNatureza)
        Me.SSTab_TabPage8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab_TabPage8.Location = New System.Drawing.Point(4, 24)
        Me.SSTab_TabPage8.Name = "SSTab_TabPage8"
        Me.SSTab_TabPage8.Size = New System.Drawing.Size(619, 201)
        Me.SSTab_TabPage8.TabIndex = 8
        Me.SSTab_TabPage8.Text = "Natureza"
        '
        'Command15
        '
        Me.Command15.BackColor = System.Drawing.SystemColors.Control
        Me.Command15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Command15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command15.Location = New System.Drawing.Point(384, 176)
        Me.Command15.Name = "Command15"
        Me.Command15.Size = New System.Drawing.Size(105, 21)
        Me.Command15.TabIndex = 30
        Me.Command15.Text = "Desmarca Todos"
        Me.Command15.UseVisualStyleBackColor = False
        '
        'Command16
        '
        Me.Command16.BackColor = System.Drawing.SystemColors.Control
        Me.Command16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Command16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command16.Location = New System.Drawing.Point(504, 176)
        Me.Command16.Name = "Command16"
        Me.Command16.Size = New System.Drawing.Size(105, 21)
        Me.Command16.TabIndex = 31
        Me.Command16.Text = "Seleciona Todas"
        Me.Command16.UseVisualStyleBackColor = False
        '
        'lstNatureza
        '
        Me.lstNatureza.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstNatureza.ItemHeight = 14
        Me.lstNatureza.Location = New System.Drawing.Point(8, 12)
        Me.lstNatureza.Name = "lstNatureza"
        Me.lstNatureza.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple
        Me.lstNatureza.Size = New System.Drawing.Size(603, 158)
        Me.lstNatureza.TabIndex = 32
        '
        'SSTab_TabPage9
        '
        Me.SSTab_TabPage9.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab_TabPage9.Controls.Add(Me.Command17)
        Me.SSTab_TabPage9.Controls.Add(Me.Command18)
        Me.SSTab_TabPage9.Controls.Add(Me.lstLocal)
        Me.SSTab_TabPage9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab_TabPage9.Location = New System.Drawing.Point(4, 24)
        Me.SSTab_TabPage9.Name = "SSTab_TabPage9"
        Me.SSTab_TabPage9.Size = New System.Drawing.Size(619, 201)
        Me.SSTab_TabPage9.TabIndex = 9
        Me.SSTab_TabPage9.Text = "Local"
        '
        'Command17
        '
        Me.Command17.BackColor = System.Drawing.SystemColors.Control
        Me.Command17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Command17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command17.Location = New System.Drawing.Point(384, 176)
        Me.Command17.Name = "Command17"
        Me.Command17.Size = New System.Drawing.Size(105, 21)
        Me.Command17.TabIndex = 33
        Me.Command17.Text = "Desmarca Todos"
        Me.Command17.UseVisualStyleBackColor = False
        '
        'Command18
        '
        Me.Command18.BackColor = System.Drawing.SystemColors.Control
        Me.Command18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Command18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command18.Location = New System.Drawing.Point(504, 176)
        Me.Command18.Name = "Command18"
        Me.Command18.Size = New System.Drawing.Size(105, 21)
        Me.Command18.TabIndex = 34
        Me.Command18.Text = "Seleciona Todas"
        Me.Command18.UseVisualStyleBackColor = False
        '
        'lstLocal
        '
        Me.lstLocal.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstLocal.ItemHeight = 14
        Me.lstLocal.Location = New System.Drawing.Point(8, 12)
        Me.lstLocal.Name = "lstLocal"
        Me.lstLocal.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple
        Me.lstLocal.Size = New System.Drawing.Size(603, 158)
        Me.lstLocal.TabIndex = 35
        '
        'f77Piram_Imprime
        '
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.vbFixedSingle
        Me.ClientSize = New System.Drawing.Size(644, 476)
        Me.Controls.Add(Me.CRTBAR1)
        Me.Controls.Add(Me.Picture1)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.Frame2)
        Me.Controls.Add(Me.Frame6)
        Me.Controls.Add(Me.SSTab)
        Me.HelpContextID = 60400000
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(0, 5)
        Me.MaxButton = False
        Me.MDIChild = True
        Me.MinButton = False
        Me.MinimizeBox = False
        Me.Name = "f77Piram_Imprime"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Relatórios"
        Me.Frame1.ResumeLayout(False)
        Me.Frame2.ResumeLayout(False)
        Me.Frame6.ResumeLayout(False)
        Me.Frame6.PerformLayout()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Picture1.ResumeLayout(False)
        Me.Picture1.PerformLayout()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SSTab, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SSTab.ResumeLayout(False)
        Me.SSTab_TabPage0.ResumeLayout(False)
        Me.SSTab_TabPage1.ResumeLayout(False)
        Me.SSTab_TabPage2.ResumeLayout(False)
        Me.SSTab_TabPage3.ResumeLayout(False)
        Me.SSTab_TabPage4.ResumeLayout(False)
        Me.SSTab_TabPage5.ResumeLayout(False)
        Me.SSTab_TabPage6.ResumeLayout(False)
        Me.SSTab_TabPage7.ResumeLayout(False)
        Me.SSTab_TabPage8.ResumeLayout(False)
        Me.SSTab_TabPage9.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents Frame1 As VBLibrary.VB6Frame
    Public WithEvents cbStatus As VBLibrary.VB6ComboBox
    Public WithEvents Frame2 As VBLibrary.VB6Frame
    Public WithEvents opTipoRelat_004 As VBLibrary.VB6OptionButton
    Public WithEvents opTipoRelat_003 As VBLibrary.VB6OptionButton
    Public WithEvents opTipoRelat_002 As VBLibrary.VB6OptionButton
    Public WithEvents opTipoRelat_001 As VBLibrary.VB6OptionButton
    Public WithEvents opTipoRelat_000 As VBLibrary.VB6OptionButton
    Public WithEvents Frame6 As VBLibrary.VB6Frame
    Public WithEvents mskDataIni As VBLibrary.VB6MaskEdBox
    Public WithEvents mskDataFim As VBLibrary.VB6MaskEdBox
    Public WithEvents Label2 As VBLibrary.VB6Label
    Public WithEvents Label1 As VBLibrary.VB6Label
    Public WithEvents Picture1 As VBLibrary.VB6PictureBox
    Public WithEvents Label8 As VBLibrary.VB6Label
    Public WithEvents Label3 As VBLibrary.VB6Label
    Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
    Public WithEvents SSTab As VBLibrary.VB6SSTab
    Public WithEvents SSTab_TabPage0 As System.Windows.Forms.TabPage
    Public WithEvents Command2 As VBLibrary.VB6CommandButton
    Public WithEvents Command1 As VBLibrary.VB6CommandButton
    Public WithEvents lstPiramide As VBLibrary.VB6ListBox
    Public WithEvents SSTab_TabPage1 As System.Windows.Forms.TabPage
    Public WithEvents lstFilial As VBLibrary.VB6ListBox
    Public WithEvents Command3 As VBLibrary.VB6CommandButton
    Public WithEvents Command4 As VBLibrary.VB6CommandButton
    Public WithEvents SSTab_TabPage2 As System.Windows.Forms.TabPage
    Public WithEvents lstLotacao As VBLibrary.VB6ListBox
    Public WithEvents chkDesabilitadas As VBLibrary.VB6CheckBox
    Public WithEvents cmdMarca As VBLibrary.VB6CommandButton
    Public WithEvents cmdDesmarca As VBLibrary.VB6CommandButton
    Public WithEvents SSTab_TabPage3 As System.Windows.Forms.TabPage
    Public WithEvents Command7 As VBLibrary.VB6CommandButton
    Public WithEvents Command8 As VBLibrary.VB6CommandButton
    Public WithEvents LstTime As VBLibrary.VB6ListBox
    Public WithEvents SSTab_TabPage4 As System.Windows.Forms.TabPage
    Public WithEvents Command9 As VBLibrary.VB6CommandButton
    Public WithEvents Command10 As VBLibrary.VB6CommandButton
    Public WithEvents lstEmitente As VBLibrary.VB6ListBox
    Public WithEvents SSTab_TabPage5 As System.Windows.Forms.TabPage
    Public WithEvents Command5 As VBLibrary.VB6CommandButton
    Public WithEvents Command6 As VBLibrary.VB6CommandButton
    Public WithEvents lstColab As VBLibrary.VB6ListBox
    Public WithEvents SSTab_TabPage6 As System.Windows.Forms.TabPage
    Public WithEvents lstRespAcao As VBLibrary.VB6ListBox
    Public WithEvents Command11 As VBLibrary.VB6CommandButton
    Public WithEvents Command12 As VBLibrary.VB6CommandButton
    Public WithEvents SSTab_TabPage7 As System.Windows.Forms.TabPage
    Public WithEvents Command13 As VBLibrary.VB6CommandButton
    Public WithEvents Command14 As VBLibrary.VB6CommandButton
    Public WithEvents lstClassificacao As VBLibrary.VB6ListBox
    Public WithEvents SSTab_TabPage8 As System.Windows.Forms.TabPage
    Public WithEvents Command15 As VBLibrary.VB6CommandButton
    Public WithEvents Command16 As VBLibrary.VB6CommandButton
    Public WithEvents lstNatureza As VBLibrary.VB6ListBox
    Public WithEvents SSTab_TabPage9 As System.Windows.Forms.TabPage
    Public WithEvents Command17 As VBLibrary.VB6CommandButton
    Public WithEvents Command18 As VBLibrary.VB6CommandButton
    Public WithEvents lstLocal As VBLibrary.VB6ListBox
End Class
