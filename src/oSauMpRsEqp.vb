' Loads, checks, inserts, updates and deletes rows of SAU_LOT_CARGO_RISCO_EQUIP, the equipment
' entries keyed by company, branch, lotação, cargo, risk group, risk, registration date and
' equipment code, together with the equipment's descriptive and EPI/EPC fields. The caller first
' sets the connection through BD and the database type through TipoBanco, then fills the key
' properties. It then calls MontaSet or MontaSetMpEpi to open a result set whose current row
' sMoveDados copies into the private fields, and LeProximo to step through that set. BuscaChave
' must run before Salva, because it records whether the key exists and Salva uses that record to
' choose INSERT or UPDATE. Operations report their outcome in Retorno rather than by raising: 0
' for success, 1 for no row, 2 for an error, and 15 or 45 for a refused save.
Option Strict Off
Option Explicit On

Imports CR77Lib
Imports CR77Lib.oLib
Imports VBLibrary.VB6Methods

Friend Class oSauMpRsEqp
    Implements System.IDisposable

    Dim mvarChaveExiste As Boolean 'Variável de controle de chave do registro
    Dim mvarBuscaChave As Boolean 'Variável de controle de chamada do Método BuscaChave
    Dim mvarCn As ADODB.Connection 'Variável que vai guardar a conexão
    Dim mvarDset As ADODB.Recordset 'Variável que vai guardar um conjunto de registros
    Dim mvarRetorno As Short 'Variável que vai guardar o número do resultado de cada ação
    ''' <summary>
    ''' True makes MontaSet and MontaSetMpEpi return the whole set in order, and False narrows them
    ''' to the current key. It starts False and is forced to True whenever BD is assigned.
    ''' </summary>
    Dim mvarTotalSet As Boolean
    ''' <summary>
    ''' Chooses the ORDER BY of MontaSetMpEpi in full-set mode: 0 orders by equipment code, 1 by
    ''' denominação, and any other value by equipment type.
    ''' </summary>
    Dim mvarOrdemSet As Short
    ''' <summary>
    ''' Passed to CR_FormatData and CR_FormatDataEdit to format dates for the target database. The
    ''' value -1, set in the constructor, means not yet informed and blocks MontaSet, MontaSetMpEpi,
    ''' BuscaChave and BuscaChavePrinc.
    ''' </summary>
    Dim mvarTipoBanco As Short
    ''' <summary>
    ''' Schema prefix, kept with a trailing dot, placed before the table name only in BuscaChave,
    ''' Salva and Exclui.
    ''' </summary>
    Dim mvarBDEsquema As String

    ''' <summary>
    ''' Read only by MontaSet. The value 0, the default since New leaves it unset, adds the branch,
    ''' lotação, cargo, risk and date filters; any other value leaves only the company filter.
    ''' </summary>
    Dim mvarHablLotSql As Short 'Utilização obrigatória de lotações para consultas.

    ''' <summary>
    ''' Key fields of the current row. sMoveDados overwrites them from each row read, so after
    ''' MontaSet or LeProximo, Salva and Exclui act on the row just read unless the caller changes
    ''' them.
    ''' </summary>
    Dim msreCodEmpresa As String 'local copy
    Dim msreNroFilial As Short 'local copy
    Dim msreCodLotacao As String 'local copy
    Dim msreCodCargo As String 'local copy
    Dim msreCodGrupoRisco As Short 'local copy
    Dim msreCodRisco As Short 'local copy
    Dim msreDataRegistro As String 'local copy
    Dim msreCodEquipamento As String 'local copy
    Dim msreNroCaEpi As String 'local copy

    ''' <summary>
    ''' Filled from EQUIPAMENTO by sMoveDados; Salva never writes it back.
    ''' </summary>
    Dim meqiDenominacao As String
    Dim meqiTipoEquipamento As String

    Dim mvarChavePrincExiste As Boolean

    'Particularidades do Equipamento para o EPI/EPC:
    Dim msreESReqEPIMedProtecao As Short 'local copy
    Dim msreESReqEPICodFuncionamento As Short 'local copy
    Dim msreESReqEPIPrazoValidade As Short 'local copy
    Dim msreESReqEPIPeriodoTroca As Short 'local copy
    Dim msreESReqEPIHigienizacao As Short 'local copy
    Dim msreESEficaciaEpiEpc As Short 'local copy
    ''' <summary>
    ''' Type code taken with Val from the cadCodRAIS column of the joined TPEQUIP row; callers can
    ''' only read it.
    ''' </summary>
    Dim mtpEpiEpc As Short
    Dim msreESReqEPIManutencao As Short
    Dim msreESReqEPIUsoIninterrupto As Short


    ''' <summary>
    ''' Four description columns of EQUIPAMENTO, copied by sMoveDados and not written by Salva.
    ''' </summary>
    Dim meqiDescrEquipamento1 As String
    Dim meqiDescrEquipamento2 As String
    Dim meqiDescrEquipamento3 As String
    Dim meqiDescrEquipamento4 As String

    Public Property DescrEquipamento1() As String
        Get
            Return meqiDescrEquipamento1
        End Get
        Set(ByVal Value As String)
            meqiDescrEquipamento1 = Value
        End Set
    End Property

    Public Property DescrEquipamento2() As String
        Get
            Return meqiDescrEquipamento2
        End Get
        Set(ByVal Value As String)
            meqiDescrEquipamento2 = Value
        End Set
    End Property

    Public Property DescrEquipamento3() As String
        Get
            Return meqiDescrEquipamento3
        End Get
        Set(ByVal Value As String)
            meqiDescrEquipamento3 = Value
        End Set
    End Property

    Public Property DescrEquipamento4() As String
        Get
            Return meqiDescrEquipamento4
        End Get
        Set(ByVal Value As String)
            meqiDescrEquipamento4 = Value
        End Set
    End Property


    Public Property ESReqEPIManutencao() As Short
        Get
            Return msreESReqEPIManutencao
        End Get
        Set(ByVal Value As Short)
            msreESReqEPIManutencao = Value
        End Set
    End Property

    Public Property ESReqEPIUsoIninterrupto() As Short
        Get
            Return msreESReqEPIUsoIninterrupto
        End Get
        Set(ByVal Value As Short)
            msreESReqEPIUsoIninterrupto = Value
        End Set
    End Property

    Public Property ESReqEPIMedProtecao() As Short
        Get
            Return msreESReqEPIMedProtecao
        End Get
        Set(ByVal Value As Short)
            msreESReqEPIMedProtecao = Value
        End Set
    End Property

    Public Property ESReqEPICodFuncionamento() As Short
        Get
            Return msreESReqEPICodFuncionamento
        End Get
        Set(ByVal Value As Short)
            msreESReqEPICodFuncionamento = Value
        End Set
    End Property


    Public Property ESReqEPIPrazoValidade() As Short
        Get
            Return msreESReqEPIPrazoValidade
        End Get
        Set(ByVal Value As Short)
            msreESReqEPIPrazoValidade = Value
        End Set
    End Property

    Public Property ESReqEPIPeriodoTroca() As Short
        Get
            Return msreESReqEPIPeriodoTroca
        End Get
        Set(ByVal Value As Short)
            msreESReqEPIPeriodoTroca = Value
        End Set
    End Property

    Public Property ESReqEPIHigienizacao() As Short
        Get
            Return msreESReqEPIHigienizacao
        End Get
        Set(ByVal Value As Short)
            msreESReqEPIHigienizacao = Value
        End Set
    End Property


    Public Property ESEficaciaEpiEpc() As Short
        Get
            Return msreESEficaciaEpiEpc
        End Get
        Set(ByVal Value As Short)
            msreESEficaciaEpiEpc = Value
        End Set
    End Property

    ''' <summary>
    ''' Opens into mvarDset the equipment rows whose parent SAU_LOT_CARGO_RISCO row has
    ''' slrGerRiscoEliminado = 0, joined with the lotação, descriptor, equipment and type rows, then
    ''' loads the first row. Unlike MontaSet it does not filter on risk group, risk or date, so with
    ''' TotalSet False it returns every active-risk equipment of the branch, lotação and cargo.
    ''' Retorno ends as 0 when a row was loaded, 1 when none matched, and 2 when the connection or
    ''' database type is missing or the query fails.
    ''' </summary>
    Public Sub MontaSetMpEpi()

        Dim vSql As String

        vSql = ""

        ' Both checks run before On Error is armed, so they report through a message box instead
        ' of through the error handler.
        If mvarCn Is Nothing Then
            MsgBox6("oSauMpRsEqp:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
            mvarRetorno = 2
            Exit Sub
        End If

        If mvarTipoBanco = -1 Then
            MsgBox6("oSauMpRsEqp:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
            mvarRetorno = 2
            Exit Sub
        End If

        On Error GoTo Trata_Erro

        ' Closes any earlier result set so a repeated call does not leave the old one open, and
        ' LeProximo then walks only the new set.
        If Not mvarDset Is Nothing Then
            mvarDset.Close()
            mvarDset = Nothing
        End If

        vSql = "SELECT SAU_LOT_CARGO_RISCO_EQUIP.*,  EQUIPAMENTO.*, TPEQUIP.*"
        vSql = vSql & " FROM SAU_LOT_CARGO_RISCO_EQUIP,SAU_LOT_CARGO_RISCO, LOTACAO, EMPRESA_DESCRITOR, EQUIPAMENTO, TPEQUIP"

        vSql = vSql & " WHERE "

        ' Quotes are doubled so a code containing an apostrophe stays inside the SQL string
        ' literal; for example O'X is sent as 'O''X'.
        vSql = vSql & " sreCodEmpresa ='" & Replace(msreCodEmpresa, "'", "''") & "'"
        ' EQUIPAMENTO and LOTACAO are matched to the record's company through EMPRESA_DESCRITOR
        ' (dcrCodEmpEquip and dcrCodEmpLotac) rather than directly on sreCodEmpresa.
        vSql = vSql & " AND sreCodEquipamento =eqiCodEquipamento"
        vSql = vSql & " AND sreCodEmpresa =dcrCodEmpresa"
        vSql = vSql & " AND eqiCodEmpresa =dcrCodEmpEquip"
        vSql = vSql & " AND sreCodLotacao = lotCodLotacao"
        vSql = vSql & " AND lotCodEmpresa = dcrCodEmpLotac"
        ' These seven equalities tie each equipment row to its parent SAU_LOT_CARGO_RISCO row, so
        ' the slrGerRiscoEliminado filter below applies risk by risk.
        vSql = vSql & " AND sreCodEmpresa = slrCodEmpresa"
        vSql = vSql & " AND sreNroFilial = slrNroFilial"
        vSql = vSql & " AND sreCodLotacao = slrCodLotacao"
        vSql = vSql & " AND sreCodCargo = slrCodCargo"
        vSql = vSql & " AND sreCodGrupoRisco = slrCodGrupoRisco"
        vSql = vSql & " AND sreCodRisco = slrCodRisco"
        vSql = vSql & " AND sreDataRegistro = slrDataRegistro"
        vSql = vSql & " AND slrGerRiscoEliminado = 0"
        ' Joins the equipment to its TPEQUIP row. sMoveDados reads cadCodRAIS from that row, and
        ' an equipment without a matching type row does not appear at all.
        vSql = vSql & " AND eqiTipoEquipamento = cadCodDetAssunto"

        ' Keyed mode adds no ORDER BY, so rows come back in whatever order the database returns.
        If mvarTotalSet = False Then
            vSql = vSql & " AND sreNroFilial = " & msreNroFilial
            vSql = vSql & " AND sreCodLotacao ='" & Replace(msreCodLotacao, "'", "''") & "'"
            vSql = vSql & " AND sreCodCargo = '" & Replace(msreCodCargo, "'", "''") & "'"

            ' A blank equipment code returns all equipment for the branch, lotação and cargo; a
            ' filled one narrows the set to that single code.
            If msreCodEquipamento <> "" Then
                vSql = vSql & " AND eqiCodEquipamento ='" & Replace(msreCodEquipamento, "'", "''") & "'"
            End If
        Else
            ' The three orderings share the branch, lotação and cargo prefix and differ only in
            ' the last keys. Ties in denominação or type fall back to the equipment code.
            If mvarOrdemSet = 0 Then
                vSql = vSql & " ORDER BY sreNroFilial, sreCodLotacao, sreCodCargo, sreCodEquipamento ASC"
            ElseIf mvarOrdemSet = 1 Then
                vSql = vSql & " ORDER BY sreNroFilial, sreCodLotacao, sreCodCargo, eqiDenominacao ASC, eqiCodEquipamento ASC"
            Else
                vSql = vSql & " ORDER BY sreNroFilial, sreCodLotacao, sreCodCargo, eqiTipoEquipamento ASC, eqiCodEquipamento ASC"
            End If
        End If

        ' The returned recordset is held in mvarDset so LeProximo can continue from it.
        mvarDset = mvarCn.Execute(vSql, , 0)

        If mvarDset.EOF Then
            mvarRetorno = 1
            Exit Sub
        End If

        ' Copies the first row into the fields and sets Retorno to 0 on success.
        sMoveDados()

        Exit Sub

' If the query fails, mvarDset stays Nothing because the old set was already released, so a later
' LeProximo returns 1.
Trata_Erro:
        oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MontaSet")
        mvarRetorno = 2

    End Sub

    Public ReadOnly Property TipoEquipamento() As String
        Get
            Return meqiTipoEquipamento
        End Get
    End Property

    Public Property Denominacao() As String
        Get
            Return meqiDenominacao
        End Get
        Set(ByVal value As String)
            meqiDenominacao = value
        End Set
    End Property


    Public Property CodEmpresa() As String
        Get
            Return msreCodEmpresa
        End Get
        Set(ByVal Value As String)
            msreCodEmpresa = Value
        End Set
    End Property

    ''' <summary>
    ''' Declared as String but stored in a Short. With Option Strict Off, text such as 1 is
    ''' converted on assignment, and non-numeric text raises a conversion error.
    ''' </summary>
    Public WriteOnly Property HablLotSql() As String
        'Recebe do Obj principal, se há uso restritivo de lotações para exibição pelo Login:
        Set(ByVal Value As String)
            mvarHablLotSql = Value
        End Set
    End Property

    Public Property NroFilial() As Short
        Get
            Return msreNroFilial
        End Get
        Set(ByVal Value As Short)
            msreNroFilial = Value
        End Set
    End Property


    Public Property CodLotacao() As String
        Get
            Return msreCodLotacao
        End Get
        Set(ByVal Value As String)
            msreCodLotacao = Value
        End Set
    End Property

    Public Property CodCargo() As String
        Get
            Return msreCodCargo
        End Get
        Set(ByVal Value As String)
            msreCodCargo = Value
        End Set
    End Property

    Public Property CodGrupoRisco() As Short
        Get
            Return msreCodGrupoRisco
        End Get
        Set(ByVal Value As Short)
            msreCodGrupoRisco = Value
        End Set
    End Property

    Public Property CodRisco() As Short
        Get
            Return msreCodRisco
        End Get
        Set(ByVal Value As Short)
            msreCodRisco = Value
        End Set
    End Property

    Public ReadOnly Property tpEpiEpc() As Short
        Get
            Return mtpEpiEpc
        End Get
    End Property


    Public Property DataRegistro() As String
        Get
            Return msreDataRegistro
        End Get
        Set(ByVal Value As String)
            msreDataRegistro = Value
        End Set
    End Property

    Public Property codEquipamento() As String
        Get
            Return msreCodEquipamento
        End Get
        Set(ByVal Value As String)
            msreCodEquipamento = Value
        End Set
    End Property

    Public Property NroCaEpi() As String
        Get
            Return msreNroCaEpi
        End Get
        Set(ByVal Value As String)
            msreNroCaEpi = Value
        End Set
    End Property

    ''' <summary>
    ''' Assigning a connection also switches to full-set mode, so TotalSet = False must be set after
    ''' BD for a keyed MontaSet or MontaSetMpEpi.
    ''' </summary>
    Public Property BD() As ADODB.Connection
        'Recebe a conexão de origem...
        Set(ByVal Value As ADODB.Connection)
            mvarCn = Value
            mvarTotalSet = True
        End Set
        'Define a conexão da classe...
        Get
            BD = mvarCn
        End Get
    End Property

    Public ReadOnly Property Retorno() As Short
        Get
            Return mvarRetorno
        End Get
    End Property

    Public WriteOnly Property TotalSet() As Boolean
        'Recebe opção de: true = monta-set com tudo; false = monta-set com chave.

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
    ''' Normalises the prefix so it ends in a dot. For example, dbo becomes dbo., dbo. is kept as
    ''' is, and an empty value leaves table names unqualified.
    ''' </summary>
    Public WriteOnly Property BDEsquema() As String
        Set(ByVal Value As String)
            mvarBDEsquema = Value

            If mvarBDEsquema <> "" Then
                If Right(mvarBDEsquema, 1) <> "." Then
                    mvarBDEsquema = mvarBDEsquema & "."
                End If
            End If
        End Set
    End Property

    ''' <summary>
    ''' Opens equipment rows of SAU_LOT_CARGO_RISCO_EQUIP joined to the descriptor, equipment and
    ''' type rows, then loads the first row. The key filters come in two independent layers.
    ''' HablLotSql = 0 pins branch, lotação, cargo, risk group, risk and date, and TotalSet False
    ''' also pins the equipment code, so the usual keyed call fetches a single row. Retorno follows
    ''' the same 0, 1, 2 rule as MontaSetMpEpi.
    ''' </summary>
    Public Sub MontaSet()
        Dim vSql As String

        vSql = ""

        If mvarCn Is Nothing Then
            MsgBox6("oSauMpRsEqp:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
            mvarRetorno = 2
            Exit Sub
        End If

        If mvarTipoBanco = -1 Then
            MsgBox6("oSauMpRsEqp:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
            mvarRetorno = 2
            Exit Sub
        End If

        On Error GoTo Trata_Erro

        If Not mvarDset Is Nothing Then
            mvarDset.Close()
            mvarDset = Nothing
        End If

        vSql = "SELECT * FROM SAU_LOT_CARGO_RISCO_EQUIP,EMPRESA_DESCRITOR,EQUIPAMENTO, TPEQUIP"

        vSql = vSql & " WHERE "

        vSql = vSql & " sreCodEmpresa ='" & Replace(msreCodEmpresa, "'", "''") & "'"
        vSql = vSql & " AND sreCodEquipamento =eqiCodEquipamento"
        vSql = vSql & " AND sreCodEmpresa =dcrCodEmpresa"
        vSql = vSql & " AND eqiCodEmpresa =dcrCodEmpEquip"
        vSql = vSql & " AND eqiTipoEquipamento = cadCodDetAssunto"

        ' For example, HablLotSql 1 with TotalSet False returns that equipment code under every
        ' branch, lotação and risk of the company.
        If mvarHablLotSql = 0 Then
            vSql = vSql & " AND sreCodLotacao ='" & Replace(msreCodLotacao, "'", "''") & "'"
            vSql = vSql & " AND sreNroFilial = " & msreNroFilial
            vSql = vSql & " AND sreCodCargo = '" & Replace(msreCodCargo, "'", "''") & "'"
            vSql = vSql & " AND sreCodGrupoRisco = " & msreCodGrupoRisco
            vSql = vSql & " AND sreCodRisco = " & msreCodRisco
            ' CR_FormatData turns the text date into the literal form for mvarTipoBanco, which is
            ' why TipoBanco must be set before this call.
            vSql = vSql & " AND sreDataRegistro = " & CR_FormatData(msreDataRegistro, mvarTipoBanco)
        End If

        ' In keyed mode a blank equipment code is still compared, so it matches only rows whose
        ' code is empty, unlike MontaSetMpEpi, which drops the filter when the code is blank. With
        ' TotalSet True the set is ordered by equipment code.
        If mvarTotalSet = False Then
            vSql = vSql & " AND sreCodEquipamento ='" & Replace(msreCodEquipamento, "'", "''") & "'"
        Else
            vSql = vSql & " ORDER BY sreCodEquipamento"
        End If

        mvarDset = mvarCn.Execute(vSql, , 0)

        If mvarDset.EOF Then
            mvarRetorno = 1
            Exit Sub
        End If

        sMoveDados()

        Exit Sub

Trata_Erro:
        oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MontaSet")
        mvarRetorno = 2

    End Sub

    ''' <summary>
    ''' Tests whether a row with the full eight-part key exists, returns the answer and records it
    ''' in mvarChaveExiste. It also sets mvarBuscaChave, which Salva requires. It opens its own
    ''' short-lived recordset and leaves mvarDset untouched, so it can run in the middle of a
    ''' MontaSet walk. On a query error both the return value and mvarBuscaChave become False.
    ''' </summary>
    Public Function BuscaChave() As Boolean

        Dim vSql As String
        Dim vDset As ADODB.Recordset

        vSql = ""

        'Tenta abrir a conexão com codigoBanco variável
        If mvarTipoBanco = -1 Then
            ' Leaving here returns False but does not clear mvarBuscaChave, so an earlier
            ' successful check still lets Salva proceed.
            MsgBox6("oSauMpRsEqp:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: BuscaChave")
            Exit Function
        End If

        On Error GoTo Trata_Erro

        ' Unlike MontaSet, this query uses the schema prefix.
        vSql = "SELECT * FROM " & mvarBDEsquema & "SAU_LOT_CARGO_RISCO_EQUIP"

        vSql = vSql & " WHERE "

        vSql = vSql & " sreCodEmpresa ='" & Replace(msreCodEmpresa, "'", "''") & "'"
        vSql = vSql & " AND sreNroFilial = " & msreNroFilial
        vSql = vSql & " AND sreCodLotacao ='" & Replace(msreCodLotacao, "'", "''") & "'"
        vSql = vSql & " AND sreCodCargo = '" & Replace(msreCodCargo, "'", "''") & "'"
        vSql = vSql & " AND sreCodGrupoRisco = " & msreCodGrupoRisco
        vSql = vSql & " AND sreCodRisco = " & msreCodRisco
        vSql = vSql & " AND sreDataRegistro = " & CR_FormatData(msreDataRegistro, mvarTipoBanco)
        vSql = vSql & " AND sreCodEquipamento ='" & Replace(msreCodEquipamento, "'", "''") & "'"

        vDset = mvarCn.Execute(vSql, , 0)

        If vDset.EOF Then
            mvarChaveExiste = False
            BuscaChave = False
        Else
            mvarChaveExiste = True
            BuscaChave = True
        End If

        mvarBuscaChave = True

' Reached after success and, through Resume, after an error, so the recordset is released on both
' paths.
Saida_BuscaChave:
        If Not vDset Is Nothing Then
            vDset.Close()
        End If
        vDset = Nothing
        Exit Function

Trata_Erro:
        oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: BuscaChave")
        mvarBuscaChave = False
        BuscaChave = False
        Resume Saida_BuscaChave

    End Function

    ''' <summary>
    ''' Checks whether the parent SAU_LOT_CARGO_RISCO row exists for the current company, branch,
    ''' lotação, cargo, risk group and risk, using the same key properties as the equipment row. It
    ''' sets neither mvarChaveExiste nor mvarBuscaChave, so it does not prepare Salva, and it does
    ''' not use the schema prefix.
    ''' </summary>
    Public Function BuscaChavePrinc() As Boolean

        Dim vSql As String
        Dim vDset As ADODB.Recordset

        vSql = ""

10:
        'Tenta abrir a conexão com codigoBanco variável

        If mvarTipoBanco = -1 Then
            MsgBox6("oSauMpRsEqp:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: BuscaChave")
            Exit Function
        End If

        On Error GoTo Trata_Erro

20:
        vSql = "SELECT * FROM SAU_LOT_CARGO_RISCO"

        vSql = vSql & " WHERE "

        vSql = vSql & " slrCodEmpresa ='" & Replace(msreCodEmpresa, "'", "''") & "'"

30:
        vSql = vSql & " AND slrNroFilial = " & msreNroFilial

40:
        vSql = vSql & " AND slrCodLotacao ='" & Replace(msreCodLotacao, "'", "''") & "'"

50:
        vSql = vSql & " AND slrCodCargo = '" & Replace(msreCodCargo, "'", "''") & "'"

60:
        vSql = vSql & " AND slrCodGrupoRisco = " & msreCodGrupoRisco

70:
        vSql = vSql & " AND slrCodRisco = " & msreCodRisco

80:
        ' msreDataRegistro is a String, so the IsDate test is what decides here. A blank or
        ' unparsable date drops the date filter, and then any registration date of that risk
        ' matches.
        If Not IsDBNull(msreDataRegistro) Then

            If IsDate(msreDataRegistro) Then
                vSql = vSql & " AND slrDataRegistro = " & CR_FormatData(msreDataRegistro, mvarTipoBanco)
            End If
        End If


90:
        vDset = mvarCn.Execute(vSql, , 0)

100:
        If vDset.EOF Then
            BuscaChavePrinc = False
        Else
            BuscaChavePrinc = True
        End If

Saida_BuscaChavePrinc:

        If Not vDset Is Nothing Then
            vDset.Close()
        End If

        vDset = Nothing

        Exit Function

Trata_Erro:
        ' Erl() returns the last numeric label passed. For example, 60 means the failure came
        ' after the cargo filter was built, and the message names that step.
        oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: BuscaChavePrinc - Linha: " & Erl())
        BuscaChavePrinc = False
        Resume Saida_BuscaChavePrinc
    End Function

    ''' <summary>
    ''' Writes the current fields to SAU_LOT_CARGO_RISCO_EQUIP, choosing INSERT or UPDATE from pModo
    ''' and the result of the last BuscaChave. pModo 1 asks for an insert and any other value asks
    ''' for an update; the request is refused, without touching the database, when it disagrees with
    ''' whether the key exists. Retorno is 0 after the statement runs and 2 on error or when
    ''' BuscaChave has not run.
    ''' </summary>
    Public Sub Salva(ByVal pModo As Short)
        Dim vSql As String

        vSql = ""

        If mvarBuscaChave = False Then
            MsgBox6("oSauMpRsEqp:Método BuscaChave não executado!", MsgBoxStyle.Critical, "Método: Salva")
            mvarRetorno = 2
            Exit Sub
        End If

        On Error GoTo Trata_Erro

        Dim xModo As Short

        ' Key missing and pModo 1 gives an INSERT, and key missing with pModo 0 sets 45. Key
        ' present and pModo 1 sets 15, and key present with pModo 2 gives an UPDATE.
        If mvarChaveExiste = False Then
            If pModo = 1 Then
                xModo = 1
            Else
                mvarRetorno = 45
                Exit Sub
            End If
        Else
            If pModo = 1 Then
                mvarRetorno = 15
                Exit Sub
            Else
                xModo = 0
            End If
        End If

' Target of Resume when the error handler asks for a retry. xModo is already fixed, so the same
' statement is rebuilt and executed again.
Monta_Sql:
        'Caso não seja Inclusão, é Alteração...

        If xModo = 1 Then
            vSql = "INSERT INTO " & mvarBDEsquema & "SAU_LOT_CARGO_RISCO_EQUIP("
            vSql = vSql & "sreCodEmpresa,"
            vSql = vSql & "sreNroFilial,"
            vSql = vSql & "sreCodLotacao,"
            vSql = vSql & "sreCodCargo,"
            vSql = vSql & "sreCodGrupoRisco,"
            vSql = vSql & "sreCodRisco,"
            vSql = vSql & "sreDataRegistro,"
            vSql = vSql & "sreCodEquipamento,"
            vSql = vSql & "sreNroCaEpi,"
            vSql = vSql & "sreESReqEPIMedProtecao,"
            vSql = vSql & "sreESReqEPICodFuncionamento,"
            vSql = vSql & "sreESReqEPIPrazoValidade,"
            vSql = vSql & "sreESReqEPIPeriodoTroca,"
            vSql = vSql & "sreESReqEPIHigienizacao, sreESEficaciaEpiEpc, sreESReqEPIManutencao,sreESReqEPIUsoIninterrupto)"
            vSql = vSql & " VALUES ("
            vSql = vSql & "'" & Replace(msreCodEmpresa, "'", "''") & "',"
            vSql = vSql & msreNroFilial & ","
            vSql = vSql & "'" & CR_fCheckTexto(msreCodLotacao) & "',"
            vSql = vSql & "'" & CR_fCheckTexto(msreCodCargo) & "',"
            vSql = vSql & msreCodGrupoRisco & ","
            vSql = vSql & msreCodRisco & ","
            ' A blank or all-space date is stored as NULL, and any other text goes through
            ' CR_FormatDataEdit. BuscaChave, the UPDATE and Exclui compare the date through
            ' CR_FormatData instead.
            If Trim(msreDataRegistro) = "" Then
                vSql = vSql & "NULL,"
            Else
                vSql = vSql & CR_FormatDataEdit(msreDataRegistro, mvarTipoBanco, "") & ","
            End If

            vSql = vSql & "'" & Replace(msreCodEquipamento, "'", "''") & "',"
            vSql = vSql & "'" & CR_fCheckTexto(msreNroCaEpi) & "',"
            vSql = vSql & msreESReqEPIMedProtecao & ","
            vSql = vSql & msreESReqEPICodFuncionamento & ","
            vSql = vSql & msreESReqEPIPrazoValidade & ","
            vSql = vSql & msreESReqEPIPeriodoTroca & ","
            vSql = vSql & msreESReqEPIHigienizacao & ","
            vSql = vSql & msreESEficaciaEpiEpc & ","
            vSql = vSql & msreESReqEPIManutencao & ","
            vSql = vSql & msreESReqEPIUsoIninterrupto & ")"

        Else
            ' UPDATE changes only NroCaEpi and the eight EPI requirement fields. The key fields
            ' sit in the WHERE clause, so the row updated is the one named by the key properties
            ' at this moment.
            vSql = "UPDATE " & mvarBDEsquema & "SAU_LOT_CARGO_RISCO_EQUIP SET "
            vSql = vSql & "sreNroCaEpi ='" & CR_fCheckTexto(msreNroCaEpi) & "',"
            vSql = vSql & "sreESReqEPIMedProtecao = " & msreESReqEPIMedProtecao & ","
            vSql = vSql & "sreESReqEPICodFuncionamento = " & msreESReqEPICodFuncionamento & ","
            vSql = vSql & "sreESReqEPIPrazoValidade = " & msreESReqEPIPrazoValidade & ","
            vSql = vSql & "sreESReqEPIPeriodoTroca = " & msreESReqEPIPeriodoTroca & ","
            vSql = vSql & "sreESReqEPIHigienizacao = " & msreESReqEPIHigienizacao & ","
            vSql = vSql & "sreESEficaciaEpiEpc = " & msreESEficaciaEpiEpc & ","
            vSql = vSql & "sreESReqEPIManutencao = " & msreESReqEPIManutencao & ","
            vSql = vSql & "sreESReqEPIUsoIninterrupto = " & msreESReqEPIUsoIninterrupto

            vSql = vSql & " WHERE "
            vSql = vSql & " sreCodEmpresa ='" & Replace(msreCodEmpresa, "'", "''") & "'"
            vSql = vSql & " AND sreNroFilial = " & msreNroFilial
            vSql = vSql & " AND sreCodLotacao ='" & Replace(msreCodLotacao, "'", "''") & "'"
            vSql = vSql & " AND sreCodCargo = '" & Replace(msreCodCargo, "'", "''") & "'"
            vSql = vSql & " AND sreCodGrupoRisco = " & msreCodGrupoRisco
            vSql = vSql & " AND sreCodRisco = " & msreCodRisco
            vSql = vSql & " AND sreDataRegistro = " & CR_FormatData(msreDataRegistro, mvarTipoBanco)
            vSql = vSql & " AND sreCodEquipamento ='" & Replace(msreCodEquipamento, "'", "''") & "'"
        End If

        mvarCn.Execute(vSql)

        ' Call BuscaChave again before another Salva, because the existence flags it set are left
        ' as they were here.
        mvarRetorno = 0

Saida_Salva:
        Exit Sub

Trata_Erro:
        ' A handler result of 4 rebuilds and reruns the statement from Monta_Sql; any other result
        ' ends with Retorno 2.
        If oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Salva") = 4 Then
            Resume Monta_Sql
        Else
            mvarRetorno = 2
            Resume Saida_Salva
        End If
    End Sub

    ''' <summary>
    ''' Copies the current row of mvarDset into the fields, mapping each NULL to an empty string or
    ''' 0, and sets Retorno to 0 at the end. The result set must contain every column named here,
    ''' including cadCodRAIS from TPEQUIP and the four description columns from EQUIPAMENTO, which
    ''' MontaSet and MontaSetMpEpi supply through their joins.
    ''' </summary>
    Private Sub sMoveDados()
        On Error GoTo Trata_Erro

        Dim mvarRetAux As Short

        If mvarDset Is Nothing Then
            mvarRetorno = 1
            Exit Sub
        End If

        If mvarDset.EOF Then
            mvarRetorno = 1
            Exit Sub
        End If

        ' Key fields are overwritten from the row, so the properties now describe the row just
        ' read.
        If IsDBNull(mvarDset.Fields("sreCodEmpresa").Value) Then
            msreCodEmpresa = ""
        Else
            msreCodEmpresa = mvarDset.Fields("sreCodEmpresa").Value
        End If

        If IsDBNull(mvarDset.Fields("sreNroFilial").Value) Then
            msreNroFilial = 0
        Else
            msreNroFilial = mvarDset.Fields("sreNroFilial").Value
        End If

        If IsDBNull(mvarDset.Fields("sreCodLotacao").Value) Then
            msreCodLotacao = ""
        Else
            msreCodLotacao = mvarDset.Fields("sreCodLotacao").Value
        End If

        If IsDBNull(mvarDset.Fields("sreCodCargo").Value) Then
            msreCodCargo = ""
        Else
            msreCodCargo = mvarDset.Fields("sreCodCargo").Value
        End If

        If IsDBNull(mvarDset.Fields("sreCodGrupoRisco").Value) Then
            msreCodGrupoRisco = 0
        Else
            msreCodGrupoRisco = mvarDset.Fields("sreCodGrupoRisco").Value
        End If

        If IsDBNull(mvarDset.Fields("sreCodRisco").Value) Then
            msreCodRisco = 0
        Else
            msreCodRisco = mvarDset.Fields("sreCodRisco").Value
        End If

        If IsDBNull(mvarDset.Fields("sreDataRegistro").Value) Then
            msreDataRegistro = ""
        Else
            msreDataRegistro = mvarDset.Fields("sreDataRegistro").Value
        End If

        If IsDBNull(mvarDset.Fields("sreCodEquipamento").Value) Then
            msreCodEquipamento = ""
        Else
            msreCodEquipamento = mvarDset.Fields("sreCodEquipamento").Value
        End If

        If IsDBNull(mvarDset.Fields("sreNroCaEpi").Value) Then
            msreNroCaEpi = ""
        Else
            msreNroCaEpi = mvarDset.Fields("sreNroCaEpi").Value
        End If

        If IsDBNull(mvarDset.Fields("eqiDenominacao").Value) Then
            meqiDenominacao = ""
        Else
            meqiDenominacao = mvarDset.Fields("eqiDenominacao").Value
        End If

        If IsDBNull(mvarDset.Fields("eqiTipoEquipamento").Value) Then
            meqiTipoEquipamento = ""
        Else
            meqiTipoEquipamento = mvarDset.Fields("eqiTipoEquipamento").Value
        End If

        If IsDBNull(mvarDset.Fields("sreESReqEPIMedProtecao").Value) Then
            msreESReqEPIMedProtecao = 0
        Else
            msreESReqEPIMedProtecao = mvarDset.Fields("sreESReqEPIMedProtecao").Value
        End If

        If IsDBNull(mvarDset.Fields("sreESReqEPICodFuncionamento").Value) Then
            msreESReqEPICodFuncionamento = 0
        Else
            msreESReqEPICodFuncionamento = mvarDset.Fields("sreESReqEPICodFuncionamento").Value
        End If

        If IsDBNull(mvarDset.Fields("sreESReqEPIPrazoValidade").Value) Then
            msreESReqEPIPrazoValidade = 0
        Else
            msreESReqEPIPrazoValidade = mvarDset.Fields("sreESReqEPIPrazoValidade").Value
        End If

        If IsDBNull(mvarDset.Fields("sreESReqEPIPeriodoTroca").Value) Then
            msreESReqEPIPeriodoTroca = 0
        Else
            msreESReqEPIPeriodoTroca = mvarDset.Fields("sreESReqEPIPeriodoTroca").Value
        End If

        If IsDBNull(mvarDset.Fields("sreESReqEPIHigienizacao").Value) Then
            msreESReqEPIHigienizacao = 0
        Else
            msreESReqEPIHigienizacao = mvarDset.Fields("sreESReqEPIHigienizacao").Value
        End If

        If IsDBNull(mvarDset.Fields("sreESEficaciaEpiEpc").Value) Then
            msreESEficaciaEpiEpc = 0
        Else
            msreESEficaciaEpiEpc = mvarDset.Fields("sreESEficaciaEpiEpc").Value
        End If

        If IsDBNull(mvarDset.Fields("cadCodRAIS").Value) Then
            mtpEpiEpc = 0
        Else
            ' Val reads the leading number of the text: 2 gives 2, 12A gives 12, and text starting
            ' with a letter gives 0.
            mtpEpiEpc = Val(mvarDset.Fields("cadCodRAIS").Value)
        End If

        If IsDBNull(mvarDset.Fields("sreESReqEPIManutencao").Value) Then
            msreESReqEPIManutencao = 0
        Else
            msreESReqEPIManutencao = mvarDset.Fields("sreESReqEPIManutencao").Value
        End If

        If IsDBNull(mvarDset.Fields("sreESReqEPIUsoIninterrupto").Value) Then
            msreESReqEPIUsoIninterrupto = 0
        Else
            msreESReqEPIUsoIninterrupto = mvarDset.Fields("sreESReqEPIUsoIninterrupto").Value
        End If

        If IsDBNull(mvarDset.Fields("eqiDescrEquipamento1").Value) Then
            meqiDescrEquipamento1 = ""
        Else
            meqiDescrEquipamento1 = mvarDset.Fields("eqiDescrEquipamento1").Value
        End If

        If IsDBNull(mvarDset.Fields("eqiDescrEquipamento2").Value) Then
            meqiDescrEquipamento2 = ""
        Else
            meqiDescrEquipamento2 = mvarDset.Fields("eqiDescrEquipamento2").Value
        End If

        If IsDBNull(mvarDset.Fields("eqiDescrEquipamento3").Value) Then
            meqiDescrEquipamento3 = ""
        Else
            meqiDescrEquipamento3 = mvarDset.Fields("eqiDescrEquipamento3").Value
        End If

        If IsDBNull(mvarDset.Fields("eqiDescrEquipamento4").Value) Then
            meqiDescrEquipamento4 = ""
        Else
            meqiDescrEquipamento4 = mvarDset.Fields("eqiDescrEquipamento4").Value
        End If

        mvarRetorno = 0

Saida_MoveDados:
        Exit Sub

' A handler result of 5 continues after the failing statement, so the remaining fields are still
' read and Retorno can still end as 0. Any other result stops with Retorno 2, and the fields not
' yet reached keep their previous values.
Trata_Erro:
        mvarRetAux = oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MoveDados")
        If mvarRetAux = 5 Then
            Resume Next
        Else
            mvarRetorno = 2
        End If
    End Sub


    ''' <summary>
    ''' Deletes the row matching the full eight-part key of the current fields and needs no prior
    ''' BuscaChave. Retorno is 0 whenever the statement runs, whether or not a row matched; a
    ''' missing connection or a database error gives 2.
    ''' </summary>
    Public Sub Exclui()
        Dim vSql As String

        vSql = ""

        On Error GoTo Trata_Erro


        vSql = "DELETE FROM " & mvarBDEsquema & "SAU_LOT_CARGO_RISCO_EQUIP"
        vSql = vSql & " WHERE "
        vSql = vSql & " sreCodEmpresa ='" & Replace(msreCodEmpresa, "'", "''") & "'"
        vSql = vSql & " AND sreNroFilial = " & msreNroFilial
        vSql = vSql & " AND sreCodLotacao ='" & Replace(msreCodLotacao, "'", "''") & "'"
        vSql = vSql & " AND sreCodCargo = '" & Replace(msreCodCargo, "'", "''") & "'"
        vSql = vSql & " AND sreCodGrupoRisco = " & msreCodGrupoRisco
        vSql = vSql & " AND sreCodRisco = " & msreCodRisco
        vSql = vSql & " AND sreDataRegistro = " & CR_FormatData(msreDataRegistro, mvarTipoBanco)
        vSql = vSql & " AND sreCodEquipamento ='" & Replace(msreCodEquipamento, "'", "''") & "'"

        mvarCn.Execute(vSql)

        mvarRetorno = 0

Saida_Exclui:
        Exit Sub

Trata_Erro:
        oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Exclui")
        mvarRetorno = 2

    End Sub

    ''' <summary>
    ''' Advances mvarDset and loads the next row, so a caller loops while Retorno is 0 after
    ''' MontaSet or MontaSetMpEpi. Retorno 1 marks both the end of the set and the absence of any
    ''' set.
    ''' </summary>
    Public Sub LeProximo()
        On Error Resume Next

        If mvarDset Is Nothing Then
            mvarRetorno = 1
            Exit Sub
        End If

        mvarDset.MoveNext()

        If mvarDset.EOF Then
            mvarRetorno = 1
            Exit Sub
        End If

        sMoveDados()

    End Sub


    Private Sub Class_Initialize_VB6()
    End Sub

    ''' <summary>
    ''' Closes and releases the open result set, ignoring any error from the close.
    ''' </summary>
    Private Sub Class_Terminate_VB6()
        'Mata o objeto...
        On Error Resume Next

        If Not mvarDset Is Nothing Then
            mvarDset.Close()
        End If
        mvarDset = Nothing

    End Sub

    ''' <summary>
    ''' TipoBanco starts at -1 so the query methods refuse to run until it is set. TotalSet,
    ''' HablLotSql, OrdemSet and the numeric key fields keep their default False or 0.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        mvarChaveExiste = False
        mvarBuscaChave = False
        mvarCn = Nothing
        mvarDset = Nothing
        mvarTipoBanco = -1
        mvarBDEsquema = ""
        msreCodEmpresa = ""
        msreCodLotacao = ""
        msreCodCargo = ""
        msreCodEquipamento = ""
        msreNroCaEpi = ""
        meqiDenominacao = ""
        meqiTipoEquipamento = ""
        meqiDescrEquipamento1 = ""
        meqiDescrEquipamento2 = ""
        meqiDescrEquipamento3 = ""
        meqiDescrEquipamento4 = ""
        Class_Initialize_VB6()
    End Sub

#Region "IDisposable Support"
    ''' <summary>
    ''' Both Dispose paths end in the same cleanup, and the disposing flag is not consulted.
    ''' </summary>
    Protected Overridable Sub Dispose(disposing As Boolean)
        Class_Terminate_VB6()
    End Sub

    ''' <summary>
    ''' After this call mvarDset is Nothing, so LeProximo returns 1 until a new MontaSet runs.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(False)
        GC.SuppressFinalize(Me)
    End Sub
#End Region


End Class
