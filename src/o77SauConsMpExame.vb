' Holds one row of SAU_CONSIST_MAPA_EXAME, keyed by company code and person code together with
' NroFilial, CodLotacao and CodCargo, and reads and writes it through an ADODB connection that the
' caller supplies. Each statement is built with $[ ] and % markers and handed to
' CR77Lib.oSQL.CR_Traduz. Only the text that comes back in CR_SQLGerado is executed, and a failed
' translation is shown together with that text. MontaSet loads the first match through sMoveDados
' and LeProximo walks the rest. BuscaChave must come before Salva, which picks INSERT or UPDATE
' from its result, and errors end with Retorno 2.
Option Strict Off
Option Explicit On
Friend Class o77SauConsMpExame
	Implements IDisposable
	
	Private Const ctObj As String = "o77SauConsMpExame"
	
	''' <summary>
	''' Set by BuscaChave from whether the company and person key exists. Salva uses it to pick
	''' insert or update.
	''' </summary>
	Private mChaveExiste As Boolean
	''' <summary>
	''' Cleared at the start of BuscaChave and set only once its query has run, so any failed lookup
	''' keeps Salva blocked.
	''' </summary>
	Private mBuscaChave As Boolean
	Private mCnx As ADODB.Connection
	Private mDset As ADODB.Recordset
	Private mRetorno As Short
	Private mTotalSet As Boolean
	Private mOrdemSet As Short
	
	''' <summary>
	''' Holds -1 until BDClasse is set. MontaSet and BuscaChave report error 1020 and stop while it
	''' is still -1.
	''' </summary>
	Private mTipoBanco As Short
	Private mEstacao As Short
	
	Private mCodEmpresa As String
	Private mCodPessoa As Integer
	Private mNroFilialMp As Short
	Private mCodLotacaoMp As String
	Private mCodCargoMp As String
	Private mNroFilial As Short
	Private mCodlotacao As String
	Private mCodCargo As String
	
	Public Property CodEmpresa() As String
		Get
			CodEmpresa = mCodEmpresa
		End Get
		Set(ByVal Value As String)
			mCodEmpresa = Value
		End Set
	End Property
	
	Public Property CodPessoa() As Integer
		Get
			CodPessoa = mCodPessoa
		End Get
		Set(ByVal Value As Integer)
			mCodPessoa = Value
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
	
	Public Property CodLotacao() As String
		Get
			CodLotacao = mCodlotacao
		End Get
		Set(ByVal Value As String)
			mCodlotacao = Value
		End Set
	End Property
	
	Public Property CodCargo() As String
		Get
			CodCargo = mCodCargo
		End Get
		Set(ByVal Value As String)
			mCodCargo = Value
		End Set
	End Property
	
	Public Property BDConexao() As ADODB.Connection
		Get
			BDConexao = mCnx
		End Get
		Set(ByVal Value As ADODB.Connection)
			mCnx = New ADODB.Connection
			mCnx = Value
			' Assigning the connection also turns TotalSet on.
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
	''' Selects the rows for the current CodEmpresa and CodPessoa. A missing connection is reported
	''' as 1002 and a missing database type as 1020, both ending with Retorno 2.
	''' </summary>
	Public Sub MontaSet()
		
		On Error GoTo ErrorHandler
		Dim sSql As String
		Dim bAchou As Boolean
		
		sSql = ""
		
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
		
		'Limpa o recordset interno antes de executar o select
		mDset = Nothing
		
		mDset = New ADODB.Recordset
		'sql padrão para este objeto
		sSql = "SELECT * FROM SAU_CONSIST_MAPA_EXAME"
		sSql = sSql & " WHERE "
		sSql = sSql & " CodEmpresa =$[" & mCodEmpresa & "]"
		sSql = sSql & " AND CodPessoa = %" & mCodPessoa
		
		With CR77Lib.oSQL
			bAchou = .CR_Traduz(sSql, False)
			If bAchou Then
				mDset = mCnx.Execute(.CR_SQLGerado, , 0)
			Else
				Call CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: MontaSet", 0)
				mRetorno = 2
				Exit Sub
			End If
		End With
		
		' When nothing matches, Retorno is 1 and the properties keep their current values.
		If mDset.EOF Then
			mRetorno = 1
			Exit Sub
		End If
		
		Call sMoveDados()
		
		Exit Sub
ErrorHandler: 
		Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MontaSet", 0)
		mRetorno = 2
		
	End Sub
	
	''' <summary>
	''' Runs the same query as MontaSet, but into a local recordset, and returns True when at least
	''' one row exists.
	''' </summary>
	Public Function BuscaChave() As Boolean
		
		On Error GoTo ErrorHandler
		Dim sSql As String
		Dim mRs As ADODB.Recordset
		Dim bAchou As Boolean
		
		sSql = ""
		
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
		
		'Mesmo SQL do método MontaSet
		sSql = "SELECT * FROM SAU_CONSIST_MAPA_EXAME"
		sSql = sSql & " WHERE "
		sSql = sSql & " CodEmpresa =$[" & mCodEmpresa & "]"
		sSql = sSql & " AND CodPessoa = %" & mCodPessoa
		
		With CR77Lib.oSQL
			bAchou = .CR_Traduz(sSql, False)
			If bAchou Then
				mRs = mCnx.Execute(.CR_SQLGerado, , 0)
			Else
				Call CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: BuscaChave", 0)
				' Jumping straight to ErrorHandlerExit skips setting mBuscaChave, so Salva stays
				' blocked after a translation failure.
				GoTo ErrorHandlerExit
			End If
		End With
		
		If mRs.EOF Then
			mChaveExiste = False
			BuscaChave = False
		Else
			mChaveExiste = True
			BuscaChave = True
		End If
		
		mBuscaChave = True
		
ErrorHandlerExit: 
		' Errors during cleanup are ignored. The recordset is closed only when it was assigned and
		' is still open.
		On Error Resume Next
		If Not mRs Is Nothing Then
			If mRs.State = ADODB.ObjectStateEnum.adStateOpen Then mRs.Close()
		End If
		mRs = Nothing
		Exit Function
		
ErrorHandler: 
		Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: BuscaChave", 0)
		mBuscaChave = False
		BuscaChave = False
		Resume ErrorHandlerExit
		
	End Function
	
	''' <summary>
	''' pModo 1 inserts and anything else updates. A mode that contradicts the BuscaChave result is
	''' shown as error 45 (not found) or 15 (already exists) and ends with Retorno 2.
	''' </summary>
	Public Sub Salva(ByVal pModo As Short)
		
		On Error GoTo ErrorHandler
		Dim sSql As String
		Dim iModo As Short
		Dim bAchou As Boolean
		
		sSql = ""
		
		'Indica qual tipo de operação executar
		If Not mBuscaChave Then
			Call CR77Lib.oErr.CR_ExibeErros(1024, "", 16, "Método: Salva", 1)
			mRetorno = 2
			Exit Sub
		End If
		
		If Not mChaveExiste Then
			If pModo = 1 Then
				iModo = 1
			Else
				Call CR77Lib.oErr.CR_ExibeErros(45, "", 16, "Método: Salva", 0)
				mRetorno = 2
				Exit Sub
			End If
		ElseIf pModo = 1 Then
			Call CR77Lib.oErr.CR_ExibeErros(15, "", 16, "Método: Salva", 0)
			mRetorno = 2
			Exit Sub
		End If
		
' Target of Resume from the error handler. Because building restarts from iModo, the retried
' statement is rebuilt from the current property values.
Reexecuta: 
		If iModo = 1 Then
			sSql = "INSERT INTO SAU_CONSIST_MAPA_EXAME("
			sSql = sSql & "CodEmpresa,"
			sSql = sSql & "CodPessoa,"
			sSql = sSql & "NroFilial,"
			sSql = sSql & "CodLotacao,"
			sSql = sSql & "CodCargo)"
			sSql = sSql & " VALUES ("
			sSql = sSql & "$[" & mCodEmpresa & "],"
			sSql = sSql & "%" & CStr(mCodPessoa) & ","
			sSql = sSql & "%" & CStr(mNroFilial) & ","
			sSql = sSql & "$[" & mCodlotacao & "],"
			sSql = sSql & "$[" & mCodCargo & "])"
		Else
			
			' The key columns appear only in the WHERE clause, so an update never changes the
			' company or the person.
			sSql = "UPDATE SAU_CONSIST_MAPA_EXAME SET "
			sSql = sSql & "NroFilial = %" & CStr(mNroFilial) & ","
			sSql = sSql & "CodLotacao =$[" & mCodlotacao & "],"
			sSql = sSql & "CodCargo =$[" & mCodCargo & "]"
			
			sSql = sSql & " WHERE "
			sSql = sSql & " CodEmpresa =$[" & mCodEmpresa & "]"
			sSql = sSql & " AND CodPessoa = %" & CStr(mCodPessoa)
			
		End If
		
		With CR77Lib.oSQL
			bAchou = .CR_Traduz(sSql, False)
			If bAchou Then
				mCnx.Execute(.CR_SQLGerado, , -1)
			Else
				Call CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: Salva", 0)
				mRetorno = 2
				Exit Sub
			End If
		End With
		
		mRetorno = 0
		
ErrorHandlerExit: 
		Exit Sub
		
ErrorHandler: 
		' CR_ExibeErros returns the user's choice. vbRetry loops back to Reexecuta, and any other
		' choice ends with Retorno 2.
		If CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Salva", 0) = vbRetry Then
			Resume Reexecuta
		End If
		mRetorno = 2
		Resume ErrorHandlerExit
		
	End Sub
	
	''' <summary>
	''' Copies the current row into the properties, turning nulls into 0 or an empty string. With
	''' Option Strict off, the non-string fields are converted on assignment, and a value that fails
	''' to convert goes to the handler with Retorno 2.
	''' </summary>
	Private Sub sMoveDados()
		
		On Error GoTo ErrorHandler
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
			mCodEmpresa = CStr(mDset.Fields("CodEmpresa").Value)
		End If
		If IsDBNull(mDset.Fields("CodPessoa").Value) Then
			mCodPessoa = 0
		Else
			mCodPessoa = mDset.Fields("CodPessoa").Value
		End If
		If IsDBNull(mDset.Fields("NroFilial").Value) Then
			mNroFilial = 0
		Else
			mNroFilial = mDset.Fields("NroFilial").Value
		End If
		If IsDBNull(mDset.Fields("CodLotacao").Value) Then
			mCodlotacao = ""
		Else
			mCodlotacao = mDset.Fields("CodLotacao").Value
		End If
		If IsDBNull(mDset.Fields("CodCargo").Value) Then
			mCodCargo = ""
		Else
			mCodCargo = mDset.Fields("CodCargo").Value
		End If
		
		mRetorno = 0
		Exit Sub
		
