Option Strict Off
Option Explicit On

Imports ADODB
Imports VBLibrary.VB6Methods

''' <summary>
''' Each instance holds one row of SAU_BRGDI_CADASTRO, keyed by CodEmpresa, NroFilial and
''' CodBrigada. Callers set BDConexao and BDClasse and fill the key properties. To read, they call
''' MontaSet and then LeProximo; to write, they call BuscaChave and then Salva. After each call they
''' check Retorno.
''' </summary>
Friend Class o77SauBrgCadastro
	Implements IDisposable
	
	Private Const ctObj As String = "o77SauBrgCadastro"
	
	'Códigos dos erros presentes nesta classe:
	'15 - Registro já existente
	'45 - Registro não encontrado
	'1002 - MontaSet: Objeto de conexão não informado
	'1019 - MontaSet: Erro na tradução da instrução SQL
	'1020 - MontaSet: Tipo de objeto de banco de dados não informado
	'1024 - Salva: Método BuscaChave não chamado
	'1002 - BuscaChave: Objeto de conexão não informado
	'1019 - BuscaChave: Erro na tradução da instrução SQL
	'1020 - BuscaChave: Tipo de objeto de banco de dados não informado
	'1019 - Salva: Erro na tradução da instrução SQL
	'1019 - Exclui: Erro na tradução da instrução SQL
	
	Private mChaveExiste As Boolean
	''' <summary>
	''' mBuscaChave is True only after a BuscaChave run that completed its query, and mChaveExiste
	''' records whether that query found the key. Salva reads both to choose between INSERT and
	''' UPDATE.
	''' </summary>
	Private mBuscaChave As Boolean
	
	''' <summary>
	''' The connection given through BDConexao is used by every method that runs SQL. MontaSet and
	''' BuscaChave refuse to run while it is Nothing.
	''' </summary>
	Private mCnx As ADODB.Connection
	''' <summary>
	''' Recordset opened by MontaSet and walked by LeProximo; sMoveDados copies its current row into
	''' the fields below.
	''' </summary>
	Private mDset As ADODB.Recordset
	''' <summary>
	''' Result code of the last call: 0 on success, 1 when no row is available, 2 on any error.
	''' BuscaChave does not set it.
	''' </summary>
	Private mRetorno As Short
	''' <summary>
	''' When True, MontaSet filters on CodEmpresa only, returning every branch and brigade of the
	''' company. When False, it also filters on NroFilial and CodBrigada.
	''' </summary>
	Private mTotalSet As Boolean
	Private mOrdemSet As Short
	
	''' <summary>
	''' New sets this to -1, meaning no database type was given. MontaSet and BuscaChave stop with
	''' error 1020 until BDClasse sets another value.
	''' </summary>
	Private mTipoBanco As Short
	
	Private mCodEmpresa As String
	Private mNroFilial As Short
	Private mCodBrigada As String
	Private mDescBrigada As String
	Private mCodTime As String
	Private mCodLotacao As String
	Private mCodBrigadaAnt As String
	''' <summary>
	''' The date fields are Object so they can hold either a date or the empty string that
	''' sMoveDados stores for a NULL column.
	''' </summary>
	Private mdtFormacao As Object
	Private mdtVigIni As Object
	Private mdtVigFim As Object
	
	Public Property CodEmpresa() As String
		Get
			CodEmpresa = mCodEmpresa
		End Get
		Set(ByVal Value As String)
			mCodEmpresa = Value
		End Set
	End Property
	
	Public Property NroFilial() As Short
		Get
			NroFilial = mNroFilial
		End Get
		Set(ByVal Value As Short)
			mNroFilial = Value
		End Set
	End Property
	
	Public Property CodBrigada() As String
		Get
			CodBrigada = mCodBrigada
		End Get
		Set(ByVal Value As String)
			mCodBrigada = Value
		End Set
	End Property
	
	Public Property DescBrigada() As String
		Get
			DescBrigada = mDescBrigada
		End Get
		Set(ByVal Value As String)
			mDescBrigada = Value
		End Set
	End Property
	
	Public Property CodTime() As String
		Get
			CodTime = mCodTime
		End Get
		Set(ByVal Value As String)
			mCodTime = Value
		End Set
	End Property
	
	Public Property CodLotacao() As String
		Get
			CodLotacao = mCodLotacao
		End Get
		Set(ByVal Value As String)
			mCodLotacao = Value
		End Set
	End Property
	
	Public Property CodBrigadaAnt() As String
		Get
			CodBrigadaAnt = mCodBrigadaAnt
		End Get
		Set(ByVal Value As String)
			mCodBrigadaAnt = Value
		End Set
	End Property
	
	Public Property dtFormacao() As Object
		Get
			dtFormacao = mdtFormacao
		End Get
		Set(ByVal Value As Object)
			mdtFormacao = Value
		End Set
	End Property
	
	Public Property dtVigIni() As Object
		Get
			dtVigIni = mdtVigIni
		End Get
		Set(ByVal Value As Object)
			mdtVigIni = Value
		End Set
	End Property
	
	Public Property dtVigFim() As Object
		Get
			dtVigFim = mdtVigFim
		End Get
		Set(ByVal Value As Object)
			mdtVigFim = Value
		End Set
	End Property
	
	''' <summary>
	''' Storing a connection also sets mTotalSet to True. TotalSet = False must therefore be
	''' assigned after this property for MontaSet to filter by branch and brigade.
	''' </summary>
	Public WriteOnly Property BDConexao() As ADODB.Connection
		Set(ByVal Value As ADODB.Connection)
			mCnx = New ADODB.Connection
			mCnx = Value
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
	
	Public Sub MontaSet()
		On Error GoTo Trata_Erro
		
		Dim sSQL As String
		Dim oSQL As CRSql80.CRSql
		
		sSQL = ""
		If mCnx Is Nothing Then
			CR77Lib.oErr.CR_ExibeErros((1002), "", (16), "Método: MontaSet", (1))
			mRetorno = 2
			Exit Sub
		End If
		
		If mTipoBanco = -1 Then
			CR77Lib.oErr.CR_ExibeErros((1020), "", (16), "Método: MontaSet", (1))
			mRetorno = 2
			Exit Sub
		End If
		
		' Closes any recordset from an earlier MontaSet before replacing it, so a new query
		' restarts the LeProximo walk.
		If Not mDset Is Nothing Then
			If mDset.State <> ADODB.ObjectStateEnum.adStateClosed Then mDset.Close()
		End If
		mDset = Nothing
		mDset = New ADODB.Recordset
		
		sSQL = "SELECT * FROM SAU_BRGDI_CADASTRO"
		sSQL = sSQL & " WHERE "
		' Text values are wrapped in $[ ] and numbers prefixed with %. The statement actually
		' executed is the one CR_Traduz produces in CR_SQLGerado, not sSQL itself.
		sSQL = sSQL & " CodEmpresa =$[" & mCodEmpresa & "]"
		If Not mTotalSet Then
			sSQL = sSQL & " AND NroFilial = %" & CStr(mNroFilial)
			sSQL = sSQL & " AND CodBrigada =$[" & mCodBrigada & "]"
		End If
		' The newest formation date comes first, so the row loaded right after MontaSet is the
		' latest one.
		sSQL = sSQL & " ORDER BY DtFormacao DESC"
		
		oSQL = CR77Lib.oSQL
		If oSQL.CR_Traduz(sSQL, False) Then 
			mDset = mCnx.Execute(oSQL.CR_SQLGerado, , 0)
		Else 
			CR77Lib.oErr.CR_ExibeErros((1019), oSQL.CR_MsgErro & Chr(13) & Chr(10) & oSQL.CR_SQLGerado, (16), "Método: MontaSet", (0))
			mRetorno = 2
			Exit Sub
		End If
		
		oSQL = Nothing
		
		' An empty result leaves the properties holding whatever they held before and reports
		' Retorno 1.
		If mDset.EOF Then
			mRetorno = 1
			Exit Sub
		End If
		
		' Loads the first row and sets Retorno to 0. This overwrites CodEmpresa, NroFilial and
		' CodBrigada with the row's values, so a later BuscaChave, Salva or Exclui targets that
		' row.
		sMoveDados()
		
		Exit Sub
		
		
Trata_Erro: 
		
		CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MontaSet", 0)
		mRetorno = 2
		
	End Sub
	
	''' <summary>
	''' Checks whether a row with the current key exists and records the outcome for Salva,
	''' returning True only when it is found. It must run after the key properties are set and
	''' before Salva.
	''' </summary>
	Public Function BuscaChave() As Boolean
		On Error GoTo Trata_Erro
		
		Dim sSQL As String
		Dim oSQL As CRSql80.CRSql
		' This local recordset hides the mDset field, so a lookup does not disturb the rows
		' MontaSet opened for LeProximo.
		Dim mDset As ADODB.Recordset
		
		sSQL = ""
		' The flag is reset first so that a lookup which fails or exits early leaves Salva blocked
		' with error 1024.
		mBuscaChave = False
		BuscaChave = False
		
		If mCnx Is Nothing Then
			CR77Lib.oErr.CR_ExibeErros(1002, "", (16), "Método: BuscaChave", (1))
			Exit Function
		End If
		
		If mTipoBanco = -1 Then
			CR77Lib.oErr.CR_ExibeErros((1020), "", (16), "Método: BuscaChave", (1))
			Exit Function
		End If
		
		sSQL = "SELECT * FROM SAU_BRGDI_CADASTRO"
		sSQL = sSQL & " WHERE "
		sSQL = sSQL & " CodEmpresa =$[" & mCodEmpresa & "]"
		sSQL = sSQL & " AND NroFilial = %" & CStr(mNroFilial)
		sSQL = sSQL & " AND CodBrigada =$[" & mCodBrigada & "]"
		
		oSQL = CR77Lib.oSQL
		If oSQL.CR_Traduz(sSQL, False) Then 
			mDset = mCnx.Execute(oSQL.CR_SQLGerado, , 0)
		Else 
			CR77Lib.oErr.CR_ExibeErros((1019), oSQL.CR_MsgErro & Chr(13) & Chr(10) & oSQL.CR_SQLGerado, (16), "Método: BuscaChave", (0))
			GoTo Exit_Function
		End If
		
		oSQL = Nothing
		
		If mDset.EOF Then
			mChaveExiste = False
			BuscaChave = False
		Else 
			mChaveExiste = True
			BuscaChave = True
		End If
		
		mBuscaChave = True
		
