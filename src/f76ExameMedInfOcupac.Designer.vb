<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class f76ExameMedInfOcupac
#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        MyBase.New()
        InitializeComponents()
    End Sub
    <System.Diagnostics.DebuggerNonUserCode()> Protected Overrides Sub InitializeComponents()
        Me.ObjectIsInitializing = True
        InitializeComponent()
        Me.ObjectIsInitializing = False
    End Sub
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
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
Me.components = New System.ComponentModel.Container()
Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f76ExameMedInfOcupac))
Me.Picture1 = New VBLibrary.VB6PictureBox
Me.Label6 = New VBLibrary.VB6Label
Me.Label8 = New VBLibrary.VB6Label
Me.Frame3 = New VBLibrary.VB6Frame
Me.txRsc3e4 = New VBLibrary.VB6TextBox
Me.txRsc1e2 = New VBLibrary.VB6TextBox
Me.Label5 = New VBLibrary.VB6Label
Me.Label7 = New VBLibrary.VB6Label
Me.Frame2 = New VBLibrary.VB6Frame
Me.txRetorno = New VBLibrary.VB6TextBox
Me.Label4 = New VBLibrary.VB6Label
Me.Frame1 = New VBLibrary.VB6Frame
Me.txMaior45 = New VBLibrary.VB6TextBox
Me.tx18a45 = New VBLibrary.VB6TextBox
Me.txMenor18 = New VBLibrary.VB6TextBox
Me.Label2 = New VBLibrary.VB6Label
Me.Label1 = New VBLibrary.VB6Label
Me.Label3 = New VBLibrary.VB6Label
Me.CRTBAR1 = New CRToolBar80.CRTBAR
Me.lbDenominacao = New VBLibrary.VB6Label
Me.Label13 = New VBLibrary.VB6Label
CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
Me.Picture1.SuspendLayout()
Me.Frame3.SuspendLayout()
Me.Frame2.SuspendLayout()
Me.Frame1.SuspendLayout()
CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
Me.SuspendLayout()
'
'Picture1
'
Me.Picture1.AutoRedraw = True
Me.Picture1.AutoSize = True
Me.Picture1.BackColor = System.Drawing.SystemColors.Window
Me.Picture1.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbFixedSingle
Me.Picture1.Controls.Add(Me.Label6)
Me.Picture1.Controls.Add(Me.Label8)
Me.Picture1.Dock = System.Windows.Forms.DockStyle.Top
Me.Picture1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
Me.Picture1.Location = New System.Drawing.Point(0, 0)
Me.Picture1.Name = "Picture1"
Me.Picture1.Size = New System.Drawing.Size(359, 49)
Me.Picture1.TabIndex = 17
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
Me.Label6.Size = New System.Drawing.Size(192, 13)
Me.Label6.TabIndex = 19
Me.Label6.Text = "Informações Exame Ocupacional"
'
'Label8
'
Me.Label8.AutoSize = True
Me.Label8.BackColor = System.Drawing.SystemColors.Control
Me.Label8.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
Me.Label8.Location = New System.Drawing.Point(24, 24)
Me.Label8.Name = "Label8"
Me.Label8.Size = New System.Drawing.Size(228, 13)
Me.Label8.TabIndex = 18
Me.Label8.Text = "Informações referentes ao exame ocupacional."
'
'Frame3
'
Me.Frame3.BackColor = System.Drawing.SystemColors.Control
Me.Frame3.Controls.Add(Me.txRsc3e4)
Me.Frame3.Controls.Add(Me.txRsc1e2)
Me.Frame3.Controls.Add(Me.Label5)
Me.Frame3.Controls.Add(Me.Label7)
Me.Frame3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
Me.Frame3.Location = New System.Drawing.Point(12, 291)
Me.Frame3.Name = "Frame3"
Me.Frame3.Size = New System.Drawing.Size(333, 70)
Me.Frame3.TabIndex = 14
Me.Frame3.TabStop = False
Me.Frame3.Text = "Exame Médico Demissional (Dias após último exame ocupacional)"
'
'txRsc3e4
'
Me.txRsc3e4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.txRsc3e4.Location = New System.Drawing.Point(204, 44)
Me.txRsc3e4.MaxLength = 3
Me.txRsc3e4.Name = "txRsc3e4"
Me.txRsc3e4.Size = New System.Drawing.Size(41, 20)
Me.txRsc3e4.TabIndex = 5
'
'txRsc1e2
'
Me.txRsc1e2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.txRsc1e2.Location = New System.Drawing.Point(204, 20)
Me.txRsc1e2.MaxLength = 3
Me.txRsc1e2.Name = "txRsc1e2"
Me.txRsc1e2.Size = New System.Drawing.Size(41, 20)
Me.txRsc1e2.TabIndex = 4
'
'Label5
'
Me.Label5.AutoSize = True
Me.Label5.BackColor = System.Drawing.SystemColors.Control
Me.Label5.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
Me.Label5.Location = New System.Drawing.Point(12, 44)
Me.Label5.Name = "Label5"
Me.Label5.Size = New System.Drawing.Size(161, 13)
Me.Label5.TabIndex = 16
Me.Label5.Text = "Empresa de Grau de Risco 3 e 4"
'
'Label7
'
Me.Label7.AutoSize = True
Me.Label7.BackColor = System.Drawing.SystemColors.Control
Me.Label7.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
Me.Label7.Location = New System.Drawing.Point(12, 20)
Me.Label7.Name = "Label7"
Me.Label7.Size = New System.Drawing.Size(161, 13)
Me.Label7.TabIndex = 15
Me.Label7.Text = "Empresa de Grau de Risco 1 e 2"
'
'Frame2
'
Me.Frame2.BackColor = System.Drawing.SystemColors.Control
Me.Frame2.Controls.Add(Me.txRetorno)
Me.Frame2.Controls.Add(Me.Label4)
Me.Frame2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
Me.Frame2.Location = New System.Drawing.Point(12, 234)
Me.Frame2.Name = "Frame2"
Me.Frame2.Size = New System.Drawing.Size(333, 49)
Me.Frame2.TabIndex = 12
Me.Frame2.TabStop = False
Me.Frame2.Text = "Exame Médico de Retorno"
'
'txRetorno
'
Me.txRetorno.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.txRetorno.Location = New System.Drawing.Point(281, 20)
Me.txRetorno.MaxLength = 3
Me.txRetorno.Name = "txRetorno"
Me.txRetorno.Size = New System.Drawing.Size(41, 20)
Me.txRetorno.TabIndex = 3
'
'Label4
'
Me.Label4.AutoSize = True
Me.Label4.BackColor = System.Drawing.SystemColors.Control
Me.Label4.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
Me.Label4.Location = New System.Drawing.Point(12, 20)
Me.Label4.Name = "Label4"
Me.Label4.Size = New System.Drawing.Size(255, 13)
Me.Label4.TabIndex = 13
Me.Label4.Text = "Dias de afastamento para realização de novo exame"
'
'Frame1
'
Me.Frame1.BackColor = System.Drawing.SystemColors.Control
Me.Frame1.Controls.Add(Me.txMaior45)
Me.Frame1.Controls.Add(Me.tx18a45)
Me.Frame1.Controls.Add(Me.txMenor18)
Me.Frame1.Controls.Add(Me.Label2)
Me.Frame1.Controls.Add(Me.Label1)
Me.Frame1.Controls.Add(Me.Label3)
Me.Frame1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
Me.Frame1.Location = New System.Drawing.Point(12, 132)
Me.Frame1.Name = "Frame1"
Me.Frame1.Size = New System.Drawing.Size(333, 94)
Me.Frame1.TabIndex = 8
Me.Frame1.TabStop = False
Me.Frame1.Text = "Periodicidade do Exame Periódico (Meses)"
'
'txMaior45
'
Me.txMaior45.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.txMaior45.Location = New System.Drawing.Point(204, 67)
Me.txMaior45.MaxLength = 2
Me.txMaior45.Name = "txMaior45"
Me.txMaior45.Size = New System.Drawing.Size(41, 20)
Me.txMaior45.TabIndex = 2
'
'tx18a45
'
Me.tx18a45.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.tx18a45.Location = New System.Drawing.Point(204, 43)
Me.tx18a45.MaxLength = 2
Me.tx18a45.Name = "tx18a45"
Me.tx18a45.Size = New System.Drawing.Size(41, 20)
Me.tx18a45.TabIndex = 1
'
'txMenor18
'
Me.txMenor18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.txMenor18.Location = New System.Drawing.Point(204, 19)
Me.txMenor18.MaxLength = 2
Me.txMenor18.Name = "txMenor18"
Me.txMenor18.Size = New System.Drawing.Size(41, 20)
Me.txMenor18.TabIndex = 0
'
'Label2
'
Me.Label2.AutoSize = True
Me.Label2.BackColor = System.Drawing.SystemColors.Control
Me.Label2.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
Me.Label2.Location = New System.Drawing.Point(16, 67)
Me.Label2.Name = "Label2"
Me.Label2.Size = New System.Drawing.Size(162, 13)
Me.Label2.TabIndex = 11
Me.Label2.Text = "Colaboradores acima de 45 anos"
'
'Label1
'
Me.Label1.AutoSize = True
Me.Label1.BackColor = System.Drawing.SystemColors.Control
Me.Label1.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
Me.Label1.Location = New System.Drawing.Point(16, 43)
Me.Label1.Name = "Label1"
Me.Label1.Size = New System.Drawing.Size(167, 13)
Me.Label1.TabIndex = 10
Me.Label1.Text = "Colaboradores entre 18 e 45 anos"
'
'Label3
'
Me.Label3.AutoSize = True
Me.Label3.BackColor = System.Drawing.SystemColors.Control
Me.Label3.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
Me.Label3.Location = New System.Drawing.Point(16, 19)
Me.Label3.Name = "Label3"
Me.Label3.Size = New System.Drawing.Size(174, 13)
Me.Label3.TabIndex = 9
Me.Label3.Text = "Colaboradores menores de 18 anos"
'
'CRTBAR1
'
Me.CRTBAR1.Align = VBLibrary.VBRUN.AlignConstants.vbAlignTop
Me.CRTBAR1.BackColor = System.Drawing.SystemColors.Control
Me.CRTBAR1.Dock = System.Windows.Forms.DockStyle.Top
Me.CRTBAR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.CRTBAR1.Location = New System.Drawing.Point(0, 49)
Me.CRTBAR1.Name = "CRTBAR1"
Me.CRTBAR1.Size = New System.Drawing.Size(359, 39)
Me.CRTBAR1.TabIndex = 20
'
'lbDenominacao
'
Me.lbDenominacao.BackColor = System.Drawing.SystemColors.Control
Me.lbDenominacao.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbFixedSingle
Me.lbDenominacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.lbDenominacao.ForeColor = System.Drawing.Color.Blue
Me.lbDenominacao.Location = New System.Drawing.Point(12, 108)
Me.lbDenominacao.Name = "lbDenominacao"
Me.lbDenominacao.Size = New System.Drawing.Size(333, 17)
Me.lbDenominacao.TabIndex = 7
'
'Label13
'
Me.Label13.AutoSize = True
Me.Label13.BackColor = System.Drawing.SystemColors.Control
Me.Label13.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
Me.Label13.Location = New System.Drawing.Point(9, 92)
Me.Label13.Name = "Label13"
Me.Label13.Size = New System.Drawing.Size(77, 13)
Me.Label13.TabIndex = 6
Me.Label13.Text = "Exame Médico"
'
'f76ExameMedInfOcupac
'
Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
Me.AutoSize = True
Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.vbFixedSingle
Me.ClientSize = New System.Drawing.Size(359, 370)
Me.Controls.Add(Me.CRTBAR1)
Me.Controls.Add(Me.Picture1)
Me.Controls.Add(Me.Frame3)
Me.Controls.Add(Me.Frame2)
Me.Controls.Add(Me.Frame1)
Me.Controls.Add(Me.lbDenominacao)
Me.Controls.Add(Me.Label13)
Me.HelpContextID = 70101200
Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
Me.Location = New System.Drawing.Point(96, 39)
Me.MaxButton = False
Me.MinButton = False
Me.MinimizeBox = False
Me.Name = "f76ExameMedInfOcupac"
Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
Me.Text = "Exame Médicos"
CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
Me.Picture1.ResumeLayout(False)
Me.Picture1.PerformLayout()
Me.Frame3.ResumeLayout(False)
Me.Frame3.PerformLayout()
Me.Frame2.ResumeLayout(False)
Me.Frame2.PerformLayout()
Me.Frame1.ResumeLayout(False)
Me.Frame1.PerformLayout()
CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
Me.ResumeLayout(False)
Me.PerformLayout()

