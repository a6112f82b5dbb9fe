' Reads and writes GSE_CARGO rows for a company, one row at a time. MontaSet opens a set and
' copies its first row into the fields through sMoveDados, and LeProximo walks forward from there.
' BuscaChave tests whether the current CodEmpresa and CodGSE exist, and Salva and Exclui write by
' that same key. Each statement is built as text with every value wrapped in $[...], passed to
' CR_Traduz of the shared oSQL object, and only the text it generates (CR_SQLGerado) is run on the
' connection. Failures are shown through oErr.CR_ExibeErros; MontaSet, Salva and Exclui then set
' Retorno to 2, while BuscaChave returns False.
Option Strict Off
Option Explicit On

''' <summary>
''' Keeps one row of GSE_CARGO in its fields, keyed by CodEmpresa and CodGSE, with Denominacao as
''' its description. Retorno is 0 when a row was read or written, 1 when no row is left and 2 on
''' error. BDConexao and BDClasse must be set before MontaSet or BuscaChave.
''' </summary>
Friend Class o77GSECargo
    Implements IDisposable

    '=========================================================================
    '= Visual Basic Class Module para GSE por Cargo
    '{ControlaVersao}
    '{PropriedadeModelo CabVbClass.Text}
    'CRFramework - Derivada do Modelo de Classes - V8.0
    'Class: o77GSECargo
    'Objetivo: Definição das propriedades e métodos
    '          referente à Tabela GSE_CARGO do Banco de Dados
    '=========================================================================

    Private Const ctObj As String = "o76Area"

    ''' <summary>
    ''' Set by BuscaChave only: mChaveExiste holds whether its last lookup found the key, and
    ''' mBuscaChave is True only after a lookup that ran to its end.
    ''' </summary>
    Private mChaveExiste As Boolean
    Private mBuscaChave As Boolean
    Private mCnx As ADODB.Connection
    ''' <summary>
    ''' The set opened by MontaSet. LeProximo and sMoveDados read from it, and MontaSet closes it
    ''' before opening a new one.
    ''' </summary>
    Private mDset As ADODB.Recordset
    Private mRetorno As Short
    ''' <summary>
    ''' True selects every row of CodEmpresa; False also filters on CodGSE. The BDConexao setter
    ''' forces it back to True.
    ''' </summary>
    Private mTotalSet As Boolean
    ''' <summary>
    ''' 0 orders the set by CodGSE; any other value orders it by Denominacao.
    ''' </summary>
    Private mOrdemSet As Short
    ''' <summary>
    ''' Filled by BDClasse. New starts it at -1, which MontaSet and BuscaChave refuse with error
    ''' 1020, so BDClasse must be set before either runs.
    ''' </summary>
    Private mTipoBanco As Short

    Private mCodEmpresa As String
    Private mCodGSE As String
    Private mDenominacao As String

    Public Property CodEmpresa() As String
        Get
            CodEmpresa = mCodEmpresa
        End Get
        Set(ByVal Value As String)
            mCodEmpresa = Value
        End Set
    End Property

    Public Property CodGSE() As String
        Get
            CodGSE = mCodGSE
        End Get
        Set(ByVal Value As String)
            mCodGSE = Value
        End Set
    End Property

    Public Property Denominacao() As String
        Get
            Denominacao = mDenominacao
        End Get
        Set(ByVal Value As String)
            mDenominacao = Value
        End Set
    End Property

    ''' <summary>
    ''' Setting the connection also sets TotalSet to True. A caller wanting a single key must
    ''' therefore write TotalSet False after this property, not before.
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
    ''' Stores into mTipoBanco. Any value other than -1 lets MontaSet and BuscaChave pass their
    ''' check.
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
    ''' Opens the set and loads its first row into the fields. Retorno is 0 when a row was found and
    ''' 1 when none matched. It is 2 when the connection or BDClasse is missing, CR_Traduz refuses
    ''' the text, or ADO raises.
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
        ' -1 is the value New gives, so this catches an object whose BDClasse was never set.
        If mTipoBanco = -1 Then
            Call oErr.CR_ExibeErros(1020, "", 16, "Método: " & "MontaSet", 1)
            mRetorno = 2
            Exit Sub
        End If

        '=========================================================================
        '= Executa montagem do recordset de pesquisa
        '=========================================================================

        If Not mDset Is Nothing Then
            ' Closing the earlier set first lets MontaSet be called again on the same object with
            ' a new selection.
            If mDset.State = ADODB.ObjectStateEnum.adStateOpen Then mDset.Close()
        End If
        mDset = Nothing
        mDset = New ADODB.Recordset

        vMsgErro = ""
        vSQLGerado = "SELECT * FROM GSE_CARGO"
        vSQLGerado = vSQLGerado & " WHERE "
        ' For example, CodEmpresa 01, TotalSet False, CodGSE A1 and OrdemSet 0 build SELECT * FROM
        ' GSE_CARGO WHERE  CodEmpresa =$[01] AND CodGSE =$[A1] ORDER BY CodGSE ASC, which
        ' CR_Traduz then turns into the statement that is run.
        vSQLGerado = vSQLGerado & " CodEmpresa =$[" & mCodEmpresa & "]"
        If mTotalSet = False Then
            vSQLGerado = vSQLGerado & " AND CodGSE =$[" & mCodGSE & "]"
        End If

        If mOrdemSet = 0 Then
            vSQLGerado = vSQLGerado & " ORDER BY CodGSE ASC"
        Else
            vSQLGerado = vSQLGerado & " ORDER BY Denominacao ASC"
        End If
        ' CR_SQLGerado is executed only when CR_Traduz accepts the text. On refusal, its message
        ' and the generated text are shown and nothing runs.
        If vSQL.CR_Traduz(vSQLGerado, False) = True Then
            mDset = mCnx.Execute(vSQL.CR_SQLGerado, , 0)
        Else
            Call oErr.CR_ExibeErros(1019, vSQL.CR_MsgErro & vbNewLine & vSQL.CR_SQLGerado, 16, "Método: " & "MontaSet", 0)
            mRetorno = 2
            Exit Sub
        End If
        vSQL = Nothing

        ' An empty set gives Retorno 1 without calling sMoveDados, so the properties still hold
        ' whatever they held before.
        If mDset.EOF Then
            mRetorno = 1
            Exit Sub
        End If

        '=========================================================================
        '= Move dados lidos para propriedades
        '=========================================================================
        Call sMoveDados()

        Exit Sub

