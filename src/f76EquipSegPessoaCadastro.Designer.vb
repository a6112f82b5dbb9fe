<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class f76EquipSegPessoaCadastro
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
        Me.cmdEPIAdmisssionais = New VBLibrary.VB6CommandButton
        Me.CRTBAR1 = New CRToolBar80.CRTBAR
        Me.Picture1 = New VBLibrary.VB6PictureBox
        Me.lblTitulo = New VBLibrary.VB6Label
        Me.Label96 = New VBLibrary.VB6Label
        Me.cmdEntregaEPI = New VBLibrary.VB6CommandButton
        Me.cmdIncluiEquip = New VBLibrary.VB6CommandButton
        Me.cmdEqpVcdo = New VBLibrary.VB6CommandButton
        Me.cmdCancel = New VBLibrary.VB6CommandButton
        Me.cmdExclui = New VBLibrary.VB6CommandButton
        Me.cmdInclui = New VBLibrary.VB6CommandButton
        Me.grEquip = New VBLibrary.VB6MSFlexGrid
        Me.grCot = New VBLibrary.VB6MSFlexGrid
        Me.txeDtVerif = New VBLibrary.VB6MaskEdBox
        Me.CRMATR1 = New CRSelMat80.CRMATR
        Me.lblEquip = New VBLibrary.VB6Label
        Me.Label1 = New VBLibrary.VB6Label
        Me.cmdDocumentos = New VBLibrary.VB6CommandButton
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Picture1.SuspendLayout()
        CType(Me.grEquip, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grCot, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CRMATR1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdEPIAdmisssionais
        '
        Me.cmdEPIAdmisssionais.BackColor = System.Drawing.SystemColors.Control
        Me.cmdEPIAdmisssionais.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdEPIAdmisssionais.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdEPIAdmisssionais.Location = New System.Drawing.Point(507, 429)
        Me.cmdEPIAdmisssionais.Name = "cmdEPIAdmisssionais"
        Me.cmdEPIAdmisssionais.Size = New System.Drawing.Size(193, 22)
        Me.cmdEPIAdmisssionais.TabIndex = 32
        Me.cmdEPIAdmisssionais.Text = "Doc. Admissionais Audiometria"
        Me.cmdEPIAdmisssionais.UseVisualStyleBackColor = False
        Me.cmdEPIAdmisssionais.Visible = False
        '
        'CRTBAR1
        '
        Me.CRTBAR1.Align = VBLibrary.VBRUN.AlignConstants.vbAlignTop
        Me.CRTBAR1.BackColor = System.Drawing.SystemColors.Control
        Me.CRTBAR1.Dock = System.Windows.Forms.DockStyle.Top
        Me.CRTBAR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CRTBAR1.Location = New System.Drawing.Point(0, 49)
        Me.CRTBAR1.Name = "CRTBAR1"
        Me.CRTBAR1.Size = New System.Drawing.Size(710, 39)
        Me.CRTBAR1.TabIndex = 31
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
        Me.Picture1.Size = New System.Drawing.Size(710, 49)
        Me.Picture1.TabIndex = 30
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
        Me.lblTitulo.Size = New System.Drawing.Size(180, 13)
        Me.lblTitulo.TabIndex = 14
        Me.lblTitulo.Text = "Equipamentos por Colaborador"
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
        Me.Label96.Size = New System.Drawing.Size(215, 13)
        Me.Label96.TabIndex = 13
        Me.Label96.Text = "Registro dos equipamentos por colaborador."
        '
        'cmdEntregaEPI
        '
        Me.cmdEntregaEPI.BackColor = System.Drawing.SystemColors.Control
        Me.cmdEntregaEPI.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdEntregaEPI.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdEntregaEPI.Location = New System.Drawing.Point(507, 457)
        Me.cmdEntregaEPI.Name = "cmdEntregaEPI"
        Me.cmdEntregaEPI.Size = New System.Drawing.Size(193, 22)
        Me.cmdEntregaEPI.TabIndex = 29
        Me.cmdEntregaEPI.Text = "Relatório de Entrega de EPI"
        Me.cmdEntregaEPI.UseVisualStyleBackColor = False
        '
        'cmdIncluiEquip
        '
        Me.cmdIncluiEquip.BackColor = System.Drawing.SystemColors.Control
        Me.cmdIncluiEquip.Enabled = False
        Me.cmdIncluiEquip.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdIncluiEquip.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdIncluiEquip.Location = New System.Drawing.Point(580, 321)
        Me.cmdIncluiEquip.Name = "cmdIncluiEquip"
        Me.cmdIncluiEquip.Size = New System.Drawing.Size(120, 22)
        Me.cmdIncluiEquip.TabIndex = 26
        Me.cmdIncluiEquip.Text = "Inclui Equipamento"
        Me.cmdIncluiEquip.UseVisualStyleBackColor = False
        '
        'cmdEqpVcdo
        '
        Me.cmdEqpVcdo.BackColor = System.Drawing.SystemColors.Control
        Me.cmdEqpVcdo.Enabled = False
        Me.cmdEqpVcdo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdEqpVcdo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdEqpVcdo.Location = New System.Drawing.Point(507, 485)
        Me.cmdEqpVcdo.Name = "cmdEqpVcdo"
        Me.cmdEqpVcdo.Size = New System.Drawing.Size(193, 22)
        Me.cmdEqpVcdo.TabIndex = 21
        Me.cmdEqpVcdo.Text = "Equipamentos Vencidos/Ausentes"
        Me.cmdEqpVcdo.UseVisualStyleBackColor = False
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancel.Enabled = False
        Me.cmdCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancel.Location = New System.Drawing.Point(432, 396)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(69, 22)
        Me.cmdCancel.TabIndex = 20
        Me.cmdCancel.Text = "&Cancela"
        Me.cmdCancel.UseVisualStyleBackColor = False
        '
        'cmdExclui
        '
        Me.cmdExclui.BackColor = System.Drawing.SystemColors.Control
        Me.cmdExclui.Enabled = False
        Me.cmdExclui.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdExclui.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdExclui.Location = New System.Drawing.Point(432, 368)
        Me.cmdExclui.Name = "cmdExclui"
        Me.cmdExclui.Size = New System.Drawing.Size(69, 22)
        Me.cmdExclui.TabIndex = 19
        Me.cmdExclui.TabStop = False
        Me.cmdExclui.Text = "&Exclui"
        Me.cmdExclui.UseVisualStyleBackColor = False
        '
        'cmdInclui
        '
        Me.cmdInclui.BackColor = System.Drawing.SystemColors.Control
        Me.cmdInclui.Enabled = False
        Me.cmdInclui.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdInclui.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdInclui.Location = New System.Drawing.Point(432, 340)
        Me.cmdInclui.Name = "cmdInclui"
        Me.cmdInclui.Size = New System.Drawing.Size(69, 22)
        Me.cmdInclui.TabIndex = 18
        Me.cmdInclui.Text = "&Inclui"
        Me.cmdInclui.UseVisualStyleBackColor = False
        '
        'grEquip
        '
        Me.grEquip.AllowBigSelection = False
        Me.grEquip.AllowUserResizing = VBLibrary.MSFlexGridLib.AllowUserResizeSettings.flexResizeColumns
        Me.grEquip.Appearance = VBLibrary.MSFlexGridLib.AppearanceSettings.flexFlat
        Me.grEquip.BackColorBkg = System.Drawing.Color.Empty
        Me.grEquip.BackColorFixed = System.Drawing.Color.Empty
        Me.grEquip.BackColorSel = System.Drawing.Color.Empty
        Me.grEquip.BorderStyle = VBLibrary.MSFlexGridLib.BorderStyleSettings.flexBorderNone
        Me.grEquip.Cols = 4
        Me.grEquip.FixedCols = 0
        Me.grEquip.FocusRect = VBLibrary.MSFlexGridLib.FocusRectSettings.flexFocusHeavy
        Me.grEquip.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grEquip.ForeColorFixed = System.Drawing.Color.Empty
        Me.grEquip.ForeColorSel = System.Drawing.Color.Empty
        Me.grEquip.FormatString = Nothing
        Me.grEquip.GridColor = System.Drawing.Color.Empty
        Me.grEquip.GridColorFixed = System.Drawing.Color.Empty
        Me.grEquip.GridLines = VBLibrary.MSFlexGridLib.GridLineSettings.flexGridNone
        Me.grEquip.GridLinesFixed = VBLibrary.MSFlexGridLib.GridLineSettings.flexGridNone
        Me.grEquip.GridLineWidth = CType(0, Short)
        Me.grEquip.HighLight = VBLibrary.MSFlexGridLib.HighLightSettings.flexHighlightWithFocus
        Me.grEquip.Location = New System.Drawing.Point(11, 169)
        Me.grEquip.Name = "grEquip"
        Me.grEquip.Redraw = False
        Me.grEquip.Rows = 3
        Me.grEquip.SelectionMode = VBLibrary.MSFlexGridLib.SelectionModeSettings.flexSelectionByRow
        Me.grEquip.Size = New System.Drawing.Size(689, 141)
        Me.grEquip.TabIndex = 22
        Me.grEquip.WordWrap = True
        '
        'grCot
        '
        Me.grCot.AllowBigSelection = False
        Me.grCot.AllowUserResizing = VBLibrary.MSFlexGridLib.AllowUserResizeSettings.flexResizeColumns
        Me.grCot.Appearance = VBLibrary.MSFlexGridLib.AppearanceSettings.flexFlat
        Me.grCot.BackColorBkg = System.Drawing.Color.Empty
        Me.grCot.BackColorFixed = System.Drawing.Color.Empty
        Me.grCot.BackColorSel = System.Drawing.Color.Empty
        Me.grCot.BorderStyle = VBLibrary.MSFlexGridLib.BorderStyleSettings.flexBorderNone
        Me.grCot.Cols = 4
        Me.grCot.FixedCols = 0
        Me.grCot.FocusRect = VBLibrary.MSFlexGridLib.FocusRectSettings.flexFocusHeavy
        Me.grCot.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grCot.ForeColorFixed = System.Drawing.Color.Empty
        Me.grCot.ForeColorSel = System.Drawing.Color.Empty
        Me.grCot.FormatString = Nothing
        Me.grCot.GridColor = System.Drawing.Color.Empty
        Me.grCot.GridColorFixed = System.Drawing.Color.Empty
        Me.grCot.GridLines = VBLibrary.MSFlexGridLib.GridLineSettings.flexGridNone
        Me.grCot.GridLinesFixed = VBLibrary.MSFlexGridLib.GridLineSettings.flexGridNone
        Me.grCot.GridLineWidth = CType(0, Short)
        Me.grCot.HighLight = VBLibrary.MSFlexGridLib.HighLightSettings.flexHighlightWithFocus
        Me.grCot.Location = New System.Drawing.Point(11, 341)
        Me.grCot.Name = "grCot"
        Me.grCot.Redraw = False
        Me.grCot.Rows = 3
        Me.grCot.SelectionMode = VBLibrary.MSFlexGridLib.SelectionModeSettings.flexSelectionByRow
        Me.grCot.Size = New System.Drawing.Size(414, 165)
        Me.grCot.TabIndex = 23
        Me.grCot.WordWrap = True
        '
        'txeDtVerif
        '
        Me.txeDtVerif.AllowPromptAsInput = False
        Me.txeDtVerif.ClipMode = VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
        Me.txeDtVerif.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.txeDtVerif.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txeDtVerif.HidePromptOnLeave = True
        Me.txeDtVerif.Location = New System.Drawing.Point(607, 129)
        Me.txeDtVerif.Mask = "##/##/####"
        Me.txeDtVerif.Name = "txeDtVerif"
        Me.txeDtVerif.ResetOnPrompt = False
        Me.txeDtVerif.ResetOnSpace = False
        Me.txeDtVerif.Size = New System.Drawing.Size(93, 20)
        Me.txeDtVerif.TabIndex = 24
        Me.txeDtVerif.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'CRMATR1
        '
        Me.CRMATR1.BackColor = System.Drawing.SystemColors.Control
        Me.CRMATR1.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.CRMATR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CRMATR1.Location = New System.Drawing.Point(5, 89)
        Me.CRMATR1.MaximumSize = New System.Drawing.Size(694, 98)
        Me.CRMATR1.MinimumSize = New System.Drawing.Size(414, 76)
        Me.CRMATR1.Name = "CRMATR1"
        Me.CRMATR1.ScaleMode = VBLibrary.VBRUN.ScaleModeConstants.vbPixels
        Me.CRMATR1.Size = New System.Drawing.Size(589, 76)
        Me.CRMATR1.TabIndex = 28
        '
        'lblEquip
        '
        Me.lblEquip.BackColor = System.Drawing.SystemColors.Control
        Me.lblEquip.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbFixedSingle
        Me.lblEquip.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEquip.ForeColor = System.Drawing.Color.Blue
        Me.lblEquip.Location = New System.Drawing.Point(11, 317)
        Me.lblEquip.Name = "lblEquip"
        Me.lblEquip.Size = New System.Drawing.Size(413, 17)
        Me.lblEquip.TabIndex = 27
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(604, 113)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(100, 13)
        Me.Label1.TabIndex = 25
        Me.Label1.Text = "Data de Referência"
        '
        'cmdDocumentos
        '
        Me.cmdDocumentos.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDocumentos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDocumentos.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDocumentos.Location = New System.Drawing.Point(507, 401)
        Me.cmdDocumentos.Name = "cmdDocumentos"
        Me.cmdDocumentos.Size = New System.Drawing.Size(193, 22)
        Me.cmdDocumentos.TabIndex = 33
        Me.cmdDocumentos.Text = "Documentos Assinados"
        Me.cmdDocumentos.UseVisualStyleBackColor = False
        Me.cmdDocumentos.Visible = False
        '
        'f76EquipSegPessoaCadastro
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.vbFixedSingle
        Me.ClientSize = New System.Drawing.Size(710, 514)
        Me.Controls.Add(Me.cmdDocumentos)
        Me.Controls.Add(Me.cmdEPIAdmisssionais)
        Me.Controls.Add(Me.CRTBAR1)
        Me.Controls.Add(Me.Picture1)
        Me.Controls.Add(Me.cmdEntregaEPI)
        Me.Controls.Add(Me.cmdIncluiEquip)
        Me.Controls.Add(Me.cmdEqpVcdo)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdExclui)
        Me.Controls.Add(Me.cmdInclui)
        Me.Controls.Add(Me.grEquip)
        Me.Controls.Add(Me.grCot)
        Me.Controls.Add(Me.txeDtVerif)
        Me.Controls.Add(Me.CRMATR1)
        Me.Controls.Add(Me.lblEquip)
        Me.Controls.Add(Me.Label1)
        Me.HelpContextID = 70401010
        Me.Location = New System.Drawing.Point(89, 108)
        Me.MaxButton = False
        Me.MDIChild = True
        Me.MinButton = False
        Me.MinimizeBox = False
        Me.Name = "f76EquipSegPessoaCadastro"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Equipamentos"
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Picture1.ResumeLayout(False)
        Me.Picture1.PerformLayout()
        CType(Me.grEquip, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grCot, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CRMATR1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents cmdEPIAdmisssionais As VBLibrary.VB6CommandButton
    Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
    Public WithEvents Picture1 As VBLibrary.VB6PictureBox
    Public WithEvents lblTitulo As VBLibrary.VB6Label
    Public WithEvents Label96 As VBLibrary.VB6Label
    Public WithEvents cmdEntregaEPI As VBLibrary.VB6CommandButton
    Public WithEvents cmdIncluiEquip As VBLibrary.VB6CommandButton
    Public WithEvents cmdEqpVcdo As VBLibrary.VB6CommandButton
    Public WithEvents cmdCancel As VBLibrary.VB6CommandButton
    Public WithEvents cmdExclui As VBLibrary.VB6CommandButton
    Public WithEvents cmdInclui As VBLibrary.VB6CommandButton
    Public WithEvents grEquip As VBLibrary.VB6MSFlexGrid
    Public WithEvents grCot As VBLibrary.VB6MSFlexGrid
    Public WithEvents txeDtVerif As VBLibrary.VB6MaskEdBox
    Public WithEvents CRMATR1 As CRSelMat80.CRMATR
    Public WithEvents lblEquip As VBLibrary.VB6Label
    Public WithEvents Label1 As VBLibrary.VB6Label
    Public WithEvents cmdDocumentos As VBLibrary.VB6CommandButton
End Class
