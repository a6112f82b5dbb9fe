<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class fInstrutorEdita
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

    Public optOrigInstr As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    Public opNacProf As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    'OBSERVAÇÃO: o procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer. 
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(fInstrutorEdita))
        Me.Frame2 = New VBLibrary.VB6Frame()
        Me.txConceito = New VBLibrary.VB6TextBox()
        Me.cmdPlist = New VBLibrary.VB6CommandButton()
        Me.Label8 = New VBLibrary.VB6Label()
        Me.lblConceito = New VBLibrary.VB6Label()
        Me.txFormProf = New VBLibrary.VB6TextBox()
        Me.Frame1 = New VBLibrary.VB6Frame()
        Me.cmdDadosInstr = New VBLibrary.VB6CommandButton()
        Me.optOrigInstr_000 = New VBLibrary.VB6OptionButton()
        Me.optOrigInstr_001 = New VBLibrary.VB6OptionButton()
        Me.Picture1 = New VBLibrary.VB6PictureBox()
        Me.Label5 = New VBLibrary.VB6Label()
        Me.Label4 = New VBLibrary.VB6Label()
        Me.frColab = New VBLibrary.VB6Frame()
        Me.cbEmpresa = New VBLibrary.VB6ComboBox()
        Me.CRMATR1 = New CRSelMat80.CRMATR()
        Me.Label3 = New VBLibrary.VB6Label()
        Me.PL1 = New CRPLst80.PL()
        Me.txCurriculo = New VBLibrary.VB6TextBox()
        Me.txInternet = New VBLibrary.VB6TextBox()
        Me.txEMail = New VBLibrary.VB6TextBox()
        Me.txValorHora = New VBLibrary.VB6TextBox()
        Me.txNome = New VBLibrary.VB6TextBox()
        Me.txCdInstr = New VBLibrary.VB6TextBox()
        Me.CRTBAR1 = New CRToolBar80.CRTBAR()
        Me.Label7 = New VBLibrary.VB6Label()
        Me.Label11 = New VBLibrary.VB6Label()
        Me.Label10 = New VBLibrary.VB6Label()
        Me.Label9 = New VBLibrary.VB6Label()
        Me.Label6 = New VBLibrary.VB6Label()
        Me.Label2 = New VBLibrary.VB6Label()
        Me.Label1 = New VBLibrary.VB6Label()
        Me.Frame3 = New VBLibrary.VB6Frame()
        Me.opNacProf_001 = New VBLibrary.VB6OptionButton()
        Me.opNacProf_000 = New VBLibrary.VB6OptionButton()
        Me.Frame2.SuspendLayout()
        Me.Frame1.SuspendLayout()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Picture1.SuspendLayout()
        Me.frColab.SuspendLayout()
        CType(Me.CRMATR1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PL1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Frame3.SuspendLayout()
        Me.SuspendLayout()
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.txConceito)
        Me.Frame2.Controls.Add(Me.cmdPlist)
        Me.Frame2.Controls.Add(Me.Label8)
        Me.Frame2.Controls.Add(Me.lblConceito)
        Me.Frame2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(9, 380)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Size = New System.Drawing.Size(362, 39)
        Me.Frame2.TabIndex = 26
        Me.Frame2.TabStop = False
        '
        'txConceito
        '
        Me.txConceito.Enabled = False
        Me.txConceito.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txConceito.Location = New System.Drawing.Point(65, 12)
        Me.txConceito.Name = "txConceito"
        Me.txConceito.Size = New System.Drawing.Size(41, 20)
        Me.txConceito.TabIndex = 28
        Me.txConceito.TabStop = False
        '
        'cmdPlist
        '
        Me.cmdPlist.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPlist.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPlist.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPlist.Location = New System.Drawing.Point(109, 11)
        Me.cmdPlist.Name = "cmdPlist"
        Me.cmdPlist.Picture = CType(resources.GetObject("cmdPlist.Picture"), System.Drawing.Image)
        Me.cmdPlist.Size = New System.Drawing.Size(24, 22)
        Me.cmdPlist.TabIndex = 27
        Me.cmdPlist.Text = "..."
        Me.cmdPlist.UseVisualStyleBackColor = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(8, 15)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(54, 13)
        Me.Label8.TabIndex = 30
        Me.Label8.Text = "Avaliação"
        '
        'lblConceito
        '
        Me.lblConceito.BackColor = System.Drawing.SystemColors.Control
        Me.lblConceito.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.lblConceito.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblConceito.ForeColor = System.Drawing.Color.Blue
        Me.lblConceito.Location = New System.Drawing.Point(137, 14)
        Me.lblConceito.Name = "lblConceito"
        Me.lblConceito.Size = New System.Drawing.Size(219, 16)
        Me.lblConceito.TabIndex = 29
        Me.lblConceito.Text = "Conceito"
        '
        'txFormProf
        '
        Me.txFormProf.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txFormProf.Location = New System.Drawing.Point(8, 239)
        Me.txFormProf.MaxLength = 255
        Me.txFormProf.Multiline = True
        Me.txFormProf.Name = "txFormProf"
        Me.txFormProf.ScrollBars = VBLibrary.VBRUN.ScrollBarConstants.vbVertical
        Me.txFormProf.Size = New System.Drawing.Size(537, 45)
        Me.txFormProf.TabIndex = 5
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.cmdDadosInstr)
        Me.Frame1.Controls.Add(Me.optOrigInstr_000)
        Me.Frame1.Controls.Add(Me.optOrigInstr_001)
        Me.Frame1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(8, 92)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Size = New System.Drawing.Size(537, 43)
        Me.Frame1.TabIndex = 21
        Me.Frame1.TabStop = False
        '
        'cmdDadosInstr
        '
        Me.cmdDadosInstr.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDadosInstr.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDadosInstr.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDadosInstr.Location = New System.Drawing.Point(344, 12)
        Me.cmdDadosInstr.Name = "cmdDadosInstr"
        Me.cmdDadosInstr.Size = New System.Drawing.Size(177, 23)
        Me.cmdDadosInstr.TabIndex = 24
        Me.cmdDadosInstr.Text = "&Dados do Instrutor Externo"
        Me.cmdDadosInstr.UseVisualStyleBackColor = False
        '
        'optOrigInstr_000
        '
        Me.optOrigInstr_000.BackColor = System.Drawing.SystemColors.Control
        Me.optOrigInstr_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optOrigInstr_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optOrigInstr_000.Location = New System.Drawing.Point(20, 15)
        Me.optOrigInstr_000.Name = "optOrigInstr_000"
        Me.optOrigInstr_000.Size = New System.Drawing.Size(135, 17)
        Me.optOrigInstr_000.TabIndex = 23
        Me.optOrigInstr_000.TabStop = True
        Me.optOrigInstr_000.Text = "Interno (Colaborador)"
        Me.optOrigInstr_000.UseVisualStyleBackColor = False
        '
        'optOrigInstr_001
        '
        Me.optOrigInstr_001.BackColor = System.Drawing.SystemColors.Control
        Me.optOrigInstr_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optOrigInstr_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optOrigInstr_001.Location = New System.Drawing.Point(164, 15)
        Me.optOrigInstr_001.Name = "optOrigInstr_001"
        Me.optOrigInstr_001.Size = New System.Drawing.Size(91, 17)
        Me.optOrigInstr_001.TabIndex = 22
        Me.optOrigInstr_001.TabStop = True
        Me.optOrigInstr_001.Text = "Externo"
        Me.optOrigInstr_001.UseVisualStyleBackColor = False
        '
        'Picture1
        '
        Me.Picture1.AutoRedraw = True
        Me.Picture1.AutoSize = True
        Me.Picture1.BackColor = System.Drawing.SystemColors.Window
        Me.Picture1.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbFixedSingle
        Me.Picture1.Controls.Add(Me.Label5)
        Me.Picture1.Controls.Add(Me.Label4)
        Me.Picture1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Picture1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Picture1.Location = New System.Drawing.Point(0, 0)
        Me.Picture1.Name = "Picture1"
        Me.Picture1.Size = New System.Drawing.Size(555, 49)
        Me.Picture1.TabIndex = 17
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(8, 4)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(231, 13)
        Me.Label5.TabIndex = 19
        Me.Label5.Text = "Manutenção do Cadastro de Instrutores"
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
        Me.Label4.Size = New System.Drawing.Size(193, 13)
        Me.Label4.TabIndex = 18
        Me.Label4.Text = "Manutenção dos dados dos instrutores."
        '
        'frColab
        '
        Me.frColab.BackColor = System.Drawing.SystemColors.Control
        Me.frColab.Controls.Add(Me.cbEmpresa)
        Me.frColab.Controls.Add(Me.CRMATR1)
        Me.frColab.Controls.Add(Me.Label3)
        Me.frColab.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frColab.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frColab.Location = New System.Drawing.Point(8, 424)
        Me.frColab.Name = "frColab"
        Me.frColab.Size = New System.Drawing.Size(538, 120)
        Me.frColab.TabIndex = 13
        Me.frColab.TabStop = False
        Me.frColab.Text = "Origem do Instrutor interno"
        '
        'cbEmpresa
        '
        Me.cbEmpresa.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbEmpresa.Enabled = False
        Me.cbEmpresa.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbEmpresa.Location = New System.Drawing.Point(56, 16)
        Me.cbEmpresa.Name = "cbEmpresa"
        Me.cbEmpresa.Size = New System.Drawing.Size(477, 21)
        Me.cbEmpresa.Style = VBLibrary.VBRUN.ComboBoxConstants.vbComboDropdownList
        Me.cbEmpresa.TabIndex = 15
        '
        'CRMATR1
        '
        Me.CRMATR1.BackColor = System.Drawing.SystemColors.Control
        Me.CRMATR1.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.CRMATR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CRMATR1.Location = New System.Drawing.Point(4, 39)
        Me.CRMATR1.MaximumSize = New System.Drawing.Size(694, 98)
        Me.CRMATR1.MinimumSize = New System.Drawing.Size(414, 76)
        Me.CRMATR1.Name = "CRMATR1"
        Me.CRMATR1.ScaleMode = VBLibrary.VBRUN.ScaleModeConstants.vbPixels
        Me.CRMATR1.Size = New System.Drawing.Size(530, 76)
        Me.CRMATR1.TabIndex = 16
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(5, 20)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(48, 13)
        Me.Label3.TabIndex = 16
        Me.Label3.Text = "Empresa"
        '
        'PL1
        '
        Me.PL1.BackColor = System.Drawing.SystemColors.Control
        Me.PL1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PL1.InvisibleAtRuntime = True
        Me.PL1.KeyPreview = True
        Me.PL1.Location = New System.Drawing.Point(524, 282)
        Me.PL1.Name = "PL1"
        Me.PL1.Size = New System.Drawing.Size(22, 22)
        Me.PL1.TabIndex = 27
        '
        'txCurriculo
        '
        Me.txCurriculo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txCurriculo.Location = New System.Drawing.Point(8, 307)
        Me.txCurriculo.MaxLength = 1480
        Me.txCurriculo.Multiline = True
        Me.txCurriculo.Name = "txCurriculo"
        Me.txCurriculo.ScrollBars = VBLibrary.VBRUN.ScrollBarConstants.vbVertical
        Me.txCurriculo.Size = New System.Drawing.Size(537, 69)
        Me.txCurriculo.TabIndex = 6
        '
        'txInternet
        '
        Me.txInternet.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txInternet.Location = New System.Drawing.Point(280, 196)
        Me.txInternet.MaxLength = 100
        Me.txInternet.Name = "txInternet"
        Me.txInternet.Size = New System.Drawing.Size(265, 20)
        Me.txInternet.TabIndex = 4
        '
        'txEMail
        '
        Me.txEMail.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txEMail.Location = New System.Drawing.Point(8, 196)
        Me.txEMail.MaxLength = 100
        Me.txEMail.Name = "txEMail"
        Me.txEMail.Size = New System.Drawing.Size(261, 20)
        Me.txEMail.TabIndex = 3
        '
        'txValorHora
        '
        Me.txValorHora.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txValorHora.Location = New System.Drawing.Point(449, 156)
        Me.txValorHora.MaxLength = 12
        Me.txValorHora.Name = "txValorHora"
        Me.txValorHora.Size = New System.Drawing.Size(97, 20)
        Me.txValorHora.TabIndex = 2
        '
        'txNome
        '
        Me.txNome.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txNome.Location = New System.Drawing.Point(108, 156)
        Me.txNome.MaxLength = 40
        Me.txNome.Name = "txNome"
        Me.txNome.Size = New System.Drawing.Size(317, 20)
        Me.txNome.TabIndex = 1
        '
        'txCdInstr
        '
        Me.txCdInstr.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txCdInstr.Location = New System.Drawing.Point(8, 156)
        Me.txCdInstr.MaxLength = 8
        Me.txCdInstr.Name = "txCdInstr"
        Me.txCdInstr.Size = New System.Drawing.Size(77, 20)
        Me.txCdInstr.TabIndex = 0
        '
        'CRTBAR1
        '
        Me.CRTBAR1.Align = VBLibrary.VBRUN.AlignConstants.vbAlignTop
        Me.CRTBAR1.BackColor = System.Drawing.SystemColors.Control
        Me.CRTBAR1.Dock = System.Windows.Forms.DockStyle.Top
        Me.CRTBAR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CRTBAR1.Location = New System.Drawing.Point(0, 49)
        Me.CRTBAR1.Name = "CRTBAR1"
        Me.CRTBAR1.Size = New System.Drawing.Size(555, 39)
        Me.CRTBAR1.TabIndex = 20
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(5, 223)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(340, 13)
        Me.Label7.TabIndex = 25
        Me.Label7.Text = "Formação do Profissional Responsável pelo Treinamento/Capacitação"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.SystemColors.Control
        Me.Label11.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(5, 291)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(81, 13)
        Me.Label11.TabIndex = 12
        Me.Label11.Text = "Currículo Breve"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(277, 180)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(43, 13)
        Me.Label10.TabIndex = 11
        Me.Label10.Text = "Internet"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(5, 180)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(35, 13)
        Me.Label9.TabIndex = 10
        Me.Label9.Text = "E-mail"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(446, 140)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(83, 13)
        Me.Label6.TabIndex = 9
        Me.Label6.Text = "Valor Hora/Aula"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(105, 140)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(35, 13)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "Nome"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(5, 140)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(70, 13)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "Cód. Instrutor"
        '
        'Frame3
        '
        Me.Frame3.BackColor = System.Drawing.SystemColors.Control
        Me.Frame3.Controls.Add(Me.opNacProf_001)
        Me.Frame3.Controls.Add(Me.opNacProf_000)
        Me.Frame3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame3.Location = New System.Drawing.Point(377, 380)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.Size = New System.Drawing.Size(169, 39)
        Me.Frame3.TabIndex = 32
        Me.Frame3.TabStop = False
        Me.Frame3.Text = "Nacionalidade"
        '
        'opNacProf_001
        '
        Me.opNacProf_001.BackColor = System.Drawing.SystemColors.Control
        Me.opNacProf_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opNacProf_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opNacProf_001.Location = New System.Drawing.Point(84, 16)
        Me.opNacProf_001.Name = "opNacProf_001"
        Me.opNacProf_001.Size = New System.Drawing.Size(81, 18)
        Me.opNacProf_001.TabIndex = 33
        Me.opNacProf_001.TabStop = True
        Me.opNacProf_001.Text = "Estrangeiro"
        Me.opNacProf_001.UseVisualStyleBackColor = False
        '
        'opNacProf_000
        '
        Me.opNacProf_000.BackColor = System.Drawing.SystemColors.Control
        Me.opNacProf_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opNacProf_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opNacProf_000.Location = New System.Drawing.Point(8, 16)
        Me.opNacProf_000.Name = "opNacProf_000"
        Me.opNacProf_000.Size = New System.Drawing.Size(72, 17)
        Me.opNacProf_000.TabIndex = 32
        Me.opNacProf_000.TabStop = True
        Me.opNacProf_000.Text = "Brasileiro"
        Me.opNacProf_000.UseVisualStyleBackColor = False
        '
        'fInstrutorEdita
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.vbFixedSingle
        Me.ClientSize = New System.Drawing.Size(555, 551)
        Me.Controls.Add(Me.Frame3)
        Me.Controls.Add(Me.CRTBAR1)
        Me.Controls.Add(Me.Picture1)
        Me.Controls.Add(Me.Frame2)
        Me.Controls.Add(Me.txFormProf)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.frColab)
        Me.Controls.Add(Me.PL1)
        Me.Controls.Add(Me.txCurriculo)
        Me.Controls.Add(Me.txInternet)
        Me.Controls.Add(Me.txEMail)
        Me.Controls.Add(Me.txValorHora)
        Me.Controls.Add(Me.txNome)
        Me.Controls.Add(Me.txCdInstr)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.HelpContextID = 80103100
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(67, 60)
        Me.MaxButton = False
        Me.MinButton = False
        Me.MinimizeBox = False
        Me.Name = "fInstrutorEdita"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Tag = "0103000"
        Me.Text = "Cadastro de Instrutores"
        Me.Frame2.ResumeLayout(False)
        Me.Frame2.PerformLayout()
        Me.Frame1.ResumeLayout(False)
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Picture1.ResumeLayout(False)
        Me.Picture1.PerformLayout()
        Me.frColab.ResumeLayout(False)
        Me.frColab.PerformLayout()
        CType(Me.CRMATR1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PL1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Frame3.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents Frame2 As VBLibrary.VB6Frame
    Public WithEvents txConceito As VBLibrary.VB6TextBox
    Public WithEvents cmdPlist As VBLibrary.VB6CommandButton
    Public WithEvents Label8 As VBLibrary.VB6Label
    Public WithEvents lblConceito As VBLibrary.VB6Label
    Public WithEvents txFormProf As VBLibrary.VB6TextBox
    Public WithEvents Frame1 As VBLibrary.VB6Frame
    Public WithEvents cmdDadosInstr As VBLibrary.VB6CommandButton
    Public WithEvents optOrigInstr_000 As VBLibrary.VB6OptionButton
    Public WithEvents optOrigInstr_001 As VBLibrary.VB6OptionButton
    Public WithEvents Picture1 As VBLibrary.VB6PictureBox
    Public WithEvents Label5 As VBLibrary.VB6Label
    Public WithEvents Label4 As VBLibrary.VB6Label
    Public WithEvents frColab As VBLibrary.VB6Frame
    Public WithEvents cbEmpresa As VBLibrary.VB6ComboBox
    Public WithEvents CRMATR1 As CRSelMat80.CRMATR
    Public WithEvents Label3 As VBLibrary.VB6Label
    Public WithEvents PL1 As CRPLst80.PL
    Public WithEvents txCurriculo As VBLibrary.VB6TextBox
    Public WithEvents txInternet As VBLibrary.VB6TextBox
    Public WithEvents txEMail As VBLibrary.VB6TextBox
    Public WithEvents txValorHora As VBLibrary.VB6TextBox
    Public WithEvents txNome As VBLibrary.VB6TextBox
    Public WithEvents txCdInstr As VBLibrary.VB6TextBox
    Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
    Public WithEvents Label7 As VBLibrary.VB6Label
    Public WithEvents Label11 As VBLibrary.VB6Label
    Public WithEvents Label10 As VBLibrary.VB6Label
    Public WithEvents Label9 As VBLibrary.VB6Label
    Public WithEvents Label6 As VBLibrary.VB6Label
    Public WithEvents Label2 As VBLibrary.VB6Label
    Public WithEvents Label1 As VBLibrary.VB6Label
    Public WithEvents Frame3 As VBLibrary.VB6Frame
    Public WithEvents opNacProf_001 As VBLibrary.VB6OptionButton
    Public WithEvents opNacProf_000 As VBLibrary.VB6OptionButton
End Class