Trata_Erro:
        Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: " & "MontaSet", 0)
        mRetorno = 2
    End Sub

    ''' <summary>
    ''' Looks up CodEmpresa and CodGSE and returns whether that row exists, recording the answer in
    ''' mChaveExiste. mBuscaChave is cleared first and set True only when the lookup completes, so a
    ''' refused translation or an ADO error leaves both it and the result False.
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
            ' These early exits return False without touching mChaveExiste, which keeps the value
            ' from the previous lookup.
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
        vSQLGerado = "SELECT * FROM GSE_CARGO"
        vSQLGerado = vSQLGerado & " WHERE "
        vSQLGerado = vSQLGerado & " CodEmpresa =$[" & mCodEmpresa & "]"
        vSQLGerado = vSQLGerado & " AND CodGSE =$[" & mCodGSE & "]"
        vSQL = oSQL
        If vSQL.CR_Traduz(vSQLGerado, False) = True Then
            vRds = mCnx.Execute(vSQL.CR_SQLGerado, , 0)
        Else
            Call oErr.CR_ExibeErros(1019, vSQL.CR_MsgErro & vbNewLine & vSQL.CR_SQLGerado, 16, "Método: " & "BuscaChave", 0)
            GoTo Sair_BuscaChave
        End If
        vSQL = Nothing

        ' Only whether the set is empty is tested; the row's columns are not copied into the
        ' fields.
        If vRds.EOF Then
            mChaveExiste = False
            BuscaChave = False
        Else
            mChaveExiste = True
            BuscaChave = True
        End If

        mBuscaChave = True

Sair_BuscaChave:
        ' Every path, including the error handler, ends here so the lookup recordset is closed.
        If Not vRds Is Nothing Then
            If vRds.State = ADODB.ObjectStateEnum.adStateOpen Then vRds.Close()
        End If
        vRds = Nothing
        Exit Function

