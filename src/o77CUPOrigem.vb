' Reads and writes rows of the SAU_CUP_ORIGEM table through an ADO connection supplied by the
' caller, holding one row's Codigo, Descricao and Habilitado in fields. Each statement is built
' with % and $[...] markers, passed through CR77Lib.oSQL.CR_Traduz, and only the generated text is
' executed; failures are shown through CR77Lib.oErr.CR_ExibeErros. Callers set BDConexao and
' BDClasse first. They then call MontaSet followed by repeated LeProximo to walk rows, or
' BuscaChave followed by Salva to insert or update, with Exclui deleting by Codigo. MontaSet,
' LeProximo, Salva and Exclui report through Retorno: 0 for success or a loaded row, 1 when no row
' is available, 2 after an error.
Option Strict Off
Option Explicit On

Friend Class o77CUPOrigem
	Implements IDisposable
	
	Private Const ctObj As String = "o77CUPOrigem"
	
	''' <summary>
	''' mChaveExiste records whether the last BuscaChave found a row for mCodigo. mBuscaChave
	''' becomes True only when that query ran to completion, and Salva refuses to run until it is
	''' True.
	''' </summary>
	Private mChaveExiste As Boolean = False
	Private mBuscaChave As Boolean = False
	
	Private mCnx As ADODB.Connection = Nothing
	Private mDset As ADODB.Recordset = Nothing
	
	Private mRetorno As Short
	''' <summary>
	''' When False, MontaSet adds a Codigo filter and returns at most the rows matching mCodigo.
	''' </summary>
	Private mTotalSet As Boolean
	Private mOrdemSet As Short
	''' <summary>
	''' While this stays at -1, MontaSet and BuscaChave stop with error 1020. Salva and Exclui do
	''' not check it.
	''' </summary>
	Private mTipoBanco As Short = -1 'nao definido
	
	''' <summary>
	''' When True, MontaSet keeps only rows whose habilitado is 0.
	''' </summary>
	Private mAtivo As Boolean
	
	Private mCodigo As Short
	Private mDescricao As String = ""
	Private mHabilitado As Short
	
	Public Property Codigo() As Short
		Get
			Codigo = mCodigo
		End Get
		Set(ByVal Value As Short)
			mCodigo = Value
		End Set
	End Property

    Public Property Descricao() As String
        Get
            Descricao = mDescricao
        End Get
        Set(ByVal Value As String)
            mDescricao = Value
        End Set
    End Property

	Public Property Habilitado() As Short
		Get
			Habilitado = mHabilitado
		End Get
		Set(ByVal Value As Short)
			mHabilitado = Value
		End Set
	End Property
	
	Public WriteOnly Property BDConexao() As ADODB.Connection
		Set(ByVal Value As ADODB.Connection)
			' The new Connection is replaced at once by the caller's object. Setting the
			' connection also sets mTotalSet to True, so TotalSet = False must be assigned after
			' BDConexao if MontaSet is to filter by Codigo.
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
	
	Public WriteOnly Property Ativo() As Boolean
		Set(ByVal Value As Boolean)
			mAtivo = Value
		End Set
	End Property
	
	Public Sub MontaSet()
		On Error GoTo L0
		Dim sSql As String = ""
		
		If mCnx Is Nothing Then
			Call CR77Lib.oErr.CR_ExibeErros(1002, "", 16, "Método: MontaSet", 1)
			mRetorno = 2
			Exit Sub
		End If
		
		If mTipoBanco = -1 Then 'nao definido
			Call CR77Lib.oErr.CR_ExibeErros(1020, "", 16, "Método: MontaSet", 1)
			mRetorno = 2
			Exit Sub
		End If
		
		' Closes the previous result so that repeated MontaSet calls do not leave it open.
		If Not mDset Is Nothing Then
			If mDset.State = ADODB.ObjectStateEnum.adStateOpen Then mDset.Close()
		End If
		mDset = Nothing
		
		' This Recordset is replaced by the one that Execute returns.
		mDset = New ADODB.Recordset
		
		sSql = "SELECT * FROM SAU_CUP_ORIGEM"
		
		' Filters combine this way: with Ativo True, TotalSet False and Codigo 5 the text is
		' SELECT * FROM SAU_CUP_ORIGEM WHERE habilitado =%0  and Codigo = %5. With Ativo False it
		' ends WHERE Codigo = %5. With TotalSet True no Codigo clause is added.
		If mAtivo Then
			sSql = sSql & " WHERE habilitado =%0 "
		End If
		
		If Not mTotalSet Then
			If mAtivo Then
				sSql = sSql & " and Codigo = %" & CStr(mCodigo)
			Else
				sSql = sSql & " WHERE Codigo = %" & CStr(mCodigo)
			End If
		End If
		
		' If translation fails, its message and the generated text are shown and Retorno is set to
		' 2.
		With CR77Lib.oSQL
			If .CR_Traduz(sSql, False) Then
				mDset = mCnx.Execute(.CR_SQLGerado,  , 0)
			Else
				Call CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: MontaSet", 0)
				mRetorno = 2
				Exit Sub
			End If
		End With
		
		' An empty result sets Retorno to 1 and leaves the property fields holding their previous
		' values.
		If mDset.EOF Then
			mRetorno = 1
			Exit Sub
		End If
		
		Call sMoveDados()
		Exit Sub
		
L0: 
		Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MontaSet", 0)
		mRetorno = 2
	End Sub
	
	''' <summary>
	''' Returns whether a row with the current Codigo exists and stores the answer in mChaveExiste
	''' for Salva. mBuscaChave is cleared first, so any early exit leaves Salva blocked.
	''' </summary>
	Public Function BuscaChave() As Boolean
		On Error GoTo L2
		Dim sSql As String = ""
		mBuscaChave = False
		BuscaChave = False
		
		If mCnx Is Nothing Then
			Call CR77Lib.oErr.CR_ExibeErros(1002, "", 16, "Método: BuscaChave", 1)
			Exit Function
		End If
		
		If mTipoBanco = -1 Then 'nao definido
			Call CR77Lib.oErr.CR_ExibeErros(1020, "", 16, "Método: BuscaChave", 1)
			Exit Function
		End If
		
		sSql = "SELECT * FROM SAU_CUP_ORIGEM"
		
		sSql = sSql & " WHERE "
		sSql = sSql & " Codigo = %" & CStr(mCodigo)
		
		Dim rdoRS As ADODB.Recordset
		With CR77Lib.oSQL
			If .CR_Traduz(sSql, False) Then
				rdoRS = mCnx.Execute(.CR_SQLGerado,  , 0)
			Else
				Call CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: BuscaChave", 0)
				' Jumps to cleanup with rdoRS unset, so the function returns False and mBuscaChave
				' stays False.
				GoTo L1
			End If
		End With
		
		If rdoRS.EOF Then
			mChaveExiste = False
			BuscaChave = False
		Else
			mChaveExiste = True
			BuscaChave = True
		End If
		' This is reached only after the query ran, which is what lets Salva rely on mChaveExiste.
		mBuscaChave = True
L1: 
		If Not rdoRS Is Nothing Then
			If rdoRS.State = ADODB.ObjectStateEnum.adStateOpen Then rdoRS.Close()
		End If
		rdoRS = Nothing
		
		Exit Function
		
L2: 
		Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: BuscaChave", 0)
		mBuscaChave = False
		BuscaChave = False
		' After the error is shown, execution resumes at L1 so that an open recordset is still
		' closed before returning False.
		Resume L1
	End Function
	
	''' <summary>
	''' pModo 1 requests an insert and any other value an update, and the request must agree with
	''' the last BuscaChave. Inserting an existing key gives error 15 and updating a missing key
	''' gives error 45, both with Retorno 2. mBuscaChave is not cleared here, so a later Salva
	''' reuses the same existence result.
	''' </summary>
	Public Sub Salva(ByVal pModo As Short)
		On Error GoTo L3
		Dim sSql As String = ""
		Dim bAdd As Short
		
		If Not mBuscaChave Then
			Call CR77Lib.oErr.CR_ExibeErros(1024, "", 16, "Método: Salva", 1)
			mRetorno = 2
			Exit Sub
		End If
		
		'aqui faço a verificação do bAdd conforme o estado do classe e o pModo indicado
		If Not mChaveExiste Then
			'verifica se pediu alterar mas nao existe a chave
			If pModo <> 1 Then 'nao existe a chave mas pediu alterar
				Call CR77Lib.oErr.CR_ExibeErros(45, "", 16, "Método: Salva", 0)
				mRetorno = 2
				Exit Sub
			Else
				bAdd = 1
			End If
		Else
			'verifica se pediu incluir mas existe a chave
			If pModo = 1 Then
				Call CR77Lib.oErr.CR_ExibeErros(15, "", 16, "Método: Salva", 0)
				mRetorno = 2
				Exit Sub
			Else
				bAdd = 0
			End If
		End If
		
L1: 
		If bAdd = 1 Then
			sSql = "INSERT INTO SAU_CUP_ORIGEM("
			sSql = sSql & "Codigo,"
			sSql = sSql & "Descricao,"
			sSql = sSql & "Habilitado)"
			sSql = sSql & " VALUES ("
			sSql = sSql & "%" & CStr(mCodigo) & ","
			' For example, Codigo 3, Descricao X and Habilitado 0 give VALUES (%3,$[X],%0).
			sSql = sSql & "$[" & mDescricao & "],"
			sSql = sSql & "%" & CStr(mHabilitado) & ")"
		Else
			sSql = "UPDATE SAU_CUP_ORIGEM SET "
			sSql = sSql & "Descricao =$[" & mDescricao & "],"
			sSql = sSql & "Habilitado = %" & CStr(mHabilitado)
			
			sSql = sSql & " WHERE "
			sSql = sSql & " Codigo = %" & CStr(mCodigo)
		End If
		
		With CR77Lib.oSQL
			If .CR_Traduz(sSql, False) Then
				mCnx.Execute(.CR_SQLGerado,  , ADODB.ExecuteOptionEnum.adOptionUnspecified)
			Else
				Call CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: Salva", 0)
				mRetorno = 2
				Exit Sub
			End If
		End With
		
		mRetorno = 0
L2: 
		Exit Sub
		
L3: 
		' When CR_ExibeErros returns 4, bAdd becomes 0 and execution resumes at L1. The retry
		' therefore builds and runs the UPDATE form, even if the first attempt was an insert. Any
		' other return sets Retorno to 2.
		If CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Salva", 0) = 4 Then
			bAdd = False
			Resume L1
		End If
		mRetorno = 2
		Resume L2
	End Sub
	
	''' <summary>
	''' Copies the current row into the fields, turning NULL into 0 or an empty string. Fields are
	''' assigned in order, so an error such as a value outside the Short range in CShort can leave
	''' earlier fields updated and later ones not, with Retorno 2.
	''' </summary>
	Private Sub sMoveDados()
		On Error GoTo L0
		
		If mDset Is Nothing Then
			mRetorno = 1
			Exit Sub
		End If
		
		If mDset.EOF Then
			mRetorno = 1
			Exit Sub
		End If
		
		If VBLibrary.VB6VariantMethods.IsNull6(mDset.Fields("Codigo").Value) Then
			mCodigo = 0
		Else
			mCodigo = CShort(mDset.Fields("Codigo").Value)
		End If
		If VBLibrary.VB6VariantMethods.IsNull6(mDset.Fields("Descricao").Value) Then
			mDescricao = ""
		Else
			mDescricao = CStr(mDset.Fields("Descricao").Value)
		End If
		If VBLibrary.VB6VariantMethods.IsNull6(mDset.Fields("Habilitado").Value) Then
			mHabilitado = 0
		Else
			mHabilitado = CShort(mDset.Fields("Habilitado").Value)
		End If
		
		mRetorno = 0
		Exit Sub
		
