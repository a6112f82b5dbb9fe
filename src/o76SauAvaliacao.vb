' Reads, lists, inserts, updates and deletes occupational health evaluations in table
' SAU_AVALIACAO, keyed by person code, medical exam code and exam date, and keeps one row's
' columns in private fields exposed as properties. A caller assigns BD and TipoBanco, fills the
' key properties, then calls a query method that opens the shared recordset mvarDset and copies
' its first row into the fields through sMoveDados or sMoveDatas; LeProximo or LeProximoDatas then
' advances through the remaining rows. Writing has a fixed order: BuscaChave must run first so
' that Salva can choose between INSERT and UPDATE. Most methods report their outcome through
' Retorno rather than by raising errors.
Imports ADODB
Imports VBLibrary.VB6Methods
Imports VB = Microsoft.VisualBasic


Friend Class o76SauAvaliacao
    Implements IDisposable

    ''' <summary>
    ''' Set only by BuscaChave, and read by Salva to decide whether the requested mode is allowed
    ''' and whether to insert or update.
    ''' </summary>
    Private mvarChaveExiste As Boolean '0=Inclusao;1=Alteracao
    ''' <summary>
    ''' Salva refuses to run while this is False. Only BuscaChave's success path sets it True, and
    ''' nothing else resets it, so the answer of the last BuscaChave stays in force for every later
    ''' Salva.
    ''' </summary>
    Private mvarBuscaChave As Boolean 'Indica se o método BuscaChave foi executado
    Private mvarCn As ADODB.Connection 'Conexão ao banco de dados
    ''' <summary>
    ''' Shared cursor filled by BuscaDadosExame, MontaSet and MontaDatas and read by sMoveDados,
    ''' sMoveDatas and the LeProximo methods; each query method closes the previous one before
    ''' reopening it.
    ''' </summary>
    Private mvarDset As ADODB.Recordset
    ''' <summary>
    ''' Besides these codes, Salva also returns 15 when an insert is asked for an existing key and
    ''' 45 when an update is asked for a missing key.
    ''' </summary>
    Private mvarRetorno As Short '0=Ok;1=Set vazio (EOF);2=Erro
    ''' <summary>
    ''' Forced to True whenever BD is assigned; the TotalSet property can overwrite it afterwards.
    ''' </summary>
    Private mvarTotalSet As Boolean
    Private mvarOrdemSet As Short
    ''' <summary>
    ''' Starts at -1 in the constructor, and the query methods refuse to run while it is still -1.
    ''' It is passed to every oLib date formatter, and ExcluiExt treats the value 2 as Access, where
    ''' no transaction is opened.
    ''' </summary>
    Private mvarTipoBanco As Short
    Private msavCodPessoa As Integer
    Private msavCodExameMedico As String
    ''' <summary>
    ''' Holds the exam date read from the row, or an empty string when the column is NULL; Salva
    ''' writes NULL when the trimmed value is empty.
    ''' </summary>
    Private msavDataExame As Object
    Private msavTipoExameOcup As Short
    Private msavCodLotacao As String
    Private msavCodCargo As String
    Private msavCodFuncao As Short
    Private msavAltura As Single
    Private msavPeso As Single
    Private msavIdade As Short
    Private msavTArtA As Short
    Private msavTArtB As Short
    Private msavPulso As Short
    Private msavTemperatura As Single
    Private msavCodMedico As Integer
    Private msavCodFicha As String
    ''' <summary>
    ''' Can hold up to 2000 characters, which Salva splits into eight columns of 250; any text
    ''' beyond position 2000 is not stored.
    ''' </summary>
    Private msavObservacao As String
    ''' <summary>
    ''' DataInicio and DataFinal bound the date filter of MontaSet in history mode and of
    ''' MontaDatas; the filter applies only when DataInicio is not an empty string.
    ''' </summary>
    Private msavDataInicio As Object
    Private msavDataFinal As Object
    ''' <summary>
    ''' A value of 1 switches MontaSet from exact-key lookup to listing the person's evaluations.
    ''' </summary>
    Private msavIdHstAvl As Short

    ''' <summary>
    ''' Loads every evaluation of the current person for the current exam code, whatever its date,
    ''' newest first, so the fields end up holding the latest exam and LeProximo walks back through
    ''' older ones.
    ''' </summary>
    Public Sub BuscaDadosExame()

        Dim SQL As String

        SQL = ""

        ' Both checks run before the error handler is armed; either failure shows a message, sets
        ' Retorno to 2 and sends no query.
        If mvarCn Is Nothing Then
            MsgBox6("oSauAvaliacao:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
            mvarRetorno = 2
            Exit Sub
        ElseIf mvarTipoBanco = -1 Then
            MsgBox6("oSauAvaliacao:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
            mvarRetorno = 2
            Exit Sub
        End If

        On Error GoTo MontaSet_Err

        ' Closing the previous cursor first keeps a single open recordset per instance.
        If Not mvarDset Is Nothing Then
            mvarDset.Close()

            mvarDset = Nothing
        End If

        SQL = "SELECT * FROM SAU_AVALIACAO"
        SQL = SQL & " WHERE "
        SQL = SQL & " savCodPessoa = " & msavCodPessoa
        ' Doubling single quotes keeps the literal closed; for example, an exam code of A'B is
        ' sent as 'A''B'.
        SQL = SQL & " AND savCodExameMedico = '" & Replace(msavCodExameMedico, "'", "''") & "'"

        SQL = SQL & " ORDER BY savDataExame DESC"

        mvarDset = mvarCn.Execute(SQL, , 0)

        ' On an empty result the fields keep whatever values they held before, because sMoveDados
        ' is not reached.
        If mvarDset.EOF Then
            mvarRetorno = 1
            Exit Sub
        End If

        ' sMoveDados sets Retorno to 0 once the first row has been copied.
        sMoveDados()

        Exit Sub

MontaSet_Err:

        oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MontaSet")
        mvarRetorno = 2

    End Sub
    ''' <summary>
    ''' Only used when DataInicio is not empty, as the upper bound of the BETWEEN filter.
    ''' </summary>
    Public WriteOnly Property DataFinal() As Object
        Set(ByVal value As Object)
            msavDataFinal = value
        End Set
    End Property
    Public WriteOnly Property DataInicio() As Object
        Set(ByVal value As Object)
            msavDataInicio = value
        End Set
    End Property
    Public Property CodPessoa() As Integer
        Get
            CodPessoa = msavCodPessoa
        End Get
        Set(ByVal Value As Integer)
            msavCodPessoa = Value
        End Set
    End Property
    Public Property CodExameMedico() As String
        Get
            CodExameMedico = msavCodExameMedico
        End Get
        Set(ByVal value As String)
            msavCodExameMedico = value
        End Set
    End Property
    Public Property DataExame() As Object

        Get
            DataExame = msavDataExame
        End Get
        Set(ByVal value As Object)
            msavDataExame = value
        End Set
    End Property
    ''' <summary>
    ''' Write-only switch read by MontaSet; see msavIdHstAvl.
    ''' </summary>
    Public WriteOnly Property IdHstAvl() As Short

        Set(ByVal value As Short)
            msavIdHstAvl = value
        End Set
    End Property
    Public Property TipoExameOcup() As Short

        Get
            TipoExameOcup = msavTipoExameOcup
        End Get
        Set(ByVal Value As Short)
            msavTipoExameOcup = Value
        End Set
    End Property
    Public Property CodLotacao() As String

        Get
            CodLotacao = msavCodLotacao
        End Get
        Set(ByVal Value As String)
            msavCodLotacao = Value
        End Set
    End Property
    Public Property CodCargo() As String

        Get
            CodCargo = msavCodCargo
        End Get
        Set(ByVal Value As String)
            msavCodCargo = Value
        End Set
    End Property
    Public Property CodFuncao() As Short

        Get
            CodFuncao = msavCodFuncao
        End Get
        Set(ByVal Value As Short)
            msavCodFuncao = Value
        End Set
    End Property
    Public Property Altura() As Single

        Get
            Altura = msavAltura
        End Get
        Set(ByVal Value As Single)
            msavAltura = Value
        End Set
    End Property
    Public Property Peso() As Single

        Get
            Peso = msavPeso
        End Get
        Set(ByVal Value As Single)
            msavPeso = Value
        End Set
    End Property
    Public Property Idade() As Short

        Get
            Idade = msavIdade
        End Get
        Set(ByVal Value As Short)
            msavIdade = Value
        End Set
    End Property
    Public Property TArtA() As Short

        Get
            TArtA = msavTArtA
        End Get
        Set(ByVal Value As Short)
            msavTArtA = Value
        End Set
    End Property
    Public Property TArtB() As Short

        Get
            TArtB = msavTArtB
        End Get
        Set(ByVal Value As Short)
            msavTArtB = Value
        End Set
    End Property
    Public Property Pulso() As Short

        Get
            Pulso = msavPulso
        End Get
        Set(ByVal Value As Short)
            msavPulso = Value
        End Set
    End Property
    Public Property Temperatura() As Single

        Get
            Temperatura = msavTemperatura
        End Get
        Set(ByVal Value As Single)
            msavTemperatura = Value
        End Set
    End Property
    Public Property CodMedico() As Integer

        Get
            CodMedico = msavCodMedico
        End Get
        Set(ByVal Value As Integer)
            msavCodMedico = Value
        End Set
    End Property
    Public Property CodFicha() As String

        Get
            CodFicha = msavCodFicha
        End Get
        Set(ByVal Value As String)
            msavCodFicha = Value
        End Set
    End Property
    Public Property Observacao() As String

        Get
            Observacao = msavObservacao
        End Get
        Set(ByVal Value As String)
            msavObservacao = Value
        End Set
    End Property
    ''' <summary>
    ''' Assigning a connection also sets mvarTotalSet to True. The connection belongs to the caller,
    ''' and this class never closes it.
    ''' </summary>
    Public Property BD() As ADODB.Connection

        Get
            BD = mvarCn
        End Get
        Set(ByVal Value As ADODB.Connection)
            mvarCn = Value
            mvarTotalSet = True
        End Set
    End Property
    ''' <summary>
    ''' Callers read this after every call, because the methods report through it instead of raising
    ''' errors.
    ''' </summary>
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
    Public WriteOnly Property TipoBanco() As Short

        Set(ByVal Value As Short)
            mvarTipoBanco = Value
        End Set
    End Property
    Public WriteOnly Property OrdemSet() As Short

        Set(ByVal Value As Short)
            mvarOrdemSet = Value
        End Set
    End Property
    ''' <summary>
    ''' Works in two modes chosen by IdHstAvl: exact lookup of one key, or a date-ordered listing of
    ''' all the person's evaluations.
    ''' </summary>
    Public Sub MontaSet()

        Dim SQL As String

        SQL = ""

        If mvarCn Is Nothing Then
            MsgBox6("oSauAvaliacao:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
            mvarRetorno = 2
            Exit Sub
        ElseIf mvarTipoBanco = -1 Then
            MsgBox6("oSauAvaliacao:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
            mvarRetorno = 2
            Exit Sub
        End If

        On Error GoTo MontaSet_Err

        If Not mvarDset Is Nothing Then
            mvarDset.Close()

            mvarDset = Nothing
        End If

        SQL = "SELECT * FROM SAU_AVALIACAO"
        SQL = SQL & " WHERE "
        SQL = SQL & " savCodPessoa = " & msavCodPessoa



        ' Any value other than 1 matches the full key of exam code plus exam date, and no ORDER BY
        ' is added in this branch.
        If Not msavIdHstAvl = 1 Then
            SQL = SQL & " AND savCodExameMedico ='" & Replace(msavCodExameMedico, "'", "''") & "'"
            SQL = SQL & " AND savDataExame = " & oLib.CR_FormatData(msavDataExame, mvarTipoBanco)
        Else

            ' An empty DataInicio leaves the range out, so every evaluation of the person is
            ' listed; BETWEEN includes both bounds.
            If msavDataInicio <> "" Then
                SQL = SQL & " AND savDataExame BETWEEN " & oLib.CR_FormatData(msavDataInicio, mvarTipoBanco)
                SQL = SQL & " AND " & oLib.CR_FormatData(msavDataFinal, mvarTipoBanco)
            End If

            ' Ascending order means the first row copied into the fields is the oldest evaluation
            ' in the range.
            SQL = SQL & " ORDER BY savDataExame ASC"

        End If


        mvarDset = mvarCn.Execute(SQL, , 0)

        If mvarDset.EOF Then
            mvarRetorno = 1
            Exit Sub
        End If

        sMoveDados()

        Exit Sub

MontaSet_Err:

        oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MontaSet")
        mvarRetorno = 2

    End Sub
    ''' <summary>
    ''' Removes the child rows in SAU_AVALIACAO_QUISITOS and SAU_AVALIACAO_QUISITOS_COM for the
    ''' current key, while the row in SAU_AVALIACAO itself is left for Exclui. Unlike the query
    ''' methods, it does not check BD or TipoBanco first.
    ''' </summary>
    Public Sub ExcluiExt()

        Dim SQL As String

        SQL = ""

        On Error GoTo ExcluiExt_Err

        ' Outside Access the two deletes share one transaction, so either both tables lose their
        ' rows or neither does; with type 2 each delete stands on its own.
        If mvarTipoBanco <> 2 Then     'Se o banco não é o Access

            mvarCn.BeginTrans()        'Inicializa transação

        End If


        SQL = "DELETE FROM SAU_AVALIACAO_QUISITOS"
        SQL = SQL & " WHERE "
        SQL = SQL & " saqCodPessoa = " & msavCodPessoa
        SQL = SQL & " AND saqCodExameMedico ='" & Replace(msavCodExameMedico, "'", "''") & "'"
        SQL = SQL & " AND saqDataExame = " & oLib.CR_FormatData(msavDataExame, mvarTipoBanco)

        mvarCn.Execute(SQL, , ADODB.ExecuteOptionEnum.adOptionUnspecified)

        SQL = "DELETE FROM SAU_AVALIACAO_QUISITOS_COM"
        SQL = SQL & " WHERE "
        SQL = SQL & " sacCodPessoa = " & msavCodPessoa
        SQL = SQL & " AND sacCodExameMedico ='" & Replace(msavCodExameMedico, "'", "''") & "'"
        SQL = SQL & " AND sacDataExame = " & oLib.CR_FormatData(msavDataExame, mvarTipoBanco)

        mvarCn.Execute(SQL, , ADODB.ExecuteOptionEnum.adOptionUnspecified)


        ' Retorno is set to 0 before the commit; if CommitTrans fails, the handler sets 2 and
        ' rolls back.
        mvarRetorno = 0

        ' No transaction was begun for Access, so there is nothing to commit.
        If mvarTipoBanco = 2 Then      'Se o banco é o Access

            Exit Sub

        End If

        mvarCn.CommitTrans()

        Exit Sub

ExcluiExt_Err:

        oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: ExcluiExt")
        mvarRetorno = 2

        ' Mirrors the start of the method: for Access no transaction exists, so no rollback is
        ' attempted.
        If mvarTipoBanco = 2 Then      'Se o banco é o Access

            Exit Sub

        End If

        mvarCn.RollbackTrans()


    End Sub
    ''' <summary>
    ''' Returns True when a row with the exact person, exam code and exam date exists, and records
    ''' that answer for Salva. When TipoBanco is -1 it returns False after a message and leaves both
    ''' flags unchanged; BD is not checked.
    ''' </summary>
    Public Function BuscaChave() As Boolean
        Dim SQL As String
        Dim oDset As ADODB.Recordset

        SQL = ""

        If mvarTipoBanco = -1 Then
            MsgBox6("oSauAvaliacao:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: BuscaChave")
            Exit Function
        End If

        On Error GoTo BuscaChave_Err

        SQL = "SELECT * FROM SAU_AVALIACAO"
        SQL = SQL & " WHERE "
        SQL = SQL & " savCodPessoa = " & msavCodPessoa
        SQL = SQL & " AND savCodExameMedico ='" & Replace(msavCodExameMedico, "'", "''") & "'"
        SQL = SQL & " AND savDataExame = " & oLib.CR_FormatData(msavDataExame, mvarTipoBanco)

        ' A local recordset is used, so a loop running over mvarDset is not disturbed by this
        ' check.
        oDset = mvarCn.Execute(SQL, , 0)

        If oDset.EOF Then
            mvarChaveExiste = False
            BuscaChave = False
        Else
            mvarChaveExiste = True
            BuscaChave = True
        End If

        mvarBuscaChave = True

' Both the normal path and the error path pass through this cleanup, the latter by way of Resume.
BuscaChave_Exit:

        If Not oDset Is Nothing Then
            oDset.Close()
        End If
        oDset = Nothing

        Exit Function

BuscaChave_Err:

        oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: BuscaChave")
        ' After an error Salva stays blocked until BuscaChave succeeds again.
        mvarBuscaChave = False
        BuscaChave = False
        Resume BuscaChave_Exit

    End Function
    ''' <summary>
    ''' Lists the distinct exam dates of the current person in ascending order, optionally limited
    ''' to the DataInicio–DataFinal range. Only msavDataExame is refreshed per row; every other
    ''' field keeps its previous value.
    ''' </summary>
    Public Sub MontaDatas()
        Dim SQL As String

        SQL = ""

        If mvarCn Is Nothing Then
            MsgBox6("oSauAvaliacao:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaDatas")
            mvarRetorno = 2
            Exit Sub
        ElseIf mvarTipoBanco = -1 Then
            MsgBox6("oSauAvaliacao:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaDatas")
            mvarRetorno = 2
            Exit Sub
        End If

        On Error GoTo MontaDatas_Err

        If Not mvarDset Is Nothing Then
            mvarDset.Close()

            mvarDset = Nothing
        End If

        SQL = "SELECT DISTINCT savDataExame FROM SAU_AVALIACAO"

        SQL = SQL & " WHERE "
        SQL = SQL & " savCodPessoa = " & msavCodPessoa

        If msavDataInicio <> "" Then

            SQL = SQL & " AND savDataExame BETWEEN " & oLib.CR_FormatData(msavDataInicio, mvarTipoBanco)
            SQL = SQL & " AND " & oLib.CR_FormatData(msavDataFinal, mvarTipoBanco)

        End If

        SQL = SQL & " ORDER BY savDataExame ASC"
        mvarDset = mvarCn.Execute(SQL, , 0)

        ' An empty list gives Retorno 1 and leaves msavDataExame unchanged.
        If mvarDset.EOF Then
            mvarRetorno = 1
            Exit Sub
        End If

        sMoveDatas()

        Exit Sub

MontaDatas_Err:

        oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MontaDatas")
        mvarRetorno = 2

    End Sub
    ''' <summary>
    ''' pModo 1 asks for an insert and any other value asks for an update. With no row found: mode 1
    ''' inserts, other modes return 45. With a row found: mode 1 returns 15, other modes update. For
    ''' example, after BuscaChave finds the row, Salva(1) returns 15 without sending SQL.
    ''' </summary>
    Public Sub Salva(ByVal pModo As Short)

        Dim SQL As String
        ' 1 means INSERT and 0 means UPDATE, derived from pModo and mvarChaveExiste above.
        Dim lngModo As Short

        SQL = ""

        If mvarBuscaChave = False Then
            MsgBox6("oSauAvaliacao:Método BuscaChave não executado!", MsgBoxStyle.Critical, "Método: Salva")
            mvarRetorno = 2
            Exit Sub
        End If

        On Error GoTo Salva_Err

        If mvarChaveExiste = False Then
            If pModo = 1 Then
                lngModo = 1
            Else
                mvarRetorno = 45
                Exit Sub
            End If
        Else
            If pModo = 1 Then
                mvarRetorno = 15
                Exit Sub
            Else
                lngModo = 0
            End If
        End If

        If lngModo = 1 Then 'Insert

            SQL = "INSERT INTO SAU_AVALIACAO("

            SQL = SQL & "savCodPessoa,"
            SQL = SQL & "savCodExameMedico,"
            SQL = SQL & "savDataExame,"
            SQL = SQL & "savTipoExameOcup,"
            SQL = SQL & "savCodLotacao,"
            SQL = SQL & "savCodCargo,"
            SQL = SQL & "savCodFuncao,"
            SQL = SQL & "savAltura,"
            SQL = SQL & "savPeso,"
            SQL = SQL & "savIdade,"
            SQL = SQL & "savTArtA,"
            SQL = SQL & "savTArtB,"
            SQL = SQL & "savPulso,"
            SQL = SQL & "savTemperatura,"
            SQL = SQL & "savCodMedico,"
            SQL = SQL & "savCodFicha,"
            SQL = SQL & "savObservacao, "
            SQL = SQL & "savObservacao1, "
            SQL = SQL & "savObservacao2, "
            SQL = SQL & "savObservacao3, "
            SQL = SQL & "savObservacao4, "
            SQL = SQL & "savObservacao5, "
            SQL = SQL & "savObservacao6, "
            SQL = SQL & "savObservacao7) "
            SQL = SQL & " VALUES ("

            SQL = SQL & msavCodPessoa & ","
            SQL = SQL & "'" & Replace(msavCodExameMedico, "'", "''") & "',"

            ' A blank date is inserted as NULL, whereas the UPDATE and DELETE filters always
            ' format the date with CR_FormatData.
            If VB.Trim(msavDataExame) = "" Then
                SQL = SQL & "NULL,"
            Else
                SQL = SQL & oLib.CR_FormatDataEdit(msavDataExame, mvarTipoBanco, "") & ","
            End If

            SQL = SQL & msavTipoExameOcup & ","
            ' CodLotacao and the observation pieces go through oLib.CR_fCheckTexto, while the
            ' other text columns only have their quotes doubled.
            SQL = SQL & "'" & oLib.CR_fCheckTexto(msavCodLotacao) & "',"
            SQL = SQL & "'" & Replace(msavCodCargo, "'", "''") & "',"
            SQL = SQL & msavCodFuncao & ","
            ' Altura, Peso and Temperatura pass through oLib.CR_DesformatVlr before being placed
            ' unquoted in the SQL; sMoveDados reads them back through CR_fFormataValor.
            SQL = SQL & oLib.CR_DesformatVlr(msavAltura) & ","
            SQL = SQL & oLib.CR_DesformatVlr(msavPeso) & ","
            SQL = SQL & msavIdade & ","
            SQL = SQL & msavTArtA & ","
            SQL = SQL & msavTArtB & ","
            SQL = SQL & msavPulso & ","
            SQL = SQL & oLib.CR_DesformatVlr(msavTemperatura) & ","
            SQL = SQL & msavCodMedico & ","
            SQL = SQL & "'" & Replace(msavCodFicha, "'", "''") & "',"
            ' The observation is cut into consecutive 250-character slices starting at positions
            ' 1, 251, 501 and so on up to 1751. For example, a 600-character text fills
            ' savObservacao with 1–250, savObservacao1 with 251–500 and savObservacao2 with
            ' 501–600, while the last five columns get empty strings because Mid past the end
            ' returns "".
            SQL = SQL & "'" & oLib.CR_fCheckTexto(VB.Left(msavObservacao, 250)) & "', "
            SQL = SQL & "'" & oLib.CR_fCheckTexto(VB.Mid(msavObservacao, 251, 250)) & "', "
            SQL = SQL & "'" & oLib.CR_fCheckTexto(VB.Mid(msavObservacao, 501, 250)) & "', "
            SQL = SQL & "'" & oLib.CR_fCheckTexto(VB.Mid(msavObservacao, 751, 250)) & "', "
            SQL = SQL & "'" & oLib.CR_fCheckTexto(VB.Mid(msavObservacao, 1001, 250)) & "', "
            SQL = SQL & "'" & oLib.CR_fCheckTexto(VB.Mid(msavObservacao, 1251, 250)) & "', "
            SQL = SQL & "'" & oLib.CR_fCheckTexto(VB.Mid(msavObservacao, 1501, 250)) & "', "
            SQL = SQL & "'" & oLib.CR_fCheckTexto(VB.Mid(msavObservacao, 1751, 250)) & "') "


        Else 'Update


            ' The key columns are not updated; they only locate the row in the WHERE clause, so
            ' changing a key requires deleting and inserting.
            SQL = "UPDATE SAU_AVALIACAO SET "

            SQL = SQL & "savTipoExameOcup = " & msavTipoExameOcup & ","
            SQL = SQL & "savCodLotacao ='" & oLib.CR_fCheckTexto(msavCodLotacao) & "',"
            SQL = SQL & "savCodCargo ='" & Replace(msavCodCargo, "'", "''") & "',"
            SQL = SQL & "savCodFuncao = " & msavCodFuncao & ","
            SQL = SQL & "savAltura = " & oLib.CR_DesformatVlr(msavAltura) & ","
            SQL = SQL & "savPeso = " & oLib.CR_DesformatVlr(msavPeso) & ","
            SQL = SQL & "savIdade = " & msavIdade & ","
            SQL = SQL & "savTArtA = " & msavTArtA & ","
            SQL = SQL & "savTArtB = " & msavTArtB & ","
            SQL = SQL & "savPulso = " & msavPulso & ","
            SQL = SQL & "savTemperatura = " & oLib.CR_DesformatVlr(msavTemperatura) & ","
            SQL = SQL & "savCodMedico = " & msavCodMedico & ","
            SQL = SQL & "savCodFicha ='" & Replace(msavCodFicha, "'", "''") & "',"
            SQL = SQL & "savObservacao ='" & oLib.CR_fCheckTexto(VB.Left(msavObservacao, 250)) & "', "
            SQL = SQL & "savObservacao1 ='" & oLib.CR_fCheckTexto(VB.Mid(msavObservacao, 251, 250)) & "', "
            SQL = SQL & "savObservacao2 ='" & oLib.CR_fCheckTexto(VB.Mid(msavObservacao, 501, 250)) & "', "
            SQL = SQL & "savObservacao3 ='" & oLib.CR_fCheckTexto(VB.Mid(msavObservacao, 751, 250)) & "', "
            SQL = SQL & "savObservacao4 ='" & oLib.CR_fCheckTexto(VB.Mid(msavObservacao, 1001, 250)) & "', "
            SQL = SQL & "savObservacao5 ='" & oLib.CR_fCheckTexto(VB.Mid(msavObservacao, 1251, 250)) & "', "
            SQL = SQL & "savObservacao6 ='" & oLib.CR_fCheckTexto(VB.Mid(msavObservacao, 1501, 250)) & "', "
            SQL = SQL & "savObservacao7 ='" & oLib.CR_fCheckTexto(VB.Mid(msavObservacao, 1751, 250)) & "' "

            SQL = SQL & " WHERE "

            SQL = SQL & " savCodPessoa = " & msavCodPessoa
            SQL = SQL & " AND savCodExameMedico ='" & Replace(msavCodExameMedico, "'", "''") & "'"
            SQL = SQL & " AND savDataExame = " & oLib.CR_FormatData(msavDataExame, mvarTipoBanco)


        End If

        ' A single statement with no transaction; Retorno becomes 0 only if it completes.
        mvarCn.Execute(SQL, , ADODB.ExecuteOptionEnum.adOptionUnspecified)

        mvarRetorno = 0

Salva_Exit:

        Exit Sub

Salva_Err:

        oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Salva")
        mvarRetorno = 2

        Resume Salva_Exit

    End Sub
    ''' <summary>
    ''' Copies the current row of mvarDset into the fields, replacing NULL numbers with 0 and NULL
    ''' texts with "". Retorno is 0 on success, 1 when there is no row, and 2 when a column read
    ''' fails, for example when the recordset lacks one of these columns.
    ''' </summary>
    Private Sub sMoveDados()

        On Error GoTo MoveDados_Err

        If mvarDset Is Nothing Then
            mvarRetorno = 1
            Exit Sub
        ElseIf mvarDset.EOF Then
            mvarRetorno = 1
            Exit Sub
        End If

        If IsDBNull(mvarDset.Fields("savCodPessoa").Value) Then
            msavCodPessoa = 0
        Else
            msavCodPessoa = mvarDset.Fields("savCodPessoa").Value
        End If

        If IsDBNull(mvarDset.Fields("savCodExameMedico").Value) Then
            msavCodExameMedico = ""
        Else
            msavCodExameMedico = mvarDset.Fields("savCodExameMedico").Value
        End If

        ' An empty string stands for a missing date here, which Salva turns back into NULL on
        ' insert.
        If IsDBNull(mvarDset.Fields("savDataExame").Value) Then
            msavDataExame = ""
        Else
            msavDataExame = mvarDset.Fields("savDataExame").Value
        End If

        If IsDBNull(mvarDset.Fields("savTipoExameOcup").Value) Then
            msavTipoExameOcup = 0
        Else
            msavTipoExameOcup = mvarDset.Fields("savTipoExameOcup").Value
        End If

        If IsDBNull(mvarDset.Fields("savCodLotacao").Value) Then
            msavCodLotacao = ""
        Else
            msavCodLotacao = mvarDset.Fields("savCodLotacao").Value
        End If

        If IsDBNull(mvarDset.Fields("savCodCargo").Value) Then
            msavCodCargo = ""
        Else
            msavCodCargo = mvarDset.Fields("savCodCargo").Value
        End If

        If IsDBNull(mvarDset.Fields("savCodFuncao").Value) Then
            msavCodFuncao = 0
        Else
            msavCodFuncao = mvarDset.Fields("savCodFuncao").Value
        End If

        If IsDBNull(mvarDset.Fields("savAltura").Value) Then
            msavAltura = 0
        Else
            ' Decimal columns are converted through oLib.CR_fFormataValor, mirroring
            ' CR_DesformatVlr in Salva.
            msavAltura = oLib.CR_fFormataValor(mvarDset.Fields("savAltura").Value)
        End If

        If IsDBNull(mvarDset.Fields("savPeso").Value) Then
            msavPeso = 0
        Else
            msavPeso = oLib.CR_fFormataValor(mvarDset.Fields("savPeso").Value)
        End If

        If IsDBNull(mvarDset.Fields("savIdade").Value) Then
            msavIdade = 0
        Else
            msavIdade = mvarDset.Fields("savIdade").Value
        End If

        If IsDBNull(mvarDset.Fields("savTArtA").Value) Then
            msavTArtA = 0
        Else
            msavTArtA = mvarDset.Fields("savTArtA").Value
        End If

        If IsDBNull(mvarDset.Fields("savTArtB").Value) Then
            msavTArtB = 0
        Else
            msavTArtB = mvarDset.Fields("savTArtB").Value
        End If

        If IsDBNull(mvarDset.Fields("savPulso").Value) Then
            msavPulso = 0
        Else
            msavPulso = mvarDset.Fields("savPulso").Value
        End If

        If IsDBNull(mvarDset.Fields("savTemperatura").Value) Then
            msavTemperatura = 0
        Else
            msavTemperatura = oLib.CR_fFormataValor(mvarDset.Fields("savTemperatura").Value)
        End If

        If IsDBNull(mvarDset.Fields("savCodMedico").Value) Then
            msavCodMedico = 0
        Else
            msavCodMedico = mvarDset.Fields("savCodMedico").Value
        End If

        If IsDBNull(mvarDset.Fields("savCodFicha").Value) Then
            msavCodFicha = ""
        Else
            msavCodFicha = mvarDset.Fields("savCodFicha").Value
        End If

        ' Reassembles the text that Salva splits across eight columns. The seven continuation
        ' columns are read only when the first one is not NULL; otherwise the whole observation
        ' becomes "".
        If IsDBNull(mvarDset.Fields("savObservacao").Value) Then
            msavObservacao = ""
        Else
            msavObservacao = mvarDset.Fields("savObservacao").Value
            msavObservacao &= "" & mvarDset.Fields("savObservacao1").Value
            msavObservacao &= "" & mvarDset.Fields("savObservacao2").Value
            msavObservacao &= "" & mvarDset.Fields("savObservacao3").Value
            msavObservacao &= "" & mvarDset.Fields("savObservacao4").Value
            msavObservacao &= "" & mvarDset.Fields("savObservacao5").Value
            msavObservacao &= "" & mvarDset.Fields("savObservacao6").Value
            msavObservacao &= "" & mvarDset.Fields("savObservacao7").Value
        End If

        mvarRetorno = 0

        Exit Sub

MoveDados_Err:


        oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MoveDados")
        mvarRetorno = 2

    End Sub
    ''' <summary>
    ''' Deletes only the SAU_AVALIACAO row for the full key, outside any transaction; the child rows
    ''' are handled by ExcluiExt.
    ''' </summary>
    Public Sub Exclui()

        Dim SQL As String

        SQL = ""

        On Error GoTo Exclui_Err

        SQL = "DELETE FROM SAU_AVALIACAO"
        SQL = SQL & " WHERE "
        SQL = SQL & " savCodPessoa = " & msavCodPessoa
        SQL = SQL & " AND savCodExameMedico ='" & Replace(msavCodExameMedico, "'", "''") & "'"
        SQL = SQL & " AND savDataExame = " & oLib.CR_FormatData(msavDataExame, mvarTipoBanco)

        mvarCn.Execute(SQL, , ADODB.ExecuteOptionEnum.adOptionUnspecified)

        mvarRetorno = 0

        Exit Sub

Exclui_Err:
        oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Exclui")
        mvarRetorno = 2

    End Sub
    ''' <summary>
    ''' Advances the cursor opened by BuscaDadosExame or MontaSet; a caller can loop while Retorno
    ''' is 0. Errors from MoveNext are swallowed by Resume Next, and reaching the end gives Retorno
    ''' 1 while the fields keep the last row.
    ''' </summary>
    Public Sub LeProximo()

        On Error Resume Next

        If mvarDset Is Nothing Then
            mvarRetorno = 1
        Else
            mvarDset.MoveNext()

            If mvarDset.EOF Then
                mvarRetorno = 1
            Else
                sMoveDados()
            End If
        End If

    End Sub
    ''' <summary>
    ''' Pairs with MontaDatas. Calling LeProximo on that cursor would instead fail in sMoveDados,
    ''' because the DISTINCT query returns only savDataExame, and Retorno would be set to 2.
    ''' </summary>
    Public Sub LeProximoDatas()

        On Error Resume Next

        If mvarDset Is Nothing Then
            mvarRetorno = 1
        Else
            mvarDset.MoveNext()

            If mvarDset.EOF Then
                mvarRetorno = 1
            Else
                sMoveDatas()
            End If
        End If

    End Sub
    ''' <summary>
    ''' Copies only the exam date of the current row, which is all that the MontaDatas query
    ''' returns.
    ''' </summary>
    Private Sub sMoveDatas()

        On Error GoTo MoveDados_Err

        If mvarDset Is Nothing Then
            mvarRetorno = 1
            Exit Sub
        ElseIf mvarDset.EOF Then
            mvarRetorno = 1
            Exit Sub
        End If

        If IsDBNull(mvarDset.Fields("savDataExame").Value) Then
            msavDataExame = ""
        Else
            msavDataExame = mvarDset.Fields("savDataExame").Value
        End If

        mvarRetorno = 0

        Exit Sub

MoveDados_Err:
        oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MoveDados")
        mvarRetorno = 2

    End Sub
#Region "Inicializa Classe"
    Private Sub Class_Initialize_VB6()

    End Sub
    ''' <summary>
    ''' Closes the shared recordset and ignores errors such as a recordset already closed; the
    ''' connection from BD is left open.
    ''' </summary>
    Private Sub Class_Terminate_VB6()

        On Error Resume Next

        If Not mvarDset Is Nothing Then
            mvarDset.Close()
        End If
        mvarDset = Nothing

    End Sub
    ' constructor
    Public Sub New()
        ' TipoBanco starts at -1 so that the query methods stop until the caller sets it, and the
        ' text fields start as "" so that Replace and the SQL concatenation in Salva receive
        ' strings.
        MyBase.New()
        mvarChaveExiste = False
        mvarBuscaChave = False
        mvarCn = Nothing
        mvarDset = Nothing
        mvarTipoBanco = -1
        msavCodExameMedico = ""
        msavCodLotacao = ""
        msavCodCargo = ""
        msavCodFicha = ""
        msavObservacao = ""
        Class_Initialize_VB6()
    End Sub

    ''' <summary>
    ''' Runs the same recordset cleanup as the finalizer, then suppresses finalization so that it
    ''' does not run twice.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(False)
        GC.SuppressFinalize(Me)
    End Sub

    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        Class_Terminate_VB6()
    End Sub

    Protected Overrides Sub Finalize()
        Class_Terminate_VB6()
        MyBase.Finalize()
    End Sub
#End Region
End Class
