''' <summary>
''' Reads and writes SAU_CAD_ATIV_CIPA rows, keyed by company code and activity code, through the
''' ADO connection set in BDConexao, and reports results through Retorno (0 success, 1 no row, 2
''' error). Each statement is written with $[...] and % markers, passed to CR77Lib.oSQL.CR_Traduz,
''' and executed from CR_SQLGerado only when that succeeds. MontaSet loads the first matching row
''' through sMoveDados, and LeProximo moves through the rest. Salva depends on flags left by
''' BuscaChave, so the key must be set and BuscaChave called before Salva. BDClasse must be set
''' before MontaSet or BuscaChave, because New leaves it at -1.
''' </summary>
Friend Class o77SauCadAtivCipa
	Implements IDisposable

    Private Const ctObj As String = "o77SauCadAtivCipa"

    ''' <summary>
    ''' True when the last BuscaChave found a row for the key; Salva uses it to choose between
    ''' INSERT and UPDATE.
    ''' </summary>
    Private mChaveExiste As Boolean
	''' <summary>
	''' True only after BuscaChave completed its query. Salva refuses to run, with error 1024, while
	''' it is False.
	''' </summary>
	Private mBuscaChave As Boolean
	Private mCnx As ADODB.Connection
	Private mDset As ADODB.Recordset
	Private mRetorno As Short
	''' <summary>
	''' When True, MontaSet returns every activity of the company instead of one. Assigning
	''' BDConexao sets it True, so TotalSet False must be set after the connection for a single-row
	''' lookup.
	''' </summary>
	Private mTotalSet As Boolean
	Private mOrdemSet As Short
	''' <summary>
	''' A value of -1 means not set; MontaSet and BuscaChave stop with error 1020 while it holds
	''' that value.
	''' </summary>
	Private mTipoBanco As Short
	
	Private msccCodEmpresa As String
	Public Property CodEmpresa() As String
		Get
            CodEmpresa = msccCodEmpresa
        End Get
        Set(ByVal Value As String)
            msccCodEmpresa = Value
        End Set
    End Property
    Private msccCodAtividade As Short
	Public Property CodAtividade() As Short
		Get
            CodAtividade = msccCodAtividade
        End Get
        Set(ByVal Value As Short)
            msccCodAtividade = Value
        End Set
    End Property
    Private msccNomeAtividade As String
	Public Property NomeAtividade() As String
		Get
            NomeAtividade = msccNomeAtividade
        End Get
        Set(ByVal Value As String)
            msccNomeAtividade = Value
        End Set
    End Property
    Private msccHabilitado As Short
	Public Property Habilitado() As Short
		Get
            Habilitado = msccHabilitado
        End Get
        Set(ByVal Value As Short)
            msccHabilitado = Value
        End Set
    End Property

    Public Property BDConexao() As ADODB.Connection
        Get
            BDConexao = mCnx
        End Get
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
	''' Opens the recordset for CodEmpresa and loads its first row. Retorno is 1 when nothing
	''' matches, and 2 on a missing connection, an unset BDClasse, a failed translation or a query
	''' error.
	''' </summary>
	Sub MontaSet()
		Dim lsSql As String
		
		On Error GoTo L_CR_ERRO
		
		lsSql = ""
		If mCnx Is Nothing Then
			CR77Lib.oErr.CR_ExibeErros(1002, "", 16, "Método: MontaSet", 1)
			mRetorno = 2
			Exit Sub
		End If
		
		If mTipoBanco = -1 Then
			CR77Lib.oErr.CR_ExibeErros(1020, "", 16, "Método: MontaSet", 1)
			mRetorno = 2
			Exit Sub
		End If
		
		'UPGRADE_NOTE: O objeto mDset não pode ser destruído. Clique aqui para obter mais informações.
		mDset = Nothing
		'UPGRADE_WARNING: Objeto mDset pode precisar ser definido com "New". Clique aqui para obter mais informações.
		mDset = New ADODB.Recordset
		lsSql = "SELECT * FROM SAU_CAD_ATIV_CIPA"
		lsSql = lsSql & " WHERE "
		' Text values sit inside $[...] and numbers follow %. They reach the database only after
		' CR_Traduz produces CR_SQLGerado.
		lsSql = lsSql & " sccCodEmpresa =$[" & msccCodEmpresa & "]"
		If Not mTotalSet Then
			lsSql = lsSql & " AND sccCodAtividade = %" & msccCodAtividade
		Else
            lsSql = lsSql & " ORDER BY sccCodAtividade"
        End If
        With CR77Lib.oSQL
            If Not .CR_Traduz(lsSql) Then
                CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: MontaSet", 0)
                mRetorno = 2
                Exit Sub
            End If
            'UPGRADE_WARNING: O objeto mDset pode ter que ser definido com (Set). Clique aqui para obter mais informações.
            mDset = mCnx.Execute(.CR_SQLGerado)
        End With
        ' On an empty result the properties keep their previous values.
        If mDset.EOF Then
			mRetorno = 1
			Exit Sub
		End If
		sMoveDados()
		
