<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class f76PSHistoricoEdita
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f76PSHistoricoEdita))
        Me.Picture1 = New VBLibrary.VB6PictureBox
        Me.Label3 = New VBLibrary.VB6Label
        Me.Label1 = New VBLibrary.VB6Label
        Me.txValorAquisicao = New VBLibrary.VB6TextBox
        Me.frOper = New VBLibrary.VB6Frame
        Me.opOper_001 = New VBLibrary.VB6OptionButton
        Me.opOper_000 = New VBLibrary.VB6OptionButton
        Me.txQtde = New VBLibrary.VB6TextBox
        Me.cmdPlst_000 = New VBLibrary.VB6CommandButton
        Me.txCodMedicamento = New VBLibrary.VB6TextBox
        Me.PL1 = New CRPLst80.PL
        Me.txeDataRegistro = New VBLibrary.VB6MaskEdBox
        Me.CRTBAR1 = New CRToolBar80.CRTBAR
        Me.lblValorAquisicao = New VBLibrary.VB6Label
        Me.Label13 = New VBLibrary.VB6Label
        Me.Label4 = New VBLibrary.VB6Label
        Me.lblDenomMedicamento = New VBLibrary.VB6Label
        Me.Label8 = New VBLibrary.VB6Label
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Picture1.SuspendLayout()
        Me.frOper.SuspendLayout()
        CType(Me.PL1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Picture1
        '
        Me.Picture1.AutoRedraw = True
        Me.Picture1.AutoSize = True
        Me.Picture1.BackColor = System.Drawing.SystemColors.Window
        Me.Picture1.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbFixedSingle
        Me.Picture1.Controls.Add(Me.Label3)
        Me.Picture1.Controls.Add(Me.Label1)
        Me.Picture1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Picture1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Picture1.Location = New System.Drawing.Point(0, 0)
        Me.Picture1.Name = "Picture1"
        Me.Picture1.Size = New System.Drawing.Size(430, 49)
        Me.Picture1.TabIndex = 13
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
        Me.Label3.Size = New System.Drawing.Size(210, 13)
        Me.Label3.TabIndex = 15
        Me.Label3.Text = "Edição Histórico de Movimentações"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(24, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(326, 13)
        Me.Label1.TabIndex = 14
        Me.Label1.Text = "Edição dos históricos de movimentação dos componentes dos kit´s."
        '
        'txValorAquisicao
        '
        Me.txValorAquisicao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txValorAquisicao.Location = New System.Drawing.Point(300, 184)
        Me.txValorAquisicao.MaxLength = 12
        Me.txValorAquisicao.Multiline = True
        Me.txValorAquisicao.Name = "txValorAquisicao"
        Me.txValorAquisicao.Size = New System.Drawing.Size(121, 19)
        Me.txValorAquisicao.TabIndex = 5
        Me.txValorAquisicao.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'frOper
        '
        Me.frOper.BackColor = System.Drawing.SystemColors.Control
        Me.frOper.Controls.Add(Me.opOper_001)
        Me.frOper.Controls.Add(Me.opOper_000)
        Me.frOper.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frOper.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frOper.Location = New System.Drawing.Point(196, 136)
        Me.frOper.Name = "frOper"
        Me.frOper.Size = New System.Drawing.Size(225, 36)
        Me.frOper.TabIndex = 11
        Me.frOper.TabStop = False
        Me.frOper.Text = "Operação"
        '
        'opOper_001
        '
        Me.opOper_001.BackColor = System.Drawing.SystemColors.Control
        Me.opOper_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opOper_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opOper_001.Location = New System.Drawing.Point(125, 13)
        Me.opOper_001.Name = "opOper_001"
        Me.opOper_001.Size = New System.Drawing.Size(64, 17)
        Me.opOper_001.TabIndex = 3
        Me.opOper_001.TabStop = True
        Me.opOper_001.Text = "Saída"
        Me.opOper_001.UseVisualStyleBackColor = False
        '
        'opOper_000
        '
        Me.opOper_000.BackColor = System.Drawing.SystemColors.Control
        Me.opOper_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opOper_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opOper_000.Location = New System.Drawing.Point(17, 13)
        Me.opOper_000.Name = "opOper_000"
        Me.opOper_000.Size = New System.Drawing.Size(84, 17)
        Me.opOper_000.TabIndex = 2
        Me.opOper_000.TabStop = True
        Me.opOper_000.Text = "Entrada"
        Me.opOper_000.UseVisualStyleBackColor = False
        '
        'txQtde
        '
        Me.txQtde.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txQtde.Location = New System.Drawing.Point(84, 184)
        Me.txQtde.MaxLength = 12
        Me.txQtde.Multiline = True
        Me.txQtde.Name = "txQtde"
        Me.txQtde.Size = New System.Drawing.Size(101, 19)
        Me.txQtde.TabIndex = 4
        Me.txQtde.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cmdPlst_000
        '
        Me.cmdPlst_000.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPlst_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPlst_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPlst_000.Location = New System.Drawing.Point(100, 108)
        Me.cmdPlst_000.Name = "cmdPlst_000"
        Me.cmdPlst_000.Picture = CType(resources.GetObject("cmdPlst_000.Picture"), System.Drawing.Image)
        Me.cmdPlst_000.Size = New System.Drawing.Size(24, 22)
        Me.cmdPlst_000.TabIndex = 0
        Me.cmdPlst_000.Text = "..."
        Me.cmdPlst_000.UseVisualStyleBackColor = False
        '
        'txCodMedicamento
        '
        Me.txCodMedicamento.Enabled = False
        Me.txCodMedicamento.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txCodMedicamento.Location = New System.Drawing.Point(8, 108)
        Me.txCodMedicamento.MaxLength = 40
        Me.txCodMedicamento.Name = "txCodMedicamento"
        Me.txCodMedicamento.Size = New System.Drawing.Size(89, 20)
        Me.txCodMedicamento.TabIndex = 6
        Me.txCodMedicamento.TabStop = False
        '
        'PL1
        '
        Me.PL1.BackColor = System.Drawing.SystemColors.Control
        Me.PL1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PL1.InvisibleAtRuntime = True
        Me.PL1.KeyPreview = True
        Me.PL1.Location = New System.Drawing.Point(28, 164)
        Me.PL1.Name = "PL1"
        Me.PL1.Size = New System.Drawing.Size(22, 22)
        Me.PL1.TabIndex = 14
        '
        'txeDataRegistro
        '
        Me.txeDataRegistro.AllowPromptAsInput = False
        Me.txeDataRegistro.ClipMode = VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
        Me.txeDataRegistro.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.txeDataRegistro.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txeDataRegistro.HidePromptOnLeave = True
        Me.txeDataRegistro.Location = New System.Drawing.Point(84, 144)
        Me.txeDataRegistro.Mask = "##/##/####"
        Me.txeDataRegistro.Name = "txeDataRegistro"
        Me.txeDataRegistro.ResetOnPrompt = False
        Me.txeDataRegistro.ResetOnSpace = False
        Me.txeDataRegistro.Size = New System.Drawing.Size(81, 20)
        Me.txeDataRegistro.TabIndex = 1
        Me.txeDataRegistro.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'CRTBAR1
        '
        Me.CRTBAR1.Align = VBLibrary.VBRUN.AlignConstants.vbAlignTop
        Me.CRTBAR1.BackColor = System.Drawing.SystemColors.Control
        Me.CRTBAR1.Dock = System.Windows.Forms.DockStyle.Top
        Me.CRTBAR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CRTBAR1.Location = New System.Drawing.Point(0, 49)
        Me.CRTBAR1.Name = "CRTBAR1"
        Me.CRTBAR1.Size = New System.Drawing.Size(430, 39)
        Me.CRTBAR1.TabIndex = 16
        '
        'lblValorAquisicao
        '
        Me.lblValorAquisicao.AutoSize = True
        Me.lblValorAquisicao.BackColor = System.Drawing.SystemColors.Control
        Me.lblValorAquisicao.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.lblValorAquisicao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblValorAquisicao.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblValorAquisicao.Location = New System.Drawing.Point(216, 187)
        Me.lblValorAquisicao.Name = "lblValorAquisicao"
        Me.lblValorAquisicao.Size = New System.Drawing.Size(80, 13)
        Me.lblValorAquisicao.TabIndex = 12
        Me.lblValorAquisicao.Text = "Valor Aquisição"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.SystemColors.Control
        Me.Label13.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(8, 147)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(72, 13)
        Me.Label13.TabIndex = 10
        Me.Label13.Text = "Data Registro"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(18, 187)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(62, 13)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "Quantidade"
        '
        'lblDenomMedicamento
        '
        Me.lblDenomMedicamento.AutoSize = True
        Me.lblDenomMedicamento.BackColor = System.Drawing.SystemColors.Control
        Me.lblDenomMedicamento.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDenomMedicamento.ForeColor = System.Drawing.Color.Blue
        Me.lblDenomMedicamento.Location = New System.Drawing.Point(128, 112)
        Me.lblDenomMedicamento.Name = "lblDenomMedicamento"
        Me.lblDenomMedicamento.Size = New System.Drawing.Size(115, 13)
        Me.lblDenomMedicamento.TabIndex = 8
        Me.lblDenomMedicamento.Text = "lblDenomMedicamento"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(5, 92)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(96, 13)
        Me.Label8.TabIndex = 7
        Me.Label8.Text = "Cód. Medicamento"
        '
        'f76PSHistoricoEdita
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.vbFixedSingle
        Me.ClientSize = New System.Drawing.Size(430, 216)
        Me.Controls.Add(Me.CRTBAR1)
        Me.Controls.Add(Me.Picture1)
        Me.Controls.Add(Me.txValorAquisicao)
        Me.Controls.Add(Me.frOper)
        Me.Controls.Add(Me.txQtde)
        Me.Controls.Add(Me.cmdPlst_000)
        Me.Controls.Add(Me.txCodMedicamento)
        Me.Controls.Add(Me.PL1)
        Me.Controls.Add(Me.txeDataRegistro)
        Me.Controls.Add(Me.lblValorAquisicao)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.lblDenomMedicamento)
        Me.Controls.Add(Me.Label8)
        Me.HelpContextID = 70402300
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(0, -3)
        Me.MaxButton = False
        Me.MinButton = False
        Me.MinimizeBox = False
        Me.Name = "f76PSHistoricoEdita"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Tag = "8302000"
        Me.Text = "Primeiros Socorros"
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Picture1.ResumeLayout(False)
        Me.Picture1.PerformLayout()
        Me.frOper.ResumeLayout(False)
        CType(Me.PL1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents Picture1 As VBLibrary.VB6PictureBox
    Public WithEvents Label3 As VBLibrary.VB6Label
    Public WithEvents Label1 As VBLibrary.VB6Label
    Public WithEvents txValorAquisicao As VBLibrary.VB6TextBox
    Public WithEvents frOper As VBLibrary.VB6Frame
    Public WithEvents opOper_001 As VBLibrary.VB6OptionButton
    Public WithEvents opOper_000 As VBLibrary.VB6OptionButton
    Public WithEvents txQtde As VBLibrary.VB6TextBox
    Public WithEvents cmdPlst_000 As VBLibrary.VB6CommandButton
    Public WithEvents txCodMedicamento As VBLibrary.VB6TextBox
    Public WithEvents PL1 As CRPLst80.PL
    Public WithEvents txeDataRegistro As VBLibrary.VB6MaskEdBox
    Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
    Public WithEvents lblValorAquisicao As VBLibrary.VB6Label
    Public WithEvents Label13 As VBLibrary.VB6Label
    Public WithEvents Label4 As VBLibrary.VB6Label
    Public WithEvents lblDenomMedicamento As VBLibrary.VB6Label
    Public WithEvents Label8 As VBLibrary.VB6Label
    Public opOper As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    Public cmdPlst As VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)
End Class
