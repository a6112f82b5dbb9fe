Option Strict Off
Option Explicit On

''' <summary>
''' Holds one SAU_CIPA row in memory, keyed by CodEmpresa plus CodCIPA. MontaSet loads the row, and
''' LeProximo moves through the recordset that MontaSet leaves open. BuscaChave must run before
''' Salva, and Salva or Exclui then write back. The Retorno property reports the outcome of each
''' call.
''' </summary>
Friend Class o77SauCipa
	Implements System.IDisposable
	'==========================================================================
	'CLASSE.: o77SauCipa
	'DATA___: 06/01/2014 16:42
	'GERADO_: @ZeroCode()
	'SISTEMA: Emite
	'==========================================================================
	Const ctObj As String = "o77SauCipa"
	'-----------------------------------------------------------------------------
	Private mChaveExiste As Boolean = False
	''' <summary>
	''' Set True only by a BuscaChave call whose query ran, and reset to False when it fails; Salva
	''' refuses to run until this is True.
	''' </summary>
	Private mBuscaChave As Boolean = False
	''' <summary>
	''' Shared by every query method; MontaSet and BuscaChave show error 1002 and stop when it is
	''' Nothing.
	''' </summary>
	Private mCnx As ADODB.Connection = Nothing
	''' <summary>
	''' Left open after MontaSet so that LeProximo can keep reading the same result.
	''' </summary>
	Private mDset As ADODB.Recordset = Nothing
	''' <summary>
	''' Outcome of the last call: 0 success, 1 no row or end of data, 2 error already shown through
	''' CR_ExibeErros.
	''' </summary>
	Private mRetorno As Short
	Private mTotalSet As Boolean
	Private mOrdemSet As Short
	'------------------------------------------------------------------------------
	Private mTipoBanco As Short = -1
	'------------------------------------------------------------------------------
	Private mcipCodEmpresa As String = ""
	Private mcipCodCIPA As String = ""
	Private mcipDenominacao As String = ""
	''' <summary>
	''' Object rather than Date so it can hold either a date or "" for a NULL column, as sMoveDados
	''' stores it; Salva turns "" into NULL again.
	''' </summary>
	Private mcipDataInicio As Object
	Private mcipDataFim As Object
	Private mcipNroFilial As Short
	Private mcipCodLotacao As String = ""
	Private mcipCodAnteriorCIPA As String = ""
	Private mcipVotosBrancos As Integer
	Private mcipVotosNulos As Integer
	
	'------------------------------------------------------------------------------
	'Properties - Colunas da Tabela
	Public Property CodEmpresa() As String
		Get
			CodEmpresa = mcipCodEmpresa
		End Get
		Set(ByVal Value As String)
			mcipCodEmpresa = Value
		End Set
	End Property
	
	Public Property CodCIPA() As String
		Get
			CodCIPA = mcipCodCIPA
		End Get
		Set(ByVal Value As String)
			mcipCodCIPA = Value
		End Set
	End Property
	
	Public Property Denominacao() As String
		Get
			Denominacao = mcipDenominacao
		End Get
		Set(ByVal Value As String)
			mcipDenominacao = Value
		End Set
	End Property
	
	Public Property DataInicio() As Object
		Get
			DataInicio = mcipDataInicio
		End Get
		Set(ByVal Value As Object)
			mcipDataInicio = Value
		End Set
	End Property
	
	Public Property DataFim() As Object
		Get
			DataFim = mcipDataFim
		End Get
		Set(ByVal Value As Object)
			mcipDataFim = Value
		End Set
	End Property
	
	Public Property NroFilial() As Short
		Get
			NroFilial = mcipNroFilial
		End Get
		Set(ByVal Value As Short)
			mcipNroFilial = Value
		End Set
	End Property
	
	Public Property CodLotacao() As String
		Get
			CodLotacao = mcipCodLotacao
		End Get
		Set(ByVal Value As String)
			mcipCodLotacao = Value
		End Set
	End Property
	
	Public Property CodAnteriorCIPA() As String
		Get
			CodAnteriorCIPA = mcipCodAnteriorCIPA
		End Get
		Set(ByVal Value As String)
			mcipCodAnteriorCIPA = Value
		End Set
	End Property
	
	Public Property VotosBrancos() As Integer
		Get
			VotosBrancos = mcipVotosBrancos
		End Get
		Set(ByVal Value As Integer)
			mcipVotosBrancos = Value
		End Set
	End Property
	
	Public Property VotosNulos() As Integer
		Get
			VotosNulos = mcipVotosNulos
		End Get
		Set(ByVal Value As Integer)
			mcipVotosNulos = Value
		End Set
	End Property
	
	'------------------------------------------------------------------------------
	Public Property BDConexao() As ADODB.Connection
		Get
			BDConexao = mCnx
		End Get
		Set(ByVal Value As ADODB.Connection)
			' The incoming connection replaces the one created on the line above, so mCnx ends up
			' referring to the caller's object.
			mCnx = New ADODB.Connection
			mCnx = Value
			mTotalSet = True
		End Set
	End Property
	'------------------------------------------------------------------------------
	Public ReadOnly Property Retorno() As Short
		Get
			Retorno = mRetorno
		End Get
	End Property
	
	'------------------------------------------------------------------------------
	Public WriteOnly Property TotalSet() As Boolean
		Set(ByVal Value As Boolean)
			mTotalSet = Value
		End Set
	End Property
	
	'------------------------------------------------------------------------------
	Public WriteOnly Property BDClasse() As Short
		Set(ByVal Value As Short)
			mTipoBanco = Value
		End Set
	End Property
	
	'------------------------------------------------------------------------------
	Public WriteOnly Property OrdemSet() As Short
		Set(ByVal Value As Short)
			mOrdemSet = Value
		End Set
	End Property
	
	'------------------------------------------------------------------------------
	Public Sub MontaSet()
		On Error GoTo Err_MontaSet
		
		Dim sSQL As String
		sSQL = ""
		
		' Both checks run before anything else, so a caller that never set BDConexao or BDClasse
		' gets Retorno 2 and no query is sent.
		If mCnx Is Nothing Then
			Call CR77Lib.oErr.CR_ExibeErros(1002, "", vbCritical, "Método: MontaSet", 1)
			mRetorno = 2
			Exit Sub
		End If
		If mTipoBanco = -1 Then
			Call CR77Lib.oErr.CR_ExibeErros(1020, "", vbCritical, "Método: MontaSet", 1)
			mRetorno = 2
			Exit Sub
		End If
		
		mDset = Nothing
		mDset = New ADODB.Recordset
		
		' The $[...] markers wrap values in database-neutral SQL; CR_Traduz rewrites the whole
		' string, and only CR_SQLGerado is executed.
		sSQL = "SELECT * FROM SAU_CIPA"
		sSQL = sSQL & " WHERE "
		sSQL = sSQL & " cipCodEmpresa =$[" & mcipCodEmpresa & "]"
		sSQL = sSQL & " AND cipCodCIPA =$[" & mcipCodCIPA & "]"
		
		With CR77Lib.oSQL
			If .CR_Traduz(sSQL, False) Then
				mDset = mCnx.Execute(.CR_SQLGerado, , 0)
			Else
				Call CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbCrLf & .CR_SQLGerado, vbCritical, "Método: MontaSet", 0)
				mRetorno = 2
				Exit Sub
			End If
		End With
		
		' An empty result leaves the field values as they were and sets Retorno to 1; otherwise
		' sMoveDados copies the first row and sets Retorno to 0.
		If mDset.EOF Then
			mRetorno = 1
		Else
			Call sMoveDados()
		End If
		Exit Sub
		
Err_MontaSet: 
		Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, vbCritical, "Método: MontaSet", 0)
		mRetorno = 2
	End Sub
	
	'------------------------------------------------------------------------------
	'OBJETO... : o77SauCipa
	'METODO....: Busca Chave
	'------------------------------------------------------------------------------
	Public Function BuscaChave() As Boolean
		On Error GoTo Err_BuscaChave
		
		Dim sSQL As String
		sSQL = ""
		
		' Cleared first so that any early exit or error leaves Salva blocked, not working from an
		' earlier lookup.
		mBuscaChave = False
		BuscaChave = False
		
		If mCnx Is Nothing Then
			Call CR77Lib.oErr.CR_ExibeErros(1002, "", vbCritical, "Método: BuscaChave", 1)
			Exit Function
		End If
		If mTipoBanco = -1 Then
			Call CR77Lib.oErr.CR_ExibeErros(1020, "", vbCritical, "Método: BuscaChave", 1)
			Exit Function
		End If
		
		sSQL = "SELECT * FROM SAU_CIPA"
		sSQL = sSQL & " WHERE "
		sSQL = sSQL & " cipCodEmpresa =$[" & mcipCodEmpresa & "]"
		sSQL = sSQL & " AND cipCodCIPA =$[" & mcipCodCIPA & "]"
		
		' A local recordset, unlike mDset, so a key check does not disturb rows loaded by
		' MontaSet.
		Dim sCND As ADODB.Recordset 
		With CR77Lib.oSQL
			If .CR_Traduz(sSQL, False) Then
				sCND = mCnx.Execute(.CR_SQLGerado, , 0)
			Else
				Call CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbCrLf & .CR_SQLGerado, vbCritical, "Método: BuscaChave", 0)
				' Jumps to the cleanup with sCND still Nothing, which is why the close test below
				' checks for Nothing first.
				GoTo Exit_Function
			End If
		End With
		
		If sCND.EOF Then
			mChaveExiste = False
			BuscaChave = False
		Else
			mChaveExiste = True
			BuscaChave = True
		End If
		
		' Reached only when the query ran; mChaveExiste now tells Salva whether this key is
		' already stored.
		mBuscaChave = True
		BuscaChave = mChaveExiste
		
Exit_Function: 
		' Closes the probe recordset on every path, including after an error, because
		' Err_BuscaChave resumes here.
		If Not sCND Is Nothing AndAlso sCND.State = ADODB.ObjectStateEnum.adStateOpen Then sCND.Close()
		sCND = Nothing
		
		Exit Function
		
Err_BuscaChave: 
		Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, vbCritical, "Método: BuscaChave", 0)
		mBuscaChave = False
		BuscaChave = False
		Resume Exit_Function
	End Function
	
	'------------------------------------------------------------------------------
	'OBJETO...: 77SauCipa
	'METODO...: Salva
	'------------------------------------------------------------------------------
	Public Sub Salva(ByVal pModo As Short)
		' pModo 1 asks for an insert and any other value asks for an update; the key lookup from
		' BuscaChave decides whether that request is allowed.
		On Error GoTo Err_Save
		
		Dim bInsert As Short
		Dim sSQL As String
		sSQL = ""
		
		If Not mBuscaChave Then
			Call CR77Lib.oErr.CR_ExibeErros(1024, "", vbCritical, "Método: Salva", 1)
			mRetorno = 2
			Exit Sub
		End If
		
		' Four cases: key absent with pModo 1 inserts; key absent with pModo 2 gives error 45; key
		' present with pModo 1 gives error 15; key present with pModo 2 updates. Each error case
		' sets Retorno to 2.
		If Not mChaveExiste Then
			If pModo = 1 Then
				bInsert = 1
			Else
				Call CR77Lib.oErr.CR_ExibeErros(45, "", vbCritical, "Método: Salva", 0)
				mRetorno = 2
				Exit Sub
			End If
		Else 
			If pModo = 1 Then
				Call CR77Lib.oErr.CR_ExibeErros(15, "", vbCritical, "Método: Salva", 0)
				mRetorno = 2
				Exit Sub
			Else
				bInsert = 0
			End If
		End If
		
' Label used as a retry point by Err_Save; bInsert keeps its value, so the same kind of statement
' is rebuilt.
Monta_SQL: 
		If bInsert = 1 Then
			sSQL = "INSERT INTO SAU_CIPA("
			sSQL = sSQL & "cipCodEmpresa,"
			sSQL = sSQL & "cipCodCIPA,"
			sSQL = sSQL & "cipDenominacao,"
			sSQL = sSQL & "cipDataInicio,"
			sSQL = sSQL & "cipDataFim,"
			sSQL = sSQL & "cipNroFilial,"
			sSQL = sSQL & "cipCodLotacao,"
			sSQL = sSQL & "cipCodAnteriorCIPA,"
			sSQL = sSQL & "cipVotosBrancos,"
			sSQL = sSQL & "cipVotosNulos)"
			sSQL = sSQL & " VALUES ("
			sSQL = sSQL & "$[" & mcipCodEmpresa & "],"
			sSQL = sSQL & "$[" & mcipCodCIPA & "],"
			sSQL = sSQL & "$[" & mcipDenominacao & "],"
			
			' On insert, an empty or blank date becomes a literal NULL, and any other value is
			' sent after the @ date marker as it stands.
			If Trim(mcipDataInicio) = "" Then
				sSQL = sSQL & "NULL,"
			Else
				sSQL = sSQL & "@" & mcipDataInicio & ","
			End If
			
			If Trim(mcipDataFim) = "" Then
				sSQL = sSQL & "NULL,"
			Else
				sSQL = sSQL & "@" & mcipDataFim & ","
			End If
			
			' Numeric columns take the % marker with no brackets, while text columns use $[...].
			sSQL = sSQL & "%" & mcipNroFilial & ","
			sSQL = sSQL & "$[" & mcipCodLotacao & "],"
			sSQL = sSQL & "$[" & mcipCodAnteriorCIPA & "],"
			sSQL = sSQL & "%" & mcipVotosBrancos & ","
			sSQL = sSQL & "%" & mcipVotosNulos & ")"
		Else
			' The update rewrites every non-key column and leaves cipCodEmpresa and cipCodCIPA as
			' the WHERE condition, so the key fields can't be changed through Salva.
			sSQL = "UPDATE SAU_CIPA SET "
			sSQL = sSQL & "cipDenominacao =$[" & mcipDenominacao & "],"
			
			' Here the test is IsDate6 instead of the Trim test used for insert, so any value it
			' does not accept is written as NULL.
			If Not VBLibrary.VB6Methods.IsDate6(mcipDataInicio) Then
				sSQL = sSQL & "cipDataInicio = NULL,"
			Else
				sSQL = sSQL & "cipDataInicio = @" & mcipDataInicio & ","
			End If
			
			If Not VBLibrary.VB6Methods.IsDate6(mcipDataFim) Then
				sSQL = sSQL & "cipDataFim = NULL,"
			Else
				sSQL = sSQL & "cipDataFim = @" & mcipDataFim & ","
			End If
			
			sSQL = sSQL & "cipNroFilial = %" & mcipNroFilial & ","
			sSQL = sSQL & "cipCodLotacao =$[" & mcipCodLotacao & "],"
			sSQL = sSQL & "cipCodAnteriorCIPA =$[" & mcipCodAnteriorCIPA & "],"
			sSQL = sSQL & "cipVotosBrancos = %" & mcipVotosBrancos & ","
			sSQL = sSQL & "cipVotosNulos = %" & mcipVotosNulos
			sSQL = sSQL & " WHERE "
			sSQL = sSQL & " cipCodEmpresa =$[" & mcipCodEmpresa & "]"
			sSQL = sSQL & " AND cipCodCIPA =$[" & mcipCodCIPA & "]"
		End If
		
		With CR77Lib.oSQL
			If .CR_Traduz(sSQL, False) Then
				mCnx.Execute(.CR_SQLGerado)
			Else
				Call CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbCrLf & .CR_SQLGerado, vbCritical, "Método: Salva", 0)
				mRetorno = 2
				Exit Sub
			End If
		End With
		
		' Set only after Execute returns; a database error jumps to Err_Save before reaching this
		' line.
		mRetorno = 0
		
Exit_Save: 
		Exit Sub
		
Err_Save: 
		Dim iRet As Short
		iRet = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, vbCritical, "Método: Salva", 0)
		
		' If the error dialog returns 4, the statement is rebuilt and executed again from
		' Monta_SQL; any other answer gives Retorno 2.
		If iRet = 4 Then Resume Monta_SQL
		mRetorno = 2
		Resume Exit_Save
	End Sub
	
	'------------------------------------------------------------------------------
	'OBJETO...: 77SauCipa
	'METODO...: sMoveDados
	'------------------------------------------------------------------------------
	Private Sub sMoveDados()
		' Copies the current row of mDset into the fields. The recordset position is not moved
		' here, since MontaSet and LeProximo position it first.
		On Error GoTo Err_MoveDados
		
		If mDset Is Nothing Then
			mRetorno = 1
			Exit Sub
		End If
		
		If mDset.EOF Then
			mRetorno = 1
			Exit Sub
		End If
		
		' Each NULL column is turned into "" for text and dates or 0 for numbers, so properties
		' never return DBNull.
		If IsDBNull(mDset.Fields("cipCodEmpresa").Value) Then
			mcipCodEmpresa = ""
		Else
			mcipCodEmpresa = mDset.Fields("cipCodEmpresa").Value
		End If
		If IsDBNull(mDset.Fields("cipCodCIPA").Value) Then
			mcipCodCIPA = ""
		Else
			mcipCodCIPA = mDset.Fields("cipCodCIPA").Value
		End If
		If IsDBNull(mDset.Fields("cipDenominacao").Value) Then
			mcipDenominacao = ""
		Else
			mcipDenominacao = mDset.Fields("cipDenominacao").Value
		End If
		' A NULL date becomes "", which the insert branch of Salva writes back as NULL.
		If IsDBNull(mDset.Fields("cipDataInicio").Value) Then
			mcipDataInicio = ""
		Else
			mcipDataInicio = mDset.Fields("cipDataInicio").Value
		End If
		If IsDBNull(mDset.Fields("cipDataFim").Value) Then
			mcipDataFim = ""
		Else
			mcipDataFim = mDset.Fields("cipDataFim").Value
		End If
		If IsDBNull(mDset.Fields("cipNroFilial").Value) Then
			mcipNroFilial = 0
		Else
			mcipNroFilial = mDset.Fields("cipNroFilial").Value
		End If
		If IsDBNull(mDset.Fields("cipCodLotacao").Value) Then
			mcipCodLotacao = ""
		Else
			mcipCodLotacao = mDset.Fields("cipCodLotacao").Value
		End If
		If IsDBNull(mDset.Fields("cipCodAnteriorCIPA").Value) Then
			mcipCodAnteriorCIPA = ""
		Else
			mcipCodAnteriorCIPA = mDset.Fields("cipCodAnteriorCIPA").Value
		End If
		If IsDBNull(mDset.Fields("cipVotosBrancos").Value) Then
			mcipVotosBrancos = 0
		Else
			mcipVotosBrancos = mDset.Fields("cipVotosBrancos").Value
		End If
		If IsDBNull(mDset.Fields("cipVotosNulos").Value) Then
			mcipVotosNulos = 0
		Else
			mcipVotosNulos = mDset.Fields("cipVotosNulos").Value
		End If
		
		' Reached only when every column was copied; a failing conversion goes to Err_MoveDados
		' and sets Retorno to 2 with some fields already overwritten.
		mRetorno = 0
		
		Exit Sub
		
Err_MoveDados: 
		Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, vbCritical, "Método: MoveDados", 0)
		mRetorno = 2
	End Sub
	
	'------------------------------------------------------------------------------
	'OBJETO....: 77SauCipa
	'METODO....: Exclui
	'------------------------------------------------------------------------------
	Public Sub Exclui()
		' Deletes by the current CodEmpresa and CodCIPA without calling BuscaChave, so deleting a
		' key that has no row still sets Retorno to 0.
		On Error GoTo Err_Exclui
		
		Dim sSQL As String
		sSQL = "DELETE FROM SAU_CIPA"
		sSQL = sSQL & " WHERE "
		sSQL = sSQL & " cipCodEmpresa =$[" & mcipCodEmpresa & "]"
		sSQL = sSQL & " AND cipCodCIPA =$[" & mcipCodCIPA & "]"
		
		With CR77Lib.oSQL
			If .CR_Traduz(sSQL, False) Then
				mCnx.Execute(.CR_SQLGerado)
			Else
				Call CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbCrLf & .CR_SQLGerado, vbCritical, "Método: Exclui", 0)
				mRetorno = 2
				Exit Sub
			End If
		End With
		
		mRetorno = 0
		Exit Sub
		
Err_Exclui: 
		Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, vbCritical, "Método: Exclui", 0)
		mRetorno = 2
	End Sub
	
	'------------------------------------------------------------------------------
	'OBJETO....: 77SauCipa
	'METODO....: LeProximo
	'------------------------------------------------------------------------------
	Public Sub LeProximo()
		' Errors are ignored here, so Retorno reflects only the end-of-data test or the result of
		' sMoveDados.
		On Error Resume Next
		
		If mDset Is Nothing Then
			mRetorno = 1
		Else
			' Advances past the row copied last; reaching the end sets Retorno to 1 and leaves the
			' fields holding the previous row.
			mDset.MoveNext()
			If mDset.EOF Then
				mRetorno = 1
			Else
				sMoveDados()
			End If
		End If
	End Sub
	
	'------------------------------------------------------------------------------
	Private Sub Class_Initialize_VB6()
	End Sub
	
	'------------------------------------------------------------------------------
	Private Sub Class_Terminate_VB6()
		' Only drops the references to the recordset and the connection; neither is closed here.
		On Error Resume Next
		
		mDset = Nothing 
		mCnx = Nothing 
	End Sub
	
	Public Sub New()
		MyBase.New()
		' Runs the empty initialisation hook; all field defaults come from the declarations.
		Class_Initialize_VB6()
	End Sub
	
#Region "IDisposable Support"
	'------------------------------------------------------------------------------
	Public Overloads Sub Dispose() Implements IDisposable.Dispose
		Dispose(True)
		GC.SuppressFinalize(Me)
	End Sub
	
	'------------------------------------------------------------------------------
	Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
		' The disposing flag is not checked, so the same release happens however Dispose is
		' reached.
		Class_Terminate_VB6()
	End Sub
#End Region 
End Class
