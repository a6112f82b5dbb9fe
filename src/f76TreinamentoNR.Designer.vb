<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class f76TreinamentoNR
#Region "Windows Form Designer generated code "
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Public cmdPlist As VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)
    Public opLocal As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    Public opModTreiCap As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    Public opTpTreiCap As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overrides Sub Dispose(ByVal disposing As Boolean)
		Try
			If disposing AndAlso components IsNot Nothing Then
				components.Dispose()
			End If
		Finally
			MyBase.Dispose(disposing)
		End Try
	End Sub
	
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f76TreinamentoNR))
        Me.Picture1 = New VBLibrary.VB6PictureBox
        Me.Label3 = New VBLibrary.VB6Label
        Me.Label10 = New VBLibrary.VB6Label
        Me.PL1 = New CRPLst80.PL
        Me.CRMATR1 = New CRSelMat80.CRMATR
        Me.CRTBAR1 = New CRToolBar80.CRTBAR
        Me.cmdPlist_001 = New VBLibrary.VB6CommandButton
        Me.txNroSeqlC = New VBLibrary.VB6TextBox
        Me.txCodNorma = New VBLibrary.VB6TextBox
        Me.TWNrs = New VBLibrary.VB6TreeView
        Me.frDados = New VBLibrary.VB6Frame
        Me.cmdPlist_003 = New VBLibrary.VB6CommandButton
        Me.txCodInstrutor1 = New VBLibrary.VB6TextBox
        Me.cmdPlist_004 = New VBLibrary.VB6CommandButton
        Me.txCodInstrutor2 = New VBLibrary.VB6TextBox
        Me.cmdPlist_005 = New VBLibrary.VB6CommandButton
        Me.txCodInstrutor3 = New VBLibrary.VB6TextBox
        Me.txcodTreiCap = New VBLibrary.VB6TextBox
        Me.cmdPlist_002 = New VBLibrary.VB6CommandButton
        Me.Frame2 = New VBLibrary.VB6Frame
        Me.opTpTreiCap_004 = New VBLibrary.VB6OptionButton
        Me.opTpTreiCap_003 = New VBLibrary.VB6OptionButton
        Me.opTpTreiCap_002 = New VBLibrary.VB6OptionButton
        Me.opTpTreiCap_001 = New VBLibrary.VB6OptionButton
        Me.opTpTreiCap_000 = New VBLibrary.VB6OptionButton
        Me.frModTreiCap = New VBLibrary.VB6Frame
        Me.opModTreiCap_002 = New VBLibrary.VB6OptionButton
        Me.opModTreiCap_000 = New VBLibrary.VB6OptionButton
        Me.opModTreiCap_001 = New VBLibrary.VB6OptionButton
        Me.cmdPlist_000 = New VBLibrary.VB6CommandButton
        Me.Frame1 = New VBLibrary.VB6Frame
        Me.opLocal_000 = New VBLibrary.VB6OptionButton
        Me.opLocal_001 = New VBLibrary.VB6OptionButton
        Me.txeDataC = New VBLibrary.VB6MaskEdBox
        Me.txObservacaoC = New VBLibrary.VB6TextBox
        Me.txCargaHorC = New VBLibrary.VB6TextBox
        Me.txEstadoC = New VBLibrary.VB6TextBox
        Me.txCidadeC = New VBLibrary.VB6TextBox
        Me.txEntidadeC = New VBLibrary.VB6TextBox
        Me.txDenomC = New VBLibrary.VB6TextBox
        Me.lblCodInstr1 = New VBLibrary.VB6Label
        Me.lblCodInstr2 = New VBLibrary.VB6Label
        Me.lblCodInstr3 = New VBLibrary.VB6Label
        Me.Label4 = New VBLibrary.VB6Label
        Me.Label7 = New VBLibrary.VB6Label
        Me.Label11 = New VBLibrary.VB6Label
        Me.lblCodTreiCap = New VBLibrary.VB6Label
        Me.Label2 = New VBLibrary.VB6Label
        Me.Label1 = New VBLibrary.VB6Label
        Me.Label29 = New VBLibrary.VB6Label
        Me.Label14 = New VBLibrary.VB6Label
        Me.Label19 = New VBLibrary.VB6Label
        Me.Label17 = New VBLibrary.VB6Label
        Me.Label16 = New VBLibrary.VB6Label
        Me.Label15 = New VBLibrary.VB6Label
        Me.Label13 = New VBLibrary.VB6Label
        Me.Label12 = New VBLibrary.VB6Label
        Me.Label100 = New VBLibrary.VB6Label
        Me.cmdDocumentos = New VBLibrary.VB6CommandButton
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Picture1.SuspendLayout()
        CType(Me.PL1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CRMATR1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.frDados.SuspendLayout()
        Me.Frame2.SuspendLayout()
        Me.frModTreiCap.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Picture1
        '
        Me.Picture1.AutoRedraw = True
        Me.Picture1.AutoSize = True
        Me.Picture1.BackColor = System.Drawing.SystemColors.Window
        Me.Picture1.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbFixedSingle
        Me.Picture1.Controls.Add(Me.Label3)
        Me.Picture1.Controls.Add(Me.Label10)
        Me.Picture1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Picture1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Picture1.Location = New System.Drawing.Point(0, 0)
        Me.Picture1.Name = "Picture1"
        Me.Picture1.Size = New System.Drawing.Size(714, 49)
        Me.Picture1.TabIndex = 25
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
        Me.Label3.Size = New System.Drawing.Size(262, 13)
        Me.Label3.TabIndex = 27
        Me.Label3.Text = "Treinamento Normas Regulamentadoras (NR)"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(24, 24)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(377, 13)
        Me.Label10.TabIndex = 26
        Me.Label10.Text = "Cadastro de treinamentos do colaborador em Normas Regulamentadoras (NR)."
        '
        'PL1
        '
        Me.PL1.BackColor = System.Drawing.SystemColors.Control
        Me.PL1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PL1.InvisibleAtRuntime = True
        Me.PL1.KeyPreview = True
        Me.PL1.Location = New System.Drawing.Point(587, 150)
        Me.PL1.Name = "PL1"
        Me.PL1.Size = New System.Drawing.Size(22, 22)
        Me.PL1.TabIndex = 30
        '
        'CRMATR1
        '
        Me.CRMATR1.AutoRedraw = True
        Me.CRMATR1.BackColor = System.Drawing.SystemColors.Control
        Me.CRMATR1.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.CRMATR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CRMATR1.Location = New System.Drawing.Point(8, 92)
        Me.CRMATR1.MaximumSize = New System.Drawing.Size(694, 98)
        Me.CRMATR1.MinimumSize = New System.Drawing.Size(414, 76)
        Me.CRMATR1.Name = "CRMATR1"
        Me.CRMATR1.ScaleMode = VBLibrary.VBRUN.ScaleModeConstants.vbPixels
        Me.CRMATR1.Size = New System.Drawing.Size(573, 76)
        Me.CRMATR1.TabIndex = 24
        '
        'CRTBAR1
        '
        Me.CRTBAR1.Align = VBLibrary.VBRUN.AlignConstants.vbAlignTop
        Me.CRTBAR1.BackColor = System.Drawing.SystemColors.Control
        Me.CRTBAR1.Dock = System.Windows.Forms.DockStyle.Top
        Me.CRTBAR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CRTBAR1.Location = New System.Drawing.Point(0, 49)
        Me.CRTBAR1.Name = "CRTBAR1"
        Me.CRTBAR1.Size = New System.Drawing.Size(714, 39)
        Me.CRTBAR1.TabIndex = 28
        '
        'cmdPlist_001
        '
        Me.cmdPlist_001.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPlist_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPlist_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPlist_001.Location = New System.Drawing.Point(680, 208)
        Me.cmdPlist_001.Name = "cmdPlist_001"
        Me.cmdPlist_001.Picture = CType(resources.GetObject("cmdPlist_001.Picture"), System.Drawing.Image)
        Me.cmdPlist_001.Size = New System.Drawing.Size(24, 22)
        Me.cmdPlist_001.TabIndex = 37
        Me.cmdPlist_001.Text = "..."
        Me.cmdPlist_001.UseVisualStyleBackColor = False
        '
        'txNroSeqlC
        '
        Me.txNroSeqlC.Enabled = False
        Me.txNroSeqlC.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txNroSeqlC.Location = New System.Drawing.Point(570, 181)
        Me.txNroSeqlC.MaxLength = 5
        Me.txNroSeqlC.Name = "txNroSeqlC"
        Me.txNroSeqlC.Size = New System.Drawing.Size(57, 20)
        Me.txNroSeqlC.TabIndex = 31
        '
        'txCodNorma
        '
        Me.txCodNorma.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txCodNorma.Location = New System.Drawing.Point(570, 209)
        Me.txCodNorma.MaxLength = 10
        Me.txCodNorma.Name = "txCodNorma"
        Me.txCodNorma.Size = New System.Drawing.Size(106, 20)
        Me.txCodNorma.TabIndex = 32
        '
        'TWNrs
        '
        Me.TWNrs.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TWNrs.Indent = 38
        Me.TWNrs.LabelEdit = VBLibrary.MSComctlLib.LabelEditConstants.tvwAutomatic
        Me.TWNrs.Location = New System.Drawing.Point(14, 172)
        Me.TWNrs.Name = "TWNrs"
        Me.TWNrs.ShowRootLines = False
        Me.TWNrs.Size = New System.Drawing.Size(461, 73)
        Me.TWNrs.TabIndex = 34
        '
        'frDados
        '
        Me.frDados.BackColor = System.Drawing.SystemColors.Control
        Me.frDados.Controls.Add(Me.txObservacaoC)
        Me.frDados.Controls.Add(Me.cmdPlist_003)
        Me.frDados.Controls.Add(Me.txCodInstrutor1)
        Me.frDados.Controls.Add(Me.cmdPlist_004)
        Me.frDados.Controls.Add(Me.txCodInstrutor2)
        Me.frDados.Controls.Add(Me.cmdPlist_005)
        Me.frDados.Controls.Add(Me.txCodInstrutor3)
        Me.frDados.Controls.Add(Me.txcodTreiCap)
        Me.frDados.Controls.Add(Me.cmdPlist_002)
        Me.frDados.Controls.Add(Me.Frame2)
        Me.frDados.Controls.Add(Me.frModTreiCap)
        Me.frDados.Controls.Add(Me.cmdPlist_000)
        Me.frDados.Controls.Add(Me.Frame1)
        Me.frDados.Controls.Add(Me.txeDataC)
        Me.frDados.Controls.Add(Me.txCargaHorC)
        Me.frDados.Controls.Add(Me.txEstadoC)
        Me.frDados.Controls.Add(Me.txCidadeC)
        Me.frDados.Controls.Add(Me.txEntidadeC)
        Me.frDados.Controls.Add(Me.txDenomC)
        Me.frDados.Controls.Add(Me.lblCodInstr1)
        Me.frDados.Controls.Add(Me.lblCodInstr2)
        Me.frDados.Controls.Add(Me.lblCodInstr3)
        Me.frDados.Controls.Add(Me.Label4)
        Me.frDados.Controls.Add(Me.Label7)
        Me.frDados.Controls.Add(Me.Label11)
        Me.frDados.Controls.Add(Me.lblCodTreiCap)
        Me.frDados.Controls.Add(Me.Label2)
        Me.frDados.Controls.Add(Me.Label1)
        Me.frDados.Controls.Add(Me.Label29)
        Me.frDados.Controls.Add(Me.Label14)
        Me.frDados.Controls.Add(Me.Label19)
        Me.frDados.Controls.Add(Me.Label17)
        Me.frDados.Controls.Add(Me.Label16)
        Me.frDados.Controls.Add(Me.Label15)
        Me.frDados.Controls.Add(Me.Label13)
        Me.frDados.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frDados.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frDados.Location = New System.Drawing.Point(14, 252)
        Me.frDados.Name = "frDados"
        Me.frDados.Size = New System.Drawing.Size(689, 211)
        Me.frDados.TabIndex = 33
        Me.frDados.TabStop = False
        Me.frDados.Text = "Treinamento em Normas Regulamentadoras"
        '
        'cmdPlist_003
        '
        Me.cmdPlist_003.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPlist_003.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPlist_003.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPlist_003.Location = New System.Drawing.Point(500, 131)
        Me.cmdPlist_003.Name = "cmdPlist_003"
        Me.cmdPlist_003.Picture = CType(resources.GetObject("cmdPlist_003.Picture"), System.Drawing.Image)
        Me.cmdPlist_003.Size = New System.Drawing.Size(24, 22)
        Me.cmdPlist_003.TabIndex = 50
        Me.cmdPlist_003.Text = "..."
        Me.cmdPlist_003.UseVisualStyleBackColor = False
        Me.cmdPlist_003.Visible = False
        '
        'txCodInstrutor1
        '
        Me.txCodInstrutor1.Enabled = False
        Me.txCodInstrutor1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txCodInstrutor1.Location = New System.Drawing.Point(392, 132)
        Me.txCodInstrutor1.MaxLength = 10
        Me.txCodInstrutor1.Name = "txCodInstrutor1"
        Me.txCodInstrutor1.Size = New System.Drawing.Size(104, 20)
        Me.txCodInstrutor1.TabIndex = 49
        Me.txCodInstrutor1.Visible = False
        '
        'cmdPlist_004
        '
        Me.cmdPlist_004.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPlist_004.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPlist_004.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPlist_004.Location = New System.Drawing.Point(500, 148)
        Me.cmdPlist_004.Name = "cmdPlist_004"
        Me.cmdPlist_004.Picture = CType(resources.GetObject("cmdPlist_004.Picture"), System.Drawing.Image)
        Me.cmdPlist_004.Size = New System.Drawing.Size(24, 22)
        Me.cmdPlist_004.TabIndex = 48
        Me.cmdPlist_004.Text = "..."
        Me.cmdPlist_004.UseVisualStyleBackColor = False
        Me.cmdPlist_004.Visible = False
        '
        'txCodInstrutor2
        '
        Me.txCodInstrutor2.Enabled = False
        Me.txCodInstrutor2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txCodInstrutor2.Location = New System.Drawing.Point(392, 149)
        Me.txCodInstrutor2.MaxLength = 10
        Me.txCodInstrutor2.Name = "txCodInstrutor2"
        Me.txCodInstrutor2.Size = New System.Drawing.Size(104, 20)
        Me.txCodInstrutor2.TabIndex = 47
        Me.txCodInstrutor2.Visible = False
        '
        'cmdPlist_005
        '
        Me.cmdPlist_005.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPlist_005.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPlist_005.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPlist_005.Location = New System.Drawing.Point(500, 170)
        Me.cmdPlist_005.Name = "cmdPlist_005"
        Me.cmdPlist_005.Picture = CType(resources.GetObject("cmdPlist_005.Picture"), System.Drawing.Image)
        Me.cmdPlist_005.Size = New System.Drawing.Size(24, 22)
        Me.cmdPlist_005.TabIndex = 46
        Me.cmdPlist_005.Text = "..."
        Me.cmdPlist_005.UseVisualStyleBackColor = False
        Me.cmdPlist_005.Visible = False
        '
        'txCodInstrutor3
        '
        Me.txCodInstrutor3.Enabled = False
        Me.txCodInstrutor3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txCodInstrutor3.Location = New System.Drawing.Point(392, 171)
        Me.txCodInstrutor3.MaxLength = 10
        Me.txCodInstrutor3.Name = "txCodInstrutor3"
        Me.txCodInstrutor3.Size = New System.Drawing.Size(104, 20)
        Me.txCodInstrutor3.TabIndex = 45
        Me.txCodInstrutor3.Visible = False
        '
        'txcodTreiCap
        '
        Me.txcodTreiCap.Enabled = False
        Me.txcodTreiCap.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txcodTreiCap.Location = New System.Drawing.Point(92, 89)
        Me.txcodTreiCap.MaxLength = 10
        Me.txcodTreiCap.Name = "txcodTreiCap"
        Me.txcodTreiCap.Size = New System.Drawing.Size(104, 20)
        Me.txcodTreiCap.TabIndex = 41
        '
        'cmdPlist_002
        '
        Me.cmdPlist_002.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPlist_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPlist_002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPlist_002.Location = New System.Drawing.Point(198, 88)
        Me.cmdPlist_002.Name = "cmdPlist_002"
        Me.cmdPlist_002.Picture = CType(resources.GetObject("cmdPlist_002.Picture"), System.Drawing.Image)
        Me.cmdPlist_002.Size = New System.Drawing.Size(24, 22)
        Me.cmdPlist_002.TabIndex = 40
        Me.cmdPlist_002.Text = "..."
        Me.cmdPlist_002.UseVisualStyleBackColor = False
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.opTpTreiCap_004)
        Me.Frame2.Controls.Add(Me.opTpTreiCap_003)
        Me.Frame2.Controls.Add(Me.opTpTreiCap_002)
        Me.Frame2.Controls.Add(Me.opTpTreiCap_001)
        Me.Frame2.Controls.Add(Me.opTpTreiCap_000)
        Me.Frame2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(328, 143)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Size = New System.Drawing.Size(341, 40)
        Me.Frame2.TabIndex = 34
        Me.Frame2.TabStop = False
        Me.Frame2.Text = "Tipo Treinamento/Capacitação"
        Me.Frame2.Visible = False
        '
        'opTpTreiCap_004
        '
        Me.opTpTreiCap_004.BackColor = System.Drawing.SystemColors.Control
        Me.opTpTreiCap_004.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opTpTreiCap_004.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opTpTreiCap_004.Location = New System.Drawing.Point(283, 16)
        Me.opTpTreiCap_004.Margin = New System.Windows.Forms.Padding(0)
        Me.opTpTreiCap_004.Name = "opTpTreiCap_004"
        Me.opTpTreiCap_004.Size = New System.Drawing.Size(56, 17)
        Me.opTpTreiCap_004.TabIndex = 39
        Me.opTpTreiCap_004.TabStop = True
        Me.opTpTreiCap_004.Text = "Outros"
        Me.opTpTreiCap_004.UseVisualStyleBackColor = False
        '
        'opTpTreiCap_003
        '
        Me.opTpTreiCap_003.BackColor = System.Drawing.SystemColors.Control
        Me.opTpTreiCap_003.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opTpTreiCap_003.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opTpTreiCap_003.Location = New System.Drawing.Point(214, 16)
        Me.opTpTreiCap_003.Margin = New System.Windows.Forms.Padding(0)
        Me.opTpTreiCap_003.Name = "opTpTreiCap_003"
        Me.opTpTreiCap_003.Size = New System.Drawing.Size(68, 17)
        Me.opTpTreiCap_003.TabIndex = 38
        Me.opTpTreiCap_003.TabStop = True
        Me.opTpTreiCap_003.Text = "Eventual"
        Me.opTpTreiCap_003.UseVisualStyleBackColor = False
        '
        'opTpTreiCap_002
        '
        Me.opTpTreiCap_002.BackColor = System.Drawing.SystemColors.Control
        Me.opTpTreiCap_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opTpTreiCap_002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opTpTreiCap_002.Location = New System.Drawing.Point(138, 16)
        Me.opTpTreiCap_002.Margin = New System.Windows.Forms.Padding(0)
        Me.opTpTreiCap_002.Name = "opTpTreiCap_002"
        Me.opTpTreiCap_002.Size = New System.Drawing.Size(84, 17)
        Me.opTpTreiCap_002.TabIndex = 37
        Me.opTpTreiCap_002.TabStop = True
        Me.opTpTreiCap_002.Text = "Reciclagem"
        Me.opTpTreiCap_002.UseVisualStyleBackColor = False
        '
        'opTpTreiCap_001
        '
        Me.opTpTreiCap_001.BackColor = System.Drawing.SystemColors.Control
        Me.opTpTreiCap_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opTpTreiCap_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opTpTreiCap_001.Location = New System.Drawing.Point(64, 16)
        Me.opTpTreiCap_001.Margin = New System.Windows.Forms.Padding(0)
        Me.opTpTreiCap_001.Name = "opTpTreiCap_001"
        Me.opTpTreiCap_001.Size = New System.Drawing.Size(76, 17)
        Me.opTpTreiCap_001.TabIndex = 36
        Me.opTpTreiCap_001.TabStop = True
        Me.opTpTreiCap_001.Text = "Periódico"
        Me.opTpTreiCap_001.UseVisualStyleBackColor = False
        '
        'opTpTreiCap_000
        '
        Me.opTpTreiCap_000.BackColor = System.Drawing.SystemColors.Control
        Me.opTpTreiCap_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opTpTreiCap_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opTpTreiCap_000.Location = New System.Drawing.Point(8, 16)
        Me.opTpTreiCap_000.Margin = New System.Windows.Forms.Padding(0)
        Me.opTpTreiCap_000.Name = "opTpTreiCap_000"
        Me.opTpTreiCap_000.Size = New System.Drawing.Size(56, 17)
        Me.opTpTreiCap_000.TabIndex = 35
        Me.opTpTreiCap_000.TabStop = True
        Me.opTpTreiCap_000.Text = "Inicial"
        Me.opTpTreiCap_000.UseVisualStyleBackColor = False
        '
        'frModTreiCap
        '
        Me.frModTreiCap.BackColor = System.Drawing.SystemColors.Control
        Me.frModTreiCap.Controls.Add(Me.opModTreiCap_002)
        Me.frModTreiCap.Controls.Add(Me.opModTreiCap_000)
        Me.frModTreiCap.Controls.Add(Me.opModTreiCap_001)
        Me.frModTreiCap.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frModTreiCap.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frModTreiCap.Location = New System.Drawing.Point(328, 136)
        Me.frModTreiCap.Name = "frModTreiCap"
        Me.frModTreiCap.Size = New System.Drawing.Size(309, 40)
        Me.frModTreiCap.TabIndex = 30
        Me.frModTreiCap.TabStop = False
        Me.frModTreiCap.Text = "Modalidade Treinamento/Capacitação"
        Me.frModTreiCap.Visible = False
        '
        'opModTreiCap_002
        '
        Me.opModTreiCap_002.BackColor = System.Drawing.SystemColors.Control
        Me.opModTreiCap_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opModTreiCap_002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opModTreiCap_002.Location = New System.Drawing.Point(253, 16)
        Me.opModTreiCap_002.Name = "opModTreiCap_002"
        Me.opModTreiCap_002.Size = New System.Drawing.Size(52, 17)
        Me.opModTreiCap_002.TabIndex = 33
        Me.opModTreiCap_002.TabStop = True
        Me.opModTreiCap_002.Text = "Mista"
        Me.opModTreiCap_002.UseVisualStyleBackColor = False
        '
        'opModTreiCap_000
        '
        Me.opModTreiCap_000.BackColor = System.Drawing.SystemColors.Control
        Me.opModTreiCap_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opModTreiCap_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opModTreiCap_000.Location = New System.Drawing.Point(5, 16)
        Me.opModTreiCap_000.Name = "opModTreiCap_000"
        Me.opModTreiCap_000.Size = New System.Drawing.Size(80, 17)
        Me.opModTreiCap_000.TabIndex = 32
        Me.opModTreiCap_000.TabStop = True
        Me.opModTreiCap_000.Text = "Presencial"
        Me.opModTreiCap_000.UseVisualStyleBackColor = False
        '
        'opModTreiCap_001
        '
        Me.opModTreiCap_001.BackColor = System.Drawing.SystemColors.Control
        Me.opModTreiCap_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opModTreiCap_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opModTreiCap_001.Location = New System.Drawing.Point(85, 16)
        Me.opModTreiCap_001.Name = "opModTreiCap_001"
        Me.opModTreiCap_001.Size = New System.Drawing.Size(168, 17)
        Me.opModTreiCap_001.TabIndex = 31
        Me.opModTreiCap_001.TabStop = True
        Me.opModTreiCap_001.Text = "Educação a Distância (EaD)"
        Me.opModTreiCap_001.UseVisualStyleBackColor = False
        '
        'cmdPlist_000
        '
        Me.cmdPlist_000.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPlist_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPlist_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPlist_000.Location = New System.Drawing.Point(492, 65)
        Me.cmdPlist_000.Name = "cmdPlist_000"
        Me.cmdPlist_000.Picture = CType(resources.GetObject("cmdPlist_000.Picture"), System.Drawing.Image)
        Me.cmdPlist_000.Size = New System.Drawing.Size(24, 22)
        Me.cmdPlist_000.TabIndex = 6
        Me.cmdPlist_000.Text = "..."
        Me.cmdPlist_000.UseVisualStyleBackColor = False
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.opLocal_000)
        Me.Frame1.Controls.Add(Me.opLocal_001)
        Me.Frame1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(520, 7)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Size = New System.Drawing.Size(161, 35)
        Me.Frame1.TabIndex = 20
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Local"
        '
        'opLocal_000
        '
        Me.opLocal_000.BackColor = System.Drawing.SystemColors.Control
        Me.opLocal_000.Checked = True
        Me.opLocal_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opLocal_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opLocal_000.Location = New System.Drawing.Point(19, 16)
        Me.opLocal_000.Name = "opLocal_000"
        Me.opLocal_000.Size = New System.Drawing.Size(63, 16)
        Me.opLocal_000.TabIndex = 7
        Me.opLocal_000.TabStop = True
        Me.opLocal_000.Text = "Interno"
        Me.opLocal_000.UseVisualStyleBackColor = False
        '
        'opLocal_001
        '
        Me.opLocal_001.BackColor = System.Drawing.SystemColors.Control
        Me.opLocal_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opLocal_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opLocal_001.Location = New System.Drawing.Point(88, 16)
        Me.opLocal_001.Name = "opLocal_001"
        Me.opLocal_001.Size = New System.Drawing.Size(70, 16)
        Me.opLocal_001.TabIndex = 8
        Me.opLocal_001.TabStop = True
        Me.opLocal_001.Text = "Externo"
        Me.opLocal_001.UseVisualStyleBackColor = False
        '
        'txeDataC
        '
        Me.txeDataC.ClipMode = VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
        Me.txeDataC.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.txeDataC.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txeDataC.HidePromptOnLeave = True
        Me.txeDataC.Location = New System.Drawing.Point(600, 66)
        Me.txeDataC.Mask = "##/##/####"
        Me.txeDataC.Name = "txeDataC"
        Me.txeDataC.ResetOnPrompt = False
        Me.txeDataC.ResetOnSpace = False
        Me.txeDataC.Size = New System.Drawing.Size(81, 20)
        Me.txeDataC.TabIndex = 10
        Me.txeDataC.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'txObservacaoC
        '
        Me.txObservacaoC.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txObservacaoC.Location = New System.Drawing.Point(8, 131)
        Me.txObservacaoC.MaxLength = 999
        Me.txObservacaoC.Multiline = True
        Me.txObservacaoC.Name = "txObservacaoC"
        Me.txObservacaoC.ScrollBars = VBLibrary.VBRUN.ScrollBarConstants.vbVertical
        Me.txObservacaoC.Size = New System.Drawing.Size(670, 69)
        Me.txObservacaoC.TabIndex = 11
        '
        'txCargaHorC
        '
        Me.txCargaHorC.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txCargaHorC.Location = New System.Drawing.Point(600, 43)
        Me.txCargaHorC.MaxLength = 6
        Me.txCargaHorC.Name = "txCargaHorC"
        Me.txCargaHorC.Size = New System.Drawing.Size(81, 20)
        Me.txCargaHorC.TabIndex = 9
        '
        'txEstadoC
        '
        Me.txEstadoC.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txEstadoC.Location = New System.Drawing.Point(448, 66)
        Me.txEstadoC.MaxLength = 2
        Me.txEstadoC.Name = "txEstadoC"
        Me.txEstadoC.Size = New System.Drawing.Size(41, 20)
        Me.txEstadoC.TabIndex = 5
        '
        'txCidadeC
        '
        Me.txCidadeC.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txCidadeC.Location = New System.Drawing.Point(92, 66)
        Me.txCidadeC.MaxLength = 30
        Me.txCidadeC.Name = "txCidadeC"
        Me.txCidadeC.Size = New System.Drawing.Size(307, 20)
        Me.txCidadeC.TabIndex = 4
        '
        'txEntidadeC
        '
        Me.txEntidadeC.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txEntidadeC.Location = New System.Drawing.Point(92, 43)
        Me.txEntidadeC.MaxLength = 30
        Me.txEntidadeC.Name = "txEntidadeC"
        Me.txEntidadeC.Size = New System.Drawing.Size(418, 20)
        Me.txEntidadeC.TabIndex = 3
        '
        'txDenomC
        '
        Me.txDenomC.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txDenomC.Location = New System.Drawing.Point(92, 20)
        Me.txDenomC.MaxLength = 100
        Me.txDenomC.Name = "txDenomC"
        Me.txDenomC.Size = New System.Drawing.Size(418, 20)
        Me.txDenomC.TabIndex = 2
        '
        'lblCodInstr1
        '
        Me.lblCodInstr1.AutoSize = True
        Me.lblCodInstr1.BackColor = System.Drawing.SystemColors.Control
        Me.lblCodInstr1.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.lblCodInstr1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCodInstr1.ForeColor = System.Drawing.Color.Blue
        Me.lblCodInstr1.Location = New System.Drawing.Point(526, 138)
        Me.lblCodInstr1.Name = "lblCodInstr1"
        Me.lblCodInstr1.Size = New System.Drawing.Size(62, 13)
        Me.lblCodInstr1.TabIndex = 56
        Me.lblCodInstr1.Text = "lblCodInstr1"
        Me.lblCodInstr1.Visible = False
        '
        'lblCodInstr2
        '
        Me.lblCodInstr2.AutoSize = True
        Me.lblCodInstr2.BackColor = System.Drawing.SystemColors.Control
        Me.lblCodInstr2.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.lblCodInstr2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCodInstr2.ForeColor = System.Drawing.Color.Blue
        Me.lblCodInstr2.Location = New System.Drawing.Point(526, 153)
        Me.lblCodInstr2.Name = "lblCodInstr2"
        Me.lblCodInstr2.Size = New System.Drawing.Size(62, 13)
        Me.lblCodInstr2.TabIndex = 55
        Me.lblCodInstr2.Text = "lblCodInstr2"
        Me.lblCodInstr2.Visible = False
        '
        'lblCodInstr3
        '
        Me.lblCodInstr3.AutoSize = True
        Me.lblCodInstr3.BackColor = System.Drawing.SystemColors.Control
        Me.lblCodInstr3.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.lblCodInstr3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCodInstr3.ForeColor = System.Drawing.Color.Blue
        Me.lblCodInstr3.Location = New System.Drawing.Point(526, 175)
        Me.lblCodInstr3.Name = "lblCodInstr3"
        Me.lblCodInstr3.Size = New System.Drawing.Size(62, 13)
        Me.lblCodInstr3.TabIndex = 54
        Me.lblCodInstr3.Text = "lblCodInstr3"
        Me.lblCodInstr3.Visible = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(334, 133)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(54, 13)
        Me.Label4.TabIndex = 53
        Me.Label4.Text = "Instrutor 1"
        Me.Label4.Visible = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(334, 152)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(54, 13)
        Me.Label7.TabIndex = 52
        Me.Label7.Text = "Instrutor 2"
        Me.Label7.Visible = False
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.SystemColors.Control
        Me.Label11.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(334, 174)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(54, 13)
        Me.Label11.TabIndex = 51
        Me.Label11.Text = "Instrutor 3"
        Me.Label11.Visible = False
        '
        'lblCodTreiCap
        '
        Me.lblCodTreiCap.BackColor = System.Drawing.SystemColors.Control
        Me.lblCodTreiCap.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.lblCodTreiCap.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCodTreiCap.ForeColor = System.Drawing.Color.Blue
        Me.lblCodTreiCap.Location = New System.Drawing.Point(225, 93)
        Me.lblCodTreiCap.Name = "lblCodTreiCap"
        Me.lblCodTreiCap.Size = New System.Drawing.Size(453, 13)
        Me.lblCodTreiCap.TabIndex = 44
        Me.lblCodTreiCap.Text = "lblCodTreiCap"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Blue
        Me.Label2.Location = New System.Drawing.Point(14, 96)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(48, 13)
        Me.Label2.TabIndex = 43
        Me.Label2.Text = "(eSocial)"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(4, 85)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(88, 13)
        Me.Label1.TabIndex = 42
        Me.Label1.Text = "Cód.Treinamento"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.BackColor = System.Drawing.SystemColors.Control
        Me.Label29.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label29.Location = New System.Drawing.Point(6, 115)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(65, 13)
        Me.Label29.TabIndex = 19
        Me.Label29.Text = "Observação"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.SystemColors.Control
        Me.Label14.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.Location = New System.Drawing.Point(524, 47)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(72, 13)
        Me.Label14.TabIndex = 18
        Me.Label14.Text = "Carga Horária"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.BackColor = System.Drawing.SystemColors.Control
        Me.Label19.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label19.Location = New System.Drawing.Point(567, 70)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(30, 13)
        Me.Label19.TabIndex = 17
        Me.Label19.Text = "Data"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.SystemColors.Control
        Me.Label17.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label17.Location = New System.Drawing.Point(405, 70)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(40, 13)
        Me.Label17.TabIndex = 16
        Me.Label17.Text = "Estado"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.SystemColors.Control
        Me.Label16.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label16.Location = New System.Drawing.Point(49, 70)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(40, 13)
        Me.Label16.TabIndex = 15
        Me.Label16.Text = "Cidade"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.SystemColors.Control
        Me.Label15.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label15.Location = New System.Drawing.Point(40, 47)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(49, 13)
        Me.Label15.TabIndex = 14
        Me.Label15.Text = "Entidade"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.SystemColors.Control
        Me.Label13.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(16, 23)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(73, 13)
        Me.Label13.TabIndex = 13
        Me.Label13.Text = "Denominação"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.SystemColors.Control
        Me.Label12.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(484, 184)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(83, 13)
        Me.Label12.TabIndex = 36
        Me.Label12.Text = "Nro. Sequencial"
        '
        'Label100
        '
        Me.Label100.AutoSize = True
        Me.Label100.BackColor = System.Drawing.SystemColors.Control
        Me.Label100.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label100.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label100.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label100.Location = New System.Drawing.Point(478, 212)
        Me.Label100.Name = "Label100"
        Me.Label100.Size = New System.Drawing.Size(89, 13)
        Me.Label100.TabIndex = 35
        Me.Label100.Text = "Código da Norma"
        '
        'cmdDocumentos
        '
        Me.cmdDocumentos.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDocumentos.Enabled = False
        Me.cmdDocumentos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDocumentos.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDocumentos.Location = New System.Drawing.Point(570, 232)
        Me.cmdDocumentos.Name = "cmdDocumentos"
        Me.cmdDocumentos.Size = New System.Drawing.Size(134, 23)
        Me.cmdDocumentos.TabIndex = 58
        Me.cmdDocumentos.Text = "Certificados"
        Me.cmdDocumentos.UseVisualStyleBackColor = False
        '
        'f76TreinamentoNR
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.vbFixedSingle
        Me.ClientSize = New System.Drawing.Size(714, 473)
        Me.Controls.Add(Me.cmdDocumentos)
        Me.Controls.Add(Me.cmdPlist_001)
        Me.Controls.Add(Me.txNroSeqlC)
        Me.Controls.Add(Me.txCodNorma)
        Me.Controls.Add(Me.TWNrs)
        Me.Controls.Add(Me.frDados)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label100)
        Me.Controls.Add(Me.CRTBAR1)
        Me.Controls.Add(Me.Picture1)
        Me.Controls.Add(Me.PL1)
        Me.Controls.Add(Me.CRMATR1)
        Me.HelpContextID = 70111000
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(15, 66)
        Me.MaxButton = False
        Me.MDIChild = True
        Me.Name = "f76TreinamentoNR"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Cadastros"
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Picture1.ResumeLayout(False)
        Me.Picture1.PerformLayout()
        CType(Me.PL1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CRMATR1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frDados.ResumeLayout(False)
        Me.frDados.PerformLayout()
        Me.Frame2.ResumeLayout(False)
        Me.frModTreiCap.ResumeLayout(False)
        Me.Frame1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents Picture1 As VBLibrary.VB6PictureBox
    Public WithEvents Label3 As VBLibrary.VB6Label
    Public WithEvents Label10 As VBLibrary.VB6Label
    Public WithEvents PL1 As CRPLst80.PL
    Public WithEvents CRMATR1 As CRSelMat80.CRMATR
    Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
    Public WithEvents cmdPlist_001 As VBLibrary.VB6CommandButton
    Public WithEvents txNroSeqlC As VBLibrary.VB6TextBox
    Public WithEvents txCodNorma As VBLibrary.VB6TextBox
    Public WithEvents TWNrs As VBLibrary.VB6TreeView
    Public WithEvents frDados As VBLibrary.VB6Frame
    Public WithEvents cmdPlist_003 As VBLibrary.VB6CommandButton
    Public WithEvents txCodInstrutor1 As VBLibrary.VB6TextBox
    Public WithEvents cmdPlist_004 As VBLibrary.VB6CommandButton
    Public WithEvents txCodInstrutor2 As VBLibrary.VB6TextBox
    Public WithEvents cmdPlist_005 As VBLibrary.VB6CommandButton
    Public WithEvents txCodInstrutor3 As VBLibrary.VB6TextBox
    Public WithEvents txcodTreiCap As VBLibrary.VB6TextBox
    Public WithEvents cmdPlist_002 As VBLibrary.VB6CommandButton
    Public WithEvents Frame2 As VBLibrary.VB6Frame
    Public WithEvents opTpTreiCap_004 As VBLibrary.VB6OptionButton
    Public WithEvents opTpTreiCap_003 As VBLibrary.VB6OptionButton
    Public WithEvents opTpTreiCap_002 As VBLibrary.VB6OptionButton
    Public WithEvents opTpTreiCap_001 As VBLibrary.VB6OptionButton
    Public WithEvents opTpTreiCap_000 As VBLibrary.VB6OptionButton
    Public WithEvents frModTreiCap As VBLibrary.VB6Frame
    Public WithEvents opModTreiCap_002 As VBLibrary.VB6OptionButton
    Public WithEvents opModTreiCap_000 As VBLibrary.VB6OptionButton
    Public WithEvents opModTreiCap_001 As VBLibrary.VB6OptionButton
    Public WithEvents cmdPlist_000 As VBLibrary.VB6CommandButton
    Public WithEvents Frame1 As VBLibrary.VB6Frame
    Public WithEvents opLocal_000 As VBLibrary.VB6OptionButton
    Public WithEvents opLocal_001 As VBLibrary.VB6OptionButton
    Public WithEvents txeDataC As VBLibrary.VB6MaskEdBox
    Public WithEvents txObservacaoC As VBLibrary.VB6TextBox
    Public WithEvents txCargaHorC As VBLibrary.VB6TextBox
    Public WithEvents txEstadoC As VBLibrary.VB6TextBox
    Public WithEvents txCidadeC As VBLibrary.VB6TextBox
    Public WithEvents txEntidadeC As VBLibrary.VB6TextBox
    Public WithEvents txDenomC As VBLibrary.VB6TextBox
    Public WithEvents lblCodInstr1 As VBLibrary.VB6Label
    Public WithEvents lblCodInstr2 As VBLibrary.VB6Label
    Public WithEvents lblCodInstr3 As VBLibrary.VB6Label
    Public WithEvents Label4 As VBLibrary.VB6Label
    Public WithEvents Label7 As VBLibrary.VB6Label
    Public WithEvents Label11 As VBLibrary.VB6Label
    Public WithEvents lblCodTreiCap As VBLibrary.VB6Label
    Public WithEvents Label2 As VBLibrary.VB6Label
    Public WithEvents Label1 As VBLibrary.VB6Label
    Public WithEvents Label29 As VBLibrary.VB6Label
    Public WithEvents Label14 As VBLibrary.VB6Label
    Public WithEvents Label19 As VBLibrary.VB6Label
    Public WithEvents Label17 As VBLibrary.VB6Label
    Public WithEvents Label16 As VBLibrary.VB6Label
    Public WithEvents Label15 As VBLibrary.VB6Label
    Public WithEvents Label13 As VBLibrary.VB6Label
    Public WithEvents Label12 As VBLibrary.VB6Label
    Public WithEvents Label100 As VBLibrary.VB6Label
    Public WithEvents cmdDocumentos As VBLibrary.VB6CommandButton
#End Region
End Class
