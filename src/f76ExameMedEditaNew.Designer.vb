<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class f76ExameMedEditaNew
    Inherits VBLibrary.VB6Form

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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
   Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f76ExameMedEditaNew))
		Me.chkHabilitado = New VBLibrary.VB6CheckBox()
		Me.frFaixaEtaria = New VBLibrary.VB6Frame()
		Me.txMenor18 = New VBLibrary.VB6TextBox()
		Me.tx18a45 = New VBLibrary.VB6TextBox()
		Me.txMaior45 = New VBLibrary.VB6TextBox()
		Me.Label10 = New VBLibrary.VB6Label()
		Me.Label9 = New VBLibrary.VB6Label()
		Me.Label8 = New VBLibrary.VB6Label()
		Me.cmdCustoExame = New VBLibrary.VB6CommandButton()
		Me.txCustoExame = New VBLibrary.VB6TextBox()
		Me.Picture1 = New VBLibrary.VB6PictureBox()
		Me.Label5 = New VBLibrary.VB6Label()
		Me.Label2 = New VBLibrary.VB6Label()
		Me.frPrinc = New VBLibrary.VB6Frame()
		Me.chkExameNaoIntPPP = New VBLibrary.VB6CheckBox()
		Me.chkExameNaoIntASO = New VBLibrary.VB6CheckBox()
		Me.chkExmAsoVincGHECargos = New VBLibrary.VB6CheckBox()
		Me.chkIdRelAnual = New VBLibrary.VB6CheckBox()
		Me.txObservacao = New VBLibrary.VB6TextBox()
		Me.frSexo = New VBLibrary.VB6Frame()
		Me.chkSexoMasc = New VBLibrary.VB6CheckBox()
		Me.chkSexoFem = New VBLibrary.VB6CheckBox()
		Me.Label4 = New VBLibrary.VB6Label()
		Me.frExCompl = New VBLibrary.VB6Frame()
		Me.PL1 = New CRPLst80.PL()
		Me.chkComplPartExPosAdm = New VBLibrary.VB6CheckBox()
		Me.chkComplPartExTrc = New VBLibrary.VB6CheckBox()
		Me.chkComplPartExRet = New VBLibrary.VB6CheckBox()
		Me.chkComplPartExPer = New VBLibrary.VB6CheckBox()
		Me.chkComplPartExDem = New VBLibrary.VB6CheckBox()
		Me.chkComplPartExAdm = New VBLibrary.VB6CheckBox()
		Me.cbPeriodicidade = New VBLibrary.VB6ComboBox()
		Me.cbTpExame = New VBLibrary.VB6ComboBox()
		Me.txCodExMed = New VBLibrary.VB6TextBox()
		Me.txDenominacao = New VBLibrary.VB6TextBox()
		Me.CRTBAR1 = New CRToolBar80.CRTBAR()
		Me.Label3 = New VBLibrary.VB6Label()
		Me.lblPeriodicidade = New VBLibrary.VB6Label()
		Me.Label1 = New VBLibrary.VB6Label()
		Me.Label7 = New VBLibrary.VB6Label()
		Me.Label6 = New VBLibrary.VB6Label()
		Me.frProcRealizado = New VBLibrary.VB6Frame()
		Me.txProcRealizado = New VBLibrary.VB6TextBox()
		Me.cmdPLst_003 = New VBLibrary.VB6CommandButton()
		Me.Label2_001 = New VBLibrary.VB6Label()
		Me.lblProcDiag = New VBLibrary.VB6Label()
		Me.frFaixaEtaria.SuspendLayout()
		CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.Picture1.SuspendLayout()
		Me.frPrinc.SuspendLayout()
		Me.frSexo.SuspendLayout()
		Me.frExCompl.SuspendLayout()
		CType(Me.PL1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.frProcRealizado.SuspendLayout()
		Me.SuspendLayout()
		'
		'chkHabilitado
		'
		Me.chkHabilitado.BackColor = System.Drawing.SystemColors.Control
		Me.chkHabilitado.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkHabilitado.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkHabilitado.Location = New System.Drawing.Point(503, 88)
		Me.chkHabilitado.Name = "chkHabilitado"
		Me.chkHabilitado.Size = New System.Drawing.Size(122, 17)
		Me.chkHabilitado.TabIndex = 39
		Me.chkHabilitado.Text = "Exame Desabilitado"
		Me.chkHabilitado.UseVisualStyleBackColor = False
		'
		'frFaixaEtaria
		'
		Me.frFaixaEtaria.BackColor = System.Drawing.SystemColors.Control
		Me.frFaixaEtaria.Controls.Add(Me.txMenor18)
		Me.frFaixaEtaria.Controls.Add(Me.tx18a45)
		Me.frFaixaEtaria.Controls.Add(Me.txMaior45)
		Me.frFaixaEtaria.Controls.Add(Me.Label10)
		Me.frFaixaEtaria.Controls.Add(Me.Label9)
		Me.frFaixaEtaria.Controls.Add(Me.Label8)
		Me.frFaixaEtaria.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.frFaixaEtaria.ForeColor = System.Drawing.SystemColors.ControlText
		Me.frFaixaEtaria.Location = New System.Drawing.Point(8, 180)
		Me.frFaixaEtaria.Name = "frFaixaEtaria"
		Me.frFaixaEtaria.Size = New System.Drawing.Size(249, 87)
		Me.frFaixaEtaria.TabIndex = 32
		Me.frFaixaEtaria.TabStop = False
		Me.frFaixaEtaria.Text = "Faixa Etária do Exame Complementar (Meses)"
		'
		'txMenor18
		'
		Me.txMenor18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txMenor18.Location = New System.Drawing.Point(192, 14)
		Me.txMenor18.MaxLength = 3
		Me.txMenor18.Name = "txMenor18"
		Me.txMenor18.Size = New System.Drawing.Size(41, 20)
		Me.txMenor18.TabIndex = 35
		'
		'tx18a45
		'
		Me.tx18a45.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.tx18a45.Location = New System.Drawing.Point(192, 36)
		Me.tx18a45.MaxLength = 3
		Me.tx18a45.Name = "tx18a45"
		Me.tx18a45.Size = New System.Drawing.Size(41, 20)
		Me.tx18a45.TabIndex = 34
		'
		'txMaior45
		'
		Me.txMaior45.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txMaior45.Location = New System.Drawing.Point(192, 58)
		Me.txMaior45.MaxLength = 3
		Me.txMaior45.Name = "txMaior45"
		Me.txMaior45.Size = New System.Drawing.Size(41, 20)
		Me.txMaior45.TabIndex = 33
		'
		'Label10
		'
		Me.Label10.AutoSize = True
		Me.Label10.BackColor = System.Drawing.SystemColors.Control
		Me.Label10.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label10.Location = New System.Drawing.Point(12, 18)
		Me.Label10.Name = "Label10"
		Me.Label10.Size = New System.Drawing.Size(174, 13)
		Me.Label10.TabIndex = 38
		Me.Label10.Text = "Colaboradores menores de 18 anos"
		'
		'Label9
		'
		Me.Label9.AutoSize = True
		Me.Label9.BackColor = System.Drawing.SystemColors.Control
		Me.Label9.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label9.Location = New System.Drawing.Point(12, 39)
		Me.Label9.Name = "Label9"
		Me.Label9.Size = New System.Drawing.Size(167, 13)
		Me.Label9.TabIndex = 37
		Me.Label9.Text = "Colaboradores entre 18 e 45 anos"
		'
		'Label8
		'
		Me.Label8.AutoSize = True
		Me.Label8.BackColor = System.Drawing.SystemColors.Control
		Me.Label8.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label8.Location = New System.Drawing.Point(12, 61)
		Me.Label8.Name = "Label8"
		Me.Label8.Size = New System.Drawing.Size(162, 13)
		Me.Label8.TabIndex = 36
		Me.Label8.Text = "Colaboradores acima de 45 anos"
		'
		'cmdCustoExame
		'
		Me.cmdCustoExame.BackColor = System.Drawing.SystemColors.Control
		Me.cmdCustoExame.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdCustoExame.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdCustoExame.Location = New System.Drawing.Point(261, 235)
		Me.cmdCustoExame.Name = "cmdCustoExame"
		Me.cmdCustoExame.Size = New System.Drawing.Size(110, 21)
		Me.cmdCustoExame.TabIndex = 29
		Me.cmdCustoExame.Text = "Custo Detalhado"
		Me.cmdCustoExame.UseVisualStyleBackColor = False
		Me.cmdCustoExame.Visible = False
		'
		'txCustoExame
		'
		Me.txCustoExame.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txCustoExame.Location = New System.Drawing.Point(268, 208)
		Me.txCustoExame.MaxLength = 12
		Me.txCustoExame.Multiline = True
		Me.txCustoExame.Name = "txCustoExame"
		Me.txCustoExame.Size = New System.Drawing.Size(93, 21)
		Me.txCustoExame.TabIndex = 27
		Me.txCustoExame.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'Picture1
		'
		Me.Picture1.AutoRedraw = True
		Me.Picture1.AutoSize = True
		Me.Picture1.BackColor = System.Drawing.SystemColors.Window
		Me.Picture1.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbFixedSingle
		Me.Picture1.Controls.Add(Me.Label5)
		Me.Picture1.Controls.Add(Me.Label2)
		Me.Picture1.Dock = System.Windows.Forms.DockStyle.Top
		Me.Picture1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Picture1.Location = New System.Drawing.Point(0, 0)
		Me.Picture1.Name = "Picture1"
		Me.Picture1.Size = New System.Drawing.Size(636, 49)
		Me.Picture1.TabIndex = 21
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
		Me.Label5.Size = New System.Drawing.Size(101, 13)
		Me.Label5.TabIndex = 22
		Me.Label5.Text = "Exames Médicos"
		'
		'Label2
		'
		Me.Label2.AutoSize = True
		Me.Label2.BackColor = System.Drawing.SystemColors.Control
		Me.Label2.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label2.Location = New System.Drawing.Point(24, 24)
		Me.Label2.Name = "Label2"
		Me.Label2.Size = New System.Drawing.Size(225, 13)
		Me.Label2.TabIndex = 23
		Me.Label2.Text = "Manutenção do cadastro de exames médicos."
		'
		'frPrinc
		'
		Me.frPrinc.BackColor = System.Drawing.SystemColors.Control
		Me.frPrinc.Controls.Add(Me.chkExameNaoIntPPP)
		Me.frPrinc.Controls.Add(Me.chkExameNaoIntASO)
		Me.frPrinc.Controls.Add(Me.chkExmAsoVincGHECargos)
		Me.frPrinc.Controls.Add(Me.chkIdRelAnual)
		Me.frPrinc.Controls.Add(Me.txObservacao)
		Me.frPrinc.Controls.Add(Me.frSexo)
		Me.frPrinc.Controls.Add(Me.Label4)
		Me.frPrinc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.frPrinc.ForeColor = System.Drawing.SystemColors.ControlText
		Me.frPrinc.Location = New System.Drawing.Point(8, 316)
		Me.frPrinc.Name = "frPrinc"
		Me.frPrinc.Size = New System.Drawing.Size(618, 161)
		Me.frPrinc.TabIndex = 18
		Me.frPrinc.TabStop = False
		'
		'chkExameNaoIntPPP
		'
		Me.chkExameNaoIntPPP.BackColor = System.Drawing.SystemColors.Control
		Me.chkExameNaoIntPPP.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkExameNaoIntPPP.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkExameNaoIntPPP.Location = New System.Drawing.Point(460, 40)
		Me.chkExameNaoIntPPP.Name = "chkExameNaoIntPPP"
		Me.chkExameNaoIntPPP.Size = New System.Drawing.Size(155, 16)
		Me.chkExameNaoIntPPP.TabIndex = 31
		Me.chkExameNaoIntPPP.Text = "eSocial - NÃO Integra PPP"
		Me.chkExameNaoIntPPP.UseVisualStyleBackColor = False
		'
		'chkExameNaoIntASO
		'
		Me.chkExameNaoIntASO.BackColor = System.Drawing.SystemColors.Control
		Me.chkExameNaoIntASO.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkExameNaoIntASO.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkExameNaoIntASO.Location = New System.Drawing.Point(460, 16)
		Me.chkExameNaoIntASO.Name = "chkExameNaoIntASO"
		Me.chkExameNaoIntASO.Size = New System.Drawing.Size(155, 16)
		Me.chkExameNaoIntASO.TabIndex = 30
		Me.chkExameNaoIntASO.Text = "eSocial - NÃO Integra ASO"
		Me.chkExameNaoIntASO.UseVisualStyleBackColor = False
		'
		'chkExmAsoVincGHECargos
		'
		Me.chkExmAsoVincGHECargos.BackColor = System.Drawing.SystemColors.Control
		Me.chkExmAsoVincGHECargos.Checked = True
		Me.chkExmAsoVincGHECargos.CheckState = System.Windows.Forms.CheckState.Checked
		Me.chkExmAsoVincGHECargos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkExmAsoVincGHECargos.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkExmAsoVincGHECargos.Location = New System.Drawing.Point(192, 40)
		Me.chkExmAsoVincGHECargos.Name = "chkExmAsoVincGHECargos"
		Me.chkExmAsoVincGHECargos.Size = New System.Drawing.Size(263, 17)
		Me.chkExmAsoVincGHECargos.TabIndex = 26
		Me.chkExmAsoVincGHECargos.Text = "Impressão no ASO vinculado ao GHE de Cargos"
		Me.ToolTip1.SetToolTip(Me.chkExmAsoVincGHECargos, "A impressão deste exame está condicionada à vinculação do cargo do colaborador ao" & _
        " GHE de cargos.")
		Me.chkExmAsoVincGHECargos.UseVisualStyleBackColor = False
		'
		'chkIdRelAnual
		'
		Me.chkIdRelAnual.BackColor = System.Drawing.SystemColors.Control
		Me.chkIdRelAnual.Checked = True
		Me.chkIdRelAnual.CheckState = System.Windows.Forms.CheckState.Checked
		Me.chkIdRelAnual.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkIdRelAnual.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkIdRelAnual.Location = New System.Drawing.Point(192, 16)
		Me.chkIdRelAnual.Name = "chkIdRelAnual"
		Me.chkIdRelAnual.Size = New System.Drawing.Size(197, 17)
		Me.chkIdRelAnual.TabIndex = 11
		Me.chkIdRelAnual.Text = "Integra Estatística Relatório Anual"
		Me.chkIdRelAnual.UseVisualStyleBackColor = False
		'
		'txObservacao
		'
		Me.txObservacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txObservacao.Location = New System.Drawing.Point(12, 76)
		Me.txObservacao.MaxLength = 250
		Me.txObservacao.Multiline = True
		Me.txObservacao.Name = "txObservacao"
		Me.txObservacao.ScrollBars = VBLibrary.VBRUN.ScrollBarConstants.vbVertical
		Me.txObservacao.Size = New System.Drawing.Size(597, 73)
		Me.txObservacao.TabIndex = 12
		'
		'frSexo
		'
		Me.frSexo.BackColor = System.Drawing.SystemColors.Control
		Me.frSexo.Controls.Add(Me.chkSexoMasc)
		Me.frSexo.Controls.Add(Me.chkSexoFem)
		Me.frSexo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.frSexo.ForeColor = System.Drawing.SystemColors.ControlText
		Me.frSexo.Location = New System.Drawing.Point(12, 12)
		Me.frSexo.Name = "frSexo"
		Me.frSexo.Size = New System.Drawing.Size(169, 45)
		Me.frSexo.TabIndex = 19
		Me.frSexo.TabStop = False
		Me.frSexo.Text = "Exame indicado para o sexo"
		'
		'chkSexoMasc
		'
		Me.chkSexoMasc.BackColor = System.Drawing.SystemColors.Control
		Me.chkSexoMasc.Checked = True
		Me.chkSexoMasc.CheckState = System.Windows.Forms.CheckState.Checked
		Me.chkSexoMasc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkSexoMasc.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkSexoMasc.Location = New System.Drawing.Point(12, 20)
		Me.chkSexoMasc.Name = "chkSexoMasc"
		Me.chkSexoMasc.Size = New System.Drawing.Size(78, 17)
		Me.chkSexoMasc.TabIndex = 9
		Me.chkSexoMasc.Text = "Masculino"
		Me.chkSexoMasc.UseVisualStyleBackColor = False
		'
		'chkSexoFem
		'
		Me.chkSexoFem.BackColor = System.Drawing.SystemColors.Control
		Me.chkSexoFem.Checked = True
		Me.chkSexoFem.CheckState = System.Windows.Forms.CheckState.Checked
		Me.chkSexoFem.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkSexoFem.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkSexoFem.Location = New System.Drawing.Point(96, 20)
		Me.chkSexoFem.Name = "chkSexoFem"
		Me.chkSexoFem.Size = New System.Drawing.Size(70, 17)
		Me.chkSexoFem.TabIndex = 10
		Me.chkSexoFem.Text = "Feminino"
		Me.chkSexoFem.UseVisualStyleBackColor = False
		'
		'Label4
		'
		Me.Label4.Appearance = VBLibrary.VB6AppearanceConstants.vbFlat
		Me.Label4.AutoSize = True
		Me.Label4.BackColor = System.Drawing.SystemColors.Window
		Me.Label4.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label4.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Label4.Location = New System.Drawing.Point(9, 60)
		Me.Label4.Name = "Label4"
		Me.Label4.Size = New System.Drawing.Size(65, 13)
		Me.Label4.TabIndex = 20
		Me.Label4.Text = "Observação"
		'
		'frExCompl
		'
		Me.frExCompl.BackColor = System.Drawing.SystemColors.Control
		Me.frExCompl.Controls.Add(Me.PL1)
		Me.frExCompl.Controls.Add(Me.chkComplPartExPosAdm)
		Me.frExCompl.Controls.Add(Me.chkComplPartExTrc)
		Me.frExCompl.Controls.Add(Me.chkComplPartExRet)
		Me.frExCompl.Controls.Add(Me.chkComplPartExPer)
		Me.frExCompl.Controls.Add(Me.chkComplPartExDem)
		Me.frExCompl.Controls.Add(Me.chkComplPartExAdm)
		Me.frExCompl.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.frExCompl.ForeColor = System.Drawing.SystemColors.ControlText
		Me.frExCompl.Location = New System.Drawing.Point(376, 148)
		Me.frExCompl.Name = "frExCompl"
		Me.frExCompl.Size = New System.Drawing.Size(250, 119)
		Me.frExCompl.TabIndex = 17
		Me.frExCompl.TabStop = False
		Me.frExCompl.Text = "Composição Exames Ocupacionais"
		'
		'PL1
		'
		Me.PL1.AutoRedraw = True
		Me.PL1.BackColor = System.Drawing.SystemColors.Control
		Me.PL1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
		Me.PL1.InvisibleAtRuntime = True
		Me.PL1.KeyPreview = True
		Me.PL1.Location = New System.Drawing.Point(231, -4)
		Me.PL1.Name = "PL1"
		Me.PL1.Size = New System.Drawing.Size(22, 22)
		Me.PL1.TabIndex = 42
		'
		'chkComplPartExPosAdm
		'
		Me.chkComplPartExPosAdm.BackColor = System.Drawing.SystemColors.Control
		Me.chkComplPartExPosAdm.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkComplPartExPosAdm.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkComplPartExPosAdm.Location = New System.Drawing.Point(123, 25)
		Me.chkComplPartExPosAdm.Name = "chkComplPartExPosAdm"
		Me.chkComplPartExPosAdm.Size = New System.Drawing.Size(114, 17)
		Me.chkComplPartExPosAdm.TabIndex = 25
		Me.chkComplPartExPosAdm.Text = "Pós-Admissional"
		Me.chkComplPartExPosAdm.UseVisualStyleBackColor = False
		'
		'chkComplPartExTrc
		'
		Me.chkComplPartExTrc.BackColor = System.Drawing.SystemColors.Control
		Me.chkComplPartExTrc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkComplPartExTrc.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkComplPartExTrc.Location = New System.Drawing.Point(123, 83)
		Me.chkComplPartExTrc.Name = "chkComplPartExTrc"
		Me.chkComplPartExTrc.Size = New System.Drawing.Size(126, 24)
		Me.chkComplPartExTrc.TabIndex = 8
		Me.chkComplPartExTrc.Text = "Mudança de Função"
		Me.chkComplPartExTrc.UseVisualStyleBackColor = False
		'
		'chkComplPartExRet
		'
		Me.chkComplPartExRet.BackColor = System.Drawing.SystemColors.Control
		Me.chkComplPartExRet.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkComplPartExRet.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkComplPartExRet.Location = New System.Drawing.Point(8, 86)
		Me.chkComplPartExRet.Name = "chkComplPartExRet"
		Me.chkComplPartExRet.Size = New System.Drawing.Size(109, 17)
		Me.chkComplPartExRet.TabIndex = 7
		Me.chkComplPartExRet.Text = "Retorno Trabalho"
		Me.chkComplPartExRet.UseVisualStyleBackColor = False
		'
		'chkComplPartExPer
		'
		Me.chkComplPartExPer.BackColor = System.Drawing.SystemColors.Control
		Me.chkComplPartExPer.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkComplPartExPer.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkComplPartExPer.Location = New System.Drawing.Point(123, 56)
		Me.chkComplPartExPer.Name = "chkComplPartExPer"
		Me.chkComplPartExPer.Size = New System.Drawing.Size(101, 17)
		Me.chkComplPartExPer.TabIndex = 6
		Me.chkComplPartExPer.Text = "Periódico"
		Me.chkComplPartExPer.UseVisualStyleBackColor = False
		'
		'chkComplPartExDem
		'
		Me.chkComplPartExDem.BackColor = System.Drawing.SystemColors.Control
		Me.chkComplPartExDem.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkComplPartExDem.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkComplPartExDem.Location = New System.Drawing.Point(8, 56)
		Me.chkComplPartExDem.Name = "chkComplPartExDem"
		Me.chkComplPartExDem.Size = New System.Drawing.Size(87, 17)
		Me.chkComplPartExDem.TabIndex = 5
		Me.chkComplPartExDem.Text = "Demissional"
		Me.chkComplPartExDem.UseVisualStyleBackColor = False
		'
		'chkComplPartExAdm
		'
		Me.chkComplPartExAdm.BackColor = System.Drawing.SystemColors.Control
		Me.chkComplPartExAdm.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkComplPartExAdm.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkComplPartExAdm.Location = New System.Drawing.Point(8, 25)
		Me.chkComplPartExAdm.Name = "chkComplPartExAdm"
		Me.chkComplPartExAdm.Size = New System.Drawing.Size(85, 17)
		Me.chkComplPartExAdm.TabIndex = 4
		Me.chkComplPartExAdm.Text = "Admissional"
		Me.chkComplPartExAdm.UseVisualStyleBackColor = False
		'
		'cbPeriodicidade
		'
		Me.cbPeriodicidade.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cbPeriodicidade.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.cbPeriodicidade.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cbPeriodicidade.Location = New System.Drawing.Point(179, 152)
		Me.cbPeriodicidade.Name = "cbPeriodicidade"
		Me.cbPeriodicidade.Size = New System.Drawing.Size(188, 21)
		Me.cbPeriodicidade.Style = VBLibrary.VBRUN.ComboBoxConstants.vbComboDropdownList
		Me.cbPeriodicidade.TabIndex = 3
		'
		'cbTpExame
		'
		Me.cbTpExame.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cbTpExame.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.cbTpExame.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cbTpExame.Location = New System.Drawing.Point(8, 152)
		Me.cbTpExame.Name = "cbTpExame"
		Me.cbTpExame.Size = New System.Drawing.Size(159, 21)
		Me.cbTpExame.Style = VBLibrary.VBRUN.ComboBoxConstants.vbComboDropdownList
		Me.cbTpExame.TabIndex = 2
		'
		'txCodExMed
		'
		Me.txCodExMed.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txCodExMed.Location = New System.Drawing.Point(8, 108)
		Me.txCodExMed.MaxLength = 10
		Me.txCodExMed.Name = "txCodExMed"
		Me.txCodExMed.Size = New System.Drawing.Size(99, 20)
		Me.txCodExMed.TabIndex = 0
		'
		'txDenominacao
		'
		Me.txDenominacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txDenominacao.Location = New System.Drawing.Point(124, 108)
		Me.txDenominacao.MaxLength = 100
		Me.txDenominacao.Name = "txDenominacao"
		Me.txDenominacao.Size = New System.Drawing.Size(505, 20)
		Me.txDenominacao.TabIndex = 1
		'
		'CRTBAR1
		'
		Me.CRTBAR1.Align = VBLibrary.VBRUN.AlignConstants.vbAlignTop
		Me.CRTBAR1.BackColor = System.Drawing.SystemColors.Control
		Me.CRTBAR1.Dock = System.Windows.Forms.DockStyle.Top
		Me.CRTBAR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CRTBAR1.Location = New System.Drawing.Point(0, 49)
		Me.CRTBAR1.Name = "CRTBAR1"
		Me.CRTBAR1.Size = New System.Drawing.Size(636, 39)
		Me.CRTBAR1.TabIndex = 24
		'
		'Label3
		'
		Me.Label3.AutoSize = True
		Me.Label3.BackColor = System.Drawing.SystemColors.Control
		Me.Label3.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label3.Location = New System.Drawing.Point(265, 192)
		Me.Label3.Name = "Label3"
		Me.Label3.Size = New System.Drawing.Size(84, 13)
		Me.Label3.TabIndex = 28
		Me.Label3.Text = "Custo do Exame"
		'
		'lblPeriodicidade
		'
		Me.lblPeriodicidade.AutoSize = True
		Me.lblPeriodicidade.BackColor = System.Drawing.SystemColors.Control
		Me.lblPeriodicidade.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.lblPeriodicidade.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblPeriodicidade.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblPeriodicidade.Location = New System.Drawing.Point(176, 136)
		Me.lblPeriodicidade.Name = "lblPeriodicidade"
		Me.lblPeriodicidade.Size = New System.Drawing.Size(71, 13)
		Me.lblPeriodicidade.TabIndex = 16
		Me.lblPeriodicidade.Text = "Periodicidade"
		'
		'Label1
		'
		Me.Label1.AutoSize = True
		Me.Label1.BackColor = System.Drawing.SystemColors.Control
		Me.Label1.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.Location = New System.Drawing.Point(5, 136)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(78, 13)
		Me.Label1.TabIndex = 15
		Me.Label1.Text = "Tipo de Exame"
		'
		'Label7
		'
		Me.Label7.AutoSize = True
		Me.Label7.BackColor = System.Drawing.SystemColors.Control
		Me.Label7.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label7.Location = New System.Drawing.Point(121, 92)
		Me.Label7.Name = "Label7"
		Me.Label7.Size = New System.Drawing.Size(73, 13)
		Me.Label7.TabIndex = 14
		Me.Label7.Text = "Denominação"
		'
		'Label6
		'
		Me.Label6.AutoSize = True
		Me.Label6.BackColor = System.Drawing.SystemColors.Control
		Me.Label6.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label6.Location = New System.Drawing.Point(5, 92)
		Me.Label6.Name = "Label6"
		Me.Label6.Size = New System.Drawing.Size(89, 13)
		Me.Label6.TabIndex = 13
		Me.Label6.Text = "Código do exame"
		'
		'frProcRealizado
		'
		Me.frProcRealizado.BackColor = System.Drawing.SystemColors.Control
		Me.frProcRealizado.Controls.Add(Me.txProcRealizado)
		Me.frProcRealizado.Controls.Add(Me.cmdPLst_003)
		Me.frProcRealizado.Controls.Add(Me.Label2_001)
		Me.frProcRealizado.Controls.Add(Me.lblProcDiag)
		Me.frProcRealizado.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.frProcRealizado.ForeColor = System.Drawing.SystemColors.ControlText
		Me.frProcRealizado.Location = New System.Drawing.Point(9, 267)
		Me.frProcRealizado.Name = "frProcRealizado"
		Me.frProcRealizado.Size = New System.Drawing.Size(617, 49)
		Me.frProcRealizado.TabIndex = 41
		Me.frProcRealizado.TabStop = False
		'
		'txProcRealizado
		'
		Me.txProcRealizado.Enabled = False
		Me.txProcRealizado.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txProcRealizado.Location = New System.Drawing.Point(96, 16)
		Me.txProcRealizado.MaxLength = 8
		Me.txProcRealizado.Name = "txProcRealizado"
		Me.txProcRealizado.Size = New System.Drawing.Size(85, 20)
		Me.txProcRealizado.TabIndex = 42
		'
		'cmdPLst_003
		'
		Me.cmdPLst_003.BackColor = System.Drawing.SystemColors.Control
		Me.cmdPLst_003.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdPLst_003.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdPLst_003.Location = New System.Drawing.Point(184, 15)
		Me.cmdPLst_003.Name = "cmdPLst_003"
		Me.cmdPLst_003.Picture = CType(resources.GetObject("cmdPLst_003.Picture"), System.Drawing.Image)
		Me.cmdPLst_003.Size = New System.Drawing.Size(24, 22)
		Me.cmdPLst_003.TabIndex = 41
		Me.cmdPLst_003.Text = "..."
		Me.cmdPLst_003.UseVisualStyleBackColor = False
		'
		'Label2_001
		'
		Me.Label2_001.BackColor = System.Drawing.SystemColors.Control
		Me.Label2_001.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label2_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label2_001.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label2_001.Location = New System.Drawing.Point(12, 12)
		Me.Label2_001.Name = "Label2_001"
		Me.Label2_001.Size = New System.Drawing.Size(81, 26)
		Me.Label2_001.TabIndex = 44
		Me.Label2_001.Text = "Procedimento Diagnóstico"
		'
		'lblProcDiag
		'
		Me.lblProcDiag.BackColor = System.Drawing.SystemColors.Control
		Me.lblProcDiag.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.lblProcDiag.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblProcDiag.ForeColor = System.Drawing.Color.Blue
		Me.lblProcDiag.Location = New System.Drawing.Point(212, 19)
		Me.lblProcDiag.Name = "lblProcDiag"
		Me.lblProcDiag.Size = New System.Drawing.Size(401, 17)
		Me.lblProcDiag.TabIndex = 43
		Me.lblProcDiag.Text = "lblProcDiag"
		'
		'f76ExameMedEditaNew
		'
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
		Me.AutoSize = True
		Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
		Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.vbFixedSingle
		Me.ClientSize = New System.Drawing.Size(636, 487)
		Me.ControlBox = False
		Me.Controls.Add(Me.frProcRealizado)
		Me.Controls.Add(Me.CRTBAR1)
		Me.Controls.Add(Me.Picture1)
		Me.Controls.Add(Me.chkHabilitado)
		Me.Controls.Add(Me.frFaixaEtaria)
		Me.Controls.Add(Me.cmdCustoExame)
		Me.Controls.Add(Me.txCustoExame)
		Me.Controls.Add(Me.frPrinc)
		Me.Controls.Add(Me.frExCompl)
		Me.Controls.Add(Me.cbPeriodicidade)
		Me.Controls.Add(Me.cbTpExame)
		Me.Controls.Add(Me.txCodExMed)
		Me.Controls.Add(Me.txDenominacao)
		Me.Controls.Add(Me.Label3)
		Me.Controls.Add(Me.lblPeriodicidade)
		Me.Controls.Add(Me.Label1)
		Me.Controls.Add(Me.Label7)
		Me.Controls.Add(Me.Label6)
		Me.HelpContextID = 70101100
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Location = New System.Drawing.Point(79, 98)
		Me.MaxButton = False
		Me.MinButton = False
		Me.MinimizeBox = False
		Me.Name = "f76ExameMedEditaNew"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
		Me.Text = "Form3"
		Me.frFaixaEtaria.ResumeLayout(False)
		Me.frFaixaEtaria.PerformLayout()
		CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.Picture1.ResumeLayout(False)
		Me.Picture1.PerformLayout()
		Me.frPrinc.ResumeLayout(False)
		Me.frPrinc.PerformLayout()
		Me.frSexo.ResumeLayout(False)
		Me.frExCompl.ResumeLayout(False)
		CType(Me.PL1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.frProcRealizado.ResumeLayout(False)
		Me.frProcRealizado.PerformLayout()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
Public WithEvents chkHabilitado As VBLibrary.VB6CheckBox
Public WithEvents frFaixaEtaria As VBLibrary.VB6Frame
Public WithEvents txMenor18 As VBLibrary.VB6TextBox
Public WithEvents tx18a45 As VBLibrary.VB6TextBox
Public WithEvents txMaior45 As VBLibrary.VB6TextBox
Public WithEvents Label10 As VBLibrary.VB6Label
Public WithEvents Label9 As VBLibrary.VB6Label
Public WithEvents Label8 As VBLibrary.VB6Label
Public WithEvents cmdCustoExame As VBLibrary.VB6CommandButton
Public WithEvents txCustoExame As VBLibrary.VB6TextBox
Public WithEvents Picture1 As VBLibrary.VB6PictureBox
Public WithEvents Label2 As VBLibrary.VB6Label
Public WithEvents Label5 As VBLibrary.VB6Label
Public WithEvents frPrinc As VBLibrary.VB6Frame
Public WithEvents chkExameNaoIntPPP As VBLibrary.VB6CheckBox
Public WithEvents chkExameNaoIntASO As VBLibrary.VB6CheckBox
Public WithEvents chkExmAsoVincGHECargos As VBLibrary.VB6CheckBox
Public WithEvents chkIdRelAnual As VBLibrary.VB6CheckBox
Public WithEvents txObservacao As VBLibrary.VB6TextBox
Public WithEvents frSexo As VBLibrary.VB6Frame
Public WithEvents chkSexoMasc As VBLibrary.VB6CheckBox
Public WithEvents chkSexoFem As VBLibrary.VB6CheckBox
Public WithEvents Label4 As VBLibrary.VB6Label
Public WithEvents frExCompl As VBLibrary.VB6Frame
Public WithEvents chkComplPartExPosAdm As VBLibrary.VB6CheckBox
Public WithEvents chkComplPartExTrc As VBLibrary.VB6CheckBox
Public WithEvents chkComplPartExRet As VBLibrary.VB6CheckBox
Public WithEvents chkComplPartExPer As VBLibrary.VB6CheckBox
Public WithEvents chkComplPartExDem As VBLibrary.VB6CheckBox
Public WithEvents chkComplPartExAdm As VBLibrary.VB6CheckBox
Public WithEvents cbPeriodicidade As VBLibrary.VB6ComboBox
Public WithEvents cbTpExame As VBLibrary.VB6ComboBox
Public WithEvents txCodExMed As VBLibrary.VB6TextBox
Public WithEvents txDenominacao As VBLibrary.VB6TextBox
Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
Public WithEvents Label3 As VBLibrary.VB6Label
Public WithEvents lblPeriodicidade As VBLibrary.VB6Label
Public WithEvents Label1 As VBLibrary.VB6Label
Public WithEvents Label7 As VBLibrary.VB6Label
Public WithEvents Label6 As VBLibrary.VB6Label
Public WithEvents frProcRealizado As VBLibrary.VB6Frame
Public WithEvents txProcRealizado As VBLibrary.VB6TextBox
Public WithEvents cmdPLst_003 As VBLibrary.VB6CommandButton
Public WithEvents Label2_001 As VBLibrary.VB6Label
Public WithEvents lblProcDiag As VBLibrary.VB6Label
	Public WithEvents PL1 As CRPLst80.PL
End Class
