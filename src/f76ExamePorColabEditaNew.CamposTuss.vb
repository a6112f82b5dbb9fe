' Marks the exam form as edited when the user types in its text boxes, and looks up single exam
' values from the database. Each Change handler ignores events while lfLoading or lfTbVz is set.
' Otherwise it switches lfModoEdicao to 2 and enables the save and undo toolbar buttons, unless
' the mode is already 1. GetTuss and GetProcDiag each run a parameterized ADO query on the shared
' HSIS.BDConexao connection. They return one field of the first matching row, or an empty string
' when no row matches or any error occurs.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.Windows.Forms

Imports VBLibrary

Partial Friend Class f76ExamePorColabEditaNew
	Inherits VB6Form
	
	'Instancia Objetos de Pessoa
	Private oExMdPes As New oSauExmPessNew
	
	'44990
	
	'Instancia Objeto do Quadro I - EXame
	Dim oSauExmQI As New oSauExmQuadroI
	
	'Required by the Windows Form Designer
	
	Private Sub txNroMatric_Change() Handles txNroMatric.Change
		
		' Change also fires when code fills the box, so this guard keeps loading or an empty table
		' from marking the record as edited.
		If lfLoading Or lfTbVz Then Exit Sub
		
		' Mode 1 is kept as it is; any other mode becomes 2, and repeated keystrokes just set the
		' same mode and buttons again.
		If lfModoEdicao <> 1 Then
			lfModoEdicao = 2
			CRTBAR1.CR_SetBotao(6, 1) 'Grava
			CRTBAR1.CR_SetBotao(7, 1) 'Desfaz
		End If
		
	End Sub
	
	''' <summary>
	''' Follows the same edit-marking rule as txNroMatric_Change.
	''' </summary>
	Private Sub txNroRegistro_Change() Handles txNroRegistro.Change
		
		If lfLoading Or lfTbVz Then Exit Sub
		If lfModoEdicao <> 1 Then
			lfModoEdicao = 2
			CRTBAR1.CR_SetBotao(6, 1) 'Grava
			CRTBAR1.CR_SetBotao(7, 1) 'Desfaz
		End If
		
	End Sub
	
	Private Sub txObservacao_Change() Handles txObservacao.Change
		
		If lfLoading Or lfTbVz Then Exit Sub
		If lfModoEdicao <> 1 Then
			lfModoEdicao = 2
			CRTBAR1.CR_SetBotao(6, 1) 'Grava
			CRTBAR1.CR_SetBotao(7, 1) 'Desfaz
		End If
		
	End Sub
	
	''' <summary>
	''' Follows the same guard and mode switch, so any of these boxes can enable saving.
	''' </summary>
	Private Sub txObservacaoASO_Change() Handles txObservacaoASO.Change
		
		If lfLoading Or lfTbVz Then Exit Sub
		If lfModoEdicao <> 1 Then
			lfModoEdicao = 2
			CRTBAR1.CR_SetBotao(6, 1) 'Grava
			CRTBAR1.CR_SetBotao(7, 1) 'Desfaz
		End If
		
	End Sub
	
	Private Sub txObsProcMedTerap_Change() Handles txObsProcMedTerap.Change
		
		If lfLoading Or lfTbVz Then Exit Sub
		If lfModoEdicao <> 1 Then
			lfModoEdicao = 2
			CRTBAR1.CR_SetBotao(6, 1) 'Grava
			CRTBAR1.CR_SetBotao(7, 1) 'Desfaz
		End If
		
	End Sub
	
	Private Sub txParecer_Change() Handles txParecer.Change
		
		If lfLoading Or lfTbVz Then Exit Sub
		If lfModoEdicao <> 1 Then
			lfModoEdicao = 2
			CRTBAR1.CR_SetBotao(6, 1) 'Grava
			CRTBAR1.CR_SetBotao(7, 1) 'Desfaz
		End If
		
	End Sub
	
	Private Sub txProcMedicos_Change() Handles txProcMedicos.Change
		
		If lfLoading Or lfTbVz Then Exit Sub
		If lfModoEdicao <> 1 Then
			lfModoEdicao = 2
			CRTBAR1.CR_SetBotao(6, 1) 'Grava
			CRTBAR1.CR_SetBotao(7, 1) 'Desfaz
		End If
		
	End Sub
	
	Private Sub txProcRealizado_Change() Handles txProcRealizado.Change
		
		If lfLoading Or lfTbVz Then Exit Sub
		If lfModoEdicao <> 1 Then
			lfModoEdicao = 2
			CRTBAR1.CR_SetBotao(6, 1) 'Grava
			CRTBAR1.CR_SetBotao(7, 1) 'Desfaz
		End If
		
	End Sub
	
	''' <summary>
	''' Follows the same edit-marking rule, for the unit field.
	''' </summary>
	Private Sub txUnidade_Change() Handles txUnidade.Change
		
		If lfLoading Or lfTbVz Then Exit Sub
		If lfModoEdicao <> 1 Then
			lfModoEdicao = 2
			CRTBAR1.CR_SetBotao(6, 1) 'Grava
			CRTBAR1.CR_SetBotao(7, 1) 'Desfaz
		End If
		
	End Sub
	
	''' <summary>
	''' Finds the row for this exam code and the company in P_EmpLotac, and returns its
	''' sq2CodMonitBiologica value.
	''' </summary>
	Public Function GetTuss(pCodExame As String) As String
		
		Dim oRs As ADODB.Recordset
		Dim oCmd As ADODB.Command
		Dim sSql As String
		Dim sEmp As String
		
		On Error GoTo TrataErro
		
		GetTuss = ""
		sSql = ""
		
		sSql = "SELECT * FROM SAU_EXM_COMPL_QII"
		sSql = sSql & " WHERE sq2CodExameMedico=?"
		sSql = sSql & " AND sq2CodEmpresa=?"
		
		' Appending "" turns a Null or Nothing company into a string, so Len and the parameter
		' value are both valid.
		sEmp = P_EmpLotac & ""
		oCmd = New ADODB.Command
		oCmd.ActiveConnection = HSIS.BDConexao
		oCmd.CommandText = sSql
		' ADO binds the ? markers by position, so the append order must match the WHERE clause.
		' Math.Max keeps the size at least 1, so an empty code "" gets size 1 instead of 0.
		oCmd.Parameters.Append(oCmd.CreateParameter("pCodExame", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, Math.Max(1, Len(pCodExame)), pCodExame & ""))
		oCmd.Parameters.Append(oCmd.CreateParameter("pEmpLotac", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, Math.Max(1, Len(sEmp)), sEmp))
		
		oRs = oCmd.Execute()
		If Not oRs.EOF Then
			' Only the first row is read, even if more rows match. A Null field fails the
			' conversion and ends up as "" through the error handler.
			GetTuss = oRs.Fields("sq2CodMonitBiologica").Value
		End If
		
Final: 
		' oRs is still Nothing if the failure came before Execute, so the check avoids calling
		' Close on Nothing.
		If Not oRs Is Nothing Then oRs.Close()
		oRs = Nothing
		oCmd = Nothing
		Exit Function
		
' Every failure returns "", so a caller cannot tell a missing row from a database error.
TrataErro: 
		GetTuss = ""
		Resume Final
	End Function
	
	''' <summary>
	''' Looks up the exam by its code alone, with no company filter, and returns its exmReserva
	''' value.
	''' </summary>
	Public Function GetProcDiag(pCodExame As String) As String
		
		Dim oRs As ADODB.Recordset
		Dim oCmd As ADODB.Command
		Dim sSql As String
		
		On Error GoTo TrataErro
		
		GetProcDiag = ""
		sSql = ""
		
		sSql = "SELECT * FROM EXAME_MEDICO"
		sSql = sSql & " WHERE exmCodExameMedico = ?"
		
		oCmd = New ADODB.Command
		oCmd.ActiveConnection = HSIS.BDConexao
		oCmd.CommandText = sSql
		oCmd.Parameters.Append(oCmd.CreateParameter("pCodExame", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, Math.Max(1, Len(pCodExame)), pCodExame & ""))
		
		oRs = oCmd.Execute()
		If Not oRs.EOF Then
			' Gives the same result, "", for no row, a Null value or an error.
			GetProcDiag = oRs.Fields("exmReserva").Value
		End If
		
Final: 
		If Not oRs Is Nothing Then oRs.Close()
		oRs = Nothing
		oCmd = Nothing
		Exit Function
		
TrataErro: 
		GetProcDiag = ""
		Resume Final
		
	End Function
	
	''' <summary>
	''' The designer setup and the control arrays must be built before any handler runs.
	''' </summary>
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		InitializeComponents()
	End Sub
	
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overrides Sub InitializeComponents()
		Me.ObjectIsInitializing = True
		'This call is required by the Windows Form Designer.
		InitializeComponent()
		cmdPLst = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)(New VBLibrary.VB6CommandButton() {Me.cmdPLst_007, Me.cmdPLst_006, Me.cmdPLst_005, Me.cmdPLst_003, Me.cmdPLst_002, Me.cmdPLst_001, Me.cmdPLst_000})
		opReTesteCompl = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {Me.opReTesteCompl_000, Me.opReTesteCompl_001})
		opOcup = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {Me.opOcup_000, Me.opOcup_001})
		opEst = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {Me.opEst_001, Me.opEst_000})
		opNor = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {Me.opNor_000, Me.opNor_001})
		opRef = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {Me.opRef_002, Me.opRef_001, Me.opRef_000})
		opInterpr = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {Me.opInterpr_002, Me.opInterpr_001, Me.opInterpr_000})
		Me.ObjectIsInitializing = False
	End Sub
	
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overrides Overloads Sub Dispose(ByVal disposing As Boolean)
		' The Finally block runs the base Dispose even if disposing the components throws.
		Try
			If disposing Then
				If Not components Is Nothing Then
					components.Dispose()
				End If
			End If
		Finally
			MyBase.Dispose(disposing)
		End Try
	End Sub
End Class
