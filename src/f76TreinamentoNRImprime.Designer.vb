<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class f76TreinamentoNRImprime
#Region "Windows Form Designer generated code "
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
	Public WithEvents frameVencimento As VBLibrary.VB6Frame
    Public WithEvents txMesesPorVencer As VBLibrary.VB6TextBox
    Public WithEvents mskCompet As VBLibrary.VB6MaskEdBox
    Public WithEvents txValidade As VBLibrary.VB6TextBox
    Public WithEvents Label6 As VBLibrary.VB6Label
    Public WithEvents Label5 As VBLibrary.VB6Label
    Public WithEvents Label3 As VBLibrary.VB6Label
    Public WithEvents Label2 As VBLibrary.VB6Label
    Public WithEvents Label1 As VBLibrary.VB6Label
    Public WithEvents Frame2 As VBLibrary.VB6Frame
    Public WithEvents OptRel_001 As VBLibrary.VB6OptionButton
    Public WithEvents OptRel_000 As VBLibrary.VB6OptionButton
    Public OptRel As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    Public WithEvents Picture1 As VBLibrary.VB6PictureBox
    Public WithEvents Label96 As VBLibrary.VB6Label
    Public WithEvents lblTitulo As VBLibrary.VB6Label
    Public WithEvents Frame1 As VBLibrary.VB6Frame
    Public WithEvents chkQuebraLot As VBLibrary.VB6CheckBox
    Public WithEvents optOpc_000 As VBLibrary.VB6OptionButton
    Public WithEvents optOpc_001 As VBLibrary.VB6OptionButton
    Public WithEvents optOpc_002 As VBLibrary.VB6OptionButton
    Public optOpc As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
    Public WithEvents chkInclRes As VBLibrary.VB6CheckBox
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f76TreinamentoNRImprime))
        Me.frameVencimento = New VBLibrary.VB6Frame()
        Me.txMesesPorVencer = New VBLibrary.VB6TextBox()
        Me.mskCompet = New VBLibrary.VB6MaskEdBox()
        Me.txValidade = New VBLibrary.VB6TextBox()
        Me.Label6 = New VBLibrary.VB6Label()
        Me.Label5 = New VBLibrary.VB6Label()
        Me.Label3 = New VBLibrary.VB6Label()
        Me.Label2 = New VBLibrary.VB6Label()
        Me.Label1 = New VBLibrary.VB6Label()
        Me.Frame2 = New VBLibrary.VB6Frame()
        Me.OptRel_001 = New VBLibrary.VB6OptionButton()
        Me.OptRel_000 = New VBLibrary.VB6OptionButton()
        Me.Picture1 = New VBLibrary.VB6PictureBox()
        Me.lblTitulo = New VBLibrary.VB6Label()
        Me.Label96 = New VBLibrary.VB6Label()
        Me.Frame1 = New VBLibrary.VB6Frame()
        Me.chkQuebraLot = New VBLibrary.VB6CheckBox()
        Me.optOpc_000 = New VBLibrary.VB6OptionButton()
        Me.optOpc_001 = New VBLibrary.VB6OptionButton()
        Me.optOpc_002 = New VBLibrary.VB6OptionButton()
        Me.CRTBAR1 = New CRToolBar80.CRTBAR()
        Me.chkInclRes = New VBLibrary.VB6CheckBox()
        Me.frameVencimento.SuspendLayout()
        Me.Frame2.SuspendLayout()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Picture1.SuspendLayout()
        Me.Frame1.SuspendLayout()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'frameVencimento
        '
        Me.frameVencimento.BackColor = System.Drawing.SystemColors.Control
        Me.frameVencimento.Controls.Add(Me.txMesesPorVencer)
        Me.frameVencimento.Controls.Add(Me.mskCompet)
        Me.frameVencimento.Controls.Add(Me.txValidade)
        Me.frameVencimento.Controls.Add(Me.Label6)
        Me.frameVencimento.Controls.Add(Me.Label5)
        Me.frameVencimento.Controls.Add(Me.Label3)
        Me.frameVencimento.Controls.Add(Me.Label2)
        Me.frameVencimento.Controls.Add(Me.Label1)
        Me.frameVencimento.Enabled = False
        Me.frameVencimento.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frameVencimento.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frameVencimento.Location = New System.Drawing.Point(8, 192)
        Me.frameVencimento.Name = "frameVencimento"
        Me.frameVencimento.Size = New System.Drawing.Size(341, 105)
        Me.frameVencimento.TabIndex = 11
        Me.frameVencimento.TabStop = False
        Me.frameVencimento.Text = "Vencimento NR"
        '
        'txMesesPorVencer
        '
        Me.txMesesPorVencer.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txMesesPorVencer.Location = New System.Drawing.Point(152, 76)
        Me.txMesesPorVencer.MaxLength = 3
        Me.txMesesPorVencer.Name = "txMesesPorVencer"
        Me.txMesesPorVencer.Size = New System.Drawing.Size(49, 20)
        Me.txMesesPorVencer.TabIndex = 17
        '
        'mskCompet
        '
        Me.mskCompet.AllowPromptAsInput = False
        Me.mskCompet.ClipMode = VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
        Me.mskCompet.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.mskCompet.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskCompet.HidePromptOnLeave = True
        Me.mskCompet.Location = New System.Drawing.Point(152, 48)
        Me.mskCompet.Mask = "##/##/####"
        Me.mskCompet.Name = "mskCompet"
        Me.mskCompet.ResetOnPrompt = False
        Me.mskCompet.ResetOnSpace = False
        Me.mskCompet.Size = New System.Drawing.Size(85, 20)
        Me.mskCompet.TabIndex = 16
        Me.mskCompet.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'txValidade
        '
        Me.txValidade.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txValidade.Location = New System.Drawing.Point(152, 20)
        Me.txValidade.MaxLength = 3
        Me.txValidade.Name = "txValidade"
        Me.txValidade.Size = New System.Drawing.Size(49, 20)
        Me.txValidade.TabIndex = 15
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(208, 24)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(98, 13)
        Me.Label6.TabIndex = 20
        Me.Label6.Text = "(Informe em meses)"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(212, 80)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(98, 13)
        Me.Label5.TabIndex = 19
        Me.Label5.Text = "(Informe em meses)"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(13, 72)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(137, 29)
        Me.Label3.TabIndex = 14
        Me.Label3.Text = "NR's a Vencer nos Meses Seguintes ao Vencimento"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(16, 48)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(129, 13)
        Me.Label2.TabIndex = 13
        Me.Label2.Text = "Verificação do Vencimento"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(16, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(97, 17)
        Me.Label1.TabIndex = 12
        Me.Label1.Text = "Validade das NR's"
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.OptRel_001)
        Me.Frame2.Controls.Add(Me.OptRel_000)
        Me.Frame2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(8, 96)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Size = New System.Drawing.Size(177, 70)
        Me.Frame2.TabIndex = 8
        Me.Frame2.TabStop = False
        Me.Frame2.Text = "Relatório"
        '
        'OptRel_001
        '
        Me.OptRel_001.BackColor = System.Drawing.SystemColors.Control
        Me.OptRel_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptRel_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptRel_001.Location = New System.Drawing.Point(16, 48)
        Me.OptRel_001.Name = "OptRel_001"
        Me.OptRel_001.Size = New System.Drawing.Size(113, 17)
        Me.OptRel_001.TabIndex = 10
        Me.OptRel_001.TabStop = True
        Me.OptRel_001.Text = "Vencimento NR"
        Me.OptRel_001.UseVisualStyleBackColor = False
        '
        'OptRel_000
        '
        Me.OptRel_000.BackColor = System.Drawing.SystemColors.Control
        Me.OptRel_000.Checked = True
        Me.OptRel_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptRel_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptRel_000.Location = New System.Drawing.Point(16, 24)
        Me.OptRel_000.Name = "OptRel_000"
        Me.OptRel_000.Size = New System.Drawing.Size(145, 17)
        Me.OptRel_000.TabIndex = 9
        Me.OptRel_000.TabStop = True
        Me.OptRel_000.Text = "Norma Regulamentadora"
        Me.OptRel_000.UseVisualStyleBackColor = False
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
        Me.Picture1.Size = New System.Drawing.Size(359, 49)
        Me.Picture1.TabIndex = 4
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
        Me.lblTitulo.TabIndex = 5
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
        Me.Label96.Size = New System.Drawing.Size(307, 13)
        Me.Label96.TabIndex = 6
        Me.Label96.Text = "Emissão dos Treinamento das Normas Regulamentadoras (NR)."
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.chkQuebraLot)
        Me.Frame1.Controls.Add(Me.optOpc_000)
        Me.Frame1.Controls.Add(Me.optOpc_001)
        Me.Frame1.Controls.Add(Me.optOpc_002)
        Me.Frame1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(192, 96)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Size = New System.Drawing.Size(157, 89)
        Me.Frame1.TabIndex = 0
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Opções"
        '
        'chkQuebraLot
        '
        Me.chkQuebraLot.BackColor = System.Drawing.SystemColors.Control
        Me.chkQuebraLot.Enabled = False
        Me.chkQuebraLot.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkQuebraLot.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkQuebraLot.Location = New System.Drawing.Point(24, 68)
        Me.chkQuebraLot.Name = "chkQuebraLot"
        Me.chkQuebraLot.Size = New System.Drawing.Size(121, 17)
        Me.chkQuebraLot.TabIndex = 18
        Me.chkQuebraLot.Text = "Quebra por Lotação"
        Me.chkQuebraLot.UseVisualStyleBackColor = False
        '
        'optOpc_000
        '
        Me.optOpc_000.BackColor = System.Drawing.SystemColors.Control
        Me.optOpc_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optOpc_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optOpc_000.Location = New System.Drawing.Point(16, 17)
        Me.optOpc_000.Name = "optOpc_000"
        Me.optOpc_000.Size = New System.Drawing.Size(86, 17)
        Me.optOpc_000.TabIndex = 3
        Me.optOpc_000.TabStop = True
        Me.optOpc_000.Text = "Empresa"
        Me.optOpc_000.UseVisualStyleBackColor = False
        '
        'optOpc_001
        '
        Me.optOpc_001.BackColor = System.Drawing.SystemColors.Control
        Me.optOpc_001.Checked = True
        Me.optOpc_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optOpc_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optOpc_001.Location = New System.Drawing.Point(16, 33)
        Me.optOpc_001.Name = "optOpc_001"
        Me.optOpc_001.Size = New System.Drawing.Size(98, 17)
        Me.optOpc_001.TabIndex = 2
        Me.optOpc_001.TabStop = True
        Me.optOpc_001.Text = "Filial Corrente"
        Me.optOpc_001.UseVisualStyleBackColor = False
        '
        'optOpc_002
        '
        Me.optOpc_002.BackColor = System.Drawing.SystemColors.Control
        Me.optOpc_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optOpc_002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optOpc_002.Location = New System.Drawing.Point(16, 49)
        Me.optOpc_002.Name = "optOpc_002"
        Me.optOpc_002.Size = New System.Drawing.Size(134, 17)
        Me.optOpc_002.TabIndex = 1
        Me.optOpc_002.TabStop = True
        Me.optOpc_002.Text = "Colaborador Corrente"
        Me.optOpc_002.UseVisualStyleBackColor = False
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
        Me.CRTBAR1.TabIndex = 7
        '
        'chkInclRes
        '
        Me.chkInclRes.BackColor = System.Drawing.SystemColors.Control
        Me.chkInclRes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkInclRes.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkInclRes.Location = New System.Drawing.Point(8, 169)
        Me.chkInclRes.Name = "chkInclRes"
        Me.chkInclRes.Size = New System.Drawing.Size(175, 17)
        Me.chkInclRes.TabIndex = 22
        Me.chkInclRes.Text = "Inclui Desligados"
        Me.chkInclRes.UseVisualStyleBackColor = False
        '
        'f76TreinamentoNRImprime
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.vbFixedSingle
        Me.ClientSize = New System.Drawing.Size(359, 310)
        Me.Controls.Add(Me.chkInclRes)
        Me.Controls.Add(Me.CRTBAR1)
        Me.Controls.Add(Me.Picture1)
        Me.Controls.Add(Me.frameVencimento)
        Me.Controls.Add(Me.Frame2)
        Me.Controls.Add(Me.Frame1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(152, 142)
        Me.MaxButton = False
        Me.MDIChild = True
        Me.MinButton = False
        Me.MinimizeBox = False
        Me.Name = "f76TreinamentoNRImprime"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Normas Regulamentadoras (NR)"
        Me.frameVencimento.ResumeLayout(False)
        Me.frameVencimento.PerformLayout()
        Me.Frame2.ResumeLayout(False)
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Picture1.ResumeLayout(False)
        Me.Picture1.PerformLayout()
        Me.Frame1.ResumeLayout(False)
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region 
End Class