' Both the normal path and the error handler end here, closing the local recordset if one was
' opened.
Exit_Function: 
		
		If Not mDset Is Nothing Then
			If mDset.State <> ADODB.ObjectStateEnum.adStateClosed Then mDset.Close()
		End If
		mDset = Nothing
		
		Exit Function
		
		
Trata_Erro: 
		
		CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: BuscaChave", 0)
		mBuscaChave = False
		BuscaChave = False
		Resume Exit_Function
		
	End Function
	
	''' <summary>
	''' pModo = 1 requests an insert and any other value requests an update. For example, if
	''' BuscaChave found the key and pModo = 1, Salva stops with error 15; if the key is absent and
	''' pModo = 0, it stops with error 45.
	''' </summary>
	Public Sub Salva(ByVal pModo As Short)
		On Error GoTo Trata_Erro
		
		Dim mModo As Short
		Dim sSQL As String
		Dim oSQL As CRSql80.CRSql
		
		sSQL = ""
		
		' Without a completed BuscaChave there is no record of whether the key exists, so the mode
		' cannot be chosen.
		If Not mBuscaChave Then
			CR77Lib.oErr.CR_ExibeErros((1024), "", (16), "Método: Salva", (1))
			mRetorno = 2
			Exit Sub
		End If
		
		If Not mChaveExiste Then
			If pModo = 1 Then
				mModo = 1
			Else 
				CR77Lib.oErr.CR_ExibeErros((45), "", (16), "Método: Salva", (0))
				mRetorno = 2
				Exit Sub
			End If
		Else 
			If pModo <> 1 Then
				mModo = 0
			Else 
				CR77Lib.oErr.CR_ExibeErros((15), "", (16), "Método: Salva", (0))
				mRetorno = 2
				Exit Sub
			End If
		End If
		
' This is the target of Resume from the handler, so the statement is rebuilt from the current
' fields and run again from here.
Monta_SQL: 
		
		If mModo = 1 Then
			sSQL = "INSERT INTO SAU_BRGDI_CADASTRO("
			sSQL = sSQL & "CodEmpresa,"
			sSQL = sSQL & "NroFilial,"
			sSQL = sSQL & "CodBrigada,"
			sSQL = sSQL & "DescBrigada,"
			sSQL = sSQL & "CodTime,"
			sSQL = sSQL & "CodLotacao,"
			sSQL = sSQL & "CodBrigadaAnt,"
			sSQL = sSQL & "dtFormacao,"
			sSQL = sSQL & "dtVigIni,"
			sSQL = sSQL & "dtVigFim)"
			sSQL = sSQL & " VALUES ("
			sSQL = sSQL & "$[" & mCodEmpresa & "],"
			sSQL = sSQL & "%" & CStr(mNroFilial) & ","
			sSQL = sSQL & "$[" & mCodBrigada & "],"
			sSQL = sSQL & "$[" & mDescBrigada & "],"
			sSQL = sSQL & "$[" & mCodTime & "],"
			sSQL = sSQL & "$[" & mCodLotacao & "],"
			sSQL = sSQL & "$[" & mCodBrigadaAnt & "],"
			' In the insert, only a value whose text trims to empty becomes NULL; any other value
			' is sent after the @ marker.
			If Trim(CStr(mdtFormacao)) = "" Then
				sSQL = sSQL & "NULL,"
			Else 
				sSQL = sSQL & "@" & mdtFormacao & ","
			End If
			If Trim(CStr(mdtVigIni)) = "" Then
				sSQL = sSQL & "NULL,"
			Else 
				sSQL = sSQL & "@" & mdtVigIni & ","
			End If
			If Trim(CStr(mdtVigFim)) = "" Then
				sSQL = sSQL & "NULL)"
			Else 
				sSQL = sSQL & "@" & mdtVigFim & ")"
			End If
		Else 
			' The key columns are not in the SET list and only select the row, so an update cannot
			' change CodEmpresa, NroFilial or CodBrigada.
			sSQL = "UPDATE SAU_BRGDI_CADASTRO SET "
			sSQL = sSQL & "DescBrigada =$[" & mDescBrigada & "],"
			sSQL = sSQL & "CodTime =$[" & mCodTime & "],"
			sSQL = sSQL & "CodLotacao =$[" & mCodLotacao & "],"
			sSQL = sSQL & "CodBrigadaAnt =$[" & mCodBrigadaAnt & "],"
			' In the update, any value that IsDate6 does not accept is written as NULL rather than
			' sent with the @ marker.
			If Not IsDate6(mdtFormacao) Then
				sSQL = sSQL & "dtFormacao = NULL,"
			Else 
				sSQL = sSQL & "dtFormacao = @" & mdtFormacao & ","
			End If
			If Not IsDate6(mdtVigIni) Then
				sSQL = sSQL & "dtVigIni = NULL,"
			Else 
				sSQL = sSQL & "dtVigIni = @" & mdtVigIni & ","
			End If
			If Not IsDate6(mdtVigFim) Then
				sSQL = sSQL & "dtVigFim = NULL"
			Else 
				sSQL = sSQL & "dtVigFim = @" & mdtVigFim
			End If
			sSQL = sSQL & " WHERE "
			sSQL = sSQL & " CodEmpresa =$[" & mCodEmpresa & "]"
			sSQL = sSQL & " AND NroFilial = %" & CStr(mNroFilial)
			sSQL = sSQL & " AND CodBrigada =$[" & mCodBrigada & "]"
		End If
		
		oSQL = CR77Lib.oSQL
		If oSQL.CR_Traduz(sSQL, False) Then 
			mCnx.Execute(oSQL.CR_SQLGerado)
		Else 
			CR77Lib.oErr.CR_ExibeErros((1019), oSQL.CR_MsgErro & Chr(13) & Chr(10) & oSQL.CR_SQLGerado, (16), "Método: Salva", (0))
			mRetorno = 2
			Exit Sub
		End If
		
		oSQL = Nothing
		mRetorno = 0
		
Exit_Function: 
		
		Exit Sub
		
Trata_Erro: 
		
		' When the error display returns 4, the statement is rebuilt and retried from Monta_SQL.
		' Any other return value ends the call with Retorno 2.
		Select Case CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Salva", 0)
			Case 4
				Resume Monta_SQL
		End Select
		mRetorno = 2
		Resume Exit_Function
		
	End Sub
	
	''' <summary>
	''' Copies the current recordset row into the fields, replacing NULL text and date columns with
	''' "" and a NULL NroFilial with 0. Retorno becomes 0 after a full copy, 1 if there is no row
	''' and 2 on error.
	''' </summary>
	Private Sub sMoveDados()
		On Error GoTo Trata_Erro
		
		If mDset Is Nothing Then
			mRetorno = 1
			Exit Sub
		End If
		
		If mDset.EOF Then
			mRetorno = 1
			Exit Sub
		End If
		
		If IsDBNull(mDset.Fields("CodEmpresa").Value) Then
			mCodEmpresa = ""
		Else 
			mCodEmpresa = mDset.Fields("CodEmpresa").Value
		End If
		
		If IsDBNull(mDset.Fields("NroFilial").Value) Then
			mNroFilial = 0
		Else 
			mNroFilial = mDset.Fields("NroFilial").Value
		End If
		
		If IsDBNull(mDset.Fields("CodBrigada").Value) Then
			mCodBrigada = ""
		Else 
			mCodBrigada = mDset.Fields("CodBrigada").Value
		End If
		
		If IsDBNull(mDset.Fields("DescBrigada").Value) Then
			mDescBrigada = ""
		Else 
			mDescBrigada = mDset.Fields("DescBrigada").Value
		End If
		
		If IsDBNull(mDset.Fields("CodTime").Value) Then
			mCodTime = ""
		Else 
			mCodTime = mDset.Fields("CodTime").Value
		End If
		
		If IsDBNull(mDset.Fields("CodLotacao").Value) Then
			mCodLotacao = ""
		Else 
			mCodLotacao = mDset.Fields("CodLotacao").Value
		End If
		
		If IsDBNull(mDset.Fields("CodBrigadaAnt").Value) Then
			mCodBrigadaAnt = ""
		Else 
			mCodBrigadaAnt = mDset.Fields("CodBrigadaAnt").Value
		End If
		
		If IsDBNull(mDset.Fields("dtFormacao").Value) Then
			mdtFormacao = ""
		Else 
			mdtFormacao = mDset.Fields("dtFormacao").Value
		End If
		
		If IsDBNull(mDset.Fields("dtVigIni").Value) Then
			mdtVigIni = ""
		Else 
			mdtVigIni = mDset.Fields("dtVigIni").Value
		End If
		
		If IsDBNull(mDset.Fields("dtVigFim").Value) Then
			mdtVigFim = ""
		Else 
			mdtVigFim = mDset.Fields("dtVigFim").Value
		End If
		
		mRetorno = 0
		
		Exit Sub
		
		
