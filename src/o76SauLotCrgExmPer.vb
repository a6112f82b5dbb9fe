''' <summary>
''' Reads and writes rows of table SAU_LOT_CARGO_EX_PER, where each row is identified by five keys
''' (company, branch number, lotação, cargo and medical exam code) and holds six Short values. The
''' caller first sets BD and TipoBanco, then fills the key properties. MontaSet opens a recordset
''' and copies its first row into the fields, and LeProximo moves through the rest of it. To write,
''' BuscaChave must run first, because Salva uses its saved result to choose between INSERT and
''' UPDATE. Every outcome is reported through Retorno rather than by raising errors, and Dispose
''' closes only the recordset this object opened.
''' </summary>
Friend Class o76SauLotCrgExmPer
    Implements IDisposable

    '=========================================================================================================================================================================
    '                                                               Declaração de Variáveis
    '=========================================================================================================================================================================

    Private mvarChaveExiste As Boolean 'retorno de existencia de chave
    ''' <summary>
    ''' Only BuscaChave sets this to True, and only its error path sets it back to False. Changing
    ''' the keys afterwards does not clear it, so Salva keeps trusting the old search until
    ''' BuscaChave runs again.
    ''' </summary>
    Private mvarBuscaChave As Boolean 'indica se o método BuscaChave foi executado
    Private mvarCn As ADODB.Connection 'recebe o objeto Connection com a strConnection setada
    Private mvarDset As ADODB.Recordset 'Dynamic Set
    ''' <summary>
    ''' Besides 0, 1 and 2, Salva also sets 15 when the row already exists for an insert and 45 when
    ''' it is missing for an update.
    ''' </summary>
    Private mvarRetorno As Short '0-OK;1-Não encontrou registro;2-Erro
    ''' <summary>
    ''' When True, MontaSet filters only by company and lotação. Setting BD turns it on.
    ''' </summary>
    Private mvarTotalSet As Boolean 'traz conjunto total
    Private mvarOrdemSet As Short 'componente por qual o conjunto estará ordenado
    ''' <summary>
    ''' New sets this to -1, which MontaSet and BuscaChave treat as "not informed" and refuse to
    ''' run.
    ''' </summary>
    Private mvarTipoBanco As Short
    '=========================================================================================================================================================================
    '                                                               Declaração Propriedades private
    '=========================================================================================================================================================================

    'Propriedades para as chaves ...
    Private mslpCodEmpresa As String

    'Propriedades para as chaves ...
    Private mslpNroFilial As Short

    'Propriedades para as chaves ...
    Private mslpCodLotacao As String

    'Propriedades para as chaves ...
    Private mslpCodCargo As String

    'Propriedades para as chaves ...
    Private mslpCodExameMedico As String

    '-----------------------------------------------------------------

    Private mslpExmMedPerMenor18 As Short

    ''' <summary>
    ''' These Short fields, together with the one above and the three below, are the non-key values.
    ''' sMoveDados loads a null column as 0, and Salva writes them unquoted, so 12 goes into the SQL
    ''' text as 12.
    ''' </summary>
    Private mslpExmMedPer18a45 As Short

    Private mslpExmMedPerMaior45 As Short

    Private mslpExmMedRetorno As Short

    Private mslpExmMedDemRsc1e2 As Short

    Private mslpExmMedDemRsc3e4 As Short
    '=========================================================================================================================================================================
    '                                                               Declarações das Funções
    '=========================================================================================================================================================================

    Private Function fTextoSQL(ByVal pValor As String) As String
        ' Doubles every single quote so the text can sit inside a '...' SQL literal. For example,
        ' d'Agua becomes d''Agua and reaches the database as d'Agua.
        fTextoSQL = Replace(pValor, "'", "''")
    End Function

    '=========================================================================================================================================================================
    '                                                               Declaração Propriedades - CHAVES
    '=========================================================================================================================================================================
    Public Property CodEmpresa() As String
        Get
            CodEmpresa = mslpCodEmpresa
        End Get
        Set(ByVal Value As String)
            mslpCodEmpresa = Value
        End Set
    End Property

    ''' <summary>
    ''' The branch number is concatenated into SQL without quotes, since it is numeric.
    ''' </summary>
    Public Property NroFilial() As Short
        Get
            NroFilial = mslpNroFilial
        End Get
        Set(ByVal Value As Short)
            mslpNroFilial = Value
        End Set
    End Property

    Public Property CodLotacao() As String
        Get
            CodLotacao = mslpCodLotacao
        End Get
        Set(ByVal Value As String)
            mslpCodLotacao = Value
        End Set
    End Property

    Public Property CodCargo() As String
        Get
            CodCargo = mslpCodCargo
        End Get
        Set(ByVal Value As String)
            mslpCodCargo = Value
        End Set
    End Property

    Public Property CodExameMedico() As String
        Get
            CodExameMedico = mslpCodExameMedico
        End Get
        Set(ByVal Value As String)
            mslpCodExameMedico = Value
        End Set
    End Property

    Public Property ExmMedPerMenor18() As Short
        Get
            ExmMedPerMenor18 = mslpExmMedPerMenor18
        End Get
        Set(ByVal Value As Short)
            mslpExmMedPerMenor18 = Value
        End Set
    End Property

    Public Property ExmMedPer18a45() As Short
        Get
            ExmMedPer18a45 = mslpExmMedPer18a45
        End Get
        Set(ByVal Value As Short)
            mslpExmMedPer18a45 = Value
        End Set
    End Property

    Public Property ExmMedPerMaior45() As Short
        Get
            ExmMedPerMaior45 = mslpExmMedPerMaior45
        End Get
        Set(ByVal Value As Short)
            mslpExmMedPerMaior45 = Value
        End Set
    End Property

    Public Property ExmMedRetorno() As Short
        Get
            ExmMedRetorno = mslpExmMedRetorno
        End Get
        Set(ByVal Value As Short)
            mslpExmMedRetorno = Value
        End Set
    End Property

    Public Property ExmMedDemRsc1e2() As Short
        Get
            ExmMedDemRsc1e2 = mslpExmMedDemRsc1e2
        End Get
        Set(ByVal Value As Short)
            mslpExmMedDemRsc1e2 = Value
        End Set
    End Property

    Public Property ExmMedDemRsc3e4() As Short
        Get
            ExmMedDemRsc3e4 = mslpExmMedDemRsc3e4
        End Get
        Set(ByVal Value As Short)
            mslpExmMedDemRsc3e4 = Value
        End Set
    End Property

    '=========================================================================================================================================================================
    '                                                               Declaração Propriedades Públicas
    '=========================================================================================================================================================================

    Public Property BD() As ADODB.Connection
        Get
            BD = mvarCn
        End Get
        Set(ByVal Value As ADODB.Connection)
            ' Assigning a connection also switches MontaSet to the wide company-plus-lotação
            ' filter. Set TotalSet to False after BD to filter by all five keys.
            mvarCn = Value
            mvarTotalSet = True
        End Set
    End Property

    Public ReadOnly Property Retorno() As Short
        Get
            Retorno = mvarRetorno
        End Get
    End Property

    Public WriteOnly Property TotalSet() As Boolean
        Set(ByVal Value As Boolean)
            mvarTotalSet = Value
        End Set
    End Property

    ''' <summary>
    ''' Must be set to a value other than -1 before MontaSet or BuscaChave will run.
    ''' </summary>
    Public WriteOnly Property TipoBanco() As Short
        Set(ByVal Value As Short)
            mvarTipoBanco = Value
        End Set
    End Property

    Public WriteOnly Property OrdemSet() As Short
        'guarda o componente por qual a SET será ordenada
        Set(ByVal Value As Short)
            mvarOrdemSet = Value
        End Set
    End Property


    '-----------------------------------------------------------------------------------------------------------------------------
    '
    'Caso "mvarTotalSet" seja true, traz todos os registros da empresa e lotação ... caso seja false, a SET é montada com base
    '   em todas as chaves.
    Public Sub MontaSet()
        Dim mSQLt As String

        mSQLt = ""

        ' Both checks end with Retorno 2 before any SQL is built. They come before On Error, so
        ' they never reach the error handler.
        If mvarCn Is Nothing Then
            VBLibrary.VB6Methods.MsgBox6("oSauLotCrgExmP:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
            mvarRetorno = 2
            Exit Sub
        ElseIf mvarTipoBanco = -1 Then
            VBLibrary.VB6Methods.MsgBox6("oSauLotCrgExmP:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
            mvarRetorno = 2
            Exit Sub
        End If

        On Error GoTo TrataErro

        ' Closes the recordset from an earlier call so that this call's results replace it.
        ' LeProximo then continues on the new set.
        If Not mvarDset Is Nothing Then
            mvarDset.Close()
            mvarDset = Nothing
        End If

        mSQLt = "SELECT * FROM SAU_LOT_CARGO_EX_PER"

        mSQLt = mSQLt & " WHERE "
        mSQLt = mSQLt & " slpCodEmpresa ='" & fTextoSQL(mslpCodEmpresa) & "'"
        mSQLt = mSQLt & " AND slpCodLotacao ='" & fTextoSQL(mslpCodLotacao) & "'"

        ' For example, with TotalSet True and keys 01/A the query ends at WHERE slpCodEmpresa
        ' ='01' AND slpCodLotacao ='A' and returns every branch, cargo and exam for that pair.
        ' With False, three more AND conditions narrow it to at most the matching key row.
        If mvarTotalSet = False Then

            mSQLt = mSQLt & " AND slpNroFilial = " & mslpNroFilial
            mSQLt = mSQLt & " AND slpCodCargo = '" & fTextoSQL(mslpCodCargo) & "'"
            mSQLt = mSQLt & " AND slpCodExameMedico ='" & fTextoSQL(mslpCodExameMedico) & "'"
        End If


        mvarDset = mvarCn.Execute(mSQLt)

        ' When nothing is found, Retorno becomes 1 and the fields keep what the caller set.
        ' Otherwise sMoveDados overwrites all eleven fields with the first row and sets Retorno.
        If mvarDset.EOF Then
            mvarRetorno = 1
        Else
            Call sMoveDados()
        End If

        Exit Sub

TrataErro:
        ' Any database error lands here and Retorno becomes 2. mvarDset may already have been
        ' closed and set to Nothing.
        Call oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MontaSet")
        mvarRetorno = 2
    End Sub

    ''' <summary>
    ''' Always filters by all five keys, using a local recordset that is closed before return. It
    ''' does not touch mvarDset, the value fields or Retorno. The Boolean result and the two flags
    ''' are its only output.
    ''' </summary>
    Public Function BuscaChave() As Boolean

        Dim mSQLt As String
        Dim mSet As ADODB.Recordset

        mSQLt = ""

        ' Returns False without changing mvarBuscaChave. A previous successful search therefore
        ' still lets Salva proceed.
        If mvarTipoBanco = -1 Then
            VBLibrary.VB6Methods.MsgBox6("oSauLotCrgExmP:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: BuscaChave")
            Exit Function
        End If

        On Error GoTo TrataErro

        mSQLt = "SELECT * FROM SAU_LOT_CARGO_EX_PER"
        mSQLt = mSQLt & " WHERE "
        mSQLt = mSQLt & " slpCodEmpresa ='" & fTextoSQL(mslpCodEmpresa) & "'"
        mSQLt = mSQLt & " AND slpNroFilial = " & mslpNroFilial
        mSQLt = mSQLt & " AND slpCodLotacao ='" & fTextoSQL(mslpCodLotacao) & "'"
        mSQLt = mSQLt & " AND slpCodCargo = '" & fTextoSQL(mslpCodCargo) & "'"
        mSQLt = mSQLt & " AND slpCodExameMedico ='" & fTextoSQL(mslpCodExameMedico) & "'"


        mSet = mvarCn.Execute(mSQLt)
        If mSet.EOF Then
            mvarChaveExiste = False
            BuscaChave = False
        Else
            mvarChaveExiste = True
            BuscaChave = True
        End If

        ' Marks that a search ran, which lets Salva proceed.
        mvarBuscaChave = True

Fim:
        ' Fim is reached both when the code falls through normally and through Resume Fim after an
        ' error, so the local recordset is closed in either case.
        If Not (mSet Is Nothing) Then
            mSet.Close()
        End If
        mSet = Nothing

        Exit Function

TrataErro:
        Call oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: BuscaChave")
        ' After a failed search, Salva refuses to run until BuscaChave succeeds.
        mvarBuscaChave = False
        BuscaChave = False
        Resume Fim
    End Function


    ''' <summary>
    ''' A pModo of 1 asks for an insert, and any other value asks for an update.
    ''' </summary>
    Public Sub Salva(ByVal pModo As Short)
        Dim mSQLt As String
        Dim bInsere As Short


        mSQLt = ""

        If mvarBuscaChave = False Then
            VBLibrary.VB6Methods.MsgBox6("oSauLotCrgExmP:Método BuscaChave não executado!", MsgBoxStyle.Critical, "Método: Salva")
            mvarRetorno = 2
            Exit Sub
        End If

        On Error GoTo TrataErro


        ' Decision table: key absent with pModo 1 gives insert; absent with another mode gives
        ' Retorno 45; present with pModo 1 gives Retorno 15; present with another mode gives
        ' update. For example, Salva(2) after BuscaChave returned True builds an UPDATE.
        If mvarChaveExiste = False Then
            If pModo = 1 Then
                bInsere = 1
            Else
                ' Exits without running any SQL. The caller must check Retorno for 45 or 15.
                mvarRetorno = 45
                Exit Sub
            End If
        Else
            If pModo = 1 Then
                mvarRetorno = 15
                Exit Sub
            Else
                bInsere = 0
            End If
        End If

        If bInsere = 1 Then

            ' The column list and the VALUES list below must stay in the same order, because they
            ' are matched by position.
            mSQLt = "INSERT INTO SAU_LOT_CARGO_EX_PER("
            mSQLt = mSQLt & "slpCodEmpresa,"
            mSQLt = mSQLt & "slpNroFilial,"
            mSQLt = mSQLt & "slpCodLotacao,"
            mSQLt = mSQLt & "slpCodCargo,"
            mSQLt = mSQLt & "slpCodExameMedico,"
            mSQLt = mSQLt & "slpExmMedPerMenor18,"
            mSQLt = mSQLt & "slpExmMedPer18a45,"
            mSQLt = mSQLt & "slpExmMedPerMaior45,"
            mSQLt = mSQLt & "slpExmMedRetorno,"
            mSQLt = mSQLt & "slpExmMedDemRsc1e2,"
            mSQLt = mSQLt & "slpExmMedDemRsc3e4)"
            mSQLt = mSQLt & " VALUES ("
            mSQLt = mSQLt & "'" & fTextoSQL(mslpCodEmpresa) & "',"
            mSQLt = mSQLt & mslpNroFilial & ","
            mSQLt = mSQLt & "'" & oLib.CR_fCheckTexto(CStr(mslpCodLotacao)) & "',"
            mSQLt = mSQLt & "'" & fTextoSQL(mslpCodCargo) & "',"
            mSQLt = mSQLt & "'" & fTextoSQL(mslpCodExameMedico) & "',"
            mSQLt = mSQLt & mslpExmMedPerMenor18 & ","
            mSQLt = mSQLt & mslpExmMedPer18a45 & ","
            mSQLt = mSQLt & mslpExmMedPerMaior45 & ","
            mSQLt = mSQLt & mslpExmMedRetorno & ","
            mSQLt = mSQLt & mslpExmMedDemRsc1e2 & ","
            mSQLt = mSQLt & mslpExmMedDemRsc3e4 & ")"

        Else
            ' Only the six values are updated, and the keys appear only in the WHERE clause. To
            ' change a key, delete the row and insert a new one.
            mSQLt = "UPDATE SAU_LOT_CARGO_EX_PER SET "
            mSQLt = mSQLt & "slpExmMedPerMenor18 = " & mslpExmMedPerMenor18 & ","
            mSQLt = mSQLt & "slpExmMedPer18a45 = " & mslpExmMedPer18a45 & ","
            mSQLt = mSQLt & "slpExmMedPerMaior45 = " & mslpExmMedPerMaior45 & ","
            mSQLt = mSQLt & "slpExmMedRetorno = " & mslpExmMedRetorno & ","
            mSQLt = mSQLt & "slpExmMedDemRsc1e2 = " & mslpExmMedDemRsc1e2 & ","
            mSQLt = mSQLt & "slpExmMedDemRsc3e4 = " & mslpExmMedDemRsc3e4

            mSQLt = mSQLt & " WHERE "
            mSQLt = mSQLt & " slpCodEmpresa ='" & fTextoSQL(mslpCodEmpresa) & "'"
            mSQLt = mSQLt & " AND slpNroFilial = " & mslpNroFilial
            mSQLt = mSQLt & " AND slpCodLotacao ='" & fTextoSQL(mslpCodLotacao) & "'"
            mSQLt = mSQLt & " AND slpCodCargo = '" & fTextoSQL(mslpCodCargo) & "'"
            mSQLt = mSQLt & " AND slpCodExameMedico ='" & fTextoSQL(mslpCodExameMedico) & "'"

        End If

        ' Neither flag is refreshed here. After an insert, mvarChaveExiste still holds False from
        ' the earlier search until BuscaChave runs again.
        mvarCn.Execute(mSQLt)
        mvarRetorno = 0

Fim:
        Exit Sub

TrataErro:
        Call oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Salva")
        mvarRetorno = 2
        Resume Fim
    End Sub

    '------------------------------------------------------------------------------------------------------------------------
    Private Sub sMoveDados()

        On Error GoTo TrataErro

        If mvarDset Is Nothing Then
            mvarRetorno = 1
            Exit Sub
        ElseIf mvarDset.EOF Then
            mvarRetorno = 1
            Exit Sub
        End If

        ' Values are converted implicitly to the field types. If a number does not fit a Short,
        ' the error jumps to TrataErro with Retorno 2, leaving the fields already copied changed
        ' and the rest unchanged.
        If IsDBNull(mvarDset.Fields("slpCodEmpresa").Value) Then
            mslpCodEmpresa = ""
        Else
            mslpCodEmpresa = mvarDset.Fields("slpCodEmpresa").Value
        End If

        If IsDBNull(mvarDset.Fields("slpNroFilial").Value) Then
            mslpNroFilial = 0
        Else
            mslpNroFilial = mvarDset.Fields("slpNroFilial").Value
        End If

        If IsDBNull(mvarDset.Fields("slpCodLotacao").Value) Then
            mslpCodLotacao = ""
        Else
            mslpCodLotacao = mvarDset.Fields("slpCodLotacao").Value
        End If

        If IsDBNull(mvarDset.Fields("slpCodCargo").Value) Then
            mslpCodCargo = ""
        Else
            mslpCodCargo = mvarDset.Fields("slpCodCargo").Value
        End If

        If IsDBNull(mvarDset.Fields("slpCodExameMedico").Value) Then
            mslpCodExameMedico = ""
        Else
            mslpCodExameMedico = mvarDset.Fields("slpCodExameMedico").Value
        End If

        '------------------------------------------------------------------------------------------


        If IsDBNull(mvarDset.Fields("slpExmMedPerMenor18").Value) Then
            mslpExmMedPerMenor18 = 0
        Else
            mslpExmMedPerMenor18 = mvarDset.Fields("slpExmMedPerMenor18").Value
        End If

        If IsDBNull(mvarDset.Fields("slpExmMedPer18a45").Value) Then
            mslpExmMedPer18a45 = 0
        Else
            mslpExmMedPer18a45 = mvarDset.Fields("slpExmMedPer18a45").Value
        End If

        If IsDBNull(mvarDset.Fields("slpExmMedPerMaior45").Value) Then
            mslpExmMedPerMaior45 = 0
        Else
            mslpExmMedPerMaior45 = mvarDset.Fields("slpExmMedPerMaior45").Value
        End If

        If IsDBNull(mvarDset.Fields("slpExmMedRetorno").Value) Then
            mslpExmMedRetorno = 0
        Else
            mslpExmMedRetorno = mvarDset.Fields("slpExmMedRetorno").Value
        End If

        If IsDBNull(mvarDset.Fields("slpExmMedDemRsc1e2").Value) Then
            mslpExmMedDemRsc1e2 = 0
        Else
            mslpExmMedDemRsc1e2 = mvarDset.Fields("slpExmMedDemRsc1e2").Value
        End If

        If IsDBNull(mvarDset.Fields("slpExmMedDemRsc3e4").Value) Then
            mslpExmMedDemRsc3e4 = 0
        Else
            mslpExmMedDemRsc3e4 = mvarDset.Fields("slpExmMedDemRsc3e4").Value
        End If

        mvarRetorno = 0

        Exit Sub

TrataErro:
        Call oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MoveDados")
        mvarRetorno = 2
    End Sub

    ''' <summary>
    ''' Deletes by all five keys and needs no BuscaChave first. Retorno is 0 even when no row
    ''' matched, because the affected count is not checked.
    ''' </summary>
    Public Sub Exclui()

        Dim mSQLt As String

        mSQLt = ""

        On Error GoTo TrataErro

        mSQLt = "DELETE FROM SAU_LOT_CARGO_EX_PER"
        mSQLt = mSQLt & " WHERE "
        mSQLt = mSQLt & " slpCodEmpresa ='" & fTextoSQL(mslpCodEmpresa) & "'"
        mSQLt = mSQLt & " AND slpNroFilial = " & mslpNroFilial
        mSQLt = mSQLt & " AND slpCodLotacao ='" & fTextoSQL(mslpCodLotacao) & "'"
        mSQLt = mSQLt & " AND slpCodCargo = '" & fTextoSQL(mslpCodCargo) & "'"
        mSQLt = mSQLt & " AND slpCodExameMedico ='" & fTextoSQL(mslpCodExameMedico) & "'"

        mvarCn.Execute(mSQLt)
        mvarRetorno = 0

        Exit Sub

TrataErro:
        Call oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Exclui")
        mvarRetorno = 2
    End Sub

    ' Avança um registro. Se o próximo for o EOF retorna 1 e
    '   não carrega nenhum valor
    Public Sub LeProximo()
        ' From here on, any error is skipped and execution continues with the next statement.
        ' Retorno may then keep an older value.
        On Error Resume Next
        If mvarDset Is Nothing Then
            mvarRetorno = 1
            Exit Sub
        End If

        ' The usual loop is MontaSet, then LeProximo until Retorno is 1. The first row was already
        ' loaded by MontaSet, so this step comes before reading.
        mvarDset.MoveNext()

        If mvarDset.EOF Then
            mvarRetorno = 1
        Else
            Call sMoveDados()
        End If

    End Sub


    '***************************************************************************************************
    '*                                                                                                 *
    '*                                      MANIPULA OS EVENTOS DA CLASSE                              *
    '*                                                                                                 *
    '***************************************************************************************************
    Private Sub Class_Initialize_VB6()
    End Sub


    '***************************************************************************************************
    '*                                                                                                 *
    '*                                      MANIPULA OS EVENTOS DE DESTRUIÇÃO DA CLASSE                *
    '*                                                                                                 *
    '***************************************************************************************************
    Private Sub Class_Terminate_VB6()
        ' Errors are ignored so that cleanup finishes even if the recordset is already closed.
        On Error Resume Next
        If Not mvarDset Is Nothing Then
            mvarDset.Close()
        End If
        mvarDset = Nothing

    End Sub

    ''' <summary>
    ''' Sets TipoBanco to the -1 "not informed" value and the text keys to empty strings. NroFilial
    ''' and the six values start at 0 as Short defaults.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        mvarChaveExiste = False
        mvarBuscaChave = False
        mvarCn = Nothing
        mvarDset = Nothing
        mvarTipoBanco = -1

        mslpCodEmpresa = ""
        mslpCodLotacao = ""
        mslpCodCargo = ""
        mslpCodExameMedico = ""
        Class_Initialize_VB6()
    End Sub
    ''' <summary>
    ''' Closes only the recordset this object opened. The connection passed in through BD is left
    ''' open for its owner.
    ''' </summary>
    Public Overloads Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
    ''' <summary>
    ''' Runs the same cleanup whatever the value of disposing.
    ''' </summary>
    Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
        Class_Terminate_VB6()
    End Sub
End Class
