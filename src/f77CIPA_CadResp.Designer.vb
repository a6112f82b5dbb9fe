<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class f77CIPA_CadResp
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponents()
	End Sub
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overrides Sub InitializeComponents()
		MyBase.ObjectIsInitializing = True
		InitializeComponent()
		cmdPLst = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)(New VBLibrary.VB6CommandButton() {cmdPLst_001})
		MyBase.ObjectIsInitializing = False
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public cmdPLst As VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)
	Public WithEvents cmdPLst_001 As VBLibrary.VB6CommandButton
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overrides Sub Dispose(ByVal disposing As Boolean)
		Try
			If disposing Then
				If Not components Is Nothing Then
					components.Dispose()
				End If
			End If
		Finally
			MyBase.Dispose(disposing)
		End Try
	End Sub
	Public WithEvents Picture1 As VBLibrary.VB6PictureBox
	Public WithEvents Label4 As VBLibrary.VB6Label
	Public WithEvents Label3 As VBLibrary.VB6Label
	Public WithEvents frResponsaveis As VBLibrary.VB6Frame
	Public WithEvents txNomeResp As VBLibrary.VB6TextBox
	Public WithEvents cbFilial As VBLibrary.VB6ComboBox
	Public WithEvents txeDataInicio As VBLibrary.VB6MaskEdBox
	Public WithEvents CRMATR1 As CRSelMat80.CRMATR
	Public WithEvents txCargoResp As VBLibrary.VB6TextBox
	Public WithEvents Label2 As VBLibrary.VB6Label
	Public WithEvents Label9 As VBLibrary.VB6Label
	Public WithEvents Label7 As VBLibrary.VB6Label
	Public WithEvents lblCargoResp As VBLibrary.VB6Label
	Public WithEvents PL1 As CRPLst80.PL
	Public WithEvents TWResp As VBLibrary.VB6TreeView
	Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
	Public WithEvents Label5 As VBLibrary.VB6Label
	'Note: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
