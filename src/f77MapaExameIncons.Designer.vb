<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class f77MapaExameIncons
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

    Public fraIntervaloDatas As VBLibrary.VB6ControlArray(Of VBLibrary.VB6Frame)
    Public lblDataIni As VBLibrary.VB6ControlArray(Of VBLibrary.VB6Label)
    Public chkOpcaoRel As VBLibrary.VB6ControlArray(Of VBLibrary.VB6CheckBox)
    Public optQuebra As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    Public cmdTodDes As VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)
    Public cmdTodSel As VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)
    Public lstDados As VBLibrary.VB6ControlArray(Of VBLibrary.VB6CheckedListBox)
    Public lblDados As VBLibrary.VB6ControlArray(Of VBLibrary.VB6Label)
#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.fraIntervaloDatas_000 = New VBLibrary.VB6Frame
        Me.mskData = New VBLibrary.VB6MaskEdBox
        Me.lblDataIni_000 = New VBLibrary.VB6Label
        Me.Picture1 = New VBLibrary.VB6PictureBox
        Me.lblTitulo = New VBLibrary.VB6Label
        Me.Label96 = New VBLibrary.VB6Label
        Me.fraOpcaoGeracaoRel = New VBLibrary.VB6Frame
        Me.chkOpcaoRel_002 = New VBLibrary.VB6CheckBox
        Me.chkOpcaoRel_001 = New VBLibrary.VB6CheckBox
        Me.fraOpcaoQuebra = New VBLibrary.VB6Frame
        Me.optQuebra_001 = New VBLibrary.VB6OptionButton
        Me.optQuebra_000 = New VBLibrary.VB6OptionButton
        Me.optQuebra_003 = New VBLibrary.VB6OptionButton
        Me.optQuebra_002 = New VBLibrary.VB6OptionButton
        Me.CMDialog1_old = New VBLibrary.VB6CommonDialog
        Me.PL1 = New CRPLst80.PL
        Me.CRTBAR1 = New CRToolBar80.CRTBAR
        Me.SSTab1 = New VBLibrary.VB6SSTab
        Me.SSTab1_TabPage0 = New System.Windows.Forms.TabPage
        Me.cmdTodSel_000 = New VBLibrary.VB6CommandButton
        Me.cmdTodDes_000 = New VBLibrary.VB6CommandButton
        Me.lstDados_000 = New VBLibrary.VB6CheckedListBox
        Me.lblDados_000 = New VBLibrary.VB6Label
        Me.SSTab1_TabPage1 = New System.Windows.Forms.TabPage
        Me.cmdTodDes_001 = New VBLibrary.VB6CommandButton
        Me.cmdTodSel_001 = New VBLibrary.VB6CommandButton
        Me.lstDados_001 = New VBLibrary.VB6CheckedListBox
        Me.lblDados_001 = New VBLibrary.VB6Label
        Me.SSTab1_TabPage2 = New System.Windows.Forms.TabPage
        Me.cmdTodDes_002 = New VBLibrary.VB6CommandButton
        Me.cmdTodSel_002 = New VBLibrary.VB6CommandButton
        Me.lstDados_002 = New VBLibrary.VB6CheckedListBox
        Me.lblDados_002 = New VBLibrary.VB6Label
        Me.SSTab1_TabPage3 = New System.Windows.Forms.TabPage
        Me.lblDados_003 = New VBLibrary.VB6Label
        Me.lstDados_003 = New VBLibrary.VB6CheckedListBox
        Me.cmdTodSel_003 = New VBLibrary.VB6CommandButton
        Me.cmdTodDes_003 = New VBLibrary.VB6CommandButton
        Me.SSTab1_TabPage4 = New System.Windows.Forms.TabPage
        Me.lstDados_004 = New VBLibrary.VB6CheckedListBox
        Me.cmdTodSel_004 = New VBLibrary.VB6CommandButton
        Me.cmdTodDes_004 = New VBLibrary.VB6CommandButton
        Me.lblDados_004 = New VBLibrary.VB6Label
        Me.SSTab1_TabPage5 = New System.Windows.Forms.TabPage
        Me.cmdTodDes_005 = New VBLibrary.VB6CommandButton
        Me.cmdTodSel_005 = New VBLibrary.VB6CommandButton
        Me.lstDados_005 = New VBLibrary.VB6CheckedListBox
        Me.lblDados_005 = New VBLibrary.VB6Label
        Me.fraIntervaloDatas_000.SuspendLayout()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Picture1.SuspendLayout()
        Me.fraOpcaoGeracaoRel.SuspendLayout()
        Me.fraOpcaoQuebra.SuspendLayout()
        CType(Me.PL1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SSTab1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SSTab1.SuspendLayout()
        Me.SSTab1_TabPage0.SuspendLayout()
        Me.SSTab1_TabPage1.SuspendLayout()
        Me.SSTab1_TabPage2.SuspendLayout()
        Me.SSTab1_TabPage3.SuspendLayout()
        Me.SSTab1_TabPage4.SuspendLayout()
        Me.SSTab1_TabPage5.SuspendLayout()
        Me.SuspendLayout()
        '
        'fraIntervaloDatas_000
        '
        Me.fraIntervaloDatas_000.BackColor = System.Drawing.SystemColors.Control
        Me.fraIntervaloDatas_000.Controls.Add(Me.mskData)
        Me.fraIntervaloDatas_000.Controls.Add(Me.lblDataIni_000)
        Me.fraIntervaloDatas_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraIntervaloDatas_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraIntervaloDatas_000.Location = New System.Drawing.Point(8, 96)
        Me.fraIntervaloDatas_000.Name = "fraIntervaloDatas_000"
        Me.fraIntervaloDatas_000.Size = New System.Drawing.Size(183, 43)
        Me.fraIntervaloDatas_000.TabIndex = 38
        Me.fraIntervaloDatas_000.TabStop = False
        '
        'mskData
        '
        Me.mskData.AllowPromptAsInput = False
        Me.mskData.ClipMode = VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
        Me.mskData.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.mskData.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskData.HidePromptOnLeave = True
        Me.mskData.Location = New System.Drawing.Point(88, 16)
        Me.mskData.Mask = "####\/##"
        Me.mskData.Name = "mskData"
        Me.mskData.ResetOnPrompt = False
        Me.mskData.ResetOnSpace = False
        Me.mskData.Size = New System.Drawing.Size(71, 20)
        Me.mskData.TabIndex = 39
        Me.mskData.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        '
        'lblDataIni_000
        '
        Me.lblDataIni_000.AutoSize = True
        Me.lblDataIni_000.BackColor = System.Drawing.SystemColors.Control
        Me.lblDataIni_000.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.lblDataIni_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDataIni_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDataIni_000.Location = New System.Drawing.Point(15, 19)
        Me.lblDataIni_000.Name = "lblDataIni_000"
        Me.lblDataIni_000.Size = New System.Drawing.Size(69, 13)
        Me.lblDataIni_000.TabIndex = 40
        Me.lblDataIni_000.Text = "Competência"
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
        Me.Picture1.Size = New System.Drawing.Size(631, 49)
        Me.Picture1.TabIndex = 7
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
        Me.lblTitulo.TabIndex = 9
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
        Me.Label96.Size = New System.Drawing.Size(297, 13)
        Me.Label96.TabIndex = 8
        Me.Label96.Text = "Emissão de relatórios de inconsistências do mapa de exames."
        '
        'fraOpcaoGeracaoRel
        '
        Me.fraOpcaoGeracaoRel.BackColor = System.Drawing.SystemColors.Control
        Me.fraOpcaoGeracaoRel.Controls.Add(Me.chkOpcaoRel_002)
        Me.fraOpcaoGeracaoRel.Controls.Add(Me.chkOpcaoRel_001)
        Me.fraOpcaoGeracaoRel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraOpcaoGeracaoRel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraOpcaoGeracaoRel.Location = New System.Drawing.Point(212, 372)
        Me.fraOpcaoGeracaoRel.Name = "fraOpcaoGeracaoRel"
        Me.fraOpcaoGeracaoRel.Size = New System.Drawing.Size(144, 60)
        Me.fraOpcaoGeracaoRel.TabIndex = 3
        Me.fraOpcaoGeracaoRel.TabStop = False
        Me.fraOpcaoGeracaoRel.Text = "Opções do Relatório"
        '
        'chkOpcaoRel_002
        '
        Me.chkOpcaoRel_002.BackColor = System.Drawing.SystemColors.Control
        Me.chkOpcaoRel_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkOpcaoRel_002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkOpcaoRel_002.Location = New System.Drawing.Point(8, 36)
        Me.chkOpcaoRel_002.Name = "chkOpcaoRel_002"
        Me.chkOpcaoRel_002.Size = New System.Drawing.Size(130, 17)
        Me.chkOpcaoRel_002.TabIndex = 11
        Me.chkOpcaoRel_002.Text = "Ordem por Matrícula"
        Me.ToolTip1.SetToolTip(Me.chkOpcaoRel_002, "Padrão Ordem Alfabética")
        Me.chkOpcaoRel_002.UseVisualStyleBackColor = False
        '
        'chkOpcaoRel_001
        '
        Me.chkOpcaoRel_001.BackColor = System.Drawing.SystemColors.Control
        Me.chkOpcaoRel_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkOpcaoRel_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkOpcaoRel_001.Location = New System.Drawing.Point(8, 16)
        Me.chkOpcaoRel_001.Name = "chkOpcaoRel_001"
        Me.chkOpcaoRel_001.Size = New System.Drawing.Size(130, 17)
        Me.chkOpcaoRel_001.TabIndex = 4
        Me.chkOpcaoRel_001.Text = "Exporta para Arquivo"
        Me.chkOpcaoRel_001.UseVisualStyleBackColor = False
        '
        'fraOpcaoQuebra
        '
        Me.fraOpcaoQuebra.BackColor = System.Drawing.SystemColors.Control
        Me.fraOpcaoQuebra.Controls.Add(Me.optQuebra_001)
        Me.fraOpcaoQuebra.Controls.Add(Me.optQuebra_000)
        Me.fraOpcaoQuebra.Controls.Add(Me.optQuebra_003)
        Me.fraOpcaoQuebra.Controls.Add(Me.optQuebra_002)
        Me.fraOpcaoQuebra.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraOpcaoQuebra.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraOpcaoQuebra.Location = New System.Drawing.Point(8, 372)
        Me.fraOpcaoQuebra.Name = "fraOpcaoQuebra"
        Me.fraOpcaoQuebra.Size = New System.Drawing.Size(191, 59)
        Me.fraOpcaoQuebra.TabIndex = 0
        Me.fraOpcaoQuebra.TabStop = False
        Me.fraOpcaoQuebra.Text = "Opções de Quebra"
        '
        'optQuebra_001
        '
        Me.optQuebra_001.BackColor = System.Drawing.SystemColors.Control
        Me.optQuebra_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optQuebra_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optQuebra_001.Location = New System.Drawing.Point(8, 40)
        Me.optQuebra_001.Name = "optQuebra_001"
        Me.optQuebra_001.Size = New System.Drawing.Size(86, 16)
        Me.optQuebra_001.TabIndex = 6
        Me.optQuebra_001.TabStop = True
        Me.optQuebra_001.Text = "Filial"
        Me.optQuebra_001.UseVisualStyleBackColor = False
        '
        'optQuebra_000
        '
        Me.optQuebra_000.BackColor = System.Drawing.SystemColors.Control
        Me.optQuebra_000.Checked = True
        Me.optQuebra_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optQuebra_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optQuebra_000.Location = New System.Drawing.Point(8, 20)
        Me.optQuebra_000.Name = "optQuebra_000"
        Me.optQuebra_000.Size = New System.Drawing.Size(86, 16)
        Me.optQuebra_000.TabIndex = 5
        Me.optQuebra_000.TabStop = True
        Me.optQuebra_000.Text = "Empresa"
        Me.optQuebra_000.UseVisualStyleBackColor = False
        '
        'optQuebra_003
        '
        Me.optQuebra_003.BackColor = System.Drawing.SystemColors.Control
        Me.optQuebra_003.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optQuebra_003.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optQuebra_003.Location = New System.Drawing.Point(101, 38)
        Me.optQuebra_003.Name = "optQuebra_003"
        Me.optQuebra_003.Size = New System.Drawing.Size(86, 16)
        Me.optQuebra_003.TabIndex = 2
        Me.optQuebra_003.TabStop = True
        Me.optQuebra_003.Text = "GPS"
        Me.optQuebra_003.UseVisualStyleBackColor = False
        '
        'optQuebra_002
        '
        Me.optQuebra_002.BackColor = System.Drawing.SystemColors.Control
        Me.optQuebra_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optQuebra_002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optQuebra_002.Location = New System.Drawing.Point(101, 22)
        Me.optQuebra_002.Name = "optQuebra_002"
        Me.optQuebra_002.Size = New System.Drawing.Size(86, 16)
        Me.optQuebra_002.TabIndex = 1
        Me.optQuebra_002.TabStop = True
        Me.optQuebra_002.Text = "Lotação"
        Me.optQuebra_002.UseVisualStyleBackColor = False
        '
        'CMDialog1_old
        '
        Me.CMDialog1_old.ColorDialog = Nothing
        Me.CMDialog1_old.FontDialog = Nothing
        Me.CMDialog1_old.FontSize = 8.0!
        Me.CMDialog1_old.Name = "CMDialog1"
        Me.CMDialog1_old.Name6 = "CMDialog1"
        Me.CMDialog1_old.OpenFileDialog = Nothing
        Me.CMDialog1_old.ParentForm = Me
        Me.CMDialog1_old.PrintDialog = Nothing
        Me.CMDialog1_old.SaveFileDialog = Nothing
        '
        'PL1
        '
        Me.PL1.AutoRedraw = True
        Me.PL1.BackColor = System.Drawing.SystemColors.Control
        Me.PL1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PL1.InvisibleAtRuntime = True
        Me.PL1.KeyPreview = True
        Me.PL1.Location = New System.Drawing.Point(552, 376)
        Me.PL1.Name = "PL1"
        Me.PL1.Size = New System.Drawing.Size(22, 22)
        Me.PL1.TabIndex = 39
        '
        'CRTBAR1
        '
        Me.CRTBAR1.Align = VBLibrary.VBRUN.AlignConstants.vbAlignTop
        Me.CRTBAR1.AutoRedraw = True
        Me.CRTBAR1.BackColor = System.Drawing.SystemColors.Control
        Me.CRTBAR1.Dock = System.Windows.Forms.DockStyle.Top
        Me.CRTBAR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CRTBAR1.Location = New System.Drawing.Point(0, 49)
        Me.CRTBAR1.Name = "CRTBAR1"
        Me.CRTBAR1.Size = New System.Drawing.Size(631, 39)
        Me.CRTBAR1.TabIndex = 40
        '
        'SSTab1
        '
        Me.SSTab1.Controls.Add(Me.SSTab1_TabPage0)
        Me.SSTab1.Controls.Add(Me.SSTab1_TabPage1)
        Me.SSTab1.Controls.Add(Me.SSTab1_TabPage2)
        Me.SSTab1.Controls.Add(Me.SSTab1_TabPage3)
        Me.SSTab1.Controls.Add(Me.SSTab1_TabPage4)
        Me.SSTab1.Controls.Add(Me.SSTab1_TabPage5)
        Me.SSTab1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1.ItemSize = New System.Drawing.Size(62, 20)
        Me.SSTab1.Location = New System.Drawing.Point(8, 152)
        Me.SSTab1.Multiline = True
        Me.SSTab1.Name = "SSTab1"
        Me.SSTab1.SelectedIndex = 0
        Me.SSTab1.ShowToolTips = True
        Me.SSTab1.Size = New System.Drawing.Size(619, 215)
        Me.SSTab1.SizeMode = System.Windows.Forms.TabSizeMode.FillToRight
        Me.SSTab1.Tab = CType(0, Short)
        Me.SSTab1.TabCaptionAlignment = System.Drawing.StringAlignment.Center
        Me.SSTab1.TabIndex = 12
        Me.SSTab1.TabMaxWidth = 0
        '
        'SSTab1_TabPage0
        '
        Me.SSTab1_TabPage0.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage0.Controls.Add(Me.cmdTodSel_000)
        Me.SSTab1_TabPage0.Controls.Add(Me.cmdTodDes_000)
        Me.SSTab1_TabPage0.Controls.Add(Me.lstDados_000)
        Me.SSTab1_TabPage0.Controls.Add(Me.lblDados_000)
        Me.SSTab1_TabPage0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage0.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage0.Name = "SSTab1_TabPage0"
        Me.SSTab1_TabPage0.Size = New System.Drawing.Size(611, 187)
        Me.SSTab1_TabPage0.TabIndex = 0
        Me.SSTab1_TabPage0.Text = "Empresa"
        '
        'cmdTodSel_000
        '
        Me.cmdTodSel_000.BackColor = System.Drawing.SystemColors.Control
        Me.cmdTodSel_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdTodSel_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdTodSel_000.Location = New System.Drawing.Point(505, 162)
        Me.cmdTodSel_000.Name = "cmdTodSel_000"
        Me.cmdTodSel_000.Size = New System.Drawing.Size(100, 21)
        Me.cmdTodSel_000.TabIndex = 17
        Me.cmdTodSel_000.Text = "&Seleciona Todos"
        Me.cmdTodSel_000.UseVisualStyleBackColor = False
        '
        'cmdTodDes_000
        '
        Me.cmdTodDes_000.BackColor = System.Drawing.SystemColors.Control
        Me.cmdTodDes_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdTodDes_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdTodDes_000.Location = New System.Drawing.Point(398, 162)
        Me.cmdTodDes_000.Name = "cmdTodDes_000"
        Me.cmdTodDes_000.Size = New System.Drawing.Size(100, 21)
        Me.cmdTodDes_000.TabIndex = 16
        Me.cmdTodDes_000.Text = "&Desmarca Todos"
        Me.cmdTodDes_000.UseVisualStyleBackColor = False
        '
        'lstDados_000
        '
        Me.lstDados_000.CheckOnClick = True
        Me.lstDados_000.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstDados_000.Location = New System.Drawing.Point(8, 19)
        Me.lstDados_000.Name = "lstDados_000"
        Me.lstDados_000.Size = New System.Drawing.Size(597, 132)
        Me.lstDados_000.TabIndex = 15
        '
        'lblDados_000
        '
        Me.lblDados_000.AutoSize = True
        Me.lblDados_000.BackColor = System.Drawing.SystemColors.Control
        Me.lblDados_000.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.lblDados_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDados_000.ForeColor = System.Drawing.Color.Blue
        Me.lblDados_000.Location = New System.Drawing.Point(5, 3)
        Me.lblDados_000.Name = "lblDados_000"
        Me.lblDados_000.Size = New System.Drawing.Size(123, 13)
        Me.lblDados_000.TabIndex = 33
        Me.lblDados_000.Text = "Empresa - Denominação"
        '
        'SSTab1_TabPage1
        '
        Me.SSTab1_TabPage1.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage1.Controls.Add(Me.cmdTodDes_001)
        Me.SSTab1_TabPage1.Controls.Add(Me.cmdTodSel_001)
        Me.SSTab1_TabPage1.Controls.Add(Me.lstDados_001)
        Me.SSTab1_TabPage1.Controls.Add(Me.lblDados_001)
        Me.SSTab1_TabPage1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage1.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage1.Name = "SSTab1_TabPage1"
        Me.SSTab1_TabPage1.Size = New System.Drawing.Size(611, 187)
        Me.SSTab1_TabPage1.TabIndex = 1
        Me.SSTab1_TabPage1.Text = "Filial"
        '
        'cmdTodDes_001
        '
        Me.cmdTodDes_001.BackColor = System.Drawing.SystemColors.Control
        Me.cmdTodDes_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdTodDes_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdTodDes_001.Location = New System.Drawing.Point(398, 162)
        Me.cmdTodDes_001.Name = "cmdTodDes_001"
        Me.cmdTodDes_001.Size = New System.Drawing.Size(100, 21)
        Me.cmdTodDes_001.TabIndex = 20
        Me.cmdTodDes_001.Text = "&Desmarca Todos"
        Me.cmdTodDes_001.UseVisualStyleBackColor = False
        '
        'cmdTodSel_001
        '
        Me.cmdTodSel_001.BackColor = System.Drawing.SystemColors.Control
        Me.cmdTodSel_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdTodSel_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdTodSel_001.Location = New System.Drawing.Point(505, 162)
        Me.cmdTodSel_001.Name = "cmdTodSel_001"
        Me.cmdTodSel_001.Size = New System.Drawing.Size(100, 21)
        Me.cmdTodSel_001.TabIndex = 18
        Me.cmdTodSel_001.Text = "&Seleciona Todos"
        Me.cmdTodSel_001.UseVisualStyleBackColor = False
        '
        'lstDados_001
        '
        Me.lstDados_001.CheckOnClick = True
        Me.lstDados_001.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstDados_001.Location = New System.Drawing.Point(8, 19)
        Me.lstDados_001.Name = "lstDados_001"
        Me.lstDados_001.Size = New System.Drawing.Size(597, 132)
        Me.lstDados_001.TabIndex = 13
        '
        'lblDados_001
        '
        Me.lblDados_001.AutoSize = True
        Me.lblDados_001.BackColor = System.Drawing.SystemColors.Control
        Me.lblDados_001.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.lblDados_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDados_001.ForeColor = System.Drawing.Color.Blue
        Me.lblDados_001.Location = New System.Drawing.Point(5, 3)
        Me.lblDados_001.Name = "lblDados_001"
        Me.lblDados_001.Size = New System.Drawing.Size(152, 13)
        Me.lblDados_001.TabIndex = 32
        Me.lblDados_001.Text = "Empresa - Filial - Denominação"
        '
        'SSTab1_TabPage2
        '
        Me.SSTab1_TabPage2.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage2.Controls.Add(Me.cmdTodDes_002)
        Me.SSTab1_TabPage2.Controls.Add(Me.cmdTodSel_002)
        Me.SSTab1_TabPage2.Controls.Add(Me.lstDados_002)
        Me.SSTab1_TabPage2.Controls.Add(Me.lblDados_002)
        Me.SSTab1_TabPage2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage2.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage2.Name = "SSTab1_TabPage2"
        Me.SSTab1_TabPage2.Size = New System.Drawing.Size(611, 187)
        Me.SSTab1_TabPage2.TabIndex = 2
        Me.SSTab1_TabPage2.Text = "Lotação"
        '
        'cmdTodDes_002
        '
        Me.cmdTodDes_002.BackColor = System.Drawing.SystemColors.Control
        Me.cmdTodDes_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdTodDes_002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdTodDes_002.Location = New System.Drawing.Point(398, 162)
        Me.cmdTodDes_002.Name = "cmdTodDes_002"
        Me.cmdTodDes_002.Size = New System.Drawing.Size(100, 21)
        Me.cmdTodDes_002.TabIndex = 21
        Me.cmdTodDes_002.Text = "&Desmarca Todos"
        Me.cmdTodDes_002.UseVisualStyleBackColor = False
        '
        'cmdTodSel_002
        '
        Me.cmdTodSel_002.BackColor = System.Drawing.SystemColors.Control
        Me.cmdTodSel_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdTodSel_002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdTodSel_002.Location = New System.Drawing.Point(505, 162)
        Me.cmdTodSel_002.Name = "cmdTodSel_002"
        Me.cmdTodSel_002.Size = New System.Drawing.Size(100, 21)
        Me.cmdTodSel_002.TabIndex = 19
        Me.cmdTodSel_002.Text = "&Seleciona Todos"
        Me.cmdTodSel_002.UseVisualStyleBackColor = False
        '
        'lstDados_002
        '
        Me.lstDados_002.CheckOnClick = True
        Me.lstDados_002.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstDados_002.Location = New System.Drawing.Point(8, 19)
        Me.lstDados_002.Name = "lstDados_002"
        Me.lstDados_002.Size = New System.Drawing.Size(597, 132)
        Me.lstDados_002.TabIndex = 14
        '
        'lblDados_002
        '
        Me.lblDados_002.AutoSize = True
        Me.lblDados_002.BackColor = System.Drawing.SystemColors.Control
        Me.lblDados_002.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.lblDados_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDados_002.ForeColor = System.Drawing.Color.Blue
        Me.lblDados_002.Location = New System.Drawing.Point(5, 3)
        Me.lblDados_002.Name = "lblDados_002"
        Me.lblDados_002.Size = New System.Drawing.Size(121, 13)
        Me.lblDados_002.TabIndex = 34
        Me.lblDados_002.Text = "Lotação - Denominação"
        '
        'SSTab1_TabPage3
        '
        Me.SSTab1_TabPage3.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage3.Controls.Add(Me.lblDados_003)
        Me.SSTab1_TabPage3.Controls.Add(Me.lstDados_003)
        Me.SSTab1_TabPage3.Controls.Add(Me.cmdTodSel_003)
        Me.SSTab1_TabPage3.Controls.Add(Me.cmdTodDes_003)
        Me.SSTab1_TabPage3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage3.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage3.Name = "SSTab1_TabPage3"
        Me.SSTab1_TabPage3.Size = New System.Drawing.Size(611, 187)
        Me.SSTab1_TabPage3.TabIndex = 3
        Me.SSTab1_TabPage3.Text = "GPS"
        '
        'lblDados_003
        '
        Me.lblDados_003.AutoSize = True
        Me.lblDados_003.BackColor = System.Drawing.SystemColors.Control
        Me.lblDados_003.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.lblDados_003.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDados_003.ForeColor = System.Drawing.Color.Blue
        Me.lblDados_003.Location = New System.Drawing.Point(5, 3)
        Me.lblDados_003.Name = "lblDados_003"
        Me.lblDados_003.Size = New System.Drawing.Size(154, 13)
        Me.lblDados_003.TabIndex = 37
        Me.lblDados_003.Text = "Empresa - GPS - Denominação"
        '
        'lstDados_003
        '
        Me.lstDados_003.CheckOnClick = True
        Me.lstDados_003.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstDados_003.Location = New System.Drawing.Point(8, 19)
        Me.lstDados_003.Name = "lstDados_003"
        Me.lstDados_003.Size = New System.Drawing.Size(597, 132)
        Me.lstDados_003.TabIndex = 28
        '
        'cmdTodSel_003
        '
        Me.cmdTodSel_003.BackColor = System.Drawing.SystemColors.Control
        Me.cmdTodSel_003.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdTodSel_003.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdTodSel_003.Location = New System.Drawing.Point(505, 162)
        Me.cmdTodSel_003.Name = "cmdTodSel_003"
        Me.cmdTodSel_003.Size = New System.Drawing.Size(100, 21)
        Me.cmdTodSel_003.TabIndex = 29
        Me.cmdTodSel_003.Text = "&Seleciona Todos"
        Me.cmdTodSel_003.UseVisualStyleBackColor = False
        '
        'cmdTodDes_003
        '
        Me.cmdTodDes_003.BackColor = System.Drawing.SystemColors.Control
        Me.cmdTodDes_003.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdTodDes_003.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdTodDes_003.Location = New System.Drawing.Point(398, 162)
        Me.cmdTodDes_003.Name = "cmdTodDes_003"
        Me.cmdTodDes_003.Size = New System.Drawing.Size(100, 21)
        Me.cmdTodDes_003.TabIndex = 30
        Me.cmdTodDes_003.Text = "&Desmarca Todos"
        Me.cmdTodDes_003.UseVisualStyleBackColor = False
        '
        'SSTab1_TabPage4
        '
        Me.SSTab1_TabPage4.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage4.Controls.Add(Me.lstDados_004)
        Me.SSTab1_TabPage4.Controls.Add(Me.cmdTodSel_004)
        Me.SSTab1_TabPage4.Controls.Add(Me.cmdTodDes_004)
        Me.SSTab1_TabPage4.Controls.Add(Me.lblDados_004)
        Me.SSTab1_TabPage4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage4.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage4.Name = "SSTab1_TabPage4"
        Me.SSTab1_TabPage4.Size = New System.Drawing.Size(611, 187)
        Me.SSTab1_TabPage4.TabIndex = 4
        Me.SSTab1_TabPage4.Text = "Tipo Pessoa"
        '
        'lstDados_004
        '
        Me.lstDados_004.CheckOnClick = True
        Me.lstDados_004.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstDados_004.Location = New System.Drawing.Point(8, 19)
        Me.lstDados_004.Name = "lstDados_004"
        Me.lstDados_004.Size = New System.Drawing.Size(597, 132)
        Me.lstDados_004.TabIndex = 27
        '
        'cmdTodSel_004
        '
        Me.cmdTodSel_004.BackColor = System.Drawing.SystemColors.Control
        Me.cmdTodSel_004.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdTodSel_004.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdTodSel_004.Location = New System.Drawing.Point(505, 162)
        Me.cmdTodSel_004.Name = "cmdTodSel_004"
        Me.cmdTodSel_004.Size = New System.Drawing.Size(100, 21)
        Me.cmdTodSel_004.TabIndex = 26
        Me.cmdTodSel_004.Text = "&Seleciona Todos"
        Me.cmdTodSel_004.UseVisualStyleBackColor = False
        '
        'cmdTodDes_004
        '
        Me.cmdTodDes_004.BackColor = System.Drawing.SystemColors.Control
        Me.cmdTodDes_004.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdTodDes_004.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdTodDes_004.Location = New System.Drawing.Point(398, 162)
        Me.cmdTodDes_004.Name = "cmdTodDes_004"
        Me.cmdTodDes_004.Size = New System.Drawing.Size(100, 21)
        Me.cmdTodDes_004.TabIndex = 25
        Me.cmdTodDes_004.Text = "&Desmarca Todos"
        Me.cmdTodDes_004.UseVisualStyleBackColor = False
        '
        'lblDados_004
        '
        Me.lblDados_004.AutoSize = True
        Me.lblDados_004.BackColor = System.Drawing.SystemColors.Control
        Me.lblDados_004.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.lblDados_004.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDados_004.ForeColor = System.Drawing.Color.Blue
        Me.lblDados_004.Location = New System.Drawing.Point(5, 3)
        Me.lblDados_004.Name = "lblDados_004"
        Me.lblDados_004.Size = New System.Drawing.Size(141, 13)
        Me.lblDados_004.TabIndex = 36
        Me.lblDados_004.Text = "Tipo Pessoa - Denominação"
        '
        'SSTab1_TabPage5
        '
        Me.SSTab1_TabPage5.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage5.Controls.Add(Me.cmdTodDes_005)
        Me.SSTab1_TabPage5.Controls.Add(Me.cmdTodSel_005)
        Me.SSTab1_TabPage5.Controls.Add(Me.lstDados_005)
        Me.SSTab1_TabPage5.Controls.Add(Me.lblDados_005)
        Me.SSTab1_TabPage5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage5.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage5.Name = "SSTab1_TabPage5"
        Me.SSTab1_TabPage5.Size = New System.Drawing.Size(611, 187)
        Me.SSTab1_TabPage5.TabIndex = 5
        Me.SSTab1_TabPage5.Text = "Cargo"
        '
        'cmdTodDes_005
        '
        Me.cmdTodDes_005.BackColor = System.Drawing.SystemColors.Control
        Me.cmdTodDes_005.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdTodDes_005.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdTodDes_005.Location = New System.Drawing.Point(398, 162)
        Me.cmdTodDes_005.Name = "cmdTodDes_005"
        Me.cmdTodDes_005.Size = New System.Drawing.Size(100, 21)
        Me.cmdTodDes_005.TabIndex = 24
        Me.cmdTodDes_005.Text = "&Desmarca Todos"
        Me.cmdTodDes_005.UseVisualStyleBackColor = False
        '
        'cmdTodSel_005
        '
        Me.cmdTodSel_005.BackColor = System.Drawing.SystemColors.Control
        Me.cmdTodSel_005.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdTodSel_005.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdTodSel_005.Location = New System.Drawing.Point(505, 162)
        Me.cmdTodSel_005.Name = "cmdTodSel_005"
        Me.cmdTodSel_005.Size = New System.Drawing.Size(100, 21)
        Me.cmdTodSel_005.TabIndex = 23
        Me.cmdTodSel_005.Text = "&Seleciona Todos"
        Me.cmdTodSel_005.UseVisualStyleBackColor = False
        '
        'lstDados_005
        '
        Me.lstDados_005.CheckOnClick = True
        Me.lstDados_005.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstDados_005.Location = New System.Drawing.Point(8, 19)
        Me.lstDados_005.Name = "lstDados_005"
        Me.lstDados_005.Size = New System.Drawing.Size(597, 132)
        Me.lstDados_005.TabIndex = 22
        '
        'lblDados_005
        '
        Me.lblDados_005.AutoSize = True
        Me.lblDados_005.BackColor = System.Drawing.SystemColors.Control
        Me.lblDados_005.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.lblDados_005.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDados_005.ForeColor = System.Drawing.Color.Blue
        Me.lblDados_005.Location = New System.Drawing.Point(5, 3)
        Me.lblDados_005.Name = "lblDados_005"
        Me.lblDados_005.Size = New System.Drawing.Size(110, 13)
        Me.lblDados_005.TabIndex = 35
        Me.lblDados_005.Text = "Cargo - Denominação"
        '
        'f77MapaExameIncons
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.vbFixedSingle
        Me.ClientSize = New System.Drawing.Size(631, 436)
        Me.Controls.Add(Me.fraIntervaloDatas_000)
        Me.Controls.Add(Me.fraOpcaoGeracaoRel)
        Me.Controls.Add(Me.fraOpcaoQuebra)
        Me.Controls.Add(Me.PL1)
        Me.Controls.Add(Me.CRTBAR1)
        Me.Controls.Add(Me.SSTab1)
        Me.Controls.Add(Me.Picture1)
        Me.Location = New System.Drawing.Point(0, -3)
        Me.MaxButton = False
        Me.MDIChild = True
        Me.MinButton = False
        Me.MinimizeBox = False
        Me.Name = "f77MapaExameIncons"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Relatório de Inconsistências do Mapa de Exames"
        Me.fraIntervaloDatas_000.ResumeLayout(False)
        Me.fraIntervaloDatas_000.PerformLayout()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Picture1.ResumeLayout(False)
        Me.Picture1.PerformLayout()
        Me.fraOpcaoGeracaoRel.ResumeLayout(False)
        Me.fraOpcaoQuebra.ResumeLayout(False)
        CType(Me.PL1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SSTab1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SSTab1.ResumeLayout(False)
        Me.SSTab1_TabPage0.ResumeLayout(False)
        Me.SSTab1_TabPage0.PerformLayout()
        Me.SSTab1_TabPage1.ResumeLayout(False)
        Me.SSTab1_TabPage1.PerformLayout()
        Me.SSTab1_TabPage2.ResumeLayout(False)
        Me.SSTab1_TabPage2.PerformLayout()
        Me.SSTab1_TabPage3.ResumeLayout(False)
        Me.SSTab1_TabPage3.PerformLayout()
        Me.SSTab1_TabPage4.ResumeLayout(False)
        Me.SSTab1_TabPage4.PerformLayout()
        Me.SSTab1_TabPage5.ResumeLayout(False)
        Me.SSTab1_TabPage5.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents fraIntervaloDatas_000 As VBLibrary.VB6Frame
    Public WithEvents mskData As VBLibrary.VB6MaskEdBox
    Public WithEvents lblDataIni_000 As VBLibrary.VB6Label
    Public WithEvents Picture1 As VBLibrary.VB6PictureBox
    Public WithEvents lblTitulo As VBLibrary.VB6Label
    Public WithEvents Label96 As VBLibrary.VB6Label
    Public WithEvents fraOpcaoGeracaoRel As VBLibrary.VB6Frame
    Public WithEvents chkOpcaoRel_002 As VBLibrary.VB6CheckBox
    Public WithEvents chkOpcaoRel_001 As VBLibrary.VB6CheckBox
    Public WithEvents fraOpcaoQuebra As VBLibrary.VB6Frame
    Public WithEvents optQuebra_001 As VBLibrary.VB6OptionButton
    Public WithEvents optQuebra_000 As VBLibrary.VB6OptionButton
    Public WithEvents optQuebra_003 As VBLibrary.VB6OptionButton
    Public WithEvents optQuebra_002 As VBLibrary.VB6OptionButton
    Public WithEvents CMDialog1_old As VBLibrary.VB6CommonDialog
    Public WithEvents PL1 As CRPLst80.PL
    Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
    Public WithEvents SSTab1 As VBLibrary.VB6SSTab
    Public WithEvents SSTab1_TabPage0 As System.Windows.Forms.TabPage
    Public WithEvents cmdTodSel_000 As VBLibrary.VB6CommandButton
    Public WithEvents cmdTodDes_000 As VBLibrary.VB6CommandButton
    Public WithEvents lstDados_000 As VBLibrary.VB6CheckedListBox
    Public WithEvents lblDados_000 As VBLibrary.VB6Label
    Public WithEvents SSTab1_TabPage1 As System.Windows.Forms.TabPage
    Public WithEvents cmdTodDes_001 As VBLibrary.VB6CommandButton
    Public WithEvents cmdTodSel_001 As VBLibrary.VB6CommandButton
    Public WithEvents lstDados_001 As VBLibrary.VB6CheckedListBox
    Public WithEvents lblDados_001 As VBLibrary.VB6Label
    Public WithEvents SSTab1_TabPage2 As System.Windows.Forms.TabPage
    Public WithEvents cmdTodDes_002 As VBLibrary.VB6CommandButton
    Public WithEvents cmdTodSel_002 As VBLibrary.VB6CommandButton
    Public WithEvents lstDados_002 As VBLibrary.VB6CheckedListBox
    Public WithEvents lblDados_002 As VBLibrary.VB6Label
    Public WithEvents SSTab1_TabPage3 As System.Windows.Forms.TabPage
    Public WithEvents lblDados_003 As VBLibrary.VB6Label
    Public WithEvents lstDados_003 As VBLibrary.VB6CheckedListBox
    Public WithEvents cmdTodSel_003 As VBLibrary.VB6CommandButton
    Public WithEvents cmdTodDes_003 As VBLibrary.VB6CommandButton
    Public WithEvents SSTab1_TabPage4 As System.Windows.Forms.TabPage
    Public WithEvents lstDados_004 As VBLibrary.VB6CheckedListBox
    Public WithEvents cmdTodSel_004 As VBLibrary.VB6CommandButton
    Public WithEvents cmdTodDes_004 As VBLibrary.VB6CommandButton
    Public WithEvents lblDados_004 As VBLibrary.VB6Label
    Public WithEvents SSTab1_TabPage5 As System.Windows.Forms.TabPage
    Public WithEvents cmdTodDes_005 As VBLibrary.VB6CommandButton
    Public WithEvents cmdTodSel_005 As VBLibrary.VB6CommandButton
    Public WithEvents lstDados_005 As VBLibrary.VB6CheckedListBox
    Public WithEvents lblDados_005 As VBLibrary.VB6Label
#End Region

End Class