L_Final: 
		Exit Sub
		
L_CR_ERRO: 
		CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MontaSet", 0)
		mRetorno = 2
	End Sub
	
	''' <summary>
	''' Returns True when a row with the current CodEmpresa and CodAtividade exists. mBuscaChave
	''' ends True only when the query actually ran, so a missing connection, an unset BDClasse, a
	''' failed translation or an error leaves Salva blocked.
	''' </summary>
	Function BuscaChave() As Boolean
		Dim lsSql As String
		Dim ltDSet As ADODB.Recordset
		
		On Error GoTo L_CR_ERRO
		
		mBuscaChave = False
		BuscaChave = False
		
		lsSql = ""
		If mCnx Is Nothing Then
			CR77Lib.oErr.CR_ExibeErros(1002, "", 16, "Método: BuscaChave", 1)
			Exit Function
		End If
		
		If mTipoBanco = -1 Then
			CR77Lib.oErr.CR_ExibeErros(1020, "", 16, "Método: BuscaChave", 1)
			Exit Function
		End If
		lsSql = "SELECT * FROM SAU_CAD_ATIV_CIPA"
		lsSql = lsSql & " WHERE "
		lsSql = lsSql & " sccCodEmpresa =$[" & msccCodEmpresa & "]"
		lsSql = lsSql & " AND sccCodAtividade = %" & msccCodAtividade
		
		With CR77Lib.oSQL
            If Not .CR_Traduz(lsSql) Then
                CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: BuscaChave", 0)
                GoTo L_Final
            End If
            'UPGRADE_WARNING: O objeto ltDSet pode ter que ser definido com (Set). Clique aqui para obter mais informações.
            ltDSet = mCnx.Execute(.CR_SQLGerado)
        End With
        If ltDSet.EOF() Then
            mChaveExiste = False
            BuscaChave = False
        Else
            mChaveExiste = True
            BuscaChave = True
        End If

        mBuscaChave = True
		
L_Final: 
		'UPGRADE_NOTE: O objeto ltDSet não pode ser destruído. Clique aqui para obter mais informações.
		If Not ltDSet Is Nothing AndAlso ltDSet.State = ADODB.ObjectStateEnum.adStateOpen Then ltDSet.Close()
		ltDSet = Nothing
		Exit Function
		
L_CR_ERRO: 
		CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: BuscaChave", 0)
		mBuscaChave = False
		BuscaChave = False
		Resume L_Final
	End Function
	
	''' <summary>
	''' pModo 1 inserts; any other value updates. The choice uses the flags from the latest
	''' BuscaChave rather than a fresh lookup, so BuscaChave must run after the key properties are
	''' set. Error 45 is shown when updating a key that was not found, and 15 when inserting one
	''' that was.
	''' </summary>
	Sub Salva(ByVal pModo As Short)
		Dim lsSql As String
		Dim liInc As Short
		
		On Error GoTo L_CR_ERRO
		
		lsSql = ""
		If Not mBuscaChave Then
			CR77Lib.oErr.CR_ExibeErros(1024, "", 16, "Método: Salva", 1)
			mRetorno = 2
			GoTo L_Final
		End If
		If Not mChaveExiste Then
			If pModo = 1 Then
				liInc = 1
			Else
				CR77Lib.oErr.CR_ExibeErros(45, "", 16, "Método: Salva", 0)
				mRetorno = 2
				GoTo L_Final
			End If
		Else
			If pModo <> 1 Then
				liInc = 0
			Else
				CR77Lib.oErr.CR_ExibeErros(15, "", 16, "Método: Salva", 0)
				mRetorno = 2
				GoTo L_Final
			End If
		End If
		
		
L_Salva: 
		If liInc = 1 Then
			lsSql = "INSERT INTO SAU_CAD_ATIV_CIPA("
			lsSql = lsSql & "sccCodEmpresa,"
			lsSql = lsSql & "sccCodAtividade,"
			lsSql = lsSql & "sccNomeAtividade,"
			lsSql = lsSql & "sccHabilitado)"
			lsSql = lsSql & " VALUES ("
			lsSql = lsSql & "$[" & msccCodEmpresa & "],"
			lsSql = lsSql & "%" & msccCodAtividade & ","
			' The company code and activity name use text markers; the activity code and
			' Habilitado use numeric ones.
			lsSql = lsSql & "$[" & msccNomeAtividade & "],"
			lsSql = lsSql & "%" & msccHabilitado & ")"
		Else
			' The key columns appear only in the WHERE clause, so an update cannot change the key.
			lsSql = "UPDATE SAU_CAD_ATIV_CIPA SET "
			lsSql = lsSql & "sccNomeAtividade =$[" & msccNomeAtividade & "],"
			lsSql = lsSql & "sccHabilitado = %" & msccHabilitado
			lsSql = lsSql & " WHERE "
			lsSql = lsSql & " sccCodEmpresa =$[" & msccCodEmpresa & "]"
			lsSql = lsSql & " AND sccCodAtividade = %" & msccCodAtividade
			
		End If
		With CR77Lib.oSQL
            If Not .CR_Traduz(lsSql) Then
                CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: Salva", 0)
                mRetorno = 2
                Exit Sub
            End If
            mCnx.Execute(.CR_SQLGerado, , -1)
        End With
        mRetorno = 0
		
L_Final: 
		Exit Sub
		
L_CR_ERRO: 
		' When the error display returns 4, control goes back to L_Salva, where the same statement
		' is rebuilt and executed again with liInc already decided. Any other answer ends with
		' Retorno 2.
		If CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Salva", 0) = 4 Then
			Resume L_Salva
		End If
		mRetorno = 2
		Resume L_Final
	End Sub
	
	''' <summary>
	''' Copies the current row into the fields, replacing Null with empty text or 0. Retorno is 1
	''' when there is no recordset or it is at EOF.
	''' </summary>
	Private Sub sMoveDados()

		On Error GoTo L_CR_ERRO
		If mDset Is Nothing Then
			mRetorno = 1
			Exit Sub
		End If
		
		If mDset.EOF Then
			mRetorno = 1
			Exit Sub
		End If
		
		If IsDBNull(mDset.Fields.Item("sccCodEmpresa").Value) Then
			msccCodEmpresa = ""
		Else
            msccCodEmpresa = mDset.Fields.Item("sccCodEmpresa").Value
        End If
        If IsDBNull(mDset.Fields.Item("sccCodAtividade").Value) Then
            msccCodAtividade = 0
        Else
            msccCodAtividade = mDset.Fields.Item("sccCodAtividade").Value
        End If
        If IsDBNull(mDset.Fields.Item("sccNomeAtividade").Value) Then
            msccNomeAtividade = ""
        Else
            msccNomeAtividade = mDset.Fields.Item("sccNomeAtividade").Value
        End If
        If IsDBNull(mDset.Fields.Item("sccHabilitado").Value) Then
            msccHabilitado = 0
        Else
            msccHabilitado = mDset.Fields.Item("sccHabilitado").Value
        End If
        mRetorno = 0

L_Final: 
		Exit Sub
		
L_CR_ERRO: 
		CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MoveDados", 0)
		mRetorno = 2
	End Sub
	
	''' <summary>
	''' Deletes the row for the current key without first checking that it exists or that a
	''' connection is set. A missing connection raises and ends with Retorno 2.
	''' </summary>
	Sub Exclui()
		Dim lsSql As String
		
		On Error GoTo L_CR_ERRO
		
L_Exclui: 
		lsSql = "DELETE FROM SAU_CAD_ATIV_CIPA"
		lsSql = lsSql & " WHERE "
		lsSql = lsSql & " sccCodEmpresa =$[" & msccCodEmpresa & "]"
		lsSql = lsSql & " AND sccCodAtividade = %" & msccCodAtividade
		
		With CR77Lib.oSQL
            If Not .CR_Traduz(lsSql) Then
                CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: Exclui", 0)
                mRetorno = 2
                Exit Sub
            End If
            mCnx.Execute(.CR_SQLGerado, , -1)
        End With
        mRetorno = 0
		Exit Sub
		
L_CR_ERRO: 
		CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Exclui", 0)
		mRetorno = 2
	End Sub
	
	''' <summary>
	''' Moves to the next row of the MontaSet result and loads it. Errors are ignored, and Retorno
	''' is 1 at the end or when MontaSet never ran.
	''' </summary>
	Sub LeProximo()
		
		On Error Resume Next
		If mDset Is Nothing Then
			mRetorno = 1
			Exit Sub
        End If
        'UPGRADE_WARNING: O objeto mDset.MoveNext Método pode ter porções de comportamento tendenciosas. Clique aqui para obter mais informações.
        mDset.MoveNext()
        If mDset.EOF Then
            mRetorno = 1
        Else
            sMoveDados()
        End If
    End Sub

    Private Sub Class_Initialize_VB6()
    End Sub

    ''' <summary>
    ''' Only drops the references; neither the recordset nor the connection is closed here, so the
    ''' caller remains responsible for the connection it assigned.
    ''' </summary>
    Private Sub Class_Terminate_VB6()
        On Error Resume Next
        'UPGRADE_NOTE: O objeto mDset não pode ser destruído. Clique aqui para obter mais informações.
        mDset = Nothing
		'UPGRADE_NOTE: O objeto mCnx não pode ser destruído. Clique aqui para obter mais informações.
		mCnx = Nothing
		
	End Sub
	
	Sub New()
        mChaveExiste = False
        mBuscaChave = False
        mCnx = Nothing
        mDset = Nothing
        ' Marks the database type as unset until BDClasse is assigned.
        mTipoBanco = -1
		
        msccCodEmpresa = ""
        msccNomeAtividade = ""
		Class_Initialize_VB6()
	End Sub

    Public Overloads Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        System.GC.SuppressFinalize(Me)
    End Sub

    Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
        Class_Terminate_VB6()
    End Sub
End Class