Me.components = New System.ComponentModel.Container()
Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f77CIPA_CadResp))
Me.Picture1 = New VBLibrary.VB6PictureBox()
Me.Label3 = New VBLibrary.VB6Label()
Me.Label4 = New VBLibrary.VB6Label()
Me.frResponsaveis = New VBLibrary.VB6Frame()
Me.cmdPLst_001 = New VBLibrary.VB6CommandButton()
Me.txNomeResp = New VBLibrary.VB6TextBox()
Me.cbFilial = New VBLibrary.VB6ComboBox()
Me.txeDataInicio = New VBLibrary.VB6MaskEdBox()
Me.CRMATR1 = New CRSelMat80.CRMATR()
Me.txCargoResp = New VBLibrary.VB6TextBox()
Me.Label2 = New VBLibrary.VB6Label()
Me.Label9 = New VBLibrary.VB6Label()
Me.Label7 = New VBLibrary.VB6Label()
Me.lblCargoResp = New VBLibrary.VB6Label()
Me.PL1 = New CRPLst80.PL()
Me.TWResp = New VBLibrary.VB6TreeView()
Me.CRTBAR1 = New CRToolBar80.CRTBAR()
Me.Label5 = New VBLibrary.VB6Label()
CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
Me.Picture1.SuspendLayout()
Me.frResponsaveis.SuspendLayout()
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
Me.Picture1.BorderStyle = 1
Me.Picture1.Controls.Add(Me.Label3)
Me.Picture1.Controls.Add(Me.Label4)
Me.Picture1.Dock = System.Windows.Forms.DockStyle.Top
Me.Picture1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
Me.Picture1.Location = New System.Drawing.Point(0, 0)
Me.Picture1.Name = "Picture1"
Me.Picture1.Size = New System.Drawing.Size(869, 49)
Me.Picture1.TabIndex = 13
'
'Label3
'
Me.Label3.AutoSize = True
Me.Label3.BackColor = System.Drawing.SystemColors.Control
Me.Label3.BackStyle = 0
Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
Me.Label3.Location = New System.Drawing.Point(8, 4)
Me.Label3.Name = "Label3"
Me.Label3.Size = New System.Drawing.Size(166, 13)
Me.Label3.TabIndex = 14
Me.Label3.Text = "Responsáveis pela Empresa"
'
'Label4
'
Me.Label4.AutoSize = True
Me.Label4.BackColor = System.Drawing.SystemColors.Control
Me.Label4.BackStyle = 0
Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
Me.Label4.Location = New System.Drawing.Point(24, 24)
Me.Label4.Name = "Label4"
Me.Label4.Size = New System.Drawing.Size(286, 13)
Me.Label4.TabIndex = 15
Me.Label4.Text = "Cadastro dos responsáveis do empregador perante a CIPA."
'
'frResponsaveis
'
Me.frResponsaveis.BackColor = System.Drawing.SystemColors.Control
Me.frResponsaveis.Controls.Add(Me.cmdPLst_001)
Me.frResponsaveis.Controls.Add(Me.txNomeResp)
Me.frResponsaveis.Controls.Add(Me.cbFilial)
Me.frResponsaveis.Controls.Add(Me.txeDataInicio)
Me.frResponsaveis.Controls.Add(Me.CRMATR1)
Me.frResponsaveis.Controls.Add(Me.txCargoResp)
Me.frResponsaveis.Controls.Add(Me.Label2)
Me.frResponsaveis.Controls.Add(Me.Label9)
Me.frResponsaveis.Controls.Add(Me.Label7)
Me.frResponsaveis.Controls.Add(Me.lblCargoResp)
Me.frResponsaveis.Enabled = False
Me.frResponsaveis.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.frResponsaveis.ForeColor = System.Drawing.SystemColors.ControlText
Me.frResponsaveis.Location = New System.Drawing.Point(400, 86)
Me.frResponsaveis.Name = "frResponsaveis"
Me.frResponsaveis.Size = New System.Drawing.Size(465, 281)
Me.frResponsaveis.TabIndex = 4
Me.frResponsaveis.TabStop = False
Me.frResponsaveis.Text = "Responsável pela Empresa"
'
'cmdPLst_001
'
Me.cmdPLst_001.BackColor = System.Drawing.SystemColors.Control
Me.cmdPLst_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.cmdPLst_001.ForeColor = System.Drawing.SystemColors.ControlText
Me.cmdPLst_001.Location = New System.Drawing.Point(432, 251)
Me.cmdPLst_001.Name = "cmdPLst_001"
Me.cmdPLst_001.Picture = CType(resources.GetObject("cmdPLst_001.Picture"), System.Drawing.Image)
Me.cmdPLst_001.Size = New System.Drawing.Size(24, 22)
Me.cmdPLst_001.TabIndex = 9
Me.cmdPLst_001.Text = "..."
Me.cmdPLst_001.UseVisualStyleBackColor = False
'
'txNomeResp
'
Me.txNomeResp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.txNomeResp.Location = New System.Drawing.Point(12, 164)
Me.txNomeResp.MaxLength = 70
Me.txNomeResp.Name = "txNomeResp"
Me.txNomeResp.Size = New System.Drawing.Size(437, 20)
Me.txNomeResp.TabIndex = 0
'
'cbFilial
'
Me.cbFilial.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
Me.cbFilial.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.cbFilial.Location = New System.Drawing.Point(12, 116)
Me.cbFilial.Name = "cbFilial"
Me.cbFilial.Size = New System.Drawing.Size(81, 21)
Me.cbFilial.Style = 2
Me.cbFilial.TabIndex = 3
'
'txeDataInicio
'
Me.txeDataInicio.AllowPromptAsInput = False
Me.txeDataInicio.ClipMode = 1
Me.txeDataInicio.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
Me.txeDataInicio.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.txeDataInicio.HidePromptOnLeave = True
Me.txeDataInicio.Location = New System.Drawing.Point(12, 208)
Me.txeDataInicio.Mask = "##/##/####"
Me.txeDataInicio.Name = "txeDataInicio"
Me.txeDataInicio.ResetOnPrompt = False
Me.txeDataInicio.ResetOnSpace = False
Me.txeDataInicio.Size = New System.Drawing.Size(85, 20)
Me.txeDataInicio.TabIndex = 1
Me.txeDataInicio.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
'
'CRMATR1
'
Me.CRMATR1.BackColor = System.Drawing.SystemColors.Control
Me.CRMATR1.BackStyle = 0
Me.CRMATR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.CRMATR1.Location = New System.Drawing.Point(7, 16)
Me.CRMATR1.MaximumSize = New System.Drawing.Size(694, 98)
Me.CRMATR1.MinimumSize = New System.Drawing.Size(414, 76)
Me.CRMATR1.Name = "CRMATR1"
Me.CRMATR1.ScaleMode = 3
Me.CRMATR1.Size = New System.Drawing.Size(442, 76)
Me.CRMATR1.TabIndex = 12
'
'txCargoResp
'
Me.txCargoResp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.txCargoResp.Location = New System.Drawing.Point(12, 252)
Me.txCargoResp.MaxLength = 70
Me.txCargoResp.Name = "txCargoResp"
Me.txCargoResp.Size = New System.Drawing.Size(417, 20)
Me.txCargoResp.TabIndex = 2
'
'Label2
'
Me.Label2.AutoSize = True
Me.Label2.BackColor = System.Drawing.SystemColors.Control
Me.Label2.BackStyle = 0
Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
Me.Label2.Location = New System.Drawing.Point(9, 192)
Me.Label2.Name = "Label2"
Me.Label2.Size = New System.Drawing.Size(75, 13)
Me.Label2.TabIndex = 10
Me.Label2.Text = "Data de Início"
'
'Label9
'
Me.Label9.AutoSize = True
Me.Label9.BackColor = System.Drawing.SystemColors.Control
Me.Label9.BackStyle = 0
Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
Me.Label9.Location = New System.Drawing.Point(9, 148)
Me.Label9.Name = "Label9"
Me.Label9.Size = New System.Drawing.Size(115, 13)
Me.Label9.TabIndex = 7
Me.Label9.Text = "Nome do Responsável"
'
'Label7
'
Me.Label7.AutoSize = True
Me.Label7.BackColor = System.Drawing.SystemColors.Control
Me.Label7.BackStyle = 0
Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
Me.Label7.Location = New System.Drawing.Point(9, 100)
Me.Label7.Name = "Label7"
Me.Label7.Size = New System.Drawing.Size(92, 13)
Me.Label7.TabIndex = 6
Me.Label7.Text = "Filial Responsável"
'
'lblCargoResp
'
Me.lblCargoResp.AutoSize = True
Me.lblCargoResp.BackColor = System.Drawing.SystemColors.Control
Me.lblCargoResp.BackStyle = 0
Me.lblCargoResp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.lblCargoResp.ForeColor = System.Drawing.SystemColors.ControlText
Me.lblCargoResp.Location = New System.Drawing.Point(9, 236)
Me.lblCargoResp.Name = "lblCargoResp"
Me.lblCargoResp.Size = New System.Drawing.Size(115, 13)
Me.lblCargoResp.TabIndex = 8
Me.lblCargoResp.Text = "Cargo do Responsável"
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
Me.PL1.TabIndex = 14
'
'TWResp
'
Me.TWResp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.TWResp.Indent = 38
Me.TWResp.LabelEdit = 0
Me.TWResp.Location = New System.Drawing.Point(4, 92)
Me.TWResp.Name = "TWResp"
Me.TWResp.ShowRootLines = False
Me.TWResp.Size = New System.Drawing.Size(389, 273)
Me.TWResp.TabIndex = 11
'
'CRTBAR1
'
Me.CRTBAR1.Align = 1
Me.CRTBAR1.BackColor = System.Drawing.SystemColors.Control
Me.CRTBAR1.Dock = System.Windows.Forms.DockStyle.Top
Me.CRTBAR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.CRTBAR1.Location = New System.Drawing.Point(0, 49)
Me.CRTBAR1.Name = "CRTBAR1"
Me.CRTBAR1.Size = New System.Drawing.Size(869, 39)
Me.CRTBAR1.TabIndex = 16
'
'Label5
'
Me.Label5.BackColor = System.Drawing.SystemColors.Control
Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
Me.Label5.Location = New System.Drawing.Point(296, 488)
Me.Label5.Name = "Label5"
Me.Label5.Size = New System.Drawing.Size(5, 1)
Me.Label5.TabIndex = 5
Me.Label5.Text = "Label5"
'
'f77CIPA_CadResp
'
Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
Me.AutoSize = True
Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
Me.BorderStyle = 1
Me.ClientSize = New System.Drawing.Size(869, 373)
Me.Controls.Add(Me.CRTBAR1)
Me.Controls.Add(Me.Picture1)
Me.Controls.Add(Me.frResponsaveis)
Me.Controls.Add(Me.PL1)
Me.Controls.Add(Me.TWResp)
Me.Controls.Add(Me.Label5)
Me.HelpContextID = 70501000
Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
Me.Location = New System.Drawing.Point(0, -3)
Me.MaxButton = False
Me.MDIChild = True
Me.Name = "f77CIPA_CadResp"
Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
Me.Tag = "8302000"
Me.Text = "CIPA"
CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
Me.Picture1.ResumeLayout(False)
Me.Picture1.PerformLayout()
Me.frResponsaveis.ResumeLayout(False)
Me.frResponsaveis.PerformLayout()
CType(Me.CRMATR1, System.ComponentModel.ISupportInitialize).EndInit()
CType(Me.PL1, System.ComponentModel.ISupportInitialize).EndInit()
CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
Me.ResumeLayout(False)
Me.PerformLayout()

End Sub
#End Region 
End Class
