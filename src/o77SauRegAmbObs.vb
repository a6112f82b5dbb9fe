Option Strict Off
Option Explicit On
Friend Class o77SauRegAmbObs
	Implements System.IDisposable
	
Private Const ctObj As String = "o77SauRegAmbObs"
	
''' <summary>
''' Set by BuscaChave to whether a row with the current key was found; Salva uses it to choose
''' between INSERT and UPDATE.
''' </summary>
Private mChaveExiste As Boolean = False
''' <summary>
''' True only after BuscaChave ran its query without error, and Salva refuses to run while it is
''' False. Changing the key properties does not reset it, so Salva acts on the last lookup made.
''' </summary>
Private mBuscaChave As Boolean = False
Private mCnx As ADODB.Connection = Nothing
''' <summary>
''' Recordset opened by MontaSet and advanced by LeProximo; sMoveDados copies its current row into
''' the fields below.
''' </summary>
Private mDset As ADODB.Recordset = Nothing
''' <summary>
''' Result code read through Retorno: 0 means success, 1 means no row or end of the recordset, and 2
''' means an error that was already shown through CR_ExibeErros.
''' </summary>
Private mRetorno As Short 'Retorno de método

Private mTotalSet As Boolean
Private mOrdemSet As Short
''' <summary>
''' -1 means not yet set through BDClasse; MontaSet and BuscaChave stop with error 1020 while it is
''' still -1.
''' </summary>
Private mTipoBanco As Short = -1 'Tipo de Banco

''' <summary>
''' CodEmpresa, NroFilial and NroSeql form the key used in the WHERE clause of every query, update
''' and delete below.
''' </summary>
Private msraCodEmpresa As String = ""
Private msraNroFilial As Short
Private msraNroSeql As Short
Private msrametErg1 As String = ""
Private msrametErg2 As String = ""
Private msrametErg3 As String = ""
Private msrametErg4 As String = ""
Private msraObs1 As String = ""
Private msraObs2 As String = ""
Private msraObs3 As String = ""
Private msraObs4 As String = ""

Public Property CodEmpresa() As String
	Get
		CodEmpresa = msraCodEmpresa
	End Get
	Set(ByVal Value As String)
		msraCodEmpresa = Value
	End Set
End Property

Public Property NroFilial() As Short
	Get
		NroFilial = msraNroFilial
	End Get
	Set(ByVal Value As Short)
		msraNroFilial = Value
	End Set
End Property

Public Property NroSeql() As Short
	Get
		NroSeql = msraNroSeql
	End Get
	Set(ByVal Value As Short)
		msraNroSeql = Value
	End Set
End Property

Public Property metErg1() As String
	Get
		metErg1 = msrametErg1
	End Get
	Set(ByVal Value As String)
		msrametErg1 = Value
	End Set
End Property

Public Property metErg2() As String
	Get
		metErg2 = msrametErg2
	End Get
	Set(ByVal Value As String)
		msrametErg2 = Value
	End Set
End Property

Public Property metErg3() As String
	Get
		metErg3 = msrametErg3
	End Get
	Set(ByVal Value As String)
		msrametErg3 = Value
	End Set
End Property

Public Property metErg4() As String
	Get
		metErg4 = msrametErg4
	End Get
	Set(ByVal Value As String)
		msrametErg4 = Value
	End Set
End Property

Public Property Obs1() As String
	Get
		Obs1 = msraObs1
	End Get
	Set(ByVal Value As String)
		msraObs1 = Value
	End Set
End Property

Public Property Obs2() As String
	Get
		Obs2 = msraObs2
	End Get
	Set(ByVal Value As String)
		msraObs2 = Value
	End Set
End Property

Public Property Obs3() As String
	Get
		Obs3 = msraObs3
	End Get
	Set(ByVal Value As String)
		msraObs3 = Value
	End Set
End Property

