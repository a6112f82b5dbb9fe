<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class f76FATipoQuestao
	Inherits VBLibrary.VB6Form

	Public optResp As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)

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
	Public WithEvents Picture1 As VBLibrary.VB6PictureBox
	Public WithEvents Label7 As VBLibrary.VB6Label
	Public WithEvents Label6 As VBLibrary.VB6Label
	Public WithEvents frEdicao As VBLibrary.VB6Frame
	Public WithEvents txDenom As VBLibrary.VB6TextBox
	Public WithEvents frTitulo As VBLibrary.VB6Frame
	Public WithEvents txDenomColuna As VBLibrary.VB6TextBox
	Public WithEvents cmdSalvaTit As VBLibrary.VB6CommandButton
	Public WithEvents txOrdem As VBLibrary.VB6TextBox
	Public WithEvents cmdExcTit As VBLibrary.VB6CommandButton
	Public WithEvents cmdIncTit As VBLibrary.VB6CommandButton
	Public WithEvents List1 As VBLibrary.VB6ListBox
	Public WithEvents txTitulo As VBLibrary.VB6TextBox
	Public WithEvents Label5 As VBLibrary.VB6Label
	Public WithEvents Label4 As VBLibrary.VB6Label
	Public WithEvents Label3 As VBLibrary.VB6Label
	Public WithEvents Frame1 As VBLibrary.VB6Frame
	Public WithEvents optResp_003 As VBLibrary.VB6OptionButton
	Public WithEvents chkNrDecimal As VBLibrary.VB6CheckBox
	Public WithEvents chkTxLongo As VBLibrary.VB6CheckBox
	Public WithEvents optResp_002 As VBLibrary.VB6OptionButton
	Public WithEvents optResp_001 As VBLibrary.VB6OptionButton
	Public WithEvents optResp_000 As VBLibrary.VB6OptionButton
	Public WithEvents txTipo As VBLibrary.VB6TextBox
	Public WithEvents Label2 As VBLibrary.VB6Label
	Public WithEvents Label1 As VBLibrary.VB6Label
	Public WithEvents TWTipos As VBLibrary.VB6TreeView
	Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
	Private components As System.ComponentModel.IContainer
    'OBSERVAÇÃO: o procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f76FATipoQuestao))
        Me.Picture1 = New VBLibrary.VB6PictureBox()
        Me.Label7 = New VBLibrary.VB6Label()
        Me.Label6 = New VBLibrary.VB6Label()
        Me.frEdicao = New VBLibrary.VB6Frame()
        Me.txDenom = New VBLibrary.VB6TextBox()
        Me.frTitulo = New VBLibrary.VB6Frame()
        Me.txDenomColuna = New VBLibrary.VB6TextBox()
        Me.cmdSalvaTit = New VBLibrary.VB6CommandButton()
        Me.txOrdem = New VBLibrary.VB6TextBox()
        Me.cmdExcTit = New VBLibrary.VB6CommandButton()
        Me.cmdIncTit = New VBLibrary.VB6CommandButton()
        Me.List1 = New VBLibrary.VB6ListBox()
        Me.txTitulo = New VBLibrary.VB6TextBox()
        Me.Label5 = New VBLibrary.VB6Label()
        Me.Label4 = New VBLibrary.VB6Label()
        Me.Label3 = New VBLibrary.VB6Label()
        Me.Frame1 = New VBLibrary.VB6Frame()
        Me.optResp_003 = New VBLibrary.VB6OptionButton()
        Me.chkNrDecimal = New VBLibrary.VB6CheckBox()
        Me.chkTxLongo = New VBLibrary.VB6CheckBox()
        Me.optResp_002 = New VBLibrary.VB6OptionButton()
        Me.optResp_001 = New VBLibrary.VB6OptionButton()
        Me.optResp_000 = New VBLibrary.VB6OptionButton()
        Me.txTipo = New VBLibrary.VB6TextBox()
        Me.Label2 = New VBLibrary.VB6Label()
        Me.Label1 = New VBLibrary.VB6Label()
        Me.TWTipos = New VBLibrary.VB6TreeView()
        Me.CRTBAR1 = New CRToolBar80.CRTBAR()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Picture1.SuspendLayout()
        Me.frEdicao.SuspendLayout()
        Me.frTitulo.SuspendLayout()
        Me.Frame1.SuspendLayout()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Picture1
        '
        Me.Picture1.AutoRedraw = True
        Me.Picture1.AutoSize = True
        Me.Picture1.BackColor = System.Drawing.SystemColors.Window
        Me.Picture1.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbFixedSingle
        Me.Picture1.Controls.Add(Me.Label7)
        Me.Picture1.Controls.Add(Me.Label6)
        Me.Picture1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Picture1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Picture1.Location = New System.Drawing.Point(0, 0)
        Me.Picture1.Name = "Picture1"
        Me.Picture1.Size = New System.Drawing.Size(565, 49)
        Me.Picture1.TabIndex = 24
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(8, 4)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(113, 13)
        Me.Label7.TabIndex = 26
        Me.Label7.Text = "Tipos de Questões"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(24, 24)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(153, 13)
        Me.Label6.TabIndex = 25
        Me.Label6.Text = "Cadastro de tipos de questões."
        '
        'frEdicao
        '
        Me.frEdicao.BackColor = System.Drawing.SystemColors.Control
        Me.frEdicao.Controls.Add(Me.txDenom)
        Me.frEdicao.Controls.Add(Me.frTitulo)
        Me.frEdicao.Controls.Add(Me.Frame1)
        Me.frEdicao.Controls.Add(Me.txTipo)
        Me.frEdicao.Controls.Add(Me.Label2)
        Me.frEdicao.Controls.Add(Me.Label1)
        Me.frEdicao.Enabled = False
        Me.frEdicao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frEdicao.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frEdicao.Location = New System.Drawing.Point(300, 91)
        Me.frEdicao.Name = "frEdicao"
        Me.frEdicao.Size = New System.Drawing.Size(253, 383)
        Me.frEdicao.TabIndex = 9
        Me.frEdicao.TabStop = False
        Me.frEdicao.Text = "<<não selecionado>>"
        '
        'txDenom
        '
        Me.txDenom.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txDenom.Location = New System.Drawing.Point(12, 60)
        Me.txDenom.Name = "txDenom"
        Me.txDenom.Size = New System.Drawing.Size(229, 20)
        Me.txDenom.TabIndex = 3
        '
        'frTitulo
        '
        Me.frTitulo.BackColor = System.Drawing.SystemColors.Control
        Me.frTitulo.Controls.Add(Me.txDenomColuna)
        Me.frTitulo.Controls.Add(Me.cmdSalvaTit)
        Me.frTitulo.Controls.Add(Me.txOrdem)
        Me.frTitulo.Controls.Add(Me.cmdExcTit)
        Me.frTitulo.Controls.Add(Me.cmdIncTit)
        Me.frTitulo.Controls.Add(Me.List1)
        Me.frTitulo.Controls.Add(Me.txTitulo)
        Me.frTitulo.Controls.Add(Me.Label5)
        Me.frTitulo.Controls.Add(Me.Label4)
        Me.frTitulo.Controls.Add(Me.Label3)
        Me.frTitulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frTitulo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frTitulo.Location = New System.Drawing.Point(12, 184)
        Me.frTitulo.Name = "frTitulo"
        Me.frTitulo.Size = New System.Drawing.Size(229, 188)
        Me.frTitulo.TabIndex = 12
        Me.frTitulo.TabStop = False
        Me.frTitulo.Text = "Títulos das Colunas Resposta"
        '
        'txDenomColuna
        '
        Me.txDenomColuna.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txDenomColuna.Location = New System.Drawing.Point(8, 162)
        Me.txDenomColuna.MaxLength = 30
        Me.txDenomColuna.Name = "txDenomColuna"
        Me.txDenomColuna.Size = New System.Drawing.Size(213, 20)
        Me.txDenomColuna.TabIndex = 6
        '
        'cmdSalvaTit
        '
        Me.cmdSalvaTit.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSalvaTit.Enabled = False
        Me.cmdSalvaTit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSalvaTit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSalvaTit.Location = New System.Drawing.Point(103, 43)
        Me.cmdSalvaTit.Name = "cmdSalvaTit"
        Me.cmdSalvaTit.Size = New System.Drawing.Size(82, 22)
        Me.cmdSalvaTit.TabIndex = 7
        Me.cmdSalvaTit.Text = "Salva &Título"
        Me.cmdSalvaTit.UseVisualStyleBackColor = False
        '
        'txOrdem
        '
        Me.txOrdem.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txOrdem.Location = New System.Drawing.Point(104, 108)
        Me.txOrdem.MaxLength = 2
        Me.txOrdem.Name = "txOrdem"
        Me.txOrdem.Size = New System.Drawing.Size(33, 20)
        Me.txOrdem.TabIndex = 4
        '
        'cmdExcTit
        '
        Me.cmdExcTit.BackColor = System.Drawing.SystemColors.Control
        Me.cmdExcTit.Enabled = False
        Me.cmdExcTit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdExcTit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdExcTit.Location = New System.Drawing.Point(103, 66)
        Me.cmdExcTit.Name = "cmdExcTit"
        Me.cmdExcTit.Size = New System.Drawing.Size(82, 22)
        Me.cmdExcTit.TabIndex = 15
        Me.cmdExcTit.Text = "Exclui Título"
        Me.cmdExcTit.UseVisualStyleBackColor = False
        '
        'cmdIncTit
        '
        Me.cmdIncTit.BackColor = System.Drawing.SystemColors.Control
        Me.cmdIncTit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdIncTit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdIncTit.Location = New System.Drawing.Point(103, 20)
        Me.cmdIncTit.Name = "cmdIncTit"
        Me.cmdIncTit.Size = New System.Drawing.Size(82, 22)
        Me.cmdIncTit.TabIndex = 14
        Me.cmdIncTit.Text = "In&clui Título"
        Me.cmdIncTit.UseVisualStyleBackColor = False
        '
        'List1
        '
        Me.List1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.List1.Location = New System.Drawing.Point(8, 20)
        Me.List1.Name = "List1"
        Me.List1.Size = New System.Drawing.Size(85, 108)
        Me.List1.TabIndex = 13
        '
        'txTitulo
        '
        Me.txTitulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txTitulo.Location = New System.Drawing.Point(144, 108)
        Me.txTitulo.MaxLength = 5
        Me.txTitulo.Name = "txTitulo"
        Me.txTitulo.Size = New System.Drawing.Size(77, 20)
        Me.txTitulo.TabIndex = 5
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(4, 146)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(119, 13)
        Me.Label5.TabIndex = 19
        Me.Label5.Text = "Denominação do Título"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(101, 92)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(38, 13)
        Me.Label4.TabIndex = 17
        Me.Label4.Text = "Ordem"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(141, 92)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(35, 13)
        Me.Label3.TabIndex = 16
        Me.Label3.Text = "Título"
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.optResp_003)
        Me.Frame1.Controls.Add(Me.chkNrDecimal)
        Me.Frame1.Controls.Add(Me.chkTxLongo)
        Me.Frame1.Controls.Add(Me.optResp_002)
        Me.Frame1.Controls.Add(Me.optResp_001)
        Me.Frame1.Controls.Add(Me.optResp_000)
        Me.Frame1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(12, 85)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Size = New System.Drawing.Size(157, 95)
        Me.Frame1.TabIndex = 11
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Tipo de Resposta"
        '
        'optResp_003
        '
        Me.optResp_003.BackColor = System.Drawing.SystemColors.Control
        Me.optResp_003.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optResp_003.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optResp_003.Location = New System.Drawing.Point(8, 72)
        Me.optResp_003.Name = "optResp_003"
        Me.optResp_003.Size = New System.Drawing.Size(73, 15)
        Me.optResp_003.TabIndex = 23
        Me.optResp_003.TabStop = True
        Me.optResp_003.Text = "Data"
        Me.optResp_003.UseVisualStyleBackColor = False
        '
        'chkNrDecimal
        '
        Me.chkNrDecimal.BackColor = System.Drawing.SystemColors.Control
        Me.chkNrDecimal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkNrDecimal.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkNrDecimal.Location = New System.Drawing.Point(88, 53)
        Me.chkNrDecimal.Name = "chkNrDecimal"
        Me.chkNrDecimal.Size = New System.Drawing.Size(65, 15)
        Me.chkNrDecimal.TabIndex = 22
        Me.chkNrDecimal.Text = "Decimal"
        Me.chkNrDecimal.UseVisualStyleBackColor = False
        '
        'chkTxLongo
        '
        Me.chkTxLongo.BackColor = System.Drawing.SystemColors.Control
        Me.chkTxLongo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkTxLongo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkTxLongo.Location = New System.Drawing.Point(88, 34)
        Me.chkTxLongo.Name = "chkTxLongo"
        Me.chkTxLongo.Size = New System.Drawing.Size(57, 15)
        Me.chkTxLongo.TabIndex = 21
        Me.chkTxLongo.Text = "Longo"
        Me.chkTxLongo.UseVisualStyleBackColor = False
        '
        'optResp_002
        '
        Me.optResp_002.BackColor = System.Drawing.SystemColors.Control
        Me.optResp_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optResp_002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optResp_002.Location = New System.Drawing.Point(8, 53)
        Me.optResp_002.Name = "optResp_002"
        Me.optResp_002.Size = New System.Drawing.Size(73, 15)
        Me.optResp_002.TabIndex = 20
        Me.optResp_002.TabStop = True
        Me.optResp_002.Text = "Numérica"
        Me.optResp_002.UseVisualStyleBackColor = False
        '
        'optResp_001
        '
        Me.optResp_001.BackColor = System.Drawing.SystemColors.Control
        Me.optResp_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optResp_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optResp_001.Location = New System.Drawing.Point(8, 34)
        Me.optResp_001.Name = "optResp_001"
        Me.optResp_001.Size = New System.Drawing.Size(77, 15)
        Me.optResp_001.TabIndex = 2
        Me.optResp_001.TabStop = True
        Me.optResp_001.Text = "Texto Livre"
        Me.optResp_001.UseVisualStyleBackColor = False
        '
        'optResp_000
        '
        Me.optResp_000.BackColor = System.Drawing.SystemColors.Control
        Me.optResp_000.Checked = True
        Me.optResp_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optResp_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optResp_000.Location = New System.Drawing.Point(8, 15)
        Me.optResp_000.Name = "optResp_000"
        Me.optResp_000.Size = New System.Drawing.Size(121, 15)
        Me.optResp_000.TabIndex = 1
        Me.optResp_000.TabStop = True
        Me.optResp_000.Text = "Assinalada (Coluna)"
        Me.optResp_000.UseVisualStyleBackColor = False
        '
        'txTipo
        '
        Me.txTipo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txTipo.Location = New System.Drawing.Point(53, 20)
        Me.txTipo.Name = "txTipo"
        Me.txTipo.Size = New System.Drawing.Size(41, 20)
        Me.txTipo.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(9, 44)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(170, 13)
        Me.Label2.TabIndex = 18
        Me.Label2.Text = "Denominação do Tipo de Questão"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(9, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(40, 13)
        Me.Label1.TabIndex = 10
        Me.Label1.Text = "Código"
        '
        'TWTipos
        '
        Me.TWTipos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TWTipos.Indent = 38
        Me.TWTipos.LabelEdit = VBLibrary.MSComctlLib.LabelEditConstants.tvwAutomatic
        Me.TWTipos.Location = New System.Drawing.Point(8, 96)
        Me.TWTipos.Name = "TWTipos"
        Me.TWTipos.ShowRootLines = False
        Me.TWTipos.Size = New System.Drawing.Size(285, 377)
        Me.TWTipos.TabIndex = 8
        '
        'CRTBAR1
        '
        Me.CRTBAR1.Align = VBLibrary.VBRUN.AlignConstants.vbAlignTop
        Me.CRTBAR1.BackColor = System.Drawing.SystemColors.Control
        Me.CRTBAR1.Dock = System.Windows.Forms.DockStyle.Top
        Me.CRTBAR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CRTBAR1.Location = New System.Drawing.Point(0, 49)
        Me.CRTBAR1.Name = "CRTBAR1"
        Me.CRTBAR1.Size = New System.Drawing.Size(565, 39)
        Me.CRTBAR1.TabIndex = 27
        '
        'f76FATipoQuestao
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.vbFixedSingle
        Me.ClientSize = New System.Drawing.Size(565, 484)
        Me.Controls.Add(Me.CRTBAR1)
        Me.Controls.Add(Me.Picture1)
        Me.Controls.Add(Me.frEdicao)
        Me.Controls.Add(Me.TWTipos)
        Me.HelpContextID = 70109200
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(0, -3)
        Me.MaxButton = False
        Me.MDIChild = True
        Me.MinButton = False
        Me.MinimizeBox = False
        Me.Name = "f76FATipoQuestao"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Estrutura da Ficha de Avaliação"
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Picture1.ResumeLayout(False)
        Me.Picture1.PerformLayout()
        Me.frEdicao.ResumeLayout(False)
        Me.frEdicao.PerformLayout()
        Me.frTitulo.ResumeLayout(False)
        Me.frTitulo.PerformLayout()
        Me.Frame1.ResumeLayout(False)
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
