' Reads and writes rows of the SAU_CIPA_REUNIAO_ORD table through an ADODB connection, keeping one
' private field per column behind a property. Each operation builds SQL text with $[ ], @ and %
' markers around values, passes it to oSQL.CR_Traduz, and runs the generated text on the caller's
' connection; failures are shown through oErr.CR_ExibeErros. Callers set BDConexao and BDClasse
' first, then the key properties CodEmpresa, CodCIPA and DataReuniao. MontaSet and LeProximo fill
' the properties row by row from a held recordset, while Salva needs a prior BuscaChave to choose
' between insert and update. The outcome is read afterwards from Retorno, where 0 means success, 1
' no row and 2 failure.
Option Strict Off
Option Explicit On

Imports ADODB
Friend Class o77SauCipaReuniaoOrd
    Implements System.IDisposable
    '
    ' Declarações
    Private Const ctObj As String = "o77SauCipaReuniaoOrd"
    ''' <summary>
    ''' Result of the last successful BuscaChave; Salva uses it to refuse inserting a key that
    ''' exists or updating one that does not.
    ''' </summary>
    Private mChaveExiste As Boolean = False
    ''' <summary>
    ''' Becomes True only after BuscaChave ran its query without error; Salva stops with error 1024
    ''' while it is False.
    ''' </summary>
    Private mBuscaChave As Boolean = False
    ''' <summary>
    ''' Connection supplied by the caller through BDConexao; every query in the class runs on it.
    ''' </summary>
    Private mCnx As ADODB.Connection = Nothing
    ''' <summary>
    ''' Recordset from the last MontaSet; LeProximo advances it and sMoveDados copies its current
    ''' row into the fields.
    ''' </summary>
    Private mDset As ADODB.Recordset = Nothing
    ''' <summary>
    ''' Status exposed through Retorno: 0 success, 1 no row or end of set, 2 failure.
    ''' </summary>
    Private mRetorno As Short
    ''' <summary>
    ''' Chooses in MontaSet between a filter on the single meeting date in DataReuniao (False) and
    ''' all dates for the company and CIPA ordered by date (True).
    ''' </summary>
    Private mTotalSet As Boolean
    Private mOrdemSet As Short
    ''' <summary>
    ''' -1 means BDClasse was never set; MontaSet and BuscaChave stop with error 1020 while it stays
    ''' -1.
    ''' </summary>
    Private mTipoBanco As Short = -1
    '
    ' Declarações das colunas
    Private mcroCodEmpresa As String = ""
    Private mcroCodCIPA As String = ""
    ''' <summary>
    ''' Declared Object so it can hold the date returned by the recordset or an empty string when
    ''' the column is null; it is concatenated as text after the @ marker in every key filter.
    ''' </summary>
    Private mcroDataReuniao As Object
    Private mcroHoraReuniao As String = ""
    Private mcroNroReuniao As Short
    Private mcroDescricao As String = ""
    Private mcroLocal As String = ""
    Private mcroAssunto1 As String = ""
    Private mcroAssunto2 As String = ""
    Private mcroAssunto3 As String = ""
    Private mcroAssunto4 As String = ""
    Private mcroAssunto5 As String = ""
    Private mcroAssunto6 As String = ""
    Private mcroAssunto7 As String = ""
    Private mcroAssunto8 As String = ""
    ''' <summary>
    ''' Same Object handling as the meeting date; Salva writes NULL when it is blank on insert or
    ''' not a date on update.
    ''' </summary>
    Private mcroDataReuniaoEfetiva As Object
    ''' <summary>
    ''' Numeric flag; MontaSet with pListaSomenteRealizadas keeps only rows where this column equals
    ''' 1.
    ''' </summary>
    Private mcroReuniaoRealizada As Short
    '
    ' Atribuição de valores
    Public Property CodEmpresa() As String
        Get
            CodEmpresa = mcroCodEmpresa
        End Get
        Set(ByVal Value As String)
            mcroCodEmpresa = Value
        End Set
    End Property
    '
    Public Property CodCIPA() As String
        Get
            CodCIPA = mcroCodCIPA
        End Get
        Set(ByVal Value As String)
            mcroCodCIPA = Value
        End Set
    End Property
    '
    Public Property DataReuniao() As Object
        Get
            DataReuniao = mcroDataReuniao
        End Get
        Set(ByVal Value As Object)
            mcroDataReuniao = Value
        End Set
    End Property
    '
    Public Property HoraReuniao() As String
        Get
            HoraReuniao = mcroHoraReuniao
        End Get
        Set(ByVal Value As String)
            mcroHoraReuniao = Value
        End Set
    End Property
    '
    Public Property NroReuniao() As Short
        Get
            NroReuniao = mcroNroReuniao
        End Get
        Set(ByVal Value As Short)
            mcroNroReuniao = Value
        End Set
    End Property
    '
    Public Property Descricao() As String
        Get
            Descricao = mcroDescricao
        End Get
        Set(ByVal Value As String)
            mcroDescricao = Value
        End Set
    End Property
    '
    Public Property Local2() As String
        Get
            ' Exposed as Local2 but backed by the croLocal column.
            Local2 = mcroLocal
        End Get
        Set(ByVal Value As String)
            mcroLocal = Value
        End Set
    End Property
    '
    Public Property Assunto1() As String
        Get
            Assunto1 = mcroAssunto1
        End Get
        Set(ByVal Value As String)
            mcroAssunto1 = Value
        End Set
    End Property
    '
    Public Property Assunto2() As String
        Get
            Assunto2 = mcroAssunto2
        End Get
        Set(ByVal Value As String)
            mcroAssunto2 = Value
        End Set
    End Property
    '
    Public Property Assunto3() As String
        Get
            Assunto3 = mcroAssunto3
        End Get
        Set(ByVal Value As String)
            mcroAssunto3 = Value
        End Set
    End Property
    '
    Public Property Assunto4() As String
        Get
            Assunto4 = mcroAssunto4
        End Get
        Set(ByVal Value As String)
            mcroAssunto4 = Value
        End Set
    End Property
    '
    Public Property Assunto5() As String
        Get
            Assunto5 = mcroAssunto5
        End Get
        Set(ByVal Value As String)
            mcroAssunto5 = Value
        End Set
    End Property
    '
    Public Property Assunto6() As String
        Get
            Assunto6 = mcroAssunto6
        End Get
        Set(ByVal Value As String)
            mcroAssunto6 = Value
        End Set
    End Property
    '
    Public Property Assunto7() As String
        Get
            Assunto7 = mcroAssunto7
        End Get
        Set(ByVal Value As String)
            mcroAssunto7 = Value
        End Set
    End Property
    '
    Public Property Assunto8() As String
        Get
            Assunto8 = mcroAssunto8
        End Get
        Set(ByVal Value As String)
            mcroAssunto8 = Value
        End Set
    End Property
    '
    Public Property DataReuniaoEfetiva() As Object
        Get
            DataReuniaoEfetiva = mcroDataReuniaoEfetiva
        End Get
        Set(ByVal Value As Object)
            mcroDataReuniaoEfetiva = Value
        End Set
    End Property
    '
    Public Property ReuniaoRealizada() As Short
        Get
            ReuniaoRealizada = mcroReuniaoRealizada
        End Get
        Set(ByVal Value As Short)
            mcroReuniaoRealizada = Value
        End Set
    End Property
    '
    ' Conexão
    Public Property BDConexao() As ADODB.Connection
        Get
            BDConexao = mCnx
        End Get
        Set(ByVal Value As ADODB.Connection)
            ' The new Connection is replaced at once by the caller's instance, and mTotalSet is
            ' forced to True, so TotalSet = False must be assigned after BDConexao for MontaSet to
            ' filter by one date.
            mCnx = New ADODB.Connection
            mCnx = Value
            ' considera que se iniciou pela conexão, então já tem todos os campos
            mTotalSet = True
        End Set
    End Property
    ''' <summary>
    ''' Set by MontaSet, Salva, Exclui, sMoveDados and LeProximo; BuscaChave leaves it untouched and
    ''' reports only through its return value.
    ''' </summary>
    ReadOnly Property Retorno() As Short
        Get
            Retorno = mRetorno
        End Get
    End Property
    ''' <summary>
    ''' Assign False after BDConexao to make MontaSet select only the row for DataReuniao.
    ''' </summary>
    WriteOnly Property TotalSet() As Boolean
        Set(ByVal Value As Boolean)
            mTotalSet = Value
        End Set
    End Property
    WriteOnly Property BDClasse() As Short
        Set(ByVal Value As Short)
            '0 = Access/ >1 = SQLServer
            mTipoBanco = Value
        End Set
    End Property
    WriteOnly Property OrdemSet() As Short
        Set(ByVal Value As Short)
            mOrdemSet = Value
        End Set
    End Property
    '
    ' Monta Set
    Public Sub MontaSet(ByVal pListaSomenteRealizadas As Boolean)
        ' Opens a recordset for the current CodEmpresa and CodCIPA and loads its first row into
        ' the properties; later rows come from LeProximo. With mTotalSet True, all meetings of
        ' that company and CIPA come back ordered by date; with False, only the one on
        ' DataReuniao.
        On Error GoTo Mensagem_Erro
        Dim LSQL As String = ""
        '
        If mCnx Is Nothing Then
            ' The return value of the message call is discarded; mRetorno is forced to 2 so the
            ' caller sees a failure.
            mRetorno = oErr.CR_ExibeErros(1002, "", 16, "Método: MontaSet", 1)
            mRetorno = 2
            Exit Sub
        End If
        '
        If mTipoBanco = -1 Then
            mRetorno = oErr.CR_ExibeErros(1020, "", 16, "Método: MontaSet", 1)
            mRetorno = 2
            Exit Sub
        End If
        '
        ' Monta um novo set de dados.
        mDset = Nothing
        ' A fresh recordset replaces the previous one, so LeProximo afterwards walks this new set.
        mDset = New ADODB.Recordset
        '
        ' Monta a clausula (SELECT) com o conteudo que foi preenchido
        LSQL = "SELECT * FROM SAU_CIPA_REUNIAO_ORD"
        LSQL = LSQL & " WHERE "
        ' $[ ] wraps text, @ precedes dates and % precedes numbers; oSQL.CR_Traduz turns these
        ' markers into the SQL actually sent, exposed as CR_SQLGerado.
        LSQL = LSQL & " croCodEmpresa =$[" & mcroCodEmpresa & "]"
        LSQL = LSQL & " AND croCodCIPA =$[" & mcroCodCIPA & "]"
        If pListaSomenteRealizadas Then
            ' Literal 1 after the % marker, so only rows flagged as held are kept.
            LSQL = LSQL & " AND croReuniaoRealizada = %1 "
        End If
        '
        If mTotalSet = False Then
            ' This branch has no ORDER BY; the result depends entirely on DataReuniao having been
            ' set before the call.
            LSQL = LSQL & " AND croDataReuniao = @" & mcroDataReuniao
        Else
            LSQL = LSQL & " ORDER BY croDataReuniao"
        End If
        '
        ' Executa a instrução SQL
        With oSQL
            'traduz instrução SQL
            If .CR_Traduz(LSQL, False) = True Then
                ' Execute with options 0 returns the recordset that sMoveDados and LeProximo read.
                mDset = mCnx.Execute(.CR_SQLGerado, , 0)
            Else
                mRetorno = oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: MontaSet", 0)
                mRetorno = 2
                Exit Sub
            End If
        End With
        '
        If mDset.EOF Then
            mRetorno = 1
        Else
            Call sMoveDados()
        End If
        '
        Exit Sub
Mensagem_Erro:
        ' Runtime errors anywhere above land here and end with Retorno 2.
        mRetorno = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MontaSet", 0)
        mRetorno = 2
    End Sub
    '
    ' Busca Chave
    Public Function BuscaChave() As Boolean
        ' Checks whether a row exists for CodEmpresa, CodCIPA and DataReuniao, stores the answer
        ' in mChaveExiste and returns it; mBuscaChave turns True only when the query actually ran,
        ' which is what Salva requires.
        On Error GoTo Mensagem_Erro
        Dim LSQL As String
        '
        ' inicializa
        mBuscaChave = False
        ' Both flags are cleared first so that any early exit leaves Salva blocked.
        BuscaChave = False
        '
        ' monta instrução SQL
        LSQL = ""
        '
        If mCnx Is Nothing Then
            ' Unlike MontaSet, mRetorno is not set here; the caller sees only the False return.
            Call oErr.CR_ExibeErros(1002, "", 16, "Método: BuscaChave", 1)
            Exit Function
        End If
        '
        If mTipoBanco = -1 Then
            Call oErr.CR_ExibeErros(1020, "", 16, "Método: BuscaChave", 1)
            Exit Function
        End If
        '
        ' primeira parte do SELECT
        LSQL = "SELECT * FROM SAU_CIPA_REUNIAO_ORD"
        LSQL = LSQL & " WHERE "
        LSQL = LSQL & " croCodEmpresa =$[" & mcroCodEmpresa & "]"
        LSQL = LSQL & " AND croCodCIPA =$[" & mcroCodCIPA & "]"
        LSQL = LSQL & " AND croDataReuniao = @" & mcroDataReuniao
        '
        Dim RR As ADODB.Recordset
        ' executa SQL
        With oSQL
            If .CR_Traduz(LSQL, False) = True Then
                ' Temporary recordset whose EOF is the only thing read; it is released at
                ' BuscaChave_Sair.
                RR = mCnx.Execute(.CR_SQLGerado, , 0)
            Else
                Call oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: BuscaChave", 0)
                GoTo BuscaChave_Sair
            End If
        End With
        '
        If RR.EOF Then
            mChaveExiste = False
            BuscaChave = False
        Else
            mChaveExiste = True
            BuscaChave = True
        End If
        ' Reached only after the query ran, whether or not a row was found.
        mBuscaChave = True
        '
BuscaChave_Sair:
        ' The normal path, a failed translation and the error handler all leave through this
        ' label.
        RR = Nothing
        Exit Function
Mensagem_Erro:
        Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: BuscaChave", 0)
        mBuscaChave = False
        BuscaChave = False
        ' Resume clears the error state and continues at the exit label.
        Resume BuscaChave_Sair
    End Function
    '
    ' Insere / Altera || Passa 1==>Inclusão 2==>Alteração
    Public Sub Salva(ByVal pModo As Short)
        ' Writes the current property values: mode 1 inserts and any other value updates, but the
        ' mode must agree with the last BuscaChave. Key absent and pModo 1 gives lModo 1 and an
        ' INSERT; key present and pModo 2 gives lModo 0 and an UPDATE; key present and pModo 1
        ' stops with error 15.
        On Error GoTo Mensagem_Erro
        Dim LSQL As String = ""
        Dim lModo As Short
        '
        ' Testa se buscou a chave
        If mBuscaChave = False Then
            ' Without a completed BuscaChave it is unknown whether the key exists, so nothing is
            ' written.
            mRetorno = oErr.CR_ExibeErros(1024, "", 16, "Método: Salva", 1)
            mRetorno = 2
            Exit Sub
        End If
        '
        ' varre incoerência ModoXChaveExiste
        If mChaveExiste = False Then
            ' nao tem a chave -> nao pode ser alteracao
            If pModo = 1 Then
                lModo = 1
            Else
                ' An update whose key is not in the table is treated as an attempt to change the
                ' date, which is part of the key, and is refused.
                mRetorno = oErr.CR_ExibeErros(45, " Não é permitido alterar a Data! ", 16, "Método: Salva", 0)
                mRetorno = 2
                Exit Sub
            End If
        Else
            ' tem a chave -> nao pode ser inclusao
            If pModo = 1 Then
                mRetorno = oErr.CR_ExibeErros(15, " Registro já existe! ", 16, "Método: Salva", 0)
                mRetorno = 2
                Exit Sub
            Else
                ' lModo 0 selects the UPDATE branch below.
                lModo = 0
            End If
        End If
        '
Salva_MontaSQL:
        ' monta instrução SQL
        If lModo = 1 Then
            'Insere
            ' primeira parte do INSERT
            LSQL = "INSERT INTO SAU_CIPA_REUNIAO_ORD("
            ' The column list and the VALUES list below must stay in the same order, 17 entries
            ' each.
            LSQL = LSQL & "croCodEmpresa,"
            LSQL = LSQL & "croCodCIPA,"
            LSQL = LSQL & "croDataReuniao,"
            LSQL = LSQL & "croHoraReuniao,"
            LSQL = LSQL & "croNroReuniao,"
            LSQL = LSQL & "croDescricao,"
            LSQL = LSQL & "croLocal,"
            LSQL = LSQL & "croAssunto1,"
            LSQL = LSQL & "croAssunto2,"
            LSQL = LSQL & "croAssunto3,"
            LSQL = LSQL & "croAssunto4,"
            LSQL = LSQL & "croAssunto5,"
            LSQL = LSQL & "croAssunto6,"
            LSQL = LSQL & "croAssunto7,"
            LSQL = LSQL & "croAssunto8,"
            LSQL = LSQL & "croDataReuniaoEfetiva,"
            LSQL = LSQL & "croReuniaoRealizada)"
            '
            LSQL = LSQL & " VALUES ("
            LSQL = LSQL & "$[" & mcroCodEmpresa & "],"
            LSQL = LSQL & "$[" & mcroCodCIPA & "],"
            ' A blank date, such as the "" left by a null column, is sent as SQL NULL instead of
            ' an empty @ marker.
            If Trim$(mcroDataReuniao) = "" Then
                LSQL = LSQL & "NULL,"
            Else
                LSQL = LSQL & "@" & mcroDataReuniao & ","
            End If
            LSQL = LSQL & "$[" & mcroHoraReuniao & "],"
            ' Numbers take % with no brackets; NroReuniao 3 produces "%3,".
            LSQL = LSQL & "%" & mcroNroReuniao & ","
            LSQL = LSQL & "$[" & mcroDescricao & "],"
            LSQL = LSQL & "$[" & mcroLocal & "],"
            LSQL = LSQL & "$[" & mcroAssunto1 & "],"
            LSQL = LSQL & "$[" & mcroAssunto2 & "],"
            LSQL = LSQL & "$[" & mcroAssunto3 & "],"
            LSQL = LSQL & "$[" & mcroAssunto4 & "],"
            LSQL = LSQL & "$[" & mcroAssunto5 & "],"
            LSQL = LSQL & "$[" & mcroAssunto6 & "],"
            LSQL = LSQL & "$[" & mcroAssunto7 & "],"
            LSQL = LSQL & "$[" & mcroAssunto8 & "],"
            If Trim$(mcroDataReuniaoEfetiva) = "" Then
                LSQL = LSQL & "NULL,"
            Else
                LSQL = LSQL & "@" & mcroDataReuniaoEfetiva & ","
            End If
            LSQL = LSQL & "%" & mcroReuniaoRealizada & ")"
            '
        Else
            'Altera
            ' primeira parte do UPDATE
            LSQL = "UPDATE SAU_CIPA_REUNIAO_ORD SET "
            ' The three key columns stay out of SET and appear only in WHERE, so an update never
            ' changes a row's company, CIPA or date.
            LSQL = LSQL & "croHoraReuniao =$[" & mcroHoraReuniao & "],"
            LSQL = LSQL & "croNroReuniao = %" & mcroNroReuniao & ","
            LSQL = LSQL & "croDescricao =$[" & mcroDescricao & "],"
            LSQL = LSQL & "croLocal =$[" & mcroLocal & "],"
            LSQL = LSQL & "croAssunto1 =$[" & mcroAssunto1 & "],"
            LSQL = LSQL & "croAssunto2 =$[" & mcroAssunto2 & "],"
            LSQL = LSQL & "croAssunto3 =$[" & mcroAssunto3 & "],"
            LSQL = LSQL & "croAssunto4 =$[" & mcroAssunto4 & "],"
            LSQL = LSQL & "croAssunto5 =$[" & mcroAssunto5 & "],"
            LSQL = LSQL & "croAssunto6 =$[" & mcroAssunto6 & "],"
            LSQL = LSQL & "croAssunto7 =$[" & mcroAssunto7 & "],"
            LSQL = LSQL & "croAssunto8 =$[" & mcroAssunto8 & "],"
            ' The update tests IsDate6 rather than blank text, so any value that is not a date
            ' becomes NULL here.
            If Not VBLibrary.VB6Methods.IsDate6(mcroDataReuniaoEfetiva) Then
                LSQL = LSQL & "croDataReuniaoEfetiva = NULL,"
            Else
                LSQL = LSQL & "croDataReuniaoEfetiva = @" & mcroDataReuniaoEfetiva & ","
            End If
            LSQL = LSQL & "croReuniaoRealizada = %" & mcroReuniaoRealizada
            LSQL = LSQL & " WHERE "
            LSQL = LSQL & " croCodEmpresa =$[" & mcroCodEmpresa & "]"
            LSQL = LSQL & " AND croCodCIPA =$[" & mcroCodCIPA & "]"
            LSQL = LSQL & " AND croDataReuniao = @" & mcroDataReuniao
        End If
        '
        ' Executa a instrução SQL
        With oSQL
            If .CR_Traduz(LSQL, False) = True Then
                ' No result is read; Retorno becomes 0 once the statement runs without a runtime
                ' error.
                mCnx.Execute(.CR_SQLGerado)
            Else
                Call oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: Salva", 0)
                mRetorno = 2
                Exit Sub
            End If
        End With
        '
        ' retorno
        mRetorno = 0
        '
Salva_Sair:
        Exit Sub
Mensagem_Erro:
        ' When the message routine returns 4 the handler resumes at Salva_MontaSQL, rebuilding and
        ' re-executing the statement; any other answer ends with Retorno 2.
        If oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Salva", 0) = 4 Then
            Resume Salva_MontaSQL
        End If
        mRetorno = 2
        Resume Salva_Sair
        '
    End Sub
    '
    ' Move dados para atributos da classe.
    Private Sub sMoveDados()
        ' Copies the current row of mDset into the fields, turning null text and dates into "" and
        ' null numbers into 0; a null croDataReuniaoEfetiva thus becomes "", which Salva later
        ' writes back as NULL.
        On Error GoTo Mensagem_Erro
        '
        ' Inicializa propriedades de retorno
        If mDset Is Nothing Then
            mRetorno = 1
            Exit Sub
        End If
        '
        If mDset.EOF Then
            mRetorno = 1
            Exit Sub
        End If
        '
        ' Carrega as propriedades
        If IsDBNull(mDset.Fields("croCodEmpresa").Value) Then
            mcroCodEmpresa = ""
        Else
            mcroCodEmpresa = mDset.Fields("croCodEmpresa").Value
        End If
        If IsDBNull(mDset.Fields("croCodCIPA").Value) Then
            mcroCodCIPA = ""
        Else
            mcroCodCIPA = mDset.Fields("croCodCIPA").Value
        End If
        If IsDBNull(mDset.Fields("croDataReuniao").Value) Then
            mcroDataReuniao = ""
        Else
            ' The value is stored as the recordset returns it, so DataReuniao may hold a date
            ' rather than text after a read.
            mcroDataReuniao = mDset.Fields("croDataReuniao").Value
        End If
        If IsDBNull(mDset.Fields("croHoraReuniao").Value) Then
            mcroHoraReuniao = ""
        Else
            mcroHoraReuniao = mDset.Fields("croHoraReuniao").Value
        End If
        If IsDBNull(mDset.Fields("croNroReuniao").Value) Then
            mcroNroReuniao = 0
        Else
            mcroNroReuniao = mDset.Fields("croNroReuniao").Value
        End If
        If IsDBNull(mDset.Fields("croDescricao").Value) Then
            mcroDescricao = ""
        Else
            mcroDescricao = mDset.Fields("croDescricao").Value
        End If
        If IsDBNull(mDset.Fields("croLocal").Value) Then
            mcroLocal = ""
        Else
            mcroLocal = mDset.Fields("croLocal").Value
        End If
        If IsDBNull(mDset.Fields("croAssunto1").Value) Then
            mcroAssunto1 = ""
        Else
            mcroAssunto1 = mDset.Fields("croAssunto1").Value
        End If
        If IsDBNull(mDset.Fields("croAssunto2").Value) Then
            mcroAssunto2 = ""
        Else
            mcroAssunto2 = mDset.Fields("croAssunto2").Value
        End If
        If IsDBNull(mDset.Fields("croAssunto3").Value) Then
            mcroAssunto3 = ""
        Else
            mcroAssunto3 = mDset.Fields("croAssunto3").Value
        End If
        If IsDBNull(mDset.Fields("croAssunto4").Value) Then
            mcroAssunto4 = ""
        Else
            mcroAssunto4 = mDset.Fields("croAssunto4").Value
        End If
        If IsDBNull(mDset.Fields("croAssunto5").Value) Then
            mcroAssunto5 = ""
        Else
            mcroAssunto5 = mDset.Fields("croAssunto5").Value
        End If
        If IsDBNull(mDset.Fields("croAssunto6").Value) Then
            mcroAssunto6 = ""
        Else
            mcroAssunto6 = mDset.Fields("croAssunto6").Value
        End If
        If IsDBNull(mDset.Fields("croAssunto7").Value) Then
            mcroAssunto7 = ""
        Else
            mcroAssunto7 = mDset.Fields("croAssunto7").Value
        End If
        If IsDBNull(mDset.Fields("croAssunto8").Value) Then
            mcroAssunto8 = ""
        Else
            mcroAssunto8 = mDset.Fields("croAssunto8").Value
        End If
        If IsDBNull(mDset.Fields("croDataReuniaoEfetiva").Value) Then
            mcroDataReuniaoEfetiva = ""
        Else
            mcroDataReuniaoEfetiva = mDset.Fields("croDataReuniaoEfetiva").Value
        End If
        If IsDBNull(mDset.Fields("croReuniaoRealizada").Value) Then
            mcroReuniaoRealizada = 0
        Else
            mcroReuniaoRealizada = mDset.Fields("croReuniaoRealizada").Value
        End If
        '
        ' Retorno para leitura
        mRetorno = 0
        '
        Exit Sub
Mensagem_Erro:
        ' Errors while reading fields end with Retorno 2, and the fields read before the failure
        ' keep their new values.
        mRetorno = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MoveDados", 0)
        mRetorno = 2
    End Sub
    '
    ' Exclui
    Public Sub Exclui()
        ' Deletes the row matching CodEmpresa, CodCIPA and DataReuniao; no BuscaChave is needed,
        ' and Retorno 0 means the statement ran.
        On Error GoTo Mensagem_Erro
        Dim LSQL As String
        '
        ' monta instrução SQL
        LSQL = "DELETE FROM SAU_CIPA_REUNIAO_ORD"
        LSQL = LSQL & " WHERE "
        LSQL = LSQL & " croCodEmpresa =$[" & mcroCodEmpresa & "]"
        LSQL = LSQL & " AND croCodCIPA =$[" & mcroCodCIPA & "]"
        ' Same three-column key filter used by BuscaChave and by the update in Salva.
        LSQL = LSQL & " AND croDataReuniao = @" & mcroDataReuniao
        '
        ' executa SQL
        With oSQL
            If .CR_Traduz(LSQL, False) = True Then
                mCnx.Execute(.CR_SQLGerado)
            Else
                mRetorno = oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: Exclui", 0)
                mRetorno = 2
                Exit Sub
            End If
        End With
        '
        ' retorno
        mRetorno = 0
        '
        Exit Sub
Mensagem_Erro:
        mRetorno = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Exclui", 0)
        mRetorno = 2
    End Sub
    '
    ' Lê próximo registro do set
    Public Sub LeProximo()
        ' Advances mDset by one row and loads it, giving Retorno 1 at the end. With Resume Next a
        ' runtime error does not stop the method: MoveNext on a set already at EOF raises an
        ' error, execution continues at the EOF test, and Retorno becomes 1.
        On Error Resume Next
        '
        If mDset Is Nothing = True Then
            mRetorno = 1
            Exit Sub
        End If
        '
        ' Lê próximo registro do dset.
        mDset.MoveNext()
        If mDset.EOF Then
            mRetorno = 1
        Else
            sMoveDados()
        End If
        '
        Exit Sub
    End Sub
    '
    ' Inicialização da Classe
    Private Sub Class_Initialize_VB6()
    End Sub
    '
    ' Finalização da Classe
    Private Sub Class_Terminate_VB6()
        ' Drops the references to the recordset and the connection; errors during release are
        ' ignored.
        On Error Resume Next
        mDset = Nothing
        mCnx = Nothing
    End Sub
    '
    Public Sub New()
        MyBase.New()
        ' Runs the empty initialization routine kept alongside the termination routine.
        Class_Initialize_VB6()
    End Sub
    '
    Public Overloads Sub Dispose() Implements System.IDisposable.Dispose
        ' Runs the cleanup and then tells the runtime that no finalizer call is needed for this
        ' instance.
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
    '
    Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
        ' The same cleanup runs whether disposing is True or False.
        Class_Terminate_VB6()
    End Sub
    '
End Class
