<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class f77CIPA_ImprimeNew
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

    Public opGestaoCipa As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    Public opProcEleitoral As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    'OBSERVAÇÃO: O procedimento a seguir é exigido pelo Windows Form Designer 
    'Ele pode ser modificado usando o Windows Form Designer. 
    'Não o modifique usando o editor de códigos. 
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f77CIPA_ImprimeNew))
        Me.SSTab1 = New VBLibrary.VB6SSTab()
        Me.SSTab1_TabPage0 = New System.Windows.Forms.TabPage()
        Me.Frame1 = New VBLibrary.VB6Frame()
        Me.opProcEleitoral_010 = New VBLibrary.VB6OptionButton()
        Me.opProcEleitoral_009 = New VBLibrary.VB6OptionButton()
        Me.opProcEleitoral_008 = New VBLibrary.VB6OptionButton()
        Me.opProcEleitoral_007 = New VBLibrary.VB6OptionButton()
        Me.opProcEleitoral_006 = New VBLibrary.VB6OptionButton()
        Me.opProcEleitoral_005 = New VBLibrary.VB6OptionButton()
        Me.opProcEleitoral_004 = New VBLibrary.VB6OptionButton()
        Me.opProcEleitoral_003 = New VBLibrary.VB6OptionButton()
        Me.opProcEleitoral_002 = New VBLibrary.VB6OptionButton()
        Me.opProcEleitoral_001 = New VBLibrary.VB6OptionButton()
        Me.opProcEleitoral_000 = New VBLibrary.VB6OptionButton()
        Me.SSTab1_TabPage1 = New System.Windows.Forms.TabPage()
        Me.Frame2 = New VBLibrary.VB6Frame()
        Me.Frame3 = New VBLibrary.VB6Frame()
        Me.Frame4 = New VBLibrary.VB6Frame()
        Me.cmdPlst = New VBLibrary.VB6CommandButton()
        Me.txeDataExame = New VBLibrary.VB6MaskEdBox()
        Me.Label7 = New VBLibrary.VB6Label()
        Me.opGestaoCipa_006 = New VBLibrary.VB6OptionButton()
        Me.opGestaoCipa_005 = New VBLibrary.VB6OptionButton()
        Me.opGestaoCipa_004 = New VBLibrary.VB6OptionButton()
        Me.opGestaoCipa_003 = New VBLibrary.VB6OptionButton()
        Me.opGestaoCipa_002 = New VBLibrary.VB6OptionButton()
        Me.opGestaoCipa_001 = New VBLibrary.VB6OptionButton()
        Me.opGestaoCipa_000 = New VBLibrary.VB6OptionButton()
        Me.Picture1 = New VBLibrary.VB6PictureBox()
        Me.lblTitulo = New VBLibrary.VB6Label()
        Me.Label96 = New VBLibrary.VB6Label()
        Me.CRTBAR1 = New CRToolBar80.CRTBAR()
        CType(Me.SSTab1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SSTab1.SuspendLayout()
        Me.SSTab1_TabPage0.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.SSTab1_TabPage1.SuspendLayout()
        Me.Frame2.SuspendLayout()
        Me.Frame3.SuspendLayout()
        Me.Frame4.SuspendLayout()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Picture1.SuspendLayout()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'SSTab1
        '
        Me.SSTab1.Controls.Add(Me.SSTab1_TabPage0)
        Me.SSTab1.Controls.Add(Me.SSTab1_TabPage1)
        Me.SSTab1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1.ItemSize = New System.Drawing.Size(62, 20)
        Me.SSTab1.Location = New System.Drawing.Point(8, 92)
        Me.SSTab1.Multiline = True
        Me.SSTab1.Name = "SSTab1"
        Me.SSTab1.SelectedIndex = 0
        Me.SSTab1.ShowToolTips = True
        Me.SSTab1.Size = New System.Drawing.Size(302, 315)
        Me.SSTab1.SizeMode = System.Windows.Forms.TabSizeMode.FillToRight
        Me.SSTab1.Tab = 0
        Me.SSTab1.TabCaptionAlignment = System.Drawing.StringAlignment.Center
        Me.SSTab1.TabIndex = 4
        Me.SSTab1.TabMaxWidth = 0.0!
        '
        'SSTab1_TabPage0
        '
        Me.SSTab1_TabPage0.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage0.Controls.Add(Me.Frame1)
        Me.SSTab1_TabPage0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage0.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage0.Name = "SSTab1_TabPage0"
        Me.SSTab1_TabPage0.Size = New System.Drawing.Size(294, 287)
        Me.SSTab1_TabPage0.TabIndex = 0
        Me.SSTab1_TabPage0.Text = "Processo Eleitoral"
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.opProcEleitoral_010)
        Me.Frame1.Controls.Add(Me.opProcEleitoral_009)
        Me.Frame1.Controls.Add(Me.opProcEleitoral_008)
        Me.Frame1.Controls.Add(Me.opProcEleitoral_007)
        Me.Frame1.Controls.Add(Me.opProcEleitoral_006)
        Me.Frame1.Controls.Add(Me.opProcEleitoral_005)
        Me.Frame1.Controls.Add(Me.opProcEleitoral_004)
        Me.Frame1.Controls.Add(Me.opProcEleitoral_003)
        Me.Frame1.Controls.Add(Me.opProcEleitoral_002)
        Me.Frame1.Controls.Add(Me.opProcEleitoral_001)
        Me.Frame1.Controls.Add(Me.opProcEleitoral_000)
        Me.Frame1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(11, 2)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Size = New System.Drawing.Size(275, 282)
        Me.Frame1.TabIndex = 5
        Me.Frame1.TabStop = False
        '
        'opProcEleitoral_010
        '
        Me.opProcEleitoral_010.BackColor = System.Drawing.SystemColors.Control
        Me.opProcEleitoral_010.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opProcEleitoral_010.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opProcEleitoral_010.Location = New System.Drawing.Point(15, 227)
        Me.opProcEleitoral_010.Name = "opProcEleitoral_010"
        Me.opProcEleitoral_010.Size = New System.Drawing.Size(192, 17)
        Me.opProcEleitoral_010.TabIndex = 16
        Me.opProcEleitoral_010.TabStop = True
        Me.opProcEleitoral_010.Text = "10 - Ata de Instalação e Posse"
        Me.opProcEleitoral_010.UseVisualStyleBackColor = False
        '
        'opProcEleitoral_009
        '
        Me.opProcEleitoral_009.BackColor = System.Drawing.SystemColors.Control
        Me.opProcEleitoral_009.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opProcEleitoral_009.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opProcEleitoral_009.Location = New System.Drawing.Point(15, 204)
        Me.opProcEleitoral_009.Name = "opProcEleitoral_009"
        Me.opProcEleitoral_009.Size = New System.Drawing.Size(247, 17)
        Me.opProcEleitoral_009.TabIndex = 15
        Me.opProcEleitoral_009.TabStop = True
        Me.opProcEleitoral_009.Text = "9 - Ata de Treinamento CIPA"
        Me.opProcEleitoral_009.UseVisualStyleBackColor = False
        '
        'opProcEleitoral_008
        '
        Me.opProcEleitoral_008.BackColor = System.Drawing.SystemColors.Control
        Me.opProcEleitoral_008.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opProcEleitoral_008.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opProcEleitoral_008.Location = New System.Drawing.Point(15, 158)
        Me.opProcEleitoral_008.Name = "opProcEleitoral_008"
        Me.opProcEleitoral_008.Size = New System.Drawing.Size(225, 17)
        Me.opProcEleitoral_008.TabIndex = 14
        Me.opProcEleitoral_008.TabStop = True
        Me.opProcEleitoral_008.Text = "7 - Edital de Divulgação da Eleição"
        Me.opProcEleitoral_008.UseVisualStyleBackColor = False
        '
        'opProcEleitoral_007
        '
        Me.opProcEleitoral_007.BackColor = System.Drawing.SystemColors.Control
        Me.opProcEleitoral_007.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opProcEleitoral_007.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opProcEleitoral_007.Location = New System.Drawing.Point(15, 135)
        Me.opProcEleitoral_007.Name = "opProcEleitoral_007"
        Me.opProcEleitoral_007.Size = New System.Drawing.Size(114, 17)
        Me.opProcEleitoral_007.TabIndex = 13
        Me.opProcEleitoral_007.TabStop = True
        Me.opProcEleitoral_007.Text = "6 - Ata da Eleição"
        Me.opProcEleitoral_007.UseVisualStyleBackColor = False
        '
        'opProcEleitoral_006
        '
        Me.opProcEleitoral_006.BackColor = System.Drawing.SystemColors.Control
        Me.opProcEleitoral_006.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opProcEleitoral_006.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opProcEleitoral_006.Location = New System.Drawing.Point(15, 89)
        Me.opProcEleitoral_006.Name = "opProcEleitoral_006"
        Me.opProcEleitoral_006.Size = New System.Drawing.Size(175, 17)
        Me.opProcEleitoral_006.TabIndex = 12
        Me.opProcEleitoral_006.TabStop = True
        Me.opProcEleitoral_006.Text = "4 - Cédula de Votação"
        Me.opProcEleitoral_006.UseVisualStyleBackColor = False
        '
        'opProcEleitoral_005
        '
        Me.opProcEleitoral_005.BackColor = System.Drawing.SystemColors.Control
        Me.opProcEleitoral_005.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opProcEleitoral_005.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opProcEleitoral_005.Location = New System.Drawing.Point(15, 112)
        Me.opProcEleitoral_005.Name = "opProcEleitoral_005"
        Me.opProcEleitoral_005.Size = New System.Drawing.Size(211, 17)
        Me.opProcEleitoral_005.TabIndex = 11
        Me.opProcEleitoral_005.TabStop = True
        Me.opProcEleitoral_005.Text = "5 - Lista de Presença dos Eleitores"
        Me.opProcEleitoral_005.UseVisualStyleBackColor = False
        '
        'opProcEleitoral_004
        '
        Me.opProcEleitoral_004.BackColor = System.Drawing.SystemColors.Control
        Me.opProcEleitoral_004.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opProcEleitoral_004.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opProcEleitoral_004.Location = New System.Drawing.Point(15, 66)
        Me.opProcEleitoral_004.Name = "opProcEleitoral_004"
        Me.opProcEleitoral_004.Size = New System.Drawing.Size(245, 17)
        Me.opProcEleitoral_004.TabIndex = 10
        Me.opProcEleitoral_004.TabStop = True
        Me.opProcEleitoral_004.Text = "3 - Ficha de Inscrição do Candidato"
        Me.opProcEleitoral_004.UseVisualStyleBackColor = False
        '
        'opProcEleitoral_003
        '
        Me.opProcEleitoral_003.BackColor = System.Drawing.SystemColors.Control
        Me.opProcEleitoral_003.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opProcEleitoral_003.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opProcEleitoral_003.Location = New System.Drawing.Point(15, 43)
        Me.opProcEleitoral_003.Name = "opProcEleitoral_003"
        Me.opProcEleitoral_003.Size = New System.Drawing.Size(244, 17)
        Me.opProcEleitoral_003.TabIndex = 9
        Me.opProcEleitoral_003.TabStop = True
        Me.opProcEleitoral_003.Text = "2 - Edital de Convocação para a Eleição"
        Me.opProcEleitoral_003.UseVisualStyleBackColor = False
        '
        'opProcEleitoral_002
        '
        Me.opProcEleitoral_002.BackColor = System.Drawing.SystemColors.Control
        Me.opProcEleitoral_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opProcEleitoral_002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opProcEleitoral_002.Location = New System.Drawing.Point(15, 181)
        Me.opProcEleitoral_002.Name = "opProcEleitoral_002"
        Me.opProcEleitoral_002.Size = New System.Drawing.Size(240, 17)
        Me.opProcEleitoral_002.TabIndex = 8
        Me.opProcEleitoral_002.TabStop = True
        Me.opProcEleitoral_002.Text = "8 - Edital de Convocação de Candidatos"
        Me.opProcEleitoral_002.UseVisualStyleBackColor = False
        '
        'opProcEleitoral_001
        '
        Me.opProcEleitoral_001.BackColor = System.Drawing.SystemColors.Control
        Me.opProcEleitoral_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opProcEleitoral_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opProcEleitoral_001.Location = New System.Drawing.Point(15, 20)
        Me.opProcEleitoral_001.Name = "opProcEleitoral_001"
        Me.opProcEleitoral_001.Size = New System.Drawing.Size(248, 17)
        Me.opProcEleitoral_001.TabIndex = 7
        Me.opProcEleitoral_001.TabStop = True
        Me.opProcEleitoral_001.Text = "1 - Edital de Constituição da Comissão Eleitoral"
        Me.opProcEleitoral_001.UseVisualStyleBackColor = False
        '
        'opProcEleitoral_000
        '
        Me.opProcEleitoral_000.BackColor = System.Drawing.SystemColors.Control
        Me.opProcEleitoral_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opProcEleitoral_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opProcEleitoral_000.Location = New System.Drawing.Point(15, 250)
        Me.opProcEleitoral_000.Name = "opProcEleitoral_000"
        Me.opProcEleitoral_000.Size = New System.Drawing.Size(191, 17)
        Me.opProcEleitoral_000.TabIndex = 6
        Me.opProcEleitoral_000.TabStop = True
        Me.opProcEleitoral_000.Text = "11 - Cronograma de Atividades"
        Me.opProcEleitoral_000.UseVisualStyleBackColor = False
        '
        'SSTab1_TabPage1
        '
        Me.SSTab1_TabPage1.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage1.Controls.Add(Me.Frame2)
        Me.SSTab1_TabPage1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage1.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage1.Name = "SSTab1_TabPage1"
        Me.SSTab1_TabPage1.Size = New System.Drawing.Size(294, 287)
        Me.SSTab1_TabPage1.TabIndex = 1
        Me.SSTab1_TabPage1.Text = "Gestão CIPA"
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.Frame3)
        Me.Frame2.Controls.Add(Me.opGestaoCipa_002)
        Me.Frame2.Controls.Add(Me.opGestaoCipa_001)
        Me.Frame2.Controls.Add(Me.opGestaoCipa_000)
        Me.Frame2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(6, 2)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Size = New System.Drawing.Size(285, 193)
        Me.Frame2.TabIndex = 17
        Me.Frame2.TabStop = False
        '
        'Frame3
        '
        Me.Frame3.BackColor = System.Drawing.SystemColors.Control
        Me.Frame3.Controls.Add(Me.Frame4)
        Me.Frame3.Controls.Add(Me.opGestaoCipa_006)
        Me.Frame3.Controls.Add(Me.opGestaoCipa_005)
        Me.Frame3.Controls.Add(Me.opGestaoCipa_004)
        Me.Frame3.Controls.Add(Me.opGestaoCipa_003)
        Me.Frame3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame3.Location = New System.Drawing.Point(16, 60)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.Size = New System.Drawing.Size(258, 121)
        Me.Frame3.TabIndex = 21
        Me.Frame3.TabStop = False
        '
        'Frame4
        '
        Me.Frame4.BackColor = System.Drawing.SystemColors.Control
        Me.Frame4.Controls.Add(Me.cmdPlst)
        Me.Frame4.Controls.Add(Me.txeDataExame)
        Me.Frame4.Controls.Add(Me.Label7)
        Me.Frame4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame4.Location = New System.Drawing.Point(12, 12)
        Me.Frame4.Name = "Frame4"
        Me.Frame4.Size = New System.Drawing.Size(205, 37)
        Me.Frame4.TabIndex = 26
        Me.Frame4.TabStop = False
        '
        'cmdPlst
        '
        Me.cmdPlst.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPlst.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPlst.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPlst.Location = New System.Drawing.Point(176, 11)
        Me.cmdPlst.Name = "cmdPlst"
        Me.cmdPlst.Picture = CType(resources.GetObject("cmdPlst.Picture"), System.Drawing.Image)
        Me.cmdPlst.Size = New System.Drawing.Size(24, 22)
        Me.cmdPlst.TabIndex = 29
        Me.cmdPlst.Text = "..."
        Me.cmdPlst.UseVisualStyleBackColor = False
        '
        'txeDataExame
        '
        Me.txeDataExame.AllowPromptAsInput = False
        Me.txeDataExame.ClipMode = VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
        Me.txeDataExame.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.txeDataExame.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txeDataExame.HidePromptOnLeave = True
        Me.txeDataExame.Location = New System.Drawing.Point(96, 12)
        Me.txeDataExame.Mask = "##/##/####"
        Me.txeDataExame.Name = "txeDataExame"
        Me.txeDataExame.ResetOnPrompt = False
        Me.txeDataExame.ResetOnSpace = False
        Me.txeDataExame.Size = New System.Drawing.Size(77, 20)
        Me.txeDataExame.TabIndex = 27
        Me.txeDataExame.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'Label7
        '
        Me.Label7.Appearance = VBLibrary.VB6AppearanceConstants.vbFlat
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.SystemColors.Window
        Me.Label7.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label7.Location = New System.Drawing.Point(4, 15)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(88, 13)
        Me.Label7.TabIndex = 28
        Me.Label7.Text = "Data da Reunião"
        '
        'opGestaoCipa_006
        '
        Me.opGestaoCipa_006.BackColor = System.Drawing.SystemColors.Control
        Me.opGestaoCipa_006.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opGestaoCipa_006.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opGestaoCipa_006.Location = New System.Drawing.Point(12, 97)
        Me.opGestaoCipa_006.Name = "opGestaoCipa_006"
        Me.opGestaoCipa_006.Size = New System.Drawing.Size(211, 17)
        Me.opGestaoCipa_006.TabIndex = 25
        Me.opGestaoCipa_006.TabStop = True
        Me.opGestaoCipa_006.Text = "Controle de Frequência às Reuniões"
        Me.opGestaoCipa_006.UseVisualStyleBackColor = False
        '
        'opGestaoCipa_005
        '
        Me.opGestaoCipa_005.BackColor = System.Drawing.SystemColors.Control
        Me.opGestaoCipa_005.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opGestaoCipa_005.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opGestaoCipa_005.Location = New System.Drawing.Point(12, 81)
        Me.opGestaoCipa_005.Name = "opGestaoCipa_005"
        Me.opGestaoCipa_005.Size = New System.Drawing.Size(195, 17)
        Me.opGestaoCipa_005.TabIndex = 24
        Me.opGestaoCipa_005.TabStop = True
        Me.opGestaoCipa_005.Text = "Ata de Reunião Extraordinária"
        Me.opGestaoCipa_005.UseVisualStyleBackColor = False
        '
        'opGestaoCipa_004
        '
        Me.opGestaoCipa_004.BackColor = System.Drawing.SystemColors.Control
        Me.opGestaoCipa_004.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opGestaoCipa_004.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opGestaoCipa_004.Location = New System.Drawing.Point(12, 65)
        Me.opGestaoCipa_004.Name = "opGestaoCipa_004"
        Me.opGestaoCipa_004.Size = New System.Drawing.Size(223, 17)
        Me.opGestaoCipa_004.TabIndex = 23
        Me.opGestaoCipa_004.TabStop = True
        Me.opGestaoCipa_004.Text = "Ata de Reunião Ordinária"
        Me.opGestaoCipa_004.UseVisualStyleBackColor = False
        '
        'opGestaoCipa_003
        '
        Me.opGestaoCipa_003.BackColor = System.Drawing.SystemColors.Control
        Me.opGestaoCipa_003.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opGestaoCipa_003.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opGestaoCipa_003.Location = New System.Drawing.Point(12, 49)
        Me.opGestaoCipa_003.Name = "opGestaoCipa_003"
        Me.opGestaoCipa_003.Size = New System.Drawing.Size(244, 17)
        Me.opGestaoCipa_003.TabIndex = 22
        Me.opGestaoCipa_003.TabStop = True
        Me.opGestaoCipa_003.Text = "Edital de Convocação para Reunião Ordinária"
        Me.opGestaoCipa_003.UseVisualStyleBackColor = False
        '
        'opGestaoCipa_002
        '
        Me.opGestaoCipa_002.BackColor = System.Drawing.SystemColors.Control
        Me.opGestaoCipa_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opGestaoCipa_002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opGestaoCipa_002.Location = New System.Drawing.Point(16, 45)
        Me.opGestaoCipa_002.Name = "opGestaoCipa_002"
        Me.opGestaoCipa_002.Size = New System.Drawing.Size(135, 17)
        Me.opGestaoCipa_002.TabIndex = 20
        Me.opGestaoCipa_002.TabStop = True
        Me.opGestaoCipa_002.Text = "Requerimento à DRT"
        Me.opGestaoCipa_002.UseVisualStyleBackColor = False
        '
        'opGestaoCipa_001
        '
        Me.opGestaoCipa_001.BackColor = System.Drawing.SystemColors.Control
        Me.opGestaoCipa_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opGestaoCipa_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opGestaoCipa_001.Location = New System.Drawing.Point(16, 29)
        Me.opGestaoCipa_001.Name = "opGestaoCipa_001"
        Me.opGestaoCipa_001.Size = New System.Drawing.Size(167, 17)
        Me.opGestaoCipa_001.TabIndex = 19
        Me.opGestaoCipa_001.TabStop = True
        Me.opGestaoCipa_001.Text = "Calendário de Reuniões"
        Me.opGestaoCipa_001.UseVisualStyleBackColor = False
        '
        'opGestaoCipa_000
        '
        Me.opGestaoCipa_000.BackColor = System.Drawing.SystemColors.Control
        Me.opGestaoCipa_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opGestaoCipa_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opGestaoCipa_000.Location = New System.Drawing.Point(16, 13)
        Me.opGestaoCipa_000.Name = "opGestaoCipa_000"
        Me.opGestaoCipa_000.Size = New System.Drawing.Size(135, 17)
        Me.opGestaoCipa_000.TabIndex = 18
        Me.opGestaoCipa_000.TabStop = True
        Me.opGestaoCipa_000.Text = "Plano de Atividades"
        Me.opGestaoCipa_000.UseVisualStyleBackColor = False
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
        Me.Picture1.Size = New System.Drawing.Size(316, 49)
        Me.Picture1.TabIndex = 0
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
        Me.lblTitulo.TabIndex = 1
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
        Me.Label96.Size = New System.Drawing.Size(179, 13)
        Me.Label96.TabIndex = 2
        Me.Label96.Text = "Emissão da Composição das CIPAS."
        '
        'CRTBAR1
        '
        Me.CRTBAR1.Align = VBLibrary.VBRUN.AlignConstants.vbAlignTop
        Me.CRTBAR1.BackColor = System.Drawing.SystemColors.Control
        Me.CRTBAR1.Dock = System.Windows.Forms.DockStyle.Top
        Me.CRTBAR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CRTBAR1.Location = New System.Drawing.Point(0, 49)
        Me.CRTBAR1.Name = "CRTBAR1"
        Me.CRTBAR1.Size = New System.Drawing.Size(316, 39)
        Me.CRTBAR1.TabIndex = 3
        '
        'f77CIPA_ImprimeNew
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.vbFixedSingle
        Me.ClientSize = New System.Drawing.Size(316, 416)
        Me.Controls.Add(Me.CRTBAR1)
        Me.Controls.Add(Me.Picture1)
        Me.Controls.Add(Me.SSTab1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(352, 130)
        Me.MaxButton = False
        Me.MDIChild = True
        Me.MinButton = False
        Me.MinimizeBox = False
        Me.Name = "f77CIPA_ImprimeNew"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "CIPA"
        CType(Me.SSTab1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SSTab1.ResumeLayout(False)
        Me.SSTab1_TabPage0.ResumeLayout(False)
        Me.Frame1.ResumeLayout(False)
        Me.SSTab1_TabPage1.ResumeLayout(False)
        Me.Frame2.ResumeLayout(False)
        Me.Frame3.ResumeLayout(False)
        Me.Frame4.ResumeLayout(False)
        Me.Frame4.PerformLayout()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Picture1.ResumeLayout(False)
        Me.Picture1.PerformLayout()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents SSTab1 As VBLibrary.VB6SSTab
    Public WithEvents SSTab1_TabPage0 As System.Windows.Forms.TabPage
    Public WithEvents Frame1 As VBLibrary.VB6Frame
    Public WithEvents opProcEleitoral_010 As VBLibrary.VB6OptionButton
    Public WithEvents opProcEleitoral_009 As VBLibrary.VB6OptionButton
    Public WithEvents opProcEleitoral_008 As VBLibrary.VB6OptionButton
    Public WithEvents opProcEleitoral_007 As VBLibrary.VB6OptionButton
    Public WithEvents opProcEleitoral_006 As VBLibrary.VB6OptionButton
    Public WithEvents opProcEleitoral_005 As VBLibrary.VB6OptionButton
    Public WithEvents opProcEleitoral_004 As VBLibrary.VB6OptionButton
    Public WithEvents opProcEleitoral_003 As VBLibrary.VB6OptionButton
    Public WithEvents opProcEleitoral_002 As VBLibrary.VB6OptionButton
    Public WithEvents opProcEleitoral_001 As VBLibrary.VB6OptionButton
    Public WithEvents opProcEleitoral_000 As VBLibrary.VB6OptionButton
    Public WithEvents SSTab1_TabPage1 As System.Windows.Forms.TabPage
    Public WithEvents Frame2 As VBLibrary.VB6Frame
    Public WithEvents Frame3 As VBLibrary.VB6Frame
    Public WithEvents Frame4 As VBLibrary.VB6Frame
    Public WithEvents cmdPlst As VBLibrary.VB6CommandButton
    Public WithEvents txeDataExame As VBLibrary.VB6MaskEdBox
    Public WithEvents Label7 As VBLibrary.VB6Label
    Public WithEvents opGestaoCipa_006 As VBLibrary.VB6OptionButton
    Public WithEvents opGestaoCipa_005 As VBLibrary.VB6OptionButton
    Public WithEvents opGestaoCipa_004 As VBLibrary.VB6OptionButton
    Public WithEvents opGestaoCipa_003 As VBLibrary.VB6OptionButton
    Public WithEvents opGestaoCipa_002 As VBLibrary.VB6OptionButton
    Public WithEvents opGestaoCipa_001 As VBLibrary.VB6OptionButton
    Public WithEvents opGestaoCipa_000 As VBLibrary.VB6OptionButton
    Public WithEvents Picture1 As VBLibrary.VB6PictureBox
    Public WithEvents Label96 As VBLibrary.VB6Label
    Public WithEvents lblTitulo As VBLibrary.VB6Label
    Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
End Class
