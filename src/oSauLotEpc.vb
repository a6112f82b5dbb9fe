' Reads and writes rows of the SAU_LOT_EPC table, where a company, branch number, lotação and
' equipment code are stored with six observation texts, over an ADO connection the caller
' supplies. MontaSet joins that table with LOTACAO, EQUIPAMENTO and EMPRESA_DESCRITOR and loads
' the first row into the private fields through sMoveDados; LeProximo then walks the remaining
' rows. NroRegistros counts rows with the same joins. BuscaChave checks whether the current
' four-part key exists and must run before Salva, which picks INSERT or UPDATE from that result,
' while Exclui deletes by the same key. Results are reported mainly through Retorno: 0 for
' success, 1 when no row is available, 2 for an error, and 15 or 45 for a refused save.
Option Strict Off
Option Explicit On

''' <summary>
''' Holds one SAU_LOT_EPC row at a time: callers set the key properties and switches, call a query
''' or write method, then read Retorno and the loaded properties.
''' </summary>
Friend Class oSauLotEpc
    Implements System.IDisposable

    '**********************************************************************************
    '* Classe......: oSauLotEpc
    '* Data........: 09/04/2014
    '**********************************************************************************

    '====================================================================

    '--------------------------------------------------------------------
    'Propriedades e Metódos Específicos da Classe "oSauLotEpc"
    '--------------------------------------------------------------------
    Private mvarChaveExiste As Boolean = False
    ''' <summary>
    ''' Becomes True only after BuscaChave completes without error, and Salva refuses to run until
    ''' it is True. Both this flag and mvarChaveExiste keep their values until the next BuscaChave,
    ''' so changing the key properties afterwards does not refresh them.
    ''' </summary>
    Private mvarBuscaChave As Boolean = False
    ''' <summary>
    ''' The connection comes from outside through BD. Only the recordset is closed by this class;
    ''' the connection is left open.
    ''' </summary>
    Private mvarCn As ADODB.Connection = Nothing
    ''' <summary>
    ''' Shared cursor used by MontaSet, NroRegistros, LeProximo and sMoveDados. Each query method
    ''' closes and replaces whatever recordset was open before, so after NroRegistros the cursor
    ''' holds only the count row, not data rows.
    ''' </summary>
    Private mvarDset As ADODB.Recordset = Nothing
    ''' <summary>
    ''' Status codes set by the methods: 0 means success, 1 means no row or end of rows, 2 means a
    ''' missing setup value or an error, 15 means Salva was asked to insert a key that exists, and
    ''' 45 means Salva was asked to update a key that does not exist.
    ''' </summary>
    Private mvarRetorno As Short
    ''' <summary>
    ''' When False, MontaSet narrows the query to the full four-part key. When True, it returns
    ''' every row that passes the other filters, sorted. Assigning BD sets this to True, so TotalSet
    ''' must be set after BD to take effect.
    ''' </summary>
    Private mvarTotalSet As Boolean
    Private mvarOrdemSet As Short

    '--------------------------------------------------------------------
    'Propriedades que determinam o ambiente de trabalho da classe
    '--------------------------------------------------------------------
    Private mvarTipoBanco As Short = -1
    ''' <summary>
    ''' Schema prefix placed before SAU_LOT_EPC in BuscaChave, Salva and Exclui. The setter keeps a
    ''' trailing dot on any value that is not empty; MontaSet and NroRegistros name their tables
    ''' without it.
    ''' </summary>
    Private mvarBDEsquema As String = ""

    '--------------------------------------------------------------------
    'Propriedades SAU_LOT_EPC
    '--------------------------------------------------------------------
    Private mlcpCodEmpresa As String = ""
    ''' <summary>
    ''' Short, and concatenated into the SQL as a bare number rather than a quoted text value.
    ''' </summary>
    Private mlcpNroFilial As Short
    Private mlcpCodLotacao As String = ""
    Private mlcpCodEquipamento As String = ""
    '--------------------------------------------------------------------
    'Propriedades Adicionais (Outras Tabelas)
    '--------------------------------------------------------------------
    Private mslrLDenominacao As String = ""
    Private meqiDenomEquip As String = ""
    Private meqiTipoEquip As String = ""
    ''' <summary>
    ''' Object, because a database null is loaded as an empty string, while other values keep
    ''' whatever type the column returned.
    ''' </summary>
    Private meqiExtDataFabricacao As Object
    Private meqiExtValidadeCil As Short
    Private meqiExtTpValidadeCil As Short
    '----------------------------------------------------------------------
    'Propriedades Privadas da Classe---------------------------------------
    '----------------------------------------------------------------------
    Private mOpcao As Short
    ''' <summary>
    ''' Only the value 1 counts: it adds the equipment-code filter to MontaSet and NroRegistros.
    ''' </summary>
    Private mEquipEspecif As Short
    Private mlcpObservacao1 As String = ""
    Private mlcpObservacao2 As String = ""
    Private mlcpObservacao3 As String = ""
    Private mlcpObservacao4 As String = ""
    Private mlcpObservacao5 As String = ""
    Private mlcpObservacao6 As String = ""

    Public Property Observacao1() As String
        Get
            Observacao1 = mlcpObservacao1
        End Get
        Set(ByVal Value As String)
            'sempre após o property let será executada esta linha;
            mlcpObservacao1 = Value
        End Set
    End Property

    Public Property Observacao2() As String
        Get
            Observacao2 = mlcpObservacao2
        End Get
        Set(ByVal Value As String)
            'sempre após o property let será executada esta linha;
            mlcpObservacao2 = Value
        End Set
    End Property
    Public Property Observacao3() As String
        Get
            Observacao3 = mlcpObservacao3
        End Get
        Set(ByVal Value As String)
            'sempre após o property let será executada esta linha;
            mlcpObservacao3 = Value
        End Set
    End Property
    Public Property Observacao4() As String
        Get
            Observacao4 = mlcpObservacao4
        End Get
        Set(ByVal Value As String)
            'sempre após o property let será executada esta linha;
            mlcpObservacao4 = Value
        End Set
    End Property
    Public Property Observacao5() As String
        Get
            Observacao5 = mlcpObservacao5
        End Get
        Set(ByVal Value As String)
            'sempre após o property let será executada esta linha;
            mlcpObservacao5 = Value
        End Set
    End Property
    Public Property Observacao6() As String
        Get
            Observacao6 = mlcpObservacao6
        End Get
        Set(ByVal Value As String)
            'sempre após o property let será executada esta linha;
            mlcpObservacao6 = Value
        End Set
    End Property

    Public ReadOnly Property ExtTpValidadeCil() As Short
        Get
            ExtTpValidadeCil = meqiExtTpValidadeCil
        End Get
    End Property

    Public ReadOnly Property ExtValidadeCil() As Short
        Get
            ExtValidadeCil = meqiExtValidadeCil
        End Get
    End Property


    Public ReadOnly Property ExtDataFabricacao() As Object
        Get
            ExtDataFabricacao = meqiExtDataFabricacao
        End Get
    End Property

    Public ReadOnly Property DenomEquip() As String
        Get
            DenomEquip = meqiDenomEquip
        End Get
    End Property

    Public ReadOnly Property LDenominacao() As String
        Get
            LDenominacao = mslrLDenominacao
        End Get
    End Property

    Public ReadOnly Property TipoEquip() As String
        Get
            TipoEquip = meqiTipoEquip
        End Get
    End Property

    Public Property CodEmpresa() As String
        Get
            CodEmpresa = mlcpCodEmpresa
        End Get
        Set(ByVal Value As String)
            'sempre após o property let será executada esta linha;
            mlcpCodEmpresa = Value
        End Set
    End Property

    Public Property NroFilial() As Short
        Get
            NroFilial = mlcpNroFilial
        End Get
        Set(ByVal Value As Short)
            'sempre após o property let será executada esta linha;
            mlcpNroFilial = Value
        End Set
    End Property

    Public Property CodLotacao() As String
        Get
            CodLotacao = mlcpCodLotacao
        End Get
        Set(ByVal Value As String)
            'sempre após o property let será executada esta linha;
            mlcpCodLotacao = Value
        End Set
    End Property

    Public Property CodEquipamento() As String
        Get
            CodEquipamento = mlcpCodEquipamento
        End Get
        Set(ByVal Value As String)
            'sempre após o property let será executada esta linha;
            mlcpCodEquipamento = Value
        End Set
    End Property

    Public Property BD() As ADODB.Connection
        Get
            BD = mvarCn
        End Get
        Set(ByVal Value As ADODB.Connection)
            ' The connection is kept as given, without being opened or tested here.
            mvarCn = Value
            ' Side effect: a new connection resets the query to all-rows mode, which undoes an
            ' earlier TotalSet = False.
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
    ''' The default of -1 marks this as not set. MontaSet, NroRegistros and BuscaChave stop with a
    ''' message while it is -1; the shown code does not look at any other value.
    ''' </summary>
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

    Public WriteOnly Property BDEsquema() As String
        Set(ByVal Value As String)
            mvarBDEsquema = Value
            ' An empty schema stays empty, so table names go unqualified. For example, "dbo"
            ' becomes "dbo." and "dbo." stays unchanged.
            If mvarBDEsquema <> "" Then
                If Right(mvarBDEsquema, 1) <> "." Then
                    mvarBDEsquema = mvarBDEsquema & "."
                End If
            End If
        End Set
    End Property

    '================================================================================================================================
    'Texto preparado para uso entre apóstrofos no comando SQL
    '================================================================================================================================
    Private Function fSqlTexto(ByVal pTexto As String) As String
        ' Doubles each apostrophe so the text can sit between the apostrophes of a SQL literal.
        ' For example, a'b becomes a''b. Prefixing with "" turns Nothing into an empty string
        ' before Replace runs.
        fSqlTexto = Replace("" & pTexto, "'", "''")
    End Function

    Public Sub MontaSet()
        Dim wSQL As String

        wSQL = ""
        ' The connection and database type are checked before the error handler is set, so these
        ' failures show a message box and set Retorno to 2 rather than going to the error routine.
        If mvarCn Is Nothing Then
            Call VBLibrary.VB6Methods.MsgBox6("oSauLotEpc:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
            mvarRetorno = 2
            Exit Sub
        End If

        If mvarTipoBanco = -1 Then
            Call VBLibrary.VB6Methods.MsgBox6("oSauLotEpc:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
            mvarRetorno = 2
            Exit Sub
        End If

        On Error GoTo error_Renamed

        ' Releases the cursor from the previous query before a new one replaces it.
        If Not mvarDset Is Nothing Then
            mvarDset.Close()
            mvarDset = Nothing
        End If

        ' Implicit join of four tables. EMPRESA_DESCRITOR maps the entry's company to the company
        ' codes used for the lotação and for the equipment, through dcrCodEmpLotac and
        ' dcrCodEmpEquip.
        wSQL = "SELECT * " &
                "FROM SAU_LOT_EPC, LOTACAO, EQUIPAMENTO, EMPRESA_DESCRITOR"
        wSQL = wSQL & " WHERE "
        wSQL = wSQL & " lcpCodEmpresa ='" & fSqlTexto(mlcpCodEmpresa) & "'"
        wSQL = wSQL & " AND dcrCodEmpresa = lcpCodEmpresa"

        ' Only lotações with lotHabilitado=0 are matched, so entries whose lotação has any other
        ' value never appear.
        wSQL = wSQL & " AND lcpCodLotacao = lotCodLotacao AND lotHabilitado=0"
        wSQL = wSQL & " AND lotCodEmpresa = dcrCodEmpLotac"

        wSQL = wSQL & " AND lcpCodEquipamento = eqiCodEquipamento"
        wSQL = wSQL & " AND eqiCodEmpresa = dcrCodEmpEquip"

        ' Filters run in this order: specific equipment, then Opcao, then the TotalSet key filter.
        ' With TotalSet False and Opcao 3, the branch and lotação conditions appear twice, which
        ' leaves the result unchanged.
        If mEquipEspecif = 1 Then
            wSQL = wSQL & " AND lcpCodEquipamento ='" & fSqlTexto(mlcpCodEquipamento) & "'"
        End If

        If mOpcao = 2 Then
            wSQL = wSQL & " AND lcpNroFilial = " & mlcpNroFilial
        ElseIf mOpcao = 3 Then
            wSQL = wSQL & " AND lcpNroFilial = " & mlcpNroFilial
            wSQL = wSQL & " AND lcpCodLotacao ='" & fSqlTexto(mlcpCodLotacao) & "'"
        End If

        ' For example, with TotalSet True, Opcao 2 and branch 3, the query ends with "AND
        ' lcpNroFilial = 3 ORDER BY lcpNroFilial, lcpCodLotacao, lcpCodEquipamento ASC".
        If Not mvarTotalSet Then
            wSQL = wSQL & " AND lcpNroFilial = " & mlcpNroFilial
            wSQL = wSQL & " AND lcpCodLotacao ='" & fSqlTexto(mlcpCodLotacao) & "'"
            wSQL = wSQL & " AND lcpCodEquipamento ='" & fSqlTexto(mlcpCodEquipamento) & "'"
        Else
            wSQL = wSQL & " ORDER BY lcpNroFilial, lcpCodLotacao, lcpCodEquipamento ASC"
        End If


        ' The returned recordset becomes the shared cursor that LeProximo advances.
        mvarDset = mvarCn.Execute(wSQL, Options:=0)
        ' No matching row leaves the loaded fields as they were and sets Retorno to 1.
        If mvarDset.EOF Then
            mvarRetorno = 1
            Exit Sub
        End If

        ' Copies the first row into the fields; sMoveDados sets Retorno to 0 or 2.
        Call sMoveDados()
        Exit Sub
error_Renamed:
        ' The return value of the shared error routine is ignored here; any error ends with
        ' Retorno 2.
        Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MontaSet")
        mvarRetorno = 2
    End Sub

    '================================================================================================================================
    'Propriedades que determinam o tipo do relacionamento entre as tabelas
    '================================================================================================================================
    Public WriteOnly Property Opcao() As Short
        Set(ByVal Value As Short)
            mOpcao = Value
        End Set
    End Property

    Public WriteOnly Property EquipEspecif() As Short
        Set(ByVal Value As Short)
            mEquipEspecif = Value
        End Set
    End Property

    '================================================================================================================================
    'Método de contagem
    '================================================================================================================================
    Public Function NroRegistros() As Integer
        ' Returns 0 when a guard fails or an error occurs, so a 0 result should be read together
        ' with Retorno. The count ignores TotalSet, so it matches MontaSet's rows only in all-rows
        ' mode. Because it overwrites the shared cursor, it should run before MontaSet, not
        ' between MontaSet and LeProximo.
        Dim wSQL As String

        wSQL = ""
        NroRegistros = 0

        If mvarCn Is Nothing Then
            Call VBLibrary.VB6Methods.MsgBox6("oSauVerifExm:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: NroRegistros")
            mvarRetorno = 2
            Exit Function
        End If

        If mvarTipoBanco = -1 Then
            Call VBLibrary.VB6Methods.MsgBox6("oSauVerifExm:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: NroRegistros")
            mvarRetorno = 2
            Exit Function
        End If

        On Error GoTo error_Renamed

        If Not mvarDset Is Nothing Then
            mvarDset.Close()
            mvarDset = Nothing
        End If

        wSQL = "SELECT count(*) As C"
        wSQL = wSQL & " FROM SAU_LOT_EPC, LOTACAO, EQUIPAMENTO, EMPRESA_DESCRITOR"
        wSQL = wSQL & " WHERE "
        wSQL = wSQL & " lcpCodEmpresa ='" & fSqlTexto(mlcpCodEmpresa) & "'"
        wSQL = wSQL & " AND dcrCodEmpresa = lcpCodEmpresa"

        ' As in MontaSet, the lotHabilitado=0 filter leaves out entries whose lotação has another
        ' lotHabilitado value, so the count matches the rows MontaSet returns.
        wSQL = wSQL & " AND lcpCodLotacao = lotCodLotacao AND lotHabilitado=0"
        wSQL = wSQL & " AND lotCodEmpresa = dcrCodEmpLotac"

        wSQL = wSQL & " AND lcpCodEquipamento = eqiCodEquipamento"
        wSQL = wSQL & " AND eqiCodEmpresa = dcrCodEmpEquip"

        If mEquipEspecif = 1 Then
            wSQL = wSQL & " AND lcpCodEquipamento ='" & fSqlTexto(mlcpCodEquipamento) & "'"
        End If

        ' The same Opcao and EquipEspecif filters as MontaSet, without ORDER BY, which a count
        ' does not need.
        If mOpcao = 2 Then
            wSQL = wSQL & " AND lcpNroFilial = " & mlcpNroFilial
        ElseIf mOpcao = 3 Then
            wSQL = wSQL & " AND lcpNroFilial = " & mlcpNroFilial
            wSQL = wSQL & " AND lcpCodLotacao ='" & fSqlTexto(mlcpCodLotacao) & "'"
        End If

        mvarDset = mvarCn.Execute(wSQL, Options:=0)

        ' Reads the single count row through the alias C defined in the SELECT.
        NroRegistros = mvarDset.Fields("c").Value
        Exit Function

error_Renamed:
        Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: NroRegistros")
        mvarRetorno = 2

    End Function

    '================================================================================================================================
    'Metodo para checar a existência da chave
    '================================================================================================================================
    Public Function BuscaChave() As Boolean

        ' Uses its own local recordset, so the shared cursor and the loaded fields are untouched.
        ' Retorno is not set here; the Boolean result and the two flags carry the outcome.
        Dim wSQL As String
        Dim vRdSet As ADODB.Recordset

        wSQL = ""

        ' Returns False without changing either flag when the database type is missing, so a
        ' previous successful lookup still lets Salva proceed.
        If mvarTipoBanco = -1 Then
            Call VBLibrary.VB6Methods.MsgBox6("oSauLotEpc:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: BuscaChave")
            Exit Function
        End If

        On Error GoTo error_Renamed

        ' Matches on all four key columns, so at most the one row with that key is looked for; any
        ' row at all means the key exists.
        wSQL = "SELECT * FROM " & mvarBDEsquema & "SAU_LOT_EPC"
        wSQL = wSQL & " WHERE "
        wSQL = wSQL & " lcpCodEmpresa ='" & fSqlTexto(mlcpCodEmpresa) & "'"
        wSQL = wSQL & " AND lcpNroFilial = " & mlcpNroFilial
        wSQL = wSQL & " AND lcpCodLotacao ='" & fSqlTexto(mlcpCodLotacao) & "'"
        wSQL = wSQL & " AND lcpCodEquipamento ='" & fSqlTexto(mlcpCodEquipamento) & "'"


        vRdSet = mvarCn.Execute(wSQL, Options:=0)

        If vRdSet.EOF Then
            mvarChaveExiste = False
            BuscaChave = False
        Else
            mvarChaveExiste = True
            BuscaChave = True
        End If
        ' Set only on this path, after the EXISTS result has been stored, so Salva can trust
        ' mvarChaveExiste.
        mvarBuscaChave = True
saida:
        ' Shared exit for success and error. After a failed Execute, vRdSet may still be Nothing,
        ' which is why it is checked before Close.
        If Not vRdSet Is Nothing Then
            vRdSet.Close()
        End If
        vRdSet = Nothing
        Exit Function

error_Renamed:
        Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: BuscaChave")
        ' A failed lookup clears the flag, so Salva refuses to run until BuscaChave succeeds.
        mvarBuscaChave = False
        BuscaChave = False
        Resume saida

    End Function

    '================================================================================================================================
    'Método de gravação
    '================================================================================================================================
    Public Sub Salva(ByVal pModo As Short)

        ' pModo 1 asks for an insert and any other value asks for an update. The existence flag
        ' from BuscaChave decides whether the request goes ahead: absent key with mode 1 inserts;
        ' absent key with another mode returns 45; present key with mode 1 returns 15; present key
        ' with another mode updates.
        Dim wSQL As String
        Dim wIsInsert As Short

        wSQL = ""

        If Not mvarBuscaChave Then
            Call VBLibrary.VB6Methods.MsgBox6("oSauLotEpc:Método BuscaChave não executado!", MsgBoxStyle.Critical, "Método: Salva")
            mvarRetorno = 2
            Exit Sub
        End If

        On Error GoTo error_Renamed

        If Not mvarChaveExiste Then
            If pModo = 1 Then
                wIsInsert = 1
            Else
                mvarRetorno = 45
                Exit Sub
            End If
        Else
            If pModo = 1 Then
                mvarRetorno = 15
                Exit Sub
            Else
                wIsInsert = 0
            End If
        End If

' Target of Resume in the error handler, so the statement is rebuilt and executed again from here.
grava:
        If wIsInsert = 1 Then
            wSQL = "INSERT INTO " & mvarBDEsquema & "SAU_LOT_EPC("
            wSQL = wSQL & "lcpCodEmpresa,"
            wSQL = wSQL & "lcpNroFilial,"
            wSQL = wSQL & "lcpCodLotacao,"
            wSQL = wSQL & "lcpCodEquipamento,"
            wSQL = wSQL & "lcpObservacao1,"
            wSQL = wSQL & "lcpObservacao2,"
            wSQL = wSQL & "lcpObservacao3,"
            wSQL = wSQL & "lcpObservacao4,"
            wSQL = wSQL & "lcpObservacao5,"
            wSQL = wSQL & "lcpObservacao6)"

            wSQL = wSQL & " VALUES ("
            wSQL = wSQL & "'" & fSqlTexto(mlcpCodEmpresa) & "',"
            ' The branch number goes in unquoted; lotação and observations pass through
            ' CR_fCheckTexto, while company and equipment pass through fSqlTexto.
            wSQL = wSQL & mlcpNroFilial & ","
            wSQL = wSQL & "'" & (CR77Lib.oLib.CR_fCheckTexto(mlcpCodLotacao)) & "',"
            wSQL = wSQL & "'" & fSqlTexto(mlcpCodEquipamento) & "',"
            wSQL = wSQL & "'" & (CR77Lib.oLib.CR_fCheckTexto(mlcpObservacao1)) & "',"
            wSQL = wSQL & "'" & (CR77Lib.oLib.CR_fCheckTexto(mlcpObservacao2)) & "',"
            wSQL = wSQL & "'" & (CR77Lib.oLib.CR_fCheckTexto(mlcpObservacao3)) & "',"
            wSQL = wSQL & "'" & (CR77Lib.oLib.CR_fCheckTexto(mlcpObservacao4)) & "',"
            wSQL = wSQL & "'" & (CR77Lib.oLib.CR_fCheckTexto(mlcpObservacao5)) & "',"
            wSQL = wSQL & "'" & (CR77Lib.oLib.CR_fCheckTexto(mlcpObservacao6)) & "')"
        Else
            ' Only the six observations are updated; the four key columns are used only in the
            ' WHERE clause.
            wSQL = "UPDATE " & mvarBDEsquema & "SAU_LOT_EPC"
            wSQL = wSQL & " SET "
            wSQL = wSQL & "lcpObservacao1 ='" & (CR77Lib.oLib.CR_fCheckTexto(mlcpObservacao1)) & "',"
            wSQL = wSQL & "lcpObservacao2 ='" & (CR77Lib.oLib.CR_fCheckTexto(mlcpObservacao2)) & "',"
            wSQL = wSQL & "lcpObservacao3 ='" & (CR77Lib.oLib.CR_fCheckTexto(mlcpObservacao3)) & "',"
            wSQL = wSQL & "lcpObservacao4 ='" & (CR77Lib.oLib.CR_fCheckTexto(mlcpObservacao4)) & "',"
            wSQL = wSQL & "lcpObservacao5 ='" & (CR77Lib.oLib.CR_fCheckTexto(mlcpObservacao5)) & "',"
            wSQL = wSQL & "lcpObservacao6 ='" & (CR77Lib.oLib.CR_fCheckTexto(mlcpObservacao6)) & "'"
            wSQL = wSQL & " WHERE "
            wSQL = wSQL & " lcpCodEmpresa ='" & fSqlTexto(mlcpCodEmpresa) & "'"
            wSQL = wSQL & " AND lcpNroFilial = " & mlcpNroFilial
            wSQL = wSQL & " AND lcpCodLotacao ='" & fSqlTexto(mlcpCodLotacao) & "'"
            wSQL = wSQL & " AND lcpCodEquipamento ='" & fSqlTexto(mlcpCodEquipamento) & "'"

        End If


        ' Retorno becomes 0 only if this statement raises no error; the number of affected rows is
        ' not read.
        mvarCn.Execute(wSQL, Options:=-1)

        mvarRetorno = 0

        Exit Sub
error_Renamed:

        ' When the shared error routine returns 4, control jumps back to grava and the same
        ' statement runs again. Any other answer sets Retorno to 2 and leaves the method through
        ' next_Renamed.
        If CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Salva") = 4 Then
            Resume grava
        End If
        mvarRetorno = 2
        Resume next_Renamed
next_Renamed:
    End Sub

    '================================================================================================================================
    'Metodo de movimentação de dados do DATASET para as VARIAVEIS INTERNAS
    '================================================================================================================================
    Private Sub sMoveDados()


        ' Copies the current row of the shared cursor into the fields. Database nulls become ""
        ' for text and 0 for numbers, so the properties never return DBNull.
        On Error GoTo error_Renamed

        ' These guards make the method a no-op that sets Retorno to 1 when there is no current
        ' row.
        If mvarDset Is Nothing Then
            mvarRetorno = 1
            Exit Sub
        End If

        If mvarDset.EOF Then
            mvarRetorno = 1
            Exit Sub
        End If

        ' Columns are looked up by name, so the SELECT * in MontaSet must keep supplying every
        ' column read here.
        If IsDBNull(mvarDset.Fields("lcpCodEmpresa").Value) Then
            mlcpCodEmpresa = ""
        Else
            mlcpCodEmpresa = mvarDset.Fields("lcpCodEmpresa").Value
        End If

        If IsDBNull(mvarDset.Fields("lcpNroFilial").Value) Then
            mlcpNroFilial = 0
        Else
            mlcpNroFilial = mvarDset.Fields("lcpNroFilial").Value
        End If

        If IsDBNull(mvarDset.Fields("lcpCodLotacao").Value) Then
            mlcpCodLotacao = ""
        Else
            mlcpCodLotacao = mvarDset.Fields("lcpCodLotacao").Value
        End If

        If IsDBNull(mvarDset.Fields("lcpCodEquipamento").Value) Then
            mlcpCodEquipamento = ""
        Else
            mlcpCodEquipamento = mvarDset.Fields("lcpCodEquipamento").Value
        End If


        '-------------------------------------------------------------------------
        ' Outras Tabelas
        '-------------------------------------------------------------------------
        If IsDBNull(mvarDset.Fields("lotDenominacao").Value) Then
            mslrLDenominacao = ""
        Else
            mslrLDenominacao = mvarDset.Fields("lotDenominacao").Value
        End If

        If IsDBNull(mvarDset.Fields("eqiDenominacao").Value) Then
            meqiDenomEquip = ""
        Else
            meqiDenomEquip = mvarDset.Fields("eqiDenominacao").Value
        End If

        If IsDBNull(mvarDset.Fields("eqiTipoEquipamento").Value) Then
            meqiTipoEquip = ""
        Else
            meqiTipoEquip = mvarDset.Fields("eqiTipoEquipamento").Value
        End If

        If IsDBNull(mvarDset.Fields("eqiExtDataFabricacao").Value) Then
            ' A null manufacture date becomes an empty string, so callers must handle both a date
            ' value and "".
            meqiExtDataFabricacao = ""
        Else
            meqiExtDataFabricacao = mvarDset.Fields("eqiExtDataFabricacao").Value
        End If

        If IsDBNull(mvarDset.Fields("eqiExtValidadeCil").Value) Then
            meqiExtValidadeCil = 0
        Else
            meqiExtValidadeCil = mvarDset.Fields("eqiExtValidadeCil").Value
        End If

        If IsDBNull(mvarDset.Fields("eqiExtTpValidadeCil").Value) Then
            meqiExtTpValidadeCil = 0
        Else
            meqiExtTpValidadeCil = mvarDset.Fields("eqiExtTpValidadeCil").Value
        End If

        ' Concatenating with "" yields a String for these columns, without the IsDBNull branches
        ' used above.
        mlcpObservacao1 = "" & mvarDset.Fields("lcpObservacao1").Value
        mlcpObservacao2 = "" & mvarDset.Fields("lcpObservacao2").Value
        mlcpObservacao3 = "" & mvarDset.Fields("lcpObservacao3").Value
        mlcpObservacao4 = "" & mvarDset.Fields("lcpObservacao4").Value
        mlcpObservacao5 = "" & mvarDset.Fields("lcpObservacao5").Value
        mlcpObservacao6 = "" & mvarDset.Fields("lcpObservacao6").Value

        mvarRetorno = 0

        Exit Sub
error_Renamed:
        Dim vbResp As Short
        vbResp = CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MoveDados")
        ' A reply of 5 from the shared error routine skips the failing statement and keeps copying
        ' the remaining columns. Any other reply stops the copy with Retorno 2, leaving the fields
        ' partly updated.
        If vbResp = 5 Then
            Resume Next
        End If
        mvarRetorno = 2

    End Sub

    Public Sub Exclui()
        Dim wSQL As String

        wSQL = ""

        On Error GoTo error_Renamed

        ' Deletes by the full four-part key, without requiring BuscaChave first. A key that
        ' matches no row still gives Retorno 0.
        wSQL = "DELETE FROM " & mvarBDEsquema & "SAU_LOT_EPC"
        wSQL = wSQL & " WHERE "

        wSQL = wSQL & " lcpCodEmpresa ='" & fSqlTexto(mlcpCodEmpresa) & "'"
        wSQL = wSQL & " AND lcpNroFilial = " & mlcpNroFilial
        wSQL = wSQL & " AND lcpCodLotacao ='" & fSqlTexto(mlcpCodLotacao) & "'"
        wSQL = wSQL & " AND lcpCodEquipamento ='" & fSqlTexto(mlcpCodEquipamento) & "'"

        mvarCn.Execute(wSQL, Options:=-1)

        mvarRetorno = 0

        Exit Sub
error_Renamed:
        Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Exclui")
        mvarRetorno = 2

    End Sub

    '================================================================================================================================
    'Metodo para movimentação do DATASET para o próximo objeto
    '================================================================================================================================
    Public Sub LeProximo()
        ' All errors are ignored, so a failure in MoveNext leaves Retorno with its earlier value
        ' instead of 2.
        On Error Resume Next

        If mvarDset Is Nothing Then
            mvarRetorno = 1
        Else
            ' Each call advances one row and loads it. Retorno 1 marks the end, so a loop
            ' continues while Retorno is 0 after MontaSet and each LeProximo.
            mvarDset.MoveNext()
            If mvarDset.EOF Then
                mvarRetorno = 1
            Else
                Call sMoveDados()
            End If
        End If

    End Sub

    '================================================================================================================================
    'Processamento da CLASSE
    '================================================================================================================================

    Private Sub Class_Initialize_VB6()
    End Sub


    ''' <summary>
    ''' Only the recordset is released here; the connection set through BD stays open for its owner.
    ''' </summary>
    Private Sub Class_Terminate_VB6()

        ' Errors are ignored so that a recordset that is already closed does not stop the release.
        On Error Resume Next
        If Not mvarDset Is Nothing Then
            mvarDset.Close()
        End If
        ' em 15/01/2014 esse atributo estava sem ser tratado, provocando falha
        ' segue o exemplo do oLotacao
        mvarDset = Nothing

    End Sub
    Public Sub New()
        MyBase.New()
        ' Kept so construction still goes through the same initializer hook; the hook currently
        ' does nothing.
        Class_Initialize_VB6()
    End Sub

#Region "IDisposable Support"

    ''' <summary>
    ''' Calling Dispose closes the shared recordset through Class_Terminate_VB6.
    ''' </summary>
    Overloads Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

    Protected Overloads Overridable Sub Dispose(ByVal disposing As Boolean)
        ' Runs the same cleanup whatever the value of disposing, so calling Dispose twice is
        ' harmless because the recordset is already Nothing.
        Class_Terminate_VB6()
    End Sub

#End Region

End Class
