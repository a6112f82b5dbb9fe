<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class f76MapaEpcEdita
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

    'OBSERVAÇÃO: o procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f76MapaEpcEdita))
        Me.Picture1 = New VBLibrary.VB6PictureBox()
        Me.Label3 = New VBLibrary.VB6Label()
        Me.Label4 = New VBLibrary.VB6Label()
        Me.cmdIncProx = New VBLibrary.VB6CommandButton()
        Me.Frame1 = New VBLibrary.VB6Frame()
        Me.txObservacao = New VBLibrary.VB6TextBox()
        Me.txTipEquip = New VBLibrary.VB6TextBox()
        Me.cmdPlst_002 = New VBLibrary.VB6CommandButton()
        Me.cbFilial = New VBLibrary.VB6ComboBox()
        Me.txCodLotacao = New VBLibrary.VB6TextBox()
        Me.cmdPlst_000 = New VBLibrary.VB6CommandButton()
        Me.txCodEquipamento = New VBLibrary.VB6TextBox()
        Me.cmdPlst_001 = New VBLibrary.VB6CommandButton()
        Me.Label2 = New VBLibrary.VB6Label()
        Me.lblTipoEquipamento = New VBLibrary.VB6Label()
        Me.Label14 = New VBLibrary.VB6Label()
        Me.lblNomeLotacao = New VBLibrary.VB6Label()
        Me.Label7 = New VBLibrary.VB6Label()
        Me.Label6 = New VBLibrary.VB6Label()
        Me.Label8 = New VBLibrary.VB6Label()
        Me.lblNomeEquipamento = New VBLibrary.VB6Label()
        Me.PL1 = New CRPLst80.PL()
        Me.CRTBAR1 = New CRToolBar80.CRTBAR()
        CType(Me.Picture1,System.ComponentModel.ISupportInitialize).BeginInit
        Me.Picture1.SuspendLayout
        Me.Frame1.SuspendLayout
        CType(Me.PL1,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.CRTBAR1,System.ComponentModel.ISupportInitialize).BeginInit
        Me.SuspendLayout
        '
        'Picture1
        '
        Me.Picture1.AutoRedraw = true
        Me.Picture1.AutoSize = true
        Me.Picture1.BackColor = System.Drawing.SystemColors.Window
        Me.Picture1.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbFixedSingle
        Me.Picture1.Controls.Add(Me.Label3)
        Me.Picture1.Controls.Add(Me.Label4)
        Me.Picture1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Picture1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Picture1.Location = New System.Drawing.Point(0, 0)
        Me.Picture1.Name = "Picture1"
        Me.Picture1.Size = New System.Drawing.Size(569, 49)
        Me.Picture1.TabIndex = 16
        '
        'Label3
        '
        Me.Label3.AutoSize = true
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(8, 4)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(298, 13)
        Me.Label3.TabIndex = 18
        Me.Label3.Text = "Mapa de Equipamentos de Proteção Coletiva - EPC"
        '
        'Label4
        '
        Me.Label4.AutoSize = true
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(24, 24)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(216, 13)
        Me.Label4.TabIndex = 17
        Me.Label4.Text = "Manutenção do mapa de epc´s da empresa."
        '
        'cmdIncProx
        '
        Me.cmdIncProx.BackColor = System.Drawing.SystemColors.Control
        Me.cmdIncProx.Enabled = false
        Me.cmdIncProx.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.cmdIncProx.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdIncProx.Location = New System.Drawing.Point(476, 372)
        Me.cmdIncProx.Name = "cmdIncProx"
        Me.cmdIncProx.Size = New System.Drawing.Size(87, 22)
        Me.cmdIncProx.TabIndex = 12
        Me.cmdIncProx.Text = "&Inclui Próximo"
        Me.cmdIncProx.UseVisualStyleBackColor = false
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.txObservacao)
        Me.Frame1.Controls.Add(Me.txTipEquip)
        Me.Frame1.Controls.Add(Me.cmdPlst_002)
        Me.Frame1.Controls.Add(Me.cbFilial)
        Me.Frame1.Controls.Add(Me.txCodLotacao)
        Me.Frame1.Controls.Add(Me.cmdPlst_000)
        Me.Frame1.Controls.Add(Me.txCodEquipamento)
        Me.Frame1.Controls.Add(Me.cmdPlst_001)
        Me.Frame1.Controls.Add(Me.Label2)
        Me.Frame1.Controls.Add(Me.lblTipoEquipamento)
        Me.Frame1.Controls.Add(Me.Label14)
        Me.Frame1.Controls.Add(Me.lblNomeLotacao)
        Me.Frame1.Controls.Add(Me.Label7)
        Me.Frame1.Controls.Add(Me.Label6)
        Me.Frame1.Controls.Add(Me.Label8)
        Me.Frame1.Controls.Add(Me.lblNomeEquipamento)
        Me.Frame1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(8, 92)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Size = New System.Drawing.Size(553, 269)
        Me.Frame1.TabIndex = 5
        Me.Frame1.TabStop = false
        '
        'txObservacao
        '
        Me.txObservacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txObservacao.Location = New System.Drawing.Point(12, 132)
        Me.txObservacao.MaxLength = 1490
        Me.txObservacao.Multiline = true
        Me.txObservacao.Name = "txObservacao"
        Me.txObservacao.ScrollBars = VBLibrary.VBRUN.ScrollBarConstants.vbVertical
        Me.txObservacao.Size = New System.Drawing.Size(529, 121)
        Me.txObservacao.TabIndex = 20
        '
        'txTipEquip
        '
        Me.txTipEquip.Enabled = false
        Me.txTipEquip.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txTipEquip.Location = New System.Drawing.Point(128, 56)
        Me.txTipEquip.MaxLength = 8
        Me.txTipEquip.Name = "txTipEquip"
        Me.txTipEquip.Size = New System.Drawing.Size(81, 20)
        Me.txTipEquip.TabIndex = 13
        '
        'cmdPlst_002
        '
        Me.cmdPlst_002.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPlst_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.cmdPlst_002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPlst_002.Location = New System.Drawing.Point(212, 55)
        Me.cmdPlst_002.Name = "cmdPlst_002"
        Me.cmdPlst_002.Picture = CType(resources.GetObject("cmdPlst_002.Picture"),System.Drawing.Image)
        Me.cmdPlst_002.Size = New System.Drawing.Size(24, 22)
        Me.cmdPlst_002.TabIndex = 3
        Me.cmdPlst_002.Text = "..."
        Me.cmdPlst_002.UseVisualStyleBackColor = false
        '
        'cbFilial
        '
        Me.cbFilial.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbFilial.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.cbFilial.Location = New System.Drawing.Point(8, 28)
        Me.cbFilial.Name = "cbFilial"
        Me.cbFilial.Size = New System.Drawing.Size(81, 21)
        Me.cbFilial.Style = VBLibrary.VBRUN.ComboBoxConstants.vbComboDropDownList
        Me.cbFilial.TabIndex = 0
        '
        'txCodLotacao
        '
        Me.txCodLotacao.Enabled = false
        Me.txCodLotacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txCodLotacao.Location = New System.Drawing.Point(108, 28)
        Me.txCodLotacao.Name = "txCodLotacao"
        Me.txCodLotacao.Size = New System.Drawing.Size(137, 20)
        Me.txCodLotacao.TabIndex = 1
        '
        'cmdPlst_000
        '
        Me.cmdPlst_000.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPlst_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.cmdPlst_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPlst_000.Location = New System.Drawing.Point(248, 27)
        Me.cmdPlst_000.Name = "cmdPlst_000"
        Me.cmdPlst_000.Picture = CType(resources.GetObject("cmdPlst_000.Picture"),System.Drawing.Image)
        Me.cmdPlst_000.Size = New System.Drawing.Size(24, 22)
        Me.cmdPlst_000.TabIndex = 2
        Me.cmdPlst_000.Text = "..."
        Me.cmdPlst_000.UseVisualStyleBackColor = false
        '
        'txCodEquipamento
        '
        Me.txCodEquipamento.Enabled = false
        Me.txCodEquipamento.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txCodEquipamento.Location = New System.Drawing.Point(128, 84)
        Me.txCodEquipamento.MaxLength = 10
        Me.txCodEquipamento.Name = "txCodEquipamento"
        Me.txCodEquipamento.Size = New System.Drawing.Size(119, 20)
        Me.txCodEquipamento.TabIndex = 6
        '
        'cmdPlst_001
        '
        Me.cmdPlst_001.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPlst_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.cmdPlst_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPlst_001.Location = New System.Drawing.Point(248, 83)
        Me.cmdPlst_001.Name = "cmdPlst_001"
        Me.cmdPlst_001.Picture = CType(resources.GetObject("cmdPlst_001.Picture"),System.Drawing.Image)
        Me.cmdPlst_001.Size = New System.Drawing.Size(24, 22)
        Me.cmdPlst_001.TabIndex = 4
        Me.cmdPlst_001.Text = "..."
        Me.cmdPlst_001.UseVisualStyleBackColor = false
        '
        'Label2
        '
        Me.Label2.AutoSize = true
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(9, 116)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(65, 13)
        Me.Label2.TabIndex = 21
        Me.Label2.Text = "Observação"
        '
        'lblTipoEquipamento
        '
        Me.lblTipoEquipamento.BackColor = System.Drawing.SystemColors.Control
        Me.lblTipoEquipamento.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.lblTipoEquipamento.ForeColor = System.Drawing.Color.Blue
        Me.lblTipoEquipamento.Location = New System.Drawing.Point(239, 60)
        Me.lblTipoEquipamento.Name = "lblTipoEquipamento"
        Me.lblTipoEquipamento.Size = New System.Drawing.Size(181, 13)
        Me.lblTipoEquipamento.TabIndex = 15
        Me.lblTipoEquipamento.Text = "lblTipoEquipamento"
        '
        'Label14
        '
        Me.Label14.Appearance = VBLibrary.VB6AppearanceConstants.vbFlat
        Me.Label14.AutoSize = true
        Me.Label14.BackColor = System.Drawing.SystemColors.Window
        Me.Label14.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label14.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label14.Location = New System.Drawing.Point(64, 59)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(61, 13)
        Me.Label14.TabIndex = 14
        Me.Label14.Text = "Tipo Equip."
        '
        'lblNomeLotacao
        '
        Me.lblNomeLotacao.AutoSize = true
        Me.lblNomeLotacao.BackColor = System.Drawing.SystemColors.Control
        Me.lblNomeLotacao.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.lblNomeLotacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.lblNomeLotacao.ForeColor = System.Drawing.Color.Blue
        Me.lblNomeLotacao.Location = New System.Drawing.Point(276, 32)
        Me.lblNomeLotacao.Name = "lblNomeLotacao"
        Me.lblNomeLotacao.Size = New System.Drawing.Size(84, 13)
        Me.lblNomeLotacao.TabIndex = 11
        Me.lblNomeLotacao.Text = "lblNomeLotacao"
        '
        'Label7
        '
        Me.Label7.AutoSize = true
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(5, 12)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(27, 13)
        Me.Label7.TabIndex = 10
        Me.Label7.Text = "Filial"
        '
        'Label6
        '
        Me.Label6.AutoSize = true
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(105, 12)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(46, 13)
        Me.Label6.TabIndex = 9
        Me.Label6.Text = "Lotação"
        '
        'Label8
        '
        Me.Label8.AutoSize = true
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(5, 87)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(120, 13)
        Me.Label8.TabIndex = 8
        Me.Label8.Text = "Código do Equipamento"
        '
        'lblNomeEquipamento
        '
        Me.lblNomeEquipamento.AutoSize = true
        Me.lblNomeEquipamento.BackColor = System.Drawing.SystemColors.Control
        Me.lblNomeEquipamento.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.lblNomeEquipamento.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.lblNomeEquipamento.ForeColor = System.Drawing.Color.Blue
        Me.lblNomeEquipamento.Location = New System.Drawing.Point(276, 88)
        Me.lblNomeEquipamento.Name = "lblNomeEquipamento"
        Me.lblNomeEquipamento.Size = New System.Drawing.Size(107, 13)
        Me.lblNomeEquipamento.TabIndex = 7
        Me.lblNomeEquipamento.Text = "lblNomeEquipamento"
        '
        'PL1
        '
        Me.PL1.BackColor = System.Drawing.SystemColors.Control
        Me.PL1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.PL1.InvisibleAtRuntime = true
        Me.PL1.KeyPreview = true
        Me.PL1.Location = New System.Drawing.Point(168, 368)
        Me.PL1.Name = "PL1"
        Me.PL1.Size = New System.Drawing.Size(22, 22)
        Me.PL1.TabIndex = 17
        '
        'CRTBAR1
        '
        Me.CRTBAR1.Align = VBLibrary.VBRUN.AlignConstants.vbAlignTop
        Me.CRTBAR1.BackColor = System.Drawing.SystemColors.Control
        Me.CRTBAR1.Dock = System.Windows.Forms.DockStyle.Top
        Me.CRTBAR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.CRTBAR1.Location = New System.Drawing.Point(0, 49)
        Me.CRTBAR1.Name = "CRTBAR1"
        Me.CRTBAR1.Size = New System.Drawing.Size(569, 39)
        Me.CRTBAR1.TabIndex = 19
        '
        'f76MapaEpcEdita
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoSize = true
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.vbFixedSingle
        Me.ClientSize = New System.Drawing.Size(569, 403)
        Me.Controls.Add(Me.CRTBAR1)
        Me.Controls.Add(Me.Picture1)
        Me.Controls.Add(Me.cmdIncProx)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.PL1)
        Me.HelpContextID = 70401200
        Me.Icon = CType(resources.GetObject("$this.Icon"),System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(0, -3)
        Me.MaxButton = false
        Me.MinButton = false
        Me.MinimizeBox = false
        Me.Name = "f76MapaEpcEdita"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Tag = "8302000"
        Me.Text = "Edição Mapa de EPC"
        CType(Me.Picture1,System.ComponentModel.ISupportInitialize).EndInit
        Me.Picture1.ResumeLayout(false)
        Me.Picture1.PerformLayout
        Me.Frame1.ResumeLayout(false)
        Me.Frame1.PerformLayout
        CType(Me.PL1,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.CRTBAR1,System.ComponentModel.ISupportInitialize).EndInit
        Me.ResumeLayout(false)
        Me.PerformLayout

End Sub
    Public WithEvents Picture1 As VBLibrary.VB6PictureBox
    Public WithEvents Label3 As VBLibrary.VB6Label
    Public WithEvents Label4 As VBLibrary.VB6Label
    Public WithEvents cmdIncProx As VBLibrary.VB6CommandButton
    Public WithEvents Frame1 As VBLibrary.VB6Frame
    Public WithEvents txObservacao As VBLibrary.VB6TextBox
    Public WithEvents txTipEquip As VBLibrary.VB6TextBox
    Public WithEvents cmdPlst_002 As VBLibrary.VB6CommandButton
    Public WithEvents cbFilial As VBLibrary.VB6ComboBox
    Public WithEvents txCodLotacao As VBLibrary.VB6TextBox
    Public WithEvents cmdPlst_000 As VBLibrary.VB6CommandButton
    Public WithEvents txCodEquipamento As VBLibrary.VB6TextBox
    Public WithEvents cmdPlst_001 As VBLibrary.VB6CommandButton
    Public WithEvents Label2 As VBLibrary.VB6Label
    Public WithEvents lblTipoEquipamento As VBLibrary.VB6Label
    Public WithEvents Label14 As VBLibrary.VB6Label
    Public WithEvents lblNomeLotacao As VBLibrary.VB6Label
    Public WithEvents Label7 As VBLibrary.VB6Label
    Public WithEvents Label6 As VBLibrary.VB6Label
    Public WithEvents Label8 As VBLibrary.VB6Label
    Public WithEvents lblNomeEquipamento As VBLibrary.VB6Label
    Public WithEvents PL1 As CRPLst80.PL
    Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
    Public cmdPlst As VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)
End Class
