Partial Friend Class f76MedicosEdita
	Inherits VBLibrary.VB6Form
#Region "Windows Form Designer generated code "
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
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

	Public WithEvents opTpProfis_003 As VBLibrary.VB6OptionButton
	Public WithEvents opTpProfis_002 As VBLibrary.VB6OptionButton
	Public WithEvents opTpProfis_001 As VBLibrary.VB6OptionButton
	Public WithEvents opTpProfis_000 As VBLibrary.VB6OptionButton
	Public opTpProfis As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
	Public WithEvents opSexoMedico_000 As VBLibrary.VB6OptionButton
	Public WithEvents opSexoMedico_001 As VBLibrary.VB6OptionButton
	Public opSexoMedico As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overrides Sub InitializeComponents()
        Me.ObjectIsInitializing = True
        InitializeComponent()
        '----CONTROL ARRAY---
        Me.opTpProfis = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {Me.opTpProfis_002, Me.opTpProfis_001, Me.opTpProfis_000, Me.opTpProfis_003})
        '----CONTROL ARRAY---
        Me.opSexoMedico = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {Me.opSexoMedico_000, Me.opSexoMedico_001})
        Me.ObjectIsInitializing = False
    End Sub
#End Region
End Class
