<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class f77InfoSessao
    Inherits VBLibrary.VB6Form

    'Formulário substituiu o Dispose para limpar a lista de componentes.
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

    'OBSERVAÇÃO: o procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblTUsuario = New VBLibrary.VB6Label()
        Me.lblUsuario = New VBLibrary.VB6Label()
        Me.lblTEmpresa = New VBLibrary.VB6Label()
        Me.lblEmpresa = New VBLibrary.VB6Label()
        Me.lblTModulo = New VBLibrary.VB6Label()
        Me.lblModulo = New VBLibrary.VB6Label()
        Me.lblTVersao = New VBLibrary.VB6Label()
        Me.lblVersao = New VBLibrary.VB6Label()
        Me.lblTBanco = New VBLibrary.VB6Label()
        Me.lblBanco = New VBLibrary.VB6Label()
        Me.cmdOK = New VBLibrary.VB6CommandButton()
        Me.SuspendLayout()
        '
        'lblTUsuario
        '
        Me.lblTUsuario.BackColor = System.Drawing.SystemColors.Control
        Me.lblTUsuario.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTUsuario.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTUsuario.Location = New System.Drawing.Point(12, 12)
        Me.lblTUsuario.Name = "lblTUsuario"
        Me.lblTUsuario.Size = New System.Drawing.Size(96, 17)
        Me.lblTUsuario.TabIndex = 1
        Me.lblTUsuario.Text = "Usuário:"
        '
        'lblUsuario
        '
        Me.lblUsuario.BackColor = System.Drawing.SystemColors.Control
        Me.lblUsuario.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUsuario.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblUsuario.Location = New System.Drawing.Point(112, 12)
        Me.lblUsuario.Name = "lblUsuario"
        Me.lblUsuario.Size = New System.Drawing.Size(300, 17)
        Me.lblUsuario.TabIndex = 2
        Me.lblUsuario.Text = ""
        '
        'lblTEmpresa
        '
        Me.lblTEmpresa.BackColor = System.Drawing.SystemColors.Control
        Me.lblTEmpresa.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTEmpresa.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTEmpresa.Location = New System.Drawing.Point(12, 34)
        Me.lblTEmpresa.Name = "lblTEmpresa"
        Me.lblTEmpresa.Size = New System.Drawing.Size(96, 17)
        Me.lblTEmpresa.TabIndex = 3
        Me.lblTEmpresa.Text = "Empresa:"
        '
        'lblEmpresa
        '
        Me.lblEmpresa.BackColor = System.Drawing.SystemColors.Control
        Me.lblEmpresa.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEmpresa.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblEmpresa.Location = New System.Drawing.Point(112, 34)
        Me.lblEmpresa.Name = "lblEmpresa"
        Me.lblEmpresa.Size = New System.Drawing.Size(300, 17)
        Me.lblEmpresa.TabIndex = 4
        Me.lblEmpresa.Text = ""
        '
        'lblTModulo
        '
        Me.lblTModulo.BackColor = System.Drawing.SystemColors.Control
        Me.lblTModulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTModulo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTModulo.Location = New System.Drawing.Point(12, 56)
        Me.lblTModulo.Name = "lblTModulo"
        Me.lblTModulo.Size = New System.Drawing.Size(96, 17)
        Me.lblTModulo.TabIndex = 5
        Me.lblTModulo.Text = "Módulo:"
        '
        'lblModulo
        '
        Me.lblModulo.BackColor = System.Drawing.SystemColors.Control
        Me.lblModulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblModulo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblModulo.Location = New System.Drawing.Point(112, 56)
        Me.lblModulo.Name = "lblModulo"
        Me.lblModulo.Size = New System.Drawing.Size(300, 17)
        Me.lblModulo.TabIndex = 6
        Me.lblModulo.Text = ""
        '
        'lblTVersao
        '
        Me.lblTVersao.BackColor = System.Drawing.SystemColors.Control
        Me.lblTVersao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTVersao.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTVersao.Location = New System.Drawing.Point(12, 78)
        Me.lblTVersao.Name = "lblTVersao"
        Me.lblTVersao.Size = New System.Drawing.Size(96, 17)
        Me.lblTVersao.TabIndex = 7
        Me.lblTVersao.Text = "Versão:"
        '
        'lblVersao
        '
        Me.lblVersao.BackColor = System.Drawing.SystemColors.Control
        Me.lblVersao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVersao.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblVersao.Location = New System.Drawing.Point(112, 78)
        Me.lblVersao.Name = "lblVersao"
        Me.lblVersao.Size = New System.Drawing.Size(300, 17)
        Me.lblVersao.TabIndex = 8
        Me.lblVersao.Text = ""
        '
        'lblTBanco
        '
        Me.lblTBanco.BackColor = System.Drawing.SystemColors.Control
        Me.lblTBanco.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTBanco.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTBanco.Location = New System.Drawing.Point(12, 100)
        Me.lblTBanco.Name = "lblTBanco"
        Me.lblTBanco.Size = New System.Drawing.Size(96, 17)
        Me.lblTBanco.TabIndex = 9
        Me.lblTBanco.Text = "Banco de dados:"
        '
        'lblBanco
        '
        Me.lblBanco.BackColor = System.Drawing.SystemColors.Control
        Me.lblBanco.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBanco.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblBanco.Location = New System.Drawing.Point(112, 100)
        Me.lblBanco.Name = "lblBanco"
        Me.lblBanco.Size = New System.Drawing.Size(300, 17)
        Me.lblBanco.TabIndex = 10
        Me.lblBanco.Text = ""
        '
        'cmdOK
        '
        Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOK.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOK.Location = New System.Drawing.Point(339, 126)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(73, 22)
        Me.cmdOK.TabIndex = 0
        Me.cmdOK.Text = "OK"
        Me.cmdOK.UseVisualStyleBackColor = false
        '
        'f77InfoSessao
        '
        Me.AcceptButton = Me.cmdOK
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.vbFixedDouble
        Me.ClientSize = New System.Drawing.Size(424, 158)
        Me.Controls.Add(Me.lblTUsuario)
        Me.Controls.Add(Me.lblUsuario)
        Me.Controls.Add(Me.lblTEmpresa)
        Me.Controls.Add(Me.lblEmpresa)
        Me.Controls.Add(Me.lblTModulo)
        Me.Controls.Add(Me.lblModulo)
        Me.Controls.Add(Me.lblTVersao)
        Me.Controls.Add(Me.lblVersao)
        Me.Controls.Add(Me.lblTBanco)
        Me.Controls.Add(Me.lblBanco)
        Me.Controls.Add(Me.cmdOK)
        Me.MaxButton = false
        Me.MinButton = false
        Me.MinimizeBox = false
        Me.Name = "f77InfoSessao"
        Me.ShowInTaskbar = false
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Informações da Sessão"
        Me.ResumeLayout(false)

    End Sub
    Public WithEvents lblTUsuario As VBLibrary.VB6Label
    Public WithEvents lblUsuario As VBLibrary.VB6Label
    Public WithEvents lblTEmpresa As VBLibrary.VB6Label
    Public WithEvents lblEmpresa As VBLibrary.VB6Label
    Public WithEvents lblTModulo As VBLibrary.VB6Label
    Public WithEvents lblModulo As VBLibrary.VB6Label
    Public WithEvents lblTVersao As VBLibrary.VB6Label
    Public WithEvents lblVersao As VBLibrary.VB6Label
    Public WithEvents lblTBanco As VBLibrary.VB6Label
    Public WithEvents lblBanco As VBLibrary.VB6Label
    Public WithEvents cmdOK As VBLibrary.VB6CommandButton
End Class
