' Reads and writes GSE_CARGO_VINC rows, which are keyed by CodEmpresa and CodCargo and carry a
' CodGSE. It can also list the distinct pffCodCargo values found for one CodLot. The caller sets
' BDConexao and BDClasse first and fills the key properties. MontaSet or MontaSetCargo then opens
' a recordset and copies its first row into the properties, and LeProximo advances through the
' remaining rows. BuscaChave, Salva and Exclui each build one statement with $[...] markers, have
' oSQL translate it through CR_Traduz, and execute the result on the shared connection. The set,
' save, delete and read-next operations report through Retorno: 0 for done, 1 for no row or end of
' data, 2 for an error already shown through oErr.
Option Strict Off
Option Explicit On

Friend Class o77GSECargoVinc
    Implements IDisposable

    '=========================================================================
    '= Visual Basic Class Module para Cargos
    '{ControlaVersao}
    '{PropriedadeModelo CabVbClass.Text}
    'CRFramework - Derivada do Modelo de Classes - V8.0
    'Class: o77GSECargoVinc
    'Objetivo: Definição das propriedades e métodos
    '          referente à Tabela GSE_CARGO_VINC do Banco de Dados
    '=========================================================================

    Private Const ctObj As String = "o76AreaLot"

    ''' <summary>
    ''' Holds the result of the last BuscaChave query: True when a row with the current CodEmpresa
    ''' and CodCargo was found.
    ''' </summary>
    Private mChaveExiste As Boolean
    ''' <summary>
    ''' True only after BuscaChave has completed its query, so a False return from BuscaChave can be
    ''' told apart from a failed lookup.
    ''' </summary>
    Private mBuscaChave As Boolean
    ''' <summary>
    ''' This is the caller's connection, stored by BDConexao. MontaSet, MontaSetCargo and BuscaChave
    ''' stop with error 1002 while it is Nothing.
    ''' </summary>
    Private mCnx As ADODB.Connection
    ''' <summary>
    ''' Holds the recordset opened by MontaSet (all table columns) or by MontaSetCargo (pffCodCargo
    ''' only). LeProximo walks whichever one is current.
    ''' </summary>
    Private mDset As ADODB.Recordset
    ''' <summary>
    ''' 0 means the operation finished or a row was loaded, 1 means no row or end of the recordset,
    ''' and 2 means an error that has already been shown.
    ''' </summary>
    Private mRetorno As Short
    ''' <summary>
    ''' When True, MontaSet filters by CodEmpresa alone and Exclui leaves CodGSE out of its WHERE
    ''' clause. Assigning BDConexao sets it True, so set TotalSet to False after the connection when
    ''' a single-row query is wanted.
    ''' </summary>
    Private mTotalSet As Boolean
    Private mOrdemSet As Short
    ''' <summary>
    ''' The constructor sets this to -1, and the query methods refuse to run with error 1020 until
    ''' BDClasse stores another value.
    ''' </summary>
    Private mTipoBanco As Short

    ''' <summary>
    ''' The key and data fields start as empty strings, and the row readers reset them to empty
    ''' strings whenever a column holds a database null.
    ''' </summary>
    Private mCodEmpresa As String
    Private mCodCargo As String
    Private mCodGSE As String
    ''' <summary>
    ''' CodLot and Filial are read only by MontaSetCargo, as filters on the person tables.
    ''' </summary>
    Private mCodLot As String
    Private mFilial As Short

    ''' <summary>
    ''' Filial is a branch filter for MontaSetCargo. Zero, the default, or any negative value leaves
    ''' branches unfiltered.
    ''' </summary>
    Public Property Filial() As Short
        Get
            Filial = mFilial
        End Get
        Set(ByVal Value As Short)
            mFilial = Value
        End Set
    End Property

    ''' <summary>
    ''' MontaSetCargo compares this value with pfuCodLotacao.
    ''' </summary>
    Public Property CodLot() As String
        Get
            CodLot = mCodLot
        End Get
        Set(ByVal Value As String)
            mCodLot = Value
        End Set
    End Property

    Public Property CodEmpresa() As String
        Get
            CodEmpresa = mCodEmpresa
        End Get
        Set(ByVal Value As String)
            mCodEmpresa = Value
        End Set
    End Property

    ''' <summary>
    ''' Forms the row key together with CodEmpresa in BuscaChave, Salva and Exclui. Each row loaded
    ''' by either reader overwrites it.
    ''' </summary>
    Public Property CodCargo() As String
        Get
            CodCargo = mCodCargo
        End Get
        Set(ByVal Value As String)
            mCodCargo = Value
        End Set
    End Property

    ''' <summary>
    ''' Salva writes this as the only non-key column. MontaSet uses it as a filter only while
    ''' TotalSet is False, and Exclui does the same.
    ''' </summary>
    Public Property CodGSE() As String
        Get
            CodGSE = mCodGSE
        End Get
        Set(ByVal Value As String)
            mCodGSE = Value
        End Set
    End Property

    ''' <summary>
    ''' The setter also turns TotalSet on. A TotalSet assignment therefore only takes effect if it
    ''' is made after the connection is assigned.
    ''' </summary>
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

    ''' <summary>
    ''' Holds the outcome code of the last set, save, delete or read-next call. See mRetorno for the
    ''' meaning of each value.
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

    ''' <summary>
    ''' In this class the stored value is only compared against -1.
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
    ''' Opens mDset on GSE_CARGO_VINC and loads its first row. With TotalSet False, CodEmpresa "01",
    ''' CodCargo "C1" and CodGSE "G1", the statement becomes SELECT * FROM GSE_CARGO_VINC WHERE
    ''' CodEmpresa =$[01] AND CodCargo =$[C1] AND CodGSE =$[G1] ORDER BY CodGSE, CodCargo ASC. With
    ''' TotalSet True, only the CodEmpresa condition stays, and the set lists every row for that
    ''' company.
    ''' </summary>
    Public Sub MontaSet()
        On Error GoTo Trata_Erro

        '=========================================================================
        '= Traduz a sentença a ser executada para o Banco de Dados
        '=========================================================================
        Dim vSQL As CRSql80.CRSql = oSQL
        Dim vMsgErro As String
        Dim vSQLGerado As String
        Dim vRds As ADODB.Recordset

        vMsgErro = ""

        '=========================================================================
        '= Trata a conexão com o Banco de Dados
        '=========================================================================
        If mCnx Is Nothing Then
            Call oErr.CR_ExibeErros(1002, "", 16, "Método: " & "MontaSet", 1)
            mRetorno = 2
            Exit Sub
        End If
        If mTipoBanco = -1 Then
            Call oErr.CR_ExibeErros(1020, "", 16, "Método: " & "MontaSet", 1)
            mRetorno = 2
            Exit Sub
        End If

        '=========================================================================
        '= Executa montagem do recordset de pesquisa
        '=========================================================================

        mDset = Nothing
        ' The fresh recordset is replaced by whatever Execute returns once translation succeeds.
        mDset = New ADODB.Recordset

        vMsgErro = ""
        vSQLGerado = "SELECT * FROM GSE_CARGO_VINC"
        vSQLGerado = vSQLGerado & " WHERE "
        vSQLGerado = vSQLGerado & " CodEmpresa =$[" & mCodEmpresa & "]"
        ' The key filters are added only when TotalSet is False.
        If mTotalSet = False Then
            vSQLGerado = vSQLGerado & " AND CodCargo =$[" & mCodCargo & "]"
            vSQLGerado = vSQLGerado & " AND CodGSE =$[" & mCodGSE & "]"
        End If

        ' The ordering fixes the sequence in which LeProximo hands out rows.
        vSQLGerado = vSQLGerado & " ORDER BY CodGSE, CodCargo ASC"
        ' The text is executed only if CR_Traduz accepts it. On rejection, both the message and
        ' the translated text are shown.
        If vSQL.CR_Traduz(vSQLGerado, False) = True Then
            mDset = mCnx.Execute(vSQL.CR_SQLGerado, , 0)
        Else
            Call oErr.CR_ExibeErros(1019, vSQL.CR_MsgErro & vbNewLine & vSQL.CR_SQLGerado, 16, "Método: " & "MontaSet", 0)
            mRetorno = 2
            Exit Sub
        End If
        vSQL = Nothing

        ' With no matching rows, Retorno is 1 and the properties keep the values the caller set.
        If mDset.EOF Then
            mRetorno = 1
            Exit Sub
        End If

        '=========================================================================
        '= Move dados lidos para propriedades
        '=========================================================================
        Call sMoveDados()

        Exit Sub

' Any runtime error raised above ends up here and leaves Retorno at 2.
Trata_Erro:
        Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: " & "MontaSet", 0)
        mRetorno = 2
    End Sub

    ''' <summary>
    ''' Lists the distinct cargo codes of people linked to CodEmpresa and CodLot, optionally
    ''' narrowed by Filial, and loads the first one into CodCargo. The set holds only pffCodCargo.
    ''' LeProximo reads it correctly only while O_SAU.O_Opcoes.GeraCargoEspecif is 1 and TipoGHE is
    ''' 2, because otherwise it asks for columns this set lacks.
    ''' </summary>
    Public Sub MontaSetCargo()
        On Error GoTo Trata_Erro

        Dim vSQL As String
        Dim vRds As ADODB.Recordset

        If mCnx Is Nothing Then
            Call oErr.CR_ExibeErros(1002, "", 16, "Método: " & "MontaSetCargo", 1)
            mRetorno = 2
            Exit Sub
        End If
        If mTipoBanco = -1 Then
            Call oErr.CR_ExibeErros(1020, "", 16, "Método: " & "MontaSetCargo", 1)
            mRetorno = 2
            Exit Sub
        End If

        mDset = Nothing
        mDset = New ADODB.Recordset

        ' DISTINCT makes a cargo shared by many people appear once.
        vSQL = "Select distinct pffCodCargo "
        vSQL = vSQL & " From PESSOA_FUNC, PESSOA_FIS_FUNC, MATRICULA_EXTERNA "
        ' MATRICULA_EXTERNA is joined to both person tables through the same person code.
        vSQL = vSQL & " Where mteCodPessoa=pffCodPessoa "
        vSQL = vSQL & " And mteCodPessoa=pfuCodPessoa "
        vSQL = vSQL & " And mteCodEmpresa = $[" & mCodEmpresa & "]"
        vSQL = vSQL & " And pfuCodLotacao =$[" & mCodLot & "]"
        ' Rows whose mteultsituacao equals 3 are left out.
        vSQL = vSQL & " And mteultsituacao <> $[3]"

        ' For example, Filial 2 appends " And mtenrofilial = %2". With Filial 0, no branch
        ' condition is appended.
        If mFilial > 0 Then
            vSQL = vSQL & " And mtenrofilial = %" & mFilial
        End If

        Dim vSQuery As CRSql80.CRSql = oSQL
        If vSQuery.CR_Traduz(vSQL, False) = True Then
            mDset = mCnx.Execute(vSQuery.CR_SQLGerado, , 0)
        Else
            Call oErr.CR_ExibeErros(1019, vSQuery.CR_MsgErro & vbNewLine & vSQuery.CR_SQLGerado, 16, "Método: " & "MontaSetCargo", 0)
            mRetorno = 2
            Exit Sub
        End If
        vSQuery = Nothing

        ' If nothing matches, Retorno is 1 and CodCargo keeps its previous value.
        If mDset.EOF Then
            mRetorno = 1
            Exit Sub
        End If

        Call sMoveDadosCrg()

        Exit Sub

Trata_Erro:
        Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: " & "MontaSetCargo", 0)
        mRetorno = 2
    End Sub

    ''' <summary>
    ''' Copies pffCodCargo from the current row into CodCargo and leaves every other property
    ''' unchanged. A null becomes "".
    ''' </summary>
    Private Sub sMoveDadosCrg()
        On Error GoTo Trata_Erro

        If mDset Is Nothing Then
            mRetorno = 1
            Exit Sub
        End If
        If mDset.EOF Then
            mRetorno = 1
            Exit Sub
        End If

        ' The null test comes first because a DBNull value cannot be stored in the String field.
        If IsDBNull(mDset.Fields("pffCodCargo").Value) Then
            mCodCargo = ""
        Else
            mCodCargo = mDset.Fields("pffCodCargo").Value
        End If

        mRetorno = 0

        Exit Sub

Trata_Erro:
        Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: " & "sMoveDadosCrg", 0)
        mRetorno = 2
    End Sub

    ''' <summary>
    ''' Returns True when a row with the current CodEmpresa and CodCargo exists; CodGSE plays no
    ''' part. Salva checks existence with the same two fields, so True here means Salva(1) would be
    ''' refused. Error paths also return False and leave mBuscaChave False.
    ''' </summary>
    Public Function BuscaChave() As Boolean
        On Error GoTo Trata_Erro

        '=========================================================================
        '= Traduz a sentença a ser executada para o Banco de Dados
        '=========================================================================
        Dim vSQL As CRSql80.CRSql
        Dim vMsgErro As String
        Dim vSQLGerado As String
        Dim vRds As ADODB.Recordset

        vMsgErro = ""
        mBuscaChave = False
        BuscaChave = False

        '=========================================================================
        '= Trata a conexão com o Banco de Dados
        '=========================================================================
        If mCnx Is Nothing Then
            Call oErr.CR_ExibeErros(1002, "", 16, "Método: " & "BuscaChave", 1)
            BuscaChave = False
            Exit Function
        End If
        If mTipoBanco = -1 Then
            Call oErr.CR_ExibeErros(1020, "", 16, "Método: " & "BuscaChave", 1)
            BuscaChave = False
            Exit Function
        End If

        '=========================================================================
        '= Executa uma pesquisa no Banco de Dados
        '=========================================================================
        vMsgErro = ""
        vSQLGerado = "SELECT * FROM GSE_CARGO_VINC"
        vSQLGerado = vSQLGerado & " WHERE "
        vSQLGerado = vSQLGerado & " CodEmpresa =$[" & mCodEmpresa & "]"
        vSQLGerado = vSQLGerado & " AND CodCargo =$[" & mCodCargo & "]"
        vSQL = oSQL
        If vSQL.CR_Traduz(vSQLGerado, False) = True Then
            vRds = mCnx.Execute(vSQL.CR_SQLGerado, , 0)
        Else
            Call oErr.CR_ExibeErros(1019, vSQL.CR_MsgErro & vbNewLine & vSQL.CR_SQLGerado, 16, "Método: " & "BuscaChave", 0)
            ' When translation fails, the function exits with False without querying, and
            ' mBuscaChave remains False.
            GoTo Sair_BuscaChave
        End If
        vSQL = Nothing

        If vRds.EOF Then
            mChaveExiste = False
            BuscaChave = False
        Else
            mChaveExiste = True
            BuscaChave = True
        End If

        mBuscaChave = True

        BuscaChave = mChaveExiste

Sair_BuscaChave:
        vRds = Nothing
        Exit Function

Trata_Erro:
        Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: " & "BuscaChave", 0)
        mBuscaChave = False
        BuscaChave = False
        ' Resuming at the exit label clears the error state before the function returns False.
        Resume Sair_BuscaChave
    End Function

    ''' <summary>
    ''' Writes one row keyed by CodEmpresa and CodCargo. pModo 1 only inserts, and any other value
    ''' only updates CodGSE. If ("01", "C1", "G1") exists, Salva(2) with CodGSE "G2" changes it to
    ''' "G2", while Salva(1) is refused with error 15 and Retorno 2.
    ''' </summary>
    Public Sub Salva(ByVal pModo As Short)
        On Error GoTo Trata_Erro

        '=========================================================================
        '= Traduz a sentença a ser executada para o Banco de Dados
        '=========================================================================
        Dim vSQL As CRSql80.CRSql
        Dim vMsgErro As String
        Dim vSQLGerado As String
        Dim vRds As ADODB.Recordset
        Dim vIncluir As Short

        vMsgErro = ""

        '=========================================================================
        '= Verifica se pode inserir um outro registro com mesma chave
        '=========================================================================
Verifica_Chave:
        ' The error handler resumes here when the failure happened before vRds received the
        ' existence-check result.
        vMsgErro = ""
        vSQLGerado = "SELECT * FROM GSE_CARGO_VINC"
        vSQLGerado = vSQLGerado & " WHERE "
        vSQLGerado = vSQLGerado & " CodEmpresa =$[" & mCodEmpresa & "]"
        vSQLGerado = vSQLGerado & " AND CodCargo =$[" & mCodCargo & "]"
        vSQL = oSQL
        If vSQL.CR_Traduz(vSQLGerado, False) = True Then
            ' Once vRds is assigned, the handler knows the existence check finished and retries
            ' only the write.
            vRds = mCnx.Execute(vSQL.CR_SQLGerado, , 0)
        Else
            Call oErr.CR_ExibeErros(1019, vSQL.CR_MsgErro, 16, "Método: " & "Salva", 0)
            mRetorno = 2
            Exit Sub
        End If
        vSQL = Nothing

        '=========================================================================
        '= Determina se deve inserir um novo registro ou atualizar um existente
        '=========================================================================
        If vRds.EOF Then
            '=========================================================================
            '= Novo registro 
            '=========================================================================
            If pModo = 1 Then
                ' A new key with insert mode leads to the INSERT branch.
                vIncluir = 1
            Else
                ' Update mode with no existing row shows error 45, and nothing is written.
                Call oErr.CR_ExibeErros(45, "", 16, "Método: " & "Salva", 1)
                mRetorno = 2
                GoTo Sair_Salva
            End If
        Else
            '=========================================================================
            '= Registro existente 
            '=========================================================================
            If pModo = 1 Then
                ' Insert mode on a key that already exists shows error 15 and writes nothing.
                Call oErr.CR_ExibeErros(15, "", 16, "Método: " & "Salva", 1)
                mRetorno = 2
                GoTo Sair_Salva
            Else
                vIncluir = 0
            End If
        End If

' Retry point: the error handler comes back here when oErr returns 4, rebuilding the INSERT or
' UPDATE from the current fields and running it again without repeating a completed existence check.
Monta_Comando:
        ' The INSERT writes all three columns from the current properties.
        If vIncluir = 1 Then
            '=========================================================================
            '= Inclusao
            '=========================================================================
            vSQLGerado = "INSERT INTO GSE_CARGO_VINC("
            vSQLGerado = vSQLGerado & "CodEmpresa,"
            vSQLGerado = vSQLGerado & "CodGSE,"
            vSQLGerado = vSQLGerado & "CodCargo)"
            vSQLGerado = vSQLGerado & " VALUES ("
            vSQLGerado = vSQLGerado & "$[" & mCodEmpresa & "],"
            vSQLGerado = vSQLGerado & "$[" & mCodGSE & "],"
            vSQLGerado = vSQLGerado & "$[" & mCodCargo & "])"
        Else
            '=========================================================================
            '= Alteracao
            '=========================================================================
            vSQLGerado = "UPDATE GSE_CARGO_VINC SET CodGSE =$[" & mCodGSE & "]"
            ' The WHERE clause uses the same two key fields as the existence check, so CodGSE is
            ' the only column changed.
            vSQLGerado = vSQLGerado & " WHERE "
            vSQLGerado = vSQLGerado & " CodEmpresa =$[" & mCodEmpresa & "]"
            vSQLGerado = vSQLGerado & " AND CodCargo =$[" & mCodCargo & "]"
        End If

        vSQL = oSQL
        If vSQL.CR_Traduz(vSQLGerado, False) = True Then
            ' Retorno becomes 0 only after this Execute returns without raising.
            mCnx.Execute((vSQL.CR_SQLGerado))
        Else
            Call oErr.CR_ExibeErros(1019, vSQL.CR_MsgErro & vbNewLine & vSQL.CR_SQLGerado, 16, "Método: " & "Salva", 0)
            mRetorno = 2
            Exit Sub
        End If
        vSQL = Nothing

        mRetorno = 0

Sair_Salva:
        Exit Sub

Trata_Erro:
        ' Each time CR_ExibeErros returns 4, another attempt is made. Any other return ends the
        ' save with Retorno 2.
        If oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: " & "Salva", 0) = 4 Then
            '=========================================================================
            '= Erro de base em uso
            '=========================================================================
            If vRds Is Nothing Then Resume Verifica_Chave
            ' The existence check already finished, so only the statement is rebuilt. It uses
            ' whatever values the properties hold at retry time.
            Resume Monta_Comando
        End If

        mRetorno = 2
        Resume Sair_Salva
    End Sub

    ''' <summary>
    ''' Copies CodEmpresa, CodCargo and CodGSE from the current row, turning nulls into "". MontaSet
    ''' and LeProximo call it only for sets that contain these columns.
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
        If IsDBNull(mDset.Fields("CodCargo").Value) Then
            mCodCargo = ""
        Else
            mCodCargo = mDset.Fields("CodCargo").Value
        End If
        If IsDBNull(mDset.Fields("CodGSE").Value) Then
            mCodGSE = ""
        Else
            mCodGSE = mDset.Fields("CodGSE").Value
        End If

        mRetorno = 0

        Exit Sub

Trata_Erro:
        Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: " & "MoveDados", 0)
        mRetorno = 2
    End Sub

    ''' <summary>
    ''' Deletes by CodEmpresa and CodCargo, and also by CodGSE while TotalSet is False. After
    ''' BDConexao is set, TotalSet is True, so Empresa "01" with Cargo "C1" deletes that pair
    ''' whatever its CodGSE. Retorno is 0 once the statement runs, whether or not any row matched.
    ''' </summary>
    Public Sub Exclui()
        On Error GoTo Trata_Erro

        '=========================================================================
        '= Traduz a sentença a ser executada para o Banco de Dados
        '=========================================================================
        Dim vSQL As CRSql80.CRSql
        Dim vMsgErro As String
        Dim vSQLGerado As String
        Dim vRds As ADODB.Recordset

        vMsgErro = ""

        vSQLGerado = "DELETE FROM GSE_CARGO_VINC"
        vSQLGerado = vSQLGerado & " WHERE "
        vSQLGerado = vSQLGerado & " CodEmpresa =$[" & mCodEmpresa & "]"
        ' The CodGSE condition is added only while TotalSet is False.
        If mTotalSet = False Then
            vSQLGerado = vSQLGerado & " AND CodGSE =$[" & mCodGSE & "]"
        End If
        vSQLGerado = vSQLGerado & " AND CodCargo =$[" & mCodCargo & "]"

        '=========================================================================
        '= Executa o comando no Banco de Dados
        '=========================================================================
        vSQL = oSQL
        If vSQL.CR_Traduz((vSQLGerado), False) = True Then
            mCnx.Execute((vSQL.CR_SQLGerado))
        Else
            Call oErr.CR_ExibeErros(1019, vSQL.CR_MsgErro & vbNewLine & vSQL.CR_SQLGerado, 16, "Método: " & "Exclui", 0)
            mRetorno = 2
            Exit Sub
        End If
        vSQL = Nothing

        mRetorno = 0

        Exit Sub

Trata_Erro:
        Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: " & "Exclui", 0)
        mRetorno = 2
    End Sub

    ''' <summary>
    ''' Moves to the next row and loads it. Reaching the end gives Retorno 1. Runtime errors in this
    ''' routine are skipped by Resume Next, while the two readers report their own errors.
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

        ' This decides which reader runs. It must match the method that opened the set:
        ' sMoveDadosCrg for MontaSetCargo, sMoveDados for MontaSet.
        If O_SAU.O_Opcoes.GeraCargoEspecif = 1 AndAlso O_SAU.O_Opcoes.TipoGHE = 2 Then
            sMoveDadosCrg()
        Else
            sMoveDados()
        End If
    End Sub

#Region " Controle de codigo "
    Private Sub Class_Initialize_VB6()
    End Sub

    ''' <summary>
    ''' Drops both references. The connection object is not closed here.
    ''' </summary>
    Private Sub Class_Terminate_VB6()
        On Error Resume Next

        '=========================================================================
        '= Finaliza as variáveis RecordSet e Connection
        '=========================================================================
        mDset = Nothing
        mCnx = Nothing

    End Sub

    ''' <summary>
    ''' TotalSet starts False here, but assigning BDConexao switches it to True.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        '=========================================================================
        '= Inicializar Variáveis
        '=========================================================================
        mChaveExiste = False
        mBuscaChave = False
        mCnx = Nothing
        mDset = Nothing
        ' -1 marks the database type as unset until BDClasse is assigned.
        mTipoBanco = -1

        '=========================================================================
        '= Inicializar Campos
        '=========================================================================
        mCodEmpresa = ""
        mCodCargo = ""
        mCodGSE = ""
        mCodLot = ""
        mFilial = 0

        Class_Initialize_VB6()
    End Sub
#End Region

#Region "IDisposable Support"
    ' IDisposable
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        '=========================================================================
        '= Finaliza as variáveis RecordSet e Connection
        '=========================================================================
        Call Class_Terminate_VB6()
    End Sub

    ' Do not change or add Overridable to these methods.
    ' Put cleanup code in Dispose(ByVal disposing As Boolean) above.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' This runs the termination routine regardless of the disposing flag and then skips
        ' finalization.
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region

End Class