Trata_Erro:
        Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: " & "BuscaChave", 0)
        mBuscaChave = False
        BuscaChave = False
        Resume Sair_BuscaChave

    End Function

    ''' <summary>
    ''' Writes the current fields by key, running its own lookup of CodEmpresa and CodGSE rather
    ''' than reading BuscaChave's result. pModo 1 inserts and needs the key absent, else error 15;
    ''' any other pModo updates and needs the key present, else error 45. Both refusals show the
    ''' error and give Retorno 2.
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
        vMsgErro = ""
        vSQLGerado = "SELECT * FROM GSE_CARGO"
        vSQLGerado = vSQLGerado & " WHERE "
        vSQLGerado = vSQLGerado & " CodEmpresa =$[" & mCodEmpresa & "]"
        vSQLGerado = vSQLGerado & " AND CodGSE =$[" & mCodGSE & "]"
        vSQL = oSQL
        If vSQL.CR_Traduz(vSQLGerado, False) = True Then
            vRds = mCnx.Execute(vSQL.CR_SQLGerado, , 0)
        Else
            Call oErr.CR_ExibeErros(1019, vSQL.CR_MsgErro, 16, "Método: " & "Salva", 0)
            mRetorno = 2
            GoTo Sair_Salva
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
                vIncluir = 1
            Else
                Call oErr.CR_ExibeErros(45, "", 16, "Método: " & "Salva", 1)
                mRetorno = 2
                GoTo Sair_Salva
            End If
        Else
            '=========================================================================
            '= Registro existente 
            '=========================================================================
            If pModo = 1 Then
                Call oErr.CR_ExibeErros(15, "", 16, "Método: " & "Salva", 1)
                mRetorno = 2
                GoTo Sair_Salva
            Else
                vIncluir = 0
            End If
        End If

        ' An insert writes all three columns. An update changes only Denominacao and finds the row
        ' by CodEmpresa and CodGSE, so Salva never alters a key.
        If vIncluir = 1 Then
            '=========================================================================
            '= Inclusao
            '=========================================================================
            vSQLGerado = "INSERT INTO GSE_CARGO("
            vSQLGerado = vSQLGerado & "CodEmpresa,"
            vSQLGerado = vSQLGerado & "CodGSE,"
            vSQLGerado = vSQLGerado & "Denominacao)"
            vSQLGerado = vSQLGerado & " VALUES ("
            vSQLGerado = vSQLGerado & "$[" & mCodEmpresa & "],"
            vSQLGerado = vSQLGerado & "$[" & mCodGSE & "],"
            vSQLGerado = vSQLGerado & "$[" & mDenominacao & "])"
        Else
            '=========================================================================
            '= Alteracao
            '=========================================================================
            vSQLGerado = "UPDATE GSE_CARGO SET Denominacao =$[" & mDenominacao & "]"
            vSQLGerado = vSQLGerado & " WHERE "
            vSQLGerado = vSQLGerado & " CodEmpresa =$[" & mCodEmpresa & "]"
            vSQLGerado = vSQLGerado & " AND CodGSE =$[" & mCodGSE & "]"
        End If

        vSQL = oSQL
        If vSQL.CR_Traduz(vSQLGerado, False) = True Then
            mCnx.Execute((vSQL.CR_SQLGerado))
        Else
            Call oErr.CR_ExibeErros(1019, vSQL.CR_MsgErro & vbNewLine & vSQL.CR_SQLGerado, 16, "Método: " & "Salva", 0)
            mRetorno = 2
            GoTo Sair_Salva
        End If
        vSQL = Nothing

        mRetorno = 0

' Reached on success, on each refusal and through Resume from Trata_Erro, so the lookup recordset
' is closed on every path.
Sair_Salva:
        If Not vRds Is Nothing Then
            If vRds.State = ADODB.ObjectStateEnum.adStateOpen Then vRds.Close()
        End If
        vRds = Nothing
        Exit Sub

Trata_Erro:
        Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: " & "Salva", 0)
        mRetorno = 2
        Resume Sair_Salva
    End Sub

    ''' <summary>
    ''' Copies the current row of mDset into the fields, turning database nulls into empty strings.
    ''' Retorno is 1 when there is no set or no current row. It is 2 if reading a column raises, and
    ''' any fields copied before the failure keep their new values.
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
        If IsDBNull(mDset.Fields("CodGSE").Value) Then
            mCodGSE = ""
        Else
            mCodGSE = mDset.Fields("CodGSE").Value
        End If
        If IsDBNull(mDset.Fields("Denominacao").Value) Then
            mDenominacao = ""
        Else
            mDenominacao = mDset.Fields("Denominacao").Value
        End If

        mRetorno = 0

        Exit Sub

Trata_Erro:
        Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: " & "MoveDados", 0)
        mRetorno = 2
    End Sub

    ''' <summary>
    ''' Deletes the row of CodEmpresa and CodGSE. Retorno is 0 once the statement runs, whether or
    ''' not a row matched, and 2 on a refused translation or an ADO error.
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


        vSQLGerado = "DELETE FROM GSE_CARGO"
        vSQLGerado = vSQLGerado & " WHERE "
        vSQLGerado = vSQLGerado & " CodEmpresa =$[" & mCodEmpresa & "]"
        vSQLGerado = vSQLGerado & " AND CodGSE =$[" & mCodGSE & "]"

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
    ''' Moves to the next row and loads it. Under On Error Resume Next, a MoveNext that raises, such
    ''' as one made while already at EOF, is passed over, and the EOF test that follows then gives
    ''' Retorno 1.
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

#Region " Controle de codigo "
    Private Sub Class_Initialize_VB6()
    End Sub

    ''' <summary>
    ''' Only drops the references to the set and the connection; neither object is closed here.
    ''' </summary>
    Private Sub Class_Terminate_VB6()
        On Error Resume Next

        '=========================================================================
        '= Finaliza as variáveis RecordSet e Connection
        '=========================================================================
        mDset = Nothing
        mCnx = Nothing

    End Sub

    Public Sub New()
        MyBase.New()

        '=========================================================================
        '= Inicializar Variáveis
        '=========================================================================
        mChaveExiste = False
        mBuscaChave = False
        mCnx = Nothing
        mDset = Nothing
        ' -1 marks BDClasse as not yet given, which the checks in MontaSet and BuscaChave rely on.
        mTipoBanco = -1

        '=========================================================================
        '= Inicializar Campos
        '=========================================================================
        mCodEmpresa = ""
        mCodGSE = ""
        mDenominacao = ""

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
        ' Dispose(Boolean) ignores its flag and always runs Class_Terminate_VB6, so disposing only
        ' releases the two references.
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region

End Class
