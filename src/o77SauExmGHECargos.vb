' Reads, checks, inserts, updates and deletes rows of SAU_EXM_GHE_CARGOS keyed by company, medical
' exam, company position and GHE code. The four key properties serve both as query filters and as
' the place where read values land. Each method builds SQL text with $[...] markers, hands it to
' oSQL.CR_Traduz and, when that succeeds, executes CR_SQLGerado on the caller's connection;
' failures are shown through oErr.CR_ExibeErros. Callers assign BDConexao and BDClasse first, then
' either run MontaSet and call LeProximo while Retorno is 0, or run BuscaChave and then Salva.
' Retorno reports 0 for success, 1 for no row or end of data and 2 for an error.
Option Strict Off
Option Explicit On
Friend Class o77SauExmGHECargos
    Implements System.IDisposable

    '===============================================================================================
    '   Constantes da Classe
    '===============================================================================================
    Private Const ctObj As String = "o77SauExmGHECargos"

    '===============================================================================================
    '   Propriedades Internas da Classe
    '===============================================================================================
    'Status
    Private mChaveExiste As Boolean
    ''' <summary>
    ''' True only after BuscaChave has run its query to completion. It is reset to False at the
    ''' start of BuscaChave and in its error handler.
    ''' </summary>
    Private mBuscaChave As Boolean

    'Objetos
    Private mCnx As ADODB.Connection
    ''' <summary>
    ''' Recordset from the latest MontaSet. LeProximo walks it and sMoveDados copies its current row
    ''' into the key fields. Each MontaSet closes it and replaces it.
    ''' </summary>
    Private mDset As ADODB.Recordset

    'Controle
    Private mRetorno As Short
    ''' <summary>
    ''' Set True by the BDConexao setter. While it is True, Exclui deletes by company and exam only.
    ''' </summary>
    Private mTotalSet As Boolean
    Private mOrdemSet As Short
    ''' <summary>
    ''' Holds -1 from the constructor until BDClasse is assigned. MontaSet and BuscaChave refuse to
    ''' run while it is -1.
    ''' </summary>
    Private mTipoBanco As Short

    '===============================================================================================
    '   Variáveis
    '===============================================================================================
    Private msgcCodEmpresa As String
    ''' <summary>
    ''' These key fields are inputs to every WHERE clause and also outputs that sMoveDados
    ''' overwrites, so reading a row replaces whatever the caller had set.
    ''' </summary>
    Private msgcCodExameMedico As String
    Private msgcCodEmpresaCargo As String
    Private msgcCodGHE As String

    ''' <summary>
    ''' Starts as an empty string from the constructor. Assignment does no trimming or checking, and
    ''' the value goes straight into the SQL text.
    ''' </summary>
    Public Property CodEmpresa() As String
        Get
            Return msgcCodEmpresa
        End Get
        Set(ByVal Value As String)
            msgcCodEmpresa = Value
        End Set
    End Property

    Public Property CodExameMedico() As String
        Get
            Return msgcCodExameMedico
        End Get
        Set(ByVal Value As String)
            msgcCodExameMedico = Value
        End Set
    End Property

    Public Property CodEmpresaCargo() As String
        Get
            Return msgcCodEmpresaCargo
        End Get
        Set(ByVal Value As String)
            msgcCodEmpresaCargo = Value
        End Set
    End Property

    Public Property CodGHE() As String
        Get
            Return msgcCodGHE
        End Get
        Set(ByVal Value As String)
            msgcCodGHE = Value
        End Set
    End Property

    ''' <summary>
    ''' Stores the caller's connection and forces TotalSet to True, so a later Exclui drops the
    ''' position and GHE conditions unless TotalSet is set to False after this assignment.
    ''' </summary>
    Public Property BDConexao() As ADODB.Connection
        Get
            Return mCnx
        End Get
        Set(ByVal Value As ADODB.Connection)
            mCnx = New ADODB.Connection
            mCnx = Value
            mTotalSet = True
        End Set
    End Property

    ''' <summary>
    ''' Last outcome: 0 success, 1 no row or end of recordset, 2 error. BuscaChave never changes it
    ''' and reports through its return value instead.
    ''' </summary>
    Public ReadOnly Property Retorno() As Short
        Get
            Retorno = mRetorno
        End Get
    End Property

    ''' <summary>
    ''' Lets a caller turn off the whole-set delete that assigning BDConexao turns on. It must be
    ''' set after BDConexao, because that setter forces the flag back to True.
    ''' </summary>
    Public WriteOnly Property TotalSet() As Boolean
        Set(ByVal Value As Boolean)
            mTotalSet = Value
        End Set
    End Property

    ''' <summary>
    ''' Any value other than -1 unlocks MontaSet and BuscaChave.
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

    '===============================================================================================
    '   Montagem de Querys
    '===============================================================================================
    Public Sub MontaSet()
        ' Queries on all four key fields and leaves the first match loaded into the properties.
        ' Retorno is written only on the exit paths, so callers must check it after every call; a
        ' successful run gets 0 from sMoveDados.
        On Error GoTo MontaSet_Err

        Dim bSQLGerado As Boolean
        Dim sSQL As String

        'Verifica se a conexão foi consistida e ajustada
        If mCnx Is Nothing Then
            '=====================================================
            'ATENCAO: Para garantir a integridade das constantes,
            'todos os erros 1000 são REAIS de preogramação.
            '=====================================================
            Call oErr.CR_ExibeErros(1002, "", 16, "Método: MontaSet", 1)
            mRetorno = 2
            Exit Sub
        End If

        'Verifica se o tipo da classe já foi setada
        If mTipoBanco = -1 Then
            Call oErr.CR_ExibeErros(1020, "", 16, "Método: MontaSet", 1)
            mRetorno = 2
            Exit Sub
        End If

        ' An earlier recordset is closed before its reference is dropped, so its cursor is
        ' released before the new query runs.
        If Not (mDset Is Nothing) Then
            If mDset.State = ADODB.ObjectStateEnum.adStateOpen Then mDset.Close()
        End If
        mDset = Nothing
        mDset = New ADODB.Recordset

        'Monta a query de acesso
        sSQL = "SELECT " & "* " & "FROM SAU_EXM_GHE_CARGOS"

        ' The $[...] markers are left for CR_Traduz to convert. Only its CR_SQLGerado output
        ' reaches the connection.
        sSQL = sSQL & " WHERE "
        sSQL = sSQL & " sgcCodEmpresa =$[" & msgcCodEmpresa & "]"
        sSQL = sSQL & " AND sgcCodExameMedico =$[" & msgcCodExameMedico & "]"
        sSQL = sSQL & " AND sgcCodEmpresaCargo =$[" & msgcCodEmpresaCargo & "]"
        sSQL = sSQL & " AND sgcCodGHE =$[" & msgcCodGHE & "]"

        With oSQL
            bSQLGerado = .CR_Traduz(sSQL, False)
            If bSQLGerado = True Then
                mDset = mCnx.Execute(.CR_SQLGerado, , 0)
            Else
                Call oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: MontaSet", 0)
                mRetorno = 2
                Exit Sub
            End If
        End With

        ' No match gives Retorno 1. The key fields keep the caller's values, because sMoveDados is
        ' not reached.
        If mDset.EOF Then
            mRetorno = 1
            Exit Sub
        End If

        'Chama a rotina que transfere os dados
        sMoveDados()

        Exit Sub

' Any runtime error, including one raised by Execute, ends with Retorno 2 after the message is
' shown.
MontaSet_Err:
        Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MontaSet", 0)
        mRetorno = 2
        Exit Sub
    End Sub

    '===============================================================================================
    '   Funções de Banco de Dados (Busca Chave/Salva/Exclui)
    '===============================================================================================
    Public Function BuscaChave() As Boolean
        ' Returns whether the row exists, also kept in mChaveExiste, which Salva reads to choose
        ' insert or update.
        On Error GoTo BuscaChave_Err

        Dim bSQLGerado As Boolean
        Dim sSQL As String
        ' A local recordset is used so that a key check never disturbs the mDset that MontaSet and
        ' LeProximo walk.
        Dim mDset_A As ADODB.Recordset

        ' The return value and mBuscaChave start False. mChaveExiste keeps its previous value
        ' until the query succeeds, so an early exit leaves Salva deciding on the older answer.
        mBuscaChave = False
        BuscaChave = False

        'Verifica se a conexão foi consistida e ajustada
        If mCnx Is Nothing Then
            '=====================================================
            'ATENCAO: Para garantir a integridade das constantes,
            'todos os erros 1000 são REAIS de preogramação.
            '=====================================================
            Call oErr.CR_ExibeErros(1002, "", 16, "Método: BuscaChave", 1)
            Exit Function
        End If

        'Verifica se o tipo da classe já foi setada
        If mTipoBanco = -1 Then
            Call oErr.CR_ExibeErros(1020, "", 16, "Método: BuscaChave", 1)
            Exit Function
        End If

        'Monta a query de acesso
        sSQL = "SELECT " & "* " & "FROM SAU_EXM_GHE_CARGOS"
        sSQL = sSQL & " WHERE "
        sSQL = sSQL & " sgcCodEmpresa =$[" & msgcCodEmpresa & "]"
        sSQL = sSQL & " AND sgcCodExameMedico =$[" & msgcCodExameMedico & "]"
        sSQL = sSQL & " AND sgcCodEmpresaCargo =$[" & msgcCodEmpresaCargo & "]"
        sSQL = sSQL & " AND sgcCodGHE =$[" & msgcCodGHE & "]"

        With oSQL
            bSQLGerado = .CR_Traduz(sSQL, False)
            If bSQLGerado = True Then
                mDset_A = mCnx.Execute(.CR_SQLGerado, , 0)
            Else
                Call oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: BuscaChave", 0)
                GoTo FIM_BUSCA
            End If
        End With

        ' Only existence is checked here. No field of the found row is copied into the properties.
        If mDset_A.EOF Then
            mChaveExiste = False
            BuscaChave = False
        Else
            mChaveExiste = True
            BuscaChave = True
        End If

        mBuscaChave = True

FIM_BUSCA:
        ' Reached on success and after errors, so the local recordset is closed and released either
        ' way.
        If Not (mDset_A Is Nothing) Then
            If mDset_A.State = ADODB.ObjectStateEnum.adStateOpen Then mDset_A.Close()
        End If
        mDset_A = Nothing

        Exit Function

' Resume FIM_BUSCA clears the error state and still runs the recordset cleanup.
BuscaChave_Err:
        Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: BuscaChave", 0)
        mBuscaChave = False
        BuscaChave = False

        Resume FIM_BUSCA

    End Function

    ''' <summary>
    ''' pModo 1 asks for an insert and any other value asks for an update, and the request must
    ''' agree with mChaveExiste. Example: if BuscaChave returned True, Salva(1) shows error 15 and
    ''' sets Retorno 2, while Salva(2) runs the UPDATE. With no earlier BuscaChave, mChaveExiste is
    ''' False and only Salva(1) is accepted.
    ''' </summary>
    Public Sub Salva(ByVal pModo As Short)
        On Error GoTo Salva_Err

        Dim bSQLGerado As Boolean
        Dim sSQL As String
        ' 1 selects INSERT and 0 selects UPDATE. It is set once by the checks above and reused if
        ' the error handler jumps back to GRAVA_SALVA.
        Dim bInc As Short

        'SE O METODO NÃO FOR CHAMADO APÓS A CHAMADA DE BUSCACHAVE, OTIMIZAR PASSANDO 1 PARA INDICAR QUE REGISTRO NÃO EXISTE
        If mChaveExiste = True Then
            If pModo = 1 Then
                '=====================================================
                'ATENCAO: Para garantir a integridade das constantes,
                'todos os erros 15 são REAIS de préprogramação.
                '=====================================================
                Call oErr.CR_ExibeErros(15, "", 16, "Método: Salva", 0)
                mRetorno = 2
                Exit Sub
            Else
                bInc = 0
            End If
        Else
            If pModo <> 1 Then
                '=====================================================
                'ATENCAO: Para garantir a integridade das constantes,
                'todos os erros 45 são REAIS de préprogramação.
                '=====================================================
                Call oErr.CR_ExibeErros(45, "", 16, "Método: Salva", 0)
                mRetorno = 2
                Exit Sub
            Else
                bInc = 1
            End If
        End If

' Retry entry point: the statement is rebuilt from the current field values each time control
' arrives here.
GRAVA_SALVA:
        If bInc = 1 Then
            sSQL = "INSERT INTO SAU_EXM_GHE_CARGOS("
            sSQL = sSQL & "sgcCodEmpresa,"
            sSQL = sSQL & "sgcCodExameMedico,"
            sSQL = sSQL & "sgcCodEmpresaCargo,"
            sSQL = sSQL & "sgcCodGHE)"

            sSQL = sSQL & " VALUES ("
            sSQL = sSQL & "$[" & msgcCodEmpresa & "],"
            sSQL = sSQL & "$[" & msgcCodExameMedico & "],"
            sSQL = sSQL & "$[" & msgcCodEmpresaCargo & "],"
            sSQL = sSQL & "$[" & msgcCodGHE & "])"
        Else
            ' The UPDATE sets sgcCodGHE and filters on all four key columns, sgcCodGHE included.
            sSQL = "UPDATE SAU_EXM_GHE_CARGOS SET "
            sSQL = sSQL & "sgcCodGHE =$[" & msgcCodGHE & "]"

            sSQL = sSQL & " WHERE "
            sSQL = sSQL & " sgcCodEmpresa =$[" & msgcCodEmpresa & "]"
            sSQL = sSQL & " AND sgcCodExameMedico =$[" & msgcCodExameMedico & "]"
            sSQL = sSQL & " AND sgcCodEmpresaCargo =$[" & msgcCodEmpresaCargo & "]"
            sSQL = sSQL & " AND sgcCodGHE =$[" & msgcCodGHE & "]"
        End If

        With oSQL
            bSQLGerado = .CR_Traduz(sSQL, False)
            If bSQLGerado = True Then
                mCnx.Execute(.CR_SQLGerado, , ADODB.ExecuteOptionEnum.adOptionUnspecified)
            Else
                Call oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: Salva", 0)
                mRetorno = 2
                Exit Sub
            End If
        End With

        mRetorno = 0
FIM_SALVA:

        Exit Sub

Salva_Err:
        ' When the message call returns 4, control goes back to GRAVA_SALVA to rebuild and
        ' re-execute the statement; any other result ends with Retorno 2. Repeated failures repeat
        ' this cycle for as long as the message keeps returning 4.
        If oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Salva", 0) = 4 Then
            Resume GRAVA_SALVA
        End If
        mRetorno = 2

        Resume FIM_SALVA

    End Sub

    ''' <summary>
    ''' Copies the current row of mDset into the four key fields, turning DBNull into empty strings,
    ''' and sets Retorno to 0. A missing or finished recordset gives 1 and leaves the fields
    ''' untouched. It is called from MontaSet and LeProximo.
    ''' </summary>
    Private Sub sMoveDados()
        On Error GoTo MoveDados_Err

        'Caso o Dataset estiver vazio
        If mDset Is Nothing Then
            mRetorno = 1
            Exit Sub
        End If

        If mDset.EOF Then
            mRetorno = 1
            Exit Sub
        End If

        'Procedimento de move dos dados
        If IsDBNull(mDset.Fields("sgcCodEmpresa").Value) = True Then
            msgcCodEmpresa = ""
        Else
            msgcCodEmpresa = (mDset.Fields("sgcCodEmpresa").Value)
        End If

        If IsDBNull(mDset.Fields("sgcCodExameMedico").Value) = True Then
            msgcCodExameMedico = ""
        Else
            msgcCodExameMedico = (mDset.Fields("sgcCodExameMedico").Value)
        End If

        If IsDBNull(mDset.Fields("sgcCodEmpresaCargo").Value) = True Then
            msgcCodEmpresaCargo = ""
        Else
            msgcCodEmpresaCargo = (mDset.Fields("sgcCodEmpresaCargo").Value)
        End If

        If IsDBNull(mDset.Fields("sgcCodGHE").Value) = True Then
            msgcCodGHE = ""
        Else
            msgcCodGHE = (mDset.Fields("sgcCodGHE").Value)
        End If

        mRetorno = 0

        Exit Sub

