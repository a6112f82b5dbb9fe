Option Explicit On

Imports VB = Microsoft.VisualBasic

''' <summary>
''' Keeps one row of SAU_BRGDI_CALENDARIO, keyed by CodEmpresa, NroFilial, CodBrigada and
''' DataReuniao, and reports each call through Retorno. BDConexao and BDClasse must be set before
''' MontaSet or BuscaChave. Salva runs only after a BuscaChave that reached the database, and takes
''' insert or update from that lookup.
''' </summary>
Friend Class o77SauBrgCalendario
	Implements IDisposable
	
	'
	' VARIAVEIS PARA USO INTERNO DA CLASSE
	'-------------------------------------
	Const ctObj As String = "o77SauBrgCalendario"
	
	''' <summary>
	''' Both flags are set only by BuscaChave and keep their values through Salva, so a later Salva
	''' without a new BuscaChave decides from that earlier lookup.
	''' </summary>
	Dim mChaveExiste As Boolean = False
	Dim mBuscaChave As Boolean = False
	Dim mCnx As ADODB.Connection = Nothing
	Dim mDset As ADODB.Recordset = Nothing
	Dim mRetorno As Short
	Dim mTotalSet As Boolean
	Dim mOrdemSet As Short
	''' <summary>
	''' -1 marks the database type as unset; MontaSet and BuscaChave stop with error 1020 until
	''' BDClasse replaces it, while Salva and Exclui do not look at it.
	''' </summary>
	Dim mTipoBanco As Short = -1
	
	'
	' COLUNAS DA TABELA
	'------------------
	Dim mCodEmpresa As String = ""
	Dim mNroFilial As Short
	Dim mCodBrigada As String = ""
	''' <summary>
	''' Holds a date read from the table, an empty string when that column was null, or whatever a
	''' caller assigns; it is concatenated after "@" in the key filters, so its string form is what
	''' goes into the SQL text.
	''' </summary>
	Dim mDataReuniao As Object
	Dim mHoraReuniao As String = ""
	''' <summary>
	''' Salva writes NULL for this column whenever IsDate6 rejects the value, so the empty string
	''' left by a null column is saved back as NULL.
	''' </summary>
	Dim mDataReuniaoEfetiva As Object
	Dim mReuniaoRealizada As Short
	Dim mNroReuniao As Short
	Dim mDescricao As String = ""
	Dim mLocal As String = ""
	Dim mAssunto1 As String = ""
	Dim mAssunto2 As String = ""
	Dim mAssunto3 As String = ""
	Dim mAssunto4 As String = ""
	Dim mAssunto5 As String = ""
	Dim mAssunto6 As String = ""
	Dim mAssunto7 As String = ""
	Dim mAssunto8 As String = ""
	
	'
	'// PROPRIEDADES DE COLUNAS *******************************************************************
	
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
	
	Public Property DataReuniao() As Object
        Get
            DataReuniao = mDataReuniao
        End Get
		Set(ByVal Value As Object)
			mDataReuniao = Value
		End Set
    End Property
	
	Public Property HoraReuniao() As String
        Get
            HoraReuniao = mHoraReuniao
        End Get
		Set(ByVal Value As String)
			mHoraReuniao = Value
		End Set
    End Property
	
	Public Property DataReuniaoEfetiva() As Object
        Get
            DataReuniaoEfetiva = mDataReuniaoEfetiva
        End Get
		Set(ByVal Value As Object)
			mDataReuniaoEfetiva = Value
		End Set
    End Property
	
	Public Property ReuniaoRealizada() As Short
        Get
            ReuniaoRealizada = mReuniaoRealizada
        End Get
		Set(ByVal Value As Short)
			mReuniaoRealizada = Value
		End Set
    End Property
	
	Public Property NroReuniao() As Short
        Get
            NroReuniao = mNroReuniao
        End Get
		Set(ByVal Value As Short)
			mNroReuniao = Value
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
	
	''' <summary>
	''' Exposed as lLocal but read from and written to the column Local.
	''' </summary>
	Public Property lLocal() As String
        Get
            lLocal = mLocal
        End Get
		Set(ByVal Value As String)
			mLocal = Value
		End Set
    End Property
	
	Public Property Assunto1() As String
        Get
            Assunto1 = mAssunto1
        End Get
		Set(ByVal Value As String)
			mAssunto1 = Value
		End Set
    End Property
	
	Public Property Assunto2() As String
        Get
            Assunto2 = mAssunto2
        End Get
		Set(ByVal Value As String)
			mAssunto2 = Value
		End Set
    End Property
	
	Public Property Assunto3() As String
        Get
            Assunto3 = mAssunto3
        End Get
		Set(ByVal Value As String)
			mAssunto3 = Value
		End Set
    End Property
	
	Public Property Assunto4() As String
        Get
            Assunto4 = mAssunto4
        End Get
		Set(ByVal Value As String)
			mAssunto4 = Value
		End Set
    End Property
	
	Public Property Assunto5() As String
        Get
            Assunto5 = mAssunto5
        End Get
		Set(ByVal Value As String)
			mAssunto5 = Value
		End Set
    End Property
	
	Public Property Assunto6() As String
        Get
            Assunto6 = mAssunto6
        End Get
		Set(ByVal Value As String)
			mAssunto6 = Value
		End Set
    End Property
	
	Public Property Assunto7() As String
        Get
            Assunto7 = mAssunto7
        End Get
		Set(ByVal Value As String)
			mAssunto7 = Value
		End Set
    End Property
	
	Public Property Assunto8() As String
        Get
            Assunto8 = mAssunto8
        End Get
		Set(ByVal Value As String)
			mAssunto8 = Value
		End Set
    End Property
	
	'
	'// PROPRIEDADES PADRÕES **********************************************************************
	'
	
	Public WriteOnly Property BDConexao() As ADODB.Connection
        Set(ByVal Value As ADODB.Connection)
            ' The new Connection created here is replaced at once by Value, so the instance uses
            ' the caller's connection. Setting a connection also turns TotalSet on, so TotalSet =
            ' False must come after BDConexao for MontaSet to filter by DataReuniao.
            mCnx = New ADODB.Connection
            mCnx = Value
            mTotalSet = True
        End Set
    End Property

    ''' <summary>
    ''' 0 means a row was read or a command ran, 1 that no row was found or the list is exhausted,
    ''' and 2 an error already shown through CR_ExibeErros.
    ''' </summary>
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
	
	'
	'// MÉTODO PARA CARREGAR DADOS ****************************************************************
	'
	Public Sub MontaSet()
		
		' Any runtime error in this method jumps to L0, which shows it and sets Retorno 2.
		On Error GoTo L0
		
		Dim mSQL As String = ""
		Dim mvarErrNum As Short

		If mCnx Is Nothing Then
			mvarErrNum = CR77Lib.oErr.CR_ExibeErros(1002, "", 16, "Método: MontaSet", 1)
			mRetorno = 2 '// Erro no componente
			Exit Sub
		End If
		
		If mTipoBanco = - 1 Then
			mvarErrNum = CR77Lib.oErr.CR_ExibeErros(1020, "", 16, "Método: MontaSet", 1)
			mRetorno = 2 '// Erro no componente
			Exit Sub
		End If
		
		' The previous result is closed before a new one is opened, so LeProximo only walks the
		' rows of this query.
		If Not mDset Is Nothing AndAlso mDset.State = ADODB.ObjectStateEnum.adStateOpen Then mDset.Close()
		mDset = Nothing
		mDset = New ADODB.Recordset
		
		' //INICIO MONTAGEM SQL
		
		' //SELECT
		
		mSQL = "SELECT * FROM SAU_BRGDI_CALENDARIO"
		
		' //WHERE
		
		mSQL = mSQL & " WHERE "
		
		' Text values are wrapped in $[ ], numbers prefixed with % and dates with @, and the whole
		' statement passes through CR_Traduz before it runs. With CodEmpresa "01", NroFilial 3 and
		' CodBrigada "B1" the filter reads CodEmpresa =$[01] AND NroFilial = %3 AND CodBrigada
		' =$[B1].
		mSQL = mSQL & " CodEmpresa =$[" & mCodEmpresa & "]"
		mSQL = mSQL & " AND NroFilial = %" & CStr(mNroFilial)
		mSQL = mSQL & " AND CodBrigada =$[" & mCodBrigada & "]"
		' TotalSet True lists every meeting of the brigade in that branch, newest DataReuniao
		' first; False narrows the list to the meeting on mDataReuniao.
		If Not mTotalSet Then mSQL = mSQL & " AND DataReuniao = @" & mDataReuniao
		' //ORDER BY
		mSQL = mSQL & " ORDER BY DataReuniao DESC"
		
		' //FIM MONTAGEM SQL
		With CR77Lib.oSQL
			' When CR_Traduz fails the statement is not run; its message and generated text are
			' shown and Retorno becomes 2.
			If .CR_Traduz(mSQL, False) Then
				mDset = mCnx.Execute(.CR_SQLGerado, , 0)
			Else
				mvarErrNum = CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: MontaSet", 0)
				mRetorno = 2 '// Erro no componente
				Exit Sub
			End If
		End With
		
		' No row leaves every field as it was; otherwise the first row is copied into the fields
		' and sMoveDados sets Retorno.
		If mDset.EOF Then '// Não encontrou registro
			mRetorno = 1
		Else
			'// incializar as propriedades com valores retornados
			sMoveDados()
		End If
		
		Exit Sub
		
