Imports VBLibrary

''' <summary>
''' Maps one row of SAU_CUP_ACAO, keyed by CodEmpresa, CodCUP and NroControle, to properties.
''' Callers set the key, the connection and BDClasse, then load rows with MontaSet and LeProximo, or
''' call BuscaChave before Salva, and read Retorno after each call.
''' </summary>
Friend Class o77CUPAcao
	Implements IDisposable

	Private Const ctObj As String = "o77CUPAcao"
	
	''' <summary>
	''' Result of the last BuscaChave: True when a row with the current key was found. Salva uses it
	''' to choose between insert and update.
	''' </summary>
	Private mChaveExiste As Boolean = False
	''' <summary>
	''' True only after BuscaChave ran its query without error. Salva refuses to run while it is
	''' False.
	''' </summary>
	Private mBuscaChave As Boolean = False
	Private mCnx As ADODB.Connection = Nothing
	Private mDset As ADODB.Recordset = Nothing
	''' <summary>
	''' Outcome code read through Retorno: 0 is success, 1 is no row or end of recordset, and 2 is
	''' an error already reported through oErr.
	''' </summary>
	Private mRetorno As Short
	Private mTotalSet As Boolean
	Private mOrdemSet As Short
	''' <summary>
	''' -1 means the database type was never set through BDClasse. MontaSet and BuscaChave stop with
	''' error 1020 in that case.
	''' </summary>
	Private mTipoBanco As Short = -1
	Private mCodEmpresa As String = ""
	Private mCodCUP As Integer
	Private mNroControle As Integer
	''' <summary>
	''' Declared as Object so it can hold either a date or the empty string that sMoveDados stores
	''' for a NULL column.
	''' </summary>
	Private mConclusao As Object
	Private mStatus As Short
	Private mObs1 As String = ""
	Private mObs2 As String = ""
	
	Public Property CodEmpresa() As String
		Get
			CodEmpresa = mCodEmpresa
		End Get
		Set(ByVal Value As String)
			mCodEmpresa = Value
		End Set
	End Property
	
	Public Property CodCUP() As Integer
		Get
			CodCUP = mCodCUP
		End Get
		Set(ByVal Value As Integer)
			mCodCUP = Value
		End Set
	End Property
	
	Public Property NroControle() As Integer
		Get
			NroControle = mNroControle
		End Get
		Set(ByVal Value As Integer)
			mNroControle = Value
		End Set
	End Property
	
	Public Property Conclusao() As Object
		Get
			Conclusao = mConclusao
		End Get
		Set(ByVal Value As Object)
			mConclusao = Value
		End Set
	End Property
	
	Public Property Status() As Short
		Get
			Status = mStatus
		End Get
		Set(ByVal Value As Short)
			mStatus = Value
		End Set
	End Property
	
	Public Property Obs1() As String
		Get
			Obs1 = mObs1
		End Get
		Set(ByVal Value As String)
			mObs1 = Value
		End Set
	End Property
	
	Public Property Obs2() As String
		Get
			Obs2 = mObs2
		End Get
		Set(ByVal Value As String)
			mObs2 = Value
		End Set
	End Property
	
	''' <summary>
	''' The caller's connection is kept as it is. Class_Terminate_VB6 only drops the reference, so
	''' opening and closing it stays with the caller.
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
			With Me
				Retorno = mRetorno
			End With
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
	''' Loads the row matching the current key into mDset and the properties. Retorno 1 means no row
	''' was found, and the properties then keep their earlier values. The recordset stays open so
	''' LeProximo can continue from it.
	''' </summary>
	Public Sub MontaSet()
		On Error GoTo Trata_Erro
		
		Dim mSQL As String = ""
		
		With Me
			If mCnx Is Nothing Then
				Call oErr.CR_ExibeErros(1002, "", vbCritical, "Método: MontaSet", 1)
				mRetorno = 2
				Exit Sub
			End If
			
			If mTipoBanco = -1 Then
				Call oErr.CR_ExibeErros(1020, "", vbCritical, "Método: MontaSet", 1)
				mRetorno = 2
				Exit Sub
			End If
			
			mDset = Nothing
			mDset = New ADODB.Recordset
			
			mSQL = "SELECT * FROM SAU_CUP_ACAO"
			
			mSQL = mSQL & " WHERE "
			' $[...], % and @ are markers that oSQL.CR_Traduz turns into the final SQL text. The
			' same pattern repeats in every method below.
			mSQL = mSQL & " CodEmpresa =$[" & mCodEmpresa & "]"
			mSQL = mSQL & " AND CodCUP =%" & CStr(mCodCUP)
			mSQL = mSQL & " AND NroControle = %" & CStr(mNroControle)
			
			With oSQL
				If .CR_Traduz(mSQL, False) Then
					mDset = mCnx.Execute(.CR_SQLGerado, , 0)
				Else
					Call oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, vbCritical, "Método: MontaSet", 0)
					mRetorno = 2
					Exit Sub
				End If
			End With
			
			If mDset.EOF Then
				mRetorno = 1
				Exit Sub
			End If
			
			Call sMoveDados()
		End With
		Exit Sub
		
