<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class f76MapaRiscoEquip
    Inherits VBLibrary.VB6Form

    Private components As System.ComponentModel.IContainer
    Public opESEficacia As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    Public opESReqEPIMedProtecao As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    Public opESReqEPICodFuncionamento As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    Public opESReqEPIUsoIninterrupto As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    Public opESReqEPIPrazoValidade As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    Public opESReqEPIPeriodoTroca As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    Public opESReqEPIHigienizacao As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    Public opESReqEPIManutencao As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    Public cmdPlst As VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)
    Public WithEvents frEficEquip As VBLibrary.VB6Frame
    Public WithEvents opESEficacia_000 As VBLibrary.VB6OptionButton
    Public WithEvents opESEficacia_002 As VBLibrary.VB6OptionButton
    Public WithEvents opESEficacia_001 As VBLibrary.VB6OptionButton
    Public WithEvents frESRequisitosEPI As VBLibrary.VB6Frame
    Public WithEvents frAtenNR1 As VBLibrary.VB6Frame
    Public WithEvents opESReqEPIMedProtecao_000 As VBLibrary.VB6OptionButton
    Public WithEvents opESReqEPIMedProtecao_002 As VBLibrary.VB6OptionButton
    Public WithEvents opESReqEPIMedProtecao_001 As VBLibrary.VB6OptionButton
    Public WithEvents frAtenNR2 As VBLibrary.VB6Frame
    Public WithEvents opESReqEPICodFuncionamento_001 As VBLibrary.VB6OptionButton
    Public WithEvents opESReqEPICodFuncionamento_002 As VBLibrary.VB6OptionButton
    Public WithEvents opESReqEPICodFuncionamento_000 As VBLibrary.VB6OptionButton
    Public WithEvents frAtenNR3 As VBLibrary.VB6Frame
    Public WithEvents opESReqEPIPrazoValidade_000 As VBLibrary.VB6OptionButton
    Public WithEvents opESReqEPIPrazoValidade_002 As VBLibrary.VB6OptionButton
    Public WithEvents opESReqEPIPrazoValidade_001 As VBLibrary.VB6OptionButton
    Public WithEvents frAtenNR4 As VBLibrary.VB6Frame
    Public WithEvents opESReqEPIPeriodoTroca_001 As VBLibrary.VB6OptionButton
    Public WithEvents opESReqEPIPeriodoTroca_002 As VBLibrary.VB6OptionButton
    Public WithEvents opESReqEPIPeriodoTroca_000 As VBLibrary.VB6OptionButton
    Public WithEvents frAtenNR5 As VBLibrary.VB6Frame
    Public WithEvents opESReqEPIHigienizacao_000 As VBLibrary.VB6OptionButton
    Public WithEvents opESReqEPIHigienizacao_002 As VBLibrary.VB6OptionButton
    Public WithEvents opESReqEPIHigienizacao_001 As VBLibrary.VB6OptionButton
    Public WithEvents Picture1 As VBLibrary.VB6PictureBox
    Public WithEvents Label30 As VBLibrary.VB6Label
    Public WithEvents Label31 As VBLibrary.VB6Label
    Public WithEvents cmdPlst_001 As VBLibrary.VB6CommandButton
    Public WithEvents cmdPlst_002 As VBLibrary.VB6CommandButton
    Public WithEvents txTipEquip As VBLibrary.VB6TextBox
    Public WithEvents txDenom As VBLibrary.VB6TextBox
    Public WithEvents txCodEquipamento As VBLibrary.VB6TextBox
    Public WithEvents txNroCA As VBLibrary.VB6TextBox
    Public WithEvents PL1 As CRPLst80.PL
    Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
    Public WithEvents Label14 As VBLibrary.VB6Label
    Public WithEvents lblTipoEquipamento As VBLibrary.VB6Label
    Public WithEvents Label6 As VBLibrary.VB6Label
    Public WithEvents Label1 As VBLibrary.VB6Label
    Public WithEvents Label2 As VBLibrary.VB6Label
    Public WithEvents frAtenNR6 As VBLibrary.VB6Frame
    Public WithEvents opESReqEPIUsoIninterrupto_001 As VBLibrary.VB6OptionButton
    Public WithEvents opESReqEPIUsoIninterrupto_002 As VBLibrary.VB6OptionButton
    Public WithEvents opESReqEPIUsoIninterrupto_000 As VBLibrary.VB6OptionButton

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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f76MapaRiscoEquip))
        Me.frEficEquip = New VBLibrary.VB6Frame()
        Me.opESEficacia_000 = New VBLibrary.VB6OptionButton()
        Me.opESEficacia_002 = New VBLibrary.VB6OptionButton()
        Me.opESEficacia_001 = New VBLibrary.VB6OptionButton()
        Me.frESRequisitosEPI = New VBLibrary.VB6Frame()
        Me.frAtenNR6 = New VBLibrary.VB6Frame()
        Me.opESReqEPIUsoIninterrupto_001 = New VBLibrary.VB6OptionButton()
        Me.opESReqEPIUsoIninterrupto_002 = New VBLibrary.VB6OptionButton()
        Me.opESReqEPIUsoIninterrupto_000 = New VBLibrary.VB6OptionButton()
        Me.frAtenNR1 = New VBLibrary.VB6Frame()
        Me.opESReqEPIMedProtecao_000 = New VBLibrary.VB6OptionButton()
        Me.opESReqEPIMedProtecao_002 = New VBLibrary.VB6OptionButton()
        Me.opESReqEPIMedProtecao_001 = New VBLibrary.VB6OptionButton()
        Me.frAtenNR2 = New VBLibrary.VB6Frame()
        Me.opESReqEPICodFuncionamento_001 = New VBLibrary.VB6OptionButton()
        Me.opESReqEPICodFuncionamento_002 = New VBLibrary.VB6OptionButton()
        Me.opESReqEPICodFuncionamento_000 = New VBLibrary.VB6OptionButton()
        Me.frAtenNR3 = New VBLibrary.VB6Frame()
        Me.opESReqEPIPrazoValidade_000 = New VBLibrary.VB6OptionButton()
        Me.opESReqEPIPrazoValidade_002 = New VBLibrary.VB6OptionButton()
        Me.opESReqEPIPrazoValidade_001 = New VBLibrary.VB6OptionButton()
        Me.frAtenNR4 = New VBLibrary.VB6Frame()
        Me.opESReqEPIPeriodoTroca_001 = New VBLibrary.VB6OptionButton()
        Me.opESReqEPIPeriodoTroca_002 = New VBLibrary.VB6OptionButton()
        Me.opESReqEPIPeriodoTroca_000 = New VBLibrary.VB6OptionButton()
        Me.frAtenNR5 = New VBLibrary.VB6Frame()
        Me.opESReqEPIHigienizacao_000 = New VBLibrary.VB6OptionButton()
        Me.opESReqEPIHigienizacao_002 = New VBLibrary.VB6OptionButton()
        Me.opESReqEPIHigienizacao_001 = New VBLibrary.VB6OptionButton()
        Me.Picture1 = New VBLibrary.VB6PictureBox()
        Me.Label31 = New VBLibrary.VB6Label()
        Me.Label30 = New VBLibrary.VB6Label()
        Me.cmdPlst_001 = New VBLibrary.VB6CommandButton()
        Me.cmdPlst_002 = New VBLibrary.VB6CommandButton()
        Me.txTipEquip = New VBLibrary.VB6TextBox()
        Me.txDenom = New VBLibrary.VB6TextBox()
        Me.txCodEquipamento = New VBLibrary.VB6TextBox()
        Me.txNroCA = New VBLibrary.VB6TextBox()
        Me.PL1 = New CRPLst80.PL()
        Me.CRTBAR1 = New CRToolBar80.CRTBAR()
        Me.Label14 = New VBLibrary.VB6Label()
        Me.lblTipoEquipamento = New VBLibrary.VB6Label()
        Me.Label6 = New VBLibrary.VB6Label()
        Me.Label1 = New VBLibrary.VB6Label()
        Me.Label2 = New VBLibrary.VB6Label()
        Me.frEficEquip.SuspendLayout()
        Me.frESRequisitosEPI.SuspendLayout()
        Me.frAtenNR6.SuspendLayout()
        Me.frAtenNR1.SuspendLayout()
        Me.frAtenNR2.SuspendLayout()
        Me.frAtenNR3.SuspendLayout()
        Me.frAtenNR4.SuspendLayout()
        Me.frAtenNR5.SuspendLayout()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Picture1.SuspendLayout()
        CType(Me.PL1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'frEficEquip
        '
        Me.frEficEquip.BackColor = System.Drawing.SystemColors.Control
        Me.frEficEquip.Controls.Add(Me.opESEficacia_000)
        Me.frEficEquip.Controls.Add(Me.opESEficacia_002)
        Me.frEficEquip.Controls.Add(Me.opESEficacia_001)
        Me.frEficEquip.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frEficEquip.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frEficEquip.Location = New System.Drawing.Point(365, 176)
        Me.frEficEquip.Name = "frEficEquip"
        Me.frEficEquip.Size = New System.Drawing.Size(171, 39)
        Me.frEficEquip.TabIndex = 35
        Me.frEficEquip.TabStop = False
        Me.frEficEquip.Text = "*Eficácia Equipamento"
        '
        'opESEficacia_000
        '
        Me.opESEficacia_000.BackColor = System.Drawing.SystemColors.Control
        Me.opESEficacia_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opESEficacia_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opESEficacia_000.Location = New System.Drawing.Point(110, 17)
        Me.opESEficacia_000.Name = "opESEficacia_000"
        Me.opESEficacia_000.Size = New System.Drawing.Size(47, 16)
        Me.opESEficacia_000.TabIndex = 38
        Me.opESEficacia_000.TabStop = True
        Me.opESEficacia_000.Text = "BR"
        Me.ToolTip1.SetToolTip(Me.opESEficacia_000, "Não preenchido.")
        Me.opESEficacia_000.UseVisualStyleBackColor = False
        '
        'opESEficacia_002
        '
        Me.opESEficacia_002.BackColor = System.Drawing.SystemColors.Control
        Me.opESEficacia_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opESEficacia_002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opESEficacia_002.Location = New System.Drawing.Point(60, 17)
        Me.opESEficacia_002.Name = "opESEficacia_002"
        Me.opESEficacia_002.Size = New System.Drawing.Size(47, 16)
        Me.opESEficacia_002.TabIndex = 37
        Me.opESEficacia_002.TabStop = True
        Me.opESEficacia_002.Text = "Não"
        Me.opESEficacia_002.UseVisualStyleBackColor = False
        '
        'opESEficacia_001
        '
        Me.opESEficacia_001.BackColor = System.Drawing.SystemColors.Control
        Me.opESEficacia_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opESEficacia_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opESEficacia_001.Location = New System.Drawing.Point(8, 17)
        Me.opESEficacia_001.Name = "opESEficacia_001"
        Me.opESEficacia_001.Size = New System.Drawing.Size(43, 16)
        Me.opESEficacia_001.TabIndex = 36
        Me.opESEficacia_001.TabStop = True
        Me.opESEficacia_001.Text = "Sim"
        Me.opESEficacia_001.UseVisualStyleBackColor = False
        '
        'frESRequisitosEPI
        '
        Me.frESRequisitosEPI.BackColor = System.Drawing.SystemColors.Control
        Me.frESRequisitosEPI.Controls.Add(Me.frAtenNR6)
        Me.frESRequisitosEPI.Controls.Add(Me.frAtenNR1)
        Me.frESRequisitosEPI.Controls.Add(Me.frAtenNR2)
        Me.frESRequisitosEPI.Controls.Add(Me.frAtenNR3)
        Me.frESRequisitosEPI.Controls.Add(Me.frAtenNR4)
        Me.frESRequisitosEPI.Controls.Add(Me.frAtenNR5)
        Me.frESRequisitosEPI.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frESRequisitosEPI.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frESRequisitosEPI.Location = New System.Drawing.Point(12, 221)
        Me.frESRequisitosEPI.Name = "frESRequisitosEPI"
        Me.frESRequisitosEPI.Size = New System.Drawing.Size(524, 96)
        Me.frESRequisitosEPI.TabIndex = 14
        Me.frESRequisitosEPI.TabStop = False
        Me.frESRequisitosEPI.Text = "Atendimento Requisitos NR-06 e NR-09"
        '
        'frAtenNR6
        '
        Me.frAtenNR6.BackColor = System.Drawing.SystemColors.Control
        Me.frAtenNR6.Controls.Add(Me.opESReqEPIUsoIninterrupto_001)
        Me.frAtenNR6.Controls.Add(Me.opESReqEPIUsoIninterrupto_002)
        Me.frAtenNR6.Controls.Add(Me.opESReqEPIUsoIninterrupto_000)
        Me.frAtenNR6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frAtenNR6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frAtenNR6.Location = New System.Drawing.Point(353, 51)
        Me.frAtenNR6.Name = "frAtenNR6"
        Me.frAtenNR6.Size = New System.Drawing.Size(161, 38)
        Me.frAtenNR6.TabIndex = 41
        Me.frAtenNR6.TabStop = False
        Me.frAtenNR6.Text = "Uso Ininterrupto"
        '
        'opESReqEPIUsoIninterrupto_001
        '
        Me.opESReqEPIUsoIninterrupto_001.BackColor = System.Drawing.SystemColors.Control
        Me.opESReqEPIUsoIninterrupto_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opESReqEPIUsoIninterrupto_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opESReqEPIUsoIninterrupto_001.Location = New System.Drawing.Point(8, 14)
        Me.opESReqEPIUsoIninterrupto_001.Name = "opESReqEPIUsoIninterrupto_001"
        Me.opESReqEPIUsoIninterrupto_001.Size = New System.Drawing.Size(42, 18)
        Me.opESReqEPIUsoIninterrupto_001.TabIndex = 43
        Me.opESReqEPIUsoIninterrupto_001.TabStop = True
        Me.opESReqEPIUsoIninterrupto_001.Text = "Sim"
        Me.opESReqEPIUsoIninterrupto_001.UseVisualStyleBackColor = False
        '
        'opESReqEPIUsoIninterrupto_002
        '
        Me.opESReqEPIUsoIninterrupto_002.BackColor = System.Drawing.SystemColors.Control
        Me.opESReqEPIUsoIninterrupto_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opESReqEPIUsoIninterrupto_002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opESReqEPIUsoIninterrupto_002.Location = New System.Drawing.Point(56, 14)
        Me.opESReqEPIUsoIninterrupto_002.Name = "opESReqEPIUsoIninterrupto_002"
        Me.opESReqEPIUsoIninterrupto_002.Size = New System.Drawing.Size(46, 18)
        Me.opESReqEPIUsoIninterrupto_002.TabIndex = 42
        Me.opESReqEPIUsoIninterrupto_002.TabStop = True
        Me.opESReqEPIUsoIninterrupto_002.Text = "Não"
        Me.opESReqEPIUsoIninterrupto_002.UseVisualStyleBackColor = False
        '
        'opESReqEPIUsoIninterrupto_000
        '
        Me.opESReqEPIUsoIninterrupto_000.BackColor = System.Drawing.SystemColors.Control
        Me.opESReqEPIUsoIninterrupto_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opESReqEPIUsoIninterrupto_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opESReqEPIUsoIninterrupto_000.Location = New System.Drawing.Point(104, 14)
        Me.opESReqEPIUsoIninterrupto_000.Name = "opESReqEPIUsoIninterrupto_000"
        Me.opESReqEPIUsoIninterrupto_000.Size = New System.Drawing.Size(47, 18)
        Me.opESReqEPIUsoIninterrupto_000.TabIndex = 41
        Me.opESReqEPIUsoIninterrupto_000.TabStop = True
        Me.opESReqEPIUsoIninterrupto_000.Text = "BR"
        Me.ToolTip1.SetToolTip(Me.opESReqEPIUsoIninterrupto_000, "Não preenchido.")
        Me.opESReqEPIUsoIninterrupto_000.UseVisualStyleBackColor = False
        '
        'frAtenNR1
        '
        Me.frAtenNR1.BackColor = System.Drawing.SystemColors.Control
        Me.frAtenNR1.Controls.Add(Me.opESReqEPIMedProtecao_000)
        Me.frAtenNR1.Controls.Add(Me.opESReqEPIMedProtecao_002)
        Me.frAtenNR1.Controls.Add(Me.opESReqEPIMedProtecao_001)
        Me.frAtenNR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frAtenNR1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frAtenNR1.Location = New System.Drawing.Point(8, 14)
        Me.frAtenNR1.Name = "frAtenNR1"
        Me.frAtenNR1.Size = New System.Drawing.Size(168, 38)
        Me.frAtenNR1.TabIndex = 31
        Me.frAtenNR1.TabStop = False
        Me.frAtenNR1.Text = "*Medidas de Proteção"
        '
        'opESReqEPIMedProtecao_000
        '
        Me.opESReqEPIMedProtecao_000.BackColor = System.Drawing.SystemColors.Control
        Me.opESReqEPIMedProtecao_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opESReqEPIMedProtecao_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opESReqEPIMedProtecao_000.Location = New System.Drawing.Point(111, 16)
        Me.opESReqEPIMedProtecao_000.Name = "opESReqEPIMedProtecao_000"
        Me.opESReqEPIMedProtecao_000.Size = New System.Drawing.Size(47, 16)
        Me.opESReqEPIMedProtecao_000.TabIndex = 34
        Me.opESReqEPIMedProtecao_000.TabStop = True
        Me.opESReqEPIMedProtecao_000.Text = "BR"
        Me.ToolTip1.SetToolTip(Me.opESReqEPIMedProtecao_000, "Não preenchido.")
        Me.opESReqEPIMedProtecao_000.UseVisualStyleBackColor = False
        '
        'opESReqEPIMedProtecao_002
        '
        Me.opESReqEPIMedProtecao_002.BackColor = System.Drawing.SystemColors.Control
        Me.opESReqEPIMedProtecao_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opESReqEPIMedProtecao_002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opESReqEPIMedProtecao_002.Location = New System.Drawing.Point(59, 16)
        Me.opESReqEPIMedProtecao_002.Name = "opESReqEPIMedProtecao_002"
        Me.opESReqEPIMedProtecao_002.Size = New System.Drawing.Size(48, 16)
        Me.opESReqEPIMedProtecao_002.TabIndex = 33
        Me.opESReqEPIMedProtecao_002.TabStop = True
        Me.opESReqEPIMedProtecao_002.Text = "Não"
        Me.opESReqEPIMedProtecao_002.UseVisualStyleBackColor = False
        '
        'opESReqEPIMedProtecao_001
        '
        Me.opESReqEPIMedProtecao_001.BackColor = System.Drawing.SystemColors.Control
        Me.opESReqEPIMedProtecao_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opESReqEPIMedProtecao_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opESReqEPIMedProtecao_001.Location = New System.Drawing.Point(8, 16)
        Me.opESReqEPIMedProtecao_001.Name = "opESReqEPIMedProtecao_001"
        Me.opESReqEPIMedProtecao_001.Size = New System.Drawing.Size(44, 16)
        Me.opESReqEPIMedProtecao_001.TabIndex = 32
        Me.opESReqEPIMedProtecao_001.TabStop = True
        Me.opESReqEPIMedProtecao_001.Text = "Sim"
        Me.opESReqEPIMedProtecao_001.UseVisualStyleBackColor = False
        '
        'frAtenNR2
        '
        Me.frAtenNR2.BackColor = System.Drawing.SystemColors.Control
        Me.frAtenNR2.Controls.Add(Me.opESReqEPICodFuncionamento_001)
        Me.frAtenNR2.Controls.Add(Me.opESReqEPICodFuncionamento_002)
        Me.frAtenNR2.Controls.Add(Me.opESReqEPICodFuncionamento_000)
        Me.frAtenNR2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frAtenNR2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frAtenNR2.Location = New System.Drawing.Point(8, 51)
        Me.frAtenNR2.Name = "frAtenNR2"
        Me.frAtenNR2.Size = New System.Drawing.Size(168, 38)
        Me.frAtenNR2.TabIndex = 27
        Me.frAtenNR2.TabStop = False
        Me.frAtenNR2.Text = "*Condições de Funcionamento"
        '
        'opESReqEPICodFuncionamento_001
        '
        Me.opESReqEPICodFuncionamento_001.BackColor = System.Drawing.SystemColors.Control
        Me.opESReqEPICodFuncionamento_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opESReqEPICodFuncionamento_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opESReqEPICodFuncionamento_001.Location = New System.Drawing.Point(8, 16)
        Me.opESReqEPICodFuncionamento_001.Name = "opESReqEPICodFuncionamento_001"
        Me.opESReqEPICodFuncionamento_001.Size = New System.Drawing.Size(44, 16)
        Me.opESReqEPICodFuncionamento_001.TabIndex = 30
        Me.opESReqEPICodFuncionamento_001.TabStop = True
        Me.opESReqEPICodFuncionamento_001.Text = "Sim"
        Me.opESReqEPICodFuncionamento_001.UseVisualStyleBackColor = False
        '
        'opESReqEPICodFuncionamento_002
        '
        Me.opESReqEPICodFuncionamento_002.BackColor = System.Drawing.SystemColors.Control
        Me.opESReqEPICodFuncionamento_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opESReqEPICodFuncionamento_002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opESReqEPICodFuncionamento_002.Location = New System.Drawing.Point(59, 16)
        Me.opESReqEPICodFuncionamento_002.Name = "opESReqEPICodFuncionamento_002"
        Me.opESReqEPICodFuncionamento_002.Size = New System.Drawing.Size(48, 16)
        Me.opESReqEPICodFuncionamento_002.TabIndex = 29
        Me.opESReqEPICodFuncionamento_002.TabStop = True
        Me.opESReqEPICodFuncionamento_002.Text = "Não"
        Me.opESReqEPICodFuncionamento_002.UseVisualStyleBackColor = False
        '
        'opESReqEPICodFuncionamento_000
        '
        Me.opESReqEPICodFuncionamento_000.BackColor = System.Drawing.SystemColors.Control
        Me.opESReqEPICodFuncionamento_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opESReqEPICodFuncionamento_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opESReqEPICodFuncionamento_000.Location = New System.Drawing.Point(111, 16)
        Me.opESReqEPICodFuncionamento_000.Name = "opESReqEPICodFuncionamento_000"
        Me.opESReqEPICodFuncionamento_000.Size = New System.Drawing.Size(47, 16)
        Me.opESReqEPICodFuncionamento_000.TabIndex = 28
        Me.opESReqEPICodFuncionamento_000.TabStop = True
        Me.opESReqEPICodFuncionamento_000.Text = "BR"
        Me.ToolTip1.SetToolTip(Me.opESReqEPICodFuncionamento_000, "Não preenchido.")
        Me.opESReqEPICodFuncionamento_000.UseVisualStyleBackColor = False
        '
        'frAtenNR3
        '
        Me.frAtenNR3.BackColor = System.Drawing.SystemColors.Control
        Me.frAtenNR3.Controls.Add(Me.opESReqEPIPrazoValidade_000)
        Me.frAtenNR3.Controls.Add(Me.opESReqEPIPrazoValidade_002)
        Me.frAtenNR3.Controls.Add(Me.opESReqEPIPrazoValidade_001)
        Me.frAtenNR3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frAtenNR3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frAtenNR3.Location = New System.Drawing.Point(180, 14)
        Me.frAtenNR3.Name = "frAtenNR3"
        Me.frAtenNR3.Size = New System.Drawing.Size(168, 38)
        Me.frAtenNR3.TabIndex = 23
        Me.frAtenNR3.TabStop = False
        Me.frAtenNR3.Text = "*Prazo de Validade"
        '
        'opESReqEPIPrazoValidade_000
        '
        Me.opESReqEPIPrazoValidade_000.BackColor = System.Drawing.SystemColors.Control
        Me.opESReqEPIPrazoValidade_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opESReqEPIPrazoValidade_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opESReqEPIPrazoValidade_000.Location = New System.Drawing.Point(111, 16)
        Me.opESReqEPIPrazoValidade_000.Name = "opESReqEPIPrazoValidade_000"
        Me.opESReqEPIPrazoValidade_000.Size = New System.Drawing.Size(47, 16)
        Me.opESReqEPIPrazoValidade_000.TabIndex = 26
        Me.opESReqEPIPrazoValidade_000.TabStop = True
        Me.opESReqEPIPrazoValidade_000.Text = "BR"
        Me.ToolTip1.SetToolTip(Me.opESReqEPIPrazoValidade_000, "Não preenchido.")
        Me.opESReqEPIPrazoValidade_000.UseVisualStyleBackColor = False
        '
        'opESReqEPIPrazoValidade_002
        '
        Me.opESReqEPIPrazoValidade_002.BackColor = System.Drawing.SystemColors.Control
        Me.opESReqEPIPrazoValidade_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opESReqEPIPrazoValidade_002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opESReqEPIPrazoValidade_002.Location = New System.Drawing.Point(59, 16)
        Me.opESReqEPIPrazoValidade_002.Name = "opESReqEPIPrazoValidade_002"
        Me.opESReqEPIPrazoValidade_002.Size = New System.Drawing.Size(48, 16)
        Me.opESReqEPIPrazoValidade_002.TabIndex = 25
        Me.opESReqEPIPrazoValidade_002.TabStop = True
        Me.opESReqEPIPrazoValidade_002.Text = "Não"
        Me.opESReqEPIPrazoValidade_002.UseVisualStyleBackColor = False
        '
        'opESReqEPIPrazoValidade_001
        '
        Me.opESReqEPIPrazoValidade_001.BackColor = System.Drawing.SystemColors.Control
        Me.opESReqEPIPrazoValidade_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opESReqEPIPrazoValidade_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opESReqEPIPrazoValidade_001.Location = New System.Drawing.Point(8, 16)
        Me.opESReqEPIPrazoValidade_001.Name = "opESReqEPIPrazoValidade_001"
        Me.opESReqEPIPrazoValidade_001.Size = New System.Drawing.Size(44, 16)
        Me.opESReqEPIPrazoValidade_001.TabIndex = 24
        Me.opESReqEPIPrazoValidade_001.TabStop = True
        Me.opESReqEPIPrazoValidade_001.Text = "Sim"
        Me.opESReqEPIPrazoValidade_001.UseVisualStyleBackColor = False
        '
        'frAtenNR4
        '
        Me.frAtenNR4.BackColor = System.Drawing.SystemColors.Control
        Me.frAtenNR4.Controls.Add(Me.opESReqEPIPeriodoTroca_001)
        Me.frAtenNR4.Controls.Add(Me.opESReqEPIPeriodoTroca_002)
        Me.frAtenNR4.Controls.Add(Me.opESReqEPIPeriodoTroca_000)
        Me.frAtenNR4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frAtenNR4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frAtenNR4.Location = New System.Drawing.Point(180, 51)
        Me.frAtenNR4.Name = "frAtenNR4"
        Me.frAtenNR4.Size = New System.Drawing.Size(168, 38)
        Me.frAtenNR4.TabIndex = 19
        Me.frAtenNR4.TabStop = False
        Me.frAtenNR4.Text = "*Periodicidade de Troca"
        '
        'opESReqEPIPeriodoTroca_001
        '
        Me.opESReqEPIPeriodoTroca_001.BackColor = System.Drawing.SystemColors.Control
        Me.opESReqEPIPeriodoTroca_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opESReqEPIPeriodoTroca_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opESReqEPIPeriodoTroca_001.Location = New System.Drawing.Point(8, 16)
        Me.opESReqEPIPeriodoTroca_001.Name = "opESReqEPIPeriodoTroca_001"
        Me.opESReqEPIPeriodoTroca_001.Size = New System.Drawing.Size(44, 16)
        Me.opESReqEPIPeriodoTroca_001.TabIndex = 22
        Me.opESReqEPIPeriodoTroca_001.TabStop = True
        Me.opESReqEPIPeriodoTroca_001.Text = "Sim"
        Me.opESReqEPIPeriodoTroca_001.UseVisualStyleBackColor = False
        '
        'opESReqEPIPeriodoTroca_002
        '
        Me.opESReqEPIPeriodoTroca_002.BackColor = System.Drawing.SystemColors.Control
        Me.opESReqEPIPeriodoTroca_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opESReqEPIPeriodoTroca_002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opESReqEPIPeriodoTroca_002.Location = New System.Drawing.Point(59, 16)
        Me.opESReqEPIPeriodoTroca_002.Name = "opESReqEPIPeriodoTroca_002"
        Me.opESReqEPIPeriodoTroca_002.Size = New System.Drawing.Size(48, 16)
        Me.opESReqEPIPeriodoTroca_002.TabIndex = 21
        Me.opESReqEPIPeriodoTroca_002.TabStop = True
        Me.opESReqEPIPeriodoTroca_002.Text = "Não"
        Me.opESReqEPIPeriodoTroca_002.UseVisualStyleBackColor = False
        '
        'opESReqEPIPeriodoTroca_000
        '
        Me.opESReqEPIPeriodoTroca_000.BackColor = System.Drawing.SystemColors.Control
        Me.opESReqEPIPeriodoTroca_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opESReqEPIPeriodoTroca_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opESReqEPIPeriodoTroca_000.Location = New System.Drawing.Point(111, 16)
        Me.opESReqEPIPeriodoTroca_000.Name = "opESReqEPIPeriodoTroca_000"
        Me.opESReqEPIPeriodoTroca_000.Size = New System.Drawing.Size(47, 16)
        Me.opESReqEPIPeriodoTroca_000.TabIndex = 20
        Me.opESReqEPIPeriodoTroca_000.TabStop = True
        Me.opESReqEPIPeriodoTroca_000.Text = "BR"
        Me.ToolTip1.SetToolTip(Me.opESReqEPIPeriodoTroca_000, "Não preenchido.")
        Me.opESReqEPIPeriodoTroca_000.UseVisualStyleBackColor = False
        '
        'frAtenNR5
        '
        Me.frAtenNR5.BackColor = System.Drawing.SystemColors.Control
        Me.frAtenNR5.Controls.Add(Me.opESReqEPIHigienizacao_000)
        Me.frAtenNR5.Controls.Add(Me.opESReqEPIHigienizacao_002)
        Me.frAtenNR5.Controls.Add(Me.opESReqEPIHigienizacao_001)
        Me.frAtenNR5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frAtenNR5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frAtenNR5.Location = New System.Drawing.Point(352, 14)
        Me.frAtenNR5.Name = "frAtenNR5"
        Me.frAtenNR5.Size = New System.Drawing.Size(161, 38)
        Me.frAtenNR5.TabIndex = 15
        Me.frAtenNR5.TabStop = False
        Me.frAtenNR5.Text = "*Higienização"
        '
        'opESReqEPIHigienizacao_000
        '
        Me.opESReqEPIHigienizacao_000.BackColor = System.Drawing.SystemColors.Control
        Me.opESReqEPIHigienizacao_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opESReqEPIHigienizacao_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opESReqEPIHigienizacao_000.Location = New System.Drawing.Point(111, 16)
        Me.opESReqEPIHigienizacao_000.Name = "opESReqEPIHigienizacao_000"
        Me.opESReqEPIHigienizacao_000.Size = New System.Drawing.Size(46, 16)
        Me.opESReqEPIHigienizacao_000.TabIndex = 18
        Me.opESReqEPIHigienizacao_000.TabStop = True
        Me.opESReqEPIHigienizacao_000.Text = "BR"
        Me.ToolTip1.SetToolTip(Me.opESReqEPIHigienizacao_000, "Não preenchido.")
        Me.opESReqEPIHigienizacao_000.UseVisualStyleBackColor = False
        '
        'opESReqEPIHigienizacao_002
        '
        Me.opESReqEPIHigienizacao_002.BackColor = System.Drawing.SystemColors.Control
        Me.opESReqEPIHigienizacao_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opESReqEPIHigienizacao_002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opESReqEPIHigienizacao_002.Location = New System.Drawing.Point(59, 16)
        Me.opESReqEPIHigienizacao_002.Name = "opESReqEPIHigienizacao_002"
        Me.opESReqEPIHigienizacao_002.Size = New System.Drawing.Size(50, 16)
        Me.opESReqEPIHigienizacao_002.TabIndex = 17
        Me.opESReqEPIHigienizacao_002.TabStop = True
        Me.opESReqEPIHigienizacao_002.Text = "Não"
        Me.opESReqEPIHigienizacao_002.UseVisualStyleBackColor = False
        '
        'opESReqEPIHigienizacao_001
        '
        Me.opESReqEPIHigienizacao_001.BackColor = System.Drawing.SystemColors.Control
        Me.opESReqEPIHigienizacao_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opESReqEPIHigienizacao_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opESReqEPIHigienizacao_001.Location = New System.Drawing.Point(8, 16)
        Me.opESReqEPIHigienizacao_001.Name = "opESReqEPIHigienizacao_001"
        Me.opESReqEPIHigienizacao_001.Size = New System.Drawing.Size(45, 16)
        Me.opESReqEPIHigienizacao_001.TabIndex = 16
        Me.opESReqEPIHigienizacao_001.TabStop = True
        Me.opESReqEPIHigienizacao_001.Text = "Sim"
        Me.opESReqEPIHigienizacao_001.UseVisualStyleBackColor = False
        '
        'Picture1
        '
        Me.Picture1.AutoRedraw = True
        Me.Picture1.AutoSize = True
        Me.Picture1.BackColor = System.Drawing.SystemColors.Window
        Me.Picture1.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbFixedSingle
        Me.Picture1.Controls.Add(Me.Label31)
        Me.Picture1.Controls.Add(Me.Label30)
        Me.Picture1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Picture1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Picture1.Location = New System.Drawing.Point(0, 0)
        Me.Picture1.Name = "Picture1"
        Me.Picture1.Size = New System.Drawing.Size(547, 49)
        Me.Picture1.TabIndex = 10
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.BackColor = System.Drawing.SystemColors.Control
        Me.Label31.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label31.Location = New System.Drawing.Point(8, 4)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(98, 13)
        Me.Label31.TabIndex = 11
        Me.Label31.Text = "Mapa de Riscos"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.BackColor = System.Drawing.SystemColors.Control
        Me.Label30.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label30.Location = New System.Drawing.Point(24, 24)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(217, 13)
        Me.Label30.TabIndex = 12
        Me.Label30.Text = "Manutenção do mapa de riscos da empresa."
        '
        'cmdPlst_001
        '
        Me.cmdPlst_001.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPlst_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPlst_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPlst_001.Location = New System.Drawing.Point(117, 143)
        Me.cmdPlst_001.Name = "cmdPlst_001"
        Me.cmdPlst_001.Picture = CType(resources.GetObject("cmdPlst_001.Picture"), System.Drawing.Image)
        Me.cmdPlst_001.Size = New System.Drawing.Size(24, 22)
        Me.cmdPlst_001.TabIndex = 7
        Me.cmdPlst_001.Text = "..."
        Me.cmdPlst_001.UseVisualStyleBackColor = False
        '
        'cmdPlst_002
        '
        Me.cmdPlst_002.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPlst_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPlst_002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPlst_002.Location = New System.Drawing.Point(101, 103)
        Me.cmdPlst_002.Name = "cmdPlst_002"
        Me.cmdPlst_002.Picture = CType(resources.GetObject("cmdPlst_002.Picture"), System.Drawing.Image)
        Me.cmdPlst_002.Size = New System.Drawing.Size(24, 22)
        Me.cmdPlst_002.TabIndex = 6
        Me.cmdPlst_002.Text = "..."
        Me.cmdPlst_002.UseVisualStyleBackColor = False
        '
        'txTipEquip
        '
        Me.txTipEquip.Enabled = False
        Me.txTipEquip.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txTipEquip.Location = New System.Drawing.Point(12, 104)
        Me.txTipEquip.MaxLength = 8
        Me.txTipEquip.Name = "txTipEquip"
        Me.txTipEquip.Size = New System.Drawing.Size(85, 20)
        Me.txTipEquip.TabIndex = 5
        '
        'txDenom
        '
        Me.txDenom.Enabled = False
        Me.txDenom.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txDenom.Location = New System.Drawing.Point(148, 144)
        Me.txDenom.Name = "txDenom"
        Me.txDenom.Size = New System.Drawing.Size(388, 20)
        Me.txDenom.TabIndex = 4
        '
        'txCodEquipamento
        '
        Me.txCodEquipamento.Enabled = False
        Me.txCodEquipamento.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txCodEquipamento.Location = New System.Drawing.Point(12, 144)
        Me.txCodEquipamento.MaxLength = 40
        Me.txCodEquipamento.Name = "txCodEquipamento"
        Me.txCodEquipamento.Size = New System.Drawing.Size(101, 20)
        Me.txCodEquipamento.TabIndex = 1
        '
        'txNroCA
        '
        Me.txNroCA.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txNroCA.Location = New System.Drawing.Point(12, 188)
        Me.txNroCA.MaxLength = 15
        Me.txNroCA.Name = "txNroCA"
        Me.txNroCA.Size = New System.Drawing.Size(187, 20)
        Me.txNroCA.TabIndex = 0
        '
        'PL1
        '
        Me.PL1.BackColor = System.Drawing.SystemColors.Control
        Me.PL1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PL1.InvisibleAtRuntime = True
        Me.PL1.KeyPreview = True
        Me.PL1.Location = New System.Drawing.Point(496, 104)
        Me.PL1.Name = "PL1"
        Me.PL1.Size = New System.Drawing.Size(22, 22)
        Me.PL1.TabIndex = 36
        '
        'CRTBAR1
        '
        Me.CRTBAR1.Align = VBLibrary.VBRUN.AlignConstants.vbAlignTop
        Me.CRTBAR1.BackColor = System.Drawing.SystemColors.Control
        Me.CRTBAR1.Dock = System.Windows.Forms.DockStyle.Top
        Me.CRTBAR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CRTBAR1.Location = New System.Drawing.Point(0, 49)
        Me.CRTBAR1.Name = "CRTBAR1"
        Me.CRTBAR1.Size = New System.Drawing.Size(547, 39)
        Me.CRTBAR1.TabIndex = 13
        '
        'Label14
        '
        Me.Label14.Appearance = VBLibrary.VB6AppearanceConstants.vbFlat
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.SystemColors.Window
        Me.Label14.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label14.Location = New System.Drawing.Point(8, 88)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(93, 13)
        Me.Label14.TabIndex = 9
        Me.Label14.Text = "Tipo Equipamento"
        '
        'lblTipoEquipamento
        '
        Me.lblTipoEquipamento.BackColor = System.Drawing.SystemColors.Control
        Me.lblTipoEquipamento.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTipoEquipamento.ForeColor = System.Drawing.Color.Blue
        Me.lblTipoEquipamento.Location = New System.Drawing.Point(129, 106)
        Me.lblTipoEquipamento.Name = "lblTipoEquipamento"
        Me.lblTipoEquipamento.Size = New System.Drawing.Size(407, 16)
        Me.lblTipoEquipamento.TabIndex = 8
        Me.lblTipoEquipamento.Text = "lblTipoEquipamento"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(9, 128)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(69, 13)
        Me.Label6.TabIndex = 3
        Me.Label6.Text = "Equipamento"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(9, 172)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(197, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "*Número Certificado de  Aprovação (CA)"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Blue
        Me.Label2.Location = New System.Drawing.Point(269, 201)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(85, 13)
        Me.Label2.TabIndex = 40
        Me.Label2.Text = "* Integra eSocial"
        '
        'f76MapaRiscoEquip
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.vbFixedSingle
        Me.ClientSize = New System.Drawing.Size(547, 326)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.CRTBAR1)
        Me.Controls.Add(Me.Picture1)
        Me.Controls.Add(Me.frEficEquip)
        Me.Controls.Add(Me.frESRequisitosEPI)
        Me.Controls.Add(Me.cmdPlst_001)
        Me.Controls.Add(Me.cmdPlst_002)
        Me.Controls.Add(Me.txTipEquip)
        Me.Controls.Add(Me.txDenom)
        Me.Controls.Add(Me.txCodEquipamento)
        Me.Controls.Add(Me.txNroCA)
        Me.Controls.Add(Me.PL1)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.lblTipoEquipamento)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label1)
        Me.HelpContextID = 707100
        Me.Location = New System.Drawing.Point(89, 108)
        Me.MaxButton = False
        Me.MinButton = False
        Me.MinimizeBox = False
        Me.Name = "f76MapaRiscoEquip"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Form3"
        Me.frEficEquip.ResumeLayout(False)
        Me.frESRequisitosEPI.ResumeLayout(False)
        Me.frAtenNR6.ResumeLayout(False)
        Me.frAtenNR1.ResumeLayout(False)
        Me.frAtenNR2.ResumeLayout(False)
        Me.frAtenNR3.ResumeLayout(False)
        Me.frAtenNR4.ResumeLayout(False)
        Me.frAtenNR5.ResumeLayout(False)
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Picture1.ResumeLayout(False)
        Me.Picture1.PerformLayout()
        CType(Me.PL1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
End Class
