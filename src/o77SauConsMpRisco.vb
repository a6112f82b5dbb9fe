Option Strict Off
Option Explicit On

Friend Class o77SauConsMpRisco
	Implements IDisposable
	
	Const ctObj As String = "o77SauConsMpRisco"
	
	''' <summary>
	''' Holds the outcome of the last BuscaChave query: True when a row with the current key was
	''' found. Salva reads it to decide between INSERT and UPDATE.
	''' </summary>
	Private mChaveExiste As Boolean
	''' <summary>
	''' Set to True only after BuscaChave has run its query to the end. Salva refuses to run while
	''' it is False, so BuscaChave must be called after the key properties are set and before each
	''' Salva.
	''' </summary>
	Private mBuscaChave As Boolean
	Private mCnx As ADODB.Connection
	''' <summary>
	''' Recordset opened by MontaSet and walked by LeProximo; sMoveDados copies its current row into
	''' the fields below.
	''' </summary>
	Private mDset As ADODB.Recordset
	''' <summary>
	''' Status code read through Retorno: 0 means success, 1 means no row or end of rows, 2 means an
	''' error already shown through CR_ExibeErros.
	''' </summary>
	Private mRetorno As Short
	Private mTotalSet As Boolean
	Private mOrdemSet As Short
	''' <summary>
	''' Starts at -1 in New. MontaSet and BuscaChave stop with an error while it still holds -1, so
	''' BDClasse must be set before either is called.
	''' </summary>
	Private mTipoBanco As Short
	
	''' <summary>
	''' These six fields make up the key used by every WHERE clause in MontaSet, BuscaChave and the
	''' UPDATE in Salva. sMoveDados overwrites them with the values of the row it reads.
	''' </summary>
	Private mEstacao As Short
	Private mCodEmpresa As String
	Private mCodPessoa As Integer
	Private mNroFilialMp As Short
	Private mCodLotacaoMp As String
	Private mCodCargoMp As String
	
	''' <summary>
	''' Non-key columns: written only by Salva and filled only by sMoveDados.
	''' </summary>
	Private mNroFilial As Short
	Private mCodlotacao As String
	Private mCodCargo As String
	
	Public Property Estacao As Short
		Get
			Estacao = mEstacao
		End Get
		Set(ByVal Value As Short)
			mEstacao = Value
		End Set
	End Property
	
	Public Property CodEmpresa As String
		Get
			CodEmpresa = mCodEmpresa
		End Get
		Set(ByVal Value As String)
			mCodEmpresa = Value
		End Set
	End Property
	
	Public Property CodPessoa As Integer
		Get
			CodPessoa = mCodPessoa
		End Get
		Set(ByVal Value As Integer)
			mCodPessoa = Value
		End Set
	End Property
	
	Public Property NroFilialMp As Short
		Get
			NroFilialMp = mNroFilialMp
		End Get
		Set(ByVal Value As Short)
			mNroFilialMp = Value
		End Set
	End Property
	
	Public Property CodLotacaoMp As String
		Get
			CodLotacaoMp = mCodLotacaoMp
		End Get
		Set(ByVal Value As String)
			mCodLotacaoMp = Value
		End Set
	End Property
	
	Public Property CodCargoMp As String
		Get
			CodCargoMp = mCodCargoMp
		End Get
		Set(ByVal Value As String)
			mCodCargoMp = Value
		End Set
	End Property
	
	Public Property NroFilial As Short
		Get
			NroFilial = mNroFilial
		End Get
		Set(ByVal Value As Short)
			mNroFilial = Value
		End Set
	End Property
	
	Public Property CodLotacao As String
		Get
			CodLotacao = mCodlotacao
		End Get
		Set(ByVal Value As String)
			mCodlotacao = Value
		End Set
	End Property
	
	Public Property CodCargo As String
		Get
			CodCargo = mCodCargo
		End Get
		Set(ByVal Value As String)
			mCodCargo = Value
		End Set
	End Property
	
	' ***********************************************************************************
	'   Define seção de comunicação com o BD
	' ***********************************************************************************
	Public Property BDConexao As ADODB.Connection
		Get
			BDConexao = mCnx
		End Get
		Set(ByVal Value As ADODB.Connection)
			mCnx = New ADODB.Connection
			mCnx = Value
			mTotalSet = True
		End Set
	End Property
	
	''' <summary>
	''' Read after MontaSet, Salva, Exclui or LeProximo. BuscaChave reports through its return value
	''' and leaves this value unchanged.
	''' </summary>
	Public ReadOnly Property Retorno As Short
		Get
			Retorno = mRetorno
		End Get
	End Property
	
	Public WriteOnly Property TotalSet As Boolean
		Set(ByVal Value As Boolean)
			mTotalSet = Value
		End Set
	End Property
	
	Public WriteOnly Property BDClasse As Short
		Set(ByVal Value As Short)
			mTipoBanco = Value
		End Set
	End Property
	
	Public WriteOnly Property OrdemSet As Short
		Set(ByVal Value As Short)
			mOrdemSet = Value
		End Set
	End Property
	
	''' <summary>
	''' Loads rows matching the full key into mDset and copies the first one into the fields. A
	''' caller can then step through the rest with LeProximo.
	''' </summary>
	Public Sub MontaSet()
		On Error GoTo MontaSet_Erro
		Dim lSQL As String
		Dim lResp As Short
		lSQL = ""
		If mCnx Is Nothing Then
			lResp = CR77Lib.oErr.CR_ExibeErros(1002, "", 16, "Método: MontaSet", 1)
			mRetorno = 2
			Exit Sub
		End If
		If mTipoBanco = -1 Then
			lResp = CR77Lib.oErr.CR_ExibeErros(1020, "", 16, "Método: MontaSet", 1)
			mRetorno = 2
			Exit Sub
		End If
		' Closes any recordset left open by an earlier call before a new one replaces it.
		If Not mDset Is Nothing AndAlso mDset.State = ADODB.ObjectStateEnum.adStateOpen Then mDset.Close()
		mDset = Nothing
		mDset = New ADODB.Recordset
		' Numbers get a % prefix and strings are wrapped in $[...]. These markers are left for
		' CR_Traduz, and the statement actually executed is the one it puts in CR_SQLGerado.
		lSQL = "SELECT * FROM SAU_CONSIST_MAPA_RISCO"
		lSQL = lSQL & " WHERE "
		lSQL = lSQL & " Estacao = %" & mEstacao
		lSQL = lSQL & " AND CodEmpresa =$[" & mCodEmpresa & "]"
		lSQL = lSQL & " AND CodPessoa = %" & mCodPessoa
		lSQL = lSQL & " AND NroFilialMp = %" & mNroFilialMp
		lSQL = lSQL & " AND CodLotacaoMp =$[" & mCodLotacaoMp & "]"
		lSQL = lSQL & " AND CodCargoMp =$[" & mCodCargoMp & "]"
		With CR77Lib.oSQL
			If .CR_Traduz(lSQL, False) Then
				mDset = mCnx.Execute(.CR_SQLGerado, , 0)
			Else
				lResp = CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: MontaSet", 0)
				mRetorno = 2
				Exit Sub
			End If
		End With
		
		' With no match, mRetorno becomes 1 and the fields keep whatever values they held before
		' the call.
		If mDset.EOF Then
			mRetorno = 1
			Exit Sub
		End If
		
		Call sMoveDados()
		Exit Sub
