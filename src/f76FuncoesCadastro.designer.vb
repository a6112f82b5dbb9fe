<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class f76FuncoesCadastro
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponents()
	End Sub
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overrides Sub InitializeComponents()
		Me.ObjectIsInitializing = True
		InitializeComponent()
		cmdPLst = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)(New VBLibrary.VB6CommandButton() {cmdPLst_003, cmdPLst_000})
		Me.ObjectIsInitializing = False
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		Try
			If Disposing AndAlso components IsNot Nothing Then
				components.Dispose()
			End If
		Finally
			MyBase.Dispose(Disposing)
		End Try
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public cmdPLst As VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f76FuncoesCadastro))
		Me.Picture1 = New VBLibrary.VB6PictureBox
		Me.Label8 = New VBLibrary.VB6Label
		Me.Label4 = New VBLibrary.VB6Label
		Me.Command1 = New VBLibrary.VB6CommandButton
		Me.frFuncao = New VBLibrary.VB6Frame
		Me.chkDenomFuncao = New VBLibrary.VB6CheckBox
		Me.cmdPLst_003 = New VBLibrary.VB6CommandButton
		Me.txCodCargo = New VBLibrary.VB6TextBox
		Me.cbFilial = New VBLibrary.VB6ComboBox
		Me.txCodLotacao = New VBLibrary.VB6TextBox
		Me.cmdPLst_000 = New VBLibrary.VB6CommandButton
		Me.txDescrAtiv = New VBLibrary.VB6TextBox
		Me.txCodFuncao = New VBLibrary.VB6TextBox
		Me.txDenominacao = New VBLibrary.VB6TextBox
		Me.txObserv = New VBLibrary.VB6TextBox
		Me.lblNomeCargo = New VBLibrary.VB6Label
		Me.Label10 = New VBLibrary.VB6Label
		Me.lblNomeLotacao = New VBLibrary.VB6Label
		Me.Label7 = New VBLibrary.VB6Label
		Me.Label6 = New VBLibrary.VB6Label
		Me.Label3 = New VBLibrary.VB6Label
		Me.Denominação = New VBLibrary.VB6Label
		Me.Label1 = New VBLibrary.VB6Label
		Me.Label2 = New VBLibrary.VB6Label
		Me.TWFuncao = New VBLibrary.VB6TreeView
		Me.PL1 = New CRPLst80.PL
		Me.CRTBAR1 = New CRToolBar80.CRTBAR
		Me.Label5 = New VBLibrary.VB6Label
		CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.Picture1.SuspendLayout()
		Me.frFuncao.SuspendLayout()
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
		Me.Picture1.Controls.Add(Me.Label8)
		Me.Picture1.Controls.Add(Me.Label4)
		Me.Picture1.Dock = System.Windows.Forms.DockStyle.Top
		Me.Picture1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Picture1.Location = New System.Drawing.Point(0, 0)
		Me.Picture1.Name = "Picture1"
		Me.Picture1.Size = New System.Drawing.Size(686, 49)
		Me.Picture1.TabIndex = 23
		'
		'Label8
		'
		Me.Label8.AutoSize = True
		Me.Label8.BackColor = System.Drawing.SystemColors.Control
		Me.Label8.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label8.Location = New System.Drawing.Point(8, 4)
		Me.Label8.Name = "Label8"
		Me.Label8.Size = New System.Drawing.Size(127, 13)
		Me.Label8.TabIndex = 25
		Me.Label8.Text = "Cadastro de Funções"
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
		Me.Label4.Size = New System.Drawing.Size(266, 13)
		Me.Label4.TabIndex = 24
		Me.Label4.Text = "Cadastro de funções utilizadas no Saúde Ocupacional."
		'
		'Command1
		'
		Me.Command1.BackColor = System.Drawing.SystemColors.Control
		Me.Command1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Command1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Command1.Location = New System.Drawing.Point(504, 236)
		Me.Command1.Name = "Command1"
		Me.Command1.Size = New System.Drawing.Size(161, 24)
		Me.Command1.TabIndex = 21
		Me.Command1.Text = "Busca Descrição Cargo"
		Me.Command1.UseVisualStyleBackColor = False
		'
		'frFuncao
		'
		Me.frFuncao.BackColor = System.Drawing.SystemColors.Control
		Me.frFuncao.Controls.Add(Me.chkDenomFuncao)
		Me.frFuncao.Controls.Add(Me.cmdPLst_003)
		Me.frFuncao.Controls.Add(Me.txCodCargo)
		Me.frFuncao.Controls.Add(Me.cbFilial)
		Me.frFuncao.Controls.Add(Me.txCodLotacao)
		Me.frFuncao.Controls.Add(Me.cmdPLst_000)
		Me.frFuncao.Controls.Add(Me.txDescrAtiv)
		Me.frFuncao.Controls.Add(Me.txCodFuncao)
		Me.frFuncao.Controls.Add(Me.txDenominacao)
		Me.frFuncao.Controls.Add(Me.txObserv)
		Me.frFuncao.Controls.Add(Me.lblNomeCargo)
		Me.frFuncao.Controls.Add(Me.Label10)
		Me.frFuncao.Controls.Add(Me.lblNomeLotacao)
		Me.frFuncao.Controls.Add(Me.Label7)
		Me.frFuncao.Controls.Add(Me.Label6)
		Me.frFuncao.Controls.Add(Me.Label3)
		Me.frFuncao.Controls.Add(Me.Denominação)
		Me.frFuncao.Controls.Add(Me.Label1)
		Me.frFuncao.Controls.Add(Me.Label2)
		Me.frFuncao.Enabled = False
		Me.frFuncao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.frFuncao.ForeColor = System.Drawing.SystemColors.ControlText
		Me.frFuncao.Location = New System.Drawing.Point(308, 92)
		Me.frFuncao.Name = "frFuncao"
		Me.frFuncao.Size = New System.Drawing.Size(369, 385)
		Me.frFuncao.TabIndex = 8
		Me.frFuncao.TabStop = False
		Me.frFuncao.Text = "Função"
		'
		'chkDenomFuncao
		'
		Me.chkDenomFuncao.BackColor = System.Drawing.SystemColors.Control
		Me.chkDenomFuncao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkDenomFuncao.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkDenomFuncao.Location = New System.Drawing.Point(127, 85)
		Me.chkDenomFuncao.Name = "chkDenomFuncao"
		Me.chkDenomFuncao.Size = New System.Drawing.Size(237, 17)
		Me.chkDenomFuncao.TabIndex = 22
		Me.chkDenomFuncao.Text = "Denominação do cargo e função idênticos"
		Me.chkDenomFuncao.UseVisualStyleBackColor = False
		'
		'cmdPLst_003
		'
		Me.cmdPLst_003.BackColor = System.Drawing.SystemColors.Control
		Me.cmdPLst_003.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdPLst_003.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdPLst_003.Location = New System.Drawing.Point(116, 59)
		Me.cmdPLst_003.Name = "cmdPLst_003"
		Me.cmdPLst_003.Picture = CType(resources.GetObject("cmdPLst_003.Picture"), System.Drawing.Image)
		Me.cmdPLst_003.Size = New System.Drawing.Size(24, 22)
		Me.cmdPLst_003.TabIndex = 2
		Me.cmdPLst_003.Text = "..."
		Me.cmdPLst_003.UseVisualStyleBackColor = False
		'
		'txCodCargo
		'
		Me.txCodCargo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txCodCargo.Location = New System.Drawing.Point(48, 60)
		Me.txCodCargo.Name = "txCodCargo"
		Me.txCodCargo.Size = New System.Drawing.Size(65, 20)
		Me.txCodCargo.TabIndex = 19
		'
		'cbFilial
		'
		Me.cbFilial.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cbFilial.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cbFilial.Location = New System.Drawing.Point(12, 32)
		Me.cbFilial.Name = "cbFilial"
		Me.cbFilial.Size = New System.Drawing.Size(81, 21)
		Me.cbFilial.Style = VBLibrary.VBRUN.ComboBoxConstants.vbComboDropdownList
		Me.cbFilial.TabIndex = 0
		'
		'txCodLotacao
		'
		Me.txCodLotacao.Enabled = False
		Me.txCodLotacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txCodLotacao.Location = New System.Drawing.Point(152, 32)
		Me.txCodLotacao.Name = "txCodLotacao"
		Me.txCodLotacao.Size = New System.Drawing.Size(137, 20)
		Me.txCodLotacao.TabIndex = 14
		'
		'cmdPLst_000
		'
		Me.cmdPLst_000.BackColor = System.Drawing.SystemColors.Control
		Me.cmdPLst_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdPLst_000.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdPLst_000.Location = New System.Drawing.Point(292, 31)
		Me.cmdPLst_000.Name = "cmdPLst_000"
		Me.cmdPLst_000.Picture = CType(resources.GetObject("cmdPLst_000.Picture"), System.Drawing.Image)
		Me.cmdPLst_000.Size = New System.Drawing.Size(24, 22)
		Me.cmdPLst_000.TabIndex = 1
		Me.cmdPLst_000.Text = "..."
		Me.cmdPLst_000.UseVisualStyleBackColor = False
		'
		'txDescrAtiv
		'
		Me.txDescrAtiv.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txDescrAtiv.Location = New System.Drawing.Point(12, 172)
		Me.txDescrAtiv.MaxLength = 1000
		Me.txDescrAtiv.Multiline = True
		Me.txDescrAtiv.Name = "txDescrAtiv"
		Me.txDescrAtiv.ScrollBars = VBLibrary.VBRUN.ScrollBarConstants.vbVertical
		Me.txDescrAtiv.Size = New System.Drawing.Size(345, 113)
		Me.txDescrAtiv.TabIndex = 5
		'
		'txCodFuncao
		'
		Me.txCodFuncao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txCodFuncao.Location = New System.Drawing.Point(12, 120)
		Me.txCodFuncao.MaxLength = 5
		Me.txCodFuncao.Name = "txCodFuncao"
		Me.txCodFuncao.Size = New System.Drawing.Size(63, 20)
		Me.txCodFuncao.TabIndex = 3
		'
		'txDenominacao
		'
		Me.txDenominacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txDenominacao.Location = New System.Drawing.Point(88, 120)
		Me.txDenominacao.MaxLength = 40
		Me.txDenominacao.Name = "txDenominacao"
		Me.txDenominacao.Size = New System.Drawing.Size(267, 20)
		Me.txDenominacao.TabIndex = 4
		'
		'txObserv
		'
		Me.txObserv.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txObserv.Location = New System.Drawing.Point(12, 304)
		Me.txObserv.MaxLength = 250
		Me.txObserv.Multiline = True
		Me.txObserv.Name = "txObserv"
		Me.txObserv.ScrollBars = VBLibrary.VBRUN.ScrollBarConstants.vbVertical
		Me.txObserv.Size = New System.Drawing.Size(345, 65)
		Me.txObserv.TabIndex = 6
		'
		'lblNomeCargo
		'
		Me.lblNomeCargo.AutoSize = True
		Me.lblNomeCargo.BackColor = System.Drawing.SystemColors.Control
		Me.lblNomeCargo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblNomeCargo.ForeColor = System.Drawing.Color.Blue
		Me.lblNomeCargo.Location = New System.Drawing.Point(143, 64)
		Me.lblNomeCargo.Name = "lblNomeCargo"
		Me.lblNomeCargo.Size = New System.Drawing.Size(73, 13)
		Me.lblNomeCargo.TabIndex = 20
		Me.lblNomeCargo.Text = "lblNomeCargo"
		'
		'Label10
		'
		Me.Label10.AutoSize = True
		Me.Label10.BackColor = System.Drawing.SystemColors.Control
		Me.Label10.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label10.Location = New System.Drawing.Point(10, 63)
		Me.Label10.Name = "Label10"
		Me.Label10.Size = New System.Drawing.Size(35, 13)
		Me.Label10.TabIndex = 18
		Me.Label10.Text = "Cargo"
		'
		'lblNomeLotacao
		'
		Me.lblNomeLotacao.AutoSize = True
		Me.lblNomeLotacao.BackColor = System.Drawing.SystemColors.Control
		Me.lblNomeLotacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblNomeLotacao.ForeColor = System.Drawing.Color.Blue
		Me.lblNomeLotacao.Location = New System.Drawing.Point(108, 15)
		Me.lblNomeLotacao.Name = "lblNomeLotacao"
		Me.lblNomeLotacao.Size = New System.Drawing.Size(84, 13)
		Me.lblNomeLotacao.TabIndex = 17
		Me.lblNomeLotacao.Text = "lblNomeLotacao"
		'
		'Label7
		'
		Me.Label7.AutoSize = True
		Me.Label7.BackColor = System.Drawing.SystemColors.Control
		Me.Label7.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label7.Location = New System.Drawing.Point(9, 16)
		Me.Label7.Name = "Label7"
		Me.Label7.Size = New System.Drawing.Size(27, 13)
		Me.Label7.TabIndex = 16
		Me.Label7.Text = "Filial"
		'
		'Label6
		'
		Me.Label6.AutoSize = True
		Me.Label6.BackColor = System.Drawing.SystemColors.Control
		Me.Label6.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label6.Location = New System.Drawing.Point(103, 35)
		Me.Label6.Name = "Label6"
		Me.Label6.Size = New System.Drawing.Size(46, 13)
		Me.Label6.TabIndex = 15
		Me.Label6.Text = "Lotação"
		'
		'Label3
		'
		Me.Label3.AutoSize = True
		Me.Label3.BackColor = System.Drawing.SystemColors.Control
		Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label3.Location = New System.Drawing.Point(9, 156)
		Me.Label3.Name = "Label3"
		Me.Label3.Size = New System.Drawing.Size(117, 13)
		Me.Label3.TabIndex = 13
		Me.Label3.Text = "Descrição da Atividade"
		'
		'Denominação
		'
		Me.Denominação.AutoSize = True
		Me.Denominação.BackColor = System.Drawing.SystemColors.Control
		Me.Denominação.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Denominação.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Denominação.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Denominação.Location = New System.Drawing.Point(85, 104)
		Me.Denominação.Name = "Denominação"
		Me.Denominação.Size = New System.Drawing.Size(73, 13)
		Me.Denominação.TabIndex = 12
		Me.Denominação.Text = "Denominação"
		'
		'Label1
		'
		Me.Label1.AutoSize = True
		Me.Label1.BackColor = System.Drawing.SystemColors.Control
		Me.Label1.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.Location = New System.Drawing.Point(9, 104)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(68, 13)
		Me.Label1.TabIndex = 11
		Me.Label1.Text = "Cód. Função"
		'
		'Label2
		'
		Me.Label2.AutoSize = True
		Me.Label2.BackColor = System.Drawing.SystemColors.Control
		Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label2.Location = New System.Drawing.Point(9, 288)
		Me.Label2.Name = "Label2"
		Me.Label2.Size = New System.Drawing.Size(65, 13)
		Me.Label2.TabIndex = 9
		Me.Label2.Text = "Observação"
		'
		'TWFuncao
		'
		Me.TWFuncao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.TWFuncao.Indent = 38
		Me.TWFuncao.LabelEdit = VBLibrary.MSComctlLib.LabelEditConstants.tvwAutomatic
		Me.TWFuncao.Location = New System.Drawing.Point(8, 96)
		Me.TWFuncao.Name = "TWFuncao"
		Me.TWFuncao.ShowRootLines = False
		Me.TWFuncao.Size = New System.Drawing.Size(293, 381)
		Me.TWFuncao.TabIndex = 7
		'
		'PL1
		'
		Me.PL1.BackColor = System.Drawing.SystemColors.Control
		Me.PL1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.PL1.InvisibleAtRuntime = True
		Me.PL1.KeyPreview = True
		Me.PL1.Location = New System.Drawing.Point(296, 460)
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
		Me.CRTBAR1.Size = New System.Drawing.Size(686, 39)
		Me.CRTBAR1.TabIndex = 26
		'
		'Label5
		'
		Me.Label5.BackColor = System.Drawing.SystemColors.Control
		Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label5.Location = New System.Drawing.Point(296, 416)
		Me.Label5.Name = "Label5"
		Me.Label5.Size = New System.Drawing.Size(5, 1)
		Me.Label5.TabIndex = 10
		Me.Label5.Text = "Label5"
		'
		'f76FuncoesCadastro
		'
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
		Me.AutoSize = True
		Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
		Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.vbFixedSingle
		Me.ClientSize = New System.Drawing.Size(686, 490)
		Me.Controls.Add(Me.CRTBAR1)
		Me.Controls.Add(Me.Picture1)
		Me.Controls.Add(Me.Command1)
		Me.Controls.Add(Me.frFuncao)
		Me.Controls.Add(Me.TWFuncao)
		Me.Controls.Add(Me.PL1)
		Me.Controls.Add(Me.Label5)
		Me.HelpContextID = 70104000
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Location = New System.Drawing.Point(0, -3)
		Me.MaxButton = False
		Me.MDIChild = True
		Me.Name = "f76FuncoesCadastro"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
		Me.Tag = "8302000"
		Me.Text = "Cadastros"
		CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.Picture1.ResumeLayout(False)
		Me.Picture1.PerformLayout()
		Me.frFuncao.ResumeLayout(False)
		Me.frFuncao.PerformLayout()
		CType(Me.PL1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
	Public WithEvents Picture1 As VBLibrary.VB6PictureBox
	Public WithEvents Label8 As VBLibrary.VB6Label
	Public WithEvents Label4 As VBLibrary.VB6Label
	Public WithEvents Command1 As VBLibrary.VB6CommandButton
	Public WithEvents frFuncao As VBLibrary.VB6Frame
	Public WithEvents chkDenomFuncao As VBLibrary.VB6CheckBox
	Public WithEvents cmdPLst_003 As VBLibrary.VB6CommandButton
	Public WithEvents txCodCargo As VBLibrary.VB6TextBox
	Public WithEvents cbFilial As VBLibrary.VB6ComboBox
	Public WithEvents txCodLotacao As VBLibrary.VB6TextBox
	Public WithEvents cmdPLst_000 As VBLibrary.VB6CommandButton
	Public WithEvents txDescrAtiv As VBLibrary.VB6TextBox
	Public WithEvents txCodFuncao As VBLibrary.VB6TextBox
	Public WithEvents txDenominacao As VBLibrary.VB6TextBox
	Public WithEvents txObserv As VBLibrary.VB6TextBox
	Public WithEvents lblNomeCargo As VBLibrary.VB6Label
	Public WithEvents Label10 As VBLibrary.VB6Label
	Public WithEvents lblNomeLotacao As VBLibrary.VB6Label
	Public WithEvents Label7 As VBLibrary.VB6Label
	Public WithEvents Label6 As VBLibrary.VB6Label
	Public WithEvents Label3 As VBLibrary.VB6Label
	Public WithEvents Denominação As VBLibrary.VB6Label
	Public WithEvents Label1 As VBLibrary.VB6Label
	Public WithEvents Label2 As VBLibrary.VB6Label
	Public WithEvents TWFuncao As VBLibrary.VB6TreeView
	Public WithEvents PL1 As CRPLst80.PL
	Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
	Public WithEvents Label5 As VBLibrary.VB6Label
#End Region
End Class
