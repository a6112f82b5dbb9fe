<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class f76PPPCadResp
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

    Public opResp As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    Public opTpProfis As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    Public cmdPLst As VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)
    Public WithEvents Picture1 As VBLibrary.VB6PictureBox
    Public WithEvents Label4 As VBLibrary.VB6Label
    Public WithEvents Label3 As VBLibrary.VB6Label
    Public WithEvents Frame1 As VBLibrary.VB6Frame
    Public WithEvents opResp_002 As VBLibrary.VB6OptionButton
    Public WithEvents opResp_000 As VBLibrary.VB6OptionButton
    Public WithEvents opResp_001 As VBLibrary.VB6OptionButton
    Public WithEvents frResponsaveis As VBLibrary.VB6Frame
    Public WithEvents PL1 As CRPLst80.PL
    Public WithEvents TWResp As VBLibrary.VB6TreeView
    Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
    Public WithEvents Label5 As VBLibrary.VB6Label
    Public WithEvents frOC As VBLibrary.VB6Frame
    Public WithEvents cmdObsRegAmb As VBLibrary.VB6CommandButton
    Public WithEvents txdscOC As VBLibrary.VB6TextBox
    Public WithEvents cmdPlst_004 As VBLibrary.VB6CommandButton
    Public WithEvents txUFCRM As VBLibrary.VB6TextBox
    Public WithEvents frTpProfis As VBLibrary.VB6Frame
    Public WithEvents opTpProfis_000 As VBLibrary.VB6OptionButton
    Public WithEvents opTpProfis_001 As VBLibrary.VB6OptionButton
    Public WithEvents opTpProfis_002 As VBLibrary.VB6OptionButton
    Public WithEvents txCRMCREA As VBLibrary.VB6TextBox
    Public WithEvents Label1 As VBLibrary.VB6Label
    Public WithEvents Label31 As VBLibrary.VB6Label
    Public WithEvents lblCRMCREA As VBLibrary.VB6Label
    Public WithEvents frRespEmp As VBLibrary.VB6Frame
    Public WithEvents cmdPlst_001 As VBLibrary.VB6CommandButton
    Public WithEvents txCargoResp As VBLibrary.VB6TextBox
    Public WithEvents lblCargoResp As VBLibrary.VB6Label
    Public WithEvents Frame3 As VBLibrary.VB6Frame
    Public WithEvents chkHabilitado As VBLibrary.VB6CheckBox
    Public WithEvents frMedResp As VBLibrary.VB6Frame
    Public WithEvents txCodMedico As VBLibrary.VB6TextBox
    Public WithEvents cmdPlst_000 As VBLibrary.VB6CommandButton
    Public WithEvents Label34 As VBLibrary.VB6Label
    Public WithEvents Frame2 As VBLibrary.VB6Frame
    Public WithEvents chkProcFiliais As VBLibrary.VB6CheckBox
    Public WithEvents txNomeResp As VBLibrary.VB6TextBox
    Public WithEvents cbFilial As VBLibrary.VB6ComboBox
    Public WithEvents txeCampo As VBLibrary.VB6MaskEdBox
    Public WithEvents txeDataInicio As VBLibrary.VB6MaskEdBox
    Public WithEvents txeCPFNumeroDigito As VBLibrary.VB6MaskEdBox
    Public WithEvents Label25 As VBLibrary.VB6Label
    Public WithEvents Label2 As VBLibrary.VB6Label
    Public WithEvents Label47 As VBLibrary.VB6Label
    Public WithEvents Label9 As VBLibrary.VB6Label
    Public WithEvents Label7 As VBLibrary.VB6Label
    Public WithEvents CRMATR1 As CRSelMat80.CRMATR

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f76PPPCadResp))
        Me.Picture1 = New VBLibrary.VB6PictureBox()
        Me.Label3 = New VBLibrary.VB6Label()
        Me.Label4 = New VBLibrary.VB6Label()
        Me.Frame1 = New VBLibrary.VB6Frame()
        Me.opResp_002 = New VBLibrary.VB6OptionButton()
        Me.opResp_000 = New VBLibrary.VB6OptionButton()
        Me.opResp_001 = New VBLibrary.VB6OptionButton()
        Me.frResponsaveis = New VBLibrary.VB6Frame()
        Me.frOC = New VBLibrary.VB6Frame()
        Me.cmdObsRegAmb = New VBLibrary.VB6CommandButton()
        Me.txdscOC = New VBLibrary.VB6TextBox()
        Me.cmdPlst_004 = New VBLibrary.VB6CommandButton()
        Me.txUFCRM = New VBLibrary.VB6TextBox()
        Me.frTpProfis = New VBLibrary.VB6Frame()
        Me.opTpProfis_000 = New VBLibrary.VB6OptionButton()
        Me.opTpProfis_001 = New VBLibrary.VB6OptionButton()
        Me.opTpProfis_002 = New VBLibrary.VB6OptionButton()
        Me.txCRMCREA = New VBLibrary.VB6TextBox()
        Me.Label1 = New VBLibrary.VB6Label()
        Me.Label31 = New VBLibrary.VB6Label()
        Me.lblCRMCREA = New VBLibrary.VB6Label()
        Me.frRespEmp = New VBLibrary.VB6Frame()
        Me.cmdPlst_001 = New VBLibrary.VB6CommandButton()
        Me.txCargoResp = New VBLibrary.VB6TextBox()
        Me.lblCargoResp = New VBLibrary.VB6Label()
        Me.Frame3 = New VBLibrary.VB6Frame()
        Me.chkHabilitado = New VBLibrary.VB6CheckBox()
        Me.frMedResp = New VBLibrary.VB6Frame()
        Me.txCodMedico = New VBLibrary.VB6TextBox()
        Me.cmdPlst_000 = New VBLibrary.VB6CommandButton()
        Me.Label34 = New VBLibrary.VB6Label()
        Me.Frame2 = New VBLibrary.VB6Frame()
        Me.chkProcFiliais = New VBLibrary.VB6CheckBox()
        Me.txNomeResp = New VBLibrary.VB6TextBox()
        Me.cbFilial = New VBLibrary.VB6ComboBox()
        Me.txeCampo = New VBLibrary.VB6MaskEdBox()
        Me.txeDataInicio = New VBLibrary.VB6MaskEdBox()
        Me.txeCPFNumeroDigito = New VBLibrary.VB6MaskEdBox()
        Me.Label25 = New VBLibrary.VB6Label()
        Me.Label2 = New VBLibrary.VB6Label()
        Me.Label47 = New VBLibrary.VB6Label()
        Me.Label9 = New VBLibrary.VB6Label()
        Me.Label7 = New VBLibrary.VB6Label()
        Me.CRMATR1 = New CRSelMat80.CRMATR()
        Me.PL1 = New CRPLst80.PL()
        Me.TWResp = New VBLibrary.VB6TreeView()
        Me.CRTBAR1 = New CRToolBar80.CRTBAR()
        Me.Label5 = New VBLibrary.VB6Label()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Picture1.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.frResponsaveis.SuspendLayout()
        Me.frOC.SuspendLayout()
        Me.frTpProfis.SuspendLayout()
        Me.frRespEmp.SuspendLayout()
        Me.Frame3.SuspendLayout()
        Me.frMedResp.SuspendLayout()
        Me.Frame2.SuspendLayout()
        CType(Me.CRMATR1, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.Picture1.Size = New System.Drawing.Size(880, 49)
        Me.Picture1.TabIndex = 21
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
        Me.Label3.Size = New System.Drawing.Size(86, 13)
        Me.Label3.TabIndex = 22
        Me.Label3.Text = "Responsáveis"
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
        Me.Label4.Size = New System.Drawing.Size(366, 13)
        Me.Label4.TabIndex = 23
        Me.Label4.Text = "Cadastro dos responsáveis pelo Perfil Profissiográfico Previdenciário - P.P.P."
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.opResp_002)
        Me.Frame1.Controls.Add(Me.opResp_000)
        Me.Frame1.Controls.Add(Me.opResp_001)
        Me.Frame1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(406, 86)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Size = New System.Drawing.Size(465, 47)
        Me.Frame1.TabIndex = 9
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Responsáveis"
        '
        'opResp_002
        '
        Me.opResp_002.BackColor = System.Drawing.SystemColors.Control
        Me.opResp_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opResp_002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opResp_002.Location = New System.Drawing.Point(360, 17)
        Me.opResp_002.Name = "opResp_002"
        Me.opResp_002.Size = New System.Drawing.Size(78, 17)
        Me.opResp_002.TabIndex = 16
        Me.opResp_002.TabStop = True
        Me.opResp_002.Text = "Empresa"
        Me.opResp_002.UseVisualStyleBackColor = False
        '
        'opResp_000
        '
        Me.opResp_000.BackColor = System.Drawing.SystemColors.Control
        Me.opResp_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opResp_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opResp_000.Location = New System.Drawing.Point(16, 17)
        Me.opResp_000.Name = "opResp_000"
        Me.opResp_000.Size = New System.Drawing.Size(130, 17)
        Me.opResp_000.TabIndex = 11
        Me.opResp_000.TabStop = True
        Me.opResp_000.Text = "Registros Ambientais"
        Me.opResp_000.UseVisualStyleBackColor = False
        '
        'opResp_001
        '
        Me.opResp_001.BackColor = System.Drawing.SystemColors.Control
        Me.opResp_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opResp_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opResp_001.Location = New System.Drawing.Point(188, 17)
        Me.opResp_001.Name = "opResp_001"
        Me.opResp_001.Size = New System.Drawing.Size(134, 17)
        Me.opResp_001.TabIndex = 10
        Me.opResp_001.TabStop = True
        Me.opResp_001.Text = "Monitoração Biológica"
        Me.opResp_001.UseVisualStyleBackColor = False
        '
        'frResponsaveis
        '
        Me.frResponsaveis.BackColor = System.Drawing.SystemColors.Control
        Me.frResponsaveis.Controls.Add(Me.frOC)
        Me.frResponsaveis.Controls.Add(Me.frRespEmp)
        Me.frResponsaveis.Controls.Add(Me.Frame3)
        Me.frResponsaveis.Controls.Add(Me.frMedResp)
        Me.frResponsaveis.Controls.Add(Me.Frame2)
        Me.frResponsaveis.Controls.Add(Me.txNomeResp)
        Me.frResponsaveis.Controls.Add(Me.cbFilial)
        Me.frResponsaveis.Controls.Add(Me.txeCampo)
        Me.frResponsaveis.Controls.Add(Me.txeDataInicio)
        Me.frResponsaveis.Controls.Add(Me.txeCPFNumeroDigito)
        Me.frResponsaveis.Controls.Add(Me.Label25)
        Me.frResponsaveis.Controls.Add(Me.Label2)
        Me.frResponsaveis.Controls.Add(Me.Label47)
        Me.frResponsaveis.Controls.Add(Me.Label9)
        Me.frResponsaveis.Controls.Add(Me.Label7)
        Me.frResponsaveis.Controls.Add(Me.CRMATR1)
        Me.frResponsaveis.Enabled = False
        Me.frResponsaveis.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frResponsaveis.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frResponsaveis.Location = New System.Drawing.Point(406, 140)
        Me.frResponsaveis.Name = "frResponsaveis"
        Me.frResponsaveis.Size = New System.Drawing.Size(465, 377)
        Me.frResponsaveis.TabIndex = 6
        Me.frResponsaveis.TabStop = False
        Me.frResponsaveis.Text = "Responsável "
        '
        'frOC
        '
        Me.frOC.BackColor = System.Drawing.SystemColors.Control
        Me.frOC.Controls.Add(Me.cmdObsRegAmb)
        Me.frOC.Controls.Add(Me.txdscOC)
        Me.frOC.Controls.Add(Me.cmdPlst_004)
        Me.frOC.Controls.Add(Me.txUFCRM)
        Me.frOC.Controls.Add(Me.frTpProfis)
        Me.frOC.Controls.Add(Me.txCRMCREA)
        Me.frOC.Controls.Add(Me.Label1)
        Me.frOC.Controls.Add(Me.Label31)
        Me.frOC.Controls.Add(Me.lblCRMCREA)
        Me.frOC.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frOC.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frOC.Location = New System.Drawing.Point(12, 222)
        Me.frOC.Name = "frOC"
        Me.frOC.Size = New System.Drawing.Size(445, 102)
        Me.frOC.TabIndex = 55
        Me.frOC.TabStop = False
        '
        'cmdObsRegAmb
        '
        Me.cmdObsRegAmb.BackColor = System.Drawing.SystemColors.Control
        Me.cmdObsRegAmb.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdObsRegAmb.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdObsRegAmb.Location = New System.Drawing.Point(314, 59)
        Me.cmdObsRegAmb.Name = "cmdObsRegAmb"
        Me.cmdObsRegAmb.Picture = CType(resources.GetObject("cmdObsRegAmb.Picture"), System.Drawing.Image)
        Me.cmdObsRegAmb.Size = New System.Drawing.Size(124, 35)
        Me.cmdObsRegAmb.TabIndex = 46
        Me.cmdObsRegAmb.Text = "Observações Registros Ambientais"
        Me.cmdObsRegAmb.UseVisualStyleBackColor = False
        '
        'txdscOC
        '
        Me.txdscOC.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txdscOC.Location = New System.Drawing.Point(8, 72)
        Me.txdscOC.MaxLength = 20
        Me.txdscOC.Name = "txdscOC"
        Me.txdscOC.Size = New System.Drawing.Size(301, 20)
        Me.txdscOC.TabIndex = 36
        '
        'cmdPlst_004
        '
        Me.cmdPlst_004.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPlst_004.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPlst_004.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPlst_004.Location = New System.Drawing.Point(414, 27)
        Me.cmdPlst_004.Name = "cmdPlst_004"
        Me.cmdPlst_004.Picture = CType(resources.GetObject("cmdPlst_004.Picture"), System.Drawing.Image)
        Me.cmdPlst_004.Size = New System.Drawing.Size(24, 22)
        Me.cmdPlst_004.TabIndex = 35
        Me.cmdPlst_004.Text = "..."
        Me.cmdPlst_004.UseVisualStyleBackColor = False
        '
        'txUFCRM
        '
        Me.txUFCRM.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txUFCRM.Location = New System.Drawing.Point(370, 28)
        Me.txUFCRM.MaxLength = 2
        Me.txUFCRM.Name = "txUFCRM"
        Me.txUFCRM.Size = New System.Drawing.Size(41, 20)
        Me.txUFCRM.TabIndex = 34
        Me.txUFCRM.Tag = "ESTADO"
        '
        'frTpProfis
        '
        Me.frTpProfis.BackColor = System.Drawing.SystemColors.Control
        Me.frTpProfis.Controls.Add(Me.opTpProfis_000)
        Me.frTpProfis.Controls.Add(Me.opTpProfis_001)
        Me.frTpProfis.Controls.Add(Me.opTpProfis_002)
        Me.frTpProfis.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frTpProfis.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frTpProfis.Location = New System.Drawing.Point(8, 11)
        Me.frTpProfis.Name = "frTpProfis"
        Me.frTpProfis.Size = New System.Drawing.Size(181, 39)
        Me.frTpProfis.TabIndex = 30
        Me.frTpProfis.TabStop = False
        Me.frTpProfis.Text = "Órgão de Classe"
        '
        'opTpProfis_000
        '
        Me.opTpProfis_000.BackColor = System.Drawing.SystemColors.Control
        Me.opTpProfis_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opTpProfis_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opTpProfis_000.Location = New System.Drawing.Point(8, 16)
        Me.opTpProfis_000.Name = "opTpProfis_000"
        Me.opTpProfis_000.Size = New System.Drawing.Size(50, 16)
        Me.opTpProfis_000.TabIndex = 33
        Me.opTpProfis_000.TabStop = True
        Me.opTpProfis_000.Text = "CRM"
        Me.ToolTip1.SetToolTip(Me.opTpProfis_000, "Médico com registro no CRM (Conselho Regional de Medicina)")
        Me.opTpProfis_000.UseVisualStyleBackColor = False
        '
        'opTpProfis_001
        '
        Me.opTpProfis_001.BackColor = System.Drawing.SystemColors.Control
        Me.opTpProfis_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opTpProfis_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opTpProfis_001.Location = New System.Drawing.Point(62, 16)
        Me.opTpProfis_001.Name = "opTpProfis_001"
        Me.opTpProfis_001.Size = New System.Drawing.Size(53, 16)
        Me.opTpProfis_001.TabIndex = 32
        Me.opTpProfis_001.TabStop = True
        Me.opTpProfis_001.Text = "CREA"
        Me.opTpProfis_001.UseVisualStyleBackColor = False
        '
        'opTpProfis_002
        '
        Me.opTpProfis_002.BackColor = System.Drawing.SystemColors.Control
        Me.opTpProfis_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opTpProfis_002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opTpProfis_002.Location = New System.Drawing.Point(119, 16)
        Me.opTpProfis_002.Name = "opTpProfis_002"
        Me.opTpProfis_002.Size = New System.Drawing.Size(59, 16)
        Me.opTpProfis_002.TabIndex = 31
        Me.opTpProfis_002.TabStop = True
        Me.opTpProfis_002.Text = "Outros"
        Me.opTpProfis_002.UseVisualStyleBackColor = False
        '
        'txCRMCREA
        '
        Me.txCRMCREA.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txCRMCREA.Location = New System.Drawing.Point(196, 28)
        Me.txCRMCREA.MaxLength = 15
        Me.txCRMCREA.Name = "txCRMCREA"
        Me.txCRMCREA.Size = New System.Drawing.Size(168, 20)
        Me.txCRMCREA.TabIndex = 29
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(5, 56)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(303, 13)
        Me.Label1.TabIndex = 39
        Me.Label1.Text = "Descrição Órgão de Classe (Quando diferente de CRM/CREA)"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.BackColor = System.Drawing.SystemColors.Control
        Me.Label31.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label31.Location = New System.Drawing.Point(367, 12)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(72, 13)
        Me.Label31.TabIndex = 38
        Me.Label31.Text = "Estado Órgão"
        '
        'lblCRMCREA
        '
        Me.lblCRMCREA.AutoSize = True
        Me.lblCRMCREA.BackColor = System.Drawing.SystemColors.Control
        Me.lblCRMCREA.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.lblCRMCREA.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCRMCREA.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCRMCREA.Location = New System.Drawing.Point(193, 12)
        Me.lblCRMCREA.Name = "lblCRMCREA"
        Me.lblCRMCREA.Size = New System.Drawing.Size(142, 13)
        Me.lblCRMCREA.TabIndex = 37
        Me.lblCRMCREA.Text = "Registro Conselho de Classe"
        '
        'frRespEmp
        '
        Me.frRespEmp.BackColor = System.Drawing.SystemColors.Control
        Me.frRespEmp.Controls.Add(Me.cmdPlst_001)
        Me.frRespEmp.Controls.Add(Me.txCargoResp)
        Me.frRespEmp.Controls.Add(Me.lblCargoResp)
        Me.frRespEmp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frRespEmp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frRespEmp.Location = New System.Drawing.Point(12, 232)
        Me.frRespEmp.Name = "frRespEmp"
        Me.frRespEmp.Size = New System.Drawing.Size(441, 61)
        Me.frRespEmp.TabIndex = 57
        Me.frRespEmp.TabStop = False
        '
        'cmdPlst_001
        '
        Me.cmdPlst_001.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPlst_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPlst_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPlst_001.Location = New System.Drawing.Point(408, 28)
        Me.cmdPlst_001.Name = "cmdPlst_001"
        Me.cmdPlst_001.Picture = CType(resources.GetObject("cmdPlst_001.Picture"), System.Drawing.Image)
        Me.cmdPlst_001.Size = New System.Drawing.Size(19, 19)
        Me.cmdPlst_001.TabIndex = 44
        Me.cmdPlst_001.Text = "..."
        Me.cmdPlst_001.UseVisualStyleBackColor = False
        '
        'txCargoResp
        '
        Me.txCargoResp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txCargoResp.Location = New System.Drawing.Point(12, 28)
        Me.txCargoResp.MaxLength = 70
        Me.txCargoResp.Name = "txCargoResp"
        Me.txCargoResp.Size = New System.Drawing.Size(393, 20)
        Me.txCargoResp.TabIndex = 43
        '
        'lblCargoResp
        '
        Me.lblCargoResp.AutoSize = True
        Me.lblCargoResp.BackColor = System.Drawing.SystemColors.Control
        Me.lblCargoResp.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.lblCargoResp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCargoResp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCargoResp.Location = New System.Drawing.Point(12, 12)
        Me.lblCargoResp.Name = "lblCargoResp"
        Me.lblCargoResp.Size = New System.Drawing.Size(115, 13)
        Me.lblCargoResp.TabIndex = 45
        Me.lblCargoResp.Text = "Cargo do Responsável"
        '
        'Frame3
        '
        Me.Frame3.BackColor = System.Drawing.SystemColors.Control
        Me.Frame3.Controls.Add(Me.chkHabilitado)
        Me.Frame3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame3.Location = New System.Drawing.Point(328, 332)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.Size = New System.Drawing.Size(129, 33)
        Me.Frame3.TabIndex = 56
        Me.Frame3.TabStop = False
        '
        'chkHabilitado
        '
        Me.chkHabilitado.BackColor = System.Drawing.SystemColors.Control
        Me.chkHabilitado.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkHabilitado.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkHabilitado.Location = New System.Drawing.Point(7, 12)
        Me.chkHabilitado.Name = "chkHabilitado"
        Me.chkHabilitado.Size = New System.Drawing.Size(116, 16)
        Me.chkHabilitado.TabIndex = 41
        Me.chkHabilitado.Text = "Desabilitado"
        Me.chkHabilitado.UseVisualStyleBackColor = False
        '
        'frMedResp
        '
        Me.frMedResp.BackColor = System.Drawing.SystemColors.Control
        Me.frMedResp.Controls.Add(Me.txCodMedico)
        Me.frMedResp.Controls.Add(Me.cmdPlst_000)
        Me.frMedResp.Controls.Add(Me.Label34)
        Me.frMedResp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frMedResp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frMedResp.Location = New System.Drawing.Point(247, 92)
        Me.frMedResp.Name = "frMedResp"
        Me.frMedResp.Size = New System.Drawing.Size(209, 45)
        Me.frMedResp.TabIndex = 52
        Me.frMedResp.TabStop = False
        '
        'txCodMedico
        '
        Me.txCodMedico.Enabled = False
        Me.txCodMedico.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txCodMedico.Location = New System.Drawing.Point(107, 18)
        Me.txCodMedico.Name = "txCodMedico"
        Me.txCodMedico.Size = New System.Drawing.Size(64, 20)
        Me.txCodMedico.TabIndex = 24
        '
        'cmdPlst_000
        '
        Me.cmdPlst_000.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPlst_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPlst_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPlst_000.Location = New System.Drawing.Point(175, 17)
        Me.cmdPlst_000.Name = "cmdPlst_000"
        Me.cmdPlst_000.Picture = CType(resources.GetObject("cmdPlst_000.Picture"), System.Drawing.Image)
        Me.cmdPlst_000.Size = New System.Drawing.Size(24, 22)
        Me.cmdPlst_000.TabIndex = 23
        Me.cmdPlst_000.Text = "..."
        Me.cmdPlst_000.UseVisualStyleBackColor = False
        '
        'Label34
        '
        Me.Label34.BackColor = System.Drawing.SystemColors.Control
        Me.Label34.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label34.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label34.Location = New System.Drawing.Point(3, 12)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(103, 26)
        Me.Label34.TabIndex = 25
        Me.Label34.Text = "Responsável Médico/Enfermeiro"
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.chkProcFiliais)
        Me.Frame2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(12, 332)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Size = New System.Drawing.Size(310, 33)
        Me.Frame2.TabIndex = 51
        Me.Frame2.TabStop = False
        '
        'chkProcFiliais
        '
        Me.chkProcFiliais.BackColor = System.Drawing.SystemColors.Control
        Me.chkProcFiliais.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkProcFiliais.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkProcFiliais.Location = New System.Drawing.Point(8, 11)
        Me.chkProcFiliais.Name = "chkProcFiliais"
        Me.chkProcFiliais.Size = New System.Drawing.Size(299, 16)
        Me.chkProcFiliais.TabIndex = 21
        Me.chkProcFiliais.Text = "Processa a operação para todas as filiais da empresa."
        Me.chkProcFiliais.UseVisualStyleBackColor = False
        '
        'txNomeResp
        '
        Me.txNomeResp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txNomeResp.Location = New System.Drawing.Point(12, 155)
        Me.txNomeResp.MaxLength = 70
        Me.txNomeResp.Name = "txNomeResp"
        Me.txNomeResp.Size = New System.Drawing.Size(444, 20)
        Me.txNomeResp.TabIndex = 43
        '
        'cbFilial
        '
        Me.cbFilial.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbFilial.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbFilial.Location = New System.Drawing.Point(12, 112)
        Me.cbFilial.Name = "cbFilial"
        Me.cbFilial.Size = New System.Drawing.Size(81, 21)
        Me.cbFilial.Style = VBLibrary.VBRUN.ComboBoxConstants.vbComboDropdownList
        Me.cbFilial.TabIndex = 46
        '
        'txeCampo
        '
        Me.txeCampo.AllowPromptAsInput = False
        Me.txeCampo.ClipMode = VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
        Me.txeCampo.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.txeCampo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txeCampo.HidePromptOnLeave = True
        Me.txeCampo.Location = New System.Drawing.Point(128, 196)
        Me.txeCampo.Name = "txeCampo"
        Me.txeCampo.ResetOnPrompt = False
        Me.txeCampo.ResetOnSpace = False
        Me.txeCampo.Size = New System.Drawing.Size(125, 20)
        Me.txeCampo.TabIndex = 45
        Me.txeCampo.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'txeDataInicio
        '
        Me.txeDataInicio.AllowPromptAsInput = False
        Me.txeDataInicio.ClipMode = VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
        Me.txeDataInicio.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.txeDataInicio.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txeDataInicio.HidePromptOnLeave = True
        Me.txeDataInicio.Location = New System.Drawing.Point(12, 196)
        Me.txeDataInicio.Mask = "##/##/####"
        Me.txeDataInicio.Name = "txeDataInicio"
        Me.txeDataInicio.ResetOnPrompt = False
        Me.txeDataInicio.ResetOnSpace = False
        Me.txeDataInicio.Size = New System.Drawing.Size(85, 20)
        Me.txeDataInicio.TabIndex = 44
        Me.txeDataInicio.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'txeCPFNumeroDigito
        '
        Me.txeCPFNumeroDigito.AllowPromptAsInput = False
        Me.txeCPFNumeroDigito.ClipMode = VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
        Me.txeCPFNumeroDigito.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.txeCPFNumeroDigito.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txeCPFNumeroDigito.HidePromptOnLeave = True
        Me.txeCPFNumeroDigito.Location = New System.Drawing.Point(292, 196)
        Me.txeCPFNumeroDigito.Name = "txeCPFNumeroDigito"
        Me.txeCPFNumeroDigito.ResetOnPrompt = False
        Me.txeCPFNumeroDigito.ResetOnSpace = False
        Me.txeCPFNumeroDigito.Size = New System.Drawing.Size(129, 20)
        Me.txeCPFNumeroDigito.TabIndex = 53
        Me.txeCPFNumeroDigito.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.BackColor = System.Drawing.SystemColors.Control
        Me.Label25.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label25.Location = New System.Drawing.Point(289, 179)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(27, 13)
        Me.Label25.TabIndex = 54
        Me.Label25.Text = "CPF"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(9, 179)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(75, 13)
        Me.Label2.TabIndex = 50
        Me.Label2.Text = "Data de Início"
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.BackColor = System.Drawing.SystemColors.Control
        Me.Label47.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label47.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label47.Location = New System.Drawing.Point(125, 179)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(106, 13)
        Me.Label47.TabIndex = 49
        Me.Label47.Text = "NIT (PIS/PASEP/CI)"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(9, 138)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(115, 13)
        Me.Label9.TabIndex = 48
        Me.Label9.Text = "Nome do Responsável"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(9, 95)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(92, 13)
        Me.Label7.TabIndex = 47
        Me.Label7.Text = "Filial Responsável"
        '
        'CRMATR1
        '
        Me.CRMATR1.BackColor = System.Drawing.SystemColors.Control
        Me.CRMATR1.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.CRMATR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CRMATR1.Location = New System.Drawing.Point(7, 16)
        Me.CRMATR1.MaximumSize = New System.Drawing.Size(694, 98)
        Me.CRMATR1.MinimumSize = New System.Drawing.Size(414, 76)
        Me.CRMATR1.Name = "CRMATR1"
        Me.CRMATR1.ScaleMode = VBLibrary.VBRUN.ScaleModeConstants.vbPixels
        Me.CRMATR1.Size = New System.Drawing.Size(450, 76)
        Me.CRMATR1.TabIndex = 20
        '
        'PL1
        '
        Me.PL1.BackColor = System.Drawing.SystemColors.Control
        Me.PL1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PL1.InvisibleAtRuntime = True
        Me.PL1.KeyPreview = True
        Me.PL1.Location = New System.Drawing.Point(820, 80)
        Me.PL1.Name = "PL1"
        Me.PL1.Size = New System.Drawing.Size(22, 22)
        Me.PL1.TabIndex = 22
        '
        'TWResp
        '
        Me.TWResp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TWResp.Indent = 38
        Me.TWResp.LabelEdit = VBLibrary.MSComctlLib.LabelEditConstants.tvwAutomatic
        Me.TWResp.Location = New System.Drawing.Point(8, 92)
        Me.TWResp.Name = "TWResp"
        Me.TWResp.ShowRootLines = False
        Me.TWResp.Size = New System.Drawing.Size(389, 424)
        Me.TWResp.TabIndex = 19
        '
        'CRTBAR1
        '
        Me.CRTBAR1.Align = VBLibrary.VBRUN.AlignConstants.vbAlignTop
        Me.CRTBAR1.BackColor = System.Drawing.SystemColors.Control
        Me.CRTBAR1.Dock = System.Windows.Forms.DockStyle.Top
        Me.CRTBAR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CRTBAR1.Location = New System.Drawing.Point(0, 49)
        Me.CRTBAR1.Name = "CRTBAR1"
        Me.CRTBAR1.Size = New System.Drawing.Size(880, 39)
        Me.CRTBAR1.TabIndex = 24
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(296, 488)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(5, 1)
        Me.Label5.TabIndex = 7
        Me.Label5.Text = "Label5"
        '
        'f76PPPCadResp
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.vbFixedSingle
        Me.ClientSize = New System.Drawing.Size(880, 527)
        Me.Controls.Add(Me.PL1)
        Me.Controls.Add(Me.CRTBAR1)
        Me.Controls.Add(Me.Picture1)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.frResponsaveis)
        Me.Controls.Add(Me.TWResp)
        Me.Controls.Add(Me.Label5)
        Me.HelpContextID = 70501000
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(0, -3)
        Me.MaxButton = False
        Me.MDIChild = True
        Me.Name = "f76PPPCadResp"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Tag = "8302000"
        Me.Text = "Perfil Profissiográfico Previdenciário - P.P.P."
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Picture1.ResumeLayout(False)
        Me.Picture1.PerformLayout()
        Me.Frame1.ResumeLayout(False)
        Me.frResponsaveis.ResumeLayout(False)
        Me.frResponsaveis.PerformLayout()
        Me.frOC.ResumeLayout(False)
        Me.frOC.PerformLayout()
        Me.frTpProfis.ResumeLayout(False)
        Me.frRespEmp.ResumeLayout(False)
        Me.frRespEmp.PerformLayout()
        Me.Frame3.ResumeLayout(False)
        Me.frMedResp.ResumeLayout(False)
        Me.frMedResp.PerformLayout()
        Me.Frame2.ResumeLayout(False)
        CType(Me.CRMATR1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PL1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
