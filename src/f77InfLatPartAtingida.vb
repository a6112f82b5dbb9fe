''' <summary>
''' Dialog that reports a chosen option through the shared P_LatPartAtingida: loading resets it to
''' 0, OK unloads the form, and unloading stores the index of the checked option button, 0 to 3.
''' </summary>
Friend Class f77InfLatPartAtingida
	Inherits VBLibrary.VB6Form

	Public opESLateralidade As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)

	<System.Diagnostics.DebuggerNonUserCode()> _
	Public Sub New()
		InitializeComponents()
	End Sub

	<System.Diagnostics.DebuggerNonUserCode()> _
	Protected Overrides Sub InitializeComponents()
		MyBase.ObjectIsInitializing = True
		InitializeComponent()
		opESLateralidade = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {opESLateralidade_000, opESLateralidade_001, opESLateralidade_002, opESLateralidade_003})
		MyBase.ObjectIsInitializing = False
	End Sub
	
	Private Sub cmdOK_Click() Handles cmdOK.Click
		VBLibrary.VB6Methods.Unload6(Me)
	End Sub
	
	Private Sub Form_Load() Handles MyBase.Load
		CR77Lib.setaHelpContextID(Me)
		Call CR_s76CenterForm(Me)
		P_LatPartAtingida = 0
		Me.ZOrder(0)
	End Sub
	
	Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        ' If no button is checked, the 0 set at load stays, so callers read the same value as for
        ' the first option.
        If opESLateralidade(0).Value = True Then
            P_LatPartAtingida = 0
        ElseIf opESLateralidade(1).Value = True Then
            P_LatPartAtingida = 1
        ElseIf opESLateralidade(2).Value = True Then
            P_LatPartAtingida = 2
        ElseIf opESLateralidade(3).Value = True Then
            P_LatPartAtingida = 3
        End If
	End Sub
End Class
