<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class f76PPPExamesEdita
    Inherits VBLibrary.VB6Form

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

    'Required by the Visual Basic .NET Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Public opRef As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    Public opNor As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    Public opEst As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    Public opOcup As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    Public cmdPlst As VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)

    Public WithEvents Picture1 As VBLibrary.VB6PictureBox
    Public WithEvents Label4 As VBLibrary.VB6Label
    Public WithEvents Label3 As VBLibrary.VB6Label
    Public WithEvents frRef As VBLibrary.VB6Frame
    Public WithEvents opRef_002 As VBLibrary.VB6OptionButton
    Public WithEvents opRef_000 As VBLibrary.VB6OptionButton
    Public WithEvents opRef_001 As VBLibrary.VB6OptionButton
    Public WithEvents frNor As VBLibrary.VB6Frame
    Public WithEvents opNor_001 As VBLibrary.VB6OptionButton
    Public WithEvents opNor_000 As VBLibrary.VB6OptionButton
    Public WithEvents frEst As VBLibrary.VB6Frame
    Public WithEvents opEst_000 As VBLibrary.VB6OptionButton
    Public WithEvents opEst_001 As VBLibrary.VB6OptionButton
    Public WithEvents frOcup As VBLibrary.VB6Frame
    Public WithEvents opOcup_001 As VBLibrary.VB6OptionButton
    Public WithEvents opOcup_000 As VBLibrary.VB6OptionButton
    Public WithEvents txAnalise As VBLibrary.VB6TextBox
    Public WithEvents txMaterialBiologico As VBLibrary.VB6TextBox
    Public WithEvents cbTpExmOcup As VBLibrary.VB6ComboBox
    Public WithEvents cmdPlst_001 As VBLibrary.VB6CommandButton
    Public WithEvents txTipoExame As VBLibrary.VB6TextBox
    Public WithEvents txeDataExame As VBLibrary.VB6MaskEdBox
    Public WithEvents PL1 As CRPLst80.PL
    Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
    Public WithEvents Label12 As VBLibrary.VB6Label
    Public WithEvents Label11 As VBLibrary.VB6Label
    Public WithEvents lblTpExmOcup As VBLibrary.VB6Label
    Public WithEvents Label7 As VBLibrary.VB6Label
    Public WithEvents Natureza As VBLibrary.VB6Label

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f76PPPExamesEdita))
        Me.Picture1 = New VBLibrary.VB6PictureBox()
        Me.Label3 = New VBLibrary.VB6Label()
        Me.Label4 = New VBLibrary.VB6Label()
        Me.frRef = New VBLibrary.VB6Frame()
        Me.opRef_002 = New VBLibrary.VB6OptionButton()
        Me.opRef_000 = New VBLibrary.VB6OptionButton()
        Me.opRef_001 = New VBLibrary.VB6OptionButton()
        Me.frNor = New VBLibrary.VB6Frame()
        Me.opNor_001 = New VBLibrary.VB6OptionButton()
        Me.opNor_000 = New VBLibrary.VB6OptionButton()
        Me.frEst = New VBLibrary.VB6Frame()
        Me.opEst_000 = New VBLibrary.VB6OptionButton()
        Me.opEst_001 = New VBLibrary.VB6OptionButton()
        Me.frOcup = New VBLibrary.VB6Frame()
        Me.opOcup_001 = New VBLibrary.VB6OptionButton()
        Me.opOcup_000 = New VBLibrary.VB6OptionButton()
        Me.txAnalise = New VBLibrary.VB6TextBox()
        Me.txMaterialBiologico = New VBLibrary.VB6TextBox()
        Me.cbTpExmOcup = New VBLibrary.VB6ComboBox()
        Me.cmdPlst_001 = New VBLibrary.VB6CommandButton()
        Me.txTipoExame = New VBLibrary.VB6TextBox()
        Me.txeDataExame = New VBLibrary.VB6MaskEdBox()
        Me.PL1 = New CRPLst80.PL()
        Me.CRTBAR1 = New CRToolBar80.CRTBAR()
        Me.Label12 = New VBLibrary.VB6Label()
        Me.Label11 = New VBLibrary.VB6Label()
        Me.lblTpExmOcup = New VBLibrary.VB6Label()
        Me.Label7 = New VBLibrary.VB6Label()
        Me.Natureza = New VBLibrary.VB6Label()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Picture1.SuspendLayout()
        Me.frRef.SuspendLayout()
        Me.frNor.SuspendLayout()
        Me.frEst.SuspendLayout()
        Me.frOcup.SuspendLayout()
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
        Me.Picture1.Controls.Add(Me.Label3)
        Me.Picture1.Controls.Add(Me.Label4)
        Me.Picture1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Picture1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Picture1.Location = New System.Drawing.Point(0, 0)
        Me.Picture1.Name = "Picture1"
        Me.Picture1.Size = New System.Drawing.Size(648, 49)
        Me.Picture1.TabIndex = 23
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
        Me.Label3.Size = New System.Drawing.Size(101, 13)
        Me.Label3.TabIndex = 24
        Me.Label3.Text = "Exames Médicos"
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
        Me.Label4.Size = New System.Drawing.Size(270, 13)
        Me.Label4.TabIndex = 25
        Me.Label4.Text = "Edição do histórico de exames médicos do colaborador."
        '
        'frRef
        '
        Me.frRef.BackColor = System.Drawing.SystemColors.Control
        Me.frRef.Controls.Add(Me.opRef_002)
        Me.frRef.Controls.Add(Me.opRef_000)
        Me.frRef.Controls.Add(Me.opRef_001)
        Me.frRef.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frRef.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frRef.Location = New System.Drawing.Point(8, 164)
        Me.frRef.Name = "frRef"
        Me.frRef.Size = New System.Drawing.Size(209, 41)
        Me.frRef.TabIndex = 18
        Me.frRef.TabStop = False
        Me.frRef.Text = "Refefência ou Sequencial"
        '
        'opRef_002
        '
        Me.opRef_002.BackColor = System.Drawing.SystemColors.Control
        Me.opRef_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opRef_002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opRef_002.Location = New System.Drawing.Point(165, 17)
        Me.opRef_002.Name = "opRef_002"
        Me.opRef_002.Size = New System.Drawing.Size(40, 17)
        Me.opRef_002.TabIndex = 27
        Me.opRef_002.TabStop = True
        Me.opRef_002.Text = "NA"
        Me.ToolTip1.SetToolTip(Me.opRef_002, "Não Aplicável")
        Me.opRef_002.UseVisualStyleBackColor = False
        '
        'opRef_000
        '
        Me.opRef_000.BackColor = System.Drawing.SystemColors.Control
        Me.opRef_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opRef_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opRef_000.Location = New System.Drawing.Point(7, 17)
        Me.opRef_000.Name = "opRef_000"
        Me.opRef_000.Size = New System.Drawing.Size(77, 17)
        Me.opRef_000.TabIndex = 20
        Me.opRef_000.TabStop = True
        Me.opRef_000.Text = "Referência"
        Me.opRef_000.UseVisualStyleBackColor = False
        '
        'opRef_001
        '
        Me.opRef_001.BackColor = System.Drawing.SystemColors.Control
        Me.opRef_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opRef_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opRef_001.Location = New System.Drawing.Point(85, 17)
        Me.opRef_001.Name = "opRef_001"
        Me.opRef_001.Size = New System.Drawing.Size(80, 17)
        Me.opRef_001.TabIndex = 19
        Me.opRef_001.TabStop = True
        Me.opRef_001.Text = "Sequencial"
        Me.opRef_001.UseVisualStyleBackColor = False
        '
        'frNor
        '
        Me.frNor.BackColor = System.Drawing.SystemColors.Control
        Me.frNor.Controls.Add(Me.opNor_001)
        Me.frNor.Controls.Add(Me.opNor_000)
        Me.frNor.Enabled = False
        Me.frNor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frNor.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frNor.Location = New System.Drawing.Point(224, 164)
        Me.frNor.Name = "frNor"
        Me.frNor.Size = New System.Drawing.Size(141, 41)
        Me.frNor.TabIndex = 15
        Me.frNor.TabStop = False
        Me.frNor.Text = "Normal/Alterado"
        '
        'opNor_001
        '
        Me.opNor_001.BackColor = System.Drawing.SystemColors.Control
        Me.opNor_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opNor_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opNor_001.Location = New System.Drawing.Point(74, 18)
        Me.opNor_001.Name = "opNor_001"
        Me.opNor_001.Size = New System.Drawing.Size(65, 17)
        Me.opNor_001.TabIndex = 17
        Me.opNor_001.TabStop = True
        Me.opNor_001.Text = "Alterado"
        Me.opNor_001.UseVisualStyleBackColor = False
        '
        'opNor_000
        '
        Me.opNor_000.BackColor = System.Drawing.SystemColors.Control
        Me.opNor_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opNor_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opNor_000.Location = New System.Drawing.Point(6, 18)
        Me.opNor_000.Name = "opNor_000"
        Me.opNor_000.Size = New System.Drawing.Size(66, 17)
        Me.opNor_000.TabIndex = 16
        Me.opNor_000.TabStop = True
        Me.opNor_000.Text = "Normal"
        Me.opNor_000.UseVisualStyleBackColor = False
        '
        'frEst
        '
        Me.frEst.BackColor = System.Drawing.SystemColors.Control
        Me.frEst.Controls.Add(Me.opEst_000)
        Me.frEst.Controls.Add(Me.opEst_001)
        Me.frEst.Enabled = False
        Me.frEst.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frEst.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frEst.Location = New System.Drawing.Point(368, 164)
        Me.frEst.Name = "frEst"
        Me.frEst.Size = New System.Drawing.Size(165, 41)
        Me.frEst.TabIndex = 12
        Me.frEst.TabStop = False
        Me.frEst.Text = "Estável/Agravamento"
        '
        'opEst_000
        '
        Me.opEst_000.BackColor = System.Drawing.SystemColors.Control
        Me.opEst_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opEst_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opEst_000.Location = New System.Drawing.Point(7, 18)
        Me.opEst_000.Name = "opEst_000"
        Me.opEst_000.Size = New System.Drawing.Size(64, 17)
        Me.opEst_000.TabIndex = 14
        Me.opEst_000.TabStop = True
        Me.opEst_000.Text = "Estável"
        Me.opEst_000.UseVisualStyleBackColor = False
        '
        'opEst_001
        '
        Me.opEst_001.BackColor = System.Drawing.SystemColors.Control
        Me.opEst_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opEst_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opEst_001.Location = New System.Drawing.Point(72, 16)
        Me.opEst_001.Name = "opEst_001"
        Me.opEst_001.Size = New System.Drawing.Size(90, 21)
        Me.opEst_001.TabIndex = 13
        Me.opEst_001.TabStop = True
        Me.opEst_001.Text = "Agravamento"
        Me.opEst_001.UseVisualStyleBackColor = False
        '
        'frOcup
        '
        Me.frOcup.BackColor = System.Drawing.SystemColors.Control
        Me.frOcup.Controls.Add(Me.opOcup_001)
        Me.frOcup.Controls.Add(Me.opOcup_000)
        Me.frOcup.Enabled = False
        Me.frOcup.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frOcup.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frOcup.Location = New System.Drawing.Point(536, 164)
        Me.frOcup.Name = "frOcup"
        Me.frOcup.Size = New System.Drawing.Size(101, 41)
        Me.frOcup.TabIndex = 9
        Me.frOcup.TabStop = False
        Me.frOcup.Text = "Ocupacional"
        '
        'opOcup_001
        '
        Me.opOcup_001.BackColor = System.Drawing.SystemColors.Control
        Me.opOcup_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opOcup_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opOcup_001.Location = New System.Drawing.Point(52, 18)
        Me.opOcup_001.Name = "opOcup_001"
        Me.opOcup_001.Size = New System.Drawing.Size(46, 17)
        Me.opOcup_001.TabIndex = 11
        Me.opOcup_001.TabStop = True
        Me.opOcup_001.Text = "Não"
        Me.opOcup_001.UseVisualStyleBackColor = False
        '
        'opOcup_000
        '
        Me.opOcup_000.BackColor = System.Drawing.SystemColors.Control
        Me.opOcup_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opOcup_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opOcup_000.Location = New System.Drawing.Point(6, 18)
        Me.opOcup_000.Name = "opOcup_000"
        Me.opOcup_000.Size = New System.Drawing.Size(43, 17)
        Me.opOcup_000.TabIndex = 10
        Me.opOcup_000.TabStop = True
        Me.opOcup_000.Text = "Sim"
        Me.opOcup_000.UseVisualStyleBackColor = False
        '
        'txAnalise
        '
        Me.txAnalise.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txAnalise.Location = New System.Drawing.Point(328, 228)
        Me.txAnalise.MaxLength = 40
        Me.txAnalise.Name = "txAnalise"
        Me.txAnalise.Size = New System.Drawing.Size(309, 20)
        Me.txAnalise.TabIndex = 8
        '
        'txMaterialBiologico
        '
        Me.txMaterialBiologico.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txMaterialBiologico.Location = New System.Drawing.Point(8, 228)
        Me.txMaterialBiologico.MaxLength = 40
        Me.txMaterialBiologico.Name = "txMaterialBiologico"
        Me.txMaterialBiologico.Size = New System.Drawing.Size(305, 20)
        Me.txMaterialBiologico.TabIndex = 7
        '
        'cbTpExmOcup
        '
        Me.cbTpExmOcup.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbTpExmOcup.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbTpExmOcup.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbTpExmOcup.Location = New System.Drawing.Point(340, 92)
        Me.cbTpExmOcup.Name = "cbTpExmOcup"
        Me.cbTpExmOcup.Size = New System.Drawing.Size(153, 21)
        Me.cbTpExmOcup.Style = VBLibrary.VBRUN.ComboBoxConstants.vbComboDropdownList
        Me.cbTpExmOcup.TabIndex = 5
        '
        'cmdPlst_001
        '
        Me.cmdPlst_001.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPlst_001.DisabledPicture = CType(resources.GetObject("cmdPlst_001.DisabledPicture"), System.Drawing.Image)
        Me.cmdPlst_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPlst_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPlst_001.Location = New System.Drawing.Point(476, 136)
        Me.cmdPlst_001.Name = "cmdPlst_001"
        Me.cmdPlst_001.Picture = CType(resources.GetObject("cmdPlst_001.Picture"), System.Drawing.Image)
        Me.cmdPlst_001.Size = New System.Drawing.Size(24, 22)
        Me.cmdPlst_001.TabIndex = 2
        Me.cmdPlst_001.Text = "..."
        Me.cmdPlst_001.UseVisualStyleBackColor = False
        '
        'txTipoExame
        '
        Me.txTipoExame.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txTipoExame.Location = New System.Drawing.Point(8, 136)
        Me.txTipoExame.MaxLength = 40
        Me.txTipoExame.Name = "txTipoExame"
        Me.txTipoExame.Size = New System.Drawing.Size(465, 20)
        Me.txTipoExame.TabIndex = 1
        '
        'txeDataExame
        '
        Me.txeDataExame.AllowPromptAsInput = False
        Me.txeDataExame.ClipMode = VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
        Me.txeDataExame.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.txeDataExame.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txeDataExame.HidePromptOnLeave = True
        Me.txeDataExame.Location = New System.Drawing.Point(76, 92)
        Me.txeDataExame.Mask = "##/##/####"
        Me.txeDataExame.Name = "txeDataExame"
        Me.txeDataExame.ResetOnPrompt = False
        Me.txeDataExame.ResetOnSpace = False
        Me.txeDataExame.Size = New System.Drawing.Size(77, 20)
        Me.txeDataExame.TabIndex = 0
        Me.txeDataExame.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'PL1
        '
        Me.PL1.BackColor = System.Drawing.SystemColors.Control
        Me.PL1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PL1.InvisibleAtRuntime = True
        Me.PL1.KeyPreview = True
        Me.PL1.Location = New System.Drawing.Point(564, 104)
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
        Me.CRTBAR1.Size = New System.Drawing.Size(648, 39)
        Me.CRTBAR1.TabIndex = 26
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.SystemColors.Control
        Me.Label12.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(325, 212)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(41, 13)
        Me.Label12.TabIndex = 22
        Me.Label12.Text = "Análise"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.SystemColors.Control
        Me.Label11.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(5, 212)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(90, 13)
        Me.Label11.TabIndex = 21
        Me.Label11.Text = "Material Biológico"
        '
        'lblTpExmOcup
        '
        Me.lblTpExmOcup.AutoSize = True
        Me.lblTpExmOcup.BackColor = System.Drawing.SystemColors.Control
        Me.lblTpExmOcup.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.lblTpExmOcup.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTpExmOcup.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTpExmOcup.Location = New System.Drawing.Point(208, 96)
        Me.lblTpExmOcup.Name = "lblTpExmOcup"
        Me.lblTpExmOcup.Size = New System.Drawing.Size(126, 13)
        Me.lblTpExmOcup.TabIndex = 6
        Me.lblTpExmOcup.Text = "Tipo Exame Ocupacional"
        '
        'Label7
        '
        Me.Label7.Appearance = VBLibrary.VB6AppearanceConstants.vbFlat
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.SystemColors.Window
        Me.Label7.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label7.Location = New System.Drawing.Point(8, 92)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(65, 13)
        Me.Label7.TabIndex = 4
        Me.Label7.Text = "Data Exame"
        '
        'Natureza
        '
        Me.Natureza.AutoSize = True
        Me.Natureza.BackColor = System.Drawing.SystemColors.Control
        Me.Natureza.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Natureza.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Natureza.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Natureza.Location = New System.Drawing.Point(5, 120)
        Me.Natureza.Name = "Natureza"
        Me.Natureza.Size = New System.Drawing.Size(50, 13)
        Me.Natureza.TabIndex = 3
        Me.Natureza.Text = "Natureza"
        '
        'f76PPPExamesEdita
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.vbFixedSingle
        Me.ClientSize = New System.Drawing.Size(648, 257)
        Me.Controls.Add(Me.CRTBAR1)
        Me.Controls.Add(Me.Picture1)
        Me.Controls.Add(Me.frRef)
        Me.Controls.Add(Me.frNor)
        Me.Controls.Add(Me.frEst)
        Me.Controls.Add(Me.frOcup)
        Me.Controls.Add(Me.txAnalise)
        Me.Controls.Add(Me.txMaterialBiologico)
        Me.Controls.Add(Me.cbTpExmOcup)
        Me.Controls.Add(Me.cmdPlst_001)
        Me.Controls.Add(Me.txTipoExame)
        Me.Controls.Add(Me.txeDataExame)
        Me.Controls.Add(Me.PL1)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.lblTpExmOcup)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Natureza)
        Me.HelpContextID = 70502510
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(119, 117)
        Me.MaxButton = False
        Me.MinButton = False
        Me.MinimizeBox = False
        Me.Name = "f76PPPExamesEdita"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Form3"
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Picture1.ResumeLayout(False)
        Me.Picture1.PerformLayout()
        Me.frRef.ResumeLayout(False)
        Me.frNor.ResumeLayout(False)
        Me.frEst.ResumeLayout(False)
        Me.frOcup.ResumeLayout(False)
        CType(Me.PL1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
