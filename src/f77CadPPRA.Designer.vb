Imports VBLibrary

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class f77CadPPRA
#Region "Windows Form Designer generated code "
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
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
	Public WithEvents Picture1 As VB6PictureBox
	Public WithEvents Label4 As VB6Label
	Public WithEvents Label1 As VB6Label
	Public WithEvents TWPPRA As VB6TreeView
	Public WithEvents fraTipoDescricao As VB6Frame
	Public WithEvents txtAnoCompetencia As VB6TextBox
	Public WithEvents cmbFilial As VB6ComboBox
	Public WithEvents txtDescricao As VB6TextBox
	Public WithEvents Label3 As VB6Label
	Public WithEvents Label7 As VB6Label
	Public WithEvents Label2 As VB6Label
    Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
    Public WithEvents Label5 As VB6Label
    'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f77CadPPRA))
        Me.Picture1 = New VB6PictureBox
        Me.Label1 = New VB6Label
        Me.Label4 = New VB6Label
        Me.TWPPRA = New VB6TreeView
        Me.fraTipoDescricao = New VB6Frame
        Me.txtAnoCompetencia = New VB6TextBox
        Me.cmbFilial = New VB6ComboBox
        Me.txtDescricao = New VB6TextBox
        Me.Label3 = New VB6Label
        Me.Label7 = New VB6Label
        Me.Label2 = New VB6Label
        Me.CRTBAR1 = New CRToolBar80.CRTBAR
        Me.Label5 = New VB6Label
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Picture1.SuspendLayout()
        Me.fraTipoDescricao.SuspendLayout()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Picture1
        '
        Me.Picture1.AutoRedraw = True
        Me.Picture1.AutoSize = True
        Me.Picture1.BackColor = System.Drawing.SystemColors.Window
        Me.Picture1.BorderStyle = VB6BorderStyleConstants.vbFixedSingle
        Me.Picture1.Controls.Add(Me.Label1)
        Me.Picture1.Controls.Add(Me.Label4)
        Me.Picture1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Picture1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Picture1.Location = New System.Drawing.Point(0, 0)
        Me.Picture1.Name = "Picture1"
        Me.Picture1.Size = New System.Drawing.Size(755, 49)
        Me.Picture1.TabIndex = 9
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.BackStyle = VB6BackStyleConstants.vbTransparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(8, 4)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(256, 13)
        Me.Label1.TabIndex = 10
        Me.Label1.Text = "Programa de Prevenção de Risco Ambiental"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.BackStyle = VB6BackStyleConstants.vbTransparent
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(24, 24)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(327, 13)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "Descrição dos itens do Programa de Prevenção de Risco Ambiental"
        '
        'TWPPRA
        '
        Me.TWPPRA.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TWPPRA.Indent = 38
        Me.TWPPRA.LabelEdit = MSComctlLib.LabelEditConstants.tvwAutomatic
        Me.TWPPRA.Location = New System.Drawing.Point(5, 92)
        Me.TWPPRA.Name = "TWPPRA"
        Me.TWPPRA.ShowRootLines = False
        Me.TWPPRA.Size = New System.Drawing.Size(300, 477)
        Me.TWPPRA.TabIndex = 3
        '
        'fraTipoDescricao
        '
        Me.fraTipoDescricao.BackColor = System.Drawing.SystemColors.Control
        Me.fraTipoDescricao.Controls.Add(Me.txtAnoCompetencia)
        Me.fraTipoDescricao.Controls.Add(Me.cmbFilial)
        Me.fraTipoDescricao.Controls.Add(Me.txtDescricao)
        Me.fraTipoDescricao.Controls.Add(Me.Label3)
        Me.fraTipoDescricao.Controls.Add(Me.Label7)
        Me.fraTipoDescricao.Controls.Add(Me.Label2)
        Me.fraTipoDescricao.Enabled = False
        Me.fraTipoDescricao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraTipoDescricao.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraTipoDescricao.Location = New System.Drawing.Point(309, 86)
        Me.fraTipoDescricao.Name = "fraTipoDescricao"
        Me.fraTipoDescricao.Size = New System.Drawing.Size(441, 484)
        Me.fraTipoDescricao.TabIndex = 4
        Me.fraTipoDescricao.TabStop = False
        Me.fraTipoDescricao.Text = "Descrição"
        '
        'txtAnoCompetencia
        '
        Me.txtAnoCompetencia.Enabled = False
        Me.txtAnoCompetencia.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAnoCompetencia.Location = New System.Drawing.Point(240, 28)
        Me.txtAnoCompetencia.MaxLength = 4
        Me.txtAnoCompetencia.Name = "txtAnoCompetencia"
        Me.txtAnoCompetencia.Size = New System.Drawing.Size(57, 20)
        Me.txtAnoCompetencia.TabIndex = 1
        '
        'cmbFilial
        '
        Me.cmbFilial.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFilial.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbFilial.Location = New System.Drawing.Point(40, 24)
        Me.cmbFilial.Name = "cmbFilial"
        Me.cmbFilial.Size = New System.Drawing.Size(81, 21)
        Me.cmbFilial.Style = VBRUN.ComboBoxConstants.vbComboDropdownList
        Me.cmbFilial.TabIndex = 0
        '
        'txtDescricao
        '
        Me.txtDescricao.Enabled = False
        Me.txtDescricao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDescricao.Location = New System.Drawing.Point(12, 72)
        Me.txtDescricao.MaxLength = 5000
        Me.txtDescricao.Multiline = True
        Me.txtDescricao.Name = "txtDescricao"
        Me.txtDescricao.ScrollBars = VBRUN.ScrollBarConstants.vbVertical
        Me.txtDescricao.Size = New System.Drawing.Size(417, 397)
        Me.txtDescricao.TabIndex = 2
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(146, 31)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(91, 13)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "Ano Competência"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.BackStyle = VB6BackStyleConstants.vbTransparent
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(9, 27)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(27, 13)
        Me.Label7.TabIndex = 7
        Me.Label7.Text = "Filial"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(9, 56)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(55, 13)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Descrição"
        '
        'CRTBAR1
        '
        Me.CRTBAR1.Align = VBRUN.AlignConstants.vbAlignTop
        Me.CRTBAR1.BackColor = System.Drawing.SystemColors.Control
        Me.CRTBAR1.Dock = System.Windows.Forms.DockStyle.Top
        Me.CRTBAR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CRTBAR1.Location = New System.Drawing.Point(0, 49)
        Me.CRTBAR1.Name = "CRTBAR1"
        Me.CRTBAR1.Size = New System.Drawing.Size(755, 39)
        Me.CRTBAR1.TabIndex = 12
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(296, 400)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(5, 1)
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "Label5"
        '
        'f77CadPPRA
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BorderStyle = VBRUN.FormBorderStyleConstants.vbFixedSingle
        Me.ClientSize = New System.Drawing.Size(755, 575)
        Me.Controls.Add(Me.CRTBAR1)
        Me.Controls.Add(Me.Picture1)
        Me.Controls.Add(Me.TWPPRA)
        Me.Controls.Add(Me.fraTipoDescricao)
        Me.Controls.Add(Me.Label5)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(0, -3)
        Me.MaxButton = False
        Me.MDIChild = True
        Me.Name = "f77CadPPRA"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Tag = "8302000"
        Me.Text = "P.P.R.A."
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Picture1.ResumeLayout(False)
        Me.Picture1.PerformLayout()
        Me.fraTipoDescricao.ResumeLayout(False)
        Me.fraTipoDescricao.PerformLayout()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region
End Class