MontaSet_Erro: 
		lResp = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MontaSet", 0)
		mRetorno = 2
		Exit Sub
	End Sub
	
	'busca chaves do objeto
	Public Function BuscaChave() As Boolean
		On Error GoTo BuscaChave_Erro
		Dim lSQL As String
		Dim Rst As ADODB.Recordset
		Dim lResp As Short
		lSQL = ""
		mBuscaChave = False
		BuscaChave = False
		If mCnx Is Nothing Then
			lResp = CR77Lib.oErr.CR_ExibeErros(1002, "", 16, "Método: BuscaChave", 1)
			Exit Function
		End If
		If mTipoBanco = -1 Then
			lResp = CR77Lib.oErr.CR_ExibeErros(1020, "", 16, "Método: BuscaChave", 1)
			Exit Function
		End If
		
		lSQL = "SELECT * FROM SAU_CONSIST_MAPA_RISCO"
		lSQL = lSQL & " WHERE "
		lSQL = lSQL & " Estacao = %" & mEstacao
		lSQL = lSQL & " AND CodEmpresa =$[" & mCodEmpresa & "]"
		lSQL = lSQL & " AND CodPessoa = %" & mCodPessoa
		lSQL = lSQL & " AND NroFilialMp = %" & mNroFilialMp
		lSQL = lSQL & " AND CodLotacaoMp =$[" & mCodLotacaoMp & "]"
		lSQL = lSQL & " AND CodCargoMp =$[" & mCodCargoMp & "]"
		
		With CR77Lib.oSQL
			If .CR_Traduz(lSQL, False) Then
				Rst = mCnx.Execute(.CR_SQLGerado, , 0)
			Else
				lResp = CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: BuscaChave", 0)
				' A translation failure jumps to Sair with mBuscaChave still False, so a following
				' Salva refuses to write.
				GoTo Sair
			End If
		End With
		
		If Rst.EOF Then
			mChaveExiste = False
			BuscaChave = False
		Else
			mChaveExiste = True
			BuscaChave = True
		End If
		mBuscaChave = True
		
