<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class f76MapaEpc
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

	Public WithEvents frObservacao As VBLibrary.VB6Frame
	Public WithEvents txObservacao As VBLibrary.VB6TextBox
	Public WithEvents Picture1 As VBLibrary.VB6PictureBox
	Public WithEvents Label4 As VBLibrary.VB6Label
	Public WithEvents Label3 As VBLibrary.VB6Label
	Public WithEvents cmdEqpVcdo As VBLibrary.VB6CommandButton
	Public WithEvents cmdHistMov As VBLibrary.VB6CommandButton
	Public WithEvents TWMpEpc As VBLibrary.VB6TreeView
	Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
	Public WithEvents lblEquipamento As VBLibrary.VB6Label
	Public WithEvents Label5 As VBLibrary.VB6Label
    'OBSERVAÇÃO: o procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.frObservacao = New VBLibrary.VB6Frame()
        Me.txObservacao = New VBLibrary.VB6TextBox()
        Me.Picture1 = New VBLibrary.VB6PictureBox()
        Me.Label3 = New VBLibrary.VB6Label()
        Me.Label4 = New VBLibrary.VB6Label()
        Me.cmdEqpVcdo = New VBLibrary.VB6CommandButton()
        Me.cmdHistMov = New VBLibrary.VB6CommandButton()
        Me.TWMpEpc = New VBLibrary.VB6TreeView()
        Me.CRTBAR1 = New CRToolBar80.CRTBAR()
        Me.lblEquipamento = New VBLibrary.VB6Label()
        Me.Label5 = New VBLibrary.VB6Label()
        Me.frObservacao.SuspendLayout()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Picture1.SuspendLayout()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'frObservacao
        '
        Me.frObservacao.BackColor = System.Drawing.SystemColors.Control
        Me.frObservacao.Controls.Add(Me.txObservacao)
        Me.frObservacao.Enabled = False
        Me.frObservacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frObservacao.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frObservacao.Location = New System.Drawing.Point(8, 476)
        Me.frObservacao.Name = "frObservacao"
        Me.frObservacao.Size = New System.Drawing.Size(553, 101)
        Me.frObservacao.TabIndex = 8
        Me.frObservacao.TabStop = False
        Me.frObservacao.Text = "Observação"
        '
        'txObservacao
        '
        Me.txObservacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txObservacao.Location = New System.Drawing.Point(12, 20)
        Me.txObservacao.MaxLength = 1490
        Me.txObservacao.Multiline = True
        Me.txObservacao.Name = "txObservacao"
        Me.txObservacao.ScrollBars = VBLibrary.VBRUN.ScrollBarConstants.vbVertical
        Me.txObservacao.Size = New System.Drawing.Size(529, 69)
        Me.txObservacao.TabIndex = 10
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
        Me.Picture1.Size = New System.Drawing.Size(571, 49)
        Me.Picture1.TabIndex = 4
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
        Me.Label3.Size = New System.Drawing.Size(298, 13)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Mapa de Equipamentos de Proteção Coletiva - EPC"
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
        Me.Label4.Size = New System.Drawing.Size(206, 13)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Montagem do mapa de epc´s da empresa."
        '
        'cmdEqpVcdo
        '
        Me.cmdEqpVcdo.BackColor = System.Drawing.SystemColors.Control
        Me.cmdEqpVcdo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdEqpVcdo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdEqpVcdo.Location = New System.Drawing.Point(440, 316)
        Me.cmdEqpVcdo.Name = "cmdEqpVcdo"
        Me.cmdEqpVcdo.Size = New System.Drawing.Size(121, 22)
        Me.cmdEqpVcdo.TabIndex = 3
        Me.cmdEqpVcdo.Text = "Vencimento/Ausência"
        Me.cmdEqpVcdo.UseVisualStyleBackColor = False
        '
        'cmdHistMov
        '
        Me.cmdHistMov.BackColor = System.Drawing.SystemColors.Control
        Me.cmdHistMov.Enabled = False
        Me.cmdHistMov.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdHistMov.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdHistMov.Location = New System.Drawing.Point(464, 264)
        Me.cmdHistMov.Name = "cmdHistMov"
        Me.cmdHistMov.Size = New System.Drawing.Size(73, 22)
        Me.cmdHistMov.TabIndex = 2
        Me.cmdHistMov.Text = "&Histórico"
        Me.cmdHistMov.UseVisualStyleBackColor = False
        '
        'TWMpEpc
        '
        Me.TWMpEpc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TWMpEpc.Indent = 38
        Me.TWMpEpc.LabelEdit = VBLibrary.MSComctlLib.LabelEditConstants.tvwAutomatic
        Me.TWMpEpc.Location = New System.Drawing.Point(8, 92)
        Me.TWMpEpc.Name = "TWMpEpc"
        Me.TWMpEpc.ShowRootLines = False
        Me.TWMpEpc.Size = New System.Drawing.Size(417, 353)
        Me.TWMpEpc.TabIndex = 1
        '
        'CRTBAR1
        '
        Me.CRTBAR1.Align = VBLibrary.VBRUN.AlignConstants.vbAlignTop
        Me.CRTBAR1.AutoRedraw = True
        Me.CRTBAR1.BackColor = System.Drawing.SystemColors.Control
        Me.CRTBAR1.Dock = System.Windows.Forms.DockStyle.Top
        Me.CRTBAR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CRTBAR1.Location = New System.Drawing.Point(0, 49)
        Me.CRTBAR1.Name = "CRTBAR1"
        Me.CRTBAR1.Size = New System.Drawing.Size(571, 39)
        Me.CRTBAR1.TabIndex = 7
        '
        'lblEquipamento
        '
        Me.lblEquipamento.BackColor = System.Drawing.SystemColors.Control
        Me.lblEquipamento.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbFixedSingle
        Me.lblEquipamento.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEquipamento.ForeColor = System.Drawing.Color.Blue
        Me.lblEquipamento.Location = New System.Drawing.Point(8, 452)
        Me.lblEquipamento.Name = "lblEquipamento"
        Me.lblEquipamento.Size = New System.Drawing.Size(417, 17)
        Me.lblEquipamento.TabIndex = 9
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(296, 420)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(5, 1)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "Label5"
        '
        'f76MapaEpc
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.vbFixedSingle
        Me.ClientSize = New System.Drawing.Size(571, 581)
        Me.Controls.Add(Me.CRTBAR1)
        Me.Controls.Add(Me.Picture1)
        Me.Controls.Add(Me.frObservacao)
        Me.Controls.Add(Me.cmdEqpVcdo)
        Me.Controls.Add(Me.cmdHistMov)
        Me.Controls.Add(Me.TWMpEpc)
        Me.Controls.Add(Me.lblEquipamento)
        Me.Controls.Add(Me.Label5)
        Me.HelpContextID = 70401200
        Me.Location = New System.Drawing.Point(0, -3)
        Me.MaxButton = False
        Me.MDIChild = True
        Me.Name = "f76MapaEpc"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Tag = "8302000"
        Me.Text = "Equipamentos"
        Me.frObservacao.ResumeLayout(False)
        Me.frObservacao.PerformLayout()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Picture1.ResumeLayout(False)
        Me.Picture1.PerformLayout()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