Trata_Erro: 
		
		CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MoveDados", 0)
		mRetorno = 2
		
	End Sub
	
	''' <summary>
	''' Deletes by the current key without needing BuscaChave. If mCnx is Nothing, the Execute call
	''' raises an error that the handler turns into Retorno 2.
	''' </summary>
	Public Sub Exclui()
		On Error GoTo Trata_Erro
		
		Dim sSQL As String
		Dim oSQL As CRSql80.CRSql
		
		sSQL = "DELETE FROM SAU_BRGDI_CADASTRO"
		sSQL = sSQL & " WHERE "
		sSQL = sSQL & " CodEmpresa =$[" & mCodEmpresa & "]"
		sSQL = sSQL & " AND NroFilial = %" & CStr(mNroFilial)
		sSQL = sSQL & " AND CodBrigada =$[" & mCodBrigada & "]"
		
		oSQL = CR77Lib.oSQL
		If oSQL.CR_Traduz(sSQL, False) Then 
			mCnx.Execute(oSQL.CR_SQLGerado)
		Else 
			CR77Lib.oErr.CR_ExibeErros((1019), oSQL.CR_MsgErro & Chr(13) & Chr(10) & oSQL.CR_SQLGerado, (16), "Método: Exclui", (0))
			mRetorno = 2
			Exit Sub
		End If
		
		oSQL = Nothing
		mRetorno = 0
		
		Exit Sub
		
		
