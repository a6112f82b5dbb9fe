Option Strict Off
Option Explicit On
''' <summary>
''' Reads, inserts, updates and deletes rows of SAU_BRGDI_PRESENCA, holding one row at a time in the
''' key and Presenca fields. A caller sets BDConexao and BDClasse and fills the key properties. To
''' walk matching rows, it then calls MontaSet and LeProximo; to write a row, it calls BuscaChave
''' and then Salva. Every statement is built as text with marker prefixes and passed to
''' CR77Lib.oSQL.CR_Traduz, and its generated text runs on the shared connection only when that
''' returns True. MontaSet, LeProximo, Salva and Exclui report through Retorno as 0 for success, 1
''' for no row and 2 for error.
''' </summary>
Friend Class o77SauBrgPresenca
	
	Implements System.IDisposable
	'// TABELA: SAU_BRGDI_PRESENCA
	' --------- Definição de constantes para a classe
	Private Const ctObj As String = "o77SauBrgPresenca"
	' ---------- Variáveis de comunicação com o cliente
	Private mChaveExiste As Boolean
	''' <summary>
	''' True only after BuscaChave has run its query to the end. Salva refuses to write while it is
	''' False, and mChaveExiste is trusted only when it is True.
	''' </summary>
	Private mBuscaChave As Boolean
	Private mCnx As ADODB.Connection
	''' <summary>
	''' Recordset opened by MontaSet and kept open so LeProximo can step through it. It is closed
	''' and replaced on each MontaSet and closed on Dispose.
	''' </summary>
	Private mDset As ADODB.Recordset
	''' <summary>
	''' Result of the last MontaSet, LeProximo, Salva or Exclui: 0 when a row was loaded or the
	''' statement ran, 1 when no row is left, and 2 on error.
	''' </summary>
	Private mRetorno As Short
	Private mTotalSet As Boolean
	Private mOrdemSet As Short
	' --------- Tipo de banco de dados usado
	Private mTipoBanco As Short
	' --------- Propriedades da Classe
    Private mCodEmpresa As String
    Private mNroFilial As Short
    Private mCodBrigada As String
    ''' <summary>
    ''' Held as Object so it can carry a date from the recordset or an empty string. sMoveDados
    ''' stores "" for a null column, and Salva then inserts NULL for it.
    ''' </summary>
    Private mDataReuniao As Object
    Private mNroReuniao As Short
    Private mCodPessoa As Integer
    Private mPresenca As Short
	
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
	Public Property NroReuniao() As Short
		Get
			NroReuniao = mNroReuniao
		End Get
		Set(ByVal Value As Short)
			mNroReuniao = Value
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
	Public Property Presenca() As Short
		Get
			Presenca = mPresenca
		End Get
		Set(ByVal Value As Short)
			mPresenca = Value
		End Set
	End Property
	' --------- Propriedades da Classe
	
	
	Public WriteOnly Property BDConexao() As ADODB.Connection
		Set(ByVal Value As ADODB.Connection)
			mCnx = New ADODB.Connection
			mCnx = Value
			mTotalSet = True
		End Set
	End Property
	
	' ------- Propriedades de comunicação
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
	
	''' <summary>
	''' Must be set before MontaSet or BuscaChave, which refuse to run while the value is still the
	''' -1 set in New.
	''' </summary>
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
	''' Selects on the full key and loads the first row into the properties through sMoveDados. The
	''' recordset stays open so LeProximo can continue from it, and Retorno is 1 when nothing
	''' matched.
	''' </summary>
	Public Sub MontaSet()
		'// Finalidade: Montar Select de pesquisa conforme parâmetros
		'// Parâmetros: nenhum
		'// Retorno...: nenhum
		
		On Error GoTo ErrorHandler
		
		Dim sSQL As String
		
		sSQL = ""
		
		' --------- Verifica se há conexão com o BD
		
		If mCnx Is Nothing Then
            Call oErr.CR_ExibeErros(1002, "", 16, "Método: MontaSet", 1)
            mRetorno = 2
            Exit Sub
		End If
		
		' --------- Verifica se foi informado o Tipo de Banco de Dados
		If mTipoBanco = -1 Then
            Call oErr.CR_ExibeErros(1020, "", 16, "Método: MontaSet", 1)
            mRetorno = 2
            Exit Sub
		End If
		
		' ------- Destroi oDSet se já houver aberto
		If Not mDset Is Nothing AndAlso mDset.State = ADODB.ObjectStateEnum.adStateOpen Then mDset.Close()
		mDset = Nothing
		mDset = New ADODB.Recordset
		
		sSQL = "SELECT * FROM SAU_BRGDI_PRESENCA"
		sSQL = sSQL & " WHERE "
		sSQL = sSQL & " CodEmpresa =$[" & mCodEmpresa & "]"
		' Key values are concatenated as text behind prefixes that CR_Traduz processes; for
		' NroFilial 3 this line adds " AND NroFilial = %3".
		sSQL = sSQL & " AND NroFilial = %" & CStr(mNroFilial)
		sSQL = sSQL & " AND CodBrigada =$[" & mCodBrigada & "]"
		sSQL = sSQL & " AND DataReuniao = @" & mDataReuniao
		sSQL = sSQL & " AND NroReuniao = %" & CStr(mNroReuniao)
		sSQL = sSQL & " AND CodPessoa = %" & CStr(mCodPessoa)
		
		With CR77Lib.oSQL
			' Only the text produced by CR_Traduz is executed. When translation fails, its message
			' and generated text are shown together and Retorno becomes 2.
			If .CR_Traduz(sSQL, False) = True Then
                mDset = mCnx.Execute(.CR_SQLGerado, , 0)
			Else
                Dim sLib As String
                sLib = .CR_MsgErro & vbNewLine & .CR_SQLGerado
                Call oErr.CR_ExibeErros(1019, sLib, 16, "Método: MontaSet", 0)
                mRetorno = 2
                Exit Sub
			End If
		End With
		
		' An empty result is not treated as an error: Retorno becomes 1 and the properties keep
		' their current values.
		If mDset.EOF Then
            mRetorno = 1
            Exit Sub
		End If
		
		sMoveDados()
		
		' ---------- Sucesso
		
		Exit Sub
		
ErrorHandler: 
        Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MontaSet", 0)
		mRetorno = 2
		Exit Sub
	End Sub
	
	''' <summary>
	''' Answers whether a row with the current key exists and records that in mChaveExiste for
	''' Salva. It neither loads the row nor touches Retorno, so callers read its Boolean result.
	''' </summary>
	Public Function BuscaChave() As Boolean
		'// Finalidade: Verifica existencia de chave do Modulo
		'// Parâmetros: Se já possuir a chave carregada
		'// Retorno...: True -> Achou ---- False -> Nao Achou
		
		On Error GoTo ErrorHandler
		
		Dim sSQL As String
		
		' --------- Limpa Memória
		sSQL = ""
		
		' Both flags are cleared first, so any early exit below leaves Salva blocked.
		mBuscaChave = False
		BuscaChave = False
		
		' --------- Verifica se há conexão com o BD
		If mCnx Is Nothing Then
            Call oErr.CR_ExibeErros(1002, "", 16, "Método: BuscaChave", 1)
            Exit Function
		End If
		
		' --------- Verifica se foi informado o Tipo de Banco de Dados
		If mTipoBanco = -1 Then
            Call oErr.CR_ExibeErros(1020, "", 16, "Método: BuscaChave", 1)
            Exit Function
		End If
		
		sSQL = "SELECT * FROM SAU_BRGDI_PRESENCA"
		sSQL = sSQL & " WHERE "
		sSQL = sSQL & " CodEmpresa =$[" & mCodEmpresa & "]"
		sSQL = sSQL & " AND NroFilial = %" & CStr(mNroFilial)
		sSQL = sSQL & " AND CodBrigada =$[" & mCodBrigada & "]"
		sSQL = sSQL & " AND DataReuniao = @" & mDataReuniao
		sSQL = sSQL & " AND NroReuniao = %" & CStr(mNroReuniao)
		sSQL = sSQL & " AND CodPessoa = %" & CStr(mCodPessoa)
		
		Dim oDSet As ADODB.Recordset
		With CR77Lib.oSQL
			If .CR_Traduz(sSQL, False) = True Then
                oDSet = mCnx.Execute(.CR_SQLGerado, , 0)
			Else
                Dim sLib As String
                sLib = .CR_MsgErro & vbNewLine & .CR_SQLGerado
                Call oErr.CR_ExibeErros(1019, sLib, 16, "Método: BuscaChave", 0)
                ' Jumps to the cleanup with mBuscaChave still False.
                GoTo SaiFuncao
			End If
		End With
		
		If oDSet.EOF Then
            mChaveExiste = False
            BuscaChave = False
        Else
            mChaveExiste = True
            BuscaChave = True
        End If
		
		mBuscaChave = True
		
SaiFuncao: 
		' Reached on success, after a failed translation and, through Resume, after an error, so
		' the temporary recordset is closed on each path even if it was never assigned.
		If Not oDSet Is Nothing AndAlso oDSet.State = ADODB.ObjectStateEnum.adStateOpen Then oDSet.Close()
		oDSet = Nothing
		' --------- Sucesso
		
		Exit Function
		
ErrorHandler: 
        Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: BuscaChave", 0)
		mBuscaChave = False
		BuscaChave = False
		Resume SaiFuncao
	End Function
	
	''' <summary>
	''' Chooses insert or update from pModo together with the last BuscaChave result. No row with
	''' pModo 1 inserts, and an existing row with any other pModo updates; the two mismatches report
	''' an error and set Retorno to 2. For example, pModo 2 after BuscaChave found the row gives
	''' iModoTrabalho 0 and an UPDATE of Presenca alone. Nothing here refreshes mChaveExiste, so
	''' BuscaChave should run again before another Salva on the same key.
	''' </summary>
	Public Sub Salva(ByVal pModo As Short)
		'// Finalidade: Salva um registro na tabela
		'// Parâmetros: Modo (1 - Inclusao / 2 - Alteração)
		'// Retorno...: Se retornar 2, é erro
		
		On Error GoTo ErrorHandler
		
		'Declaração de variánveis
		Dim sSQL As String
		Dim iModoTrabalho As Short
		
		sSQL = ""
		
		' --------- Verifica se já foi feito busca de chave
		If mBuscaChave = False Then
            ' Erro 1024 - Não foi feito o Buscachave
            Call oErr.CR_ExibeErros(1024, "", 16, "Método: Salva", 1)
            mRetorno = 2
            Return
		End If
		
		' ---------- Novo Registro -> 1
		' --------- Verifica se já existe a chave
		If mChaveExiste = False Then
			If pModo = 1 Then
				iModoTrabalho = 1
			Else
                ' Erro 45 -> Chave Nao Cadastrada
                Call oErr.CR_ExibeErros(45, "", 16, "Método: Salva", 0)
                mRetorno = 2
                Exit Sub
			End If
		Else
			If pModo <> 1 Then
				iModoTrabalho = 0
			Else
                Call oErr.CR_ExibeErros(15, "", 16, "Método: Salva", 0)
                mRetorno = 2
                Exit Sub
			End If
		End If
		