End Sub
#End Region

    Public WithEvents Picture1 As VBLibrary.VB6PictureBox
    Public WithEvents Label6 As VBLibrary.VB6Label
    Public WithEvents Label8 As VBLibrary.VB6Label
    Public WithEvents Frame3 As VBLibrary.VB6Frame
    Public WithEvents txRsc3e4 As VBLibrary.VB6TextBox
    Public WithEvents txRsc1e2 As VBLibrary.VB6TextBox
    Public WithEvents Label5 As VBLibrary.VB6Label
    Public WithEvents Label7 As VBLibrary.VB6Label
    Public WithEvents Frame2 As VBLibrary.VB6Frame
    Public WithEvents txRetorno As VBLibrary.VB6TextBox
    Public WithEvents Label4 As VBLibrary.VB6Label
    Public WithEvents Frame1 As VBLibrary.VB6Frame
    Public WithEvents txMaior45 As VBLibrary.VB6TextBox
    Public WithEvents tx18a45 As VBLibrary.VB6TextBox
    Public WithEvents txMenor18 As VBLibrary.VB6TextBox
    Public WithEvents Label2 As VBLibrary.VB6Label
    Public WithEvents Label1 As VBLibrary.VB6Label
    Public WithEvents Label3 As VBLibrary.VB6Label
    Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
    Public WithEvents lbDenominacao As VBLibrary.VB6Label
    Public WithEvents Label13 As VBLibrary.VB6Label
End Class