Trata_Erro: 
		Call oErr.CR_ExibeErros(Err.Number, Err.Description, vbCritical, "Método: MontaSet", 0)
		mRetorno = 2
	End Sub
	
	''' <summary>
	''' Checks whether a row with the current key exists without loading its fields. It uses its own
	''' recordset, closed at Sai, so mDset from MontaSet is left untouched.
	''' </summary>
	Public Function BuscaChave() As Boolean
		On Error GoTo Trata_Erro
		
		Dim mSQL As String = ""
		
		mBuscaChave = False
		BuscaChave = False
		
		If mCnx Is Nothing Then
			Call oErr.CR_ExibeErros(1002, "", vbCritical, "Método: BuscaChave", 1)
			Exit Function
		End If
		
		If mTipoBanco = -1 Then
			Call oErr.CR_ExibeErros(1020, "", vbCritical, "Método: BuscaChave", 1)
			Exit Function
		End If
		
		mSQL = "SELECT * FROM SAU_CUP_ACAO"
		
		mSQL = mSQL & " WHERE "
		mSQL = mSQL & " CodEmpresa =$[" & mCodEmpresa & "]"
		mSQL = mSQL & " AND CodCUP =%" & CStr(mCodCUP)
		mSQL = mSQL & " AND NroControle = %" & CStr(mNroControle)
		
		Dim mRset As ADODB.Recordset
		
		With oSQL
			If .CR_Traduz(mSQL, False) Then
				mRset = mCnx.Execute(.CR_SQLGerado, , 0)
			Else
				Call oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, vbCritical, "Método: BuscaChave", 0)
				' Jumping to Sai skips setting mBuscaChave, so a failed translation leaves Salva
				' blocked until BuscaChave succeeds.
				GoTo Sai
			End If
		End With
		
		If mRset.EOF Then
			mChaveExiste = False
			BuscaChave = False
		Else
			mChaveExiste = True
			BuscaChave = True
		End If
		
		mBuscaChave = True
		
Sai: 
		' mRset is still Nothing when translation failed, hence the check before Close.
		If Not mRset Is Nothing AndAlso mRset.State = ADODB.ObjectStateEnum.adStateOpen Then mRset.Close()
		mRset = Nothing
		Exit Function
		
Trata_Erro: 
		Call oErr.CR_ExibeErros(Err.Number, Err.Description, vbCritical, "Método: BuscaChave", 0)
		mBuscaChave = False
		
		BuscaChave = False
		Resume Sai
	End Function
	
	''' <summary>
	''' pModo 1 asks for an insert and any other value for an update. Each is allowed only when it
	''' matches the last BuscaChave: an insert over an existing key gives error 15, and an update of
	''' a missing key gives error 45. The flags are not reset here, so that lookup must match the
	''' key being saved.
	''' </summary>
	Public Sub Salva(ByVal pModo As Short)
		On Error GoTo Trata_Erro
		
		Dim mModo As Short
		Dim mSQL As String = ""
		
		' verifica se antes foi chamado o método BuscaChave
		If Not mBuscaChave Then
			Call oErr.CR_ExibeErros(1024, "", vbCritical, "Método: Salva", 1)
			mRetorno = 2
			Exit Sub
		End If
		
		If Not mChaveExiste Then
			If pModo = 1 Then
				mModo = 1
			Else
				Call oErr.CR_ExibeErros(45, "", vbCritical, "Método: Salva", 0)
				mRetorno = 2
				Exit Sub
			End If
		Else
			If pModo <> 1 Then
				mModo = 0
			Else
				Call oErr.CR_ExibeErros(15, "", vbCritical, "Método: Salva", 0)
				mRetorno = 2
				Exit Sub
			End If
		End If
		