' The error handler resumes at this label to rebuild and rerun the statement when CR_ExibeErros
' returns 4.
MontaTexto:
		' Montagem do texto sql de insert
        If iModoTrabalho = 1 Then
            sSQL = "INSERT INTO SAU_BRGDI_PRESENCA("
            sSQL = sSQL & "CodEmpresa,"
            sSQL = sSQL & "NroFilial,"
            sSQL = sSQL & "CodBrigada,"
            sSQL = sSQL & "DataReuniao,"
            sSQL = sSQL & "NroReuniao,"
            sSQL = sSQL & "CodPessoa,"
            sSQL = sSQL & "Presenca)"
            sSQL = sSQL & " VALUES ("
            sSQL = sSQL & "$[" & mCodEmpresa & "],"
            sSQL = sSQL & "%" & CStr(mNroFilial) & ","
            sSQL = sSQL & "$[" & mCodBrigada & "],"
            ' Trim works on the string form of the Object. An empty value, as sMoveDados sets for
            ' a null column, is inserted as NULL.
            If Trim(mDataReuniao) = "" Then
                sSQL = sSQL & "NULL,"
            Else
                sSQL = sSQL & "@" & mDataReuniao & ","
            End If
            sSQL = sSQL & "%" & CStr(mNroReuniao) & ","
            sSQL = sSQL & "%" & CStr(mCodPessoa) & ","
            sSQL = sSQL & "%" & CStr(mPresenca) & ")"
        Else
            ' The update changes only Presenca and uses the key columns as the filter, so changing
            ' a key property targets a different row rather than renaming one.
            sSQL = "UPDATE SAU_BRGDI_PRESENCA SET "
            sSQL = sSQL & "Presenca = %" & CStr(mPresenca)
            sSQL = sSQL & " WHERE "
            sSQL = sSQL & " CodEmpresa =$[" & mCodEmpresa & "]"
            sSQL = sSQL & " AND NroFilial = %" & CStr(mNroFilial)
            sSQL = sSQL & " AND CodBrigada =$[" & mCodBrigada & "]"
            sSQL = sSQL & " AND DataReuniao = @" & mDataReuniao
            sSQL = sSQL & " AND NroReuniao = %" & CStr(mNroReuniao)
            sSQL = sSQL & " AND CodPessoa = %" & CStr(mCodPessoa)
		End If
		
		With CR77Lib.oSQL
			If .CR_Traduz(sSQL, False) = True Then
				mCnx.Execute(.CR_SQLGerado)
			Else
                Dim sLib As String
                sLib = .CR_MsgErro & vbNewLine & .CR_SQLGerado
                Call oErr.CR_ExibeErros(1019, sLib, 16, "Método: Salva", 0)
                mRetorno = 2
                Exit Sub
			End If
		End With
		
		mRetorno = 0
        
