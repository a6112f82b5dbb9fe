Option Strict On
Option Explicit On

Friend Class o77SauCipaGrupo
    Implements IDisposable

    Private Const ctObj As String = "o77SauCipaGrupo"
    Private mChaveExiste As Boolean = False
    Private mBuscaChave As Boolean = False
    'Conexao com o banco de dados
    Private mCnx As ADODB.Connection = Nothing
    'Cursor
    Private mDSet As ADODB.Recordset = Nothing
    'Retorno de erros(inclusive variavel de ambiente)
    Private mRetorno As Short

    Private mTotalSet As Boolean
    Private mOrdemSet As Short
    Private mTipoBanco As Short = -1

    Private mgrpCodCNAE As String = ""
    Private mgrpDescricao As String = ""
    Private mgrpCodGrupo As String = ""
    'Fim da declaração dos campos de SAU_CIPA_GRUPO
    '-- As propriedades desta classe (geradas pelo S70) são:
    Public Property CodCNAE() As String
        Get
            '------------
            CodCNAE = mgrpCodCNAE
        End Get
        Set(ByVal Value As String)
            '------------
            mgrpCodCNAE = Value
        End Set
    End Property

    Public Property Descricao() As String
        Get
            '------------
            Descricao = mgrpDescricao
        End Get
        Set(ByVal Value As String)
            '------------
            mgrpDescricao = Value
        End Set
    End Property

    Public Property CodGrupo() As String
        Get
            '------------
            CodGrupo = mgrpCodGrupo
        End Get
        Set(ByVal Value As String)
            '------------
            mgrpCodGrupo = Value
        End Set
    End Property

    Public Property BDConexao() As ADODB.Connection
        Get
            '------------
            BDConexao = mCnx
        End Get
        Set(ByVal Value As ADODB.Connection)
            '------------
            mCnx = New ADODB.Connection
            '------------
            mCnx = Value
            mTotalSet = True
        End Set
    End Property

    Public ReadOnly Property Retorno() As Short
        Get
            'As quatro situações são:
            'retorno = 0 = Nenhum erro
            'retorno = 1 = EOF ou BOF(nenhuma linha foi selecionada)
            'retorno = 2 = Alguma falha ocorreu
            'retorno =-1 = "Closed" se os serviços foram requisitados para uma
            '            conexão que já havia sido fechada.
            Retorno = mRetorno

        End Get
    End Property

    Public WriteOnly Property TotalSet() As Boolean
        Set(ByVal Value As Boolean)
            '------------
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
            '------------
            mOrdemSet = Value
        End Set
    End Property

    Sub MontaSet()
        '-------------------
        Dim mSQLScript As String
        'Inicializa variaveis de acordo com seus tipos, estruturas ou classes

        On Error GoTo Trata_Erro 'Ativa o tratamento de erros.

        'Inicio
        mSQLScript = ""

        If mCnx Is Nothing Then
            Call oErr.CR_ExibeErros(1002, "", 16, "Método: MontaSet", 1)
            mRetorno = 2
            Exit Sub
        Else 'Valida Conexao com o banco de dados
            If mTipoBanco = -1 Then
                Call oErr.CR_ExibeErros(1020, "", 16, "Método: MontaSet", 1)
                mRetorno = 2
                Exit Sub
            End If
        End If

        If Not mDSet Is Nothing AndAlso mDSet.State = ADODB.ObjectStateEnum.adStateOpen Then mDSet.Close()
        mDSet = Nothing
        mDSet = New ADODB.Recordset


        'A linha de SQL e montada
        mSQLScript = "SELECT * FROM SAU_CIPA_GRUPO"

        If Not mTotalSet Then
            If mgrpCodCNAE <> "" Then
                mSQLScript = mSQLScript & " WHERE "

            End If
            If mgrpCodCNAE <> "" Then
                mSQLScript = mSQLScript & " grpCodCNAE =$[" & mgrpCodCNAE & "]"

            End If
        End If

        'executa instrucao sql
        'chama a Funcao para traduzir o SQL
        '-----------------------------------
        With oSQL
            '-----------------
            If .CR_Traduz(mSQLScript) Then
                mDSet = mCnx.Execute(.CR_SQLGerado, , 0)
                '-----------------
            Else
                Call oErr.CR_ExibeErros(1019, _
                .CR_MsgErro & vbCrLf & .CR_SQLGerado, 16, "Método: MontaSet")
                mRetorno = 2
                Exit Sub
                '-----------------
            End If
        End With

        If mDSet.EOF Then
            mRetorno = 1
        Else
            Call sMoveDados()
        End If

        On Error GoTo 0

        Exit Sub

        '<---------->
