<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class f76RiscoCadastroNew
#Region "Windows Form Designer generated code "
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
	Public opCritAval As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
	Public WithEvents Picture1 As VBLibrary.VB6PictureBox
	Public WithEvents Label6 As VBLibrary.VB6Label
	Public WithEvents Label4 As VBLibrary.VB6Label
	Public WithEvents TWRisco As VBLibrary.VB6TreeView
	Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
	Public WithEvents PL1 As CRPLst80.PL
	Public WithEvents lblGrpRisco As VBLibrary.VB6Label
	Public WithEvents lblRisco As VBLibrary.VB6Label
	Public WithEvents Label5 As VBLibrary.VB6Label
	Public WithEvents frRisco As VBLibrary.VB6Frame
	Public WithEvents frAvaliacao As VBLibrary.VB6Frame
	Public WithEvents cbUnidadeMedida As VBLibrary.VB6ComboBox
	Public WithEvents frCriterio As VBLibrary.VB6Frame
	Public WithEvents opCritAval_001 As VBLibrary.VB6OptionButton
	Public WithEvents opCritAval_000 As VBLibrary.VB6OptionButton
	Public WithEvents Label7 As VBLibrary.VB6Label
	Public WithEvents frmObservacao As VBLibrary.VB6Frame
	Public WithEvents txObserv As VBLibrary.VB6TextBox
	Public WithEvents chkHabilitado As VBLibrary.VB6CheckBox
	Public WithEvents cmdPLst_001 As VBLibrary.VB6CommandButton
	Public WithEvents txCodAgente As VBLibrary.VB6TextBox
	Public WithEvents frRuidoCalor As VBLibrary.VB6Frame
	Public WithEvents chkFrio As VBLibrary.VB6CheckBox
	Public WithEvents chkCalor As VBLibrary.VB6CheckBox
	Public WithEvents chkIdPressao As VBLibrary.VB6CheckBox
	Public WithEvents chkIdVibracao As VBLibrary.VB6CheckBox
	Public WithEvents chkIdUmidade As VBLibrary.VB6CheckBox
	Public WithEvents chkIdRadiacao As VBLibrary.VB6CheckBox
	Public WithEvents chkIdCalor As VBLibrary.VB6CheckBox
	Public WithEvents chkIdRuido As VBLibrary.VB6CheckBox
	Public WithEvents txDenominacao As VBLibrary.VB6TextBox
	Public WithEvents txCodRisco As VBLibrary.VB6TextBox
	Public WithEvents cbGrupoRisco As VBLibrary.VB6ComboBox
	Public WithEvents frQuimicoBiologico As VBLibrary.VB6Frame
	Public WithEvents cbTipoAgente As VBLibrary.VB6ComboBox
	Public WithEvents lbTipoAgente As VBLibrary.VB6Label
	Public WithEvents Frame As VBLibrary.VB6Frame
	Public WithEvents txGrandeza As VBLibrary.VB6TextBox
	Public WithEvents Label2 As VBLibrary.VB6Label
	Public WithEvents Label11 As VBLibrary.VB6Label
	Public WithEvents lblDenomAgente As VBLibrary.VB6Label
	Public WithEvents Label8 As VBLibrary.VB6Label
	Public WithEvents Label3 As VBLibrary.VB6Label
	Public WithEvents Label1 As VBLibrary.VB6Label
	Public WithEvents frGenerico As VBLibrary.VB6Frame
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f76RiscoCadastroNew))
		Me.Picture1 = New VBLibrary.VB6PictureBox
		Me.Label6 = New VBLibrary.VB6Label
		Me.Label4 = New VBLibrary.VB6Label
		Me.TWRisco = New VBLibrary.VB6TreeView
		Me.CRTBAR1 = New CRToolBar80.CRTBAR
		Me.PL1 = New CRPLst80.PL
		Me.lblGrpRisco = New VBLibrary.VB6Label
		Me.lblRisco = New VBLibrary.VB6Label
		Me.Label5 = New VBLibrary.VB6Label
		Me.frRisco = New VBLibrary.VB6Frame
		Me.frAvaliacao = New VBLibrary.VB6Frame
		Me.cbUnidadeMedida = New VBLibrary.VB6ComboBox
		Me.frCriterio = New VBLibrary.VB6Frame
		Me.opCritAval_001 = New VBLibrary.VB6OptionButton
		Me.opCritAval_000 = New VBLibrary.VB6OptionButton
		Me.Label7 = New VBLibrary.VB6Label
		Me.frmObservacao = New VBLibrary.VB6Frame
		Me.txObserv = New VBLibrary.VB6TextBox
		Me.chkHabilitado = New VBLibrary.VB6CheckBox
		Me.cmdPLst_001 = New VBLibrary.VB6CommandButton
		Me.txCodAgente = New VBLibrary.VB6TextBox
		Me.frRuidoCalor = New VBLibrary.VB6Frame
		Me.chkFrio = New VBLibrary.VB6CheckBox
		Me.chkCalor = New VBLibrary.VB6CheckBox
		Me.chkIdPressao = New VBLibrary.VB6CheckBox
		Me.chkIdVibracao = New VBLibrary.VB6CheckBox
		Me.chkIdUmidade = New VBLibrary.VB6CheckBox
		Me.chkIdRadiacao = New VBLibrary.VB6CheckBox
		Me.chkIdCalor = New VBLibrary.VB6CheckBox
		Me.chkIdRuido = New VBLibrary.VB6CheckBox
		Me.txDenominacao = New VBLibrary.VB6TextBox
		Me.txCodRisco = New VBLibrary.VB6TextBox
		Me.cbGrupoRisco = New VBLibrary.VB6ComboBox
		Me.frQuimicoBiologico = New VBLibrary.VB6Frame
		Me.cbTipoAgente = New VBLibrary.VB6ComboBox
		Me.lbTipoAgente = New VBLibrary.VB6Label
		Me.Frame = New VBLibrary.VB6Frame
		Me.txGrandeza = New VBLibrary.VB6TextBox
		Me.Label2 = New VBLibrary.VB6Label
		Me.Label11 = New VBLibrary.VB6Label
		Me.lblDenomAgente = New VBLibrary.VB6Label
		Me.Label8 = New VBLibrary.VB6Label
		Me.Label3 = New VBLibrary.VB6Label
		Me.Label1 = New VBLibrary.VB6Label
		Me.frGenerico = New VBLibrary.VB6Frame
		CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.Picture1.SuspendLayout()
		CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.PL1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.frRisco.SuspendLayout()
		Me.frAvaliacao.SuspendLayout()
		Me.frCriterio.SuspendLayout()
		Me.frmObservacao.SuspendLayout()
		Me.frRuidoCalor.SuspendLayout()
		Me.frQuimicoBiologico.SuspendLayout()
		Me.Frame.SuspendLayout()
		Me.SuspendLayout()
		'
		'Picture1
		'
		Me.Picture1.AutoRedraw = True
		Me.Picture1.AutoSize = True
		Me.Picture1.BackColor = System.Drawing.SystemColors.Window
		Me.Picture1.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbFixedSingle
		Me.Picture1.Controls.Add(Me.Label6)
		Me.Picture1.Controls.Add(Me.Label4)
		Me.Picture1.Dock = System.Windows.Forms.DockStyle.Top
		Me.Picture1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Picture1.Location = New System.Drawing.Point(0, 0)
		Me.Picture1.Name = "Picture1"
		Me.Picture1.Size = New System.Drawing.Size(813, 49)
		Me.Picture1.TabIndex = 14
		'
		'Label6
		'
		Me.Label6.AutoSize = True
		Me.Label6.BackColor = System.Drawing.SystemColors.Control
		Me.Label6.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label6.Location = New System.Drawing.Point(8, 4)
		Me.Label6.Name = "Label6"
		Me.Label6.Size = New System.Drawing.Size(117, 13)
		Me.Label6.TabIndex = 16
		Me.Label6.Text = "Cadastro de Riscos"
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
		Me.Label4.Size = New System.Drawing.Size(325, 13)
		Me.Label4.TabIndex = 15
		Me.Label4.Text = "Cadastro geral de riscos utilizados na montagem do mapa de riscos."
		'
		'TWRisco
		'
		Me.TWRisco.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.TWRisco.Indent = 38
		Me.TWRisco.LabelEdit = VBLibrary.MSComctlLib.LabelEditConstants.tvwAutomatic
		Me.TWRisco.Location = New System.Drawing.Point(8, 92)
		Me.TWRisco.Name = "TWRisco"
		Me.TWRisco.ShowRootLines = False
		Me.TWRisco.Size = New System.Drawing.Size(281, 429)
		Me.TWRisco.TabIndex = 3
		'
		'CRTBAR1
		'
		Me.CRTBAR1.Align = VBLibrary.VBRUN.AlignConstants.vbAlignTop
		Me.CRTBAR1.BackColor = System.Drawing.SystemColors.Control
		Me.CRTBAR1.Dock = System.Windows.Forms.DockStyle.Top
		Me.CRTBAR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CRTBAR1.Location = New System.Drawing.Point(0, 49)
		Me.CRTBAR1.Name = "CRTBAR1"
		Me.CRTBAR1.Size = New System.Drawing.Size(813, 39)
		Me.CRTBAR1.TabIndex = 17
		'
		'PL1
		'
		Me.PL1.BackColor = System.Drawing.SystemColors.Control
		Me.PL1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.PL1.InvisibleAtRuntime = True
		Me.PL1.KeyPreview = True
		Me.PL1.Location = New System.Drawing.Point(284, 508)
		Me.PL1.Name = "PL1"
		Me.PL1.Size = New System.Drawing.Size(22, 22)
		Me.PL1.TabIndex = 18
		'
		'lblGrpRisco
		'
		Me.lblGrpRisco.BackColor = System.Drawing.SystemColors.Control
		Me.lblGrpRisco.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbFixedSingle
		Me.lblGrpRisco.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblGrpRisco.ForeColor = System.Drawing.Color.Blue
		Me.lblGrpRisco.Location = New System.Drawing.Point(8, 528)
		Me.lblGrpRisco.Name = "lblGrpRisco"
		Me.lblGrpRisco.Size = New System.Drawing.Size(281, 17)
		Me.lblGrpRisco.TabIndex = 7
		'
		'lblRisco
		'
		Me.lblRisco.BackColor = System.Drawing.SystemColors.Control
		Me.lblRisco.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbFixedSingle
		Me.lblRisco.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblRisco.ForeColor = System.Drawing.Color.Blue
		Me.lblRisco.Location = New System.Drawing.Point(296, 528)
		Me.lblRisco.Name = "lblRisco"
		Me.lblRisco.Size = New System.Drawing.Size(505, 17)
		Me.lblRisco.TabIndex = 6
		'
		'Label5
		'
		Me.Label5.BackColor = System.Drawing.SystemColors.Control
		Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label5.Location = New System.Drawing.Point(296, 400)
		Me.Label5.Name = "Label5"
		Me.Label5.Size = New System.Drawing.Size(5, 1)
		Me.Label5.TabIndex = 5
		Me.Label5.Text = "Label5"
		'
		'frRisco
		'
		Me.frRisco.BackColor = System.Drawing.SystemColors.Control
		Me.frRisco.Controls.Add(Me.frAvaliacao)
		Me.frRisco.Controls.Add(Me.frmObservacao)
		Me.frRisco.Controls.Add(Me.chkHabilitado)
		Me.frRisco.Controls.Add(Me.cmdPLst_001)
		Me.frRisco.Controls.Add(Me.txCodAgente)
		Me.frRisco.Controls.Add(Me.frRuidoCalor)
		Me.frRisco.Controls.Add(Me.txDenominacao)
		Me.frRisco.Controls.Add(Me.txCodRisco)
		Me.frRisco.Controls.Add(Me.cbGrupoRisco)
		Me.frRisco.Controls.Add(Me.frQuimicoBiologico)
		Me.frRisco.Controls.Add(Me.Frame)
		Me.frRisco.Controls.Add(Me.Label11)
		Me.frRisco.Controls.Add(Me.lblDenomAgente)
		Me.frRisco.Controls.Add(Me.Label8)
		Me.frRisco.Controls.Add(Me.Label3)
		Me.frRisco.Controls.Add(Me.Label1)
		Me.frRisco.Controls.Add(Me.frGenerico)
		Me.frRisco.Enabled = False
		Me.frRisco.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.frRisco.ForeColor = System.Drawing.SystemColors.ControlText
		Me.frRisco.Location = New System.Drawing.Point(296, 86)
		Me.frRisco.Name = "frRisco"
		Me.frRisco.Size = New System.Drawing.Size(505, 433)
		Me.frRisco.TabIndex = 19
		Me.frRisco.TabStop = False
		Me.frRisco.Text = "Risco"
		'
		'frAvaliacao
		'
		Me.frAvaliacao.BackColor = System.Drawing.SystemColors.Control
		Me.frAvaliacao.Controls.Add(Me.cbUnidadeMedida)
		Me.frAvaliacao.Controls.Add(Me.frCriterio)
		Me.frAvaliacao.Controls.Add(Me.Label7)
		Me.frAvaliacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.frAvaliacao.ForeColor = System.Drawing.SystemColors.ControlText
		Me.frAvaliacao.Location = New System.Drawing.Point(12, 216)
		Me.frAvaliacao.Name = "frAvaliacao"
		Me.frAvaliacao.Size = New System.Drawing.Size(482, 57)
		Me.frAvaliacao.TabIndex = 38
		Me.frAvaliacao.TabStop = False
		Me.frAvaliacao.Text = "Avaliação Fator de Risco"
		'
		'cbUnidadeMedida
		'
		Me.cbUnidadeMedida.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cbUnidadeMedida.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cbUnidadeMedida.Location = New System.Drawing.Point(195, 28)
		Me.cbUnidadeMedida.Name = "cbUnidadeMedida"
		Me.cbUnidadeMedida.Size = New System.Drawing.Size(281, 21)
		Me.cbUnidadeMedida.Style = VBLibrary.VBRUN.ComboBoxConstants.vbComboDropdownList
		Me.cbUnidadeMedida.TabIndex = 42
		'
		'frCriterio
		'
		Me.frCriterio.BackColor = System.Drawing.SystemColors.Control
		Me.frCriterio.Controls.Add(Me.opCritAval_001)
		Me.frCriterio.Controls.Add(Me.opCritAval_000)
		Me.frCriterio.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.frCriterio.ForeColor = System.Drawing.SystemColors.ControlText
		Me.frCriterio.Location = New System.Drawing.Point(12, 12)
		Me.frCriterio.Name = "frCriterio"
		Me.frCriterio.Size = New System.Drawing.Size(176, 39)
		Me.frCriterio.TabIndex = 39
		Me.frCriterio.TabStop = False
		Me.frCriterio.Text = "Critério"
		'
		'opCritAval_001
		'
		Me.opCritAval_001.BackColor = System.Drawing.SystemColors.Control
		Me.opCritAval_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.opCritAval_001.ForeColor = System.Drawing.SystemColors.ControlText
		Me.opCritAval_001.Location = New System.Drawing.Point(94, 16)
		Me.opCritAval_001.Name = "opCritAval_001"
		Me.opCritAval_001.Size = New System.Drawing.Size(79, 17)
		Me.opCritAval_001.TabIndex = 41
		Me.opCritAval_001.TabStop = True
		Me.opCritAval_001.Text = "Qualitativo"
		Me.opCritAval_001.UseVisualStyleBackColor = False
		'
		'opCritAval_000
		'
		Me.opCritAval_000.BackColor = System.Drawing.SystemColors.Control
		Me.opCritAval_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.opCritAval_000.ForeColor = System.Drawing.SystemColors.ControlText
		Me.opCritAval_000.Location = New System.Drawing.Point(7, 16)
		Me.opCritAval_000.Name = "opCritAval_000"
		Me.opCritAval_000.Size = New System.Drawing.Size(84, 17)
		Me.opCritAval_000.TabIndex = 40
		Me.opCritAval_000.TabStop = True
		Me.opCritAval_000.Text = "Quantitativo"
		Me.opCritAval_000.UseVisualStyleBackColor = False
		'
		'Label7
		'
		Me.Label7.AutoSize = True
		Me.Label7.BackColor = System.Drawing.SystemColors.Control
		Me.Label7.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label7.Location = New System.Drawing.Point(192, 11)
		Me.Label7.Name = "Label7"
		Me.Label7.Size = New System.Drawing.Size(258, 13)
		Me.Label7.TabIndex = 43
		Me.Label7.Text = "Unidade de Medida da Intensidade ou Concentração"
		'
		'frmObservacao
		'
		Me.frmObservacao.BackColor = System.Drawing.SystemColors.Control
		Me.frmObservacao.Controls.Add(Me.txObserv)
		Me.frmObservacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.frmObservacao.ForeColor = System.Drawing.SystemColors.ControlText
		Me.frmObservacao.Location = New System.Drawing.Point(148, 280)
		Me.frmObservacao.Name = "frmObservacao"
		Me.frmObservacao.Size = New System.Drawing.Size(346, 141)
		Me.frmObservacao.TabIndex = 32
		Me.frmObservacao.TabStop = False
		Me.frmObservacao.Text = "Observação"
		'
		'txObserv
		'
		Me.txObserv.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txObserv.Location = New System.Drawing.Point(12, 16)
		Me.txObserv.MaxLength = 250
		Me.txObserv.Multiline = True
		Me.txObserv.Name = "txObserv"
		Me.txObserv.ScrollBars = VBLibrary.VBRUN.ScrollBarConstants.vbVertical
		Me.txObserv.Size = New System.Drawing.Size(321, 113)
		Me.txObserv.TabIndex = 33
		'
		'chkHabilitado
		'
		Me.chkHabilitado.BackColor = System.Drawing.SystemColors.Control
		Me.chkHabilitado.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkHabilitado.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkHabilitado.Location = New System.Drawing.Point(381, 20)
		Me.chkHabilitado.Name = "chkHabilitado"
		Me.chkHabilitado.Size = New System.Drawing.Size(119, 16)
		Me.chkHabilitado.TabIndex = 29
		Me.chkHabilitado.Text = "Risco Desabilitado"
		Me.chkHabilitado.UseVisualStyleBackColor = False
		'
		'cmdPLst_001
		'
		Me.cmdPLst_001.BackColor = System.Drawing.SystemColors.Control
		Me.cmdPLst_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdPLst_001.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdPLst_001.Location = New System.Drawing.Point(112, 125)
		Me.cmdPLst_001.Name = "cmdPLst_001"
		Me.cmdPLst_001.Picture = CType(resources.GetObject("cmdPLst_001.Picture"), System.Drawing.Image)
		Me.cmdPLst_001.Size = New System.Drawing.Size(24, 22)
		Me.cmdPLst_001.TabIndex = 23
		Me.cmdPLst_001.Text = "..."
		Me.cmdPLst_001.UseVisualStyleBackColor = False
		'
		'txCodAgente
		'
		Me.txCodAgente.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txCodAgente.Location = New System.Drawing.Point(12, 126)
		Me.txCodAgente.MaxLength = 40
		Me.txCodAgente.Name = "txCodAgente"
		Me.txCodAgente.Size = New System.Drawing.Size(97, 20)
		Me.txCodAgente.TabIndex = 22
		Me.txCodAgente.TabStop = False
		'
		'frRuidoCalor
		'
		Me.frRuidoCalor.BackColor = System.Drawing.SystemColors.Control
		Me.frRuidoCalor.Controls.Add(Me.chkFrio)
		Me.frRuidoCalor.Controls.Add(Me.chkCalor)
		Me.frRuidoCalor.Controls.Add(Me.chkIdPressao)
		Me.frRuidoCalor.Controls.Add(Me.chkIdVibracao)
		Me.frRuidoCalor.Controls.Add(Me.chkIdUmidade)
		Me.frRuidoCalor.Controls.Add(Me.chkIdRadiacao)
		Me.frRuidoCalor.Controls.Add(Me.chkIdCalor)
		Me.frRuidoCalor.Controls.Add(Me.chkIdRuido)
		Me.frRuidoCalor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.frRuidoCalor.ForeColor = System.Drawing.SystemColors.ControlText
		Me.frRuidoCalor.Location = New System.Drawing.Point(12, 280)
		Me.frRuidoCalor.Name = "frRuidoCalor"
		Me.frRuidoCalor.Size = New System.Drawing.Size(125, 141)
		Me.frRuidoCalor.TabIndex = 11
		Me.frRuidoCalor.TabStop = False
		Me.frRuidoCalor.Text = "Riscos Físicos"
		'
		'chkFrio
		'
		Me.chkFrio.BackColor = System.Drawing.SystemColors.Control
		Me.chkFrio.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkFrio.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkFrio.Location = New System.Drawing.Point(76, 121)
		Me.chkFrio.Name = "chkFrio"
		Me.chkFrio.Size = New System.Drawing.Size(46, 17)
		Me.chkFrio.TabIndex = 31
		Me.chkFrio.Text = "Frio"
		Me.chkFrio.UseVisualStyleBackColor = False
		'
		'chkCalor
		'
		Me.chkCalor.BackColor = System.Drawing.SystemColors.Control
		Me.chkCalor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkCalor.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkCalor.Location = New System.Drawing.Point(24, 121)
		Me.chkCalor.Name = "chkCalor"
		Me.chkCalor.Size = New System.Drawing.Size(54, 17)
		Me.chkCalor.TabIndex = 30
		Me.chkCalor.Text = "Calor"
		Me.chkCalor.UseVisualStyleBackColor = False
		'
		'chkIdPressao
		'
		Me.chkIdPressao.BackColor = System.Drawing.SystemColors.Control
		Me.chkIdPressao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkIdPressao.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkIdPressao.Location = New System.Drawing.Point(12, 86)
		Me.chkIdPressao.Name = "chkIdPressao"
		Me.chkIdPressao.Size = New System.Drawing.Size(70, 16)
		Me.chkIdPressao.TabIndex = 21
		Me.chkIdPressao.Text = "Pressão"
		Me.chkIdPressao.UseVisualStyleBackColor = False
		'
		'chkIdVibracao
		'
		Me.chkIdVibracao.BackColor = System.Drawing.SystemColors.Control
		Me.chkIdVibracao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkIdVibracao.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkIdVibracao.Location = New System.Drawing.Point(12, 68)
		Me.chkIdVibracao.Name = "chkIdVibracao"
		Me.chkIdVibracao.Size = New System.Drawing.Size(78, 17)
		Me.chkIdVibracao.TabIndex = 20
		Me.chkIdVibracao.Text = "Vibração"
		Me.chkIdVibracao.UseVisualStyleBackColor = False
		'
		'chkIdUmidade
		'
		Me.chkIdUmidade.BackColor = System.Drawing.SystemColors.Control
		Me.chkIdUmidade.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkIdUmidade.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkIdUmidade.Location = New System.Drawing.Point(12, 50)
		Me.chkIdUmidade.Name = "chkIdUmidade"
		Me.chkIdUmidade.Size = New System.Drawing.Size(78, 17)
		Me.chkIdUmidade.TabIndex = 19
		Me.chkIdUmidade.Text = "Umidade"
		Me.chkIdUmidade.UseVisualStyleBackColor = False
		'
		'chkIdRadiacao
		'
		Me.chkIdRadiacao.BackColor = System.Drawing.SystemColors.Control
		Me.chkIdRadiacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkIdRadiacao.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkIdRadiacao.Location = New System.Drawing.Point(12, 32)
		Me.chkIdRadiacao.Name = "chkIdRadiacao"
		Me.chkIdRadiacao.Size = New System.Drawing.Size(90, 17)
		Me.chkIdRadiacao.TabIndex = 18
		Me.chkIdRadiacao.Text = "Radiação"
		Me.chkIdRadiacao.UseVisualStyleBackColor = False
		'
		'chkIdCalor
		'
		Me.chkIdCalor.BackColor = System.Drawing.SystemColors.Control
		Me.chkIdCalor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkIdCalor.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkIdCalor.Location = New System.Drawing.Point(12, 103)
		Me.chkIdCalor.Name = "chkIdCalor"
		Me.chkIdCalor.Size = New System.Drawing.Size(78, 17)
		Me.chkIdCalor.TabIndex = 13
		Me.chkIdCalor.Text = "Calor/Frio"
		Me.chkIdCalor.UseVisualStyleBackColor = False
		'
		'chkIdRuido
		'
		Me.chkIdRuido.BackColor = System.Drawing.SystemColors.Control
		Me.chkIdRuido.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkIdRuido.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkIdRuido.Location = New System.Drawing.Point(12, 15)
		Me.chkIdRuido.Name = "chkIdRuido"
		Me.chkIdRuido.Size = New System.Drawing.Size(62, 17)
		Me.chkIdRuido.TabIndex = 12
		Me.chkIdRuido.Text = "Ruído"
		Me.chkIdRuido.UseVisualStyleBackColor = False
		'
		'txDenominacao
		'
		Me.txDenominacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txDenominacao.Location = New System.Drawing.Point(84, 84)
		Me.txDenominacao.MaxLength = 50
		Me.txDenominacao.Name = "txDenominacao"
		Me.txDenominacao.Size = New System.Drawing.Size(407, 20)
		Me.txDenominacao.TabIndex = 2
		'
		'txCodRisco
		'
		Me.txCodRisco.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txCodRisco.Location = New System.Drawing.Point(12, 84)
		Me.txCodRisco.MaxLength = 5
		Me.txCodRisco.Name = "txCodRisco"
		Me.txCodRisco.Size = New System.Drawing.Size(55, 20)
		Me.txCodRisco.TabIndex = 1
		'
		'cbGrupoRisco
		'
		Me.cbGrupoRisco.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cbGrupoRisco.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cbGrupoRisco.Location = New System.Drawing.Point(12, 40)
		Me.cbGrupoRisco.Name = "cbGrupoRisco"
		Me.cbGrupoRisco.Size = New System.Drawing.Size(481, 21)
		Me.cbGrupoRisco.Style = VBLibrary.VBRUN.ComboBoxConstants.vbComboDropdownList
		Me.cbGrupoRisco.TabIndex = 0
		'
		'frQuimicoBiologico
		'
		Me.frQuimicoBiologico.BackColor = System.Drawing.SystemColors.Control
		Me.frQuimicoBiologico.Controls.Add(Me.cbTipoAgente)
		Me.frQuimicoBiologico.Controls.Add(Me.lbTipoAgente)
		Me.frQuimicoBiologico.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.frQuimicoBiologico.ForeColor = System.Drawing.SystemColors.ControlText
		Me.frQuimicoBiologico.Location = New System.Drawing.Point(12, 166)
		Me.frQuimicoBiologico.Name = "frQuimicoBiologico"
		Me.frQuimicoBiologico.Size = New System.Drawing.Size(482, 44)
		Me.frQuimicoBiologico.TabIndex = 26
		Me.frQuimicoBiologico.TabStop = False
		'
		'cbTipoAgente
		'
		Me.cbTipoAgente.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cbTipoAgente.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cbTipoAgente.Location = New System.Drawing.Point(140, 14)
		Me.cbTipoAgente.Name = "cbTipoAgente"
		Me.cbTipoAgente.Size = New System.Drawing.Size(329, 21)
		Me.cbTipoAgente.Style = VBLibrary.VBRUN.ComboBoxConstants.vbComboDropdownList
		Me.cbTipoAgente.TabIndex = 27
		'
		'lbTipoAgente
		'
		Me.lbTipoAgente.AutoSize = True
		Me.lbTipoAgente.BackColor = System.Drawing.SystemColors.Control
		Me.lbTipoAgente.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.lbTipoAgente.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lbTipoAgente.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lbTipoAgente.Location = New System.Drawing.Point(8, 18)
		Me.lbTipoAgente.Name = "lbTipoAgente"
		Me.lbTipoAgente.Size = New System.Drawing.Size(126, 13)
		Me.lbTipoAgente.TabIndex = 28
		Me.lbTipoAgente.Text = "Tipo de Agente Biológico"
		'
		'Frame
		'
		Me.Frame.BackColor = System.Drawing.SystemColors.Control
		Me.Frame.Controls.Add(Me.txGrandeza)
		Me.Frame.Controls.Add(Me.Label2)
		Me.Frame.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame.Location = New System.Drawing.Point(16, 224)
		Me.Frame.Name = "Frame"
		Me.Frame.Size = New System.Drawing.Size(477, 45)
		Me.Frame.TabIndex = 35
		Me.Frame.TabStop = False
		Me.Frame.Text = "Grandeza de Medição"
		'
		'txGrandeza
		'
		Me.txGrandeza.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txGrandeza.Location = New System.Drawing.Point(8, 16)
		Me.txGrandeza.MaxLength = 10
		Me.txGrandeza.Name = "txGrandeza"
		Me.txGrandeza.Size = New System.Drawing.Size(113, 20)
		Me.txGrandeza.TabIndex = 36
		'
		'Label2
		'
		Me.Label2.BackColor = System.Drawing.SystemColors.Control
		Me.Label2.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label2.ForeColor = System.Drawing.Color.Blue
		Me.Label2.Location = New System.Drawing.Point(128, 11)
		Me.Label2.Name = "Label2"
		Me.Label2.Size = New System.Drawing.Size(347, 29)
		Me.Label2.TabIndex = 37
		Me.Label2.Text = "Obs: Caso esteja preenchido, será acrescentada na informação do campo intensidade/" & _
			"concentração do eSocial. Ex.: db, PPM, IBUTG, etc."
		'
		'Label11
		'
		Me.Label11.AutoSize = True
		Me.Label11.BackColor = System.Drawing.SystemColors.Control
		Me.Label11.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label11.Location = New System.Drawing.Point(9, 109)
		Me.Label11.Name = "Label11"
		Me.Label11.Size = New System.Drawing.Size(313, 13)
		Me.Label11.TabIndex = 25
		Me.Label11.Text = "Agentes Nocivos e Atividades - Aposentadoria Especial (eSocial)"
		'
		'lblDenomAgente
		'
		Me.lblDenomAgente.BackColor = System.Drawing.SystemColors.Control
		Me.lblDenomAgente.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.lblDenomAgente.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbFixedSingle
		Me.lblDenomAgente.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblDenomAgente.ForeColor = System.Drawing.Color.Blue
		Me.lblDenomAgente.Location = New System.Drawing.Point(140, 126)
		Me.lblDenomAgente.Name = "lblDenomAgente"
		Me.lblDenomAgente.Size = New System.Drawing.Size(353, 40)
		Me.lblDenomAgente.TabIndex = 24
		Me.lblDenomAgente.Text = "lblDenomAgente"
		'
		'Label8
		'
		Me.Label8.AutoSize = True
		Me.Label8.BackColor = System.Drawing.SystemColors.Control
		Me.Label8.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label8.Location = New System.Drawing.Point(81, 67)
		Me.Label8.Name = "Label8"
		Me.Label8.Size = New System.Drawing.Size(73, 13)
		Me.Label8.TabIndex = 10
		Me.Label8.Text = "Denominação"
		'
		'Label3
		'
		Me.Label3.AutoSize = True
		Me.Label3.BackColor = System.Drawing.SystemColors.Control
		Me.Label3.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label3.Location = New System.Drawing.Point(10, 67)
		Me.Label3.Name = "Label3"
		Me.Label3.Size = New System.Drawing.Size(59, 13)
		Me.Label3.TabIndex = 9
		Me.Label3.Text = "Cód. Risco"
		'
		'Label1
		'
		Me.Label1.AutoSize = True
		Me.Label1.BackColor = System.Drawing.SystemColors.Control
		Me.Label1.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.Location = New System.Drawing.Point(10, 23)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(81, 13)
		Me.Label1.TabIndex = 8
		Me.Label1.Text = "Grupo de Risco"
		'
		'frGenerico
		'
		Me.frGenerico.BackColor = System.Drawing.SystemColors.Control
		Me.frGenerico.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.frGenerico.ForeColor = System.Drawing.SystemColors.ControlText
		Me.frGenerico.Location = New System.Drawing.Point(12, 162)
		Me.frGenerico.Name = "frGenerico"
		Me.frGenerico.Size = New System.Drawing.Size(482, 49)
		Me.frGenerico.TabIndex = 39
		Me.frGenerico.TabStop = False
		'
		'f76RiscoCadastroNew
		'
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
		Me.AutoSize = True
		Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
		Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.vbFixedSingle
		Me.ClientSize = New System.Drawing.Size(813, 553)
		Me.Controls.Add(Me.frRisco)
		Me.Controls.Add(Me.CRTBAR1)
		Me.Controls.Add(Me.Picture1)
		Me.Controls.Add(Me.TWRisco)
		Me.Controls.Add(Me.PL1)
		Me.Controls.Add(Me.lblGrpRisco)
		Me.Controls.Add(Me.lblRisco)
		Me.Controls.Add(Me.Label5)
		Me.HelpContextID = 70102000
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Location = New System.Drawing.Point(189, 94)
		Me.MaxButton = False
		Me.MDIChild = True
		Me.Name = "f76RiscoCadastroNew"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
		Me.Tag = "8302000"
		Me.Text = "Cadastros"
		CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.Picture1.ResumeLayout(False)
		Me.Picture1.PerformLayout()
		CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.PL1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.frRisco.ResumeLayout(False)
		Me.frRisco.PerformLayout()
		Me.frAvaliacao.ResumeLayout(False)
		Me.frAvaliacao.PerformLayout()
		Me.frCriterio.ResumeLayout(False)
		Me.frmObservacao.ResumeLayout(False)
		Me.frmObservacao.PerformLayout()
		Me.frRuidoCalor.ResumeLayout(False)
		Me.frQuimicoBiologico.ResumeLayout(False)
		Me.frQuimicoBiologico.PerformLayout()
		Me.Frame.ResumeLayout(False)
		Me.Frame.PerformLayout()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
#End Region
End Class