SaiMetodo:
		' --------- Sucesso
		
		Exit Sub
		
ErrorHandler:
		' The return value of CR_ExibeErros decides the path: 4 retries from MontaTexto, while
		' anything else sets Retorno to 2 and leaves.
		If CShort(oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Salva", 0)) = 4 Then
			Resume MontaTexto
		End If
        mRetorno = 2
		Resume SaiMetodo
	End Sub
	
	''' <summary>
	''' Copies the current recordset row into the fields, replacing each null column with "" or 0 so
	''' the properties never hold DBNull. Sets Retorno to 0 when a row is loaded and 1 when there is
	''' no current row.
	''' </summary>
	Private Sub sMoveDados()
		'// Finalidade: Retorna um registro para a classe
		'// Parâmetros: Nenhum
		'// Retorno...: Nenhum
		
		On Error GoTo ErrorHandler
		
		If mDset Is Nothing Then
			' ----- EOF forçado
			mRetorno = 1
			Exit Sub
		End If
		
		If mDset.EOF Then
			mRetorno = 1
			Exit Sub
		End If
		
		' ------ Carrega os dados do earquivo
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
        If IsDBNull(mDset.Fields("NroReuniao").Value) Then
            mNroReuniao = 0
        Else
            mNroReuniao = CShort(mDset.Fields("NroReuniao").Value)
        End If
        If IsDBNull(mDset.Fields("CodPessoa").Value) Then
            mCodPessoa = 0
        Else
            mCodPessoa = CInt(mDset.Fields("CodPessoa").Value)
        End If
        If IsDBNull(mDset.Fields("Presenca").Value) Then
            mPresenca = 0
        Else
            mPresenca = CShort(mDset.Fields("Presenca").Value)
        End If
		
		' ------ Sucesso
		mRetorno = 0
		
		Exit Sub
		
ErrorHandler: 
        Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MoveDados", 0)
		mRetorno = 2
	End Sub
	
	''' <summary>
	''' Deletes through the same translate-then-execute path as Salva and sets Retorno to 0 or 2.
	''' There is no connection check first, so a missing connection is reported through the error
	''' handler.
	''' </summary>
	Public Sub Exclui()
		'// Finalidade: Apaga um registro na tabela
		'// Parâmetros: Nenhum
		'// Retorno...: Se retornar 2, é erro
		
		On Error GoTo ErrorHandler
		
		Dim sSQL As String
		sSQL = "DELETE FROM SAU_BRGDI_PRESENCA"
		sSQL = sSQL & " WHERE "
        sSQL = sSQL & " CodEmpresa =$[" & mCodEmpresa & "]"
        sSQL = sSQL & " AND NroFilial = %" & CStr(mNroFilial)
        sSQL = sSQL & " AND CodBrigada =$[" & mCodBrigada & "]"
        sSQL = sSQL & " AND DataReuniao = @" & mDataReuniao
        sSQL = sSQL & " AND NroReuniao = %" & CStr(mNroReuniao)
        With CR77Lib.oSQL
            If .CR_Traduz(sSQL, False) = True Then
                mCnx.Execute(.CR_SQLGerado)
            Else
                Dim sLib As String
                sLib = .CR_MsgErro & vbNewLine & .CR_SQLGerado
                Call oErr.CR_ExibeErros(1019, sLib, 16, "Método: Exclui", 0)
                mRetorno = 2
                Exit Sub
            End If
        End With
		
		' ----- Sucesso
		mRetorno = 0
		
		Exit Sub
		
ErrorHandler: 
        Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Exclui", 0)
		mRetorno = 2
	End Sub
	
	''' <summary>
	''' Advances the recordset left open by MontaSet and loads the new row. Retorno 1 means the end
	''' was reached or MontaSet was never called. On Error Resume Next passes over failures, so
	''' Retorno can keep an earlier value.
	''' </summary>
	Public Sub LeProximo()
		'// Finalidade: Ler próximo registro da classe
		'// Parâmetros: Nenhum
		'// Retorno...: Nenhum
		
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
    ''' Closes any open recordset and drops both references. The connection object is only released
    ''' here, not closed.
    ''' </summary>
    Private Sub Class_Terminate_VB6()

        On Error Resume Next

        If Not mDset Is Nothing AndAlso mDset.State = ADODB.ObjectStateEnum.adStateOpen Then mDset.Close()
        mDset = Nothing
        mCnx = Nothing

    End Sub
    ''' <summary>
    ''' -1 marks the database type as unset, which MontaSet and BuscaChave check for.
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
        Class_Initialize_VB6()
    End Sub
    ''' <summary>
    ''' Both Dispose overloads end in Class_Terminate_VB6, whatever the disposing flag, closing any
    ''' recordset MontaSet left open.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        Class_Terminate_VB6()
    End Sub
		
End Class
