Option Strict Off
Option Explicit On

Friend Class o76HistoricoLotacaoCompelementar
    Implements IDisposable

    'Nome da Classe no Objeto Pessoa
    Const ctObj As String = "o76HistoricoLotacaoCompelementar"

    'Objeto de conexão com o banco de dados
    Private mCnx As ADODB.Connection = Nothing

    'Objeto de set de dados
    Private mRst As ADODB.Recordset = Nothing

    'Estado do Objeto
    Private mRetorno As Integer

    Private mTotalSet As Boolean

    Private mOrdemSet As Short

    'Classe de acesso ao banco de dados
    Private mTipoBanco As Short = -1

    'Objeto de id customizado
    Private mCustomID As String = ""

    'Propriedades de coluna da tabela

    Private mCodPessoa As Integer
    Private mDataEntrada As String
    Private mCodLotacao As String = ""
    Private mObservacao01 As String = ""


    Public Property CustomID() As String
        Get
            'Retorna o identificador do objeto

            CustomID = mCustomID

        End Get
        Set(ByVal Value As String)

            'Atribui o identificador personalizado do objeto
            mCustomID = Value

        End Set
    End Property

    Public Property CodPessoa() As Integer
        Get

            'Retorna valor lido do banco de dados
            CodPessoa = mCodPessoa

        End Get
        Set(ByVal Value As Integer)

            'Atribui valor para gravação
            mCodPessoa = Value

        End Set
    End Property

    Public Property DataEntrada() As String
        Get

            'Retorna valor lido do banco de dados
            DataEntrada = mDataEntrada

        End Get
        Set(ByVal Value As String)

            'Atribui valor para gravação
            mDataEntrada = Value

        End Set
    End Property

    Public Property CodLotacao() As String
        Get

            'Retorna valor lido do banco de dados
            CodLotacao = mCodLotacao

        End Get
        Set(ByVal Value As String)

            'Atribui valor para gravação
            mCodLotacao = Value

        End Set
    End Property

    Public Property Observacao01() As String
        Get

            'Retorna valor lido do banco de dados
            Observacao01 = mObservacao01

        End Get
        Set(ByVal Value As String)

            'Atribui valor para gravação
            mObservacao01 = Value

        End Set
    End Property


    Public Property BDConexao() As ADODB.Connection
        Get

            'Retorna a Conexão com o Banco a ser utilizada pelo Componente

            BDConexao = mCnx

        End Get
        Set(ByVal Value As ADODB.Connection)

            'Atribui a propriedade que define qual conexão será utilizada pelo
            'Componente

            mCnx = New ADODB.Connection
            mCnx = Value

            mTotalSet = True

        End Set
    End Property

    Public ReadOnly Property Retorno() As Short
        Get

            'Retorna o código do último evento ocorrido com a classe

            Retorno = mRetorno

        End Get
    End Property

    Public WriteOnly Property TotalSet() As Boolean
        Set(ByVal Value As Boolean)

            'Define se as propriedades da classe serão todas
            'lidas do banco no leitura do set ou apenas a chave.
            mTotalSet = Value

        End Set
    End Property

    Public WriteOnly Property BDClasse() As Short
        Set(ByVal Value As Short)

            'Define qual a classe de acesso a dados
            'será utilizada para acessar a tabela

            mTipoBanco = Value

        End Set
    End Property

    Public WriteOnly Property OrdemSet() As Short
        Set(ByVal Value As Short)

            'Define qual a ordem de preenchimento do set
            'de dados a ser lido.
            mOrdemSet = Value

        End Set
    End Property


    Public Sub Edita()

        On Error GoTo TrataErro

        Dim lWSQL As String


        lWSQL = "UPDATE HIST_LOTACAO_COMPLEMENTO SET "
        lWSQL = lWSQL & "hltObservacao01 = $[" & mObservacao01 & "]"

        lWSQL = lWSQL & " WHERE "
        lWSQL = lWSQL & "hltCodPessoa = %" & mCodPessoa
        lWSQL = lWSQL & " AND "
        lWSQL = lWSQL & "hltDataEntrada = @" & mDataEntrada
        lWSQL = lWSQL & " AND "
        lWSQL = lWSQL & "hltCodLotacao = $[" & mCodLotacao & "]"


        With CR77Lib.oSQL

            If .CR_Traduz(lWSQL, False) Then
                mCnx.Execute(.CR_SQLGerado)
                mRetorno = 0

            Else

                Call CR77Lib.oErr.CR_ExibeErros(1019, _
                                    .CR_MsgErro & vbNewLine & _
                                    .CR_SQLGerado, _
                                    16, "Método: Edita", 0)

                mRetorno = 2

            End If

        End With

SaidaDoMetodo:

        Exit Sub

TrataErro:

        Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Edita", 0)

        mRetorno = 45

        Resume SaidaDoMetodo

    End Sub

    Public Sub Exclui()

        On Error GoTo TrataErro

        Dim lWSQL As String


        lWSQL = "DELETE FROM HIST_LOTACAO_COMPLEMENTO"

        mRetorno = 2

        lWSQL = lWSQL & " WHERE "
        lWSQL = lWSQL & "hltCodPessoa = %" & mCodPessoa
        lWSQL = lWSQL & " AND "
        lWSQL = lWSQL & "hltDataEntrada = @" & mDataEntrada
        lWSQL = lWSQL & " AND "
        lWSQL = lWSQL & "hltCodLotacao = $[" & mCodLotacao & "]"

        With CR77Lib.oSQL

            If .CR_Traduz(lWSQL, False) Then
                mCnx.Execute(.CR_SQLGerado)
                mRetorno = 0

            Else

                Call CR77Lib.oErr.CR_ExibeErros(1019, _
                                    .CR_MsgErro & vbNewLine & _
                                    .CR_SQLGerado, _
                                    16, "Método: Exclui", 0)

            End If

        End With