Trata_Erro:
        Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MontaSet")
        mRetorno = 2
    End Sub

    Public Function BuscaChave() As Boolean
        Dim mSQLScript As String
        Dim mDSet As ADODB.Recordset
        'Inicializa variaveis de acordo com seus tipos, estruturas ou classes

        On Error GoTo Trata_Erro 'Ativa o tratamento de erros.

        'Inicio
        mSQLScript = ""
        mBuscaChave = False

        BuscaChave = False
        If mCnx Is Nothing Then
            Call oErr.CR_ExibeErros(1002, "", 16, "Método: BuscaChave", 1)
            Exit Function
        Else 'Valida Conexao com o banco de dados
            If mTipoBanco = -1 Then
                Call oErr.CR_ExibeErros(1020, "", 16, "Método: BuscaChave", 1)
                Exit Function
            End If

        End If


        'A linha de SQL e montada
        mSQLScript = "SELECT * FROM SAU_CIPA_GRUPO"
        mSQLScript = mSQLScript & " WHERE "
        mSQLScript = mSQLScript & " grpCodCNAE =$[" & mgrpCodCNAE & "]"

        'executa instrucao sql
        'chama a Funcao para traduzir o SQL
        '-----------------------------------
        With oSQL
            '------------
            If .CR_Traduz(mSQLScript) Then
                mDSet = mCnx.Execute(.CR_SQLGerado, , 0)
                '------------
            Else
                Call oErr.CR_ExibeErros(1019, _
                .CR_MsgErro & vbCrLf & .CR_SQLGerado, 16, "Método: BuscaChave")
                GoTo Sai_Funcao
                '------------
            End If
        End With

        If mDSet.EOF Then
            mChaveExiste = False
            BuscaChave = False
        Else
            mChaveExiste = True
            BuscaChave = True
        End If

        mBuscaChave = True

Sai_Funcao:
        If Not mDSet Is Nothing AndAlso mDSet.State = ADODB.ObjectStateEnum.adStateOpen Then mDSet.Close()
        mDSet = Nothing
        Exit Function

        '<--------->
Trata_Erro:
        Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: BuscaChave")
        mBuscaChave = False
        BuscaChave = False
        Resume Sai_Funcao
    End Function

    Public Sub Salva(ByVal pModo As Short)
        'pModo define se o registro vai ser incluido ou alterado
        '===============================================
        'pModo = 1  "Inclusão",  pModo = 2 "Alteração"
        '===============================================

        Dim mSQLScript As String
        Dim mOperacao As Short
        'Inicializa variaveis de acordo com seus tipos, estruturas ou classes

        On Error GoTo Trata_Erro 'Ativa o tratamento de erros.

        'Inicio
        mSQLScript = ""

        'Ao salvar a rotina implementada avalia se é Inclusão ou alteração e da forma de chamada das rotinas do ADO
        If Not mBuscaChave Then 'SE Não foi executado um BuscaChave Então
            Call oErr.CR_ExibeErros(1024, "", 16, "Método: Salva", 1)
            mRetorno = 2
            Exit Sub 'Sai
        End If
        'Senão 
        If Not mChaveExiste Then 'SE Não Achou (Inclusão)
            'Se for Alteracao Erro
            If pModo = 1 Then
                mOperacao = 1
            Else
                Call oErr.CR_ExibeErros(45, "", 16, "Método: Salva", 0)
                mRetorno = 2
                Exit Sub 'Sai
            End If
            'Senão (Alteração)
        Else 'Achou
            'Se pModo for Inclusão Então Erro
            If pModo <> 1 Then
                mOperacao = 0
            Else
                Call oErr.CR_ExibeErros(15, "", 16, "Método: Salva", 0)
                mRetorno = 2
                Exit Sub 'Sai
            End If
        End If

Monta_SQL:
        If mOperacao = 1 Then 'Inclusão
            'A linha de SQL e montada
            mSQLScript = "INSERT INTO SAU_CIPA_GRUPO("
            'Campo PK chave primária
            mSQLScript = mSQLScript & "grpCodCNAE,"
            mSQLScript = mSQLScript & "grpDescricao,"
            mSQLScript = mSQLScript & "grpCodGrupo)"
            mSQLScript = mSQLScript & " VALUES ("
            mSQLScript = mSQLScript & "$[" & mgrpCodCNAE & "],"
            mSQLScript = mSQLScript & "$[" & mgrpDescricao & "],"
            mSQLScript = mSQLScript & "$[" & mgrpCodGrupo & "])"

        Else 'Alteração
            'A linha de SQL e montada

            mSQLScript = "UPDATE SAU_CIPA_GRUPO SET "
            mSQLScript = mSQLScript & "grpDescricao =$[" & mgrpDescricao & "],"
            mSQLScript = mSQLScript & "grpCodGrupo =$[" & mgrpCodGrupo & "]"
            mSQLScript = mSQLScript & " WHERE "
            mSQLScript = mSQLScript & " grpCodCNAE =$[" & mgrpCodCNAE & "]"

        End If

        'executa instrucao sql
        'chama a Funcao para traduzir o SQL
        '-----------------------------------
        With oSQL
            '-----------
            If .CR_Traduz(mSQLScript) Then
                mCnx.Execute(.CR_SQLGerado, , ADODB.ExecuteOptionEnum.adOptionUnspecified)
                '-----------
            Else
                Call oErr.CR_ExibeErros(1019, _
                .CR_MsgErro & vbCrLf & .CR_SQLGerado, 16, "Método: Salva")
                mRetorno = 2
                Exit Sub
                '-----------
            End If
        End With

        mRetorno = 0