Sair: 
		' Cleanup shared by the normal path and the error path, which reaches it through Resume
		' Sair.
		If Not Rst Is Nothing AndAlso Rst.State = ADODB.ObjectStateEnum.adStateOpen Then Rst.Close()
		Rst = Nothing
		Exit Function
BuscaChave_Erro: 
		lResp = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: BuscaChave", 0)
		mBuscaChave = False
		BuscaChave = False
		Resume Sair
	End Function
	
	'salva objeto atual na base
	Public Sub Salva(ByVal pModo As Short)
		On Error GoTo Salva_Erro
		Dim lSQL As String
		Dim lModoSalva As Short
		Dim lResp As Short
		lSQL = ""
		If mBuscaChave = False Then
			lResp = CR77Lib.oErr.CR_ExibeErros(1024, "", 16, "Método: Salva", 1)
			mRetorno = 2
			Exit Sub
		End If
		If mChaveExiste = True Then
			If pModo = 1 Then
				lResp = CR77Lib.oErr.CR_ExibeErros(15, "", 16, "Método: Salva", 0)
				mRetorno = 2
				Exit Sub
			Else
				lModoSalva = 0
			End If
		Else
			If pModo = 1 Then
				lModoSalva = 1
			Else
				lResp = CR77Lib.oErr.CR_ExibeErros(45, "", 16, "Método: Salva", 0)
				mRetorno = 2
				Exit Sub
			End If
		End If
		
' Target of Resume in Salva_Erro. Jumping here rebuilds the statement from the current fields and
' executes it again.
Grava: 
		If lModoSalva = 1 Then
			lSQL = "INSERT INTO SAU_CONSIST_MAPA_RISCO("
			lSQL = lSQL & "Estacao,"
			lSQL = lSQL & "CodEmpresa,"
			lSQL = lSQL & "CodPessoa,"
			lSQL = lSQL & "NroFilialMp,"
			lSQL = lSQL & "CodLotacaoMp,"
			lSQL = lSQL & "CodCargoMp,"
			lSQL = lSQL & "NroFilial,"
			lSQL = lSQL & "CodLotacao,"
			lSQL = lSQL & "CodCargo)"
			lSQL = lSQL & " VALUES ("
			lSQL = lSQL & "%" & mEstacao & ","
			lSQL = lSQL & "$[" & mCodEmpresa & "],"
			lSQL = lSQL & "%" & mCodPessoa & ","
			lSQL = lSQL & "%" & mNroFilialMp & ","
			lSQL = lSQL & "$[" & mCodLotacaoMp & "],"
			lSQL = lSQL & "$[" & mCodCargoMp & "],"
			lSQL = lSQL & "%" & mNroFilial & ","
			lSQL = lSQL & "$[" & mCodlotacao & "],"
			lSQL = lSQL & "$[" & mCodCargo & "])"
		Else
			lSQL = "UPDATE SAU_CONSIST_MAPA_RISCO SET "
			' The UPDATE changes only the three non-key columns. The six key columns serve as the
			' filter, so Salva cannot change a row's key.
			lSQL = lSQL & "NroFilial = %" & mNroFilial & ","
			lSQL = lSQL & "CodLotacao =$[" & mCodlotacao & "],"
			lSQL = lSQL & "CodCargo =$[" & mCodCargo & "]"
			lSQL = lSQL & " WHERE "
			lSQL = lSQL & " Estacao = %" & mEstacao
			lSQL = lSQL & " AND CodEmpresa =$[" & mCodEmpresa & "]"
			lSQL = lSQL & " AND CodPessoa = %" & mCodPessoa
			lSQL = lSQL & " AND NroFilialMp = %" & mNroFilialMp
			lSQL = lSQL & " AND CodLotacaoMp =$[" & mCodLotacaoMp & "]"
			lSQL = lSQL & " AND CodCargoMp =$[" & mCodCargoMp & "]"
		End If
		
		With CR77Lib.oSQL
			If .CR_Traduz(lSQL, False) Then
				mCnx.Execute(.CR_SQLGerado, , -1)
			Else
				lResp = CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: Salva", 0)
				mRetorno = 2
				Exit Sub
			End If
		End With
		mRetorno = 0
		
Sair: 
		Exit Sub
