<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class f76DoencasCadastro
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		InitializeComponents()
	End Sub
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overrides Sub InitializeComponents()
		MyBase.ObjectIsInitializing = True
        'This call is required by the Windows Form Designer.
		InitializeComponent()

		optOrdem = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {Me.optOrdem_000, Me.optOrdem_001, Me.optOrdem_002})
		MyBase.ObjectIsInitializing = False
	End Sub
    <System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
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

    Public optOrdem As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
	Public WithEvents CommonDialog1_old As VBLibrary.VB6CommonDialog
	Public WithEvents frImportacao As VBLibrary.VB6Frame
	Public WithEvents TxCaminho As VBLibrary.VB6TextBox
	Public WithEvents CmdImporta As VBLibrary.VB6CommandButton
	Public WithEvents CmdBusca As VBLibrary.VB6CommandButton
	Public WithEvents Label5 As VBLibrary.VB6Label
	Public WithEvents Picture1 As VBLibrary.VB6PictureBox
	Public WithEvents Label4 As VBLibrary.VB6Label
	Public WithEvents Label10 As VBLibrary.VB6Label
	Public WithEvents List1 As VBLibrary.VB6ListBox
	Public WithEvents Frame1 As VBLibrary.VB6Frame
	Public WithEvents optOrdem_000 As VBLibrary.VB6OptionButton
	Public WithEvents optOrdem_001 As VBLibrary.VB6OptionButton
	Public WithEvents optOrdem_002 As VBLibrary.VB6OptionButton
	Public WithEvents frEdicao As VBLibrary.VB6Frame
	Public WithEvents txCID As VBLibrary.VB6TextBox
	Public WithEvents txDenom As VBLibrary.VB6TextBox
	Public WithEvents txTipo As VBLibrary.VB6TextBox
	Public WithEvents Label3 As VBLibrary.VB6Label
	Public WithEvents Label2 As VBLibrary.VB6Label
	Public WithEvents Label1 As VBLibrary.VB6Label
	Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f76DoencasCadastro))
        Me.CommonDialog1_old = New VBLibrary.VB6CommonDialog()
        Me.frImportacao = New VBLibrary.VB6Frame()
        Me.TxCaminho = New VBLibrary.VB6TextBox()
        Me.CmdImporta = New VBLibrary.VB6CommandButton()
        Me.CmdBusca = New VBLibrary.VB6CommandButton()
        Me.Label5 = New VBLibrary.VB6Label()
        Me.Picture1 = New VBLibrary.VB6PictureBox()
        Me.Label4 = New VBLibrary.VB6Label()
        Me.Label10 = New VBLibrary.VB6Label()
        Me.List1 = New VBLibrary.VB6ListBox()
        Me.Frame1 = New VBLibrary.VB6Frame()
        Me.optOrdem_000 = New VBLibrary.VB6OptionButton()
        Me.optOrdem_001 = New VBLibrary.VB6OptionButton()
        Me.optOrdem_002 = New VBLibrary.VB6OptionButton()
        Me.frEdicao = New VBLibrary.VB6Frame()
        Me.txCID = New VBLibrary.VB6TextBox()
        Me.txDenom = New VBLibrary.VB6TextBox()
        Me.txTipo = New VBLibrary.VB6TextBox()
        Me.Label3 = New VBLibrary.VB6Label()
        Me.Label2 = New VBLibrary.VB6Label()
        Me.Label1 = New VBLibrary.VB6Label()
        Me.CRTBAR1 = New CRToolBar80.CRTBAR()
        Me.frImportacao.SuspendLayout()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Picture1.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.frEdicao.SuspendLayout()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'CommonDialog1_old
        '
        Me.CommonDialog1_old.ColorDialog = Nothing
        Me.CommonDialog1_old.FontDialog = Nothing
        Me.CommonDialog1_old.FontSize = 8.0!
        Me.CommonDialog1_old.Name = "CommonDialog1"
        Me.CommonDialog1_old.Name6 = "CommonDialog1"
        Me.CommonDialog1_old.OpenFileDialog = Nothing
        Me.CommonDialog1_old.ParentForm = Me
        Me.CommonDialog1_old.PrintDialog = Nothing
        Me.CommonDialog1_old.SaveFileDialog = Nothing
        '
        'frImportacao
        '
        Me.frImportacao.BackColor = System.Drawing.SystemColors.Control
        Me.frImportacao.Controls.Add(Me.TxCaminho)
        Me.frImportacao.Controls.Add(Me.CmdImporta)
        Me.frImportacao.Controls.Add(Me.CmdBusca)
        Me.frImportacao.Controls.Add(Me.Label5)
        Me.frImportacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frImportacao.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frImportacao.Location = New System.Drawing.Point(10, 300)
        Me.frImportacao.Name = "frImportacao"
        Me.frImportacao.Size = New System.Drawing.Size(737, 66)
        Me.frImportacao.TabIndex = 16
        Me.frImportacao.TabStop = False
        Me.frImportacao.Text = "Importação de C.I.D."
        '
        'TxCaminho
        '
        Me.TxCaminho.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxCaminho.Location = New System.Drawing.Point(11, 34)
        Me.TxCaminho.Name = "TxCaminho"
        Me.TxCaminho.Size = New System.Drawing.Size(610, 20)
        Me.TxCaminho.TabIndex = 19
        '
        'CmdImporta
        '
        Me.CmdImporta.BackColor = System.Drawing.SystemColors.Control
        Me.CmdImporta.DialogResult = System.Windows.Forms.DialogResult.None
        Me.CmdImporta.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdImporta.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdImporta.Location = New System.Drawing.Point(657, 33)
        Me.CmdImporta.Name = "CmdImporta"
        Me.CmdImporta.Size = New System.Drawing.Size(71, 23)
        Me.CmdImporta.TabIndex = 18
        Me.CmdImporta.Text = "&Importa"
        Me.CmdImporta.UseVisualStyleBackColor = False
        '
        'CmdBusca
        '
        Me.CmdBusca.BackColor = System.Drawing.SystemColors.Control
        Me.CmdBusca.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdBusca.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdBusca.Location = New System.Drawing.Point(624, 33)
        Me.CmdBusca.Name = "CmdBusca"
        Me.CmdBusca.Size = New System.Drawing.Size(24, 22)
        Me.CmdBusca.Style = VBLibrary.VBRUN.ButtonConstants.vbButtonGraphical
        Me.CmdBusca.TabIndex = 17
        Me.CmdBusca.Text = "..."
        Me.CmdBusca.UseVisualStyleBackColor = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(11, 18)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(578, 13)
        Me.Label5.TabIndex = 20
        Me.Label5.Text = "Caminho onde se encontra o arquivo do C.I.D. (CID-10-SUBCATEGORIAS.CSV) conforme l" & _
            "ay-out do Ministerio da Saúde"
        '
        'Picture1
        '
        Me.Picture1.AutoRedraw = True
        Me.Picture1.AutoSize = True
        Me.Picture1.BackColor = System.Drawing.SystemColors.Window
        Me.Picture1.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbFixedSingle
        Me.Picture1.Controls.Add(Me.Label4)
        Me.Picture1.Controls.Add(Me.Label10)
        Me.Picture1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Picture1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Picture1.Location = New System.Drawing.Point(0, 0)
        Me.Picture1.Name = "Picture1"
        Me.Picture1.Size = New System.Drawing.Size(757, 49)
        Me.Picture1.TabIndex = 12
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(8, 4)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(129, 13)
        Me.Label4.TabIndex = 14
        Me.Label4.Text = "Cadastro de Doenças"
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
        Me.Label10.Size = New System.Drawing.Size(111, 13)
        Me.Label10.TabIndex = 13
        Me.Label10.Text = "Cadastro de doenças."
        '
        'List1
        '
        Me.List1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.List1.Location = New System.Drawing.Point(10, 92)
        Me.List1.Name = "List1"
        Me.List1.Size = New System.Drawing.Size(439, 199)
        Me.List1.TabIndex = 11
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.optOrdem_000)
        Me.Frame1.Controls.Add(Me.optOrdem_001)
        Me.Frame1.Controls.Add(Me.optOrdem_002)
        Me.Frame1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(455, 86)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Size = New System.Drawing.Size(291, 41)
        Me.Frame1.TabIndex = 7
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Ordem"
        '
        'optOrdem_000
        '
        Me.optOrdem_000.BackColor = System.Drawing.SystemColors.Control
        Me.optOrdem_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optOrdem_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optOrdem_000.Location = New System.Drawing.Point(13, 17)
        Me.optOrdem_000.Name = "optOrdem_000"
        Me.optOrdem_000.Size = New System.Drawing.Size(116, 18)
        Me.optOrdem_000.TabIndex = 10
        Me.optOrdem_000.TabStop = True
        Me.optOrdem_000.Text = "Código da Doença"
        Me.optOrdem_000.UseVisualStyleBackColor = False
        '
        'optOrdem_001
        '
        Me.optOrdem_001.BackColor = System.Drawing.SystemColors.Control
        Me.optOrdem_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optOrdem_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optOrdem_001.Location = New System.Drawing.Point(140, 17)
        Me.optOrdem_001.Name = "optOrdem_001"
        Me.optOrdem_001.Size = New System.Drawing.Size(91, 18)
        Me.optOrdem_001.TabIndex = 9
        Me.optOrdem_001.TabStop = True
        Me.optOrdem_001.Text = "Denominação"
        Me.optOrdem_001.UseVisualStyleBackColor = False
        '
        'optOrdem_002
        '
        Me.optOrdem_002.BackColor = System.Drawing.SystemColors.Control
        Me.optOrdem_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optOrdem_002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optOrdem_002.Location = New System.Drawing.Point(237, 17)
        Me.optOrdem_002.Name = "optOrdem_002"
        Me.optOrdem_002.Size = New System.Drawing.Size(52, 16)
        Me.optOrdem_002.TabIndex = 8
        Me.optOrdem_002.TabStop = True
        Me.optOrdem_002.Text = "C.I.D."
        Me.optOrdem_002.UseVisualStyleBackColor = False
        '
        'frEdicao
        '
        Me.frEdicao.BackColor = System.Drawing.SystemColors.Control
        Me.frEdicao.Controls.Add(Me.txCID)
        Me.frEdicao.Controls.Add(Me.txDenom)
        Me.frEdicao.Controls.Add(Me.txTipo)
        Me.frEdicao.Controls.Add(Me.Label3)
        Me.frEdicao.Controls.Add(Me.Label2)
        Me.frEdicao.Controls.Add(Me.Label1)
        Me.frEdicao.Enabled = False
        Me.frEdicao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frEdicao.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frEdicao.Location = New System.Drawing.Point(455, 140)
        Me.frEdicao.Name = "frEdicao"
        Me.frEdicao.Size = New System.Drawing.Size(291, 161)
        Me.frEdicao.TabIndex = 3
        Me.frEdicao.TabStop = False
        Me.frEdicao.Text = "<<não selecionado>>"
        '
        'txCID
        '
        Me.txCID.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txCID.Location = New System.Drawing.Point(72, 38)
        Me.txCID.MaxLength = 20
        Me.txCID.Name = "txCID"
        Me.txCID.Size = New System.Drawing.Size(208, 20)
        Me.txCID.TabIndex = 2
        '
        'txDenom
        '
        Me.txDenom.CausesValidation = False
        Me.txDenom.DragMode = VBLibrary.VBRUN.DragModeConstants.vbAutomatic
        Me.txDenom.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txDenom.Location = New System.Drawing.Point(12, 84)
        Me.txDenom.MaxLength = 250
        Me.txDenom.Multiline = True
        Me.txDenom.Name = "txDenom"
        Me.txDenom.Size = New System.Drawing.Size(267, 69)
        Me.txDenom.TabIndex = 1
        '
        'txTipo
        '
        Me.txTipo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txTipo.Location = New System.Drawing.Point(12, 38)
        Me.txTipo.MaxLength = 6
        Me.txTipo.Name = "txTipo"
        Me.txTipo.Size = New System.Drawing.Size(54, 20)
        Me.txTipo.TabIndex = 0
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(72, 24)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(34, 13)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "C.I.D."
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(12, 68)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(129, 13)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Denominação da Doença"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(12, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(40, 13)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Código"
        '
        'CRTBAR1
        '
        Me.CRTBAR1.Align = VBLibrary.VBRUN.AlignConstants.vbAlignTop
        Me.CRTBAR1.BackColor = System.Drawing.SystemColors.Control
        Me.CRTBAR1.Dock = System.Windows.Forms.DockStyle.Top
        Me.CRTBAR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CRTBAR1.Location = New System.Drawing.Point(0, 49)
        Me.CRTBAR1.Name = "CRTBAR1"
        Me.CRTBAR1.Size = New System.Drawing.Size(757, 39)
        Me.CRTBAR1.TabIndex = 15
        '
        'f76DoencasCadastro
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.vbFixedSingle
        Me.CancelButton = Nothing
        Me.ClientSize = New System.Drawing.Size(757, 376)
        Me.Controls.Add(Me.CRTBAR1)
        Me.Controls.Add(Me.Picture1)
        Me.Controls.Add(Me.frImportacao)
        Me.Controls.Add(Me.List1)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.frEdicao)
        Me.HelpContextID = 70105000
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(272, 116)
        Me.MaxButton = False
        Me.MDIChild = True
        Me.MinButton = False
        Me.MinimizeBox = False
        Me.Name = "f76DoencasCadastro"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Cadastros"
        Me.frImportacao.ResumeLayout(False)
        Me.frImportacao.PerformLayout()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Picture1.ResumeLayout(False)
        Me.Picture1.PerformLayout()
        Me.Frame1.ResumeLayout(False)
        Me.frEdicao.ResumeLayout(False)
        Me.frEdicao.PerformLayout()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region 
End Class