ErrorHandler: 
		Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MoveDados", 0)
		mRetorno = 2
		
	End Sub
	
	''' <summary>
	''' The WHERE clause filters on CodEmpresa alone, so every row carrying that company code
	''' matches, whatever CodPessoa holds.
	''' </summary>
	Public Sub Exclui()
		
		On Error GoTo ErrorHandler
		Dim sSql As String
		Dim bAchou As Boolean
		
		sSql = ""
		
		sSql = "DELETE FROM SAU_CONSIST_MAPA_EXAME"
		sSql = sSql & " WHERE "
		sSql = sSql & " CodEmpresa =$[" & mCodEmpresa & "]"
		
		With CR77Lib.oSQL
			bAchou = .CR_Traduz(sSql, False)
			If bAchou Then
				mCnx.Execute(.CR_SQLGerado, , -1)
			Else
				Call CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: Exclui", 0)
				mRetorno = 2
				Exit Sub
			End If
		End With
		
		mRetorno = 0
		Exit Sub
		
ErrorHandler: 
		Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Exclui", 0)
		mRetorno = 2
		
	End Sub
	
	''' <summary>
	''' Moves to the next row of the MontaSet result and reloads the properties. Retorno is 1 at the
	''' end or when MontaSet never produced a recordset.
	''' </summary>
	Public Sub LeProximo()
		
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
		Call sMoveDados()
		
	End Sub
	
	Private Sub Class_Initialize_VB6()
	End Sub
	
	''' <summary>
	''' Drops the recordset and connection references without calling Close, so the caller's
	''' connection stays open.
	''' </summary>
	Private Sub Class_Terminate_VB6()
		On Error Resume Next
		mDset = Nothing
		mCnx = Nothing
	End Sub
	Public Sub New()
		MyBase.New()
		mChaveExiste = False
		mBuscaChave = False
		mCnx = Nothing
		mDset = Nothing
		mTipoBanco = -1
		mCodEmpresa = ""
		mCodLotacaoMp = ""
		mCodCargoMp = ""
		mCodlotacao = ""
		mCodCargo = ""
		Class_Initialize_VB6()
	End Sub
	Public Overloads Sub Dispose() Implements IDisposable.Dispose
		Dispose(True)
		GC.SuppressFinalize(Me)
	End Sub
	Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
		Class_Terminate_VB6()
	End Sub
End Class