Salva_Erro: 
		lResp = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Salva", 0)
		' When CR_ExibeErros returns 4, execution resumes at Grava and the write is tried again.
		' Any other answer sets mRetorno to 2 and leaves through Sair.
		If lResp = 4 Then
			Resume Grava
		End If
		mRetorno = 2
		Resume Sair
	End Sub
	
	'move dados pra memoria
	Private Sub sMoveDados()
		On Error GoTo MoveDados_Erro
		Dim lResp As Short
		If mDset Is Nothing Then
			mRetorno = 1
			Exit Sub
		End If
		If mDset.EOF Then
			mRetorno = 1
			Exit Sub
		End If
		If IsDBNull(mDset.Fields("Estacao").Value) Then
			mEstacao = 0
		Else
			mEstacao = mDset.Fields("Estacao").Value
		End If
		If IsDBNull(mDset.Fields("CodEmpresa").Value) Then
			mCodEmpresa = ""
		Else
			mCodEmpresa = mDset.Fields("CodEmpresa").Value
		End If
		If IsDBNull(mDset.Fields("CodPessoa").Value) Then
			mCodPessoa = 0
		Else
			mCodPessoa = mDset.Fields("CodPessoa").Value
		End If
		If IsDBNull(mDset.Fields("NroFilialMp").Value) Then
			mNroFilialMp = 0
		Else
			mNroFilialMp = mDset.Fields("NroFilialMp").Value
		End If
		If IsDBNull(mDset.Fields("CodLotacaoMp").Value) Then
			mCodLotacaoMp = ""
		Else
			mCodLotacaoMp = mDset.Fields("CodLotacaoMp").Value
		End If
		If IsDBNull(mDset.Fields("CodCargoMp").Value) Then
			mCodCargoMp = ""
		Else
			mCodCargoMp = mDset.Fields("CodCargoMp").Value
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
		
MoveDados_Erro: 
		lResp = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MoveDados", 0)
		mRetorno = 2
		Exit Sub
	End Sub
	
	'exclui objeto atual
	Public Sub Exclui()
		On Error GoTo Exclui_Erro
		Dim lSQL As String
		Dim lResp As Short
		' Only Estacao and CodEmpresa go into the filter, so the other four key fields do not
		' narrow the delete. There is no check on mCnx here, so a missing connection raises an
		' error that reaches Exclui_Erro and sets mRetorno to 2.
		lSQL = "DELETE FROM SAU_CONSIST_MAPA_RISCO"
		lSQL = lSQL & " WHERE "
		lSQL = lSQL & " Estacao = %" & mEstacao
		lSQL = lSQL & " AND CodEmpresa =$[" & mCodEmpresa & "]"
		With CR77Lib.oSQL
			If .CR_Traduz(lSQL, False) Then
				mCnx.Execute(.CR_SQLGerado, , -1)
			Else
				lResp = CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: Exclui", 0)
				mRetorno = 2
				Exit Sub
			End If
		End With
		mRetorno = 0
		Exit Sub
Exclui_Erro: 
		lResp = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Exclui", 0)
		mRetorno = 2
		Exit Sub
	End Sub
	
	''' <summary>
	''' Moves to the next row of the recordset opened by MontaSet and loads it. Callers loop while
	''' Retorno is 0: with three matching rows, MontaSet loads row 1, two LeProximo calls load rows
	''' 2 and 3, and the third call returns 1.
	''' </summary>
	Public Sub LeProximo()
		On Error GoTo LeProximo_Erro
		Dim lResp As Short
		If mDset Is Nothing Then
			mRetorno = 1
			Exit Sub
		End If
		' MoveNext runs before any read, so the row MontaSet already loaded is not returned a
		' second time.
		mDset.MoveNext()
		If mDset.EOF Then
			mRetorno = 1
			Exit Sub
		End If
		Call sMoveDados()
		Exit Sub
LeProximo_Erro: 
		lResp = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: LeProximo", 0)
		mRetorno = 2
	End Sub
	
	Private Sub Class_Initialize_VB6()
	End Sub
	
	''' <summary>
	''' Sets starting values. mTipoBanco is set to -1 so that data access stays blocked until
	''' BDClasse is assigned, and the string fields start empty rather than Nothing.
	''' </summary>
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
	
	''' <summary>
	''' Closes the recordset opened by MontaSet and drops the connection reference without closing
	''' the connection. Errors are ignored so that cleanup always runs to its end.
	''' </summary>
	Private Sub Class_Terminate_VB6()
		On Error Resume Next
		If Not mDset Is Nothing AndAlso mDset.State = ADODB.ObjectStateEnum.adStateOpen Then mDset.Close()
		mDset = Nothing
		mCnx = Nothing
		
	End Sub
	
	''' <summary>
	''' Runs the same cleanup as Class_Terminate_VB6, then tells the garbage collector to skip
	''' finalization for this object.
	''' </summary>
	Public Overloads Sub Dispose() Implements IDisposable.Dispose
		Dispose(True)
		GC.SuppressFinalize(Me)
	End Sub
	
	Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
		Class_Terminate_VB6()
	End Sub
End Class