L0: 
		Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MoveDados", 0)
		mRetorno = 2
		
	End Sub
	
	''' <summary>
	''' Deletes by the current Codigo without checking mCnx or mTipoBanco. A Nothing connection
	''' raises a runtime error, which the handler at L0 turns into Retorno 2. mChaveExiste is left
	''' unchanged.
	''' </summary>
	Public Sub Exclui()
		On Error GoTo L0
		Dim sSql As String = ""
		
		sSql = "DELETE FROM SAU_CUP_ORIGEM"
		
		sSql = sSql & " WHERE "
		sSql = sSql & " Codigo = %" & CStr(mCodigo)
		
		With CR77Lib.oSQL
			If .CR_Traduz(sSql, False) Then
				mCnx.Execute(.CR_SQLGerado,  , ADODB.ExecuteOptionEnum.adOptionUnspecified)
			Else
				Call CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: Exclui", 0)
				mRetorno = 2
				Exit Sub
			End If
		End With
		
		mRetorno = 0
		
		Exit Sub
		
L0: 
		Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Exclui", 0)
		mRetorno = 2
	End Sub
	
	Public Sub LeProximo()
		' Errors are suppressed, so a failing MoveNext still falls through to the EOF check.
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
	Public Sub New()
		MyBase.New()
		Class_Initialize_VB6()
	End Sub
	
	''' <summary>
	''' An open recordset is closed and the references are dropped; Close is never called on the connection here.
	''' </summary>
	Private Sub Class_Terminate_VB6()
		On Error Resume Next
		
		If Not mDset Is Nothing Then
			If mDset.State = ADODB.ObjectStateEnum.adStateOpen Then mDset.Close()
		End If
		mDset = Nothing
		mCnx = Nothing
	End Sub
	Protected Overrides Sub Finalize()
		Class_Terminate_VB6()
		MyBase.Finalize()
	End Sub
	
#Region " IDisposable Support "
	
	''' <summary>
	''' The disposing flag is ignored, and the same cleanup as Finalize runs. Dispose() then
	''' suppresses finalization, so the collector does not repeat that cleanup.
	''' </summary>
	Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
		Class_Terminate_VB6()
	End Sub
	
	Public Overloads Sub Dispose() Implements IDisposable.Dispose
		Dispose(True)
		System.GC.SuppressFinalize(Me)
	End Sub
#End Region
	
End Class