Public Property Obs4() As String
	Get
		Obs4 = msraObs4
	End Get
	Set(ByVal Value As String)
		msraObs4 = Value
	End Set
End Property

''' <summary>
''' Supplies the connection that every statement runs on; MontaSet and BuscaChave report error 1002
''' when it was never set.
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

''' <summary>
''' Looks up the row for the current key and loads it into the properties. Requires BDConexao and
''' BDClasse to be set first. If nothing matches, Retorno becomes 1 and the properties keep their
''' earlier values.
''' </summary>
Public Sub MontaSet()
	On Error GoTo MontaSet_Err
	
	Dim mSQL As String
	
	If mCnx Is Nothing Then 
		Call CR77Lib.oErr.CR_ExibeErros(1002, "", 16, "Método: MontaSet", 1)
		mRetorno = 2
		Exit Sub
	End If
	
	If mTipoBanco = -1 Then 
		Call CR77Lib.oErr.CR_ExibeErros(1020, "", 16, "Método: MontaSet", 1)
		mRetorno = 2
		Exit Sub
	End If
	
	' The previous recordset is closed before it is replaced, so repeated calls do not leave
	' earlier results open.
	If Not mDset Is Nothing Then
		If mDset.State = ADODB.ObjectStateEnum.adStateOpen Then mDset.Close()
	End If
	mDset = Nothing
	mDset = New ADODB.Recordset
	
	mSQL = "SELECT * FROM SAU_REG_AMB_OBS"
	mSQL = mSQL & " WHERE "
	' The $[ and % markers are left in the text for CR_Traduz; only its output in CR_SQLGerado is
	' sent to the database.
	mSQL = mSQL & " sraCodEmpresa =$[" & msraCodEmpresa & "]"
	mSQL = mSQL & " AND sraNroFilial = %" & msraNroFilial
	mSQL = mSQL & " AND sraNroSeql = %" & msraNroSeql
	
	
	With CR77Lib.oSQL
		If .CR_Traduz(mSQL, False) Then 
			mDset = mCnx.Execute(.CR_SQLGerado, , 0)
		Else
			Call CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbCrLf & .CR_SQLGerado, 16, "Método: MontaSet", 0)
			mRetorno = 2
			Exit Sub
		End If
	End With
	
	' An immediate EOF means no row matched; sMoveDados runs only when there is a row, so it never
	' reads fields from an empty result.
	If mDset.EOF Then 
		mRetorno = 1
	Else
		Call sMoveDados()
	End If
	Exit Sub
	
MontaSet_Err: 
	Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MontaSet", 0)
	mRetorno = 2
	Exit Sub
End Sub

''' <summary>
''' Checks only whether the current key exists: it loads no fields and closes its own recordset. It
''' returns the same value it stores in mChaveExiste, and it must run before Salva.
''' </summary>
Public Function BuscaChave() As Boolean
	On Error GoTo BuscaChave_Err
	
	Dim mSQL As String
	Dim mSet As ADODB.Recordset
	
	mBuscaChave = False
	BuscaChave = False
	
	If mCnx Is Nothing Then 
		Call CR77Lib.oErr.CR_ExibeErros(1002, "", 16, "Método: BuscaChave", 1)
		Exit Function
	End If
	
	If mTipoBanco = -1 Then 
		Call CR77Lib.oErr.CR_ExibeErros(1020, "", 16, "Método: BuscaChave", 1)
		Exit Function
	End If
	
	mSQL = "SELECT * FROM SAU_REG_AMB_OBS"
	mSQL = mSQL & " WHERE "
	mSQL = mSQL & " sraCodEmpresa =$[" & msraCodEmpresa & "]"
	mSQL = mSQL & " AND sraNroFilial = %" & msraNroFilial
	mSQL = mSQL & " AND sraNroSeql = %" & msraNroSeql
	
	
	With CR77Lib.oSQL
		If .CR_Traduz(mSQL, False) Then 
			mSet = mCnx.Execute(.CR_SQLGerado, , 0)
		Else
			Call CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbCrLf & .CR_SQLGerado, 16, "Método: BuscaChave", 0)
			' Jumps to Saida instead of exiting so that mSet is released; mBuscaChave stays False,
			' which keeps Salva blocked.
			GoTo Saida
		End If
	End With
	
	If mSet.EOF Then 
		mChaveExiste = False
		BuscaChave = False
	Else
		mChaveExiste = True
		BuscaChave = True
	End If
	
	mBuscaChave = True
	
