' Keeps one row of the SAU_FABR_EQUIP table in private fields exposed as properties, and reads,
' checks, writes and deletes that row through an ADODB connection supplied by the caller. MontaSet
' opens a recordset filtered by company, and also by manufacturer code unless whole-set mode is
' on; sMoveDados copies the current row into the fields, and LeProximo advances and copies again.
' BuscaChave must run before Salva, since Salva chooses between INSERT and UPDATE from the
' existence flag BuscaChave leaves behind. MontaSet, Salva, Exclui and LeProximo report through
' Retorno: 0 for success, 1 for no row, 2 for missing setup or an error, and 15 or 45 for a
' rejected save mode. Exclui also removes the matching rows of SAU_FABREQUIP_EQUIP, and the open
' recordset is shared state that is closed on the next MontaSet or on Dispose.
Option Strict Off
Option Explicit On
Imports VBLibrary.VB6Methods
'--------------------------------------------------------------------------------
' oSauFabrEquip
' 19/01/06 11:03:48
'--------------------------------------------------------------------------------

Friend Class oSauFabrEquip
    Implements System.IDisposable

    '
    '|* Propriedades básicas para Acesso a Dados
    '|
    Private mvarChaveExiste As Boolean
    ''' <summary>
    ''' Together with mvarChaveExiste above, this records the outcome of the last BuscaChave. It
    ''' becomes True only after BuscaChave's query runs without error, and Salva refuses to run
    ''' until it is True. Nothing clears it when the key properties change, so BuscaChave must be
    ''' called again for a new key before saving.
    ''' </summary>
    Private mvarBuscaChave As Boolean
    ''' <summary>
    ''' Connection supplied through BD. Every query runs on it, and this class never closes it.
    ''' </summary>
    Private mvarCn As ADODB.Connection
    ''' <summary>
    ''' Recordset opened by MontaSet and walked by LeProximo. Only one is held at a time, because
    ''' the previous one is closed before each new query.
    ''' </summary>
    Private mvarDset As ADODB.Recordset
    ''' <summary>
    ''' Status code of the last operation: 0 success, 1 no row found or end of set, 2 missing setup
    ''' or error, 15 insert requested for an existing key, 45 update requested for a missing key.
    ''' </summary>
    Private mvarRetorno As Short

    ''' <summary>
    ''' When True, MontaSet selects every row of the company in the order chosen by mvarOrdemSet.
    ''' When False, it selects only the row matching both key fields. Assigning BD forces it back to
    ''' True.
    ''' </summary>
    Private mvarTotalSet As Boolean 'Todos os Registros (com ou sem Filtro)
    ''' <summary>
    ''' 0 orders the whole set by manufacturer code, and any other value orders it by RazaoSocial.
    ''' It has no effect when only a single key is fetched.
    ''' </summary>
    Private mvarOrdemSet As Short 'Ordem do Select do Set

    ''' <summary>
    ''' Starts at -1, which MontaSet and BuscaChave treat as not configured. The value is also
    ''' passed to CR_FormatDataEdit when Salva writes dates.
    ''' </summary>
    Private mvarTipoBanco As Short 'Armazena o Tipo do Banco de Dados
    ''' <summary>
    ''' Table-name prefix, kept by the BDEsquema setter either empty or ending in a dot.
    ''' </summary>
    Private mvarBDEsquema As String

    '
    '|* Propriedades do Componente (Públicas)
    '|
    Private mfeqCodEmpresa As String 'Código da Empresa
    Private mfeqCodFabricante As String 'Código do Fabricante de Equipamento
    Private mfeqRazaoSocial As String 'Razão Social do Fabricante
    Private mfeqNomeFantasia As String 'Nome Fantasia
    Private mfeqTipoEmpresa As Short 'Tipo da Empresa (0-Credenciada;1-Próp
    Private mfeqCGCCompleto As String 'C.G.C. Completo - com máscara (devem
    Private mfeqCEINumero As String 'Em C.P.F. Digito 0 indica, não tem C
    Private mfeqCPFNumeroDigito As String 'Em C.P.F. Digito 0 indica, não tem C
    Private mfeqInscrEstadual As String 'Inscrição Estadual
    Private mfeqInscrMunicipal As String 'Inscrição Municipal
    Private mfeqEndRua As String 'Rua
    Private mfeqEndNumero As String 'Número
    Private mfeqEndComplem As String 'Complemento do Endereço
    Private mfeqEndBairro As String 'Bairro
    Private mfeqEndCidade As String 'Cidade
    Private mfeqEndEstado As String 'Estado - UF
    Private mfeqEndCEP As String 'Código de Endereçamento Postal (CEP) -
    Private mfeqTelefone As String 'Telefone(s) para Contato 
    Private mfeqRamal As String 'Ramal 
    Private mfeqFax As String 'Fax(es) para Contato 
    Private mfeqNomeContato As String 'Nome(s) de Contato. 
    Private mfeqEmail As String 'Endereço de Correio Eletrônico para Conta
    Private mfeqHomePage As String 'Endereço de página da Internet do Fabrica
    Private mfeqNroCRF As String 'Número de Registro no C.R.F.
    ''' <summary>
    ''' Typed Object so it can hold either the date value read from the database or an empty string.
    ''' sMoveDados stores "" for a NULL column, and Salva turns a blank value back into NULL.
    ''' </summary>
    Private mfeqValidadeCRF As Object 'Validade de Registro no CRF
    Private mfeqNroCRI As String 'Numero de Registro na C.R.I.
    ''' <summary>
    ''' Same convention as ValidadeCRF: on insert a blank value, and on update any value IsDate6
    ''' rejects, is written as NULL.
    ''' </summary>
    Private mfeqValidadeCRI As Object 'Validade de Registro no CRI
    Private mfeqObs1 As String 'Observação do Equipamento
    Private mfeqObs2 As String 'Observação do Equipamento
    Private mfeqObs3 As String 'Observação do Equipamento
    Private mfeqObs4 As String 'Observação do Equipamento
    Private mfeqReserva As String 'Campo de Reserva

    ''' <summary>
    ''' The properties below only store and return their field, with no checks. Their values reach
    ''' the database through Salva and are replaced by each row sMoveDados loads.
    ''' </summary>
    Public Property CodEmpresa() As String
        Get
            CodEmpresa = mfeqCodEmpresa
        End Get
        Set(ByVal Value As String)
            mfeqCodEmpresa = Value
        End Set
    End Property
    Public Property CodFabricante() As String
        Get
            CodFabricante = mfeqCodFabricante
        End Get
        Set(ByVal Value As String)
            mfeqCodFabricante = Value
        End Set
    End Property
    Public Property RazaoSocial() As String
        Get
            RazaoSocial = mfeqRazaoSocial
        End Get
        Set(ByVal Value As String)
            mfeqRazaoSocial = Value
        End Set
    End Property
    Public Property NomeFantasia() As String
        Get
            NomeFantasia = mfeqNomeFantasia
        End Get
        Set(ByVal Value As String)
            mfeqNomeFantasia = Value
        End Set
    End Property
    Public Property TipoEmpresa() As Short
        Get
            TipoEmpresa = mfeqTipoEmpresa
        End Get
        Set(ByVal Value As Short)
            mfeqTipoEmpresa = Value
        End Set
    End Property
    Public Property CGCCompleto() As String
        Get
            CGCCompleto = mfeqCGCCompleto
        End Get
        Set(ByVal Value As String)
            mfeqCGCCompleto = Value
        End Set
    End Property
    Public Property CEINumero() As String
        Get
            CEINumero = mfeqCEINumero
        End Get
        Set(ByVal Value As String)
            mfeqCEINumero = Value
        End Set
    End Property
    Public Property CPFNumeroDigito() As String
        Get
            CPFNumeroDigito = mfeqCPFNumeroDigito
        End Get
        Set(ByVal Value As String)
            mfeqCPFNumeroDigito = Value
        End Set
    End Property
    Public Property InscrEstadual() As String
        Get
            InscrEstadual = mfeqInscrEstadual
        End Get
        Set(ByVal Value As String)
            mfeqInscrEstadual = Value
        End Set
    End Property
    Public Property InscrMunicipal() As String
        Get
            InscrMunicipal = mfeqInscrMunicipal
        End Get
        Set(ByVal Value As String)
            mfeqInscrMunicipal = Value
        End Set
    End Property
    Public Property EndRua() As String
        Get
            EndRua = mfeqEndRua
        End Get
        Set(ByVal Value As String)
            mfeqEndRua = Value
        End Set
    End Property
    Public Property EndNumero() As String
        Get
            EndNumero = mfeqEndNumero
        End Get
        Set(ByVal Value As String)
            mfeqEndNumero = Value
        End Set
    End Property
    Public Property EndComplem() As String
        Get
            EndComplem = mfeqEndComplem
        End Get
        Set(ByVal Value As String)
            mfeqEndComplem = Value
        End Set
    End Property
    Public Property EndBairro() As String
        Get
            EndBairro = mfeqEndBairro
        End Get
        Set(ByVal Value As String)
            mfeqEndBairro = Value
        End Set
    End Property
    Public Property EndCidade() As String
        Get
            EndCidade = mfeqEndCidade
        End Get
        Set(ByVal Value As String)
            mfeqEndCidade = Value
        End Set
    End Property
    Public Property EndEstado() As String
        Get
            EndEstado = mfeqEndEstado
        End Get
        Set(ByVal Value As String)
            mfeqEndEstado = Value
        End Set
    End Property
    Public Property EndCEP() As String
        Get
            EndCEP = mfeqEndCEP
        End Get
        Set(ByVal Value As String)
            mfeqEndCEP = Value
        End Set
    End Property
    Public Property Telefone() As String
        Get
            Telefone = mfeqTelefone
        End Get
        Set(ByVal Value As String)
            mfeqTelefone = Value
        End Set
    End Property
    Public Property Ramal() As String
        Get
            Ramal = mfeqRamal
        End Get
        Set(ByVal Value As String)
            mfeqRamal = Value
        End Set
    End Property
    Public Property Fax() As String
        Get
            Fax = mfeqFax
        End Get
        Set(ByVal Value As String)
            mfeqFax = Value
        End Set
    End Property
    Public Property NomeContato() As String
        Get
            NomeContato = mfeqNomeContato
        End Get
        Set(ByVal Value As String)
            mfeqNomeContato = Value
        End Set
    End Property
    Public Property Email() As String
        Get
            Email = mfeqEmail
        End Get
        Set(ByVal Value As String)
            mfeqEmail = Value
        End Set
    End Property
    Public Property HomePage() As String
        Get
            HomePage = mfeqHomePage
        End Get
        Set(ByVal Value As String)
            mfeqHomePage = Value
        End Set
    End Property
    Public Property NroCRF() As String
        Get
            NroCRF = mfeqNroCRF
        End Get
        Set(ByVal Value As String)
            mfeqNroCRF = Value
        End Set
    End Property
    Public Property ValidadeCRF() As Object
        Get
            ValidadeCRF = mfeqValidadeCRF
        End Get
        Set(ByVal Value As Object)
            mfeqValidadeCRF = Value
        End Set
    End Property
    Public Property NroCRI() As String
        Get
            NroCRI = mfeqNroCRI
        End Get
        Set(ByVal Value As String)
            mfeqNroCRI = Value
        End Set
    End Property
    Public Property ValidadeCRI() As Object
        Get
            ValidadeCRI = mfeqValidadeCRI
        End Get
        Set(ByVal Value As Object)
            mfeqValidadeCRI = Value
        End Set
    End Property
    Public Property Obs1() As String
        Get
            Obs1 = mfeqObs1
        End Get
        Set(ByVal Value As String)
            mfeqObs1 = Value
        End Set
    End Property
    Public Property Obs2() As String
        Get
            Obs2 = mfeqObs2
        End Get
        Set(ByVal Value As String)
            mfeqObs2 = Value
        End Set
    End Property
    Public Property Obs3() As String
        Get
            Obs3 = mfeqObs3
        End Get
        Set(ByVal Value As String)
            mfeqObs3 = Value
        End Set
    End Property
    Public Property Obs4() As String
        Get
            Obs4 = mfeqObs4
        End Get
        Set(ByVal Value As String)
            mfeqObs4 = Value
        End Set
    End Property
    Public Property Reserva() As String
        Get
            Reserva = mfeqReserva
        End Get
        Set(ByVal Value As String)
            mfeqReserva = Value
        End Set
    End Property


    ''' <summary>
    ''' Assigning the connection also switches MontaSet to whole-set mode, so TotalSet = False must
    ''' be set after BD, not before.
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

    '|* Propriedade Somente Leitura
    '|
    Public ReadOnly Property Retorno() As Short
        Get
            ' Read after each call to learn the outcome. It is not reset at the start of a call,
            ' and BuscaChave never sets it, so after BuscaChave it still holds the previous
            ' operation's value.
            Retorno = mvarRetorno
        End Get
    End Property

    '
    '|* Outras Propriedades de Acesso Dados
    '|
    Public WriteOnly Property TotalSet() As Boolean
        Set(ByVal Value As Boolean)
            ' Set False to make MontaSet fetch only the row of the current CodEmpresa and
            ' CodFabricante instead of the whole company.
            mvarTotalSet = Value
        End Set
    End Property

    ''' <summary>
    ''' Must be set before MontaSet or BuscaChave, which both stop while it is still -1.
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
            ' Appends a dot only to a non-empty schema. For example, "dbo" becomes "dbo." so
            ' queries read dbo.SAU_FABR_EQUIP, "dbo." is kept as it is, and "" leaves the bare
            ' table name.
            If mvarBDEsquema <> "" Then
                If Right(mvarBDEsquema, 1) <> "." Then mvarBDEsquema = mvarBDEsquema & "."
            End If
        End Set
    End Property

    '
    '|* Rotina do Set que monta todo o Resultset com SELECT
    '|
    Public Sub MontaSet()
        ' Opens the shared recordset and loads its first row into the properties. Retorno ends as
        ' 0 with a row loaded, 1 when the query returns nothing, or 2 on missing setup or an
        ' error.
        Dim mSql As String = ""

        ' Both setup checks run before the error handler is armed, and they leave the current
        ' recordset and fields untouched.
        If mvarCn Is Nothing Then
            MsgBox6("oSauFabrEquip:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
            mvarRetorno = 2
            Exit Sub
        End If

        If mvarTipoBanco = -1 Then
            MsgBox6("oSauFabrEquip:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
            mvarRetorno = 2
            Exit Sub
        End If

        On Error GoTo MontaSet_Error

        ' The previous recordset is closed first so that only one stays open. From here on, a
        ' failed query leaves mvarDset as Nothing, and a later LeProximo then reports 1.
        If Not mvarDset Is Nothing Then
            mvarDset.Close()
            mvarDset = Nothing
        End If

        mSql = "SELECT * FROM " & mvarBDEsquema & "SAU_FABR_EQUIP"
        mSql = mSql & " WHERE "
        ' Single quotes are doubled, so a code such as AB'C becomes 'AB''C' inside the literal.
        mSql = mSql & " feqCodEmpresa ='" & Replace(mfeqCodEmpresa, "'", "''") & "'"
        ' Example: with TotalSet False, company 01 and manufacturer 7, the query ends in WHERE
        ' feqCodEmpresa ='01' AND feqCodFabricante ='7'. With TotalSet True and OrdemSet 1, it
        ' ends in WHERE feqCodEmpresa ='01' ORDER BY feqRazaoSocial ASC.
        If Not mvarTotalSet Then
            mSql = mSql & " AND feqCodFabricante ='" & Replace(mfeqCodFabricante, "'", "''") & "'"
        Else
            If mvarOrdemSet = 0 Then
                mSql = mSql & " ORDER BY feqCodFabricante ASC"
            Else
                mSql = mSql & " ORDER BY feqRazaoSocial ASC"
            End If
        End If
        ' The recordset is left open after this method so that LeProximo can continue from the
        ' first row.
        mvarDset = mvarCn.Execute(mSql, , 0)

        ' An empty result sets 1 without touching the fields, which keep whatever values they held
        ' before.
        If mvarDset.EOF Then
            mvarRetorno = 1
        Else
            sMoveDados()
        End If

        Exit Sub

' Errors from closing the old recordset or running the query land here and end the call with
' Retorno 2. Errors while copying fields are handled inside sMoveDados.
MontaSet_Error:
        Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MontaSet")
        mvarRetorno = 2
        Exit Sub
    End Sub

    ''' <summary>
    ''' Checks whether a row with the current CodEmpresa and CodFabricante exists, using a temporary
    ''' recordset so that the one opened by MontaSet is not disturbed. It returns that result and
    ''' records it for Salva, without changing Retorno or the field values.
    ''' </summary>
    Public Function BuscaChave() As Boolean
        Dim mSql As String = ""
        Dim mTmpDset As ADODB.Recordset

        ' With the database type unset, the function returns False without touching the flags
        ' Salva reads.
        If mvarTipoBanco = -1 Then
            MsgBox6("oSauFabrEquip:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: BuscaChave")
            Exit Function
        End If

        On Error GoTo BuscaChave_Error

        mSql = "SELECT * FROM " & mvarBDEsquema & "SAU_FABR_EQUIP"
        mSql = mSql & " WHERE "
        mSql = mSql & " feqCodEmpresa ='" & Replace(mfeqCodEmpresa, "'", "''") & "'"
        mSql = mSql & " AND feqCodFabricante ='" & Replace(mfeqCodFabricante, "'", "''") & "'"
        mTmpDset = mvarCn.Execute(mSql, , 0)

        If mTmpDset.EOF Then
            mvarChaveExiste = False
            BuscaChave = False
        Else
            mvarChaveExiste = True
            BuscaChave = True
        End If

        ' Marks the check as done only after a query that succeeded; Salva depends on this flag
        ' and on mvarChaveExiste.
        mvarBuscaChave = True

' Both the normal path and the error path pass here, so the temporary recordset is closed either
' way.
BuscaChave_Resume:

        If Not mTmpDset Is Nothing Then mTmpDset.Close()
        mTmpDset = Nothing

        Exit Function
' A failed query returns False and clears the done flag, so a following Salva reports 2 instead of
' acting on an unknown existence state.
BuscaChave_Error:
        Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: BuscaChave")
        mvarBuscaChave = False
        BuscaChave = False
        Resume BuscaChave_Resume
    End Function


    ''' <summary>
    ''' Writes the current fields as a new row when pModo is 1, or as an update of the existing row
    ''' for any other pModo. The request is first checked against the result of the last BuscaChave.
    ''' </summary>
    Public Sub Salva(ByVal pModo As Short)
        Dim mSql As String = ""

        ' Without a prior successful BuscaChave, the save is refused with Retorno 2.
        If Not mvarBuscaChave Then
            MsgBox6("oSauFabrEquip:Método BuscaChave não executado!", MsgBoxStyle.Critical, "Método: Salva")
            mvarRetorno = 2
            Exit Sub
        End If

        On Error GoTo Salva_Error

        Dim mExecModo As Short 'Modo do Grava (0=Alterar;1=Incluir)

        ' Decision table: key absent with pModo 1 inserts; key absent with pModo 0 gives 45; key
        ' present with pModo 1 gives 15; key present with pModo 0 updates. No SQL runs in the
        ' rejected cases.
        If (Not mvarChaveExiste) Then
            If pModo = 1 Then
                mExecModo = 1
            Else
                'Alterar Registro Inexistente
                mvarRetorno = 45
                Exit Sub
            End If
        Else

            If pModo = 1 Then
                'Incluir Registro Existente
                mvarRetorno = 15
                Exit Sub
            End If
            mExecModo = 0
        End If

' The error handler resumes at this label when CR_TrataErros returns 4. Because mExecModo is
' unchanged, the same statement is rebuilt from the current fields and executed again.
Salva_Grava:

        ' Montagem da SQL de Gravacao
        ' Executa a gravacao caso modVerifica esteja OK

        If mExecModo = 1 Then
            ' The column list and the VALUES list below must stay in the same order, with 32
            ' entries each.
            mSql = "INSERT INTO " & mvarBDEsquema & "SAU_FABR_EQUIP("
            mSql = mSql & "feqCodEmpresa,"
            mSql = mSql & "feqCodFabricante,"
            mSql = mSql & "feqRazaoSocial,"
            mSql = mSql & "feqNomeFantasia,"
            mSql = mSql & "feqTipoEmpresa,"
            mSql = mSql & "feqCGCCompleto,"
            mSql = mSql & "feqCEINumero,"
            mSql = mSql & "feqCPFNumeroDigito,"
            mSql = mSql & "feqInscrEstadual,"
            mSql = mSql & "feqInscrMunicipal,"
            mSql = mSql & "feqEndRua,"
            mSql = mSql & "feqEndNumero,"
            mSql = mSql & "feqEndComplem,"
            mSql = mSql & "feqEndBairro,"
            mSql = mSql & "feqEndCidade,"
            mSql = mSql & "feqEndEstado,"
            mSql = mSql & "feqEndCEP,"
            mSql = mSql & "feqTelefone,"
            mSql = mSql & "feqRamal,"
            mSql = mSql & "feqFax,"
            mSql = mSql & "feqNomeContato,"
            mSql = mSql & "feqEmail,"
            mSql = mSql & "feqHomePage,"
            mSql = mSql & "feqNroCRF,"
            mSql = mSql & "feqValidadeCRF,"
            mSql = mSql & "feqNroCRI,"
            mSql = mSql & "feqValidadeCRI,"
            mSql = mSql & "feqObs1,"
            mSql = mSql & "feqObs2,"
            mSql = mSql & "feqObs3,"
            mSql = mSql & "feqObs4,"
            mSql = mSql & "feqReserva)"
            mSql = mSql & " VALUES ("
            mSql = mSql & "'" & Replace(mfeqCodEmpresa, "'", "''") & "',"
            mSql = mSql & "'" & Replace(mfeqCodFabricante, "'", "''") & "',"
            ' Free-text fields go through CR_fCheckTexto. The key, EndNumero, EndEstado, EndCEP
            ' and Ramal only have their quotes doubled with Replace.
            mSql = mSql & "'" & CR77Lib.oLib.CR_fCheckTexto(mfeqRazaoSocial) & "',"
            mSql = mSql & "'" & CR77Lib.oLib.CR_fCheckTexto(mfeqNomeFantasia) & "',"
            ' TipoEmpresa is numeric and is written without quotes.
            mSql = mSql & CStr(mfeqTipoEmpresa) & ","
            mSql = mSql & "'" & CR77Lib.oLib.CR_fCheckTexto(mfeqCGCCompleto) & "',"
            mSql = mSql & "'" & CR77Lib.oLib.CR_fCheckTexto(mfeqCEINumero) & "',"
            mSql = mSql & "'" & CR77Lib.oLib.CR_fCheckTexto(mfeqCPFNumeroDigito) & "',"
            mSql = mSql & "'" & CR77Lib.oLib.CR_fCheckTexto(mfeqInscrEstadual) & "',"
            mSql = mSql & "'" & CR77Lib.oLib.CR_fCheckTexto(mfeqInscrMunicipal) & "',"
            mSql = mSql & "'" & CR77Lib.oLib.CR_fCheckTexto(mfeqEndRua) & "',"
            mSql = mSql & "'" & Replace(mfeqEndNumero, "'", "''") & "',"
            mSql = mSql & "'" & CR77Lib.oLib.CR_fCheckTexto(mfeqEndComplem) & "',"
            mSql = mSql & "'" & CR77Lib.oLib.CR_fCheckTexto(mfeqEndBairro) & "',"
            mSql = mSql & "'" & CR77Lib.oLib.CR_fCheckTexto(mfeqEndCidade) & "',"
            mSql = mSql & "'" & Replace(mfeqEndEstado, "'", "''") & "',"
            mSql = mSql & "'" & Replace(mfeqEndCEP, "'", "''") & "',"
            mSql = mSql & "'" & CR77Lib.oLib.CR_fCheckTexto(mfeqTelefone) & "',"
            mSql = mSql & "'" & Replace(mfeqRamal, "'", "''") & "',"
            mSql = mSql & "'" & CR77Lib.oLib.CR_fCheckTexto(mfeqFax) & "',"
            mSql = mSql & "'" & CR77Lib.oLib.CR_fCheckTexto(mfeqNomeContato) & "',"
            mSql = mSql & "'" & CR77Lib.oLib.CR_fCheckTexto(mfeqEmail) & "',"
            mSql = mSql & "'" & CR77Lib.oLib.CR_fCheckTexto(mfeqHomePage) & "',"
            mSql = mSql & "'" & CR77Lib.oLib.CR_fCheckTexto(mfeqNroCRF) & "',"
            ' A blank or unset validity date is written as NULL. Otherwise the text is formatted
            ' by CR_FormatDataEdit for the database type in mvarTipoBanco, and its output is
            ' placed in the statement without surrounding quotes.
            If Trim(CStr(mfeqValidadeCRF)) = "" Then
                mSql = mSql & "NULL,"
            Else
                mSql = mSql & CR77Lib.oLib.CR_FormatDataEdit(CStr(mfeqValidadeCRF), mvarTipoBanco, "") & ","
            End If
            mSql = mSql & "'" & CR77Lib.oLib.CR_fCheckTexto(mfeqNroCRI) & "',"
            If Trim(CStr(mfeqValidadeCRI)) = "" Then
                mSql = mSql & "NULL,"
            Else
                mSql = mSql & CR77Lib.oLib.CR_FormatDataEdit(CStr(mfeqValidadeCRI), mvarTipoBanco, "") & ","
            End If
            mSql = mSql & "'" & CR77Lib.oLib.CR_fCheckTexto(mfeqObs1) & "',"
            mSql = mSql & "'" & CR77Lib.oLib.CR_fCheckTexto(mfeqObs2) & "',"
            mSql = mSql & "'" & CR77Lib.oLib.CR_fCheckTexto(mfeqObs3) & "',"
            mSql = mSql & "'" & CR77Lib.oLib.CR_fCheckTexto(mfeqObs4) & "',"
            mSql = mSql & "'" & CR77Lib.oLib.CR_fCheckTexto(mfeqReserva) & "')"
        Else
            ' The key columns are not in the SET list; they only select the row in the WHERE
            ' clause, so an update never changes the key.
            mSql = "UPDATE " & mvarBDEsquema & "SAU_FABR_EQUIP SET "
            mSql = mSql & "feqRazaoSocial ='" & CR77Lib.oLib.CR_fCheckTexto(mfeqRazaoSocial) & "',"
            mSql = mSql & "feqNomeFantasia ='" & CR77Lib.oLib.CR_fCheckTexto(mfeqNomeFantasia) & "',"
            mSql = mSql & "feqTipoEmpresa = " & CStr(mfeqTipoEmpresa) & ","
            mSql = mSql & "feqCGCCompleto ='" & CR77Lib.oLib.CR_fCheckTexto(mfeqCGCCompleto) & "',"
            mSql = mSql & "feqCEINumero ='" & CR77Lib.oLib.CR_fCheckTexto(mfeqCEINumero) & "',"
            mSql = mSql & "feqCPFNumeroDigito ='" & CR77Lib.oLib.CR_fCheckTexto(mfeqCPFNumeroDigito) & "',"
            mSql = mSql & "feqInscrEstadual ='" & CR77Lib.oLib.CR_fCheckTexto(mfeqInscrEstadual) & "',"
            mSql = mSql & "feqInscrMunicipal ='" & CR77Lib.oLib.CR_fCheckTexto(mfeqInscrMunicipal) & "',"
            mSql = mSql & "feqEndRua ='" & CR77Lib.oLib.CR_fCheckTexto(mfeqEndRua) & "',"
            mSql = mSql & "feqEndNumero ='" & Replace(mfeqEndNumero, "'", "''") & "',"
            mSql = mSql & "feqEndComplem ='" & CR77Lib.oLib.CR_fCheckTexto(mfeqEndComplem) & "',"
            mSql = mSql & "feqEndBairro ='" & CR77Lib.oLib.CR_fCheckTexto(mfeqEndBairro) & "',"
            mSql = mSql & "feqEndCidade ='" & CR77Lib.oLib.CR_fCheckTexto(mfeqEndCidade) & "',"
            mSql = mSql & "feqEndEstado ='" & Replace(mfeqEndEstado, "'", "''") & "',"
            mSql = mSql & "feqEndCEP ='" & Replace(mfeqEndCEP, "'", "''") & "',"
            mSql = mSql & "feqTelefone ='" & CR77Lib.oLib.CR_fCheckTexto(mfeqTelefone) & "',"
            mSql = mSql & "feqRamal ='" & Replace(mfeqRamal, "'", "''") & "',"
            mSql = mSql & "feqFax ='" & CR77Lib.oLib.CR_fCheckTexto(mfeqFax) & "',"
            mSql = mSql & "feqNomeContato ='" & CR77Lib.oLib.CR_fCheckTexto(mfeqNomeContato) & "',"
            mSql = mSql & "feqEmail ='" & CR77Lib.oLib.CR_fCheckTexto(mfeqEmail) & "',"
            mSql = mSql & "feqHomePage ='" & CR77Lib.oLib.CR_fCheckTexto(mfeqHomePage) & "',"
            mSql = mSql & "feqNroCRF ='" & CR77Lib.oLib.CR_fCheckTexto(mfeqNroCRF) & "',"
            ' Unlike the INSERT branch, the UPDATE tests the value with IsDate6, so any value it
            ' does not accept as a date, "" included, is stored as NULL.
            If Not IsDate6(mfeqValidadeCRF) Then
                mSql = mSql & "feqValidadeCRF = NULL,"
            Else
                mSql = mSql & "feqValidadeCRF = " & CR77Lib.oLib.CR_FormatDataEdit(CStr(mfeqValidadeCRF), mvarTipoBanco, "") & ","
            End If
            mSql = mSql & "feqNroCRI ='" & CR77Lib.oLib.CR_fCheckTexto(mfeqNroCRI) & "',"
            If Not IsDate6(mfeqValidadeCRI) Then
                mSql = mSql & "feqValidadeCRI = NULL,"
            Else
                mSql = mSql & "feqValidadeCRI = " & CR77Lib.oLib.CR_FormatDataEdit(CStr(mfeqValidadeCRI), mvarTipoBanco, "") & ","
            End If
            mSql = mSql & "feqObs1 ='" & CR77Lib.oLib.CR_fCheckTexto(mfeqObs1) & "',"
            mSql = mSql & "feqObs2 ='" & CR77Lib.oLib.CR_fCheckTexto(mfeqObs2) & "',"
            mSql = mSql & "feqObs3 ='" & CR77Lib.oLib.CR_fCheckTexto(mfeqObs3) & "',"
            mSql = mSql & "feqObs4 ='" & CR77Lib.oLib.CR_fCheckTexto(mfeqObs4) & "',"
            mSql = mSql & "feqReserva ='" & CR77Lib.oLib.CR_fCheckTexto(mfeqReserva) & "'"
            ' The WHERE clause uses the same quote doubling as BuscaChave. It therefore targets
            ' the key BuscaChave looked up, provided CodEmpresa and CodFabricante were not changed
            ' in between.
            mSql = mSql & " WHERE "
            mSql = mSql & " feqCodEmpresa ='" & Replace(mfeqCodEmpresa, "'", "''") & "'"
            mSql = mSql & " AND feqCodFabricante ='" & Replace(mfeqCodFabricante, "'", "''") & "'"
        End If

        ' Retorno becomes 0 whenever Execute raises no error; the number of affected rows is not
        ' checked.
        mvarCn.Execute(mSql, , -1)
        mvarRetorno = 0

Salva_Resume:

        Exit Sub

Salva_Error:
        ' A handler result of 4 retries the whole write from Salva_Grava. Any other result sets
        ' Retorno 2 and leaves the method.
        If CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Salva") = 4 Then
            Resume Salva_Grava
        End If
        mvarRetorno = 2
        Resume Salva_Resume
    End Sub

    '
    '|* Rotina de Movimentação de Dados
    '|
    Private Sub sMoveDados()

        ' Copies the current row of mvarDset into the fields, turning each database NULL into ""
        ' or, for TipoEmpresa, into 0. MontaSet and LeProximo check EOF before calling it, and the
        ' checks below repeat that guard.
        On Error GoTo MoveDados_Error

        If mvarDset Is Nothing Then
            mvarRetorno = 1
            Exit Sub
        End If

        If mvarDset.EOF Then
            mvarRetorno = 1
            Exit Sub
        End If

        ' Each column is read by name, so renaming a column in SAU_FABR_EQUIP means changing the
        ' matching pair of lines here.
        If IsDBNull(mvarDset.Fields("feqCodEmpresa").Value) Then
            mfeqCodEmpresa = ""
        Else
            mfeqCodEmpresa = mvarDset.Fields("feqCodEmpresa").Value
        End If
        If IsDBNull(mvarDset.Fields("feqCodFabricante").Value) Then
            mfeqCodFabricante = ""
        Else
            mfeqCodFabricante = mvarDset.Fields("feqCodFabricante").Value
        End If
        If IsDBNull(mvarDset.Fields("feqRazaoSocial").Value) Then
            mfeqRazaoSocial = ""
        Else
            mfeqRazaoSocial = mvarDset.Fields("feqRazaoSocial").Value
        End If
        If IsDBNull(mvarDset.Fields("feqNomeFantasia").Value) Then
            mfeqNomeFantasia = ""
        Else
            mfeqNomeFantasia = mvarDset.Fields("feqNomeFantasia").Value
        End If
        ' A NULL type becomes 0. A non-NULL value is converted implicitly to Short, which Option
        ' Strict Off permits.
        If IsDBNull(mvarDset.Fields("feqTipoEmpresa").Value) Then
            mfeqTipoEmpresa = 0
        Else
            mfeqTipoEmpresa = mvarDset.Fields("feqTipoEmpresa").Value
        End If
        If IsDBNull(mvarDset.Fields("feqCGCCompleto").Value) Then
            mfeqCGCCompleto = ""
        Else
            mfeqCGCCompleto = mvarDset.Fields("feqCGCCompleto").Value
        End If
        If IsDBNull(mvarDset.Fields("feqCEINumero").Value) Then
            mfeqCEINumero = ""
        Else
            mfeqCEINumero = mvarDset.Fields("feqCEINumero").Value
        End If
        If IsDBNull(mvarDset.Fields("feqCPFNumeroDigito").Value) Then
            mfeqCPFNumeroDigito = ""
        Else
            mfeqCPFNumeroDigito = mvarDset.Fields("feqCPFNumeroDigito").Value
        End If
        If IsDBNull(mvarDset.Fields("feqInscrEstadual").Value) Then
            mfeqInscrEstadual = ""
        Else
            mfeqInscrEstadual = mvarDset.Fields("feqInscrEstadual").Value
        End If
        If IsDBNull(mvarDset.Fields("feqInscrMunicipal").Value) Then
            mfeqInscrMunicipal = ""
        Else
            mfeqInscrMunicipal = mvarDset.Fields("feqInscrMunicipal").Value
        End If
        If IsDBNull(mvarDset.Fields("feqEndRua").Value) Then
            mfeqEndRua = ""
        Else
            mfeqEndRua = mvarDset.Fields("feqEndRua").Value
        End If
        If IsDBNull(mvarDset.Fields("feqEndNumero").Value) Then
            mfeqEndNumero = ""
        Else
            mfeqEndNumero = mvarDset.Fields("feqEndNumero").Value
        End If
        If IsDBNull(mvarDset.Fields("feqEndComplem").Value) Then
            mfeqEndComplem = ""
        Else
            mfeqEndComplem = mvarDset.Fields("feqEndComplem").Value
        End If
        If IsDBNull(mvarDset.Fields("feqEndBairro").Value) Then
            mfeqEndBairro = ""
        Else
            mfeqEndBairro = mvarDset.Fields("feqEndBairro").Value
        End If
        If IsDBNull(mvarDset.Fields("feqEndCidade").Value) Then
            mfeqEndCidade = ""
        Else
            mfeqEndCidade = mvarDset.Fields("feqEndCidade").Value
        End If
        If IsDBNull(mvarDset.Fields("feqEndEstado").Value) Then
            mfeqEndEstado = ""
        Else
            mfeqEndEstado = mvarDset.Fields("feqEndEstado").Value
        End If
        If IsDBNull(mvarDset.Fields("feqEndCEP").Value) Then
            mfeqEndCEP = ""
        Else
            mfeqEndCEP = mvarDset.Fields("feqEndCEP").Value
        End If
        If IsDBNull(mvarDset.Fields("feqTelefone").Value) Then
            mfeqTelefone = ""
        Else
            mfeqTelefone = mvarDset.Fields("feqTelefone").Value
        End If
        If IsDBNull(mvarDset.Fields("feqRamal").Value) Then
            mfeqRamal = ""
        Else
            mfeqRamal = mvarDset.Fields("feqRamal").Value
        End If
        If IsDBNull(mvarDset.Fields("feqFax").Value) Then
            mfeqFax = ""
        Else
            mfeqFax = mvarDset.Fields("feqFax").Value
        End If
        If IsDBNull(mvarDset.Fields("feqNomeContato").Value) Then
            mfeqNomeContato = ""
        Else
            mfeqNomeContato = mvarDset.Fields("feqNomeContato").Value
        End If
        If IsDBNull(mvarDset.Fields("feqEmail").Value) Then
            mfeqEmail = ""
        Else
            mfeqEmail = mvarDset.Fields("feqEmail").Value
        End If
        If IsDBNull(mvarDset.Fields("feqHomePage").Value) Then
            mfeqHomePage = ""
        Else
            mfeqHomePage = mvarDset.Fields("feqHomePage").Value
        End If
        If IsDBNull(mvarDset.Fields("feqNroCRF").Value) Then
            mfeqNroCRF = ""
        Else
            mfeqNroCRF = mvarDset.Fields("feqNroCRF").Value
        End If
        ' A NULL date is stored as "", which Salva later writes back as NULL; a real date is kept
        ' as the value the recordset returns.
        If IsDBNull(mvarDset.Fields("feqValidadeCRF").Value) Then
            mfeqValidadeCRF = ""
        Else
            mfeqValidadeCRF = mvarDset.Fields("feqValidadeCRF").Value
        End If
        If IsDBNull(mvarDset.Fields("feqNroCRI").Value) Then
            mfeqNroCRI = ""
        Else
            mfeqNroCRI = mvarDset.Fields("feqNroCRI").Value
        End If
        If IsDBNull(mvarDset.Fields("feqValidadeCRI").Value) Then
            mfeqValidadeCRI = ""
        Else
            mfeqValidadeCRI = mvarDset.Fields("feqValidadeCRI").Value
        End If
        If IsDBNull(mvarDset.Fields("feqObs1").Value) Then
            mfeqObs1 = ""
        Else
            mfeqObs1 = mvarDset.Fields("feqObs1").Value
        End If
        If IsDBNull(mvarDset.Fields("feqObs2").Value) Then
            mfeqObs2 = ""
        Else
            mfeqObs2 = mvarDset.Fields("feqObs2").Value
        End If
        If IsDBNull(mvarDset.Fields("feqObs3").Value) Then
            mfeqObs3 = ""
        Else
            mfeqObs3 = mvarDset.Fields("feqObs3").Value
        End If
        If IsDBNull(mvarDset.Fields("feqObs4").Value) Then
            mfeqObs4 = ""
        Else
            mfeqObs4 = mvarDset.Fields("feqObs4").Value
        End If
        If IsDBNull(mvarDset.Fields("feqReserva").Value) Then
            mfeqReserva = ""
        Else
            mfeqReserva = mvarDset.Fields("feqReserva").Value
        End If

        ' Reached when every column was copied, or when the handler skipped the columns that
        ' failed.
        mvarRetorno = 0

MoveDados_Resume:

        Exit Sub

MoveDados_Error:
        ' A handler result of 5 resumes at the statement after the failing one, so that field
        ' keeps its earlier value and the copy goes on. Any other result sets Retorno 2, and the
        ' remaining fields are not copied.
        If CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MoveDados") = 5 Then
            Resume Next
        End If
        mvarRetorno = 2
    End Sub

    ''' <summary>
    ''' Deletes the row with the current key, then the rows of SAU_FABREQUIP_EQUIP holding the same
    ''' company and manufacturer codes. No BuscaChave is required, and a key that matches nothing
    ''' still ends with Retorno 0.
    ''' </summary>
    Public Sub Exclui()
        Dim mSql As String = ""

        On Error GoTo Exclui_Error

        mSql = "DELETE FROM " & mvarBDEsquema & "SAU_FABR_EQUIP"
        mSql = mSql & " WHERE "
        mSql = mSql & " feqCodEmpresa ='" & Replace(mfeqCodEmpresa, "'", "''") & "'"
        mSql = mSql & " AND feqCodFabricante ='" & Replace(mfeqCodFabricante, "'", "''") & "'"
        mvarCn.Execute(mSql, , -1)

        ' Runs only after the first DELETE succeeded; an error there jumps to the handler and
        ' skips this statement.
        mSql = "DELETE FROM " & mvarBDEsquema & "SAU_FABREQUIP_EQUIP"
        mSql = mSql & " WHERE "
        mSql = mSql & " feeCodEmpresa ='" & Replace(mfeqCodEmpresa, "'", "''") & "'"
        mSql = mSql & " AND feeCodFabricante ='" & Replace(mfeqCodFabricante, "'", "''") & "'"
        mvarCn.Execute(mSql, , -1)

        mvarRetorno = 0

Exclui_Resume:

        Exit Sub

' Any error reports 2. If the second DELETE fails, the first one has already been executed on the
' connection.
Exclui_Error:
        Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Exclui")
        mvarRetorno = 2
    End Sub

    '
    '|* Rotina de Navegacao Proximo
    '|
    Public Sub LeProximo()

        ' Advances the shared recordset and loads the next row, setting Retorno 1 at the end of
        ' the set. Errors here reach no handler, so a failing MoveNext falls through to the EOF
        ' test.
        On Error Resume Next

        If mvarDset Is Nothing Then
            mvarRetorno = 1
            Exit Sub
        End If

        ' Typical loop: call MontaSet with TotalSet True, then call LeProximo while Retorno is 0.
        ' A set of three rows gives 0 from MontaSet, then 0 and 0 from two LeProximo calls, then
        ' 1.
        mvarDset.MoveNext()
        If mvarDset.EOF Then
            mvarRetorno = 1
            Exit Sub
        Else
            sMoveDados()
        End If

    End Sub

    '
    '|* Inicializacao / Terminacao das Classes
    '|
    Private Sub Class_Initialize_VB6()
    End Sub

    ''' <summary>
    ''' Closes the open recordset and ignores any error, so Dispose does not raise on an instance
    ''' whose recordset was never opened or is already closed.
    ''' </summary>
    Private Sub Class_Terminate_VB6()
        '|* Antes de Terminar a Instancia, Fecha o Recordset se aberto
        On Error Resume Next
        If Not mvarDset Is Nothing Then mvarDset.Close()
        mvarDset = Nothing
    End Sub

    ''' <summary>
    ''' Sets the defaults the other methods test: no connection, no recordset, TipoBanco -1 so
    ''' MontaSet and BuscaChave refuse to run until it is set, and empty text fields. TipoEmpresa,
    ''' the validity dates and the set options keep their type defaults.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        '|* Atribui Valores Default às Propriedades
        mvarChaveExiste = False
        mvarBuscaChave = False
        mvarCn = Nothing
        mvarDset = Nothing

        mvarTipoBanco = -1
        mvarBDEsquema = ""

        mfeqCodEmpresa = ""
        mfeqCodFabricante = ""
        mfeqRazaoSocial = ""
        mfeqNomeFantasia = ""
        mfeqCGCCompleto = ""
        mfeqCEINumero = ""
        mfeqCPFNumeroDigito = ""
        mfeqInscrEstadual = ""
        mfeqInscrMunicipal = ""
        mfeqEndRua = ""
        mfeqEndNumero = ""
        mfeqEndComplem = ""
        mfeqEndBairro = ""
        mfeqEndCidade = ""
        mfeqEndEstado = ""
        mfeqEndCEP = ""
        mfeqTelefone = ""
        mfeqRamal = ""
        mfeqFax = ""
        mfeqNomeContato = ""
        mfeqEmail = ""
        mfeqHomePage = ""
        mfeqNroCRF = ""
        mfeqNroCRI = ""
        mfeqObs1 = ""
        mfeqObs2 = ""
        mfeqObs3 = ""
        mfeqObs4 = ""
        mfeqReserva = ""
        Class_Initialize_VB6()
    End Sub

    ''' <summary>
    ''' Both overloads end in the same recordset cleanup; the disposing flag is not used.
    ''' </summary>
    Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
        Class_Terminate_VB6()
    End Sub

    ''' <summary>
    ''' Dispose closes only the recordset; the connection assigned through BD is not closed here.
    ''' </summary>
    Public Overloads Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub


End Class