' Fields are assigned one at a time, so a failed read can leave earlier fields updated and later
' ones holding their old values.
MoveDados_Err:
        Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MoveDados", 0)
        mRetorno = 2

    End Sub

    ''' <summary>
    ''' No check of mCnx or BDClasse runs before the statement is built. A missing connection
    ''' surfaces through the error handler with Retorno 2.
    ''' </summary>
    Public Sub Exclui()
        On Error GoTo Exclui_Err

        Dim bSQLGerado As Boolean
        Dim sSQL As String

        'Monta a query de acesso
        sSQL = "DELETE FROM SAU_EXM_GHE_CARGOS"
        sSQL = sSQL & " WHERE "
        sSQL = sSQL & " sgcCodEmpresa =$[" & msgcCodEmpresa & "]"
        sSQL = sSQL & " AND sgcCodExameMedico =$[" & msgcCodExameMedico & "]"

        ' Example: after setting CodEmpresa, CodExameMedico and BDConexao, Exclui removes every
        ' row for that company and exam. Setting TotalSet to False after BDConexao limits the
        ' delete to the single four-key row.
        If mTotalSet = False Then
            sSQL = sSQL & " AND sgcCodEmpresaCargo =$[" & msgcCodEmpresaCargo & "]"
            sSQL = sSQL & " AND sgcCodGHE =$[" & msgcCodGHE & "]"
        End If

        With oSQL
            bSQLGerado = .CR_Traduz(sSQL, False)
            If bSQLGerado = True Then
                mCnx.Execute(.CR_SQLGerado, , ADODB.ExecuteOptionEnum.adOptionUnspecified)
            Else
                Call oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: Exclui", 0)
                mRetorno = 2
                Exit Sub
            End If
        End With

        mRetorno = 0

        Exit Sub