Monta: 
		If mModo = 1 Then
			mSQL = "INSERT INTO SAU_CUP_ACAO("
			mSQL = mSQL & "CodEmpresa,"
			mSQL = mSQL & "CodCUP,"
			mSQL = mSQL & "NroControle,"
			mSQL = mSQL & "Conclusao,"
			mSQL = mSQL & "Status,"
			mSQL = mSQL & "Obs1,"
			mSQL = mSQL & "Obs2)"
			
			mSQL = mSQL & " VALUES ("
			mSQL = mSQL & "$[" & mCodEmpresa & "],"
			mSQL = mSQL & "%" & CStr(mCodCUP) & ","
			mSQL = mSQL & "%" & CStr(mNroControle) & ","
			' The insert writes NULL only for a blank value, e.g. "" or "  ". Any other text is
			' passed on with the @ marker.
			If Trim(CStr(mConclusao)) = "" Then
				mSQL = mSQL & "NULL,"
			Else
				mSQL = mSQL & "@" & mConclusao & ","
			End If
			mSQL = mSQL & "%" & CStr(mStatus) & ","
			mSQL = mSQL & "$[" & mObs1 & "],"
			mSQL = mSQL & "$[" & mObs2 & "])"
		Else
			mSQL = "UPDATE SAU_CUP_ACAO SET "
			' The update tests with IsDate6 instead, so any value it rejects, blank or not, is
			' stored as NULL.
			If Not IsDate6(mConclusao) Then
				mSQL = mSQL & "Conclusao = NULL,"
			Else
				mSQL = mSQL & "Conclusao = @" & mConclusao & ","
			End If
			mSQL = mSQL & "Status = %" & CStr(mStatus) & ","
			mSQL = mSQL & "Obs1 =$[" & mObs1 & "],"
			mSQL = mSQL & "Obs2 =$[" & mObs2 & "]"
			
			mSQL = mSQL & " WHERE "
			mSQL = mSQL & " CodEmpresa =$[" & mCodEmpresa & "]"
			mSQL = mSQL & " AND CodCUP =%" & CStr(mCodCUP)
			mSQL = mSQL & " AND NroControle = %" & CStr(mNroControle)
		End If
		
		With oSQL
			If .CR_Traduz(mSQL, False) Then
				mCnx.Execute(.CR_SQLGerado)
			Else
				Call oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, vbCritical, "Método: Salva", 0)
				mRetorno = 2
				Exit Sub
			End If
		End With
		
		mRetorno = 0
		
Sai: 
		
		Exit Sub
		