L0: 
		mvarErrNum = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MontaSet", 0)
		mRetorno = 2 '// Erro no componente
	End Sub
	
	'
	'// MÉTODO PARA BUSCAR UMA CHAVE **************************************************************
	'
	Public Function BuscaChave() As Boolean
		
		On Error GoTo L2
		
		
		Dim mSQL As String = ""
		Dim mDst As ADODB.Recordset
		Dim mvarErrNum As Short
		
		' Both results are reset first, so every early exit returns False and leaves Salva
		' refusing to run until a lookup completes.
		mBuscaChave = False
		
		BuscaChave = False
		
		If mCnx Is Nothing Then
			mvarErrNum = CR77Lib.oErr.CR_ExibeErros(1002, "", 16, "Método: BuscaChave", 1)
			Exit Function
		End If
		
		If mTipoBanco = - 1 Then
			mvarErrNum = CR77Lib.oErr.CR_ExibeErros(1020, "", 16, "Método: BuscaChave", 1)
			Exit Function
		End If
		
		' //SELECT
		
		mSQL = "SELECT * FROM SAU_BRGDI_CALENDARIO"
		
		' //WHERE
		
		mSQL = mSQL & " WHERE "
		
		mSQL = mSQL & " CodEmpresa =$[" & mCodEmpresa & "]"
		mSQL = mSQL & " AND NroFilial = %" & CStr(mNroFilial)
		mSQL = mSQL & " AND CodBrigada =$[" & mCodBrigada & "]"
		' The lookup always uses the full key including DataReuniao, whatever TotalSet holds.
		mSQL = mSQL & " AND DataReuniao = @" & mDataReuniao
		
		' //DEPURAÇÃO
		
		With CR77Lib.oSQL
			If .CR_Traduz(mSQL, False) Then
				mDst = mCnx.Execute(.CR_SQLGerado, , 0)
			Else
				mvarErrNum = CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: BuscaChave", 0)
				' A translation failure skips to the cleanup at L1 with the function False and
				' mBuscaChave still False; mChaveExiste keeps its earlier value.
				GoTo L1
            End If
		End With
		
		' //FIM DEPURAÇÃO
		If mDst.EOF Then '// Não encontrou registro
			' mChaveExiste records whether the key exists and mBuscaChave that the lookup itself
			' completed; Salva reads both.
			mChaveExiste = False
			BuscaChave = False
		Else
			mChaveExiste = True
			BuscaChave = True
		End If
		
		mBuscaChave = True
		