Exclui_Err:
        Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Exclui", 0)
        mRetorno = 2
        Exit Sub
    End Sub

    '===============================================================================================
    '   Navegação no Dset
    '===============================================================================================
    Public Sub LeProximo()  'NOVO 20/04/2001
        ' On Error Resume Next lets a failed MoveNext fall through to the EOF test instead of
        ' raising. sMoveDados then sets Retorno to 0 for a loaded row, so callers loop while
        ' Retorno is 0.
        On Error Resume Next

        If (mDset Is Nothing) Then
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

    Private Sub Class_Terminate_VB6()
        'Fecha o dataset, destroi o objeto e fecha o alerta
        On Error Resume Next
        ' The recordset is dropped without Close. The caller's connection is only dereferenced,
        ' not closed.
        mDset = Nothing
        mCnx = Nothing
    End Sub

    Public Sub New()
        MyBase.New()

        'Inicializa as propriedades
        mChaveExiste = False
        mBuscaChave = False
        mCnx = Nothing
        mDset = Nothing
        ' -1 is the marker that MontaSet and BuscaChave treat as the database type not yet set.
        ' mChaveExiste False above makes Salva expect an insert until BuscaChave runs.
        mTipoBanco = -1
        msgcCodEmpresa = ""
        msgcCodExameMedico = ""
        msgcCodEmpresaCargo = ""
        msgcCodGHE = ""

        Call Class_Initialize_VB6()

    End Sub

    Public Sub Dispose() Implements System.IDisposable.Dispose
        Call Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

    ''' <summary>
    ''' Runs the same reference release whatever the value of disposing.
    ''' </summary>
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        Call Class_Terminate_VB6()
    End Sub

End Class
