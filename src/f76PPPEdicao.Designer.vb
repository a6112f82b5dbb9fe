Partial Friend Class f76PPPEdicao
    Inherits VBLibrary.VB6Form

    'OBSERVAÇÃO: o procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        Me.ObjectIsInitializing = True
        Me.InitializeComponent()
        Me.opAtenNR5 = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {Me.opAtenNR5_002, Me.opAtenNR5_001, Me.opAtenNR5_000})
        Me.opAtenNR4 = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {Me.opAtenNR4_000, Me.opAtenNR4_001, Me.opAtenNR4_002})
        Me.opAtenNR3 = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {Me.opAtenNR3_002, Me.opAtenNR3_001, Me.opAtenNR3_000})
        Me.opAtenNR2 = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {Me.opAtenNR2_000, Me.opAtenNR2_001, Me.opAtenNR2_002})
        Me.opAtenNR1 = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {Me.opAtenNR1_002, Me.opAtenNR1_001, Me.opAtenNR1_000})
        Me.optOpc = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {Me.optOpc_003, Me.optOpc_000, Me.optOpc_001, Me.optOpc_002})
        Me.cmdPLst = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)(New VBLibrary.VB6CommandButton() {Me.cmdPLst_003, Me.cmdPLst_001, Me.cmdPLst_002, Me.cmdPLst_000})
        Me.opOrdem = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {Me.opOrdem_000, Me.opOrdem_001})
        Me.optArgNome = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {Me.optArgNome_000, Me.optArgNome_001})
        Me.optBusca = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {Me.optBusca_001, Me.optBusca_000, Me.optBusca_002})
        Me.ObjectIsInitializing = False
    End Sub
    'Exigido pelo Windows Form Designer.
    Private components As System.ComponentModel.IContainer
    Public opAtenNR5 As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    Public opAtenNR4 As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    Public opAtenNR3 As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    Public opAtenNR2 As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    Public opAtenNR1 As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    Public optOpc As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    Public cmdPLst As VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)
    Public opOrdem As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    Public optArgNome As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    Public optBusca As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)

    'NOTA: o procedimento Dispose a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
    Public WithEvents optOpc_003 As VBLibrary.VB6OptionButton
    Public WithEvents optOpc_000 As VBLibrary.VB6OptionButton
    Public WithEvents optOpc_001 As VBLibrary.VB6OptionButton
    Public WithEvents optOpc_002 As VBLibrary.VB6OptionButton
    Public WithEvents cmdPLst_003 As VBLibrary.VB6CommandButton
    Public WithEvents cmdPLst_001 As VBLibrary.VB6CommandButton
    Public WithEvents cmdPLst_002 As VBLibrary.VB6CommandButton
    Public WithEvents cmdPLst_000 As VBLibrary.VB6CommandButton
    Public WithEvents optBusca_001 As VBLibrary.VB6OptionButton
    Public WithEvents optBusca_000 As VBLibrary.VB6OptionButton
    Public WithEvents optBusca_002 As VBLibrary.VB6OptionButton
    Public WithEvents optArgNome_001 As VBLibrary.VB6OptionButton
    Public WithEvents optArgNome_000 As VBLibrary.VB6OptionButton
    Public WithEvents opOrdem_000 As VBLibrary.VB6OptionButton
    Public WithEvents opOrdem_001 As VBLibrary.VB6OptionButton
    Public WithEvents opAtenNR5_002 As VBLibrary.VB6OptionButton
    Public WithEvents opAtenNR5_001 As VBLibrary.VB6OptionButton
    Public WithEvents opAtenNR5_000 As VBLibrary.VB6OptionButton
    Public WithEvents opAtenNR4_000 As VBLibrary.VB6OptionButton
    Public WithEvents opAtenNR4_001 As VBLibrary.VB6OptionButton
    Public WithEvents opAtenNR4_002 As VBLibrary.VB6OptionButton
    Public WithEvents opAtenNR3_002 As VBLibrary.VB6OptionButton
    Public WithEvents opAtenNR3_001 As VBLibrary.VB6OptionButton
    Public WithEvents opAtenNR3_000 As VBLibrary.VB6OptionButton
    Public WithEvents opAtenNR2_000 As VBLibrary.VB6OptionButton
    Public WithEvents opAtenNR2_001 As VBLibrary.VB6OptionButton
    Public WithEvents opAtenNR2_002 As VBLibrary.VB6OptionButton
    Public WithEvents opAtenNR1_002 As VBLibrary.VB6OptionButton
    Public WithEvents opAtenNR1_001 As VBLibrary.VB6OptionButton
    Public WithEvents opAtenNR1_000 As VBLibrary.VB6OptionButton
End Class