' Every path, the error handler included through Resume, ends here so the lookup recordset is
' closed.
L1: 
		If Not mDst Is Nothing AndAlso mDst.State = ADODB.ObjectStateEnum.adStateOpen Then mDst.Close()
		mDst = Nothing
		Exit Function
		
L2: 
		mvarErrNum = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: BuscaChave", 0)
		mBuscaChave = False
		BuscaChave = False
		Resume L1
	End Function
	
	'
	'// MÉTODO PARA SALVAR DADOS ******************************************************************
	'
	Public Sub Salva(ByVal pModo As Short)
		
		On Error GoTo L3
		
		
		Dim mSQL As String = ""
		Dim mTipoOperacao As Short
		Dim mvarErrNum As Short
		
		' Salva does not query again; it relies on the last BuscaChave, and without one that
		' completed it stops with error 1024.
		If Not mBuscaChave Then
			mvarErrNum = CR77Lib.oErr.CR_ExibeErros(1024, "", 16, "Método: Salva", 1)
			mRetorno = 2 '// Erro no componente
			Exit Sub
		End If
		
		' pModo 1 with no row inserts and any other pModo with no row stops with error 45; an
		' existing row with pModo other than 1 is updated, and pModo 1 on an existing row stops
		' with error 15. Each stop leaves Retorno 2.
		If mChaveExiste = False Then '// Não encontrou registro
			If pModo = 1 Then '// Nao existe alteracao
				mTipoOperacao = 1
			Else
				mvarErrNum = CR77Lib.oErr.CR_ExibeErros(45, "", 16, "Método: Salva", 0)
				mRetorno = 2 '// Erro no componente
				Exit Sub
			End If
		Else
			If pModo <> 1 Then '// Nao existe alteracao
				mTipoOperacao = 0
			Else
				mvarErrNum = CR77Lib.oErr.CR_ExibeErros(15, "", 16, "Método: Salva", 0)
				mRetorno = 2 '// Erro no componente
				Exit Sub
			End If
		End If
		
		' //INICIO MONTAGEM SQL
