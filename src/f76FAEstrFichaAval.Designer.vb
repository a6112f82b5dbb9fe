Imports VB6 = VBLibrary

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class f76FAEstrFichaAval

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f76FAEstrFichaAval))
        Me.Picture1 = New VB6.VB6PictureBox
        Me.Label3 = New VB6.VB6Label
        Me.Label2 = New VB6.VB6Label
        Me.frEstrFicha = New VB6.VB6Frame
        Me.frSexo = New VB6.VB6Frame
        Me.chkSexoFem = New VB6.VB6CheckBox
        Me.chkSexoMasc = New VB6.VB6CheckBox
        Me.frExCompl = New VB6.VB6Frame
        Me.chkPartExmPosAdm = New VB6.VB6CheckBox
        Me.chkPartExmEve = New VB6.VB6CheckBox
        Me.chkPartExmTrc = New VB6.VB6CheckBox
        Me.chkPartExmRet = New VB6.VB6CheckBox
        Me.chkPartExmPer = New VB6.VB6CheckBox
        Me.chkPartExmDem = New VB6.VB6CheckBox
        Me.chkPartExmAdm = New VB6.VB6CheckBox
        Me.txDenomFicha = New VB6.VB6TextBox
        Me.txCodFicha = New VB6.VB6TextBox
        Me.cmdPLst_001 = New VB6.VB6CommandButton
        Me.txCodAvaliacao = New VB6.VB6TextBox
        Me.cmdPLst_002 = New VB6.VB6CommandButton
        Me.txCodQuesito = New VB6.VB6TextBox
        Me.txTipoQuestao = New VB6.VB6TextBox
        Me.Label1 = New VB6.VB6Label
        Me.Denominação = New VB6.VB6Label
        Me.lblCodAvaliacao = New VB6.VB6Label
        Me.Label8 = New VB6.VB6Label
        Me.lblCodQuesito = New VB6.VB6Label
        Me.Label9 = New VB6.VB6Label
        Me.lblTipoQuestao = New VB6.VB6Label
        Me.Label10 = New VB6.VB6Label
        Me.TWFuncao = New VB6.VB6TreeView
        Me.PL1 = New CRPLst80.PL
        Me.CRTBAR1 = New CRToolBar80.CRTBAR
        Me.Label5 = New VB6.VB6Label
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Picture1.SuspendLayout()
        Me.frEstrFicha.SuspendLayout()
        Me.frSexo.SuspendLayout()
        Me.frExCompl.SuspendLayout()
        CType(Me.PL1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Picture1
        '
        Me.Picture1.AutoRedraw = True
        Me.Picture1.AutoSize = True
        Me.Picture1.BackColor = System.Drawing.SystemColors.Window
        Me.Picture1.BorderStyle = VB6.VB6BorderStyleConstants.vbFixedSingle
        Me.Picture1.Controls.Add(Me.Label3)
        Me.Picture1.Controls.Add(Me.Label2)
        Me.Picture1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Picture1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Picture1.Location = New System.Drawing.Point(0, 0)
        Me.Picture1.Name = "Picture1"
        Me.Picture1.Size = New System.Drawing.Size(698, 49)
        Me.Picture1.TabIndex = 28
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.BackStyle = VB6.VB6BackStyleConstants.vbTransparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(8, 4)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(161, 13)
        Me.Label3.TabIndex = 30
        Me.Label3.Text = "Ficha de Avaliação Médica"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.BackStyle = VB6.VB6BackStyleConstants.vbTransparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(24, 24)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(199, 13)
        Me.Label2.TabIndex = 29
        Me.Label2.Text = "Cadastro de fichas de avaliação médica."
        '
        'frEstrFicha
        '
        Me.frEstrFicha.BackColor = System.Drawing.SystemColors.Control
        Me.frEstrFicha.Controls.Add(Me.frSexo)
        Me.frEstrFicha.Controls.Add(Me.frExCompl)
        Me.frEstrFicha.Controls.Add(Me.txDenomFicha)
        Me.frEstrFicha.Controls.Add(Me.txCodFicha)
        Me.frEstrFicha.Controls.Add(Me.cmdPLst_001)
        Me.frEstrFicha.Controls.Add(Me.txCodAvaliacao)
        Me.frEstrFicha.Controls.Add(Me.cmdPLst_002)
        Me.frEstrFicha.Controls.Add(Me.txCodQuesito)
        Me.frEstrFicha.Controls.Add(Me.txTipoQuestao)
        Me.frEstrFicha.Controls.Add(Me.Label1)
        Me.frEstrFicha.Controls.Add(Me.Denominação)
        Me.frEstrFicha.Controls.Add(Me.lblCodAvaliacao)
        Me.frEstrFicha.Controls.Add(Me.Label8)
        Me.frEstrFicha.Controls.Add(Me.lblCodQuesito)
        Me.frEstrFicha.Controls.Add(Me.Label9)
        Me.frEstrFicha.Controls.Add(Me.lblTipoQuestao)
        Me.frEstrFicha.Controls.Add(Me.Label10)
        Me.frEstrFicha.Enabled = False
        Me.frEstrFicha.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frEstrFicha.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frEstrFicha.Location = New System.Drawing.Point(328, 88)
        Me.frEstrFicha.Name = "frEstrFicha"
        Me.frEstrFicha.Size = New System.Drawing.Size(361, 329)
        Me.frEstrFicha.TabIndex = 2
        Me.frEstrFicha.TabStop = False
        Me.frEstrFicha.Text = "Estrutura Ficha"
        '
        'frSexo
        '
        Me.frSexo.BackColor = System.Drawing.SystemColors.Control
        Me.frSexo.Controls.Add(Me.chkSexoFem)
        Me.frSexo.Controls.Add(Me.chkSexoMasc)
        Me.frSexo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frSexo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frSexo.Location = New System.Drawing.Point(12, 276)
        Me.frSexo.Name = "frSexo"
        Me.frSexo.Size = New System.Drawing.Size(201, 41)
        Me.frSexo.TabIndex = 25
        Me.frSexo.TabStop = False
        Me.frSexo.Text = "Questão indicada para o sexo"
        '
        'chkSexoFem
        '
        Me.chkSexoFem.BackColor = System.Drawing.SystemColors.Control
        Me.chkSexoFem.Checked = True
        Me.chkSexoFem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSexoFem.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSexoFem.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkSexoFem.Location = New System.Drawing.Point(100, 16)
        Me.chkSexoFem.Name = "chkSexoFem"
        Me.chkSexoFem.Size = New System.Drawing.Size(78, 17)
        Me.chkSexoFem.TabIndex = 27
        Me.chkSexoFem.Text = "Feminino"
        Me.chkSexoFem.UseVisualStyleBackColor = False
        '
        'chkSexoMasc
        '
        Me.chkSexoMasc.BackColor = System.Drawing.SystemColors.Control
        Me.chkSexoMasc.Checked = True
        Me.chkSexoMasc.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSexoMasc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSexoMasc.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkSexoMasc.Location = New System.Drawing.Point(12, 16)
        Me.chkSexoMasc.Name = "chkSexoMasc"
        Me.chkSexoMasc.Size = New System.Drawing.Size(78, 17)
        Me.chkSexoMasc.TabIndex = 26
        Me.chkSexoMasc.Text = "Masculino"
        Me.chkSexoMasc.UseVisualStyleBackColor = False
        '
        'frExCompl
        '
        Me.frExCompl.BackColor = System.Drawing.SystemColors.Control
        Me.frExCompl.Controls.Add(Me.chkPartExmPosAdm)
        Me.frExCompl.Controls.Add(Me.chkPartExmEve)
        Me.frExCompl.Controls.Add(Me.chkPartExmTrc)
        Me.frExCompl.Controls.Add(Me.chkPartExmRet)
        Me.frExCompl.Controls.Add(Me.chkPartExmPer)
        Me.frExCompl.Controls.Add(Me.chkPartExmDem)
        Me.frExCompl.Controls.Add(Me.chkPartExmAdm)
        Me.frExCompl.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frExCompl.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frExCompl.Location = New System.Drawing.Point(12, 188)
        Me.frExCompl.Name = "frExCompl"
        Me.frExCompl.Size = New System.Drawing.Size(337, 81)
        Me.frExCompl.TabIndex = 18
        Me.frExCompl.TabStop = False
        Me.frExCompl.Text = "Participação Exames Ocupacionais"
        '
        'chkPartExmPosAdm
        '
        Me.chkPartExmPosAdm.BackColor = System.Drawing.SystemColors.Control
        Me.chkPartExmPosAdm.Checked = True
        Me.chkPartExmPosAdm.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkPartExmPosAdm.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkPartExmPosAdm.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkPartExmPosAdm.Location = New System.Drawing.Point(100, 20)
        Me.chkPartExmPosAdm.Name = "chkPartExmPosAdm"
        Me.chkPartExmPosAdm.Size = New System.Drawing.Size(105, 17)
        Me.chkPartExmPosAdm.TabIndex = 32
        Me.chkPartExmPosAdm.Text = "Pós-Admissional"
        Me.chkPartExmPosAdm.UseVisualStyleBackColor = False
        '
        'chkPartExmEve
        '
        Me.chkPartExmEve.BackColor = System.Drawing.SystemColors.Control
        Me.chkPartExmEve.Checked = True
        Me.chkPartExmEve.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkPartExmEve.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkPartExmEve.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkPartExmEve.Location = New System.Drawing.Point(12, 60)
        Me.chkPartExmEve.Name = "chkPartExmEve"
        Me.chkPartExmEve.Size = New System.Drawing.Size(69, 17)
        Me.chkPartExmEve.TabIndex = 24
        Me.chkPartExmEve.Text = "Eventual"
        Me.chkPartExmEve.UseVisualStyleBackColor = False
        '
        'chkPartExmTrc
        '
        Me.chkPartExmTrc.BackColor = System.Drawing.SystemColors.Control
        Me.chkPartExmTrc.Checked = True
        Me.chkPartExmTrc.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkPartExmTrc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkPartExmTrc.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkPartExmTrc.Location = New System.Drawing.Point(208, 40)
        Me.chkPartExmTrc.Name = "chkPartExmTrc"
        Me.chkPartExmTrc.Size = New System.Drawing.Size(126, 17)
        Me.chkPartExmTrc.TabIndex = 23
        Me.chkPartExmTrc.Text = "Mudança de Função"
        Me.chkPartExmTrc.UseVisualStyleBackColor = False
        '
        'chkPartExmRet
        '
        Me.chkPartExmRet.BackColor = System.Drawing.SystemColors.Control
        Me.chkPartExmRet.Checked = True
        Me.chkPartExmRet.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkPartExmRet.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkPartExmRet.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkPartExmRet.Location = New System.Drawing.Point(100, 40)
        Me.chkPartExmRet.Name = "chkPartExmRet"
        Me.chkPartExmRet.Size = New System.Drawing.Size(65, 17)
        Me.chkPartExmRet.TabIndex = 22
        Me.chkPartExmRet.Text = "Retorno"
        Me.chkPartExmRet.UseVisualStyleBackColor = False
        '
        'chkPartExmPer
        '
        Me.chkPartExmPer.BackColor = System.Drawing.SystemColors.Control
        Me.chkPartExmPer.Checked = True
        Me.chkPartExmPer.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkPartExmPer.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkPartExmPer.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkPartExmPer.Location = New System.Drawing.Point(12, 40)
        Me.chkPartExmPer.Name = "chkPartExmPer"
        Me.chkPartExmPer.Size = New System.Drawing.Size(75, 17)
        Me.chkPartExmPer.TabIndex = 21
        Me.chkPartExmPer.Text = "Periódico"
        Me.chkPartExmPer.UseVisualStyleBackColor = False
        '
        'chkPartExmDem
        '
        Me.chkPartExmDem.BackColor = System.Drawing.SystemColors.Control
        Me.chkPartExmDem.Checked = True
        Me.chkPartExmDem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkPartExmDem.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkPartExmDem.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkPartExmDem.Location = New System.Drawing.Point(208, 20)
        Me.chkPartExmDem.Name = "chkPartExmDem"
        Me.chkPartExmDem.Size = New System.Drawing.Size(86, 17)
        Me.chkPartExmDem.TabIndex = 20
        Me.chkPartExmDem.Text = "Demissional"
        Me.chkPartExmDem.UseVisualStyleBackColor = False
        '
        'chkPartExmAdm
        '
        Me.chkPartExmAdm.BackColor = System.Drawing.SystemColors.Control
        Me.chkPartExmAdm.Checked = True
        Me.chkPartExmAdm.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkPartExmAdm.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkPartExmAdm.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkPartExmAdm.Location = New System.Drawing.Point(12, 20)
        Me.chkPartExmAdm.Name = "chkPartExmAdm"
        Me.chkPartExmAdm.Size = New System.Drawing.Size(81, 17)
        Me.chkPartExmAdm.TabIndex = 19
        Me.chkPartExmAdm.Text = "Admissional"
        Me.chkPartExmAdm.UseVisualStyleBackColor = False
        '
        'txDenomFicha
        '
        Me.txDenomFicha.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txDenomFicha.Location = New System.Drawing.Point(104, 36)
        Me.txDenomFicha.MaxLength = 30
        Me.txDenomFicha.Name = "txDenomFicha"
        Me.txDenomFicha.Size = New System.Drawing.Size(247, 20)
        Me.txDenomFicha.TabIndex = 9
        '
        'txCodFicha
        '
        Me.txCodFicha.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txCodFicha.Location = New System.Drawing.Point(12, 36)
        Me.txCodFicha.MaxLength = 8
        Me.txCodFicha.Name = "txCodFicha"
        Me.txCodFicha.Size = New System.Drawing.Size(79, 20)
        Me.txCodFicha.TabIndex = 8
        '
        'cmdPLst_001
        '
        Me.cmdPLst_001.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPLst_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPLst_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPLst_001.Location = New System.Drawing.Point(88, 75)
        Me.cmdPLst_001.Name = "cmdPLst_001"
        Me.cmdPLst_001.Picture = CType(resources.GetObject("cmdPLst_001.Picture"), System.Drawing.Image)
        Me.cmdPLst_001.Size = New System.Drawing.Size(24, 22)
        Me.cmdPLst_001.TabIndex = 7
        Me.cmdPLst_001.Text = "..."
        Me.cmdPLst_001.UseVisualStyleBackColor = False
        '
        'txCodAvaliacao
        '
        Me.txCodAvaliacao.Enabled = False
        Me.txCodAvaliacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txCodAvaliacao.Location = New System.Drawing.Point(12, 76)
        Me.txCodAvaliacao.Name = "txCodAvaliacao"
        Me.txCodAvaliacao.Size = New System.Drawing.Size(73, 20)
        Me.txCodAvaliacao.TabIndex = 6
        '
        'cmdPLst_002
        '
        Me.cmdPLst_002.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPLst_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPLst_002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPLst_002.Location = New System.Drawing.Point(88, 115)
        Me.cmdPLst_002.Name = "cmdPLst_002"
        Me.cmdPLst_002.Picture = CType(resources.GetObject("cmdPLst_002.Picture"), System.Drawing.Image)
        Me.cmdPLst_002.Size = New System.Drawing.Size(24, 22)
        Me.cmdPLst_002.TabIndex = 5
        Me.cmdPLst_002.Text = "..."
        Me.cmdPLst_002.UseVisualStyleBackColor = False
        '
        'txCodQuesito
        '
        Me.txCodQuesito.Enabled = False
        Me.txCodQuesito.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txCodQuesito.Location = New System.Drawing.Point(12, 116)
        Me.txCodQuesito.MaxLength = 10
        Me.txCodQuesito.Name = "txCodQuesito"
        Me.txCodQuesito.Size = New System.Drawing.Size(73, 20)
        Me.txCodQuesito.TabIndex = 4
        '
        'txTipoQuestao
        '
        Me.txTipoQuestao.Enabled = False
        Me.txTipoQuestao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txTipoQuestao.Location = New System.Drawing.Point(12, 156)
        Me.txTipoQuestao.MaxLength = 4
        Me.txTipoQuestao.Name = "txTipoQuestao"
        Me.txTipoQuestao.Size = New System.Drawing.Size(93, 20)
        Me.txTipoQuestao.TabIndex = 3
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.BackStyle = VB6.VB6BackStyleConstants.vbTransparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(9, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(69, 13)
        Me.Label1.TabIndex = 17
        Me.Label1.Text = "Código Ficha"
        '
        'Denominação
        '
        Me.Denominação.AutoSize = True
        Me.Denominação.BackColor = System.Drawing.SystemColors.Control
        Me.Denominação.BackStyle = VB6.VB6BackStyleConstants.vbTransparent
        Me.Denominação.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Denominação.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Denominação.Location = New System.Drawing.Point(101, 20)
        Me.Denominação.Name = "Denominação"
        Me.Denominação.Size = New System.Drawing.Size(73, 13)
        Me.Denominação.TabIndex = 16
        Me.Denominação.Text = "Denominação"
        '
        'lblCodAvaliacao
        '
        Me.lblCodAvaliacao.AutoSize = True
        Me.lblCodAvaliacao.BackColor = System.Drawing.SystemColors.Control
        Me.lblCodAvaliacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCodAvaliacao.ForeColor = System.Drawing.Color.Blue
        Me.lblCodAvaliacao.Location = New System.Drawing.Point(112, 80)
        Me.lblCodAvaliacao.Name = "lblCodAvaliacao"
        Me.lblCodAvaliacao.Size = New System.Drawing.Size(83, 13)
        Me.lblCodAvaliacao.TabIndex = 15
        Me.lblCodAvaliacao.Text = "lblCodAvaliacao"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.BackStyle = VB6.VB6BackStyleConstants.vbTransparent
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(9, 60)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(79, 13)
        Me.Label8.TabIndex = 14
        Me.Label8.Text = "Cód. Avaliação"
        '
        'lblCodQuesito
        '
        Me.lblCodQuesito.AutoSize = True
        Me.lblCodQuesito.BackColor = System.Drawing.SystemColors.Control
        Me.lblCodQuesito.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCodQuesito.ForeColor = System.Drawing.Color.Blue
        Me.lblCodQuesito.Location = New System.Drawing.Point(112, 120)
        Me.lblCodQuesito.Name = "lblCodQuesito"
        Me.lblCodQuesito.Size = New System.Drawing.Size(72, 13)
        Me.lblCodQuesito.TabIndex = 13
        Me.lblCodQuesito.Text = "lblCodQuesito"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.BackStyle = VB6.VB6BackStyleConstants.vbTransparent
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(9, 100)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(68, 13)
        Me.Label9.TabIndex = 12
        Me.Label9.Text = "Cód. Quesito"
        '
        'lblTipoQuestao
        '
        Me.lblTipoQuestao.AutoSize = True
        Me.lblTipoQuestao.BackColor = System.Drawing.SystemColors.Control
        Me.lblTipoQuestao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTipoQuestao.ForeColor = System.Drawing.Color.Blue
        Me.lblTipoQuestao.Location = New System.Drawing.Point(112, 160)
        Me.lblTipoQuestao.Name = "lblTipoQuestao"
        Me.lblTipoQuestao.Size = New System.Drawing.Size(78, 13)
        Me.lblTipoQuestao.TabIndex = 11
        Me.lblTipoQuestao.Text = "lblTipoQuestao"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.BackStyle = VB6.VB6BackStyleConstants.vbTransparent
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(9, 140)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(71, 13)
        Me.Label10.TabIndex = 10
        Me.Label10.Text = "Tipo Questão"
        '
        'TWFuncao
        '
        Me.TWFuncao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TWFuncao.Indent = 38
        Me.TWFuncao.LabelEdit = VB6.MSComctlLib.LabelEditConstants.tvwAutomatic
        Me.TWFuncao.Location = New System.Drawing.Point(8, 92)
        Me.TWFuncao.Name = "TWFuncao"
        Me.TWFuncao.ShowRootLines = False
        Me.TWFuncao.Size = New System.Drawing.Size(309, 325)
        Me.TWFuncao.TabIndex = 0
        '
        'PL1
        '
        Me.PL1.BackColor = System.Drawing.SystemColors.Control
        Me.PL1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PL1.InvisibleAtRuntime = True
        Me.PL1.KeyPreview = True
        Me.PL1.Location = New System.Drawing.Point(308, 388)
        Me.PL1.Name = "PL1"
        Me.PL1.Size = New System.Drawing.Size(22, 22)
        Me.PL1.TabIndex = 29
        '
        'CRTBAR1
        '
        Me.CRTBAR1.Align = VB6.VBRUN.AlignConstants.vbAlignTop
        Me.CRTBAR1.BackColor = System.Drawing.SystemColors.Control
        Me.CRTBAR1.Dock = System.Windows.Forms.DockStyle.Top
        Me.CRTBAR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CRTBAR1.Location = New System.Drawing.Point(0, 49)
        Me.CRTBAR1.Name = "CRTBAR1"
        Me.CRTBAR1.Size = New System.Drawing.Size(698, 39)
        Me.CRTBAR1.TabIndex = 31
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(296, 400)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(5, 1)
        Me.Label5.TabIndex = 1
        Me.Label5.Text = "Label5"
        '
        'f76FAEstrFichaAval
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BorderStyle = VB6.VBRUN.FormBorderStyleConstants.vbFixedSingle
        Me.ClientSize = New System.Drawing.Size(698, 427)
        Me.Controls.Add(Me.CRTBAR1)
        Me.Controls.Add(Me.Picture1)
        Me.Controls.Add(Me.frEstrFicha)
        Me.Controls.Add(Me.TWFuncao)
        Me.Controls.Add(Me.PL1)
        Me.Controls.Add(Me.Label5)
        Me.HelpContextID = 70109300
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(0, -3)
        Me.MaxButton = False
        Me.MDIChild = True
        Me.Name = "f76FAEstrFichaAval"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Tag = "8302000"
        Me.Text = "Estrutura Ficha de Avaliação Médica"
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Picture1.ResumeLayout(False)
        Me.Picture1.PerformLayout()
        Me.frEstrFicha.ResumeLayout(False)
        Me.frEstrFicha.PerformLayout()
        Me.frSexo.ResumeLayout(False)
        Me.frExCompl.ResumeLayout(False)
        CType(Me.PL1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public cmdPLst As VB6.VB6ControlArray(Of VB6.VB6CommandButton)
    Public WithEvents Picture1 As VB6.VB6PictureBox
    Public WithEvents Label3 As VB6.VB6Label
    Public WithEvents Label2 As VB6.VB6Label
    Public WithEvents frEstrFicha As VB6.VB6Frame
    Public WithEvents frSexo As VB6.VB6Frame
    Public WithEvents chkSexoFem As VB6.VB6CheckBox
    Public WithEvents chkSexoMasc As VB6.VB6CheckBox
    Public WithEvents frExCompl As VB6.VB6Frame
    Public WithEvents chkPartExmPosAdm As VB6.VB6CheckBox
    Public WithEvents chkPartExmEve As VB6.VB6CheckBox
    Public WithEvents chkPartExmTrc As VB6.VB6CheckBox
    Public WithEvents chkPartExmRet As VB6.VB6CheckBox
    Public WithEvents chkPartExmPer As VB6.VB6CheckBox
    Public WithEvents chkPartExmDem As VB6.VB6CheckBox
    Public WithEvents chkPartExmAdm As VB6.VB6CheckBox
    Public WithEvents txDenomFicha As VB6.VB6TextBox
    Public WithEvents txCodFicha As VB6.VB6TextBox
    Public WithEvents cmdPLst_001 As VB6.VB6CommandButton
    Public WithEvents txCodAvaliacao As VB6.VB6TextBox
    Public WithEvents cmdPLst_002 As VB6.VB6CommandButton
    Public WithEvents txCodQuesito As VB6.VB6TextBox
    Public WithEvents txTipoQuestao As VB6.VB6TextBox
    Public WithEvents Label1 As VB6.VB6Label
    Public WithEvents Denominação As VB6.VB6Label
    Public WithEvents lblCodAvaliacao As VB6.VB6Label
    Public WithEvents Label8 As VB6.VB6Label
    Public WithEvents lblCodQuesito As VB6.VB6Label
    Public WithEvents Label9 As VB6.VB6Label
    Public WithEvents lblTipoQuestao As VB6.VB6Label
    Public WithEvents Label10 As VB6.VB6Label
    Public WithEvents TWFuncao As VB6.VB6TreeView
    Public WithEvents PL1 As CRPLst80.PL
    Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
    Public WithEvents Label5 As VB6.VB6Label
End Class
