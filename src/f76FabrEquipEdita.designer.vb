<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class f76FabrEquipEdita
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

  Private components As System.ComponentModel.IContainer
  Public opTpEmp As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
  Public optCond As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
  Public cmdPlist As VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)
  Public WithEvents Picture1 As VBLibrary.VB6PictureBox
  Public WithEvents Label33 As VBLibrary.VB6Label
  Public WithEvents Label32 As VBLibrary.VB6Label
  Public WithEvents cmdIncProx As VBLibrary.VB6CommandButton
  Public WithEvents txNome As VBLibrary.VB6TextBox
  Public WithEvents txCodFabricante As VBLibrary.VB6TextBox
  Public WithEvents SSTab1 As VBLibrary.VB6SSTab
  Public WithEvents SSTab1_TabPage0 As System.Windows.Forms.TabPage
  Public WithEvents txNroCRI As VBLibrary.VB6TextBox
  Public WithEvents txNroCRF As VBLibrary.VB6TextBox
  Public WithEvents txNomeFantasia As VBLibrary.VB6TextBox
  Public WithEvents Frame3 As VBLibrary.VB6Frame
  Public WithEvents opTpEmp_000 As VBLibrary.VB6OptionButton
  Public WithEvents opTpEmp_001 As VBLibrary.VB6OptionButton
  Public WithEvents txObservacao As VBLibrary.VB6TextBox
  Public WithEvents txeInscrMun As VBLibrary.VB6MaskEdBox
  Public WithEvents txeCPF As VBLibrary.VB6MaskEdBox
  Public WithEvents txeInscrEst As VBLibrary.VB6MaskEdBox
  Public WithEvents txeCEI As VBLibrary.VB6MaskEdBox
  Public WithEvents txeValidadeCRF As VBLibrary.VB6MaskEdBox
  Public WithEvents txeValidadeCRI As VBLibrary.VB6MaskEdBox
  Public WithEvents txeCGC As VBLibrary.VB6MaskEdBox
  Public WithEvents Label31 As VBLibrary.VB6Label
  Public WithEvents Label30 As VBLibrary.VB6Label
  Public WithEvents Label29 As VBLibrary.VB6Label
  Public WithEvents Label28 As VBLibrary.VB6Label
  Public WithEvents Label25 As VBLibrary.VB6Label
  Public WithEvents Label24 As VBLibrary.VB6Label
  Public WithEvents Label23 As VBLibrary.VB6Label
  Public WithEvents lbCEI As VBLibrary.VB6Label
  Public WithEvents lbCGC As VBLibrary.VB6Label
  Public WithEvents Label22 As VBLibrary.VB6Label
  Public WithEvents Label11 As VBLibrary.VB6Label
  Public WithEvents SSTab1_TabPage1 As System.Windows.Forms.TabPage
  Public WithEvents Label9 As VBLibrary.VB6Label
  Public WithEvents Label10 As VBLibrary.VB6Label
  Public WithEvents Label21 As VBLibrary.VB6Label
  Public WithEvents Label18 As VBLibrary.VB6Label
  Public WithEvents Label17 As VBLibrary.VB6Label
  Public WithEvents Label16 As VBLibrary.VB6Label
  Public WithEvents Label15 As VBLibrary.VB6Label
  Public WithEvents Label14 As VBLibrary.VB6Label
  Public WithEvents Label13 As VBLibrary.VB6Label
  Public WithEvents Label4 As VBLibrary.VB6Label
  Public WithEvents Label3 As VBLibrary.VB6Label
  Public WithEvents Label26 As VBLibrary.VB6Label
  Public WithEvents Label27 As VBLibrary.VB6Label
  Public WithEvents txeCEP As VBLibrary.VB6MaskEdBox
  Public WithEvents txEMail As VBLibrary.VB6TextBox
  Public WithEvents txInternet As VBLibrary.VB6TextBox
  Public WithEvents txFax As VBLibrary.VB6TextBox
  Public WithEvents txTel As VBLibrary.VB6TextBox
  Public WithEvents txUF As VBLibrary.VB6TextBox
  Public WithEvents txMunic As VBLibrary.VB6TextBox
  Public WithEvents txBairro As VBLibrary.VB6TextBox
  Public WithEvents txCompl As VBLibrary.VB6TextBox
  Public WithEvents txNro As VBLibrary.VB6TextBox
  Public WithEvents txRua As VBLibrary.VB6TextBox
  Public WithEvents cmdPlist_003 As VBLibrary.VB6CommandButton
  Public WithEvents txContato As VBLibrary.VB6TextBox
  Public WithEvents txRamal As VBLibrary.VB6TextBox
  Public WithEvents SSTab1_TabPage2 As System.Windows.Forms.TabPage
  Public WithEvents Frame4 As VBLibrary.VB6Frame
  Public WithEvents cmdExcEquip As VBLibrary.VB6CommandButton
  Public WithEvents cmdIncEquip As VBLibrary.VB6CommandButton
  Public WithEvents lstEquip As VBLibrary.VB6ListBox
  Public WithEvents PL1 As CRPLst80.PL
  Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
  Public WithEvents Label2 As VBLibrary.VB6Label
  Public WithEvents Label1 As VBLibrary.VB6Label

  <System.Diagnostics.DebuggerStepThrough()> _
  Private Sub InitializeComponent()
    Me.components = New System.ComponentModel.Container()
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f76FabrEquipEdita))
    Me.Picture1 = New VBLibrary.VB6PictureBox()
    Me.Label32 = New VBLibrary.VB6Label()
    Me.Label33 = New VBLibrary.VB6Label()
    Me.cmdIncProx = New VBLibrary.VB6CommandButton()
    Me.txNome = New VBLibrary.VB6TextBox()
    Me.txCodFabricante = New VBLibrary.VB6TextBox()
    Me.SSTab1 = New VBLibrary.VB6SSTab()
    Me.SSTab1_TabPage0 = New System.Windows.Forms.TabPage()
    Me.txNroCRI = New VBLibrary.VB6TextBox()
    Me.txNroCRF = New VBLibrary.VB6TextBox()
    Me.txNomeFantasia = New VBLibrary.VB6TextBox()
    Me.Frame3 = New VBLibrary.VB6Frame()
    Me.opTpEmp_000 = New VBLibrary.VB6OptionButton()
    Me.opTpEmp_001 = New VBLibrary.VB6OptionButton()
    Me.txObservacao = New VBLibrary.VB6TextBox()
    Me.txeInscrMun = New VBLibrary.VB6MaskEdBox()
    Me.txeCPF = New VBLibrary.VB6MaskEdBox()
    Me.txeInscrEst = New VBLibrary.VB6MaskEdBox()
    Me.txeCEI = New VBLibrary.VB6MaskEdBox()
    Me.txeValidadeCRF = New VBLibrary.VB6MaskEdBox()
    Me.txeValidadeCRI = New VBLibrary.VB6MaskEdBox()
    Me.txeCGC = New VBLibrary.VB6MaskEdBox()
    Me.Label31 = New VBLibrary.VB6Label()
    Me.Label30 = New VBLibrary.VB6Label()
    Me.Label29 = New VBLibrary.VB6Label()
    Me.Label28 = New VBLibrary.VB6Label()
    Me.Label25 = New VBLibrary.VB6Label()
    Me.Label24 = New VBLibrary.VB6Label()
    Me.Label23 = New VBLibrary.VB6Label()
    Me.lbCEI = New VBLibrary.VB6Label()
    Me.lbCGC = New VBLibrary.VB6Label()
    Me.Label22 = New VBLibrary.VB6Label()
    Me.Label11 = New VBLibrary.VB6Label()
    Me.SSTab1_TabPage1 = New System.Windows.Forms.TabPage()
    Me.Label9 = New VBLibrary.VB6Label()
    Me.Label10 = New VBLibrary.VB6Label()
    Me.Label26 = New VBLibrary.VB6Label()
    Me.txeCEP = New VBLibrary.VB6MaskEdBox()
    Me.txEMail = New VBLibrary.VB6TextBox()
    Me.txInternet = New VBLibrary.VB6TextBox()
    Me.txFax = New VBLibrary.VB6TextBox()
    Me.txTel = New VBLibrary.VB6TextBox()
    Me.txUF = New VBLibrary.VB6TextBox()
    Me.txMunic = New VBLibrary.VB6TextBox()
    Me.txBairro = New VBLibrary.VB6TextBox()
    Me.txCompl = New VBLibrary.VB6TextBox()
    Me.txNro = New VBLibrary.VB6TextBox()
    Me.txRua = New VBLibrary.VB6TextBox()
    Me.cmdPlist_003 = New VBLibrary.VB6CommandButton()
    Me.txContato = New VBLibrary.VB6TextBox()
    Me.txRamal = New VBLibrary.VB6TextBox()
    Me.Label21 = New VBLibrary.VB6Label()
    Me.Label18 = New VBLibrary.VB6Label()
    Me.Label17 = New VBLibrary.VB6Label()
    Me.Label16 = New VBLibrary.VB6Label()
    Me.Label15 = New VBLibrary.VB6Label()
    Me.Label14 = New VBLibrary.VB6Label()
    Me.Label13 = New VBLibrary.VB6Label()
    Me.Label4 = New VBLibrary.VB6Label()
    Me.Label3 = New VBLibrary.VB6Label()
    Me.Label27 = New VBLibrary.VB6Label()
    Me.SSTab1_TabPage2 = New System.Windows.Forms.TabPage()
    Me.Frame4 = New VBLibrary.VB6Frame()
    Me.cmdExcEquip = New VBLibrary.VB6CommandButton()
    Me.cmdIncEquip = New VBLibrary.VB6CommandButton()
    Me.lstEquip = New VBLibrary.VB6ListBox()
    Me.PL1 = New CRPLst80.PL()
    Me.CRTBAR1 = New CRToolBar80.CRTBAR()
    Me.Label2 = New VBLibrary.VB6Label()
    Me.Label1 = New VBLibrary.VB6Label()
    CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.Picture1.SuspendLayout()
    CType(Me.SSTab1, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.SSTab1.SuspendLayout()
    Me.SSTab1_TabPage0.SuspendLayout()
    Me.Frame3.SuspendLayout()
    Me.SSTab1_TabPage1.SuspendLayout()
    Me.SSTab1_TabPage2.SuspendLayout()
    Me.Frame4.SuspendLayout()
    CType(Me.PL1, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.SuspendLayout()
    '
    'Picture1
    '
    Me.Picture1.AutoRedraw = True
    Me.Picture1.AutoSize = True
    Me.Picture1.BackColor = System.Drawing.SystemColors.Window
    Me.Picture1.BorderStyle = 1
    Me.Picture1.Controls.Add(Me.Label32)
    Me.Picture1.Controls.Add(Me.Label33)
    Me.Picture1.Dock = System.Windows.Forms.DockStyle.Top
    Me.Picture1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Picture1.Location = New System.Drawing.Point(0, 0)
    Me.Picture1.Name = "Picture1"
    Me.Picture1.Size = New System.Drawing.Size(573, 49)
    Me.Picture1.TabIndex = 82
    '
    'Label32
    '
    Me.Label32.AutoSize = True
    Me.Label32.BackColor = System.Drawing.SystemColors.Control
    Me.Label32.BackStyle = 0
    Me.Label32.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label32.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label32.Location = New System.Drawing.Point(8, 4)
    Me.Label32.Name = "Label32"
    Me.Label32.Size = New System.Drawing.Size(302, 13)
    Me.Label32.TabIndex = 83
    Me.Label32.Text = "Manutenção Cadastro de Fabricantes/Fornecedores"
    '
    'Label33
    '
    Me.Label33.AutoSize = True
    Me.Label33.BackColor = System.Drawing.SystemColors.Control
    Me.Label33.BackStyle = 0
    Me.Label33.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label33.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label33.Location = New System.Drawing.Point(24, 24)
    Me.Label33.Name = "Label33"
    Me.Label33.Size = New System.Drawing.Size(323, 13)
    Me.Label33.TabIndex = 84
    Me.Label33.Text = "Edição do cadastro de fabricantes/fornecedores de equipamentos."
    '
    'cmdIncProx
    '
    Me.cmdIncProx.BackColor = System.Drawing.SystemColors.Control
    Me.cmdIncProx.Enabled = False
    Me.cmdIncProx.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.cmdIncProx.ForeColor = System.Drawing.SystemColors.ControlText
    Me.cmdIncProx.Location = New System.Drawing.Point(463, 388)
    Me.cmdIncProx.Name = "cmdIncProx"
    Me.cmdIncProx.Size = New System.Drawing.Size(98, 22)
    Me.cmdIncProx.TabIndex = 81
    Me.cmdIncProx.Text = "&Inclui Próximo"
    Me.cmdIncProx.UseVisualStyleBackColor = False
    '
    'txNome
    '
    Me.txNome.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.txNome.Location = New System.Drawing.Point(108, 108)
    Me.txNome.MaxLength = 70
    Me.txNome.Name = "txNome"
    Me.txNome.Size = New System.Drawing.Size(452, 20)
    Me.txNome.TabIndex = 1
    '
    'txCodFabricante
    '
    Me.txCodFabricante.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.txCodFabricante.Location = New System.Drawing.Point(8, 108)
    Me.txCodFabricante.MaxLength = 10
    Me.txCodFabricante.Name = "txCodFabricante"
    Me.txCodFabricante.Size = New System.Drawing.Size(85, 20)
    Me.txCodFabricante.TabIndex = 0
    '
    'SSTab1
    '
    Me.SSTab1.Controls.Add(Me.SSTab1_TabPage0)
    Me.SSTab1.Controls.Add(Me.SSTab1_TabPage1)
    Me.SSTab1.Controls.Add(Me.SSTab1_TabPage2)
    Me.SSTab1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.SSTab1.ItemSize = New System.Drawing.Size(62, 20)
    Me.SSTab1.Location = New System.Drawing.Point(12, 136)
    Me.SSTab1.Multiline = True
    Me.SSTab1.Name = "SSTab1"
    Me.SSTab1.SelectedIndex = 0
    Me.SSTab1.ShowToolTips = True
    Me.SSTab1.Size = New System.Drawing.Size(552, 248)
    Me.SSTab1.SizeMode = System.Windows.Forms.TabSizeMode.FillToRight
    Me.SSTab1.Tab = 0
    Me.SSTab1.TabCaptionAlignment = System.Drawing.StringAlignment.Center
    Me.SSTab1.TabIndex = 29
    Me.SSTab1.TabMaxWidth = 0.0!
    '
    'SSTab1_TabPage0
    '
    Me.SSTab1_TabPage0.BackColor = System.Drawing.SystemColors.Control
    Me.SSTab1_TabPage0.Controls.Add(Me.txNroCRI)
    Me.SSTab1_TabPage0.Controls.Add(Me.txNroCRF)
    Me.SSTab1_TabPage0.Controls.Add(Me.txNomeFantasia)
    Me.SSTab1_TabPage0.Controls.Add(Me.Frame3)
    Me.SSTab1_TabPage0.Controls.Add(Me.txObservacao)
    Me.SSTab1_TabPage0.Controls.Add(Me.txeInscrMun)
    Me.SSTab1_TabPage0.Controls.Add(Me.txeCPF)
    Me.SSTab1_TabPage0.Controls.Add(Me.txeInscrEst)
    Me.SSTab1_TabPage0.Controls.Add(Me.txeCEI)
    Me.SSTab1_TabPage0.Controls.Add(Me.txeValidadeCRF)
    Me.SSTab1_TabPage0.Controls.Add(Me.txeValidadeCRI)
    Me.SSTab1_TabPage0.Controls.Add(Me.txeCGC)
    Me.SSTab1_TabPage0.Controls.Add(Me.Label31)
    Me.SSTab1_TabPage0.Controls.Add(Me.Label30)
    Me.SSTab1_TabPage0.Controls.Add(Me.Label29)
    Me.SSTab1_TabPage0.Controls.Add(Me.Label28)
    Me.SSTab1_TabPage0.Controls.Add(Me.Label25)
    Me.SSTab1_TabPage0.Controls.Add(Me.Label24)
    Me.SSTab1_TabPage0.Controls.Add(Me.Label23)
    Me.SSTab1_TabPage0.Controls.Add(Me.lbCEI)
    Me.SSTab1_TabPage0.Controls.Add(Me.lbCGC)
    Me.SSTab1_TabPage0.Controls.Add(Me.Label22)
    Me.SSTab1_TabPage0.Controls.Add(Me.Label11)
    Me.SSTab1_TabPage0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.SSTab1_TabPage0.Location = New System.Drawing.Point(4, 24)
    Me.SSTab1_TabPage0.Name = "SSTab1_TabPage0"
    Me.SSTab1_TabPage0.Size = New System.Drawing.Size(544, 220)
    Me.SSTab1_TabPage0.TabIndex = 0
    Me.SSTab1_TabPage0.Text = "Identificação"
    '
    'txNroCRI
    '
    Me.txNroCRI.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.txNroCRI.Location = New System.Drawing.Point(287, 120)
    Me.txNroCRI.MaxLength = 20
    Me.txNroCRI.Name = "txNroCRI"
    Me.txNroCRI.Size = New System.Drawing.Size(145, 20)
    Me.txNroCRI.TabIndex = 11
    '
    'txNroCRF
    '
    Me.txNroCRF.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.txNroCRF.Location = New System.Drawing.Point(8, 120)
    Me.txNroCRF.MaxLength = 20
    Me.txNroCRF.Name = "txNroCRF"
    Me.txNroCRF.Size = New System.Drawing.Size(129, 20)
    Me.txNroCRF.TabIndex = 9
    '
    'txNomeFantasia
    '
    Me.txNomeFantasia.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.txNomeFantasia.Location = New System.Drawing.Point(216, 32)
    Me.txNomeFantasia.MaxLength = 40
    Me.txNomeFantasia.Name = "txNomeFantasia"
    Me.txNomeFantasia.Size = New System.Drawing.Size(319, 20)
    Me.txNomeFantasia.TabIndex = 4
    '
    'Frame3
    '
    Me.Frame3.BackColor = System.Drawing.SystemColors.Control
    Me.Frame3.Controls.Add(Me.opTpEmp_000)
    Me.Frame3.Controls.Add(Me.opTpEmp_001)
    Me.Frame3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Frame3.Location = New System.Drawing.Point(8, 8)
    Me.Frame3.Name = "Frame3"
    Me.Frame3.Size = New System.Drawing.Size(189, 41)
    Me.Frame3.TabIndex = 63
    Me.Frame3.TabStop = False
    Me.Frame3.Text = "Tipo de Empresa"
    '
    'opTpEmp_000
    '
    Me.opTpEmp_000.BackColor = System.Drawing.SystemColors.Control
    Me.opTpEmp_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.opTpEmp_000.ForeColor = System.Drawing.SystemColors.ControlText
    Me.opTpEmp_000.Location = New System.Drawing.Point(28, 20)
    Me.opTpEmp_000.Name = "opTpEmp_000"
    Me.opTpEmp_000.Size = New System.Drawing.Size(63, 15)
    Me.opTpEmp_000.TabIndex = 2
    Me.opTpEmp_000.TabStop = True
    Me.opTpEmp_000.Text = "CNPJ"
    Me.opTpEmp_000.UseVisualStyleBackColor = False
    '
    'opTpEmp_001
    '
    Me.opTpEmp_001.BackColor = System.Drawing.SystemColors.Control
    Me.opTpEmp_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.opTpEmp_001.ForeColor = System.Drawing.SystemColors.ControlText
    Me.opTpEmp_001.Location = New System.Drawing.Point(108, 20)
    Me.opTpEmp_001.Name = "opTpEmp_001"
    Me.opTpEmp_001.Size = New System.Drawing.Size(43, 15)
    Me.opTpEmp_001.TabIndex = 3
    Me.opTpEmp_001.TabStop = True
    Me.opTpEmp_001.Text = "CEI"
    Me.opTpEmp_001.UseVisualStyleBackColor = False
    '
    'txObservacao
    '
    Me.txObservacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.txObservacao.Location = New System.Drawing.Point(8, 160)
    Me.txObservacao.MaxLength = 990
    Me.txObservacao.Multiline = True
    Me.txObservacao.Name = "txObservacao"
    Me.txObservacao.ScrollBars = 2
    Me.txObservacao.Size = New System.Drawing.Size(529, 53)
    Me.txObservacao.TabIndex = 13
    '
    'txeInscrMun
    '
    Me.txeInscrMun.AllowPromptAsInput = False
    Me.txeInscrMun.ClipMode = 1
    Me.txeInscrMun.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
    Me.txeInscrMun.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.txeInscrMun.HidePromptOnLeave = True
    Me.txeInscrMun.Location = New System.Drawing.Point(368, 78)
    Me.txeInscrMun.Name = "txeInscrMun"
    Me.txeInscrMun.ResetOnPrompt = False
    Me.txeInscrMun.ResetOnSpace = False
    Me.txeInscrMun.Size = New System.Drawing.Size(167, 20)
    Me.txeInscrMun.TabIndex = 8
    Me.txeInscrMun.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
    '
    'txeCPF
    '
    Me.txeCPF.AllowPromptAsInput = False
    Me.txeCPF.ClipMode = 1
    Me.txeCPF.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
    Me.txeCPF.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.txeCPF.HidePromptOnLeave = True
    Me.txeCPF.Location = New System.Drawing.Point(368, 56)
    Me.txeCPF.Name = "txeCPF"
    Me.txeCPF.ResetOnPrompt = False
    Me.txeCPF.ResetOnSpace = False
    Me.txeCPF.Size = New System.Drawing.Size(167, 20)
    Me.txeCPF.TabIndex = 6
    Me.txeCPF.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
    '
    'txeInscrEst
    '
    Me.txeInscrEst.AllowPromptAsInput = False
    Me.txeInscrEst.ClipMode = 1
    Me.txeInscrEst.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
    Me.txeInscrEst.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.txeInscrEst.HidePromptOnLeave = True
    Me.txeInscrEst.Location = New System.Drawing.Point(88, 80)
    Me.txeInscrEst.Name = "txeInscrEst"
    Me.txeInscrEst.ResetOnPrompt = False
    Me.txeInscrEst.ResetOnSpace = False
    Me.txeInscrEst.Size = New System.Drawing.Size(167, 20)
    Me.txeInscrEst.TabIndex = 7
    Me.txeInscrEst.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
    '
    'txeCEI
    '
    Me.txeCEI.AllowPromptAsInput = False
    Me.txeCEI.ClipMode = 1
    Me.txeCEI.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
    Me.txeCEI.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.txeCEI.HidePromptOnLeave = True
    Me.txeCEI.Location = New System.Drawing.Point(88, 56)
    Me.txeCEI.Name = "txeCEI"
    Me.txeCEI.ResetOnPrompt = False
    Me.txeCEI.ResetOnSpace = False
    Me.txeCEI.Size = New System.Drawing.Size(167, 20)
    Me.txeCEI.TabIndex = 5
    Me.txeCEI.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
    '
    'txeValidadeCRF
    '
    Me.txeValidadeCRF.AllowPromptAsInput = False
    Me.txeValidadeCRF.ClipMode = 1
    Me.txeValidadeCRF.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
    Me.txeValidadeCRF.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.txeValidadeCRF.HidePromptOnLeave = True
    Me.txeValidadeCRF.Location = New System.Drawing.Point(175, 120)
    Me.txeValidadeCRF.Mask = "##/##/####"
    Me.txeValidadeCRF.Name = "txeValidadeCRF"
    Me.txeValidadeCRF.ResetOnPrompt = False
    Me.txeValidadeCRF.ResetOnSpace = False
    Me.txeValidadeCRF.Size = New System.Drawing.Size(81, 20)
    Me.txeValidadeCRF.TabIndex = 10
    Me.txeValidadeCRF.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
    '
    'txeValidadeCRI
    '
    Me.txeValidadeCRI.AllowPromptAsInput = False
    Me.txeValidadeCRI.ClipMode = 1
    Me.txeValidadeCRI.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
    Me.txeValidadeCRI.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.txeValidadeCRI.HidePromptOnLeave = True
    Me.txeValidadeCRI.Location = New System.Drawing.Point(458, 120)
    Me.txeValidadeCRI.Mask = "##/##/####"
    Me.txeValidadeCRI.Name = "txeValidadeCRI"
    Me.txeValidadeCRI.ResetOnPrompt = False
    Me.txeValidadeCRI.ResetOnSpace = False
    Me.txeValidadeCRI.Size = New System.Drawing.Size(77, 20)
    Me.txeValidadeCRI.TabIndex = 12
    Me.txeValidadeCRI.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
    '
    'txeCGC
    '
    Me.txeCGC.AllowPromptAsInput = False
    Me.txeCGC.ClipMode = 1
    Me.txeCGC.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
    Me.txeCGC.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.txeCGC.HidePromptOnLeave = True
    Me.txeCGC.Location = New System.Drawing.Point(88, 56)
    Me.txeCGC.Name = "txeCGC"
    Me.txeCGC.ResetOnPrompt = False
    Me.txeCGC.ResetOnSpace = False
    Me.txeCGC.Size = New System.Drawing.Size(167, 20)
    Me.txeCGC.TabIndex = 72
    Me.txeCGC.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
    '
    'Label31
    '
    Me.Label31.AutoSize = True
    Me.Label31.BackColor = System.Drawing.SystemColors.Control
    Me.Label31.BackStyle = 0
    Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label31.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label31.Location = New System.Drawing.Point(456, 104)
    Me.Label31.Name = "Label31"
    Me.Label31.Size = New System.Drawing.Size(69, 13)
    Me.Label31.TabIndex = 76
    Me.Label31.Text = "Validade CRI"
    '
    'Label30
    '
    Me.Label30.AutoSize = True
    Me.Label30.BackColor = System.Drawing.SystemColors.Control
    Me.Label30.BackStyle = 0
    Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label30.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label30.Location = New System.Drawing.Point(172, 104)
    Me.Label30.Name = "Label30"
    Me.Label30.Size = New System.Drawing.Size(72, 13)
    Me.Label30.TabIndex = 75
    Me.Label30.Text = "Validade CRF"
    '
    'Label29
    '
    Me.Label29.AutoSize = True
    Me.Label29.BackColor = System.Drawing.SystemColors.Control
    Me.Label29.BackStyle = 0
    Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label29.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label29.Location = New System.Drawing.Point(284, 104)
    Me.Label29.Name = "Label29"
    Me.Label29.Size = New System.Drawing.Size(123, 13)
    Me.Label29.TabIndex = 74
    Me.Label29.Text = "Registro Importador(CRI)"
    '
    'Label28
    '
    Me.Label28.AutoSize = True
    Me.Label28.BackColor = System.Drawing.SystemColors.Control
    Me.Label28.BackStyle = 0
    Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label28.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label28.Location = New System.Drawing.Point(5, 104)
    Me.Label28.Name = "Label28"
    Me.Label28.Size = New System.Drawing.Size(129, 13)
    Me.Label28.TabIndex = 73
    Me.Label28.Text = "Registro Fabricante (CRF)"
    '
    'Label25
    '
    Me.Label25.AutoSize = True
    Me.Label25.BackColor = System.Drawing.SystemColors.Control
    Me.Label25.BackStyle = 0
    Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label25.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label25.Location = New System.Drawing.Point(338, 59)
    Me.Label25.Name = "Label25"
    Me.Label25.Size = New System.Drawing.Size(27, 13)
    Me.Label25.TabIndex = 67
    Me.Label25.Text = "CPF"
    '
    'Label24
    '
    Me.Label24.AutoSize = True
    Me.Label24.BackColor = System.Drawing.SystemColors.Control
    Me.Label24.BackStyle = 0
    Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label24.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label24.Location = New System.Drawing.Point(5, 83)
    Me.Label24.Name = "Label24"
    Me.Label24.Size = New System.Drawing.Size(77, 13)
    Me.Label24.TabIndex = 66
    Me.Label24.Text = "Inscr. Estadual"
    '
    'Label23
    '
    Me.Label23.AutoSize = True
    Me.Label23.BackColor = System.Drawing.SystemColors.Control
    Me.Label23.BackStyle = 0
    Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label23.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label23.Location = New System.Drawing.Point(284, 81)
    Me.Label23.Name = "Label23"
    Me.Label23.Size = New System.Drawing.Size(81, 13)
    Me.Label23.TabIndex = 65
    Me.Label23.Text = "Inscr. Municipal"
    '
    'lbCEI
    '
    Me.lbCEI.Appearance = 0
    Me.lbCEI.BackColor = System.Drawing.SystemColors.Window
    Me.lbCEI.BackStyle = 0
    Me.lbCEI.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lbCEI.ForeColor = System.Drawing.SystemColors.WindowText
    Me.lbCEI.Location = New System.Drawing.Point(57, 59)
    Me.lbCEI.Name = "lbCEI"
    Me.lbCEI.Size = New System.Drawing.Size(28, 13)
    Me.lbCEI.TabIndex = 69
    Me.lbCEI.Text = "CEI"
    '
    'lbCGC
    '
    Me.lbCGC.AutoSize = True
    Me.lbCGC.BackColor = System.Drawing.SystemColors.Control
    Me.lbCGC.BackStyle = 0
    Me.lbCGC.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lbCGC.ForeColor = System.Drawing.SystemColors.ControlText
    Me.lbCGC.Location = New System.Drawing.Point(51, 59)
    Me.lbCGC.Name = "lbCGC"
    Me.lbCGC.Size = New System.Drawing.Size(34, 13)
    Me.lbCGC.TabIndex = 68
    Me.lbCGC.Text = "CNPJ"
    '
    'Label22
    '
    Me.Label22.AutoSize = True
    Me.Label22.BackColor = System.Drawing.SystemColors.Control
    Me.Label22.BackStyle = 0
    Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label22.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label22.Location = New System.Drawing.Point(213, 16)
    Me.Label22.Name = "Label22"
    Me.Label22.Size = New System.Drawing.Size(93, 13)
    Me.Label22.TabIndex = 64
    Me.Label22.Text = "Nome de Fantasia"
    '
    'Label11
    '
    Me.Label11.AutoSize = True
    Me.Label11.BackColor = System.Drawing.SystemColors.Control
    Me.Label11.BackStyle = 0
    Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label11.Location = New System.Drawing.Point(5, 144)
    Me.Label11.Name = "Label11"
    Me.Label11.Size = New System.Drawing.Size(65, 13)
    Me.Label11.TabIndex = 50
    Me.Label11.Text = "Observação"
    '
    'SSTab1_TabPage1
    '
    Me.SSTab1_TabPage1.BackColor = System.Drawing.SystemColors.Control
    Me.SSTab1_TabPage1.Controls.Add(Me.Label9)
    Me.SSTab1_TabPage1.Controls.Add(Me.Label10)
    Me.SSTab1_TabPage1.Controls.Add(Me.Label26)
    Me.SSTab1_TabPage1.Controls.Add(Me.txeCEP)
    Me.SSTab1_TabPage1.Controls.Add(Me.txEMail)
    Me.SSTab1_TabPage1.Controls.Add(Me.txInternet)
    Me.SSTab1_TabPage1.Controls.Add(Me.txFax)
    Me.SSTab1_TabPage1.Controls.Add(Me.txTel)
    Me.SSTab1_TabPage1.Controls.Add(Me.txUF)
    Me.SSTab1_TabPage1.Controls.Add(Me.txMunic)
    Me.SSTab1_TabPage1.Controls.Add(Me.txBairro)
    Me.SSTab1_TabPage1.Controls.Add(Me.txCompl)
    Me.SSTab1_TabPage1.Controls.Add(Me.txNro)
    Me.SSTab1_TabPage1.Controls.Add(Me.txRua)
    Me.SSTab1_TabPage1.Controls.Add(Me.cmdPlist_003)
    Me.SSTab1_TabPage1.Controls.Add(Me.txContato)
    Me.SSTab1_TabPage1.Controls.Add(Me.txRamal)
    Me.SSTab1_TabPage1.Controls.Add(Me.Label21)
    Me.SSTab1_TabPage1.Controls.Add(Me.Label18)
    Me.SSTab1_TabPage1.Controls.Add(Me.Label17)
    Me.SSTab1_TabPage1.Controls.Add(Me.Label16)
    Me.SSTab1_TabPage1.Controls.Add(Me.Label15)
    Me.SSTab1_TabPage1.Controls.Add(Me.Label14)
    Me.SSTab1_TabPage1.Controls.Add(Me.Label13)
    Me.SSTab1_TabPage1.Controls.Add(Me.Label4)
    Me.SSTab1_TabPage1.Controls.Add(Me.Label3)
    Me.SSTab1_TabPage1.Controls.Add(Me.Label27)
    Me.SSTab1_TabPage1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.SSTab1_TabPage1.Location = New System.Drawing.Point(4, 24)
    Me.SSTab1_TabPage1.Name = "SSTab1_TabPage1"
    Me.SSTab1_TabPage1.Size = New System.Drawing.Size(544, 220)
    Me.SSTab1_TabPage1.TabIndex = 1
    Me.SSTab1_TabPage1.Text = "Endereço"
    '
    'Label9
    '
    Me.Label9.AutoSize = True
    Me.Label9.BackColor = System.Drawing.SystemColors.Control
    Me.Label9.BackStyle = 0
    Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label9.Location = New System.Drawing.Point(17, 167)
    Me.Label9.Name = "Label9"
    Me.Label9.Size = New System.Drawing.Size(36, 13)
    Me.Label9.TabIndex = 51
    Me.Label9.Text = "E-Mail"
    '
    'Label10
    '
    Me.Label10.AutoSize = True
    Me.Label10.BackColor = System.Drawing.SystemColors.Control
    Me.Label10.BackStyle = 0
    Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label10.Location = New System.Drawing.Point(10, 195)
    Me.Label10.Name = "Label10"
    Me.Label10.Size = New System.Drawing.Size(43, 13)
    Me.Label10.TabIndex = 52
    Me.Label10.Text = "Internet"
    '
    'Label26
    '
    Me.Label26.AutoSize = True
    Me.Label26.BackColor = System.Drawing.SystemColors.Control
    Me.Label26.BackStyle = 0
    Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label26.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label26.Location = New System.Drawing.Point(9, 139)
    Me.Label26.Name = "Label26"
    Me.Label26.Size = New System.Drawing.Size(44, 13)
    Me.Label26.TabIndex = 70
    Me.Label26.Text = "Contato"
    '
    'txeCEP
    '
    Me.txeCEP.ClipMode = 1
    Me.txeCEP.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
    Me.txeCEP.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.txeCEP.Format = "0000#-###"
    Me.txeCEP.HidePromptOnLeave = True
    Me.txeCEP.Location = New System.Drawing.Point(12, 104)
    Me.txeCEP.Name = "txeCEP"
    Me.txeCEP.ResetOnPrompt = False
    Me.txeCEP.ResetOnSpace = False
    Me.txeCEP.Size = New System.Drawing.Size(101, 20)
    Me.txeCEP.TabIndex = 20
    Me.txeCEP.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
    '
    'txEMail
    '
    Me.txEMail.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.txEMail.Location = New System.Drawing.Point(56, 164)
    Me.txEMail.MaxLength = 60
    Me.txEMail.Name = "txEMail"
    Me.txEMail.Size = New System.Drawing.Size(365, 20)
    Me.txEMail.TabIndex = 25
    '
    'txInternet
    '
    Me.txInternet.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.txInternet.Location = New System.Drawing.Point(56, 192)
    Me.txInternet.MaxLength = 60
    Me.txInternet.Name = "txInternet"
    Me.txInternet.Size = New System.Drawing.Size(365, 20)
    Me.txInternet.TabIndex = 26
    '
    'txFax
    '
    Me.txFax.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.txFax.Location = New System.Drawing.Point(388, 104)
    Me.txFax.MaxLength = 20
    Me.txFax.Name = "txFax"
    Me.txFax.Size = New System.Drawing.Size(121, 20)
    Me.txFax.TabIndex = 23
    '
    'txTel
    '
    Me.txTel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.txTel.Location = New System.Drawing.Point(140, 104)
    Me.txTel.MaxLength = 20
    Me.txTel.Name = "txTel"
    Me.txTel.Size = New System.Drawing.Size(117, 20)
    Me.txTel.TabIndex = 21
    '
    'txUF
    '
    Me.txUF.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.txUF.Location = New System.Drawing.Point(456, 64)
    Me.txUF.MaxLength = 2
    Me.txUF.Name = "txUF"
    Me.txUF.Size = New System.Drawing.Size(33, 20)
    Me.txUF.TabIndex = 19
    '
    'txMunic
    '
    Me.txMunic.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.txMunic.Location = New System.Drawing.Point(236, 64)
    Me.txMunic.MaxLength = 30
    Me.txMunic.Name = "txMunic"
    Me.txMunic.Size = New System.Drawing.Size(213, 20)
    Me.txMunic.TabIndex = 18
    '
    'txBairro
    '
    Me.txBairro.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.txBairro.Location = New System.Drawing.Point(12, 64)
    Me.txBairro.MaxLength = 30
    Me.txBairro.Name = "txBairro"
    Me.txBairro.Size = New System.Drawing.Size(217, 20)
    Me.txBairro.TabIndex = 17
    '
    'txCompl
    '
    Me.txCompl.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.txCompl.Location = New System.Drawing.Point(408, 24)
    Me.txCompl.MaxLength = 20
    Me.txCompl.Name = "txCompl"
    Me.txCompl.Size = New System.Drawing.Size(105, 20)
    Me.txCompl.TabIndex = 16
    '
    'txNro
    '
    Me.txNro.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.txNro.Location = New System.Drawing.Point(328, 24)
    Me.txNro.MaxLength = 10
    Me.txNro.Name = "txNro"
    Me.txNro.Size = New System.Drawing.Size(73, 20)
    Me.txNro.TabIndex = 15
    '
    'txRua
    '
    Me.txRua.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.txRua.Location = New System.Drawing.Point(12, 24)
    Me.txRua.MaxLength = 70
    Me.txRua.Name = "txRua"
    Me.txRua.Size = New System.Drawing.Size(309, 20)
    Me.txRua.TabIndex = 14
    '
    'cmdPlist_003
    '
    Me.cmdPlist_003.BackColor = System.Drawing.SystemColors.Control
    Me.cmdPlist_003.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.cmdPlist_003.ForeColor = System.Drawing.SystemColors.ControlText
    Me.cmdPlist_003.Location = New System.Drawing.Point(492, 63)
    Me.cmdPlist_003.Name = "cmdPlist_003"
    Me.cmdPlist_003.Picture = CType(resources.GetObject("cmdPlist_003.Picture"), System.Drawing.Image)
    Me.cmdPlist_003.Size = New System.Drawing.Size(24, 22)
    Me.cmdPlist_003.TabIndex = 30
    Me.cmdPlist_003.Text = "..."
    Me.cmdPlist_003.UseVisualStyleBackColor = False
    '
    'txContato
    '
    Me.txContato.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.txContato.Location = New System.Drawing.Point(56, 136)
    Me.txContato.MaxLength = 40
    Me.txContato.Name = "txContato"
    Me.txContato.Size = New System.Drawing.Size(365, 20)
    Me.txContato.TabIndex = 24
    '
    'txRamal
    '
    Me.txRamal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.txRamal.Location = New System.Drawing.Point(284, 104)
    Me.txRamal.MaxLength = 10
    Me.txRamal.Name = "txRamal"
    Me.txRamal.Size = New System.Drawing.Size(75, 20)
    Me.txRamal.TabIndex = 22
    Me.txRamal.Text = " "
    '
    'Label21
    '
    Me.Label21.AutoSize = True
    Me.Label21.BackColor = System.Drawing.SystemColors.Control
    Me.Label21.BackStyle = 0
    Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label21.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label21.Location = New System.Drawing.Point(9, 88)
    Me.Label21.Name = "Label21"
    Me.Label21.Size = New System.Drawing.Size(28, 13)
    Me.Label21.TabIndex = 53
    Me.Label21.Text = "CEP"
    '
    'Label18
    '
    Me.Label18.AutoSize = True
    Me.Label18.BackColor = System.Drawing.SystemColors.Control
    Me.Label18.BackStyle = 0
    Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label18.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label18.Location = New System.Drawing.Point(385, 88)
    Me.Label18.Name = "Label18"
    Me.Label18.Size = New System.Drawing.Size(24, 13)
    Me.Label18.TabIndex = 54
    Me.Label18.Text = "Fax"
    '
    'Label17
    '
    Me.Label17.AutoSize = True
    Me.Label17.BackColor = System.Drawing.SystemColors.Control
    Me.Label17.BackStyle = 0
    Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label17.Location = New System.Drawing.Point(137, 88)
    Me.Label17.Name = "Label17"
    Me.Label17.Size = New System.Drawing.Size(49, 13)
    Me.Label17.TabIndex = 55
    Me.Label17.Text = "Telefone"
    '
    'Label16
    '
    Me.Label16.Appearance = 0
    Me.Label16.AutoSize = True
    Me.Label16.BackColor = System.Drawing.SystemColors.Window
    Me.Label16.BackStyle = 0
    Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label16.ForeColor = System.Drawing.SystemColors.WindowText
    Me.Label16.Location = New System.Drawing.Point(453, 48)
    Me.Label16.Name = "Label16"
    Me.Label16.Size = New System.Drawing.Size(40, 13)
    Me.Label16.TabIndex = 56
    Me.Label16.Text = "Estado"
    '
    'Label15
    '
    Me.Label15.AutoSize = True
    Me.Label15.BackColor = System.Drawing.SystemColors.Control
    Me.Label15.BackStyle = 0
    Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label15.Location = New System.Drawing.Point(233, 48)
    Me.Label15.Name = "Label15"
    Me.Label15.Size = New System.Drawing.Size(54, 13)
    Me.Label15.TabIndex = 57
    Me.Label15.Text = "Município"
    '
    'Label14
    '
    Me.Label14.AutoSize = True
    Me.Label14.BackColor = System.Drawing.SystemColors.Control
    Me.Label14.BackStyle = 0
    Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label14.Location = New System.Drawing.Point(9, 48)
    Me.Label14.Name = "Label14"
    Me.Label14.Size = New System.Drawing.Size(34, 13)
    Me.Label14.TabIndex = 58
    Me.Label14.Text = "Bairro"
    '
    'Label13
    '
    Me.Label13.AutoSize = True
    Me.Label13.BackColor = System.Drawing.SystemColors.Control
    Me.Label13.BackStyle = 0
    Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label13.Location = New System.Drawing.Point(405, 8)
    Me.Label13.Name = "Label13"
    Me.Label13.Size = New System.Drawing.Size(71, 13)
    Me.Label13.TabIndex = 59
    Me.Label13.Text = "Complemento"
    '
    'Label4
    '
    Me.Label4.AutoSize = True
    Me.Label4.BackColor = System.Drawing.SystemColors.Control
    Me.Label4.BackStyle = 0
    Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label4.Location = New System.Drawing.Point(325, 8)
    Me.Label4.Name = "Label4"
    Me.Label4.Size = New System.Drawing.Size(44, 13)
    Me.Label4.TabIndex = 60
    Me.Label4.Text = "Número"
    '
    'Label3
    '
    Me.Label3.AutoSize = True
    Me.Label3.BackColor = System.Drawing.SystemColors.Control
    Me.Label3.BackStyle = 0
    Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label3.Location = New System.Drawing.Point(9, 8)
    Me.Label3.Name = "Label3"
    Me.Label3.Size = New System.Drawing.Size(146, 13)
    Me.Label3.TabIndex = 61
    Me.Label3.Text = "Logradouro(Av,rua,praça,etc)"
    '
    'Label27
    '
    Me.Label27.AutoSize = True
    Me.Label27.BackColor = System.Drawing.SystemColors.Control
    Me.Label27.BackStyle = 0
    Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label27.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label27.Location = New System.Drawing.Point(281, 88)
    Me.Label27.Name = "Label27"
    Me.Label27.Size = New System.Drawing.Size(37, 13)
    Me.Label27.TabIndex = 71
    Me.Label27.Text = "Ramal"
    '
    'SSTab1_TabPage2
    '
    Me.SSTab1_TabPage2.BackColor = System.Drawing.SystemColors.Control
    Me.SSTab1_TabPage2.Controls.Add(Me.Frame4)
    Me.SSTab1_TabPage2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.SSTab1_TabPage2.Location = New System.Drawing.Point(4, 24)
    Me.SSTab1_TabPage2.Name = "SSTab1_TabPage2"
    Me.SSTab1_TabPage2.Size = New System.Drawing.Size(544, 220)
    Me.SSTab1_TabPage2.TabIndex = 2
    Me.SSTab1_TabPage2.Text = "Equipamentos"
    '
    'Frame4
    '
    Me.Frame4.BackColor = System.Drawing.SystemColors.Control
    Me.Frame4.Controls.Add(Me.cmdExcEquip)
    Me.Frame4.Controls.Add(Me.cmdIncEquip)
    Me.Frame4.Controls.Add(Me.lstEquip)
    Me.Frame4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Frame4.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Frame4.Location = New System.Drawing.Point(24, 16)
    Me.Frame4.Name = "Frame4"
    Me.Frame4.Size = New System.Drawing.Size(501, 185)
    Me.Frame4.TabIndex = 77
    Me.Frame4.TabStop = False
    Me.Frame4.Text = "Equipamentos Associados ao Fabricante/Fornecedor"
    '
    'cmdExcEquip
    '
    Me.cmdExcEquip.BackColor = System.Drawing.SystemColors.Control
    Me.cmdExcEquip.Enabled = False
    Me.cmdExcEquip.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.cmdExcEquip.ForeColor = System.Drawing.SystemColors.ControlText
    Me.cmdExcEquip.Location = New System.Drawing.Point(384, 116)
    Me.cmdExcEquip.Name = "cmdExcEquip"
    Me.cmdExcEquip.Size = New System.Drawing.Size(73, 22)
    Me.cmdExcEquip.TabIndex = 80
    Me.cmdExcEquip.Text = "&Exclui"
    Me.cmdExcEquip.UseVisualStyleBackColor = False
    '
    'cmdIncEquip
    '
    Me.cmdIncEquip.BackColor = System.Drawing.SystemColors.Control
    Me.cmdIncEquip.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.cmdIncEquip.ForeColor = System.Drawing.SystemColors.ControlText
    Me.cmdIncEquip.Location = New System.Drawing.Point(384, 68)
    Me.cmdIncEquip.Name = "cmdIncEquip"
    Me.cmdIncEquip.Size = New System.Drawing.Size(73, 22)
    Me.cmdIncEquip.TabIndex = 79
    Me.cmdIncEquip.Text = "&Inclui"
    Me.cmdIncEquip.UseVisualStyleBackColor = False
    '
    'lstEquip
    '
    Me.lstEquip.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lstEquip.Location = New System.Drawing.Point(12, 32)
    Me.lstEquip.Name = "lstEquip"
    Me.lstEquip.Size = New System.Drawing.Size(329, 134)
    Me.lstEquip.TabIndex = 78
    '
    'PL1
    '
    Me.PL1.BackColor = System.Drawing.SystemColors.Control
    Me.PL1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.PL1.InvisibleAtRuntime = True
    Me.PL1.KeyPreview = True
    Me.PL1.Location = New System.Drawing.Point(156, 376)
    Me.PL1.Name = "PL1"
    Me.PL1.Size = New System.Drawing.Size(22, 22)
    Me.PL1.TabIndex = 83
    '
    'CRTBAR1
    '
    Me.CRTBAR1.Align = 1
    Me.CRTBAR1.BackColor = System.Drawing.SystemColors.Control
    Me.CRTBAR1.Dock = System.Windows.Forms.DockStyle.Top
    Me.CRTBAR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.CRTBAR1.Location = New System.Drawing.Point(0, 49)
    Me.CRTBAR1.Name = "CRTBAR1"
    Me.CRTBAR1.Size = New System.Drawing.Size(573, 39)
    Me.CRTBAR1.TabIndex = 85
    '
    'Label2
    '
    Me.Label2.AutoSize = True
    Me.Label2.BackColor = System.Drawing.SystemColors.Control
    Me.Label2.BackStyle = 0
    Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label2.Location = New System.Drawing.Point(105, 92)
    Me.Label2.Name = "Label2"
    Me.Label2.Size = New System.Drawing.Size(70, 13)
    Me.Label2.TabIndex = 28
    Me.Label2.Text = "Razão Social"
    '
    'Label1
    '
    Me.Label1.AutoSize = True
    Me.Label1.BackColor = System.Drawing.SystemColors.Control
    Me.Label1.BackStyle = 0
    Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label1.Location = New System.Drawing.Point(5, 92)
    Me.Label1.Name = "Label1"
    Me.Label1.Size = New System.Drawing.Size(40, 13)
    Me.Label1.TabIndex = 27
    Me.Label1.Text = "Código"
    '
    'f76FabrEquipEdita
    '
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
    Me.AutoSize = True
    Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
    Me.BorderStyle = 1
    Me.ClientSize = New System.Drawing.Size(573, 417)
    Me.Controls.Add(Me.CRTBAR1)
    Me.Controls.Add(Me.Picture1)
    Me.Controls.Add(Me.cmdIncProx)
    Me.Controls.Add(Me.txNome)
    Me.Controls.Add(Me.txCodFabricante)
    Me.Controls.Add(Me.SSTab1)
    Me.Controls.Add(Me.PL1)
    Me.Controls.Add(Me.Label2)
    Me.Controls.Add(Me.Label1)
    Me.HelpContextID = 70108100
    Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
    Me.Location = New System.Drawing.Point(67, 60)
    Me.MaxButton = False
    Me.MinButton = False
    Me.MinimizeBox = False
    Me.Name = "f76FabrEquipEdita"
    Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
    Me.Tag = "0103000"
    Me.Text = "Cadastro de Fabricantes/Fornecedores"
    CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
    Me.Picture1.ResumeLayout(False)
    Me.Picture1.PerformLayout()
    CType(Me.SSTab1, System.ComponentModel.ISupportInitialize).EndInit()
    Me.SSTab1.ResumeLayout(False)
    Me.SSTab1_TabPage0.ResumeLayout(False)
    Me.SSTab1_TabPage0.PerformLayout()
    Me.Frame3.ResumeLayout(False)
    Me.SSTab1_TabPage1.ResumeLayout(False)
    Me.SSTab1_TabPage1.PerformLayout()
    Me.SSTab1_TabPage2.ResumeLayout(False)
    Me.Frame4.ResumeLayout(False)
    CType(Me.PL1, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ResumeLayout(False)
    Me.PerformLayout()
  End Sub
End Class