Trata_Erro: 
		
		CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Exclui", 0)
		mRetorno = 2
		
	End Sub
	
	Public Sub LeProximo()
		' Errors here are skipped rather than reported. Retorno 1 marks the end of the rows
		' MontaSet opened, or that MontaSet never ran.
		On Error Resume Next
		
		If mDset Is Nothing Then
			mRetorno = 1
			Exit Sub
		End If
		
		mDset.MoveNext()
		
		If mDset.EOF Then
			mRetorno = 1
			Exit Sub
		End If
		
		sMoveDados()
		
	End Sub
	
	Private Sub Class_Initialize_VB6()
	End Sub
    ''' <summary>
    ''' Sets the starting state: no connection, no recordset, database type -1 and empty text
    ''' fields. MontaSet and BuscaChave refuse to run until BDConexao and BDClasse are set.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        mChaveExiste = False
        mBuscaChave = False
        mCnx = Nothing
        mDset = Nothing
        mTipoBanco = -1
        mCodEmpresa = ""
        mCodBrigada = ""
        mDescBrigada = ""
        mCodTime = ""
        mCodLotacao = ""
        mCodBrigadaAnt = ""
        Class_Initialize_VB6()
    End Sub
	
	''' <summary>
	''' Drops the references to the recordset and connection; no Close is called here. Both Finalize
	''' and Dispose run it.
	''' </summary>
	Private Sub Class_Terminate_VB6()
		On Error Resume Next
		mDset = Nothing
		mCnx = Nothing
	End Sub
    Protected Overrides Sub Finalize()
        Class_Terminate_VB6()
        MyBase.Finalize()
    End Sub
#Region "IDisposable Support"

    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

    ''' <summary>
    ''' The disposing flag is not consulted, so both the Dispose and the finalizer paths release the
    ''' same two references.
    ''' </summary>
    Protected Overridable Sub Dispose(disposing As Boolean)
        Class_Terminate_VB6()
    End Sub
#End Region

End Class
