' Maps rows of SAU_CIPA_SIPAT onto an object whose properties mirror its columns, with the
' activity name taken from SAU_CAD_ATIV_SIPAT. A caller sets BDConexao and BDClasse and fills the
' key properties (CodEmpresa, CodCIPA, CodAtividade). It then calls MontaSet to load one row, or
' all rows of the company and CIPA, and steps through them with LeProximo. Writes go through
' BuscaChave, which records whether the key exists, and then Salva, which inserts or updates from
' that result; Exclui deletes by key. Each statement passes through CR77Lib.oSQL.CR_Traduz, whose
' CR_SQLGerado is what gets executed, and Retorno reports 0 for success, 1 for no row and 2 for an
' error.
Option Strict Off
Option Explicit On

Friend Class o77SauCipaSIPAT
    Implements IDisposable
	
	Const ctObj As String = "o77SauCipaSIPAT"
	
	' --> Objetos do Banco de Dados
	Private mChaveExiste As Boolean
	Private mBuscaChave As Boolean
	
	Private mCnx As ADODB.Connection 'cnxDATABASE
	Private mDset As ADODB.Recordset
	Private mRetorno As Short
	''' <summary>
	''' Selects list mode in MontaSet. Setting BDConexao also sets it to True, so TotalSet False
	''' must be assigned after the connection to get a single-row lookup.
	''' </summary>
	Private mTotalSet As Boolean
	Private mOrdemSet As Short
	''' <summary>
	''' Starts at -1 in the constructor, and MontaSet and BuscaChave refuse to run until BDClasse
	''' assigns another value.
	''' </summary>
	Private mTipoBanco As Short
	
	' --> Propriedades da Tabela
	Private mcsiCodEmpresa As String
	Private mcsiCodCIPA As String
	Private mcsiCodAtividade As Short
	''' <summary>
	''' Holds a date read from the database, or "" when the column was null. Salva tests it
	''' differently for insert and for update.
	''' </summary>
	Private mcsiDataRealizacao As Object
	Private mcsiHoraRealizacao As String
	Private mcsiLocal As String
	Private mcsiCustoAtividade As Double
	Private mcsaNomeAtividade As String
	
	Public Property CodEmpresa() As String
		
		Get
			CodEmpresa = mcsiCodEmpresa
		End Get
		Set(ByVal Value As String)
			mcsiCodEmpresa = Value
		End Set
	End Property
	
	Public Property CodCIPA() As String
		
		Get
			CodCIPA = mcsiCodCIPA
		End Get
		Set(ByVal Value As String)
			mcsiCodCIPA = Value
		End Set
	End Property
	
	Public Property CodAtividade() As Short
		
		Get
			CodAtividade = mcsiCodAtividade
		End Get
		Set(ByVal Value As Short)
			mcsiCodAtividade = Value
		End Set
	End Property
	
	Public Property DataRealizacao() As Object
		
		Get
			DataRealizacao = mcsiDataRealizacao
		End Get
		Set(ByVal Value As Object)
			mcsiDataRealizacao = Value
		End Set
	End Property
	
	Public Property HoraRealizacao() As String
		
		Get
			HoraRealizacao = mcsiHoraRealizacao
		End Get
		Set(ByVal Value As String)
			mcsiHoraRealizacao = Value
		End Set
	End Property
	
	Public Property Local2() As String
		
		Get
			Local2 = mcsiLocal
		End Get
		Set(ByVal Value As String)
			mcsiLocal = Value
		End Set
	End Property
	
	Public Property CustoAtividade() As Double
		
		Get
			CustoAtividade = mcsiCustoAtividade
		End Get
		Set(ByVal Value As Double)
			mcsiCustoAtividade = Value
		End Set
	End Property
	
	Public Property BDConexao() As ADODB.Connection
		
		Get
			BDConexao = mCnx
		End Get
		Set(ByVal Value As ADODB.Connection)
			mCnx = New ADODB.Connection
			mCnx = Value
			' Assigning a connection switches MontaSet to list mode as a side effect.
			mTotalSet = True
		End Set
		
	End Property
	
	Public ReadOnly Property Retorno() As Short
		
		Get
			Retorno = mRetorno
		End Get
		
	End Property
	
	Public WriteOnly Property TotalSet() As Boolean
		
		Set(ByVal Value As Boolean)
			mTotalSet = Value
		End Set
		
	End Property
	
	Public WriteOnly Property BDClasse() As Short
		
		Set(ByVal Value As Short)
			mTipoBanco = Value
		End Set
		
	End Property
	
	Public WriteOnly Property OrdemSet() As Short
		
		Set(ByVal Value As Short)
			mOrdemSet = Value
		End Set
		
	End Property
	
	''' <summary>
	''' Builds a query on the key fields, executes it into mDset and copies the first row into the
	''' properties. Retorno is 1 when nothing matched, so the properties keep whatever the caller
	''' had set.
	''' </summary>
	Public Sub MontaSet()
		On Error GoTo Erro_MontaSet
		
		Dim SQL As String
		SQL = ""
		
		If mCnx Is Nothing Then
			Call CR77Lib.oErr.CR_ExibeErros(1002, "", 16, "Método: MontaSet", 1)
			mRetorno = 2
			Exit Sub
		ElseIf mTipoBanco = -1 Then 
			Call CR77Lib.oErr.CR_ExibeErros(1020, "", 16, "Método: MontaSet", 1)
			mRetorno = 2
			Exit Sub
		End If
		
		' Closes the previous result set so repeated calls do not leave one open.
		If Not mDset Is Nothing AndAlso mDset.State <> ADODB.ObjectStateEnum.adStateClosed Then mDset.Close()
		mDset = Nothing
		mDset = New ADODB.Recordset
		
		SQL = "SELECT * FROM SAU_CIPA_SIPAT, SAU_CAD_ATIV_SIPAT"
		SQL = SQL & " WHERE "
		
		SQL = SQL & " csiCodEmpresa =" & "$[" & mcsiCodEmpresa & "]"
		' This join drops any SIPAT row whose activity code has no matching entry in
		' SAU_CAD_ATIV_SIPAT.
		SQL = SQL & " AND sasCodAtividade = csiCodAtividade "
		
		SQL = SQL & " AND csiCodCIPA =" & "$[" & mcsiCodCIPA & "]"
		
		' In single mode the query also filters on CodAtividade and has no ORDER BY. In list mode
		' it returns every activity of the company and CIPA, ordered by date and then time.
		If Not mTotalSet Then
			SQL = SQL & " AND csiCodAtividade = " & "%" & CStr(mcsiCodAtividade)
		Else
			SQL = SQL & " ORDER BY csiDataRealizacao, csiHoraRealizacao ASC"
		End If
		
		With CR77Lib.oSQL
			If .CR_Traduz(SQL, False) Then
				mDset = mCnx.Execute(.CR_SQLGerado, , 0)
			Else
				Call CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: MontaSet", 0)
				mRetorno = 2
				Exit Sub
			End If
		End With
		
		If mDset.EOF Then
			mRetorno = 1
		Else
			Call sMoveDados()
		End If
		
		Exit Sub

Erro_MontaSet: 
		
		Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MontaSet", 0)
		mRetorno = 2
	End Sub
	
	''' <summary>
	''' Checks whether the full key exists, using SAU_CIPA_SIPAT alone. Retorno is left untouched,
	''' and the answer is the return value and mChaveExiste.
	''' </summary>
	Public Function BuscaChave() As Boolean
		On Error GoTo Erro_BuscaChave
		
		Dim SQL As String
		Dim rc As ADODB.Recordset
		
		' Cleared first so that any early exit or failure leaves Salva blocked.
		mBuscaChave = False
		
		BuscaChave = False
		SQL = ""
		
		If mCnx Is Nothing Then
			Call CR77Lib.oErr.CR_ExibeErros(1002, "", 16, "Método: BuscaChave", 1)
			Exit Function
		ElseIf mTipoBanco = -1 Then 
			Call CR77Lib.oErr.CR_ExibeErros(1020, "", 16, "Método: BuscaChave", 1)
			Exit Function
		End If
		
		SQL = "SELECT * FROM SAU_CIPA_SIPAT"
		
		SQL = SQL & " WHERE "
		
		SQL = SQL & " csiCodEmpresa =" & "$[" & mcsiCodEmpresa & "]"
		
		SQL = SQL & " AND csiCodCIPA =" & "$[" & mcsiCodCIPA & "]"
		
		SQL = SQL & " AND csiCodAtividade = " & "%" & CStr(mcsiCodAtividade)
		
		
		SQL = SQL & " Order By csiCodAtividade ASC"
		
		With CR77Lib.oSQL
			If .CR_Traduz(SQL, False) Then
				rc = mCnx.Execute(.CR_SQLGerado, , 0)
			Else
				Call CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: BuscaChave", 0)
				' Jumps past the assignment at the end, so mBuscaChave stays False when the SQL
				' cannot be translated.
				GoTo Erro_BuscaChave_Sair
			End If
		End With
		
		If rc.EOF Then
			mChaveExiste = False
			BuscaChave = False
		Else
			mChaveExiste = True
			BuscaChave = True
		End If
		
		mBuscaChave = True
		
Erro_BuscaChave_Sair: 
		
		rc = Nothing
		Exit Function

Erro_BuscaChave: 
		
		Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: BuscaChave", 0)
		mBuscaChave = False
		BuscaChave = False
		Resume Erro_BuscaChave_Sair
	End Function
	
	''' <summary>
	''' pModo 1 asks for an insert, and any other value asks for an update. Key absent with mode 1
	''' inserts, and key absent with another mode fails with error 45. Key present with mode 1 fails
	''' with error 15 ("Atividade já Existe"), and key present with another mode updates. A
	''' successful write sets Retorno to 0.
	''' </summary>
	Public Sub Salva(ByVal pModo As Short)
		On Error GoTo Erro_Salva
		
		Dim SQL As String
		Dim iSalvaModo As Short
		
		SQL = ""
		
		' BuscaChave must have completed for the current key before saving.
		If Not mBuscaChave Then
			Call CR77Lib.oErr.CR_ExibeErros(1024, "", 16, "Método: Salva", 1)
			mRetorno = 2
			Exit Sub
		End If
		
		If Not mChaveExiste Then
			If pModo = 1 Then
				iSalvaModo = 1
			Else
				Call CR77Lib.oErr.CR_ExibeErros(45, "", 16, "Método: Salva", 0)
				mRetorno = 2
				Exit Sub
			End If
		Else
			If pModo = 1 Then
				Call CR77Lib.oErr.CR_ExibeErros(15, "Atividade já Existe", 16, "Método: Salva", 0)
				mRetorno = 2
				Exit Sub
			Else
				iSalvaModo = 0
			End If
		End If
		
Salva_Grava: 
		
		If iSalvaModo = 1 Then
			SQL = "INSERT INTO SAU_CIPA_SIPAT("
			SQL = SQL & "csiCodEmpresa,"
			SQL = SQL & "csiCodCIPA,"
			SQL = SQL & "csiCodAtividade,"
			SQL = SQL & "csiDataRealizacao,"
			SQL = SQL & "csiHoraRealizacao,"
			SQL = SQL & "csiLocal,"
			SQL = SQL & "csiCustoAtividade)"
			
			SQL = SQL & " VALUES ("
			
			SQL = SQL & "$[" & mcsiCodEmpresa & "],"
			SQL = SQL & "$[" & mcsiCodCIPA & "],"
			SQL = SQL & "%" & CStr(mcsiCodAtividade) & ","
			
			' The insert writes NULL only for a blank value. The update at the IsDate6 test writes
			' NULL for any value that is not a date.
			If Trim(mcsiDataRealizacao) = "" Then
				SQL = SQL & "NULL" & ","
			Else
				SQL = SQL & "@" & mcsiDataRealizacao & ","
			End If
			
			SQL = SQL & "$[" & mcsiHoraRealizacao & "],"
			SQL = SQL & "$[" & mcsiLocal & "],"
			SQL = SQL & "#" & CStr(mcsiCustoAtividade) & ")"
		Else
			
			SQL = "UPDATE SAU_CIPA_SIPAT SET "
			
			If Not VBLibrary.VB6Methods.IsDate6(mcsiDataRealizacao) Then
				SQL = SQL & "csiDataRealizacao = NULL" & ","
			Else
				SQL = SQL & "csiDataRealizacao = @" & mcsiDataRealizacao & ","
			End If
			
			SQL = SQL & "csiHoraRealizacao =" & "$[" & mcsiHoraRealizacao & "]" & ","
			SQL = SQL & "csiLocal =" & "$[" & mcsiLocal & "]" & ","
			SQL = SQL & "csiCustoAtividade = " & "#" & CStr(mcsiCustoAtividade)
			
			SQL = SQL & " WHERE "
			
			SQL = SQL & " csiCodEmpresa =" & "$[" & mcsiCodEmpresa & "]"
			
			SQL = SQL & " AND csiCodCIPA =" & "$[" & mcsiCodCIPA & "]"
			
			SQL = SQL & " AND csiCodAtividade = " & "%" & CStr(mcsiCodAtividade)
			
		End If
		
		With CR77Lib.oSQL
			If .CR_Traduz(SQL, False) Then
				' The update touches only the non-key columns. An update whose key matches no row
				' still reaches Retorno 0.
				mCnx.Execute(.CR_SQLGerado)
			Else
				Call CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: Salva", 0)
				mRetorno = 2
				Exit Sub
			End If
		End With
		mRetorno = 0
		
Erro_Salva_Sair: 
		
		Exit Sub

Erro_Salva: 
		
		' When the error dialog returns Retry, execution resumes at Salva_Grava. The statement is
		' rebuilt from scratch there, because both branches start by assigning SQL, and then
		' executed again.
		If CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Salva", 0) = MsgBoxResult.Retry Then
			Resume Salva_Grava
		End If
		mRetorno = 2
		Resume Erro_Salva_Sair
	End Sub
	
	''' <summary>
	''' Copies the current row of mDset into the fields, turning nulls into "" or 0. It sets Retorno
	''' to 0, or to 1 when there is no current row.
	''' </summary>
	Private Sub sMoveDados()
		On Error GoTo Erro_sMoveDados
		
		If mDset Is Nothing Then
			mRetorno = 1
			Exit Sub
		End If
		
		If mDset.EOF Then
			mRetorno = 1
			Exit Sub
		End If
		
		If IsDBNull(mDset.Fields("csiCodEmpresa").Value) Then
			mcsiCodEmpresa = ""
		Else
			mcsiCodEmpresa = mDset.Fields("csiCodEmpresa").Value
		End If
		
		If IsDBNull(mDset.Fields("csiCodCIPA").Value) Then
			mcsiCodCIPA = ""
		Else
			mcsiCodCIPA = mDset.Fields("csiCodCIPA").Value
		End If
		
		If IsDBNull(mDset.Fields("csiCodAtividade").Value) Then
			mcsiCodAtividade = 0
		Else
			mcsiCodAtividade = mDset.Fields("csiCodAtividade").Value
		End If
		
		If IsDBNull(mDset.Fields("csiDataRealizacao").Value) Then
			mcsiDataRealizacao = ""
		Else
			mcsiDataRealizacao = mDset.Fields("csiDataRealizacao").Value
		End If
		
		If IsDBNull(mDset.Fields("csiHoraRealizacao").Value) Then
			mcsiHoraRealizacao = ""
		Else
			mcsiHoraRealizacao = mDset.Fields("csiHoraRealizacao").Value
		End If
		
		If IsDBNull(mDset.Fields("csiLocal").Value) Then
			mcsiLocal = ""
		Else
			mcsiLocal = mDset.Fields("csiLocal").Value
		End If
		
		If IsDBNull(mDset.Fields("csiCustoAtividade").Value) Then
			mcsiCustoAtividade = 0
		Else
			' The cost is passed through CR77Lib.oLib.CR_fFormataValor rather than assigned
			' directly.
			mcsiCustoAtividade = CR77Lib.oLib.CR_fFormataValor(mDset.Fields("csiCustoAtividade").Value)
		End If
		
		' This column exists only in MontaSet's joined query, so sMoveDados must read result sets
		' built there.
		If IsDBNull(mDset.Fields("sasNomeAtividade").Value) Then
			mcsaNomeAtividade = ""
		Else
			mcsaNomeAtividade = mDset.Fields("sasNomeAtividade").Value
		End If
		
		mRetorno = 0
		
		Exit Sub

Erro_sMoveDados: 
		
		Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MoveDados", 0)
		mRetorno = 2
	End Sub
	
	Public Property NomeAtividade() As String
		
		Get
			NomeAtividade = mcsaNomeAtividade
		End Get
		Set(ByVal Value As String)
			mcsaNomeAtividade = Value
		End Set
	End Property
	
	''' <summary>
	''' Deletes by the three key fields without calling BuscaChave. Retorno is 0 even when no row
	''' matched. If mCnx is Nothing, the Execute call raises an error, the handler reports it and
	''' Retorno is 2.
	''' </summary>
	Public Sub Exclui()
		On Error GoTo Erro_Exclui
		
		Dim sSQL As String
		
		sSQL = "DELETE FROM SAU_CIPA_SIPAT"
		
		sSQL = sSQL & " WHERE "
		
		sSQL = sSQL & " csiCodEmpresa =" & "$[" & mcsiCodEmpresa & "]"
		
		sSQL = sSQL & " AND csiCodCIPA =" & "$[" & mcsiCodCIPA & "]"
		
		sSQL = sSQL & " AND csiCodAtividade = " & "%" & CStr(mcsiCodAtividade)
		
		
		With CR77Lib.oSQL
			If .CR_Traduz(sSQL, False) Then
				mCnx.Execute(.CR_SQLGerado)
			Else
				Call CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: Exclui", 0)
				mRetorno = 2
				Exit Sub
			End If
		End With
		
		mRetorno = 0
		
		Exit Sub