Saida: 
	' Errors during cleanup are ignored here so they cannot re-enter BuscaChave_Err after Resume
	' Saida.
	On Error Resume Next
	If Not mSet Is Nothing Then
		If mSet.State = ADODB.ObjectStateEnum.adStateOpen Then mSet.Close()
	End If
	mSet = Nothing
	Exit Function
	
BuscaChave_Err: 
	Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: BuscaChave", 0)
	mBuscaChave = False
	BuscaChave = False
	Resume Saida
End Function

''' <summary>
''' pModo 1 asks for an insert and any other value asks for an update; the request must agree with
''' the last BuscaChave. For example, pModo 0 with an existing key builds an UPDATE, while pModo 1
''' with an existing key stops with error 15.
''' </summary>
Public Sub Salva(ByVal pModo As Short)
	On Error GoTo Salva_Err
	
	Dim mSQL As String
	Dim mPModo As Short
	
	If Not mBuscaChave Then 
		Call CR77Lib.oErr.CR_ExibeErros(1024, "", 16, "Método: Salva", 1)
		mRetorno = 2
		Exit Sub
	End If
	
	
	If Not mChaveExiste Then 
		If pModo = 1 Then 
			mPModo = 1
		Else
			Call CR77Lib.oErr.CR_ExibeErros(45, "", 16, "Método: Salva", 0)
			mRetorno = 2
			Exit Sub
		End If
	Else
		If pModo = 1 Then 
			Call CR77Lib.oErr.CR_ExibeErros(15, "", 16, "Método: Salva", 0)
			mRetorno = 2
			Exit Sub
		Else
			mPModo = 0
		End If
	End If
	
' The error handler resumes here to rebuild and run the same statement again when CR_ExibeErros
' returns 4.
Repete: 
	If mPModo = 1 Then 
		mSQL = "INSERT INTO SAU_REG_AMB_OBS("
		mSQL = mSQL & "sraCodEmpresa,"
		mSQL = mSQL & "sraNroFilial,"
		mSQL = mSQL & "sraNroSeql,"
		mSQL = mSQL & "srametErg1,"
		mSQL = mSQL & "srametErg2,"
		mSQL = mSQL & "srametErg3,"
		mSQL = mSQL & "srametErg4,"
		mSQL = mSQL & "sraObs1,"
		mSQL = mSQL & "sraObs2,"
		mSQL = mSQL & "sraObs3,"
		mSQL = mSQL & "sraObs4)"
		mSQL = mSQL & " VALUES ("
		mSQL = mSQL & "$[" & msraCodEmpresa & "],"
		mSQL = mSQL & "%" & msraNroFilial & ","
		mSQL = mSQL & "%" & msraNroSeql & ","
		mSQL = mSQL & "$[" & msrametErg1 & "],"
		mSQL = mSQL & "$[" & msrametErg2 & "],"
		mSQL = mSQL & "$[" & msrametErg3 & "],"
		mSQL = mSQL & "$[" & msrametErg4 & "],"
		mSQL = mSQL & "$[" & msraObs1 & "],"
		mSQL = mSQL & "$[" & msraObs2 & "],"
		mSQL = mSQL & "$[" & msraObs3 & "],"
		mSQL = mSQL & "$[" & msraObs4 & "])"
	Else
		' The key columns are not changed by this UPDATE; they appear only in the WHERE clause, so
		' the current key properties pick the row that is updated.
		mSQL = "UPDATE SAU_REG_AMB_OBS SET "
		mSQL = mSQL & "srametErg1 =$[" & msrametErg1 & "],"
		mSQL = mSQL & "srametErg2 =$[" & msrametErg2 & "],"
		mSQL = mSQL & "srametErg3 =$[" & msrametErg3 & "],"
		mSQL = mSQL & "srametErg4 =$[" & msrametErg4 & "],"
		mSQL = mSQL & "sraObs1 =$[" & msraObs1 & "],"
		mSQL = mSQL & "sraObs2 =$[" & msraObs2 & "],"
		mSQL = mSQL & "sraObs3 =$[" & msraObs3 & "],"
		mSQL = mSQL & "sraObs4 =$[" & msraObs4 & "]"
		mSQL = mSQL & " WHERE "
		mSQL = mSQL & " sraCodEmpresa =$[" & msraCodEmpresa & "]"
		mSQL = mSQL & " AND sraNroFilial = %" & msraNroFilial
		mSQL = mSQL & " AND sraNroSeql = %" & msraNroSeql
	End If
	
	
	With CR77Lib.oSQL
		If .CR_Traduz(mSQL, False) Then 
			mCnx.Execute(.CR_SQLGerado, , ADODB.ExecuteOptionEnum.adOptionUnspecified)
		Else
			Call CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbCrLf & .CR_SQLGerado, 16, "Método: Salva", 0)
			mRetorno = 2
			Exit Sub
		End If
	End With
	mRetorno = 0
	
Saida: 
	Exit Sub
	
Salva_Err: 
	' A return of 4 from CR_ExibeErros retries the whole statement from Repete; any other result
	' ends the call with Retorno 2.
	If CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Salva", 0) = 4 Then Resume Repete
	mRetorno = 2
	Resume Saida
End Sub

''' <summary>
''' Copies the current row of mDset into the fields, turning database nulls into "" for text columns
''' and 0 for numeric ones. It is shared by MontaSet and LeProximo.
''' </summary>
Private Sub sMoveDados()
	On Error GoTo sMoveDados_Err
	
	If mDset Is Nothing Then 
		mRetorno = 1
		Exit Sub
	End If
	
	If mDset.EOF Then 
		mRetorno = 1
		Exit Sub
	End If
	
		If IsDBNull(mDset.Fields("sraCodEmpresa").Value) Then 
			msraCodEmpresa = ""
		Else
			msraCodEmpresa = mDset.Fields("sraCodEmpresa").Value
		End If
		
		If IsDBNull(mDset.Fields("sraNroFilial").Value) Then 
			msraNroFilial = 0
		Else
			' With Option Strict Off the field value is converted to Short implicitly. A value out
			' of range raises an error that sends control to the handler, and the fields copied
			' before that point stay overwritten.
			msraNroFilial = mDset.Fields("sraNroFilial").Value
		End If
		
		If IsDBNull(mDset.Fields("sraNroSeql").Value) Then 
			msraNroSeql = 0
		Else
			msraNroSeql = mDset.Fields("sraNroSeql").Value
		End If
		
		If IsDBNull(mDset.Fields("srametErg1").Value) Then 
			msrametErg1 = ""
		Else
			msrametErg1 = mDset.Fields("srametErg1").Value
		End If
		
		If IsDBNull(mDset.Fields("srametErg2").Value) Then 
			msrametErg2 = ""
		Else
			msrametErg2 = mDset.Fields("srametErg2").Value
		End If
		
		If IsDBNull(mDset.Fields("srametErg3").Value) Then 
			msrametErg3 = ""
		Else
			msrametErg3 = mDset.Fields("srametErg3").Value
		End If
		
		If IsDBNull(mDset.Fields("srametErg4").Value) Then 
			msrametErg4 = ""
		Else
			msrametErg4 = mDset.Fields("srametErg4").Value
		End If
		
		If IsDBNull(mDset.Fields("sraObs1").Value) Then 
			msraObs1 = ""
		Else
			msraObs1 = mDset.Fields("sraObs1").Value
		End If
		
		If IsDBNull(mDset.Fields("sraObs2").Value) Then 
			msraObs2 = ""
		Else
			msraObs2 = mDset.Fields("sraObs2").Value
		End If
		
		If IsDBNull(mDset.Fields("sraObs3").Value) Then 
			msraObs3 = ""
		Else
			msraObs3 = mDset.Fields("sraObs3").Value
		End If
		
		If IsDBNull(mDset.Fields("sraObs4").Value) Then 
			msraObs4 = ""
		Else
			msraObs4 = mDset.Fields("sraObs4").Value
		End If
		
	
	mRetorno = 0
	
	Exit Sub
	
sMoveDados_Err: 
	' The label reported here is "MoveDados", not the method's own name.
	Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MoveDados", 0)
	mRetorno = 2
	Exit Sub
End Sub

''' <summary>
''' Deletes the row for the current key without requiring BuscaChave or MontaSet. Retorno becomes 0
''' whether or not any row matched, because the statement's affected-row count is not read.
''' </summary>
Public Sub Exclui()
	On Error GoTo Exclui_Err
	
	Dim mSQL As String
	
	mSQL = "DELETE FROM SAU_REG_AMB_OBS"
	mSQL = mSQL & " WHERE "
	mSQL = mSQL & " sraCodEmpresa =$[" & msraCodEmpresa & "]"
	mSQL = mSQL & " AND sraNroFilial = %" & msraNroFilial
	mSQL = mSQL & " AND sraNroSeql = %" & msraNroSeql
	
	With CR77Lib.oSQL
		If .CR_Traduz(mSQL, False) Then 
			mCnx.Execute(.CR_SQLGerado,  , ADODB.ExecuteOptionEnum.adOptionUnspecified)
		Else
			Call CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbCrLf & .CR_SQLGerado, 16, "Método: Exclui", 0)
			mRetorno = 2
			Exit Sub
		End If
	End With
	
	mRetorno = 0
	
	Exit Sub
	
Exclui_Err: 
	Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Exclui", 0)
	mRetorno = 2
	Exit Sub
End Sub

''' <summary>
''' Moves to the next row of the set opened by MontaSet and loads it, setting Retorno to 1 at the
''' end. Because On Error Resume Next is used, a failing MoveNext does not reach an error handler
''' and Retorno is not set to 2.
''' </summary>
Public Sub LeProximo()
	On Error Resume Next
	
	If mDset Is Nothing Then 
		mRetorno = 1
	Else
		mDset.MoveNext()
		If mDset.EOF Then 
			mRetorno = 1
		Else
			Call sMoveDados()
		End If
	End If
	
End Sub

    Public Sub New()
        MyBase.New()
        Class_Initialize_VB6()
    End Sub
    ''' <summary>
    ''' Runs the same reference release as Dispose when the object is collected without being
    ''' disposed.
    ''' </summary>
    Protected Overrides Sub Finalize()
        Class_Terminate_VB6()
        MyBase.Finalize()
    End Sub

    Private Sub Class_Initialize_VB6()
    End Sub
    ''' <summary>
    ''' Only clears the references to the recordset and the connection; neither one is closed here.
    ''' </summary>
    Private Sub Class_Terminate_VB6()
        On Error Resume Next
        mDset = Nothing
        mCnx = Nothing
    End Sub

    ' IDisposable
    Public Overloads Sub Dispose() Implements IDisposable.Dispose
        ' After the references are released, GC.SuppressFinalize stops Finalize from running
        ' Class_Terminate_VB6 a second time.
        Dispose(False)
        GC.SuppressFinalize(Me)
    End Sub
    Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
        Class_Terminate_VB6()
    End Sub

End Class
