' Maps one row of table SAU_PER_EXM_OCUP, keyed by a company code and a medical exam code, onto
' properties that hold six Short counters. Callers set BD and TipoBanco, fill the two key
' properties, and then call MontaSet to load the matching row through sMoveDados, or call
' BuscaChave before Salva to insert or update the row. Results come back through Retorno.
' mvarBuscaChave and mvarChaveExiste carry the existence check from BuscaChave to Salva. mvarDset
' stays open between MontaSet and LeProximo and is closed on Dispose.
Option Strict Off
Option Explicit On
Friend Class oSauExmOcup
	Implements System.IDisposable
	''' <summary>
	''' CodEmpresa and CodExameMedico together form the key in every WHERE clause. They start as ""
	''' from New and are overwritten by sMoveDados whenever a row is loaded.
	''' </summary>
	Public Property CodEmpresa() As String
		Get
			CodEmpresa = mseoCodEmpresa
		End Get
		Set(ByVal Value As String)
			mseoCodEmpresa = Value
		End Set
	End Property
	
	Public Property CodExameMedico() As String
		Get
			CodExameMedico = mseoCodExameMedico
		End Get
		Set(ByVal Value As String)
			mseoCodExameMedico = Value
		End Set
	End Property
	
	''' <summary>
	''' The six counters are written unquoted into the SQL by Salva and read back by sMoveDados,
	''' which turns DBNull into 0.
	''' </summary>
	Public Property ExmMedPerMenor18() As Short
		Get
			ExmMedPerMenor18 = mseoExmMedPerMenor18
		End Get
		Set(ByVal Value As Short)
			mseoExmMedPerMenor18 = Value
		End Set
	End Property
	
	Public Property ExmMedPer18a45() As Short
		Get
			ExmMedPer18a45 = mseoExmMedPer18a45
		End Get
		Set(ByVal Value As Short)
			mseoExmMedPer18a45 = Value
		End Set
	End Property
	
	Public Property ExmMedPerMaior45() As Short
		Get
			ExmMedPerMaior45 = mseoExmMedPerMaior45
		End Get
		Set(ByVal Value As Short)
			mseoExmMedPerMaior45 = Value
		End Set
	End Property
	
	Public Property ExmMedRetorno() As Short
		Get
			ExmMedRetorno = mseoExmMedRetorno
		End Get
		Set(ByVal Value As Short)
			mseoExmMedRetorno = Value
		End Set
	End Property
	
	Public Property ExmMedDemRsc1e2() As Short
		Get
			ExmMedDemRsc1e2 = mseoExmMedDemRsc1e2
		End Get
		Set(ByVal Value As Short)
			mseoExmMedDemRsc1e2 = Value
		End Set
	End Property
	
	Public Property ExmMedDemRsc3e4() As Short
		Get
			ExmMedDemRsc3e4 = mseoExmMedDemRsc3e4
		End Get
		Set(ByVal Value As Short)
			mseoExmMedDemRsc3e4 = Value
		End Set
	End Property
	
	''' <summary>
	''' Assigning the connection also forces mvarTotalSet to True, so a TotalSet value written
	''' before BD is replaced.
	''' </summary>
	Public Property BD() As ADODB.Connection
		Get
			BD = mvarCn
		End Get
		Set(ByVal Value As ADODB.Connection)
			mvarCn = Value
			mvarTotalSet = True
		End Set
	End Property
	
	''' <summary>
	''' 0 means success, 1 means no row or end of data, 2 means error or missing setup, 15 means an
	''' insert was asked for an existing key, and 45 means an update was asked for a missing key.
	''' </summary>
	Public ReadOnly Property Retorno() As Short
		Get
			Retorno = mvarRetorno
		End Get
	End Property
	
	Public WriteOnly Property TotalSet() As Boolean
		Set(ByVal Value As Boolean)
			mvarTotalSet = Value
		End Set
	End Property
	
	''' <summary>
	''' New sets this to -1, and MontaSet and BuscaChave refuse to run while it is still -1.
	''' </summary>
	Public WriteOnly Property TipoBanco() As Short
		Set(ByVal Value As Short)
			mvarTipoBanco = Value
		End Set
	End Property
	
	Public WriteOnly Property OrdemSet() As Short
		Set(ByVal Value As Short)
			mvarOrdemSet = Value
		End Set
	End Property
	Private mvarChaveExiste As Boolean
	Private mvarBuscaChave As Boolean
	Private mvarCn As ADODB.Connection
	Private mvarDset As ADODB.Recordset
	Private mvarRetorno As Short
	Private mvarTotalSet As Boolean
	Private mvarOrdemSet As Short
	'Tipo Banco de Dados
	Private mvarTipoBanco As Short
	
	''' <summary>
	''' Doubles each single quote so the value stays inside its quoted SQL literal, for example A'B
	''' becomes A''B.
	''' </summary>
	Private Function fSqlTexto(ByVal pValor As String) As String
		fSqlTexto = Replace(pValor, "'", "''")
	End Function
	
	''' <summary>
	''' Leaves mvarDset open on the first matching row so LeProximo can continue from it.
	''' </summary>
	Public Sub MontaSet()
		Dim strSql As String
		
		strSql = ""
		If mvarCn Is Nothing Then
			VBLibrary.VB6Methods.MsgBox6("oSauExmOcup:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
			mvarRetorno = 2
			Exit Sub
		End If
		
		If mvarTipoBanco = -1 Then
			VBLibrary.VB6Methods.MsgBox6("oSauExmOcup:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
			mvarRetorno = 2
			Exit Sub
		End If
		
		On Error GoTo EndOfSub
		' Closes the recordset from an earlier call before opening a new one, so repeated calls do
		' not leave it open.
		If Not mvarDset Is Nothing Then
			mvarDset.Close()
			mvarDset = Nothing
		End If
		
		strSql = "SELECT * FROM SAU_PER_EXM_OCUP"
		strSql = strSql & " WHERE "
		strSql = strSql & " seoCodEmpresa ='" & fSqlTexto(mseoCodEmpresa) & "'"
		strSql = strSql & " AND seoCodExameMedico ='" & fSqlTexto(mseoCodExameMedico) & "'"
		
		mvarDset = mvarCn.Execute(strSql, , 0)
		' When no row matches, the properties keep whatever values the caller set.
		If mvarDset.EOF Then
			mvarRetorno = 1
			Exit Sub
		End If
		
		Call sMoveDados()
		
		Exit Sub
		
EndOfSub: 
		Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MontaSet")
		mvarRetorno = 2
		Exit Sub
	End Sub
	
	''' <summary>
	''' Opens a short-lived recordset only to test whether the key exists. It records the result for
	''' Salva and marks the check as done. When TipoBanco is -1 it returns False and leaves both
	''' flags untouched.
	''' </summary>
	Public Function BuscaChave() As Boolean
		Dim strSql As String
		Dim RdBusca As ADODB.Recordset
		
		If mvarTipoBanco = -1 Then
			VBLibrary.VB6Methods.MsgBox6("oSauExmOcup:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: BuscaChave")
			Exit Function
		End If
		
		On Error GoTo ErrorHandler
		
		strSql = "SELECT * FROM SAU_PER_EXM_OCUP"
		strSql = strSql & " WHERE "
		strSql = strSql & " seoCodEmpresa ='" & fSqlTexto(mseoCodEmpresa) & "'"
		strSql = strSql & " AND seoCodExameMedico ='" & fSqlTexto(mseoCodExameMedico) & "'"
		
		RdBusca = mvarCn.Execute(strSql, , 0)
		
		If RdBusca.EOF Then
			mvarChaveExiste = False
			BuscaChave = False
		Else
			mvarChaveExiste = True
			BuscaChave = True
		End If
		
		mvarBuscaChave = True
		
' Both the success path and the error path (through Resume) pass here, so the recordset is closed
' either way.
EndOfFunc: 
		If Not RdBusca Is Nothing Then
			RdBusca.Close()
		End If
		RdBusca = Nothing
		
		Exit Function
		
ErrorHandler: 
		Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: BuscaChave")
		mvarBuscaChave = False
		BuscaChave = False
		Resume EndOfFunc
	End Function
	
	''' <summary>
	''' pModo 1 asks for an insert, and any other value asks for an update. BuscaChave must already
	''' have run, because its result decides whether the request is accepted.
	''' </summary>
	Public Sub Salva(ByVal pModo As Short)
		Dim strSql As String
		
		strSql = ""
		
		If mvarBuscaChave = False Then
			VBLibrary.VB6Methods.MsgBox6("oSauExmOcup:Método BuscaChave não executado!", MsgBoxStyle.Critical, "Método: Salva")
			mvarRetorno = 2
			Exit Sub
		End If
		
		On Error GoTo ErrorHandler
		
		Dim iModo As Short
		' Decision table: a missing key with pModo 1 inserts, and a missing key with another mode
		' returns 45. An existing key with pModo 1 returns 15, and an existing key with another
		' mode updates. For example, if BuscaChave found the row, Salva(1) returns 15 without
		' running any SQL.
		If mvarChaveExiste = False Then
			If pModo = 1 Then
				iModo = 1
			Else
				mvarRetorno = 45
				Exit Sub
			End If
		Else
			If pModo = 1 Then
				mvarRetorno = 15
				Exit Sub
			Else
				iModo = 0
			End If
		End If
		
		If iModo = 1 Then
			strSql = "INSERT INTO SAU_PER_EXM_OCUP("
			strSql = strSql & "seoCodEmpresa,"
			strSql = strSql & "seoCodExameMedico,"
			strSql = strSql & "seoExmMedPerMenor18,"
			strSql = strSql & "seoExmMedPer18a45,"
			strSql = strSql & "seoExmMedPerMaior45,"
			strSql = strSql & "seoExmMedRetorno,"
			strSql = strSql & "seoExmMedDemRsc1e2,"
			strSql = strSql & "seoExmMedDemRsc3e4)"
			
			strSql = strSql & " VALUES ("
			strSql = strSql & "'" & fSqlTexto(mseoCodEmpresa) & "',"
			strSql = strSql & "'" & fSqlTexto(mseoCodExameMedico) & "',"
			strSql = strSql & mseoExmMedPerMenor18 & ","
			strSql = strSql & mseoExmMedPer18a45 & ","
			strSql = strSql & mseoExmMedPerMaior45 & ","
			strSql = strSql & mseoExmMedRetorno & ","
			strSql = strSql & mseoExmMedDemRsc1e2 & ","
			strSql = strSql & mseoExmMedDemRsc3e4 & ")"
			
		Else 
			' The UPDATE never changes the key columns. It targets the row named by the current
			' key properties.
			strSql = "UPDATE SAU_PER_EXM_OCUP SET "
			
			strSql = strSql & "seoExmMedPerMenor18 = " & mseoExmMedPerMenor18 & ","
			strSql = strSql & "seoExmMedPer18a45 = " & mseoExmMedPer18a45 & ","
			strSql = strSql & "seoExmMedPerMaior45 = " & mseoExmMedPerMaior45 & ","
			strSql = strSql & "seoExmMedRetorno = " & mseoExmMedRetorno & ","
			strSql = strSql & "seoExmMedDemRsc1e2 = " & mseoExmMedDemRsc1e2 & ","
			strSql = strSql & "seoExmMedDemRsc3e4 = " & mseoExmMedDemRsc3e4
			strSql = strSql & " WHERE "
			strSql = strSql & " seoCodEmpresa ='" & fSqlTexto(mseoCodEmpresa) & "'"
			strSql = strSql & " AND seoCodExameMedico ='" & fSqlTexto(mseoCodExameMedico) & "'"
			
		End If
		
		' Retorno is set to 0 only after Execute returns, so a database error leaves it at 2
		' through the handler.
		mvarCn.Execute(strSql)
		mvarRetorno = 0
EndOfSub: 
		Exit Sub
		
ErrorHandler: 
		Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Salva")
		mvarRetorno = 2
		Resume EndOfSub
	End Sub
	
	''' <summary>
	''' Copies the current recordset row into the backing fields. DBNull becomes "" for the keys and
	''' 0 for the counters. With Option Strict Off, each Value is converted at run time, and a
	''' failed conversion lands in the handler with Retorno 2.
	''' </summary>
	Private Sub sMoveDados()
		
		On Error GoTo ErrorHandler
		
		If mvarDset Is Nothing Then
			mvarRetorno = 1
			Exit Sub
		End If
		
		' An empty result leaves the fields unchanged and reports 1.
		If mvarDset.EOF Then
			mvarRetorno = 1
			Exit Sub
		End If
		
		If IsDbNull(mvarDset.Fields("seoCodEmpresa").Value) Then
			mseoCodEmpresa = ""
		Else
			mseoCodEmpresa = mvarDset.Fields("seoCodEmpresa").Value
		End If
		If IsDbNull(mvarDset.Fields("seoCodExameMedico").Value) Then
			mseoCodExameMedico = ""
		Else
			mseoCodExameMedico = mvarDset.Fields("seoCodExameMedico").Value
		End If
		If IsDbNull(mvarDset.Fields("seoExmMedPerMenor18").Value) Then
			mseoExmMedPerMenor18 = 0
		Else
			mseoExmMedPerMenor18 = mvarDset.Fields("seoExmMedPerMenor18").Value
		End If
		If IsDbNull(mvarDset.Fields("seoExmMedPer18a45").Value) Then
			mseoExmMedPer18a45 = 0
		Else
			mseoExmMedPer18a45 = mvarDset.Fields("seoExmMedPer18a45").Value
		End If
		If IsDbNull(mvarDset.Fields("seoExmMedPerMaior45").Value) Then
			mseoExmMedPerMaior45 = 0
		Else
			mseoExmMedPerMaior45 = mvarDset.Fields("seoExmMedPerMaior45").Value
		End If
		If IsDbNull(mvarDset.Fields("seoExmMedRetorno").Value) Then
			mseoExmMedRetorno = 0
		Else
			mseoExmMedRetorno = mvarDset.Fields("seoExmMedRetorno").Value
		End If
		If IsDbNull(mvarDset.Fields("seoExmMedDemRsc1e2").Value) Then
			mseoExmMedDemRsc1e2 = 0
		Else
			mseoExmMedDemRsc1e2 = mvarDset.Fields("seoExmMedDemRsc1e2").Value
		End If
		If IsDbNull(mvarDset.Fields("seoExmMedDemRsc3e4").Value) Then
			mseoExmMedDemRsc3e4 = 0
		Else
			mseoExmMedDemRsc3e4 = mvarDset.Fields("seoExmMedDemRsc3e4").Value
		End If
		
		mvarRetorno = 0
		
		Exit Sub
		
ErrorHandler: 
		Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MoveDados")
		mvarRetorno = 2
		Exit Sub
	End Sub
	
	''' <summary>
	''' Deletes by the current key without needing BuscaChave. Retorno is 0 even when no row
	''' matched, because ADO does not raise an error for a DELETE that affects zero rows.
	''' </summary>
	Public Sub Exclui()
		Dim strSql As String
		
		On Error GoTo ErrorHandler
		
		strSql = ""
		strSql = "DELETE FROM SAU_PER_EXM_OCUP"
		strSql = strSql & " WHERE "
		strSql = strSql & " seoCodEmpresa ='" & fSqlTexto(mseoCodEmpresa) & "'"
		strSql = strSql & " AND seoCodExameMedico ='" & fSqlTexto(mseoCodExameMedico) & "'"
		
		mvarCn.Execute(strSql)
		mvarRetorno = 0
		
		Exit Sub
		
ErrorHandler: 
		Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Exclui")
		mvarRetorno = 2
	End Sub
	
	''' <summary>
	''' Works only on the recordset opened by MontaSet. It returns 1 if MontaSet never opened one or
	''' if the move passes the last row, and otherwise loads the new row through sMoveDados.
	''' </summary>
	Public Sub LeProximo()
		' Errors here are reported and return 2.
		On Error GoTo ErrorHandler
		
		If mvarDset Is Nothing Then
			mvarRetorno = 1
			Exit Sub
		End If
		
		mvarDset.MoveNext()
		
		If mvarDset.EOF Then
			mvarRetorno = 1
		Else
			Call sMoveDados()
		End If
		
		Exit Sub
		
ErrorHandler: 
		Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: LeProximo")
		mvarRetorno = 2
		Exit Sub
	End Sub
	
	Private Sub Class_Initialize_VB6()
	End Sub
	
	''' <summary>
	''' Errors are ignored so that closing an already-closed recordset cannot stop disposal.
	''' </summary>
	Private Sub Class_Terminate_VB6()
		On Error Resume Next
		If Not mvarDset Is Nothing Then
			mvarDset.Close()
		End If
		mvarDset = Nothing
	End Sub
	
	''' <summary>
	''' -1 is the marker for a database type that has not been set, which MontaSet and BuscaChave
	''' check for.
	''' </summary>
	Public Sub New()
		MyBase.New()
		mvarChaveExiste = False
		mvarBuscaChave = False
		mvarCn = Nothing
		mvarDset = Nothing
		mvarTipoBanco = -1
		mseoCodEmpresa = ""
		mseoCodExameMedico = ""
		Class_Initialize_VB6()
	End Sub
	
	Dim mseoCodEmpresa As String
	Dim mseoCodExameMedico As String
	Dim mseoExmMedPerMenor18 As Short
	Dim mseoExmMedPer18a45 As Short
	Dim mseoExmMedPerMaior45 As Short
	Dim mseoExmMedRetorno As Short
	Dim mseoExmMedDemRsc1e2 As Short
	Dim mseoExmMedDemRsc3e4 As Short
	
	''' <summary>
	''' Releases only the recordset. The connection given through BD is not closed here and remains
	''' the caller's to close.
	''' </summary>
	Public Sub Dispose() Implements IDisposable.Dispose
		Dispose(True)
		GC.SuppressFinalize(Me)
	End Sub
	
	Protected Overridable Sub Dispose(ByVal disposing As Boolean)
		Class_Terminate_VB6()
	End Sub
End Class