Erro_Exclui: 
		
		Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Exclui", 0)
		mRetorno = 2
	End Sub
	
	''' <summary>
	''' Advances mDset and loads the next row, with Retorno 1 once the end is reached. Errors are
	''' suppressed here, so Retorno is the only signal, and after a single-row MontaSet the first
	''' call already returns 1.
	''' </summary>
	Public Sub LeProximo()
		On Error Resume Next
		
		If mDset Is Nothing Then
			mRetorno = 1
			Exit Sub
		End If
		
		
		Call mDset.MoveNext()
		
		If mDset.EOF Then
			mRetorno = 1
		Else
			Call sMoveDados()
		End If
		
	End Sub
	
	Private Sub Class_Initialize_VB6()
		
	End Sub
	
	Private Sub Class_Terminate_VB6()
		
		On Error Resume Next
		
		' Closes the result set before dropping it. Afterwards BDConexao must be set again before
		' any query.
		If Not mDset Is Nothing AndAlso mDset.State <> ADODB.ObjectStateEnum.adStateClosed Then mDset.Close()
		mDset = Nothing
		mCnx = Nothing
		
	End Sub
	
	Public Sub New()
		MyBase.New()
		mChaveExiste = False
		mBuscaChave = False
		mCnx = Nothing
		mDset = Nothing
		' -1 marks the database type as unset, which the guards in MontaSet and BuscaChave test.
		mTipoBanco = -1
		mcsiCodEmpresa = ""
		mcsiCodCIPA = ""
		mcsiHoraRealizacao = ""
		mcsiLocal = ""
		mcsaNomeAtividade = ""
		Class_Initialize_VB6()
	End Sub
	''' <summary>
	''' Dispose(True) runs the same release as Class_Terminate_VB6: it closes the result set and
	''' drops both references.
	''' </summary>
	Public Overloads Sub Dispose() Implements IDisposable.Dispose
		Dispose(True)
		GC.SuppressFinalize(Me)
	End Sub
	''' <summary>
	''' Closes the recordset and drops the references to the recordset and the connection.
	''' </summary>
	Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
		Class_Terminate_VB6()
	End Sub
End Class
