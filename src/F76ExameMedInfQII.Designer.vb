<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class f76ExameMedInfQII
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponents()
	End Sub
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overrides Sub InitializeComponents()
		MyBase.ObjectIsInitializing = True
		InitializeComponent()
		cmdPLst = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)(New VBLibrary.VB6CommandButton() {cmdPLst_000})
		MyBase.ObjectIsInitializing = False
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		Try
			If Disposing Then
				If Not components Is Nothing Then
					components.Dispose()
				End If
			End If
		Finally
			MyBase.Dispose(Disposing)
		End Try
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer

    Public WithEvents txCodMonitBiologica As VBLibrary.VB6TextBox
    Public cmdPLst As VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)
	Public WithEvents cmdPLst_000 As VBLibrary.VB6CommandButton
    Public WithEvents Picture1 As VBLibrary.VB6PictureBox
    Public WithEvents Label8 As VBLibrary.VB6Label
    Public WithEvents Label6 As VBLibrary.VB6Label
    Public WithEvents txCritInterpretacao As VBLibrary.VB6TextBox
    Public WithEvents txMetExec As VBLibrary.VB6TextBox
    Public WithEvents txRisco As VBLibrary.VB6TextBox
    Public WithEvents txObservacao As VBLibrary.VB6TextBox
    Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
    Public WithEvents PL1 As CRPLst80.PL
    Public WithEvents lblCodMonitBiologica As VBLibrary.VB6Label
    Public WithEvents Label12 As VBLibrary.VB6Label
    Public WithEvents lblParecer As VBLibrary.VB6Label
    Public WithEvents Label2 As VBLibrary.VB6Label
    Public WithEvents Label1 As VBLibrary.VB6Label
    Public WithEvents lbDenominacao As VBLibrary.VB6Label
    Public WithEvents Label13 As VBLibrary.VB6Label
    Public WithEvents Label11 As VBLibrary.VB6Label
    Public WithEvents Label4 As VBLibrary.VB6Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f76ExameMedInfQII))
        Me.txCodMonitBiologica = New VBLibrary.VB6TextBox()
        Me.cmdPLst_000 = New VBLibrary.VB6CommandButton()
        Me.Picture1 = New VBLibrary.VB6PictureBox()
        Me.Label6 = New VBLibrary.VB6Label()
        Me.Label8 = New VBLibrary.VB6Label()
        Me.txCritInterpretacao = New VBLibrary.VB6TextBox()
        Me.txMetExec = New VBLibrary.VB6TextBox()
        Me.txRisco = New VBLibrary.VB6TextBox()
        Me.txObservacao = New VBLibrary.VB6TextBox()
        Me.CRTBAR1 = New CRToolBar80.CRTBAR()
        Me.PL1 = New CRPLst80.PL()
        Me.lblCodMonitBiologica = New VBLibrary.VB6Label()
        Me.Label12 = New VBLibrary.VB6Label()
        Me.lblParecer = New VBLibrary.VB6Label()
        Me.Label2 = New VBLibrary.VB6Label()
        Me.Label1 = New VBLibrary.VB6Label()
        Me.lbDenominacao = New VBLibrary.VB6Label()
        Me.Label13 = New VBLibrary.VB6Label()
        Me.Label11 = New VBLibrary.VB6Label()
        Me.Label4 = New VBLibrary.VB6Label()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Picture1.SuspendLayout()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PL1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'txCodMonitBiologica
        '
        resources.ApplyResources(Me.txCodMonitBiologica, "txCodMonitBiologica")
        Me.txCodMonitBiologica.Name = "txCodMonitBiologica"
        '
        'cmdPLst_000
        '
        Me.cmdPLst_000.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.cmdPLst_000, "cmdPLst_000")
        Me.cmdPLst_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPLst_000.Name = "cmdPLst_000"
        Me.cmdPLst_000.UseVisualStyleBackColor = False
        '
        'Picture1
        '
        Me.Picture1.AutoRedraw = True
        resources.ApplyResources(Me.Picture1, "Picture1")
        Me.Picture1.BackColor = System.Drawing.SystemColors.Window
        Me.Picture1.Controls.Add(Me.Label6)
        Me.Picture1.Controls.Add(Me.Label8)
        Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Picture1.Name = "Picture1"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Name = "Label6"
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Name = "Label8"
        '
        'txCritInterpretacao
        '
        resources.ApplyResources(Me.txCritInterpretacao, "txCritInterpretacao")
        Me.txCritInterpretacao.Name = "txCritInterpretacao"
        '
        'txMetExec
        '
        resources.ApplyResources(Me.txMetExec, "txMetExec")
        Me.txMetExec.Name = "txMetExec"
        '
        'txRisco
        '
        resources.ApplyResources(Me.txRisco, "txRisco")
        Me.txRisco.Name = "txRisco"
        '
        'txObservacao
        '
        resources.ApplyResources(Me.txObservacao, "txObservacao")
        Me.txObservacao.Name = "txObservacao"
        '
        'CRTBAR1
        '
        CType(Me.CRTBAR1, VBLibrary.VB6UserControl).Align = VBLibrary.VBRUN.AlignConstants.vbAlignTop
        CType(Me.CRTBAR1, VBLibrary.VB6UserControl).AutoRedraw = True
        CType(Me.CRTBAR1, VBLibrary.VB6UserControl).BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.CRTBAR1, "CRTBAR1")
        CType(Me.CRTBAR1, VBLibrary.VB6UserControl).Name = "CRTBAR1"
        '
        'PL1
        '
        CType(Me.PL1, VBLibrary.VB6UserControl).AutoRedraw = True
        CType(Me.PL1, VBLibrary.VB6UserControl).BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.PL1, "PL1")
        CType(Me.PL1, VBLibrary.VB6UserControl).InvisibleAtRuntime = True
        CType(Me.PL1, VBLibrary.VB6UserControl).KeyPreview = True
        CType(Me.PL1, VBLibrary.VB6UserControl).Name = "PL1"
        '
        'lblCodMonitBiologica
        '
        resources.ApplyResources(Me.lblCodMonitBiologica, "lblCodMonitBiologica")
        Me.lblCodMonitBiologica.ForeColor = System.Drawing.Color.Blue
        Me.lblCodMonitBiologica.Name = "lblCodMonitBiologica"
        '
        'Label12
        '
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Name = "Label12"
        '
        'lblParecer
        '
        resources.ApplyResources(Me.lblParecer, "lblParecer")
        Me.lblParecer.ForeColor = System.Drawing.Color.Blue
        Me.lblParecer.Name = "lblParecer"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Name = "Label2"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Name = "Label1"
        '
        'lbDenominacao
        '
        resources.ApplyResources(Me.lbDenominacao, "lbDenominacao")
        Me.lbDenominacao.ForeColor = System.Drawing.Color.Blue
        Me.lbDenominacao.Name = "lbDenominacao"
        '
        'Label13
        '
        resources.ApplyResources(Me.Label13, "Label13")
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Name = "Label13"
        '
        'Label11
        '
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Name = "Label11"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Name = "Label4"
        '
        'f76ExameMedInfQII
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        resources.ApplyResources(Me, "$this")
        Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.vbFixedSingle
        Me.Controls.Add(Me.CRTBAR1)
        Me.Controls.Add(Me.Picture1)
        Me.Controls.Add(Me.txCodMonitBiologica)
        Me.Controls.Add(Me.cmdPLst_000)
        Me.Controls.Add(Me.txCritInterpretacao)
        Me.Controls.Add(Me.txMetExec)
        Me.Controls.Add(Me.txRisco)
        Me.Controls.Add(Me.txObservacao)
        Me.Controls.Add(Me.PL1)
        Me.Controls.Add(Me.lblCodMonitBiologica)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.lblParecer)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lbDenominacao)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label4)
        Me.MaxButton = False
        Me.MinButton = False
        Me.MinimizeBox = False
        Me.Name = "f76ExameMedInfQII"
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Picture1.ResumeLayout(False)
        Me.Picture1.PerformLayout()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PL1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region 
End Class
