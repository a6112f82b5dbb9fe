' Builds the form, then groups designer-made buttons into control arrays while the base flag
' ObjectIsInitializing is set, and on disposal releases its components before the base form.
Imports VB = Microsoft.VisualBasic
Imports VBLibrary

Partial Friend Class f77MapaRiscoIndivEditaNew
	Inherits VBLibrary.VB6Form
	
	
	Dim oSauMpRsc As New o77SauLotCrRsPess
	Dim oSauMpRscEqp As New o77SauLotCrRsEqpPess
	
	Dim mAmbCodLotacao As String = ""
	Dim mAmbNomeLotacao As String = ""
	Dim mAmbCodCargo As String = ""
	Dim mAmbNomeCargo As String = ""
	Dim mambNmPessoa As String = ""
	Dim mAmbNomeRisco As String = ""
	
	'Required by the Windows Form Designer
	
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		' The base form is constructed before InitializeComponents runs.
		MyBase.New()
		InitializeComponents()
	End Sub
	
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overrides Sub InitializeComponents()
		MyBase.ObjectIsInitializing = True
		InitializeComponent()
		cmdPLst = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)(New VBLibrary.VB6CommandButton() {cmdPLst_002, cmdPLst_001})
		opGerExp = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {opGerExp_000, opGerExp_001})
		optCond = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {optCond_001, optCond_000})
		cmdPlist = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)(New VBLibrary.VB6CommandButton() {cmdPlist_000})
		MyBase.ObjectIsInitializing = False
	End Sub
	
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
		Try
			If Disposing AndAlso components IsNot Nothing Then
				components.Dispose()
			End If
		Finally
			' Sitting in Finally, the base Dispose still runs if components.Dispose throws.
			MyBase.Dispose(Disposing)
		End Try
	End Sub
End Class
