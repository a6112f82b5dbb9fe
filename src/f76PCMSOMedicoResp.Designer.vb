<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class f76PCMSOMedicoResp
    Inherits VBLibrary.VB6Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        MyBase.ObjectIsInitializing = True
        InitializeComponent()
        cmdPLst = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)(New VBLibrary.VB6CommandButton() {cmdPLst_000})
        MyBase.ObjectIsInitializing = False
    End Sub

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Public cmdPLst As VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f76PCMSOMedicoResp))
        Me.Picture1 = New VBLibrary.VB6PictureBox
        Me.Label1 = New VBLibrary.VB6Label
        Me.Label4 = New VBLibrary.VB6Label
        Me.TWMedicos = New VBLibrary.VB6TreeView
        Me.frMedicos = New VBLibrary.VB6Frame
        Me.frMedExam = New VBLibrary.VB6Frame
        Me.cmdExcMed = New VBLibrary.VB6CommandButton
        Me.cmdIncMed = New VBLibrary.VB6CommandButton
        Me.lstMed = New VBLibrary.VB6ListBox
        Me.cmdPLst_000 = New VBLibrary.VB6CommandButton
        Me.txCodMedico = New VBLibrary.VB6TextBox
        Me.cbFilial = New VBLibrary.VB6ComboBox
        Me.lblNomeMedico = New VBLibrary.VB6Label
        Me.Label34 = New VBLibrary.VB6Label
        Me.Label7 = New VBLibrary.VB6Label
        Me.PL1 = New CRPLst80.PL
        Me.CRTBAR1 = New CRToolBar80.CRTBAR
        Me.Label5 = New VBLibrary.VB6Label
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Picture1.SuspendLayout()
        Me.frMedicos.SuspendLayout()
        Me.frMedExam.SuspendLayout()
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
        Me.Picture1.Controls.Add(Me.Label1)
        Me.Picture1.Controls.Add(Me.Label4)
        Me.Picture1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Picture1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Picture1.Location = New System.Drawing.Point(0, 0)
        Me.Picture1.Name = "Picture1"
        Me.Picture1.Size = New System.Drawing.Size(680, 49)
        Me.Picture1.TabIndex = 13
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(8, 4)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(218, 13)
        Me.Label1.TabIndex = 15
        Me.Label1.Text = "Médico Responsável e Examinadores"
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
        Me.Label4.Size = New System.Drawing.Size(266, 13)
        Me.Label4.TabIndex = 14
        Me.Label4.Text = "Especificação do médico responsável e examinadores."
        '
        'TWMedicos
        '
        Me.TWMedicos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TWMedicos.Indent = 38
        Me.TWMedicos.LabelEdit = VBLibrary.MSComctlLib.LabelEditConstants.tvwAutomatic
        Me.TWMedicos.Location = New System.Drawing.Point(8, 96)
        Me.TWMedicos.Name = "TWMedicos"
        Me.TWMedicos.ShowRootLines = False
        Me.TWMedicos.Size = New System.Drawing.Size(217, 273)
        Me.TWMedicos.TabIndex = 1
        '
        'frMedicos
        '
        Me.frMedicos.BackColor = System.Drawing.SystemColors.Control
        Me.frMedicos.Controls.Add(Me.frMedExam)
        Me.frMedicos.Controls.Add(Me.cmdPLst_000)
        Me.frMedicos.Controls.Add(Me.txCodMedico)
        Me.frMedicos.Controls.Add(Me.cbFilial)
        Me.frMedicos.Controls.Add(Me.lblNomeMedico)
        Me.frMedicos.Controls.Add(Me.Label34)
        Me.frMedicos.Controls.Add(Me.Label7)
        Me.frMedicos.Enabled = False
        Me.frMedicos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frMedicos.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frMedicos.Location = New System.Drawing.Point(232, 92)
        Me.frMedicos.Name = "frMedicos"
        Me.frMedicos.Size = New System.Drawing.Size(441, 281)
        Me.frMedicos.TabIndex = 2
        Me.frMedicos.TabStop = False
        Me.frMedicos.Text = "Médico Responsável e Examinadores"
        '
        'frMedExam
        '
        Me.frMedExam.BackColor = System.Drawing.SystemColors.Control
        Me.frMedExam.Controls.Add(Me.cmdExcMed)
        Me.frMedExam.Controls.Add(Me.cmdIncMed)
        Me.frMedExam.Controls.Add(Me.lstMed)
        Me.frMedExam.Enabled = False
        Me.frMedExam.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frMedExam.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frMedExam.Location = New System.Drawing.Point(12, 104)
        Me.frMedExam.Name = "frMedExam"
        Me.frMedExam.Size = New System.Drawing.Size(417, 165)
        Me.frMedExam.TabIndex = 9
        Me.frMedExam.TabStop = False
        Me.frMedExam.Text = "Médicos Examinadores"
        '
        'cmdExcMed
        '
        Me.cmdExcMed.BackColor = System.Drawing.SystemColors.Control
        Me.cmdExcMed.Enabled = False
        Me.cmdExcMed.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdExcMed.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdExcMed.Location = New System.Drawing.Point(336, 108)
        Me.cmdExcMed.Name = "cmdExcMed"
        Me.cmdExcMed.Size = New System.Drawing.Size(73, 22)
        Me.cmdExcMed.TabIndex = 12
        Me.cmdExcMed.Text = "&Exclui"
        Me.cmdExcMed.UseVisualStyleBackColor = False
        '
        'cmdIncMed
        '
        Me.cmdIncMed.BackColor = System.Drawing.SystemColors.Control
        Me.cmdIncMed.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdIncMed.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdIncMed.Location = New System.Drawing.Point(336, 72)
        Me.cmdIncMed.Name = "cmdIncMed"
        Me.cmdIncMed.Size = New System.Drawing.Size(73, 22)
        Me.cmdIncMed.TabIndex = 11
        Me.cmdIncMed.Text = "&Inclui"
        Me.cmdIncMed.UseVisualStyleBackColor = False
        '
        'lstMed
        '
        Me.lstMed.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstMed.Location = New System.Drawing.Point(12, 20)
        Me.lstMed.Name = "lstMed"
        Me.lstMed.Size = New System.Drawing.Size(313, 134)
        Me.lstMed.TabIndex = 10
        '
        'cmdPLst_000
        '
        Me.cmdPLst_000.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPLst_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPLst_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPLst_000.Location = New System.Drawing.Point(96, 80)
        Me.cmdPLst_000.Name = "cmdPLst_000"
        Me.cmdPLst_000.Picture = CType(resources.GetObject("cmdPLst_000.Picture"), System.Drawing.Image)
        Me.cmdPLst_000.Size = New System.Drawing.Size(24, 22)
        Me.cmdPLst_000.TabIndex = 6
        Me.cmdPLst_000.Text = "..."
        Me.cmdPLst_000.UseVisualStyleBackColor = False
        '
        'txCodMedico
        '
        Me.txCodMedico.Enabled = False
        Me.txCodMedico.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txCodMedico.Location = New System.Drawing.Point(12, 80)
        Me.txCodMedico.Name = "txCodMedico"
        Me.txCodMedico.Size = New System.Drawing.Size(80, 20)
        Me.txCodMedico.TabIndex = 5
        '
        'cbFilial
        '
        Me.cbFilial.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbFilial.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbFilial.Location = New System.Drawing.Point(12, 36)
        Me.cbFilial.Name = "cbFilial"
        Me.cbFilial.Size = New System.Drawing.Size(81, 21)
        Me.cbFilial.Style = VBLibrary.VBRUN.ComboBoxConstants.vbComboDropdownList
        Me.cbFilial.TabIndex = 0
        '
        'lblNomeMedico
        '
        Me.lblNomeMedico.AutoSize = True
        Me.lblNomeMedico.BackColor = System.Drawing.SystemColors.Control
        Me.lblNomeMedico.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNomeMedico.ForeColor = System.Drawing.Color.Blue
        Me.lblNomeMedico.Location = New System.Drawing.Point(124, 84)
        Me.lblNomeMedico.Name = "lblNomeMedico"
        Me.lblNomeMedico.Size = New System.Drawing.Size(80, 13)
        Me.lblNomeMedico.TabIndex = 8
        Me.lblNomeMedico.Text = "lblNomeMedico"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.BackColor = System.Drawing.SystemColors.Control
        Me.Label34.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label34.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label34.Location = New System.Drawing.Point(9, 64)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(107, 13)
        Me.Label34.TabIndex = 7
        Me.Label34.Text = "Médico Responsável"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(9, 20)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(27, 13)
        Me.Label7.TabIndex = 4
        Me.Label7.Text = "Filial"
        '
        'PL1
        '
        Me.PL1.BackColor = System.Drawing.SystemColors.Control
        Me.PL1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PL1.InvisibleAtRuntime = True
        Me.PL1.KeyPreview = True
        Me.PL1.Location = New System.Drawing.Point(216, 352)
        Me.PL1.Name = "PL1"
        Me.PL1.Size = New System.Drawing.Size(22, 22)
        Me.PL1.TabIndex = 14
        '
        'CRTBAR1
        '
        Me.CRTBAR1.Align = VBLibrary.VBRUN.AlignConstants.vbAlignTop
        Me.CRTBAR1.BackColor = System.Drawing.SystemColors.Control
        Me.CRTBAR1.Dock = System.Windows.Forms.DockStyle.Top
        Me.CRTBAR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CRTBAR1.Location = New System.Drawing.Point(0, 49)
        Me.CRTBAR1.Name = "CRTBAR1"
        Me.CRTBAR1.Size = New System.Drawing.Size(680, 39)
        Me.CRTBAR1.TabIndex = 16
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(296, 404)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(5, 1)
        Me.Label5.TabIndex = 3
        Me.Label5.Text = "Label5"
        '
        'f76PCMSOMedicoResp
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.vbFixedSingle
        Me.ClientSize = New System.Drawing.Size(680, 383)
        Me.Controls.Add(Me.CRTBAR1)
        Me.Controls.Add(Me.Picture1)
        Me.Controls.Add(Me.TWMedicos)
        Me.Controls.Add(Me.frMedicos)
        Me.Controls.Add(Me.PL1)
        Me.Controls.Add(Me.Label5)
        Me.HelpContextID = 70303000
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(0, -3)
        Me.MaxButton = False
        Me.MDIChild = True
        Me.Name = "f76PCMSOMedicoResp"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Tag = "8302000"
        Me.Text = "P.C.M.S.O."
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Picture1.ResumeLayout(False)
        Me.Picture1.PerformLayout()
        Me.frMedicos.ResumeLayout(False)
        Me.frMedicos.PerformLayout()
        Me.frMedExam.ResumeLayout(False)
        CType(Me.PL1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents Picture1 As VBLibrary.VB6PictureBox
    Public WithEvents Label1 As VBLibrary.VB6Label
    Public WithEvents Label4 As VBLibrary.VB6Label
    Public WithEvents TWMedicos As VBLibrary.VB6TreeView
    Public WithEvents frMedicos As VBLibrary.VB6Frame
    Public WithEvents frMedExam As VBLibrary.VB6Frame
    Public WithEvents cmdExcMed As VBLibrary.VB6CommandButton
    Public WithEvents cmdIncMed As VBLibrary.VB6CommandButton
    Public WithEvents lstMed As VBLibrary.VB6ListBox
    Public WithEvents cmdPLst_000 As VBLibrary.VB6CommandButton
    Public WithEvents txCodMedico As VBLibrary.VB6TextBox
    Public WithEvents cbFilial As VBLibrary.VB6ComboBox
    Public WithEvents lblNomeMedico As VBLibrary.VB6Label
    Public WithEvents Label34 As VBLibrary.VB6Label
    Public WithEvents Label7 As VBLibrary.VB6Label
    Public WithEvents PL1 As CRPLst80.PL
    Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
    Public WithEvents Label5 As VBLibrary.VB6Label

End Class