L1: 
		' Resume L1 from the handler returns here, so the statement is rebuilt from the current
		' field values and executed again.
		If mTipoOperacao = 1 Then
			
			' //INSERT
			
			mSQL = "INSERT INTO SAU_BRGDI_CALENDARIO("
			mSQL = mSQL & "CodEmpresa,"
			mSQL = mSQL & "NroFilial,"
			mSQL = mSQL & "CodBrigada,"
			mSQL = mSQL & "DataReuniao,"
			mSQL = mSQL & "HoraReuniao,"
			mSQL = mSQL & "DataReuniaoEfetiva,"
			mSQL = mSQL & "ReuniaoRealizada,"
			mSQL = mSQL & "NroReuniao,"
			mSQL = mSQL & "Descricao,"
			mSQL = mSQL & "Local,"
			mSQL = mSQL & "Assunto1,"
			mSQL = mSQL & "Assunto2,"
			mSQL = mSQL & "Assunto3,"
			mSQL = mSQL & "Assunto4,"
			mSQL = mSQL & "Assunto5,"
			mSQL = mSQL & "Assunto6,"
			mSQL = mSQL & "Assunto7,"
			mSQL = mSQL & "Assunto8)"
			
			' //VALUES
			
			mSQL = mSQL & " VALUES ("
			
			mSQL = mSQL & "$[" & mCodEmpresa & "],"
			mSQL = mSQL & "%" & CStr(mNroFilial) & ","
			mSQL = mSQL & "$[" & mCodBrigada & "],"
			' Dates that IsDate6 rejects are inserted as NULL rather than as text after @.
			If Not VBLibrary.VB6Methods.IsDate6(mDataReuniao) Then
				mSQL = mSQL & "NULL,"
			Else
				mSQL = mSQL & "@" & mDataReuniao & ","
			End If
			mSQL = mSQL & "$[" & mHoraReuniao & "],"
			If Not VBLibrary.VB6Methods.IsDate6(mDataReuniaoEfetiva) Then
				mSQL = mSQL & "NULL,"
			Else
				mSQL = mSQL & "@" & mDataReuniaoEfetiva & ","
			End If
			mSQL = mSQL & "%" & CStr(mReuniaoRealizada) & ","
			mSQL = mSQL & "%" & CStr(mNroReuniao) & ","
			mSQL = mSQL & "$[" & mDescricao & "],"
			mSQL = mSQL & "$[" & mLocal & "],"
			mSQL = mSQL & "$[" & mAssunto1 & "],"
			mSQL = mSQL & "$[" & mAssunto2 & "],"
			mSQL = mSQL & "$[" & mAssunto3 & "],"
			mSQL = mSQL & "$[" & mAssunto4 & "],"
			mSQL = mSQL & "$[" & mAssunto5 & "],"
			mSQL = mSQL & "$[" & mAssunto6 & "],"
			mSQL = mSQL & "$[" & mAssunto7 & "],"
			mSQL = mSQL & "$[" & mAssunto8 & "])"
			
		Else
			
			' //UPDATE
			
			mSQL = "UPDATE SAU_BRGDI_CALENDARIO SET "
			' The update rewrites every non-key column; the four key columns appear only in the
			' WHERE, so moving a meeting to another date takes Exclui and a new insert.
			mSQL = mSQL & "HoraReuniao =$[" & mHoraReuniao & "],"
			If Not VBLibrary.VB6Methods.IsDate6(mDataReuniaoEfetiva) Then
				mSQL = mSQL & "DataReuniaoEfetiva = NULL,"
			Else
				mSQL = mSQL & "DataReuniaoEfetiva = @" & mDataReuniaoEfetiva & ","
			End If
			mSQL = mSQL & "ReuniaoRealizada = %" & CStr(mReuniaoRealizada) & ","
			mSQL = mSQL & "NroReuniao = %" & CStr(mNroReuniao) & ","
			mSQL = mSQL & "Descricao =$[" & mDescricao & "],"
			mSQL = mSQL & "Local =$[" & mLocal & "],"
			mSQL = mSQL & "Assunto1 =$[" & mAssunto1 & "],"
			mSQL = mSQL & "Assunto2 =$[" & mAssunto2 & "],"
			mSQL = mSQL & "Assunto3 =$[" & mAssunto3 & "],"
			mSQL = mSQL & "Assunto4 =$[" & mAssunto4 & "],"
			mSQL = mSQL & "Assunto5 =$[" & mAssunto5 & "],"
			mSQL = mSQL & "Assunto6 =$[" & mAssunto6 & "],"
			mSQL = mSQL & "Assunto7 =$[" & mAssunto7 & "],"
			mSQL = mSQL & "Assunto8 =$[" & mAssunto8 & "]"
			
			' //WHERE
			
			mSQL = mSQL & " WHERE "
			
			mSQL = mSQL & " CodEmpresa =$[" & mCodEmpresa & "]"
			mSQL = mSQL & " AND NroFilial = %" & CStr(mNroFilial)
			mSQL = mSQL & " AND CodBrigada =$[" & mCodBrigada & "]"
			' Here DataReuniao goes after "@" without the IsDate6 check that the insert applies.
			mSQL = mSQL & " AND DataReuniao = @" & mDataReuniao
			
		End If
		
		' //FIM MONTAGEM
		With CR77Lib.oSQL
			
			If .CR_Traduz(mSQL, False) Then
				mCnx.Execute(.CR_SQLGerado)
			Else
				mvarErrNum = CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: Salva", 0)
				mRetorno = 2 '// Erro no componente
				Exit Sub
			End If
		End With
		
		' Retorno 0 is set only after the statement ran without error; the lookup flags are left
		' unchanged.
		mRetorno = 0
