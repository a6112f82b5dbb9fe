Imports VB6 = VBLibrary

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class f76CEMControleVencto
    Inherits VB6.VB6Form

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

    Public cmdPLst As VB6.VB6ControlArray(Of VB6.VB6CommandButton)

    'OBSERVAÇÃO: o procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f76CEMControleVencto))
        Me.cmdContrlDiretoVcto = New VB6.VB6CommandButton()
        Me.Picture1 = New VB6.VB6PictureBox()
        Me.lblTitulo = New VB6.VB6Label()
        Me.Label96 = New VB6.VB6Label()
        Me.txCodFicha = New VB6.VB6TextBox()
        Me.cmdPLst_004 = New VB6.VB6CommandButton()
        Me.chkConvocAutom = New VB6.VB6CheckBox()
        Me.cmdContrlVcto = New VB6.VB6CommandButton()
        Me.cmdPLst_003 = New VB6.VB6CommandButton()
        Me.txCodCargo = New VB6.VB6TextBox()
        Me.cmdPLst_002 = New VB6.VB6CommandButton()
        Me.txSubDvLot = New VB6.VB6TextBox()
        Me.cbFilial = New VB6.VB6ComboBox()
        Me.txObserv = New VB6.VB6TextBox()
        Me.cbTpPess = New VB6.VB6ComboBox()
        Me.txCodExameMedico = New VB6.VB6TextBox()
        Me.cmdPLst_001 = New VB6.VB6CommandButton()
        Me.txLocal = New VB6.VB6TextBox()
        Me.cmdPLst_000 = New VB6.VB6CommandButton()
        Me.txCodLotacao = New VB6.VB6TextBox()
        Me.Frame3 = New VB6.VB6Frame()
        Me.txeDataInicio = New VB6.VB6MaskEdBox()
        Me.txeDataFinal = New VB6.VB6MaskEdBox()
        Me.Label4 = New VB6.VB6Label()
        Me.Label1 = New VB6.VB6Label()
        Me.PL1 = New CRPLst80.PL()
        Me.txeData = New VB6.VB6MaskEdBox()
        Me.txeHorario = New VB6.VB6MaskEdBox()
        Me.CRTBAR1 = New CRToolBar80.CRTBAR()
        Me.Shape1 = New VB6.VB6Shape()
        Me.Label5 = New VB6.VB6Label()
        Me.lblCodFicha = New VB6.VB6Label()
        Me.Label3 = New VB6.VB6Label()
        Me.Label2 = New VB6.VB6Label()
        Me.lblNomeCargo = New VB6.VB6Label()
        Me.lblCodCargo = New VB6.VB6Label()
        Me.Label7 = New VB6.VB6Label()
        Me.Label12 = New VB6.VB6Label()
        Me.Label22 = New VB6.VB6Label()
        Me.lblDenomExame = New VB6.VB6Label()
        Me.Label11 = New VB6.VB6Label()
        Me.Label13 = New VB6.VB6Label()
        Me.Label14 = New VB6.VB6Label()
        Me.Label15 = New VB6.VB6Label()
        Me.Label10 = New VB6.VB6Label()
        Me.lblNomeLotacao = New VB6.VB6Label()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Picture1.SuspendLayout()
        Me.Frame3.SuspendLayout()
        CType(Me.PL1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Shape1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdContrlDiretoVcto
        '
        Me.cmdContrlDiretoVcto.BackColor = System.Drawing.SystemColors.Control
        Me.cmdContrlDiretoVcto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdContrlDiretoVcto.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdContrlDiretoVcto.Location = New System.Drawing.Point(8, 444)
        Me.cmdContrlDiretoVcto.Name = "cmdContrlDiretoVcto"
        Me.cmdContrlDiretoVcto.Size = New System.Drawing.Size(259, 22)
        Me.cmdContrlDiretoVcto.TabIndex = 43
        Me.cmdContrlDiretoVcto.Text = "Executa Controle Direto no Vencimento do Exame"
        Me.ToolTip1.SetToolTip(Me.cmdContrlDiretoVcto, "Este controle é efetuado na data de vencimento determinada diretamente no registro" & _
        " do exame.")
        Me.cmdContrlDiretoVcto.UseVisualStyleBackColor = False
        '
        'Picture1
        '
        Me.Picture1.AutoSize = True
        Me.Picture1.BackColor = System.Drawing.SystemColors.Window
        Me.Picture1.BorderStyle = VB6.VB6BorderStyleConstants.vbFixedSingle
        Me.Picture1.Controls.Add(Me.lblTitulo)
        Me.Picture1.Controls.Add(Me.Label96)
        Me.Picture1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Picture1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Picture1.Location = New System.Drawing.Point(0, 0)
        Me.Picture1.Name = "Picture1"
        Me.Picture1.Size = New System.Drawing.Size(467, 49)
        Me.Picture1.TabIndex = 39
        '
        'lblTitulo
        '
        Me.lblTitulo.AutoSize = True
        Me.lblTitulo.BackColor = System.Drawing.SystemColors.Control
        Me.lblTitulo.BackStyle = VB6.VB6BackStyleConstants.vbTransparent
        Me.lblTitulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitulo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTitulo.Location = New System.Drawing.Point(8, 4)
        Me.lblTitulo.Name = "lblTitulo"
        Me.lblTitulo.Size = New System.Drawing.Size(329, 13)
        Me.lblTitulo.TabIndex = 40
        Me.lblTitulo.Text = "Rotina de Controle dos Vencimento dos Exames Médicos"
        '
        'Label96
        '
        Me.Label96.AutoSize = True
        Me.Label96.BackColor = System.Drawing.SystemColors.Control
        Me.Label96.BackStyle = VB6.VB6BackStyleConstants.vbTransparent
        Me.Label96.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label96.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label96.Location = New System.Drawing.Point(28, 24)
        Me.Label96.Name = "Label96"
        Me.Label96.Size = New System.Drawing.Size(285, 13)
        Me.Label96.TabIndex = 41
        Me.Label96.Text = "Rotina de verificação do vencimento dos exames médicos."
        '
        'txCodFicha
        '
        Me.txCodFicha.Enabled = False
        Me.txCodFicha.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txCodFicha.Location = New System.Drawing.Point(200, 292)
        Me.txCodFicha.Name = "txCodFicha"
        Me.txCodFicha.Size = New System.Drawing.Size(69, 20)
        Me.txCodFicha.TabIndex = 36
        '
        'cmdPLst_004
        '
        Me.cmdPLst_004.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPLst_004.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPLst_004.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPLst_004.Location = New System.Drawing.Point(272, 291)
        Me.cmdPLst_004.Name = "cmdPLst_004"
        Me.cmdPLst_004.Picture = CType(resources.GetObject("cmdPLst_004.Picture"), System.Drawing.Image)
        Me.cmdPLst_004.Size = New System.Drawing.Size(24, 22)
        Me.cmdPLst_004.TabIndex = 4
        Me.cmdPLst_004.Text = "..."
        Me.cmdPLst_004.UseVisualStyleBackColor = False
        '
        'chkConvocAutom
        '
        Me.chkConvocAutom.BackColor = System.Drawing.SystemColors.Control
        Me.chkConvocAutom.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkConvocAutom.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkConvocAutom.Location = New System.Drawing.Point(307, 228)
        Me.chkConvocAutom.Name = "chkConvocAutom"
        Me.chkConvocAutom.Size = New System.Drawing.Size(155, 17)
        Me.chkConvocAutom.TabIndex = 34
        Me.chkConvocAutom.Text = "Convocação Automática"
        Me.chkConvocAutom.UseVisualStyleBackColor = False
        '
        'cmdContrlVcto
        '
        Me.cmdContrlVcto.BackColor = System.Drawing.SystemColors.Control
        Me.cmdContrlVcto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdContrlVcto.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdContrlVcto.Location = New System.Drawing.Point(273, 444)
        Me.cmdContrlVcto.Name = "cmdContrlVcto"
        Me.cmdContrlVcto.Size = New System.Drawing.Size(186, 22)
        Me.cmdContrlVcto.TabIndex = 7
        Me.cmdContrlVcto.Text = "Executa Controle de Vencimentos"
        Me.cmdContrlVcto.UseVisualStyleBackColor = False
        '
        'cmdPLst_003
        '
        Me.cmdPLst_003.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPLst_003.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPLst_003.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPLst_003.Location = New System.Drawing.Point(176, 179)
        Me.cmdPLst_003.Name = "cmdPLst_003"
        Me.cmdPLst_003.Picture = CType(resources.GetObject("cmdPLst_003.Picture"), System.Drawing.Image)
        Me.cmdPLst_003.Size = New System.Drawing.Size(24, 22)
        Me.cmdPLst_003.TabIndex = 30
        Me.cmdPLst_003.Text = "..."
        Me.cmdPLst_003.UseVisualStyleBackColor = False
        '
        'txCodCargo
        '
        Me.txCodCargo.Enabled = False
        Me.txCodCargo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txCodCargo.Location = New System.Drawing.Point(100, 180)
        Me.txCodCargo.Name = "txCodCargo"
        Me.txCodCargo.Size = New System.Drawing.Size(73, 20)
        Me.txCodCargo.TabIndex = 29
        '
        'cmdPLst_002
        '
        Me.cmdPLst_002.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPLst_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPLst_002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPLst_002.Location = New System.Drawing.Point(435, 135)
        Me.cmdPLst_002.Name = "cmdPLst_002"
        Me.cmdPLst_002.Picture = CType(resources.GetObject("cmdPLst_002.Picture"), System.Drawing.Image)
        Me.cmdPLst_002.Size = New System.Drawing.Size(24, 22)
        Me.cmdPLst_002.TabIndex = 28
        Me.cmdPLst_002.Text = "..."
        Me.cmdPLst_002.UseVisualStyleBackColor = False
        '
        'txSubDvLot
        '
        Me.txSubDvLot.Enabled = False
        Me.txSubDvLot.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txSubDvLot.Location = New System.Drawing.Point(252, 136)
        Me.txSubDvLot.Name = "txSubDvLot"
        Me.txSubDvLot.Size = New System.Drawing.Size(177, 20)
        Me.txSubDvLot.TabIndex = 27
        '
        'cbFilial
        '
        Me.cbFilial.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbFilial.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbFilial.Location = New System.Drawing.Point(36, 92)
        Me.cbFilial.Name = "cbFilial"
        Me.cbFilial.Size = New System.Drawing.Size(81, 21)
        Me.cbFilial.Style = VB6.VBRUN.ComboBoxConstants.vbComboDropdownList
        Me.cbFilial.TabIndex = 18
        '
        'txObserv
        '
        Me.txObserv.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txObserv.Location = New System.Drawing.Point(8, 372)
        Me.txObserv.MaxLength = 250
        Me.txObserv.Multiline = True
        Me.txObserv.Name = "txObserv"
        Me.txObserv.ScrollBars = VB6.VBRUN.ScrollBarConstants.vbVertical
        Me.txObserv.Size = New System.Drawing.Size(451, 61)
        Me.txObserv.TabIndex = 6
        '
        'cbTpPess
        '
        Me.cbTpPess.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbTpPess.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbTpPess.Location = New System.Drawing.Point(252, 92)
        Me.cbTpPess.Name = "cbTpPess"
        Me.cbTpPess.Size = New System.Drawing.Size(207, 21)
        Me.cbTpPess.Style = VB6.VBRUN.ComboBoxConstants.vbComboDropdownList
        Me.cbTpPess.TabIndex = 17
        '
        'txCodExameMedico
        '
        Me.txCodExameMedico.Enabled = False
        Me.txCodExameMedico.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txCodExameMedico.Location = New System.Drawing.Point(320, 180)
        Me.txCodExameMedico.MaxLength = 40
        Me.txCodExameMedico.Name = "txCodExameMedico"
        Me.txCodExameMedico.Size = New System.Drawing.Size(109, 20)
        Me.txCodExameMedico.TabIndex = 16
        Me.txCodExameMedico.TabStop = False
        '
        'cmdPLst_001
        '
        Me.cmdPLst_001.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPLst_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPLst_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPLst_001.Location = New System.Drawing.Point(435, 179)
        Me.cmdPLst_001.Name = "cmdPLst_001"
        Me.cmdPLst_001.Picture = CType(resources.GetObject("cmdPLst_001.Picture"), System.Drawing.Image)
        Me.cmdPLst_001.Size = New System.Drawing.Size(24, 22)
        Me.cmdPLst_001.TabIndex = 15
        Me.cmdPLst_001.Text = "..."
        Me.cmdPLst_001.UseVisualStyleBackColor = False
        '
        'txLocal
        '
        Me.txLocal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txLocal.Location = New System.Drawing.Point(8, 332)
        Me.txLocal.MaxLength = 50
        Me.txLocal.Name = "txLocal"
        Me.txLocal.Size = New System.Drawing.Size(451, 20)
        Me.txLocal.TabIndex = 5
        '
        'cmdPLst_000
        '
        Me.cmdPLst_000.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPLst_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPLst_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPLst_000.Location = New System.Drawing.Point(176, 135)
        Me.cmdPLst_000.Name = "cmdPLst_000"
        Me.cmdPLst_000.Picture = CType(resources.GetObject("cmdPLst_000.Picture"), System.Drawing.Image)
        Me.cmdPLst_000.Size = New System.Drawing.Size(24, 22)
        Me.cmdPLst_000.TabIndex = 8
        Me.cmdPLst_000.Text = "..."
        Me.cmdPLst_000.UseVisualStyleBackColor = False
        '
        'txCodLotacao
        '
        Me.txCodLotacao.Enabled = False
        Me.txCodLotacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txCodLotacao.Location = New System.Drawing.Point(8, 136)
        Me.txCodLotacao.Name = "txCodLotacao"
        Me.txCodLotacao.Size = New System.Drawing.Size(165, 20)
        Me.txCodLotacao.TabIndex = 12
        '
        'Frame3
        '
        Me.Frame3.BackColor = System.Drawing.SystemColors.Control
        Me.Frame3.Controls.Add(Me.txeDataInicio)
        Me.Frame3.Controls.Add(Me.txeDataFinal)
        Me.Frame3.Controls.Add(Me.Label4)
        Me.Frame3.Controls.Add(Me.Label1)
        Me.Frame3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame3.Location = New System.Drawing.Point(8, 220)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.Size = New System.Drawing.Size(287, 49)
        Me.Frame3.TabIndex = 9
        Me.Frame3.TabStop = False
        Me.Frame3.Text = "Intervalo para verificação dos vencimentos:"
        '
        'txeDataInicio
        '
        Me.txeDataInicio.AllowPromptAsInput = False
        Me.txeDataInicio.ClipMode = VB6.MSMask.ClipModeConstants.mskExcludeLiterals
        Me.txeDataInicio.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.txeDataInicio.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txeDataInicio.HidePromptOnLeave = True
        Me.txeDataInicio.Location = New System.Drawing.Point(48, 20)
        Me.txeDataInicio.Mask = "##/##/####"
        Me.txeDataInicio.Name = "txeDataInicio"
        Me.txeDataInicio.ResetOnPrompt = False
        Me.txeDataInicio.ResetOnSpace = False
        Me.txeDataInicio.Size = New System.Drawing.Size(81, 20)
        Me.txeDataInicio.TabIndex = 0
        Me.txeDataInicio.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        '
        'txeDataFinal
        '
        Me.txeDataFinal.AllowPromptAsInput = False
        Me.txeDataFinal.ClipMode = VB6.MSMask.ClipModeConstants.mskExcludeLiterals
        Me.txeDataFinal.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.txeDataFinal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txeDataFinal.HidePromptOnLeave = True
        Me.txeDataFinal.Location = New System.Drawing.Point(176, 20)
        Me.txeDataFinal.Mask = "##/##/####"
        Me.txeDataFinal.Name = "txeDataFinal"
        Me.txeDataFinal.ResetOnPrompt = False
        Me.txeDataFinal.ResetOnSpace = False
        Me.txeDataFinal.Size = New System.Drawing.Size(81, 20)
        Me.txeDataFinal.TabIndex = 1
        Me.txeDataFinal.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        '
        'Label4
        '
        Me.Label4.Appearance = VB6.VB6AppearanceConstants.vbFlat
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.BackStyle = VB6.VB6BackStyleConstants.vbTransparent
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label4.Location = New System.Drawing.Point(11, 23)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(34, 13)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "Início"
        '
        'Label1
        '
        Me.Label1.Appearance = VB6.VB6AppearanceConstants.vbFlat
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Window
        Me.Label1.BackStyle = VB6.VB6BackStyleConstants.vbTransparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label1.Location = New System.Drawing.Point(144, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(29, 13)
        Me.Label1.TabIndex = 10
        Me.Label1.Text = "Final"
        '
        'PL1
        '
        Me.PL1.BackColor = System.Drawing.SystemColors.Control
        Me.PL1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PL1.InvisibleAtRuntime = True
        Me.PL1.KeyPreview = True
        Me.PL1.Location = New System.Drawing.Point(144, 96)
        Me.PL1.Name = "PL1"
        Me.PL1.Size = New System.Drawing.Size(22, 22)
        Me.PL1.TabIndex = 44
        '
        'txeData
        '
        Me.txeData.AllowPromptAsInput = False
        Me.txeData.ClipMode = VB6.MSMask.ClipModeConstants.mskExcludeLiterals
        Me.txeData.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.txeData.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txeData.HidePromptOnLeave = True
        Me.txeData.Location = New System.Drawing.Point(8, 292)
        Me.txeData.Mask = "##/##/####"
        Me.txeData.Name = "txeData"
        Me.txeData.ResetOnPrompt = False
        Me.txeData.ResetOnSpace = False
        Me.txeData.Size = New System.Drawing.Size(73, 20)
        Me.txeData.TabIndex = 2
        Me.txeData.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'txeHorario
        '
        Me.txeHorario.AllowPromptAsInput = False
        Me.txeHorario.ClipMode = VB6.MSMask.ClipModeConstants.mskExcludeLiterals
        Me.txeHorario.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.txeHorario.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txeHorario.Format = "hh:mm"
        Me.txeHorario.HidePromptOnLeave = True
        Me.txeHorario.Location = New System.Drawing.Point(116, 292)
        Me.txeHorario.Mask = "##:##"
        Me.txeHorario.Name = "txeHorario"
        Me.txeHorario.ResetOnPrompt = False
        Me.txeHorario.ResetOnSpace = False
        Me.txeHorario.Size = New System.Drawing.Size(41, 20)
        Me.txeHorario.TabIndex = 3
        Me.txeHorario.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'CRTBAR1
        '
        Me.CRTBAR1.Align = VB6.VBRUN.AlignConstants.vbAlignTop
        Me.CRTBAR1.BackColor = System.Drawing.SystemColors.Control
        Me.CRTBAR1.Dock = System.Windows.Forms.DockStyle.Top
        Me.CRTBAR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CRTBAR1.Location = New System.Drawing.Point(0, 49)
        Me.CRTBAR1.Name = "CRTBAR1"
        Me.CRTBAR1.Size = New System.Drawing.Size(467, 39)
        Me.CRTBAR1.TabIndex = 42
        '
        'Shape1
        '
        Me.Shape1.Container = Me
        Me.Shape1.Height = 735.0!
        Me.Shape1.Left = 2820.0!
        Me.Shape1.Name = "Shape1"
        Me.Shape1.Name6 = "Shape1"
        Me.Shape1.ParentForm = Me
        Me.Shape1.Top = 4080.0!
        Me.Shape1.Width = 3675.0!
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.BackStyle = VB6.VB6BackStyleConstants.vbTransparent
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Blue
        Me.Label5.Location = New System.Drawing.Point(302, 276)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(144, 49)
        Me.Label5.TabIndex = 38
        Me.Label5.Text = "(Ficha de avaliação médica utilizada para os exames ocupacionais periódicos.)"
        '
        'lblCodFicha
        '
        Me.lblCodFicha.AutoSize = True
        Me.lblCodFicha.BackColor = System.Drawing.SystemColors.Control
        Me.lblCodFicha.BackStyle = VB6.VB6BackStyleConstants.vbTransparent
        Me.lblCodFicha.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCodFicha.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCodFicha.Location = New System.Drawing.Point(197, 276)
        Me.lblCodFicha.Name = "lblCodFicha"
        Me.lblCodFicha.Size = New System.Drawing.Size(98, 13)
        Me.lblCodFicha.TabIndex = 37
        Me.lblCodFicha.Text = "Ficha de Avaliação"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Blue
        Me.Label3.Location = New System.Drawing.Point(302, 252)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(153, 13)
        Me.Label3.TabIndex = 35
        Me.Label3.Text = "(Independente do Vencimento)"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.BackStyle = VB6.VB6BackStyleConstants.vbTransparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(249, 120)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(132, 13)
        Me.Label2.TabIndex = 33
        Me.Label2.Text = "Nível Hierárquico Lotação"
        '
        'lblNomeCargo
        '
        Me.lblNomeCargo.AutoSize = True
        Me.lblNomeCargo.BackColor = System.Drawing.SystemColors.Control
        Me.lblNomeCargo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNomeCargo.ForeColor = System.Drawing.Color.Blue
        Me.lblNomeCargo.Location = New System.Drawing.Point(5, 200)
        Me.lblNomeCargo.Name = "lblNomeCargo"
        Me.lblNomeCargo.Size = New System.Drawing.Size(73, 13)
        Me.lblNomeCargo.TabIndex = 32
        Me.lblNomeCargo.Text = "lblNomeCargo"
        '
        'lblCodCargo
        '
        Me.lblCodCargo.AutoSize = True
        Me.lblCodCargo.BackColor = System.Drawing.SystemColors.Control
        Me.lblCodCargo.BackStyle = VB6.VB6BackStyleConstants.vbTransparent
        Me.lblCodCargo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCodCargo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCodCargo.Location = New System.Drawing.Point(8, 183)
        Me.lblCodCargo.Name = "lblCodCargo"
        Me.lblCodCargo.Size = New System.Drawing.Size(89, 13)
        Me.lblCodCargo.TabIndex = 31
        Me.lblCodCargo.Text = "Cargo Específico"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.BackStyle = VB6.VB6BackStyleConstants.vbTransparent
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(6, 95)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(27, 13)
        Me.Label7.TabIndex = 26
        Me.Label7.Text = "Filial"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.SystemColors.Control
        Me.Label12.BackStyle = VB6.VB6BackStyleConstants.vbTransparent
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(5, 356)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(65, 13)
        Me.Label12.TabIndex = 25
        Me.Label12.Text = "Observação"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.BackColor = System.Drawing.SystemColors.Control
        Me.Label22.BackStyle = VB6.VB6BackStyleConstants.vbTransparent
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label22.Location = New System.Drawing.Point(183, 95)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(66, 13)
        Me.Label22.TabIndex = 24
        Me.Label22.Text = "Tipo Pessoa"
        '
        'lblDenomExame
        '
        Me.lblDenomExame.AutoSize = True
        Me.lblDenomExame.BackColor = System.Drawing.SystemColors.Control
        Me.lblDenomExame.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDenomExame.ForeColor = System.Drawing.Color.Blue
        Me.lblDenomExame.Location = New System.Drawing.Point(228, 200)
        Me.lblDenomExame.Name = "lblDenomExame"
        Me.lblDenomExame.Size = New System.Drawing.Size(83, 13)
        Me.lblDenomExame.TabIndex = 23
        Me.lblDenomExame.Text = "lblDenomExame"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.SystemColors.Control
        Me.Label11.BackStyle = VB6.VB6BackStyleConstants.vbTransparent
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(224, 183)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(93, 13)
        Me.Label11.TabIndex = 22
        Me.Label11.Text = "Exame Específico"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.SystemColors.Control
        Me.Label13.BackStyle = VB6.VB6BackStyleConstants.vbTransparent
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(5, 276)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(65, 13)
        Me.Label13.TabIndex = 21
        Me.Label13.Text = "Data Exame"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.SystemColors.Control
        Me.Label14.BackStyle = VB6.VB6BackStyleConstants.vbTransparent
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.Location = New System.Drawing.Point(113, 276)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(65, 13)
        Me.Label14.TabIndex = 20
        Me.Label14.Text = "Hora Exame"
        '
        'Label15
        '
        Me.Label15.Appearance = VB6.VB6AppearanceConstants.vbFlat
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.SystemColors.Window
        Me.Label15.BackStyle = VB6.VB6BackStyleConstants.vbTransparent
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label15.Location = New System.Drawing.Point(5, 316)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(68, 13)
        Me.Label15.TabIndex = 19
        Me.Label15.Text = "Local Exame"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.BackStyle = VB6.VB6BackStyleConstants.vbTransparent
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(5, 120)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(100, 13)
        Me.Label10.TabIndex = 14
        Me.Label10.Text = "Lotação Específica"
        '
        'lblNomeLotacao
        '
        Me.lblNomeLotacao.AutoSize = True
        Me.lblNomeLotacao.BackColor = System.Drawing.SystemColors.Control
        Me.lblNomeLotacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNomeLotacao.ForeColor = System.Drawing.Color.Blue
        Me.lblNomeLotacao.Location = New System.Drawing.Point(5, 160)
        Me.lblNomeLotacao.Name = "lblNomeLotacao"
        Me.lblNomeLotacao.Size = New System.Drawing.Size(84, 13)
        Me.lblNomeLotacao.TabIndex = 13
        Me.lblNomeLotacao.Text = "lblNomeLotacao"
        '
        'f76CEMControleVencto
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BorderStyle = VB6.VBRUN.FormBorderStyleConstants.vbFixedSingle
        Me.ClientSize = New System.Drawing.Size(467, 475)
        Me.Controls.Add(Me.CRTBAR1)
        Me.Controls.Add(Me.Picture1)
        Me.Controls.Add(Me.cmdContrlDiretoVcto)
        Me.Controls.Add(Me.txCodFicha)
        Me.Controls.Add(Me.cmdPLst_004)
        Me.Controls.Add(Me.chkConvocAutom)
        Me.Controls.Add(Me.cmdContrlVcto)
        Me.Controls.Add(Me.cmdPLst_003)
        Me.Controls.Add(Me.txCodCargo)
        Me.Controls.Add(Me.cmdPLst_002)
        Me.Controls.Add(Me.txSubDvLot)
        Me.Controls.Add(Me.cbFilial)
        Me.Controls.Add(Me.txObserv)
        Me.Controls.Add(Me.cbTpPess)
        Me.Controls.Add(Me.txCodExameMedico)
        Me.Controls.Add(Me.cmdPLst_001)
        Me.Controls.Add(Me.txLocal)
        Me.Controls.Add(Me.cmdPLst_000)
        Me.Controls.Add(Me.txCodLotacao)
        Me.Controls.Add(Me.Frame3)
        Me.Controls.Add(Me.PL1)
        Me.Controls.Add(Me.txeData)
        Me.Controls.Add(Me.txeHorario)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.lblCodFicha)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lblNomeCargo)
        Me.Controls.Add(Me.lblCodCargo)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.lblDenomExame)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.lblNomeLotacao)
        Me.HelpContextID = 70204200
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(0, -3)
        Me.MaxButton = False
        Me.MDIChild = True
        Me.MinButton = False
        Me.MinimizeBox = False
        Me.Name = "f76CEMControleVencto"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Convocação para Exames Médicos"
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Picture1.ResumeLayout(False)
        Me.Picture1.PerformLayout()
        Me.Frame3.ResumeLayout(False)
        Me.Frame3.PerformLayout()
        CType(Me.PL1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Shape1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents cmdContrlDiretoVcto As VB6.VB6CommandButton
    Public WithEvents Picture1 As VB6.VB6PictureBox
    Public WithEvents Label96 As VB6.VB6Label
    Public WithEvents lblTitulo As VB6.VB6Label
    Public WithEvents txCodFicha As VB6.VB6TextBox
    Public WithEvents cmdPLst_004 As VB6.VB6CommandButton
    Public WithEvents chkConvocAutom As VB6.VB6CheckBox
    Public WithEvents cmdContrlVcto As VB6.VB6CommandButton
    Public WithEvents cmdPLst_003 As VB6.VB6CommandButton
    Public WithEvents txCodCargo As VB6.VB6TextBox
    Public WithEvents cmdPLst_002 As VB6.VB6CommandButton
    Public WithEvents txSubDvLot As VB6.VB6TextBox
    Public WithEvents cbFilial As VB6.VB6ComboBox
    Public WithEvents txObserv As VB6.VB6TextBox
    Public WithEvents cbTpPess As VB6.VB6ComboBox
    Public WithEvents txCodExameMedico As VB6.VB6TextBox
    Public WithEvents cmdPLst_001 As VB6.VB6CommandButton
    Public WithEvents txLocal As VB6.VB6TextBox
    Public WithEvents cmdPLst_000 As VB6.VB6CommandButton
    Public WithEvents txCodLotacao As VB6.VB6TextBox
    Public WithEvents Frame3 As VB6.VB6Frame
    Public WithEvents txeDataInicio As VB6.VB6MaskEdBox
    Public WithEvents txeDataFinal As VB6.VB6MaskEdBox
    Public WithEvents Label4 As VB6.VB6Label
    Public WithEvents Label1 As VB6.VB6Label
    Public WithEvents PL1 As CRPLst80.PL
    Public WithEvents txeData As VB6.VB6MaskEdBox
    Public WithEvents txeHorario As VB6.VB6MaskEdBox
    Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
    Public WithEvents Shape1 As VB6.VB6Shape
    Public WithEvents Label5 As VB6.VB6Label
    Public WithEvents lblCodFicha As VB6.VB6Label
    Public WithEvents Label3 As VB6.VB6Label
    Public WithEvents Label2 As VB6.VB6Label
    Public WithEvents lblNomeCargo As VB6.VB6Label
    Public WithEvents lblCodCargo As VB6.VB6Label
    Public WithEvents Label7 As VB6.VB6Label
    Public WithEvents Label12 As VB6.VB6Label
    Public WithEvents Label22 As VB6.VB6Label
    Public WithEvents lblDenomExame As VB6.VB6Label
    Public WithEvents Label11 As VB6.VB6Label
    Public WithEvents Label13 As VB6.VB6Label
    Public WithEvents Label14 As VB6.VB6Label
    Public WithEvents Label15 As VB6.VB6Label
    Public WithEvents Label10 As VB6.VB6Label
    Public WithEvents lblNomeLotacao As VB6.VB6Label
End Class