Trata_Erro: 
		' When the error dialog returns 4, execution resumes at Monta, rebuilding and re-running
		' the same statement. Any other answer ends with Retorno 2.
		If oErr.CR_ExibeErros(Err.Number, Err.Description, vbCritical, "Método: Salva", 0) = 4 Then
			Resume Monta
		End If
		
		mRetorno = 2
		Resume Sai
	End Sub
	
	''' <summary>
	''' Copies the current row of mDset into the fields, replacing NULL with "" or 0. A NULL
	''' Conclusao therefore reads "", which Salva's blank test later turns back into NULL.
	''' </summary>
	Private Sub sMoveDados()
		On Error GoTo Trata_Erro
		
		Dim mTMP As String = ""
		
		With Me
			If mDset Is Nothing Then
				mRetorno = 1
				Exit Sub
			End If
			
			If mDset.EOF Then
				mRetorno = 1
				Exit Sub
			End If
			
			If IsNull6(mDset.Fields("CodEmpresa").Value) Then
				mCodEmpresa = ""
			Else
				mCodEmpresa = mDset.Fields("CodEmpresa").Value
			End If
			
			If IsNull6(mDset.Fields("CodCUP").Value) Then
				mCodCUP = 0
			Else
				mCodCUP = mDset.Fields("CodCUP").Value
			End If
			
			If IsNull6(mDset.Fields("NroControle").Value) Then
				mNroControle = 0
			Else
				mNroControle = mDset.Fields("NroControle").Value
			End If
			
			If IsNull6(mDset.Fields("Conclusao").Value) Then
				mConclusao = ""
			Else
				mConclusao = mDset.Fields("Conclusao").Value
			End If
			
			If IsNull6(mDset.Fields("Status").Value) Then
				mStatus = 0
			Else
				mStatus = mDset.Fields("Status").Value
			End If
			
			If IsNull6(mDset.Fields("Obs1").Value) Then
				mObs1 = ""
			Else
				mObs1 = mDset.Fields("Obs1").Value
			End If
			
			If IsNull6(mDset.Fields("Obs2").Value) Then
				mObs2 = ""
			Else
				mObs2 = mDset.Fields("Obs2").Value
			End If
			mRetorno = 0
		End With
		Exit Sub
		
Trata_Erro: 
		Call oErr.CR_ExibeErros(Err.Number, Err.Description, vbCritical, "Método: MoveDados", 0)
		mRetorno = 2
		Exit Sub
	End Sub
	
	''' <summary>
	''' Deletes by company and CUP. With NroControle 0 or negative, the NroControle filter is
	''' dropped: e.g. CodCUP 5 with NroControle 0 deletes every row of CUP 5 for that company.
	''' </summary>
	Public Sub Exclui()
		On Error GoTo Trata_Erro
		
		Dim mSQL As String = ""
		
		With Me
			mSQL = "DELETE FROM SAU_CUP_ACAO"
			
			mSQL = mSQL & " WHERE "
			mSQL = mSQL & " CodEmpresa =$[" & mCodEmpresa & "]"
			mSQL = mSQL & " AND CodCUP =%" & CStr(mCodCUP)
			
			If mNroControle > 0 Then
				mSQL = mSQL & " AND NroControle = %" & CStr(mNroControle)
			End If
			
			With oSQL
				If .CR_Traduz(mSQL, False) Then
					mCnx.Execute(.CR_SQLGerado)
				Else
					Call oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, vbCritical, "Método: Exclui", 0)
					mRetorno = 2
					Exit Sub
				End If
			End With
			
			mRetorno = 0
		End With
		Exit Sub
		
Trata_Erro: 
		Call oErr.CR_ExibeErros(Err.Number, Err.Description, vbCritical, "Método: Exclui", 0)
		mRetorno = 2
	End Sub
	
	''' <summary>
	''' Advances the recordset left by MontaSet and loads the next row. Retorno is 1 at the end, or
	''' when MontaSet never created a recordset. Runtime errors are skipped, not reported.
	''' </summary>
	Public Sub LeProximo()
		On Error Resume Next
		With Me
			If mDset Is Nothing Then
				mRetorno = 1
				Exit Sub
			End If
			mDset.MoveNext()
			If mDset.EOF Then
				mRetorno = 1
			Else
				Call sMoveDados()
			End If
		End With
	End Sub
	
	Private Sub Class_Initialize_VB6()
		
	End Sub
	
	Private Sub Class_Terminate_VB6()
		On Error Resume Next
		mDset = Nothing
		mCnx = Nothing
	End Sub
	Public Sub New()
		MyBase.New()
		Class_Initialize_VB6()
	End Sub
	Public Sub Dispose() Implements IDisposable.Dispose
		Dispose(True)
		GC.SuppressFinalize(Me)
	End Sub
	''' <summary>
	''' Whatever the disposing flag, this only clears the recordset and connection references.
	''' </summary>
	Protected Overridable Sub Dispose(disposing As Boolean)
		Class_Terminate_VB6()
	End Sub
End Class