L2: 
		Exit Sub
		
L3: 
		' CR_ExibeErros shows the error; when it returns 4 the save is retried from L1, and any
		' other result ends it with Retorno 2.
		If CShort(CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Salva", 0)) = 4 Then
			Resume L1
		End If
		
		mRetorno = 2 '// Erro no componente
		Resume L2
	End Sub
	
	'
	'// MÉTODO PARA CARREGAR ATRIBUTOS DAS PROPRIEDADES *******************************************
	'
	Private Sub sMoveDados()
		
		' Null columns become "" for text and dates and 0 for numbers, so DataReuniao and
		' DataReuniaoEfetiva may hold a string instead of a date. Fields are copied in order, so
		' an error part-way, such as a NroReuniao too large for CShort, leaves the earlier fields
		' from the new row, the later ones from before, and Retorno 2.
		On Error GoTo L0
		
		Dim mvarErrNum As Short
		
		If mDset Is Nothing Then
			mRetorno = 1
			Exit Sub
		End If
		
		If mDset.EOF Then '// Não encontrou registro
			mRetorno = 1
			Exit Sub
		End If
		
		If IsDBNull(mDset.Fields("CodEmpresa").Value) Then
			mCodEmpresa = ""
		Else
			mCodEmpresa = CStr(mDset.Fields("CodEmpresa").Value)
		End If
		
		If IsDBNull(mDset.Fields("NroFilial").Value) Then
			mNroFilial = 0
		Else
			mNroFilial = CShort(mDset.Fields("NroFilial").Value)
		End If
		
		If IsDBNull(mDset.Fields("CodBrigada").Value) Then
			mCodBrigada = ""
		Else
			mCodBrigada = CStr(mDset.Fields("CodBrigada").Value)
		End If
		
		If IsDBNull(mDset.Fields("DataReuniao").Value) Then
			mDataReuniao = ""
		Else
			mDataReuniao = mDset.Fields("DataReuniao").Value
		End If
		
		If IsDBNull(mDset.Fields("HoraReuniao").Value) Then
			mHoraReuniao = ""
		Else
			mHoraReuniao = CStr(mDset.Fields("HoraReuniao").Value)
		End If
		
		If IsDBNull(mDset.Fields("DataReuniaoEfetiva").Value) Then
			mDataReuniaoEfetiva = ""
		Else
			mDataReuniaoEfetiva = mDset.Fields("DataReuniaoEfetiva").Value
		End If
		
		If IsDBNull(mDset.Fields("ReuniaoRealizada").Value) Then
			mReuniaoRealizada = 0
		Else
			mReuniaoRealizada = CShort(mDset.Fields("ReuniaoRealizada").Value)
		End If
		
		If IsDBNull(mDset.Fields("NroReuniao").Value) Then
			mNroReuniao = 0
		Else
			mNroReuniao = CShort(mDset.Fields("NroReuniao").Value)
		End If
		
		If IsDBNull(mDset.Fields("Descricao").Value) Then
			mDescricao = ""
		Else
			mDescricao = CStr(mDset.Fields("Descricao").Value)
		End If
		
		If IsDBNull(mDset.Fields("Local").Value) Then
			mLocal = ""
		Else
			mLocal = CStr(mDset.Fields("Local").Value)
		End If
		
		If IsDBNull(mDset.Fields("Assunto1").Value) Then
			mAssunto1 = ""
		Else
			mAssunto1 = CStr(mDset.Fields("Assunto1").Value)
		End If
		
		If IsDBNull(mDset.Fields("Assunto2").Value) Then
			mAssunto2 = ""
		Else
			mAssunto2 = CStr(mDset.Fields("Assunto2").Value)
		End If
		
		If IsDBNull(mDset.Fields("Assunto3").Value) Then
			mAssunto3 = ""
		Else
			mAssunto3 = CStr(mDset.Fields("Assunto3").Value)
		End If
		
		If IsDBNull(mDset.Fields("Assunto4").Value) Then
			mAssunto4 = ""
		Else
			mAssunto4 = CStr(mDset.Fields("Assunto4").Value)
		End If
		
		If IsDBNull(mDset.Fields("Assunto5").Value) Then
			mAssunto5 = ""
		Else
			mAssunto5 = CStr(mDset.Fields("Assunto5").Value)
		End If
		
		If IsDBNull(mDset.Fields("Assunto6").Value) Then
			mAssunto6 = ""
		Else
			mAssunto6 = CStr(mDset.Fields("Assunto6").Value)
		End If
		
		If IsDBNull(mDset.Fields("Assunto7").Value) Then
			mAssunto7 = ""
		Else
			mAssunto7 = CStr(mDset.Fields("Assunto7").Value)
		End If
		
		If IsDBNull(mDset.Fields("Assunto8").Value) Then
			mAssunto8 = ""
		Else
			mAssunto8 = CStr(mDset.Fields("Assunto8").Value)
		End If
		
		mRetorno = 0
		
		Exit Sub
		
L0: 
		mvarErrNum = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MoveDados", 0)
		mRetorno = 2 '// Erro no componente
	End Sub
	
	'
	'// MÉTODO PARA EXCLUIR REGISTROS *************************************************************
	'
	Public Sub Exclui()
		
		' There is no connection or lookup check; a missing connection raises a runtime error
		' caught at L0. The delete matches the full key, and a key with no row still ends with
		' Retorno 0.
		On Error GoTo L0
		
		Dim mSQL As String = ""
		Dim mvarErrNum As Short
		' //DELETE
		
		mSQL = "DELETE FROM SAU_BRGDI_CALENDARIO"
		
		' //WHERE
		
		mSQL = mSQL & " WHERE "
		
		mSQL = mSQL & " CodEmpresa =$[" & mCodEmpresa & "]"
		mSQL = mSQL & " AND NroFilial = %" & CStr(mNroFilial)
		mSQL = mSQL & " AND CodBrigada =$[" & mCodBrigada & "]"
		mSQL = mSQL & " AND DataReuniao = @" & mDataReuniao
		
		With CR77Lib.oSQL
			If .CR_Traduz(mSQL, False) Then
				mCnx.Execute(.CR_SQLGerado)
			Else
				mvarErrNum = CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: Exclui", 0)
				mRetorno = 2 '// Erro no componente
				Exit Sub
			End If
		End With
		
		' //FIM MONTAGEM SQL
		
		mRetorno = 0
		Exit Sub
		
L0: 
		mvarErrNum = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Exclui", 0)
		mRetorno = 2 '// Erro no componente
	End Sub
	
	'
	'// MÉTODO PARA LEITURA DO RECORDSET **********************************************************
	'
	Public Sub LeProximo()
		
		' Errors here are skipped rather than shown; moving past the last row raises an error that
		' is ignored, and the EOF test then gives Retorno 1 with the fields still holding the last
		' row.
		On Error Resume Next
		
		If mDset Is Nothing Then
			mRetorno = 1
			Exit Sub
		End If
		
		mDset.MoveNext()
		
		If mDset.EOF Then '// Não encontrou registro
			mRetorno = 1
			Exit Sub
		End If
		
		' //incializar as propriedades com valores retornados
		sMoveDados()
		
	End Sub
	
    Private Sub Class_Initialize_VB6()
    End Sub
	
    ''' <summary>
    ''' Errors are skipped, so Close on a recordset that is Nothing or already closed stops nothing;
    ''' the connection is only dereferenced, never closed, so it stays with whoever passed it to
    ''' BDConexao.
    ''' </summary>
    Private Sub Class_Terminate_VB6()
        ' //fechar conexão ao banco de dados
        '---------------------------------
        On Error Resume Next
        mDset.Close()
        mDset = Nothing

        mCnx = Nothing
        ' //FIM fechar conexão ao banco de dados
    End Sub

    ''' <summary>
    ''' Field initializers have already set the defaults, mTipoBanco -1 included, before
    ''' Class_Initialize_VB6 runs.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        Class_Initialize_VB6()
    End Sub
    ''' <summary>
    ''' Both Dispose overloads end in Class_Terminate_VB6, and the disposing flag changes nothing.
    ''' </summary>
    Public Overloads Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        System.GC.SuppressFinalize(Me)
    End Sub
    Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
        Class_Terminate_VB6()
    End Sub
End Class