SaidaDoMetodo:

        Exit Sub

TrataErro:

        Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Exclui", 0)

        mRetorno = 2

        Resume SaidaDoMetodo
    End Sub


    Public Sub Inclui()

        On Error GoTo TrataErro

        Dim lWSQL As String


        lWSQL = "INSERT INTO HIST_LOTACAO_COMPLEMENTO "
        lWSQL = lWSQL & "("
        lWSQL = lWSQL & "hltCodPessoa,"
        lWSQL = lWSQL & "hltDataEntrada,"
        lWSQL = lWSQL & "hltCodLotacao,"
        lWSQL = lWSQL & "hltObservacao01"
        lWSQL = lWSQL & ")"

        lWSQL = lWSQL & " VALUES "
        lWSQL = lWSQL & "("
        lWSQL = lWSQL & "%" & mCodPessoa & ","
        lWSQL = lWSQL & "@" & mDataEntrada & ","
        lWSQL = lWSQL & "$[" & mCodLotacao & "],"
        lWSQL = lWSQL & "$[" & mObservacao01 & "]"
        lWSQL = lWSQL & ")"

        With CR77Lib.oSQL

            If .CR_Traduz(lWSQL, False) Then
                mCnx.Execute(.CR_SQLGerado)

                mRetorno = 0

            Else

                Call CR77Lib.oErr.CR_ExibeErros(1019, _
                                    .CR_MsgErro & vbNewLine & _
                                    .CR_SQLGerado, _
                                    16, "Método: Inclui", 0)

                mRetorno = 2

            End If

        End With

SaidaDoMetodo:

        Exit Sub

TrataErro:

        mRetorno = 15

        Resume SaidaDoMetodo

    End Sub


    Public Sub LeProximo()

        On Error Resume Next

        If mRst Is Nothing Then
            mRetorno = 1
        Else
            mRst.MoveNext()
            If mRst.EOF Then
                mRetorno = 1
            Else
                Call MoveDados()
            End If
        End If
    End Sub

    Public Sub MontaSet()
        On Error GoTo TrataErro

        Dim lWSQL As String

        lWSQL = ""
        mRetorno = 2


        'Somente continua se a conexão for válida
        If mCnx Is Nothing Then
            CR77Lib.oErr.CR_ExibeErros(1002, "", 16, "Método: MontaSet", 1)
            Exit Sub
        End If

        'Somente continua se a classe de acesso a dados for válida
        If mTipoBanco = -1 Then
            CR77Lib.oErr.CR_ExibeErros(1020, "", 16, "Método: MontaSet", 1)
            Exit Sub
        End If


        'Destroi o objeto Recordset
        If Not mRst Is Nothing Then
            If (mRst.State And ADODB.ObjectStateEnum.adStateOpen) <> 0 Then mRst.Close()
        End If
        mRst = Nothing
        mRst = New ADODB.Recordset

        'ScriptSQL
        lWSQL = "SELECT *"
        lWSQL = lWSQL & " FROM "
        lWSQL = lWSQL & "HIST_LOTACAO_COMPLEMENTO"

        lWSQL = lWSQL & " WHERE "
        lWSQL = lWSQL & "hltCodPessoa = %" & mCodPessoa
        lWSQL = lWSQL & " AND "
        lWSQL = lWSQL & "hltDataEntrada = @" & mDataEntrada
        lWSQL = lWSQL & " AND "
        lWSQL = lWSQL & "hltCodLotacao = $[" & mCodLotacao & "]"

        With CR77Lib.oSQL

            If .CR_Traduz(lWSQL, False) Then

                mRst = mCnx.Execute(.CR_SQLGerado, , 0)

                mRetorno = 1

                If Not mRst.EOF Then
                    MoveDados()
                End If
            Else

                CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, _
                                    16, "Método: MontaSet", 0)

            End If

        End With

SaidaDoMetodo:

        Exit Sub

TrataErro:

        Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MontaSet", 0)

        Resume SaidaDoMetodo

    End Sub

    Private Sub MoveDados()

        On Error GoTo TrataErro

        mRetorno = 1

        If mRst Is Nothing Then
            Exit Sub
        ElseIf mRst.EOF Then
            Exit Sub
        End If


        mCodPessoa = 0 & mRst.Fields("hltCodPessoa").Value
        mDataEntrada = "" & mRst.Fields("hltDataEntrada").Value
        mCodLotacao = "" & mRst.Fields("hltCodLotacao").Value
        mObservacao01 = "" & mRst.Fields("hltObservacao01").Value

        mRetorno = 0

SaidaDoMetodo:

        Exit Sub

TrataErro:

        Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MoveDados", 0)

        mRetorno = 2

        Resume SaidaDoMetodo
    End Sub

    Private Sub Class_Initialize_VB6()

    End Sub
    Private Sub Class_Terminate_VB6()

        On Error Resume Next

        If Not mRst Is Nothing Then mRst.Close()
        mRst = Nothing
        mCnx = Nothing

    End Sub

    '
    '  Inicialização da Classe
    '
    Public Sub New()

        MyBase.New()
        Call Class_Initialize_VB6()

    End Sub

    '
    '  Encerramento da Classe
    '
    Public Sub Dispose() Implements IDisposable.Dispose

        Dispose(True)
        GC.SuppressFinalize(Me)

    End Sub

    Protected Overridable Sub Dispose(ByVal disposing As Boolean)

        Call Class_Terminate_VB6()

    End Sub

End Class