Sai_Funcao:
        Exit Sub

        '<--------->
Trata_Erro:
        If oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Salva") = 4 Then
            Resume Monta_SQL
        End If
        mRetorno = 2
        Resume Sai_Funcao
    End Sub

    Private Sub sMoveDados()
        'Passa para as propriedades os valores obtidos por meio dos SELECTS
        'executados neste objeto
        '-------------------

        'Se nao existe linha corrente
        On Error GoTo Trata_Erro

        If mDSet Is Nothing Then
            mRetorno = 1
            Exit Sub

        ElseIf mDSet.EOF Then
            mRetorno = 1
            Exit Sub
        End If

        If IsDBNull(mDSet.Fields("grpCodCNAE").Value) Then
            mgrpCodCNAE = ""
        Else
            mgrpCodCNAE = CStr(mDSet.Fields("grpCodCNAE").Value)
        End If

        If IsDBNull(mDSet.Fields("grpDescricao").Value) Then
            mgrpDescricao = ""
        Else
            mgrpDescricao = CStr(mDSet.Fields("grpDescricao").Value)
        End If

        If IsDBNull(mDSet.Fields("grpCodGrupo").Value) Then
            mgrpCodGrupo = ""
        Else
            mgrpCodGrupo = CStr(mDSet.Fields("grpCodGrupo").Value)
        End If

        mRetorno = 0

        On Error GoTo 0

        Exit Sub

        '<---------->
Trata_Erro:
        Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MoveDados")
        mRetorno = 2

    End Sub
    Public Sub Exclui()

        Dim mSQLScript As String
        'Inicializa variaveis de acordo com seus tipos, estruturas ou classes

        On Error GoTo Trata_Erro 'Ativa o tratamento de erros.

        'Inicio
        mSQLScript = ""

        'A linha de SQL e montada
        mSQLScript = "DELETE FROM SAU_CIPA_GRUPO"
        mSQLScript = mSQLScript & " WHERE "
        mSQLScript = mSQLScript & " grpCodCNAE =$[" & mgrpCodCNAE & "]"

        'executa instrucao sql
        'chama a Funcao para traduzir o SQL
        '-----------------------------------
        With oSQL
            '-----------
            If .CR_Traduz(mSQLScript) Then
                mCnx.Execute(.CR_SQLGerado, , ADODB.ExecuteOptionEnum.adOptionUnspecified)
                '-----------
            Else
                Call oErr.CR_ExibeErros(1019, _
                .CR_MsgErro & vbCrLf & .CR_SQLGerado, 16, "Método: Exclui")
                mRetorno = 2
                Exit Sub
                '-----------
            End If
        End With
        mRetorno = 0

        On Error GoTo 0

        Exit Sub

        '<--------->
Trata_Erro:
        Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Exclui")
        mRetorno = 2
    End Sub

    Public Sub LeProximo()
        On Error Resume Next
        'Inicio
        'Verifica se ja nao eh EOF ou é BOF
        'MoveDados retornarar zero se movimentacao foi
        'efetuada corretamente
        If mDSet Is Nothing Then
            mRetorno = 1
        Else
            mDSet.MoveNext()
            If mDSet.EOF Then
                mRetorno = 1
            Else
                Call sMoveDados()
            End If
        End If
    End Sub

    Private Sub Class_Initialize_VB6()
    End Sub


    Private Sub Class_Terminate_VB6()
        On Error Resume Next
        'Inicio
        If Not mDSet Is Nothing AndAlso mDSet.State = ADODB.ObjectStateEnum.adStateOpen Then mDSet.Close()
        mDSet = Nothing
        mCnx = Nothing

    End Sub

    Public Sub New()
        MyBase.New()
        Class_Initialize_VB6()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        Class_Terminate_VB6()
    End Sub

End Class
