<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F77AuditoriaPPCA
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

    Public ChkHabilitado As VBLibrary.VB6ControlArray(Of VBLibrary.VB6CheckBox)
    Public Label15 As VBLibrary.VB6ControlArray(Of VBLibrary.VB6Label)

    'OBSERVAÇÃO: o procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()

        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F77AuditoriaPPCA))
        Me.cmdDesmTodos = New VBLibrary.VB6CommandButton()
        Me.cmdSelTodos = New VBLibrary.VB6CommandButton()
        Me.SSTab1 = New VBLibrary.VB6SSTab()
        Me.SSTab1_TabPage0 = New System.Windows.Forms.TabPage()
        Me.lstEmpresa = New VBLibrary.VB6CheckedListBox()
        Me.Label77 = New VBLibrary.VB6Label()
        Me.SSTab1_TabPage1 = New System.Windows.Forms.TabPage()
        Me.Label15_000 = New VBLibrary.VB6Label()
        Me.lstFilial = New VBLibrary.VB6CheckedListBox()
        Me.SSTab1_TabPage2 = New System.Windows.Forms.TabPage()
        Me.LblLotacao = New VBLibrary.VB6Label()
        Me.lstLotac = New VBLibrary.VB6CheckedListBox()
        Me.ChkHabilitado_000 = New VBLibrary.VB6CheckBox()
        Me.SSTab1_TabPage3 = New System.Windows.Forms.TabPage()
        Me.LblCargos = New VBLibrary.VB6Label()
        Me.lstCargo = New VBLibrary.VB6CheckedListBox()
        Me.ChkHabilitado_001 = New VBLibrary.VB6CheckBox()
        Me.SSTab1_TabPage4 = New System.Windows.Forms.TabPage()
        Me.Label9 = New VBLibrary.VB6Label()
        Me.lstTpEquipamento = New VBLibrary.VB6ListBox()
        Me.Picture1 = New VBLibrary.VB6PictureBox()
        Me.lblTitulo = New VBLibrary.VB6Label()
        Me.Label96 = New VBLibrary.VB6Label()
        Me.CRTBAR1 = New CRToolBar80.CRTBAR()
        CType(Me.SSTab1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SSTab1.SuspendLayout()
        Me.SSTab1_TabPage0.SuspendLayout()
        Me.SSTab1_TabPage1.SuspendLayout()
        Me.SSTab1_TabPage2.SuspendLayout()
        Me.SSTab1_TabPage3.SuspendLayout()
        Me.SSTab1_TabPage4.SuspendLayout()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Picture1.SuspendLayout()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdDesmTodos
        '
        Me.cmdDesmTodos.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDesmTodos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDesmTodos.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDesmTodos.Location = New System.Drawing.Point(312, 400)
        Me.cmdDesmTodos.Name = "cmdDesmTodos"
        Me.cmdDesmTodos.Size = New System.Drawing.Size(101, 21)
        Me.cmdDesmTodos.TabIndex = 14
        Me.cmdDesmTodos.Text = "&Desmarca Todos"
        Me.cmdDesmTodos.UseVisualStyleBackColor = False
        '
        'cmdSelTodos
        '
        Me.cmdSelTodos.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSelTodos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSelTodos.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSelTodos.Location = New System.Drawing.Point(204, 400)
        Me.cmdSelTodos.Name = "cmdSelTodos"
        Me.cmdSelTodos.Size = New System.Drawing.Size(101, 21)
        Me.cmdSelTodos.TabIndex = 13
        Me.cmdSelTodos.Text = "&Seleciona Todos"
        Me.cmdSelTodos.UseVisualStyleBackColor = False
        '
        'SSTab1
        '
        Me.SSTab1.Controls.Add(Me.SSTab1_TabPage0)
        Me.SSTab1.Controls.Add(Me.SSTab1_TabPage1)
        Me.SSTab1.Controls.Add(Me.SSTab1_TabPage2)
        Me.SSTab1.Controls.Add(Me.SSTab1_TabPage3)
        Me.SSTab1.Controls.Add(Me.SSTab1_TabPage4)
        Me.SSTab1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1.ItemSize = New System.Drawing.Size(62, 20)
        Me.SSTab1.Location = New System.Drawing.Point(8, 96)
        Me.SSTab1.Multiline = True
        Me.SSTab1.Name = "SSTab1"
        Me.SSTab1.SelectedIndex = 0
        Me.SSTab1.ShowToolTips = True
        Me.SSTab1.Size = New System.Drawing.Size(417, 337)
        Me.SSTab1.SizeMode = System.Windows.Forms.TabSizeMode.FillToRight
        Me.SSTab1.Tab = CType(0, Short)
        Me.SSTab1.TabCaptionAlignment = System.Drawing.StringAlignment.Center
        Me.SSTab1.TabIndex = 5
        Me.SSTab1.TabMaxWidth = 0.0!
        '
        'SSTab1_TabPage0
        '
        Me.SSTab1_TabPage0.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage0.Controls.Add(Me.lstEmpresa)
        Me.SSTab1_TabPage0.Controls.Add(Me.Label77)
        Me.SSTab1_TabPage0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage0.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage0.Name = "SSTab1_TabPage0"
        Me.SSTab1_TabPage0.Size = New System.Drawing.Size(409, 309)
        Me.SSTab1_TabPage0.TabIndex = 0
        Me.SSTab1_TabPage0.Text = "Empresa"
        '
        'lstEmpresa
        '
        Me.lstEmpresa.CheckOnClick = True
        Me.lstEmpresa.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstEmpresa.Location = New System.Drawing.Point(11, 32)
        Me.lstEmpresa.Name = "lstEmpresa"
        Me.lstEmpresa.Size = New System.Drawing.Size(390, 244)
        Me.lstEmpresa.TabIndex = 6
        '
        'Label77
        '
        Me.Label77.BackColor = System.Drawing.SystemColors.Control
        Me.Label77.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label77.ForeColor = System.Drawing.Color.Blue
        Me.Label77.Location = New System.Drawing.Point(8, 13)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(185, 17)
        Me.Label77.TabIndex = 4
        Me.Label77.Text = "Código - Descrição"
        '
        'SSTab1_TabPage1
        '
        Me.SSTab1_TabPage1.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage1.Controls.Add(Me.Label15_000)
        Me.SSTab1_TabPage1.Controls.Add(Me.lstFilial)
        Me.SSTab1_TabPage1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage1.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage1.Name = "SSTab1_TabPage1"
        Me.SSTab1_TabPage1.Size = New System.Drawing.Size(409, 309)
        Me.SSTab1_TabPage1.TabIndex = 1
        Me.SSTab1_TabPage1.Text = "Filial"
        '
        'Label15_000
        '
        Me.Label15_000.BackColor = System.Drawing.SystemColors.Control
        Me.Label15_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15_000.ForeColor = System.Drawing.Color.Blue
        Me.Label15_000.Location = New System.Drawing.Point(8, 13)
        Me.Label15_000.Name = "Label15_000"
        Me.Label15_000.Size = New System.Drawing.Size(185, 17)
        Me.Label15_000.TabIndex = 8
        Me.Label15_000.Text = "Empresa - Código - Descrição"
        '
        'lstFilial
        '
        Me.lstFilial.CheckOnClick = True
        Me.lstFilial.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstFilial.Location = New System.Drawing.Point(11, 32)
        Me.lstFilial.Name = "lstFilial"
        Me.lstFilial.Size = New System.Drawing.Size(390, 244)
        Me.lstFilial.TabIndex = 7
        '
        'SSTab1_TabPage2
        '
        Me.SSTab1_TabPage2.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage2.Controls.Add(Me.LblLotacao)
        Me.SSTab1_TabPage2.Controls.Add(Me.lstLotac)
        Me.SSTab1_TabPage2.Controls.Add(Me.ChkHabilitado_000)
        Me.SSTab1_TabPage2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage2.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage2.Name = "SSTab1_TabPage2"
        Me.SSTab1_TabPage2.Size = New System.Drawing.Size(409, 309)
        Me.SSTab1_TabPage2.TabIndex = 2
        Me.SSTab1_TabPage2.Text = "Lotação"
        '
        'LblLotacao
        '
        Me.LblLotacao.AutoSize = True
        Me.LblLotacao.BackColor = System.Drawing.SystemColors.Control
        Me.LblLotacao.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.LblLotacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblLotacao.ForeColor = System.Drawing.Color.Blue
        Me.LblLotacao.Location = New System.Drawing.Point(8, 13)
        Me.LblLotacao.Name = "LblLotacao"
        Me.LblLotacao.Size = New System.Drawing.Size(147, 13)
        Me.LblLotacao.TabIndex = 15
        Me.LblLotacao.Text = "Empresa - Código - Descrição"
        '
        'lstLotac
        '
        Me.lstLotac.CheckOnClick = True
        Me.lstLotac.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstLotac.Location = New System.Drawing.Point(11, 32)
        Me.lstLotac.Name = "lstLotac"
        Me.lstLotac.Size = New System.Drawing.Size(390, 244)
        Me.lstLotac.TabIndex = 9
        '
        'ChkHabilitado_000
        '
        Me.ChkHabilitado_000.BackColor = System.Drawing.SystemColors.Control
        Me.ChkHabilitado_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkHabilitado_000.ForeColor = System.Drawing.Color.Blue
        Me.ChkHabilitado_000.Location = New System.Drawing.Point(11, 280)
        Me.ChkHabilitado_000.Name = "ChkHabilitado_000"
        Me.ChkHabilitado_000.Size = New System.Drawing.Size(185, 25)
        Me.ChkHabilitado_000.TabIndex = 11
        Me.ChkHabilitado_000.Text = "Visualiza Lotações Desabilitadas"
        Me.ChkHabilitado_000.UseVisualStyleBackColor = False
        '
        'SSTab1_TabPage3
        '
        Me.SSTab1_TabPage3.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage3.Controls.Add(Me.LblCargos)
        Me.SSTab1_TabPage3.Controls.Add(Me.lstCargo)
        Me.SSTab1_TabPage3.Controls.Add(Me.ChkHabilitado_001)
        Me.SSTab1_TabPage3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage3.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage3.Name = "SSTab1_TabPage3"
        Me.SSTab1_TabPage3.Size = New System.Drawing.Size(409, 309)
        Me.SSTab1_TabPage3.TabIndex = 3
        Me.SSTab1_TabPage3.Text = "Cargo"
        '
        'LblCargos
        '
        Me.LblCargos.AutoSize = True
        Me.LblCargos.BackColor = System.Drawing.SystemColors.Control
        Me.LblCargos.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.LblCargos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblCargos.ForeColor = System.Drawing.Color.Blue
        Me.LblCargos.Location = New System.Drawing.Point(8, 13)
        Me.LblCargos.Name = "LblCargos"
        Me.LblCargos.Size = New System.Drawing.Size(147, 13)
        Me.LblCargos.TabIndex = 16
        Me.LblCargos.Text = "Empresa - Código - Descrição"
        '
        'lstCargo
        '
        Me.lstCargo.CheckOnClick = True
        Me.lstCargo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstCargo.Location = New System.Drawing.Point(11, 32)
        Me.lstCargo.Name = "lstCargo"
        Me.lstCargo.Size = New System.Drawing.Size(390, 244)
        Me.lstCargo.TabIndex = 10
        '
        'ChkHabilitado_001
        '
        Me.ChkHabilitado_001.BackColor = System.Drawing.SystemColors.Control
        Me.ChkHabilitado_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkHabilitado_001.ForeColor = System.Drawing.Color.Blue
        Me.ChkHabilitado_001.Location = New System.Drawing.Point(16, 280)
        Me.ChkHabilitado_001.Name = "ChkHabilitado_001"
        Me.ChkHabilitado_001.Size = New System.Drawing.Size(121, 25)
        Me.ChkHabilitado_001.TabIndex = 12
        Me.ChkHabilitado_001.Text = "Visualiza Cargos Desabilitadas"
        Me.ChkHabilitado_001.UseVisualStyleBackColor = False
        '
        'SSTab1_TabPage4
        '
        Me.SSTab1_TabPage4.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage4.Controls.Add(Me.Label9)
        Me.SSTab1_TabPage4.Controls.Add(Me.lstTpEquipamento)
        Me.SSTab1_TabPage4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage4.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage4.Name = "SSTab1_TabPage4"
        Me.SSTab1_TabPage4.Size = New System.Drawing.Size(409, 309)
        Me.SSTab1_TabPage4.TabIndex = 4
        Me.SSTab1_TabPage4.Text = "Tipo de Equipamento"
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Blue
        Me.Label9.Location = New System.Drawing.Point(9, 12)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(185, 17)
        Me.Label9.TabIndex = 18
        Me.Label9.Text = "Código - Descrição"
        '
        'lstTpEquipamento
        '
        Me.lstTpEquipamento.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstTpEquipamento.Location = New System.Drawing.Point(11, 32)
        Me.lstTpEquipamento.Name = "lstTpEquipamento"
        Me.lstTpEquipamento.Size = New System.Drawing.Size(390, 238)
        Me.lstTpEquipamento.TabIndex = 17
        '
        'Picture1
        '
        Me.Picture1.AutoSize = True
        Me.Picture1.BackColor = System.Drawing.SystemColors.Window
        Me.Picture1.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbFixedSingle
        Me.Picture1.Controls.Add(Me.lblTitulo)
        Me.Picture1.Controls.Add(Me.Label96)
        Me.Picture1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Picture1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Picture1.Location = New System.Drawing.Point(0, 0)
        Me.Picture1.Name = "Picture1"
        Me.Picture1.Size = New System.Drawing.Size(434, 49)
        Me.Picture1.TabIndex = 0
        '
        'lblTitulo
        '
        Me.lblTitulo.AutoSize = True
        Me.lblTitulo.BackColor = System.Drawing.SystemColors.Control
        Me.lblTitulo.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.lblTitulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitulo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTitulo.Location = New System.Drawing.Point(8, 4)
        Me.lblTitulo.Name = "lblTitulo"
        Me.lblTitulo.Size = New System.Drawing.Size(64, 13)
        Me.lblTitulo.TabIndex = 1
        Me.lblTitulo.Text = "Impressão"
        '
        'Label96
        '
        Me.Label96.AutoSize = True
        Me.Label96.BackColor = System.Drawing.SystemColors.Control
        Me.Label96.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label96.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label96.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label96.Location = New System.Drawing.Point(28, 24)
        Me.Label96.Name = "Label96"
        Me.Label96.Size = New System.Drawing.Size(197, 13)
        Me.Label96.TabIndex = 2
        Me.Label96.Text = "Emissão da Relação de Auditoria PPCA."
        '
        'CRTBAR1
        '
        Me.CRTBAR1.Align = VBLibrary.VBRUN.AlignConstants.vbAlignTop
        Me.CRTBAR1.BackColor = System.Drawing.SystemColors.Control
        Me.CRTBAR1.Dock = System.Windows.Forms.DockStyle.Top
        Me.CRTBAR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CRTBAR1.Location = New System.Drawing.Point(0, 49)
        Me.CRTBAR1.Name = "CRTBAR1"
        Me.CRTBAR1.Size = New System.Drawing.Size(434, 39)
        Me.CRTBAR1.TabIndex = 15
        '
        'F77AuditoriaPPCA
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.vbFixedSingle
        Me.ClientSize = New System.Drawing.Size(434, 439)
        Me.Controls.Add(Me.cmdDesmTodos)
        Me.Controls.Add(Me.cmdSelTodos)
        Me.Controls.Add(Me.SSTab1)
        Me.Controls.Add(Me.CRTBAR1)
        Me.Controls.Add(Me.Picture1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(141, 312)
        Me.MaxButton = False
        Me.MDIChild = True
        Me.Name = "F77AuditoriaPPCA"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Relação Auditoria PPCA"
        CType(Me.SSTab1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SSTab1.ResumeLayout(False)
        Me.SSTab1_TabPage0.ResumeLayout(False)
        Me.SSTab1_TabPage1.ResumeLayout(False)
        Me.SSTab1_TabPage2.ResumeLayout(False)
        Me.SSTab1_TabPage2.PerformLayout()
        Me.SSTab1_TabPage3.ResumeLayout(False)
        Me.SSTab1_TabPage3.PerformLayout()
        Me.SSTab1_TabPage4.ResumeLayout(False)
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Picture1.ResumeLayout(False)
        Me.Picture1.PerformLayout()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents cmdDesmTodos As VBLibrary.VB6CommandButton
    Public WithEvents cmdSelTodos As VBLibrary.VB6CommandButton
    Public WithEvents SSTab1 As VBLibrary.VB6SSTab
    Public WithEvents SSTab1_TabPage0 As System.Windows.Forms.TabPage
    Public WithEvents lstEmpresa As VBLibrary.VB6CheckedListBox
    Public WithEvents Label77 As VBLibrary.VB6Label
    Public WithEvents SSTab1_TabPage1 As System.Windows.Forms.TabPage
    Public WithEvents Label15_000 As VBLibrary.VB6Label
    Public WithEvents lstFilial As VBLibrary.VB6CheckedListBox
    Public WithEvents SSTab1_TabPage2 As System.Windows.Forms.TabPage
    Public WithEvents LblLotacao As VBLibrary.VB6Label
    Public WithEvents lstLotac As VBLibrary.VB6CheckedListBox
    Public WithEvents ChkHabilitado_000 As VBLibrary.VB6CheckBox
    Public WithEvents SSTab1_TabPage3 As System.Windows.Forms.TabPage
    Public WithEvents LblCargos As VBLibrary.VB6Label
    Public WithEvents lstCargo As VBLibrary.VB6CheckedListBox
    Public WithEvents ChkHabilitado_001 As VBLibrary.VB6CheckBox
    Public WithEvents SSTab1_TabPage4 As System.Windows.Forms.TabPage
    Public WithEvents Label9 As VBLibrary.VB6Label
    Public WithEvents lstTpEquipamento As VBLibrary.VB6ListBox
    Public WithEvents Picture1 As VBLibrary.VB6PictureBox
    Public WithEvents Label96 As VBLibrary.VB6Label
    Public WithEvents lblTitulo As VBLibrary.VB6Label
    Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
End Class
