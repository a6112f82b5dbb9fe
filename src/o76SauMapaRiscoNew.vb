Option Strict Off
Option Explicit On
''' <summary>
''' Holds one row of SAU_LOT_CARGO_RISCO, keyed by company, branch, workplace (lotação), job, risk
''' group, risk and registration date. It also holds the list cursor used by the MontaSet methods
''' and LeProximo. Set BD and TipoBanco before any query. Methods report through Retorno instead of
''' raising: 0 done, 1 nothing found or end of list, 2 error; Salva adds 15 and 45.
''' </summary>
Friend Class o76SauMapaRiscoNew
    Implements IDisposable

    ''' <summary>
    ''' Set only by BuscaChave. Salva reads both flags to decide between insert, update or refusal.
    ''' </summary>
    Private mvarChaveExiste As Boolean
    ''' <summary>
    ''' Stays True after the key properties change, because only a failing BuscaChave clears it.
    ''' Salva therefore checks only that some lookup has run, not that it ran for the key now held
    ''' in the properties. Calling BuscaChave again right before Salva keeps the flag and the
    ''' current key describing the same row.
    ''' </summary>
    Private mvarBuscaChave As Boolean
    ''' <summary>
    ''' Connection handed in through BD; every query and write in the class runs on it. The class
    ''' never opens it. The MontaSet methods test it for Nothing and answer Retorno 2. BuscaChave,
    ''' BuscaChaveMapa, Salva and Exclui go straight to Execute, so a missing connection ends in
    ''' their error handlers instead.
    ''' </summary>
    Private mvarCn As ADODB.Connection
    ''' <summary>
    ''' The single list cursor shared by the MontaSet methods, sMoveDados and LeProximo. Each
    ''' MontaSet method closes the previous cursor before opening a new one. BuscaChave and
    ''' BuscaChaveMapa declare a local recordset of the same name and leave this field untouched, so
    ''' a list can be walked across key lookups.
    ''' </summary>
    Private mvarDset As ADODB.Recordset
    ''' <summary>
    ''' BuscaChave and BuscaChaveMapa never assign it, so after either of them Retorno still shows
    ''' the outcome of whatever method ran before. Read it only after Salva, Exclui, a MontaSet
    ''' method or LeProximo.
    ''' </summary>
    Private mvarRetorno As Short
    ''' <summary>
    ''' New does not assign it, so a fresh instance starts False, the narrowed mode, and assigning
    ''' BD turns it True. In MontaSet, MontaSet2 and MontaSet3 it chooses between filters taken from
    ''' the key properties and the full list with an ORDER BY. In MontaSetCompl it only decides
    ''' whether the ORDER BY is added.
    ''' </summary>
    Private mvarTotalSet As Boolean
    ''' <summary>
    ''' Starts at 0. MontaSet, MontaSetCompl, MontaSet2 and MontaSet3 compare it with 9. MontaSet4
    ''' builds a fixed FROM clause and never reads it.
    ''' </summary>
    Private mvarOrdemSet As Short
    ''' <summary>
    ''' -1 until TipoBanco is assigned. The value goes unchanged to oLib.CR_FormatData in every
    ''' WHERE clause and to oLib.CR_FormatDataEdit in the insert and the update, so all date
    ''' literals in one statement are built for the same database type.
    ''' </summary>
    Private mvarTipoBanco As Short
    ''' <summary>
    ''' Starts at 0 because New leaves it alone. Read only in the narrowed branch of MontaSet,
    ''' MontaSet2 and MontaSet3; the full-mode lists ignore it.
    ''' </summary>
    Private mvarExclExRsc As Short
    ''' <summary>
    ''' Starts at 0. Read only in full mode. In narrowed mode the workplace condition is added
    ''' whatever this holds.
    ''' </summary>
    Private mvarHablLotSql As Short

    ''' <summary>
    ''' Company code, first of the seven key parts. It is the one filter that every statement in the
    ''' class carries, whether a list, a lookup, a write or a delete.
    ''' </summary>
    Private mslrCodEmpresa As String
    ''' <summary>
    ''' Branch number, concatenated bare into SQL. In MontaSet2 and MontaSet3 the value 0 stands for
    ''' all branches unless pCtrlFilial is True. BuscaChaveMapa also accepts rows stored with branch
    ''' 0.
    ''' </summary>
    Private mslrNroFilial As Short
    ''' <summary>
    ''' Workplace code. Besides filtering, every list query joins it to LOTACAO.lotCodLotacao, and
    ''' that joined row is where LDenominacao comes from.
    ''' </summary>
    Private mslrCodLotacao As String
    ''' <summary>
    ''' Job code. It is joined to CES_CARGO.CodCargo only when OrdemSet is 9. BuscaChaveMapa also
    ''' matches rows whose stored job is '0'.
    ''' </summary>
    Private mslrCodCargo As String
    ''' <summary>
    ''' Risk group and risk (next field) form the join to SAU_CAD_RISCO, through srsCodGrupoRisco
    ''' and srsCodRisco, in every list query. A record whose pair is missing from that catalogue
    ''' never appears in any list.
    ''' </summary>
    Private mslrCodGrupoRisco As Short
    ''' <summary>
    ''' MontaSet2 and MontaSet3 filter on the risk without the group only in narrowed mode with
    ''' ExclExRsc 0. MontaSet3 has no group condition at all, so the same risk number from several
    ''' groups can come back together.
    ''' </summary>
    Private mslrCodRisco As Short

    ''' <summary>
    ''' New does not assign it, so a fresh instance holds Nothing. The insert in Salva writes NULL
    ''' for that. BuscaChave, the update's WHERE clause and Exclui pass the value to CR_FormatData
    ''' as it is.
    ''' </summary>
    Private mslrDataRegistro As Object
    ''' <summary>
    ''' The Short flags and codes from here on are concatenated bare into the insert and the update,
    ''' so their SQL form is the plain number. A NULL read from the database arrives as 0.
    ''' </summary>
    Private mslrGerTipoExposicao As Short
    ''' <summary>
    ''' The Min and Max fields further down are separate columns. The class never compares the three
    ''' values or checks that this one lies between the other two.
    ''' </summary>
    Private mslrGerNiveisMedidos As Double
    Private mslrGerNiveisTolerados As Double
    ''' <summary>
    ''' Main risk description. The five numbered description fields below are separate columns
    ''' written alongside it; the class does not split this text into them.
    ''' </summary>
    Private mslrGerDescricaoRisco As String
    Private mslrGerCausa As String
    ''' <summary>
    ''' Stored independently of GerDataEliminacaoRisco. MontaSet4 filters on the elimination date
    ''' column only and never reads this flag, so a record marked eliminated with no date still
    ''' shows in every later period.
    ''' </summary>
    Private mslrGerRiscoEliminado As Short
    Private mslrGerObservacao As String
    Private mslrRuidoImpacto As Short
    ''' <summary>
    ''' Text column written through fSqlTexto, not oLib.CR_fCheckTexto, in both the insert and the
    ''' update.
    ''' </summary>
    Private mslrRuidoTempoMaxExp As String
    Private mslrCalorDescanso As Short
    Private mslrCalorAtividade As Short
    Private mslrCalorIBUTG As Double
    Private mslrCalorTG As Double
    Private mslrCalorTU As Double
    Private mslrQuimicoPPM As Double
    Private mslrQuimicoMgm As Double
    Private mslrAcidPotencial As Short
    Private mslrDenomRisco As String
    Private mslrLDenominacao As String
    Private mslrGerDataEliminacaoRisco As Object

    Private mslrGerProtecaoEpiEpc As Short
    Private mslrGerIntensConcentracao As String
    Private mslrGerTecnicaUtilizada As String
    Private mslrGerRiscoIntPPP As Short
    Private mslrQuimicoSubsAtiva As String

    ''' <summary>
    ''' Five extra description columns. Each is saved and loaded under its own column name, and
    ''' sMoveDados turns a NULL in any of them into "".
    ''' </summary>
    Private mslrGerDescricaoRisco1 As String
    Private mslrGerDescricaoRisco2 As String
    Private mslrGerDescricaoRisco3 As String
    Private mslrGerDescricaoRisco4 As String
    Private mslrGerDescricaoRisco5 As String

    Private mslrGerCausa1 As String
    Private mslrGerCausa2 As String
    Private mslrGerCausa3 As String
    Private mslrGerCausa4 As String
    Private mslrGerCausa5 As String

    Private mslrGerObservacao1 As String
    Private mslrGerObservacao2 As String
    Private mslrGerObservacao3 As String
    Private mslrGerObservacao4 As String
    Private mslrGerObservacao5 As String


    Private mslrGerRiscoIntASO As Short
    Private mslrRadDenominacao As String
    Private mslrRadTipo As Short
    Private mslrPressaoTempoExp As String
    Private mslrGerCausaEstresse As Short
    Private mslrGerCausaFadiga As Short
    Private mslrGerNecessIntervencao As Short
    Private mslrGerNecessAfastamento As Short
    Private mslrGerCaracteristicas1 As String
    Private mslrGerCaracteristicas2 As String
    Private mslrGerCaracteristicas3 As String
    Private mslrGerCaracteristicas4 As String
    Private mslrGerCaracteristicas5 As String
    Private mslrGerCaracteristicas6 As String
    Private mslrGerAvaliado As Short
    Private mslrGerNiveisMedidosMin As Double
    Private mslrGerNiveisMedidosMax As Double
    Private mslrGerGravidade As Short
    ''' <summary>
    ''' Filled from srsCodAgente of SAU_CAD_RISCO. MontaSet4 excludes catalogue rows where that
    ''' column is NULL, so every row in its period list carries an agent code.
    ''' </summary>
    Private msrsCodAgente As String
    ''' <summary>
    ''' The monitoring start and end (next field) are never compared with each other or with
    ''' DataRegistro anywhere in the class.
    ''' </summary>
    Private mslrDtIniMonitoracao As Object
    Private mslrDtFimMonitoracao As Object
    Private mslrMonitBiologica As Short

    Private mslrGerEpiNaoUsado As Short
    ''' <summary>
    ''' The only data column a list query filters on. MontaSet4 keeps rows whose stored value is
    ''' neither NULL nor 1, so saving 1 here takes the record out of every period list.
    ''' </summary>
    Private mslrGerRiscoIntESocial As Short
    Private mslrGerLocalAmbiente As Short
    Private mslrGerCodGpsVinculada As Short

    ''' <summary>
    ''' Filled by MontaSet4 only.
    ''' </summary>
    Private mvarNrRegistros As Integer 'local copy
    ''' <summary>
    ''' Loaded from the column srsCodAgenteInsPerPen. The column name is longer than the field name,
    ''' so a text search for the field name does not find the column.
    ''' </summary>
    Private msrsCodAgenteInsPer As String
    ''' <summary>
    ''' Loaded from the column srsCodAgenteAposEsp of SAU_CAD_RISCO.
    ''' </summary>
    Private msrsCodAgenteApEsp As String
    'local copy
    Private msrsTipoAgente As Short

    ''' <summary>
    ''' The four cold-exposure fields sit in the insert column list between GerCodGpsVinculada and
    ''' GerDescrAmbiente1. The two Shorts go in bare; the two Doubles use the CR_DesformatVlr and
    ''' CR_fFormataValor pair.
    ''' </summary>
    Private mslrFrioTrabCamFria As Short
    Private mslrFrioMovMerc As Short
    Private mslrFrioTempMaxExp As Double
    Private mslrFrioTempMinDesc As Double

    ''' <summary>
    ''' Twenty-four environment description columns. Numbers 1 to 4 come before Insalubridade,
    ''' Periculosidade and AposEspecial in the insert column list, and 5 to 24 come after them, so
    ''' the column order does not follow the numbering alone.
    ''' </summary>
    Private mslrGerDescrAmbiente1 As String
    Private mslrGerDescrAmbiente2 As String
    Private mslrGerDescrAmbiente3 As String
    Private mslrGerDescrAmbiente4 As String
    Private mslrInsalubridade As Short
    Private mslrPericulosidade As Short
    Private mslrAposEspecial As Short
    Private mslrGerDescrAmbiente5 As String
    Private mslrGerDescrAmbiente6 As String
    Private mslrGerDescrAmbiente7 As String
    Private mslrGerDescrAmbiente8 As String
    Private mslrGerDescrAmbiente9 As String
    Private mslrGerDescrAmbiente10 As String
    Private mslrGerDescrAmbiente11 As String
    Private mslrGerDescrAmbiente12 As String
    Private mslrGerDescrAmbiente13 As String
    Private mslrGerDescrAmbiente14 As String
    Private mslrGerDescrAmbiente15 As String
    Private mslrGerDescrAmbiente16 As String
    Private mslrGerDescrAmbiente17 As String
    Private mslrGerDescrAmbiente18 As String
    Private mslrGerDescrAmbiente19 As String
    Private mslrGerDescrAmbiente20 As String
    Private mslrGerDescrAmbiente21 As String
    Private mslrGerDescrAmbiente22 As String
    Private mslrGerDescrAmbiente23 As String
    Private mslrGerDescrAmbiente24 As String
    Private mslrHierarquiaMedProtColetiva As Short
    ''' <summary>
    ''' Type code that travels with the text inscription number in the next field. It is a Short
    ''' written bare, while the number is text written through fSqlTexto.
    ''' </summary>
    Private mslrPrestServTercTpInscr As Short
    Private mslrPrestServTercNrInscr As String
    ''' <summary>
    ''' Written through CR_DesformatVlr and read back through CR_fFormataValor, like the other
    ''' Double columns. It is the last numeric column of both statements.
    ''' </summary>
    Private mslrGerLimiteTolerancia As Double
    ''' <summary>
    ''' Last column of both the insert and the update. In the insert the closing parenthesis follows
    ''' it; in the update the WHERE clause does. A new column added after it must move that
    ''' separator, or the statement breaks.
    ''' </summary>
    Private mslrGerNomeAmbiente As String

    ''' <summary>
    ''' Each of the twenty-four GerDescrAmbiente properties maps one to one onto the
    ''' slrGerDescrAmbiente column with the same number. Both the insert and the update pass the
    ''' value through oLib.CR_fCheckTexto.
    ''' </summary>
    Public Property GerDescrAmbiente20() As String
        Get
            GerDescrAmbiente20 = mslrGerDescrAmbiente20
        End Get
        Set(ByVal Value As String)
            mslrGerDescrAmbiente20 = Value
        End Set
    End Property
    Public Property GerDescrAmbiente21() As String
        Get
            GerDescrAmbiente21 = mslrGerDescrAmbiente21
        End Get
        Set(ByVal Value As String)
            mslrGerDescrAmbiente21 = Value
        End Set
    End Property

    Public Property GerDescrAmbiente22() As String
        Get
            GerDescrAmbiente22 = mslrGerDescrAmbiente22
        End Get
        Set(ByVal Value As String)
            mslrGerDescrAmbiente22 = Value
        End Set
    End Property

    Public Property GerDescrAmbiente23() As String
        Get
            GerDescrAmbiente23 = mslrGerDescrAmbiente23
        End Get
        Set(ByVal Value As String)
            mslrGerDescrAmbiente23 = Value
        End Set
    End Property

    ''' <summary>
    ''' A second setter for the same field as PrestServTercNrInscr; whichever is assigned last wins.
    ''' </summary>
    Public WriteOnly Property slrPrestServTercNrInscr() As String
        Set(ByVal Value As String)
            mslrPrestServTercNrInscr = Value
        End Set
    End Property

    Public Property GerDescrAmbiente24() As String
        Get
            GerDescrAmbiente24 = mslrGerDescrAmbiente24
        End Get
        Set(ByVal Value As String)
            mslrGerDescrAmbiente24 = Value
        End Set
    End Property

    Public Property GerNomeAmbiente() As String
        Get
            GerNomeAmbiente = mslrGerNomeAmbiente
        End Get
        Set(ByVal Value As String)
            mslrGerNomeAmbiente = Value
        End Set
    End Property

    Public Property PrestServTercNrInscr() As String
        Get
            PrestServTercNrInscr = mslrPrestServTercNrInscr
        End Get
        Set(ByVal Value As String)
            mslrPrestServTercNrInscr = Value
        End Set
    End Property

    Public Property GerDescrAmbiente5() As String
        Get
            GerDescrAmbiente5 = mslrGerDescrAmbiente5
        End Get
        Set(ByVal Value As String)
            mslrGerDescrAmbiente5 = Value
        End Set
    End Property
    Public Property GerDescrAmbiente6() As String
        Get
            GerDescrAmbiente6 = mslrGerDescrAmbiente6
        End Get
        Set(ByVal Value As String)
            mslrGerDescrAmbiente6 = Value
        End Set
    End Property
    Public Property GerDescrAmbiente7() As String
        Get
            GerDescrAmbiente7 = mslrGerDescrAmbiente7
        End Get
        Set(ByVal Value As String)
            mslrGerDescrAmbiente7 = Value
        End Set
    End Property
    Public Property GerDescrAmbiente8() As String
        Get
            GerDescrAmbiente8 = mslrGerDescrAmbiente8
        End Get
        Set(ByVal Value As String)
            mslrGerDescrAmbiente8 = Value
        End Set
    End Property
    Public Property GerDescrAmbiente9() As String
        Get
            GerDescrAmbiente9 = mslrGerDescrAmbiente9
        End Get
        Set(ByVal Value As String)
            mslrGerDescrAmbiente9 = Value
        End Set
    End Property
    Public Property GerDescrAmbiente10() As String
        Get
            GerDescrAmbiente10 = mslrGerDescrAmbiente10
        End Get
        Set(ByVal Value As String)
            mslrGerDescrAmbiente10 = Value
        End Set
    End Property
    Public Property GerDescrAmbiente11() As String
        Get
            GerDescrAmbiente11 = mslrGerDescrAmbiente11
        End Get
        Set(ByVal Value As String)
            mslrGerDescrAmbiente11 = Value
        End Set
    End Property
    Public Property GerDescrAmbiente12() As String
        Get
            GerDescrAmbiente12 = mslrGerDescrAmbiente12
        End Get
        Set(ByVal Value As String)
            mslrGerDescrAmbiente12 = Value
        End Set
    End Property
    Public Property GerDescrAmbiente13() As String
        Get
            GerDescrAmbiente13 = mslrGerDescrAmbiente13
        End Get
        Set(ByVal Value As String)
            mslrGerDescrAmbiente13 = Value
        End Set
    End Property
    Public Property GerDescrAmbiente14() As String
        Get
            GerDescrAmbiente14 = mslrGerDescrAmbiente14
        End Get
        Set(ByVal Value As String)
            mslrGerDescrAmbiente14 = Value
        End Set
    End Property
    Public Property GerDescrAmbiente15() As String
        Get
            GerDescrAmbiente15 = mslrGerDescrAmbiente15
        End Get
        Set(ByVal Value As String)
            mslrGerDescrAmbiente15 = Value
        End Set
    End Property
    Public Property GerDescrAmbiente16() As String
        Get
            GerDescrAmbiente16 = mslrGerDescrAmbiente16
        End Get
        Set(ByVal Value As String)
            mslrGerDescrAmbiente16 = Value
        End Set
    End Property
    Public Property GerDescrAmbiente17() As String
        Get
            GerDescrAmbiente17 = mslrGerDescrAmbiente17
        End Get
        Set(ByVal Value As String)
            mslrGerDescrAmbiente17 = Value
        End Set
    End Property
    Public Property GerDescrAmbiente18() As String
        Get
            GerDescrAmbiente18 = mslrGerDescrAmbiente18
        End Get
        Set(ByVal Value As String)
            mslrGerDescrAmbiente18 = Value
        End Set
    End Property
    Public Property GerDescrAmbiente19() As String
        Get
            GerDescrAmbiente19 = mslrGerDescrAmbiente19
        End Get
        Set(ByVal Value As String)
            mslrGerDescrAmbiente19 = Value
        End Set
    End Property

    ''' <summary>
    ''' TipoAgente, codAgente, CodAgenteInsPer, CodAgenteApEsp, DenomRisco and LDenominacao come
    ''' from the joined tables in sMoveDados. Salva never writes them.
    ''' </summary>
    Public ReadOnly Property TipoAgente() As Short
        Get
            ' Holds 0 both when srsTipoAgente is NULL and before any list row has been loaded.
            TipoAgente = msrsTipoAgente
        End Get
    End Property

    ''' <summary>
    ''' Filled only by MontaSet4. After the other list methods it still holds the previous count.
    ''' </summary>
    Public ReadOnly Property NrRegistros() As Double
        Get
            ' The count is widened from the Integer field to Double on the way out, but it is
            ' always a whole number.
            NrRegistros = mvarNrRegistros
        End Get
    End Property
    ''' <summary>
    ''' "" or Nothing when the risk was not eliminated. Both are saved as NULL, which MontaSet4
    ''' treats as present in every later period.
    ''' </summary>
    Public Property GerDataEliminacaoRisco() As Object
        Get
            GerDataEliminacaoRisco = mslrGerDataEliminacaoRisco
        End Get
        Set(ByVal Value As Object)
            mslrGerDataEliminacaoRisco = Value
        End Set
    End Property
    Public Property DtIniMonitoracao() As Object
        Get
            DtIniMonitoracao = mslrDtIniMonitoracao
        End Get
        Set(ByVal Value As Object)
            mslrDtIniMonitoracao = Value
        End Set
    End Property
    Public Property DtFimMonitoracao() As Object
        Get
            DtFimMonitoracao = mslrDtFimMonitoracao
        End Get
        Set(ByVal Value As Object)
            mslrDtFimMonitoracao = Value
        End Set
    End Property
    Public Property GerProtecaoEpiEpc() As Short
        Get
            GerProtecaoEpiEpc = mslrGerProtecaoEpiEpc
        End Get
        Set(ByVal Value As Short)
            mslrGerProtecaoEpiEpc = Value
        End Set
    End Property
    Public Property MonitBiologica() As Short
        Get
            MonitBiologica = mslrMonitBiologica
        End Get
        Set(ByVal Value As Short)
            mslrMonitBiologica = Value
        End Set
    End Property
    Public Property GerIntensConcentracao() As String
        Get
            GerIntensConcentracao = mslrGerIntensConcentracao
        End Get
        Set(ByVal Value As String)
            mslrGerIntensConcentracao = Value
        End Set
    End Property
    Public Property GerTecnicaUtilizada() As String
        Get
            GerTecnicaUtilizada = mslrGerTecnicaUtilizada
        End Get
        Set(ByVal Value As String)
            mslrGerTecnicaUtilizada = Value
        End Set
    End Property
    Public Property GerRiscoIntPPP() As Short
        Get
            GerRiscoIntPPP = mslrGerRiscoIntPPP
        End Get
        Set(ByVal Value As Short)
            mslrGerRiscoIntPPP = Value
        End Set
    End Property
    Public Property GerRiscoIntASO() As Short
        Get
            GerRiscoIntASO = mslrGerRiscoIntASO
        End Get
        Set(ByVal Value As Short)
            mslrGerRiscoIntASO = Value
        End Set
    End Property
    Public Property RadTipo() As Short
        Get
            RadTipo = mslrRadTipo
        End Get
        Set(ByVal Value As Short)
            mslrRadTipo = Value
        End Set
    End Property
    Public Property GerCausaEstresse() As Short
        Get
            GerCausaEstresse = mslrGerCausaEstresse
        End Get
        Set(ByVal Value As Short)
            mslrGerCausaEstresse = Value
        End Set
    End Property
    Public Property GerAvaliado() As Short
        Get
            GerAvaliado = mslrGerAvaliado
        End Get
        Set(ByVal Value As Short)
            mslrGerAvaliado = Value
        End Set
    End Property
    Public Property GerGravidade() As Short
        Get
            GerGravidade = mslrGerGravidade
        End Get
        Set(ByVal Value As Short)
            mslrGerGravidade = Value
        End Set
    End Property
    Public Property GerCausaFadiga() As Short
        Get
            GerCausaFadiga = mslrGerCausaFadiga
        End Get
        Set(ByVal Value As Short)
            mslrGerCausaFadiga = Value
        End Set
    End Property
    Public Property GerNecessIntervencao() As Short
        Get
            GerNecessIntervencao = mslrGerNecessIntervencao
        End Get
        Set(ByVal Value As Short)
            mslrGerNecessIntervencao = Value
        End Set
    End Property
    Public Property GerNecessAfastamento() As Short
        Get
            GerNecessAfastamento = mslrGerNecessAfastamento
        End Get
        Set(ByVal Value As Short)
            mslrGerNecessAfastamento = Value
        End Set
    End Property
    ''' <summary>
    ''' 1 adds a workplace filter to the full-mode lists; any other value lists all workplaces.
    ''' </summary>
    Public WriteOnly Property HablLotSql() As Short
        Set(ByVal Value As Short)
            mvarHablLotSql = Value
        End Set
    End Property
    Public Property QuimicoSubsAtiva() As String
        Get
            QuimicoSubsAtiva = mslrQuimicoSubsAtiva
        End Get
        Set(ByVal Value As String)
            mslrQuimicoSubsAtiva = Value
        End Set
    End Property
    ''' <summary>
    ''' 0 narrows the lists to the risk in CodRisco (MontaSet also to DataRegistro); any other value
    ''' lists every risk. A new instance starts at 0.
    ''' </summary>
    Public WriteOnly Property ExclExRsc() As Short
        Set(ByVal Value As Short)
            mvarExclExRsc = Value
        End Set
    End Property
    Public ReadOnly Property LDenominacao() As String
        Get
            ' lotDenominacao of the joined LOTACAO row. It is "" when that column is NULL or when
            ' no list row has been loaded yet.
            LDenominacao = mslrLDenominacao
        End Get
    End Property
    Public ReadOnly Property DenomRisco() As String
        Get
            ' srsDenominacao of the joined SAU_CAD_RISCO row, or "" when NULL.
            DenomRisco = mslrDenomRisco
        End Get
    End Property
    Public ReadOnly Property codAgente() As String
        Get
            ' Refreshed only when a list row is loaded. BuscaChave does not copy any column, so it
            ' leaves this value alone.
            codAgente = msrsCodAgente
        End Get
    End Property
    Public ReadOnly Property CodAgenteInsPer() As String
        Get
            CodAgenteInsPer = msrsCodAgenteInsPer
        End Get
    End Property
    Public ReadOnly Property CodAgenteApEsp() As String
        Get
            CodAgenteApEsp = msrsCodAgenteApEsp
        End Get
    End Property
    ''' <summary>
    ''' Every query and write filters on this company; set it before any list or key method.
    ''' </summary>
    Public Property CodEmpresa() As String
        Get
            CodEmpresa = mslrCodEmpresa
        End Get
        Set(ByVal Value As String)
            ' No trimming or change of case. The value is matched exactly, with quotes doubled by
            ' fSqlTexto.
            mslrCodEmpresa = Value
        End Set
    End Property

    Public Property NroFilial() As Short
        Get
            NroFilial = mslrNroFilial
        End Get
        Set(ByVal Value As Short)
            mslrNroFilial = Value
        End Set
    End Property

    Public Property CodLotacao() As String
        Get
            CodLotacao = mslrCodLotacao
        End Get
        Set(ByVal Value As String)
            mslrCodLotacao = Value
        End Set
    End Property

    Public Property CodCargo() As String
        Get
            CodCargo = mslrCodCargo
        End Get
        Set(ByVal Value As String)
            mslrCodCargo = Value
        End Set
    End Property

    Public Property CodGrupoRisco() As Short
        Get
            CodGrupoRisco = mslrCodGrupoRisco
        End Get
        Set(ByVal Value As Short)
            mslrCodGrupoRisco = Value
        End Set
    End Property
    Public Property CodRisco() As Short
        Get
            CodRisco = mslrCodRisco
        End Get
        Set(ByVal Value As Short)
            mslrCodRisco = Value
        End Set
    End Property
    ''' <summary>
    ''' Part of the key. It holds a date, or "" after a NULL was read, hence Object. Every WHERE
    ''' clause formats it through TipoBanco.
    ''' </summary>
    Public Property DataRegistro() As Object
        Get
            DataRegistro = mslrDataRegistro
        End Get
        Set(ByVal Value As Object)
            ' Accepts any object and checks nothing. Salva's insert only asks whether its trimmed
            ' text is empty; everything else goes to the oLib date formatting.
            mslrDataRegistro = Value
        End Set
    End Property
    Public Property GerTipoExposicao() As Short
        Get
            GerTipoExposicao = mslrGerTipoExposicao
        End Get
        Set(ByVal Value As Short)
            mslrGerTipoExposicao = Value
        End Set
    End Property
    Public Property GerNiveisMedidos() As Double
        Get
            GerNiveisMedidos = mslrGerNiveisMedidos
        End Get
        Set(ByVal Value As Double)
            mslrGerNiveisMedidos = Value
        End Set
    End Property
    Public Property GerNiveisMedidosMin() As Double
        Get
            GerNiveisMedidosMin = mslrGerNiveisMedidosMin
        End Get
        Set(ByVal Value As Double)
            mslrGerNiveisMedidosMin = Value
        End Set
    End Property
    Public Property GerNiveisMedidosMax() As Double
        Get
            GerNiveisMedidosMax = mslrGerNiveisMedidosMax
        End Get
        Set(ByVal Value As Double)
            mslrGerNiveisMedidosMax = Value
        End Set
    End Property
    Public Property GerNiveisTolerados() As Double
        Get
            GerNiveisTolerados = mslrGerNiveisTolerados
        End Get
        Set(ByVal Value As Double)
            mslrGerNiveisTolerados = Value
        End Set
    End Property
    Public Property GerDescrAmbiente1() As String
        Get
            GerDescrAmbiente1 = mslrGerDescrAmbiente1
        End Get
        Set(ByVal Value As String)
            mslrGerDescrAmbiente1 = Value
        End Set
    End Property
    Public Property GerDescrAmbiente2() As String
        Get
            GerDescrAmbiente2 = mslrGerDescrAmbiente2
        End Get
        Set(ByVal Value As String)
            mslrGerDescrAmbiente2 = Value
        End Set
    End Property
    Public Property GerDescrAmbiente3() As String
        Get
            GerDescrAmbiente3 = mslrGerDescrAmbiente3
        End Get
        Set(ByVal Value As String)
            mslrGerDescrAmbiente3 = Value
        End Set
    End Property
    Public Property GerDescrAmbiente4() As String
        Get
            GerDescrAmbiente4 = mslrGerDescrAmbiente4
        End Get
        Set(ByVal Value As String)
            mslrGerDescrAmbiente4 = Value
        End Set
    End Property
    Public Property GerDescricaoRisco() As String
        Get
            GerDescricaoRisco = mslrGerDescricaoRisco
        End Get
        Set(ByVal Value As String)
            mslrGerDescricaoRisco = Value
        End Set
    End Property

    Public Property GerDescricaoRisco1() As String
        Get
            GerDescricaoRisco1 = mslrGerDescricaoRisco1
        End Get
        Set(ByVal Value As String)
            mslrGerDescricaoRisco1 = Value
        End Set
    End Property
    Public Property GerDescricaoRisco2() As String
        Get
            GerDescricaoRisco2 = mslrGerDescricaoRisco2
        End Get
        Set(ByVal Value As String)
            mslrGerDescricaoRisco2 = Value
        End Set
    End Property
    Public Property GerDescricaoRisco3() As String
        Get
            GerDescricaoRisco3 = mslrGerDescricaoRisco3
        End Get
        Set(ByVal Value As String)
            mslrGerDescricaoRisco3 = Value
        End Set
    End Property
    Public Property GerDescricaoRisco4() As String
        Get
            GerDescricaoRisco4 = mslrGerDescricaoRisco4
        End Get
        Set(ByVal Value As String)
            mslrGerDescricaoRisco4 = Value
        End Set
    End Property
    Public Property GerDescricaoRisco5() As String
        Get
            GerDescricaoRisco5 = mslrGerDescricaoRisco5
        End Get
        Set(ByVal Value As String)
            mslrGerDescricaoRisco5 = Value
        End Set
    End Property

    Public Property GerCausa() As String
        Get
            GerCausa = mslrGerCausa
        End Get
        Set(ByVal Value As String)
            mslrGerCausa = Value
        End Set
    End Property
    Public Property GerCausa1() As String
        Get
            GerCausa1 = mslrGerCausa1
        End Get
        Set(ByVal Value As String)
            mslrGerCausa1 = Value
        End Set
    End Property
    Public Property GerCausa2() As String
        Get
            GerCausa2 = mslrGerCausa2
        End Get
        Set(ByVal Value As String)
            mslrGerCausa2 = Value
        End Set
    End Property
    Public Property GerCausa3() As String
        Get
            GerCausa3 = mslrGerCausa3
        End Get
        Set(ByVal Value As String)
            mslrGerCausa3 = Value
        End Set
    End Property
    Public Property GerCausa4() As String
        Get
            GerCausa4 = mslrGerCausa4
        End Get
        Set(ByVal Value As String)
            mslrGerCausa4 = Value
        End Set
    End Property
    Public Property GerCausa5() As String
        Get
            GerCausa5 = mslrGerCausa5
        End Get
        Set(ByVal Value As String)
            mslrGerCausa5 = Value
        End Set
    End Property

    Public Property GerRiscoEliminado() As Short
        Get
            GerRiscoEliminado = mslrGerRiscoEliminado
        End Get
        Set(ByVal Value As Short)
            mslrGerRiscoEliminado = Value
        End Set
    End Property
    Public Property GerObservacao() As String
        Get
            GerObservacao = mslrGerObservacao
        End Get
        Set(ByVal Value As String)
            mslrGerObservacao = Value
        End Set
    End Property
    Public Property GerObservacao1() As String
        Get
            GerObservacao1 = mslrGerObservacao1
        End Get
        Set(ByVal Value As String)
            mslrGerObservacao1 = Value
        End Set
    End Property
    Public Property GerCaracteristicas1() As String
        Get
            GerCaracteristicas1 = mslrGerCaracteristicas1
        End Get
        Set(ByVal Value As String)
            mslrGerCaracteristicas1 = Value
        End Set
    End Property
    Public Property GerCaracteristicas2() As String
        Get
            GerCaracteristicas2 = mslrGerCaracteristicas2
        End Get
        Set(ByVal Value As String)
            mslrGerCaracteristicas2 = Value
        End Set
    End Property
    Public Property GerCaracteristicas3() As String
        Get
            GerCaracteristicas3 = mslrGerCaracteristicas3
        End Get
        Set(ByVal Value As String)
            mslrGerCaracteristicas3 = Value
        End Set
    End Property
    Public Property GerCaracteristicas4() As String
        Get
            GerCaracteristicas4 = mslrGerCaracteristicas4
        End Get
        Set(ByVal Value As String)
            mslrGerCaracteristicas4 = Value
        End Set
    End Property
    Public Property GerCaracteristicas5() As String
        Get
            GerCaracteristicas5 = mslrGerCaracteristicas5
        End Get
        Set(ByVal Value As String)
            mslrGerCaracteristicas5 = Value
        End Set
    End Property
    Public Property GerCaracteristicas6() As String
        Get
            GerCaracteristicas6 = mslrGerCaracteristicas6
        End Get
        Set(ByVal Value As String)
            mslrGerCaracteristicas6 = Value
        End Set
    End Property
    Public Property RadDenominacao() As String
        Get
            RadDenominacao = mslrRadDenominacao
        End Get
        Set(ByVal Value As String)
            mslrRadDenominacao = Value
        End Set
    End Property
    Public Property GerObservacao2() As String
        Get
            GerObservacao2 = mslrGerObservacao2
        End Get
        Set(ByVal Value As String)
            mslrGerObservacao2 = Value
        End Set
    End Property
    Public Property GerObservacao3() As String
        Get
            GerObservacao3 = mslrGerObservacao3
        End Get
        Set(ByVal Value As String)
            mslrGerObservacao3 = Value
        End Set
    End Property
    Public Property GerObservacao4() As String
        Get
            GerObservacao4 = mslrGerObservacao4
        End Get
        Set(ByVal Value As String)
            mslrGerObservacao4 = Value
        End Set
    End Property
    Public Property GerObservacao5() As String
        Get
            GerObservacao5 = mslrGerObservacao5
        End Get
        Set(ByVal Value As String)
            mslrGerObservacao5 = Value
        End Set
    End Property
    Public Property RuidoImpacto() As Short
        Get
            RuidoImpacto = mslrRuidoImpacto
        End Get
        Set(ByVal Value As Short)
            mslrRuidoImpacto = Value
        End Set
    End Property
    Public Property RuidoTempoMaxExp() As String
        Get
            RuidoTempoMaxExp = mslrRuidoTempoMaxExp
        End Get
        Set(ByVal Value As String)
            mslrRuidoTempoMaxExp = Value
        End Set
    End Property
    Public Property PressaoTempoExp() As String
        Get
            PressaoTempoExp = mslrPressaoTempoExp
        End Get
        Set(ByVal Value As String)
            mslrPressaoTempoExp = Value
        End Set
    End Property
    Public Property CalorDescanso() As Short
        Get
            CalorDescanso = mslrCalorDescanso
        End Get
        Set(ByVal Value As Short)
            mslrCalorDescanso = Value
        End Set
    End Property

    Public Property FrioTrabCamFria() As Short
        Get
            FrioTrabCamFria = mslrFrioTrabCamFria
        End Get
        Set(ByVal Value As Short)
            mslrFrioTrabCamFria = Value
        End Set
    End Property

    Public Property FrioMovMerc() As Short
        Get
            FrioMovMerc = mslrFrioMovMerc
        End Get
        Set(ByVal Value As Short)
            mslrFrioMovMerc = Value
        End Set
    End Property
    Public Property FrioTempMaxExp() As Double
        Get
            FrioTempMaxExp = mslrFrioTempMaxExp
        End Get
        Set(ByVal Value As Double)
            mslrFrioTempMaxExp = Value
        End Set
    End Property

    Public Property FrioTempMinDesc() As Double
        Get
            FrioTempMinDesc = mslrFrioTempMinDesc
        End Get
        Set(ByVal Value As Double)
            mslrFrioTempMinDesc = Value
        End Set
    End Property

    Public Property GerLimiteTolerancia() As Double
        Get
            GerLimiteTolerancia = mslrGerLimiteTolerancia
        End Get
        Set(ByVal Value As Double)
            mslrGerLimiteTolerancia = Value
        End Set
    End Property
    Public Property CalorAtividade() As Short
        Get
            CalorAtividade = mslrCalorAtividade
        End Get
        Set(ByVal Value As Short)
            mslrCalorAtividade = Value
        End Set
    End Property
    Public Property Insalubridade() As Short
        Get
            Insalubridade = mslrInsalubridade
        End Get
        Set(ByVal Value As Short)
            mslrInsalubridade = Value
        End Set
    End Property
    Public Property HierarquiaMedProtColetiva() As Short
        Get
            HierarquiaMedProtColetiva = mslrHierarquiaMedProtColetiva
        End Get
        Set(ByVal Value As Short)
            mslrHierarquiaMedProtColetiva = Value
        End Set
    End Property

    Public Property PrestServTercTpInscr() As Short
        Get
            PrestServTercTpInscr = mslrPrestServTercTpInscr
        End Get
        Set(ByVal Value As Short)
            mslrPrestServTercTpInscr = Value
        End Set
    End Property

    Public Property Periculosidade() As Short
        Get
            Periculosidade = mslrPericulosidade
        End Get
        Set(ByVal Value As Short)
            mslrPericulosidade = Value
        End Set
    End Property
    Public Property AposEspecial() As Short
        Get
            AposEspecial = mslrAposEspecial
        End Get
        Set(ByVal Value As Short)
            mslrAposEspecial = Value
        End Set
    End Property

    Public Property CalorIBUTG() As Double
        Get
            CalorIBUTG = mslrCalorIBUTG
        End Get
        Set(ByVal Value As Double)
            mslrCalorIBUTG = Value
        End Set
    End Property

    Public Property CalorTG() As Double
        Get
            CalorTG = mslrCalorTG
        End Get
        Set(ByVal Value As Double)
            mslrCalorTG = Value
        End Set
    End Property
    Public Property CalorTU() As Double
        Get
            CalorTU = mslrCalorTU
        End Get
        Set(ByVal Value As Double)
            mslrCalorTU = Value
        End Set
    End Property
    Public Property QuimicoPPM() As Double
        Get
            QuimicoPPM = mslrQuimicoPPM
        End Get
        Set(ByVal Value As Double)
            mslrQuimicoPPM = Value
        End Set
    End Property
    Public Property QuimicoMgm() As Double
        Get
            QuimicoMgm = mslrQuimicoMgm
        End Get
        Set(ByVal Value As Double)
            mslrQuimicoMgm = Value
        End Set
    End Property
    Public Property AcidPotencial() As Short
        Get
            AcidPotencial = mslrAcidPotencial
        End Get
        Set(ByVal Value As Short)
            mslrAcidPotencial = Value
        End Set
    End Property

    Public Property GerEpiNaoUsado() As Short
        Get
            GerEpiNaoUsado = mslrGerEpiNaoUsado
        End Get
        Set(ByVal Value As Short)
            mslrGerEpiNaoUsado = Value
        End Set
    End Property

    Public Property GerRiscoIntESocial() As Short
        Get
            GerRiscoIntESocial = mslrGerRiscoIntESocial
        End Get
        Set(ByVal Value As Short)
            mslrGerRiscoIntESocial = Value
        End Set
    End Property
    Public Property GerLocalAmbiente() As Short
        Get
            GerLocalAmbiente = mslrGerLocalAmbiente
        End Get
        Set(ByVal Value As Short)
            mslrGerLocalAmbiente = Value
        End Set
    End Property
    Public Property GerCodGpsVinculada() As Short
        Get
            GerCodGpsVinculada = mslrGerCodGpsVinculada
        End Get
        Set(ByVal Value As Short)
            mslrGerCodGpsVinculada = Value
        End Set
    End Property
    Public Property BD() As ADODB.Connection
        Get
            ' Returns the same connection object that was assigned, not a copy, so closing it from
            ' outside also ends this instance's access.
            BD = mvarCn
        End Get
        Set(ByVal Value As ADODB.Connection)
            mvarCn = Value
            ' Assigning BD also switches TotalSet on. A caller that wants the narrowed MontaSet,
            ' MontaSet2 or MontaSet3 queries must set TotalSet to False after BD, not before. In
            ' the reverse order the full company list comes back, with no error.
            mvarTotalSet = True
        End Set
    End Property
    ''' <summary>
    ''' 0 done, 1 empty list or end, 2 error or missing setup, 15 insert refused because the key
    ''' exists, 45 update refused because the key is missing.
    ''' </summary>
    Public ReadOnly Property Retorno() As Short
        Get
            Retorno = mvarRetorno
        End Get
    End Property
    Public WriteOnly Property TotalSet() As Boolean
        Set(ByVal Value As Boolean)
            ' Written only here and in the BD setter. No method resets it after a list call, so
            ' the chosen mode carries over to every later MontaSet call on this instance.
            mvarTotalSet = Value
        End Set
    End Property
    ''' <summary>
    ''' Passed to every date formatting call. Must be set before any query, since New leaves it at
    ''' -1.
    ''' </summary>
    Public WriteOnly Property TipoBanco() As Short
        Set(ByVal Value As Short)
            ' No range check. Any value other than -1 passes the guards in the query methods and
            ' goes straight to the oLib date formatting.
            mvarTipoBanco = Value
        End Set
    End Property
    ''' <summary>
    ''' 9 adds the job table join and sorts by job name; other values sort by codes.
    ''' </summary>
    Public WriteOnly Property OrdemSet() As Short
        Set(ByVal Value As Short)
            ' Kept after each call, so it shapes every later MontaSet, MontaSetCompl, MontaSet2
            ' and MontaSet3 until it is assigned again.
            mvarOrdemSet = Value
        End Set
    End Property
    ''' <summary>
    ''' Looks up the exact seven-part key and records the outcome for Salva. mvarChaveExiste says
    ''' whether the row exists; mvarBuscaChave says the lookup ran. Call it after the key properties
    ''' are final, because Salva trusts these flags and does not look again.
    ''' </summary>
    Public Function BuscaChave() As Boolean

        ' Holds the SQL text while it is built; it is local, so each call starts from an empty
        ' string.
        Dim mvarComando As String = ""

        ' Leaves here with False and without setting mvarBuscaChave, so a later Salva stops with
        ' Retorno 2 instead of writing.
        If mvarTipoBanco = -1 Then
            ' The message is shown to the user and nothing is queried. The function returns False,
            ' its default, and Retorno is left as it was.
            VBLibrary.VB6Methods.MsgBox6("oClasse:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, _
                   "Método: BuscaChave")
            Exit Function
        End If

        On Error GoTo ErrorHandler

        ' SELECT * is sent, but only EOF is tested afterwards. No column of the found row is
        ' copied into the fields, so the properties keep the values the caller set.
        mvarComando = "SELECT * FROM SAU_LOT_CARGO_RISCO"
        mvarComando = mvarComando & " WHERE "
        ' Text key parts go through fSqlTexto so a quote inside a code cannot end the literal
        ' early. The numeric parts that follow are concatenated bare.
        mvarComando = mvarComando & " slrCodEmpresa ='" & fSqlTexto(mslrCodEmpresa) & "'"
        mvarComando = mvarComando & " AND slrNroFilial = " & mslrNroFilial
        mvarComando = mvarComando & " AND slrCodLotacao ='" & fSqlTexto(mslrCodLotacao) & "'"
        mvarComando = mvarComando & " AND slrCodCargo = '" & fSqlTexto(mslrCodCargo) & "'"
        mvarComando = mvarComando & " AND slrCodGrupoRisco = " & mslrCodGrupoRisco
        mvarComando = mvarComando & " AND slrCodRisco = " & mslrCodRisco
        ' The date literal is built by CR_FormatData for the database type in TipoBanco. That is
        ' why a TipoBanco of -1 is refused above.
        mvarComando = mvarComando & " AND slrDataRegistro = " & (oLib.CR_FormatData(mslrDataRegistro, mvarTipoBanco))

        ' This local recordset hides the class field. A key lookup therefore never closes or moves
        ' a list opened by MontaSet, and LeProximo can continue after it.
        Dim mvarDset As ADODB.Recordset
        ' Runs on the caller's connection. If BD was never assigned, this line raises and the
        ' handler below takes over.
        mvarDset = mvarCn.Execute(mvarComando, , 0)

        ' Only whether a first row exists is tested, so several rows with the same key still count
        ' as one existing row.
        If mvarDset.EOF Then
            mvarChaveExiste = False
            BuscaChave = False
        Else
            mvarChaveExiste = True
            BuscaChave = True
        End If
        ' Set also when no row was found, because "not found" is the state Salva needs before an
        ' insert.
        mvarBuscaChave = True

ErrorHandlerExit:
        ' If an error comes before Execute returns, the local recordset is still Nothing. The
        ' check keeps Close from raising inside the exit path.
        If Not (mvarDset Is Nothing) Then mvarDset.Close()
        ' Releasing the local reference here means nothing from the lookup stays open between
        ' calls.
        mvarDset = Nothing
        Exit Function

ErrorHandler:
        ' CR_TrataErros gets the error number, its text and the method name for its report.
        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: BuscaChave")
        ' A failed lookup clears the flag, so Salva cannot act on the result of an earlier key.
        mvarBuscaChave = False
        ' False here looks the same to the caller as "not found". Only the cleared mvarBuscaChave
        ' tells Salva that the lookup failed.
        BuscaChave = False
        Resume ErrorHandlerExit

    End Function
    ''' <summary>
    ''' A wider test for the workplace. It also matches rows stored with branch 0 or job '0', and
    ''' ignores risk group, risk and date. It sets neither flag Salva reads, so BuscaChave is still
    ''' needed before saving.
    ''' </summary>
    Public Function BuscaChaveMapa() As Boolean

        ' Local SQL text, rebuilt from empty on each call.
        Dim mvarComando As String = ""

        ' This query has no date literal, yet the same TipoBanco guard applies. Without a database
        ' type the answer is False and no query runs.
        If mvarTipoBanco = -1 Then
            VBLibrary.VB6Methods.MsgBox6("oClasse:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, _
                   "Método: BuscaChaveMapa")
            Exit Function
        End If

        On Error GoTo ErrorHandler

        ' As in BuscaChave, no column of a found row is copied into the fields; only the existence
        ' of a row is reported.
        mvarComando = "SELECT * FROM SAU_LOT_CARGO_RISCO"
        mvarComando = mvarComando & " WHERE "
        ' The company condition is exact; only branch and job get the extra wildcard values below.
        mvarComando = mvarComando & " slrCodEmpresa ='" & fSqlTexto(mslrCodEmpresa) & "'"
        ' The parentheses keep the OR local to the branch test. Without them the OR would bypass
        ' the company and workplace conditions.
        mvarComando = mvarComando & " AND (slrNroFilial = " & mslrNroFilial
        mvarComando = mvarComando & " OR slrNroFilial = 0)"
        ' The workplace is matched exactly. A record saved under another workplace never satisfies
        ' this lookup, whatever its branch or job.
        mvarComando = mvarComando & " AND slrCodLotacao ='" & fSqlTexto(mslrCodLotacao) & "'"
        ' Same for the job: rows saved with job '0' match any job of this workplace.
        mvarComando = mvarComando & " AND (slrCodCargo = '" & fSqlTexto(mslrCodCargo) & "'"
        mvarComando = mvarComando & " OR slrCodCargo = '0')"

        Dim mvarDset As ADODB.Recordset
        ' Runs on the caller's connection, so an unassigned BD raises here and ends in the
        ' handler.
        mvarDset = mvarCn.Execute(mvarComando, , 0)

        ' True as soon as at least one row matches; the number of matching rows is not read.
        ' Example: one row for branch 0 and job '0' in the workplace answers True for any branch
        ' and job the caller asks about.
        If mvarDset.EOF Then
            BuscaChaveMapa = False
        Else
            BuscaChaveMapa = True
        End If

ErrorHandlerExit:
        ' The local recordset is closed on every path, including after an error.
        If Not (mvarDset Is Nothing) Then mvarDset.Close()
        mvarDset = Nothing
        Exit Function

ErrorHandler:
        ' The error is passed on and the method answers False, the same as "not found".
        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: BuscaChaveMapa")
        ' The caller cannot tell a failed query from an empty one by the return value; only the
        ' CR_TrataErros report shows the difference.
        BuscaChaveMapa = False
        Resume ErrorHandlerExit

    End Function
    ''' <summary>
    ''' pModo 1 asks for an insert; any other value asks for an update of the existing row. The key
    ''' comes from the current properties, so they must still match what BuscaChave looked up.
    ''' </summary>
    Public Sub Salva(ByVal pModo As Short)

        ' SQL text for the insert or the update, built in full before a single Execute.
        Dim mvarComando As String = ""

        ' BuscaChave is a precondition. This message shows before On Error is active, and nothing
        ' is written.
        If Not mvarBuscaChave Then
            ' Shown before any statement is built. Because On Error is not yet active, a failure
            ' inside this call would surface to the caller.
            VBLibrary.VB6Methods.MsgBox6("oClasse:Método BuscaChave não executado!", MsgBoxStyle.Critical, _
                   "Método: Salva")
            ' Retorno 2 here covers both "BuscaChave never ran" and "the last BuscaChave failed",
            ' since a failure clears the same flag.
            mvarRetorno = 2
            Exit Sub
        End If

        On Error GoTo ErrorHandler

        ' 1 means insert and 0 means update. It is set only on the two consistent paths below, and
        ' everything after this block branches on it.
        Dim mvarModo As Short
        ' Row exists and insert asked gives Retorno 15. Row missing and update asked gives Retorno
        ' 45. In both cases no statement runs; only the two consistent cases reach the SQL below.
        If mvarChaveExiste Then
            If pModo = 1 Then
                mvarRetorno = 15
                Exit Sub
            Else
                ' Any pModo other than 1, such as 0 or 2, is taken as a request to update.
                mvarModo = 0
            End If
        Else
            ' Row not found and pModo 1: the only path that reaches the insert.
            If pModo = 1 Then
                mvarModo = 1
            Else
                mvarRetorno = 45
                Exit Sub
            End If
        End If

        ' Both branches build a complete statement in mvarComando, and one Execute further down
        ' sends whichever was built.
        If mvarModo = 1 Then

            ' The column list here and the VALUES list further down are matched only by position,
            ' 106 entries each. A column added, removed or moved here must change at the same
            ' place in VALUES. Otherwise values land in the wrong columns, or the statement fails
            ' on the count.
            mvarComando = "INSERT INTO SAU_LOT_CARGO_RISCO("
            ' The seven key columns come first, in the same order as the WHERE clause of
            ' BuscaChave.
            mvarComando = mvarComando & "slrCodEmpresa,"
            mvarComando = mvarComando & "slrNroFilial,"
            mvarComando = mvarComando & "slrCodLotacao,"
            mvarComando = mvarComando & "slrCodCargo,"
            mvarComando = mvarComando & "slrCodGrupoRisco,"
            mvarComando = mvarComando & "slrCodRisco,"
            mvarComando = mvarComando & "slrDataRegistro,"
            ' The data columns start here and run to the end of the list.
            mvarComando = mvarComando & "slrGerTipoExposicao,"
            mvarComando = mvarComando & "slrGerNiveisMedidos,"
            mvarComando = mvarComando & "slrGerNiveisTolerados,"
            mvarComando = mvarComando & "slrGerDescricaoRisco,"
            mvarComando = mvarComando & "slrGerCausa,"
            mvarComando = mvarComando & "slrGerRiscoEliminado,"
            mvarComando = mvarComando & "slrGerObservacao,"
            mvarComando = mvarComando & "slrRuidoImpacto,"
            mvarComando = mvarComando & "slrRuidoTempoMaxExp,"
            mvarComando = mvarComando & "slrCalorDescanso,"
            mvarComando = mvarComando & "slrCalorAtividade,"
            mvarComando = mvarComando & "slrCalorIBUTG,"
            mvarComando = mvarComando & "slrCalorTG,"
            mvarComando = mvarComando & "slrCalorTU,"
            mvarComando = mvarComando & "slrQuimicoPPM,"
            mvarComando = mvarComando & "slrQuimicoMgm,"
            mvarComando = mvarComando & "slrAcidPotencial,"
            ' One of the four date columns. Its value below becomes NULL when the field is empty.
            mvarComando = mvarComando & "slrGerDataEliminacaoRisco,"
            mvarComando = mvarComando & "slrGerProtecaoEpiEpc,"
            mvarComando = mvarComando & "slrGerIntensConcentracao,"
            mvarComando = mvarComando & "slrGerTecnicaUtilizada,"
            mvarComando = mvarComando & "slrGerRiscoIntPPP,"
            mvarComando = mvarComando & "slrQuimicoSubsAtiva,"
            mvarComando = mvarComando & "slrGerDescricaoRisco1,"
            mvarComando = mvarComando & "slrGerDescricaoRisco2,"
            mvarComando = mvarComando & "slrGerDescricaoRisco3,"
            mvarComando = mvarComando & "slrGerDescricaoRisco4,"
            mvarComando = mvarComando & "slrGerDescricaoRisco5,"
            mvarComando = mvarComando & "slrGerCausa1,"
            mvarComando = mvarComando & "slrGerCausa2,"
            mvarComando = mvarComando & "slrGerCausa3,"
            mvarComando = mvarComando & "slrGerCausa4,"
            mvarComando = mvarComando & "slrGerCausa5,"
            mvarComando = mvarComando & "slrGerObservacao1,"
            mvarComando = mvarComando & "slrGerObservacao2,"
            mvarComando = mvarComando & "slrGerObservacao3,"
            mvarComando = mvarComando & "slrGerObservacao4,"
            mvarComando = mvarComando & "slrGerObservacao5,"
            ' ASO, PPP and eSocial flags are separate columns scattered through the list, not a
            ' group, so each keeps its own place in VALUES.
            mvarComando = mvarComando & "slrGerRiscoIntASO,"
            mvarComando = mvarComando & "slrRadDenominacao,"
            mvarComando = mvarComando & "slrRadTipo,"
            mvarComando = mvarComando & "slrPressaoTempoExp,"
            mvarComando = mvarComando & "slrGerCausaEstresse,"
            mvarComando = mvarComando & "slrGerCausaFadiga,"
            mvarComando = mvarComando & "slrGerNecessIntervencao,"
            mvarComando = mvarComando & "slrGerNecessAfastamento,"
            mvarComando = mvarComando & "slrGerCaracteristicas1,"
            mvarComando = mvarComando & "slrGerCaracteristicas2,"
            mvarComando = mvarComando & "slrGerCaracteristicas3,"
            mvarComando = mvarComando & "slrGerCaracteristicas4,"
            mvarComando = mvarComando & "slrGerCaracteristicas5,"
            mvarComando = mvarComando & "slrGerCaracteristicas6,"
            mvarComando = mvarComando & "slrGerAvaliado,"
            mvarComando = mvarComando & "slrGerNiveisMedidosMin,"
            mvarComando = mvarComando & "slrGerNiveisMedidosMax,"
            mvarComando = mvarComando & "slrGerGravidade,"
            mvarComando = mvarComando & "slrMonitBiologica,"
            ' The monitoring start and end follow the biological-monitoring flag, in that order,
            ' in both lists.
            mvarComando = mvarComando & "slrDtIniMonitoracao,"
            mvarComando = mvarComando & "slrDtFimMonitoracao,"
            mvarComando = mvarComando & "slrGerEpiNaoUsado,"
            mvarComando = mvarComando & "slrGerRiscoIntESocial,"
            mvarComando = mvarComando & "slrGerLocalAmbiente,"
            mvarComando = mvarComando & "slrGerCodGpsVinculada,"
            ' Cold-exposure columns: two Short flags followed by two Double values.
            mvarComando = mvarComando & "slrFrioTrabCamFria,"
            mvarComando = mvarComando & "slrFrioMovMerc,"
            mvarComando = mvarComando & "slrFrioTempMaxExp,"
            mvarComando = mvarComando & "slrFrioTempMinDesc,"
            mvarComando = mvarComando & "slrGerDescrAmbiente1,"
            mvarComando = mvarComando & "slrGerDescrAmbiente2,"
            mvarComando = mvarComando & "slrGerDescrAmbiente3,"
            mvarComando = mvarComando & "slrGerDescrAmbiente4,"
            ' These three Short columns sit between environment descriptions 4 and 5, and the
            ' VALUES list has them at the same position.
            mvarComando = mvarComando & "slrInsalubridade,"
            mvarComando = mvarComando & "slrPericulosidade,"
            mvarComando = mvarComando & "slrAposEspecial,"
            mvarComando = mvarComando & "slrGerDescrAmbiente5,"
            mvarComando = mvarComando & "slrGerDescrAmbiente6,"
            mvarComando = mvarComando & "slrGerDescrAmbiente7,"
            mvarComando = mvarComando & "slrGerDescrAmbiente8,"
            mvarComando = mvarComando & "slrGerDescrAmbiente9,"
            mvarComando = mvarComando & "slrGerDescrAmbiente10,"
            mvarComando = mvarComando & "slrGerDescrAmbiente11,"
            mvarComando = mvarComando & "slrGerDescrAmbiente12,"
            mvarComando = mvarComando & "slrGerDescrAmbiente13,"
            mvarComando = mvarComando & "slrGerDescrAmbiente14,"
            mvarComando = mvarComando & "slrGerDescrAmbiente15,"
            mvarComando = mvarComando & "slrGerDescrAmbiente16,"
            mvarComando = mvarComando & "slrGerDescrAmbiente17,"
            mvarComando = mvarComando & "slrGerDescrAmbiente18,"
            mvarComando = mvarComando & "slrGerDescrAmbiente19,"
            mvarComando = mvarComando & "slrGerDescrAmbiente20,"
            mvarComando = mvarComando & "slrGerDescrAmbiente21,"
            mvarComando = mvarComando & "slrGerDescrAmbiente22,"
            mvarComando = mvarComando & "slrGerDescrAmbiente23,"
            mvarComando = mvarComando & "slrGerDescrAmbiente24,"
            ' The last five columns were added after the twenty-four environment descriptions and
            ' keep that order in VALUES and in the update.
            mvarComando = mvarComando & "slrHierarquiaMedProtColetiva,"
            mvarComando = mvarComando & "slrPrestServTercTpInscr,"
            mvarComando = mvarComando & "slrPrestServTercNrInscr,"
            mvarComando = mvarComando & "slrGerLimiteTolerancia,"
            mvarComando = mvarComando & "slrGerNomeAmbiente)"

            mvarComando = mvarComando & " VALUES ("
            ' Values follow the column order above one for one. Text goes inside single quotes,
            ' numbers and dates go in bare, and empty dates become NULL.
            mvarComando = mvarComando & "'" & fSqlTexto(mslrCodEmpresa) & "',"
            ' Branch, group and risk are Shorts and go in bare, so their text is just the number,
            ' including 0 for an unset field.
            mvarComando = mvarComando & mslrNroFilial & ","
            mvarComando = mvarComando & "'" & (oLib.CR_fCheckTexto(mslrCodLotacao)) & "',"
            mvarComando = mvarComando & "'" & fSqlTexto(mslrCodCargo) & "',"
            mvarComando = mvarComando & mslrCodGrupoRisco & ","
            mvarComando = mvarComando & mslrCodRisco & ","

            ' sMoveDados stores a NULL date as "", and a date never set is Nothing. Trim gives ""
            ' for both, so either case is written as NULL rather than as a formatted empty date.
            If Trim(mslrDataRegistro) = "" Then
                mvarComando = mvarComando & "NULL,"
            Else
                ' Value positions use CR_FormatDataEdit with an empty third argument; every WHERE
                ' clause in the class uses CR_FormatData instead.
                mvarComando = mvarComando & (oLib.CR_FormatDataEdit(mslrDataRegistro, mvarTipoBanco, "")) & ","
            End If
            ' Short values go in bare, with a comma after each; the last column alone has no
            ' comma.
            mvarComando = mvarComando & mslrGerTipoExposicao & ","
            ' Doubles are written through CR_DesformatVlr and read back through CR_fFormataValor
            ' in sMoveDados. A new numeric column should use the same pair so the value survives a
            ' save and reload.
            mvarComando = mvarComando & (oLib.CR_DesformatVlr(mslrGerNiveisMedidos)) & ","
            ' The tolerated level gets the same conversion as the measured level before it.
            mvarComando = mvarComando & (oLib.CR_DesformatVlr(mslrGerNiveisTolerados)) & ","
            ' Text values are wrapped in single quotes here, after oLib.CR_fCheckTexto has
            ' processed them.
            mvarComando = mvarComando & "'" & (oLib.CR_fCheckTexto(mslrGerDescricaoRisco)) & "',"
            mvarComando = mvarComando & "'" & (oLib.CR_fCheckTexto(mslrGerCausa)) & "',"
            ' The eliminated flag is saved as given, with no link to the elimination date further
            ' on.
            mvarComando = mvarComando & mslrGerRiscoEliminado & ","
            mvarComando = mvarComando & "'" & (oLib.CR_fCheckTexto(mslrGerObservacao)) & "',"
            mvarComando = mvarComando & mslrRuidoImpacto & ","
            ' Some text columns go through fSqlTexto and most through oLib.CR_fCheckTexto. Keep
            ' each column's choice the same in the insert and the update.
            mvarComando = mvarComando & "'" & fSqlTexto(mslrRuidoTempoMaxExp) & "',"
            mvarComando = mvarComando & mslrCalorDescanso & ","
            mvarComando = mvarComando & mslrCalorAtividade & ","
            ' All heat and chemical measurements use CR_DesformatVlr, so their SQL form comes from
            ' oLib, not from the default number-to-text conversion.
            mvarComando = mvarComando & (oLib.CR_DesformatVlr(mslrCalorIBUTG)) & ","
            mvarComando = mvarComando & (oLib.CR_DesformatVlr(mslrCalorTG)) & ","
            mvarComando = mvarComando & (oLib.CR_DesformatVlr(mslrCalorTU)) & ","
            mvarComando = mvarComando & (oLib.CR_DesformatVlr(mslrQuimicoPPM)) & ","
            mvarComando = mvarComando & (oLib.CR_DesformatVlr(mslrQuimicoMgm)) & ","
            mvarComando = mvarComando & mslrAcidPotencial & ","
            ' Elimination date. Writing NULL here is what MontaSet4 later reads as "never
            ' eliminated", so the record counts in every period after its registration.
            If Trim(mslrGerDataEliminacaoRisco) = "" Then
                mvarComando = mvarComando & "NULL,"
            Else
                mvarComando = mvarComando & (oLib.CR_FormatDataEdit(mslrGerDataEliminacaoRisco, mvarTipoBanco, "")) & ","
            End If
            mvarComando = mvarComando & mslrGerProtecaoEpiEpc & ","
            ' Intensity and technique are free text, each in its own quoted value.
            mvarComando = mvarComando & "'" & (oLib.CR_fCheckTexto(mslrGerIntensConcentracao)) & "',"
            mvarComando = mvarComando & "'" & (oLib.CR_fCheckTexto(mslrGerTecnicaUtilizada)) & "',"
            mvarComando = mvarComando & mslrGerRiscoIntPPP & ","
            mvarComando = mvarComando & "'" & (oLib.CR_fCheckTexto(mslrQuimicoSubsAtiva)) & "',"
            mvarComando = mvarComando & "'" & (oLib.CR_fCheckTexto(mslrGerDescricaoRisco1)) & "',"
            mvarComando = mvarComando & "'" & (oLib.CR_fCheckTexto(mslrGerDescricaoRisco2)) & "',"
            mvarComando = mvarComando & "'" & (oLib.CR_fCheckTexto(mslrGerDescricaoRisco3)) & "',"
            mvarComando = mvarComando & "'" & (oLib.CR_fCheckTexto(mslrGerDescricaoRisco4)) & "',"
            mvarComando = mvarComando & "'" & (oLib.CR_fCheckTexto(mslrGerDescricaoRisco5)) & "',"
            mvarComando = mvarComando & "'" & (oLib.CR_fCheckTexto(mslrGerCausa1)) & "',"
            mvarComando = mvarComando & "'" & (oLib.CR_fCheckTexto(mslrGerCausa2)) & "',"
            mvarComando = mvarComando & "'" & (oLib.CR_fCheckTexto(mslrGerCausa3)) & "',"
            mvarComando = mvarComando & "'" & (oLib.CR_fCheckTexto(mslrGerCausa4)) & "',"
            mvarComando = mvarComando & "'" & (oLib.CR_fCheckTexto(mslrGerCausa5)) & "',"
            mvarComando = mvarComando & "'" & (oLib.CR_fCheckTexto(mslrGerObservacao1)) & "',"
            mvarComando = mvarComando & "'" & (oLib.CR_fCheckTexto(mslrGerObservacao2)) & "',"
            mvarComando = mvarComando & "'" & (oLib.CR_fCheckTexto(mslrGerObservacao3)) & "',"
            mvarComando = mvarComando & "'" & (oLib.CR_fCheckTexto(mslrGerObservacao4)) & "',"
            mvarComando = mvarComando & "'" & (oLib.CR_fCheckTexto(mslrGerObservacao5)) & "',"
            ' The ASO flag sits between observation 5 and the radiation name, as in the column
            ' list.
            mvarComando = mvarComando & mslrGerRiscoIntASO & ","
            mvarComando = mvarComando & "'" & (oLib.CR_fCheckTexto(mslrRadDenominacao)) & "',"
            mvarComando = mvarComando & mslrRadTipo & ","
            ' fSqlTexto again, like the noise exposure time; the update treats this column the
            ' same way.
            mvarComando = mvarComando & "'" & fSqlTexto(mslrPressaoTempoExp) & "',"
            mvarComando = mvarComando & mslrGerCausaEstresse & ","
            mvarComando = mvarComando & mslrGerCausaFadiga & ","
            mvarComando = mvarComando & mslrGerNecessIntervencao & ","
            mvarComando = mvarComando & mslrGerNecessAfastamento & ","
            mvarComando = mvarComando & "'" & (oLib.CR_fCheckTexto(mslrGerCaracteristicas1)) & "',"
            mvarComando = mvarComando & "'" & (oLib.CR_fCheckTexto(mslrGerCaracteristicas2)) & "',"
            mvarComando = mvarComando & "'" & (oLib.CR_fCheckTexto(mslrGerCaracteristicas3)) & "',"
            mvarComando = mvarComando & "'" & (oLib.CR_fCheckTexto(mslrGerCaracteristicas4)) & "',"
            mvarComando = mvarComando & "'" & (oLib.CR_fCheckTexto(mslrGerCaracteristicas5)) & "',"
            mvarComando = mvarComando & "'" & (oLib.CR_fCheckTexto(mslrGerCaracteristicas6)) & "',"
            ' The Avaliado flag is followed by the minimum and maximum measured levels, both
            ' Doubles.
            mvarComando = mvarComando & mslrGerAvaliado & ","
            mvarComando = mvarComando & (oLib.CR_DesformatVlr(mslrGerNiveisMedidosMin)) & ","
            mvarComando = mvarComando & (oLib.CR_DesformatVlr(mslrGerNiveisMedidosMax)) & ","
            mvarComando = mvarComando & mslrGerGravidade & ","
            mvarComando = mvarComando & mslrMonitBiologica & ","
            ' The monitoring dates follow the same empty-means-NULL rule as the registration date.
            If Trim(mslrDtIniMonitoracao) = "" Then
                mvarComando = mvarComando & "NULL,"
            Else
                mvarComando = mvarComando & (oLib.CR_FormatDataEdit(mslrDtIniMonitoracao, mvarTipoBanco, "")) & ","
            End If
            ' Monitoring end date. An empty field means NULL, independent of the start date.
            If Trim(mslrDtFimMonitoracao) = "" Then
                mvarComando = mvarComando & "NULL,"
            Else
                mvarComando = mvarComando & (oLib.CR_FormatDataEdit(mslrDtFimMonitoracao, mvarTipoBanco, "")) & ","
            End If
            ' Four Short flags in a row, ending with the last column before the cold-exposure
            ' block.
            mvarComando = mvarComando & mslrGerEpiNaoUsado & ","
            mvarComando = mvarComando & mslrGerRiscoIntESocial & ","
            mvarComando = mvarComando & mslrGerLocalAmbiente & ","
            mvarComando = mvarComando & mslrGerCodGpsVinculada & ","
            ' Cold fields: two Shorts in bare, two Doubles through CR_DesformatVlr.
            mvarComando = mvarComando & mslrFrioTrabCamFria & ","
            mvarComando = mvarComando & mslrFrioMovMerc & ","
            mvarComando = mvarComando & (oLib.CR_DesformatVlr(mslrFrioTempMaxExp)) & ","
            mvarComando = mvarComando & (oLib.CR_DesformatVlr(mslrFrioTempMinDesc)) & ","
            ' Environment descriptions 1 to 4 come before the three Short columns below.
            mvarComando = mvarComando & "'" & (oLib.CR_fCheckTexto(mslrGerDescrAmbiente1)) & "',"
            mvarComando = mvarComando & "'" & (oLib.CR_fCheckTexto(mslrGerDescrAmbiente2)) & "',"
            mvarComando = mvarComando & "'" & (oLib.CR_fCheckTexto(mslrGerDescrAmbiente3)) & "',"
            mvarComando = mvarComando & "'" & (oLib.CR_fCheckTexto(mslrGerDescrAmbiente4)) & "',"
            ' Insalubridade, Periculosidade and AposEspecial sit between descriptions 4 and 5,
            ' matching the column list.
            mvarComando = mvarComando & mslrInsalubridade & ","
            mvarComando = mvarComando & mslrPericulosidade & ","
            mvarComando = mvarComando & mslrAposEspecial & ","
            ' Descriptions 5 to 24 continue without a gap.
            mvarComando = mvarComando & "'" & (oLib.CR_fCheckTexto(mslrGerDescrAmbiente5)) & "',"
            mvarComando = mvarComando & "'" & (oLib.CR_fCheckTexto(mslrGerDescrAmbiente6)) & "',"
            mvarComando = mvarComando & "'" & (oLib.CR_fCheckTexto(mslrGerDescrAmbiente7)) & "',"
            mvarComando = mvarComando & "'" & (oLib.CR_fCheckTexto(mslrGerDescrAmbiente8)) & "',"
            mvarComando = mvarComando & "'" & (oLib.CR_fCheckTexto(mslrGerDescrAmbiente9)) & "',"
            mvarComando = mvarComando & "'" & (oLib.CR_fCheckTexto(mslrGerDescrAmbiente10)) & "',"
            mvarComando = mvarComando & "'" & (oLib.CR_fCheckTexto(mslrGerDescrAmbiente11)) & "',"
            mvarComando = mvarComando & "'" & (oLib.CR_fCheckTexto(mslrGerDescrAmbiente12)) & "',"
            mvarComando = mvarComando & "'" & (oLib.CR_fCheckTexto(mslrGerDescrAmbiente13)) & "',"
            mvarComando = mvarComando & "'" & (oLib.CR_fCheckTexto(mslrGerDescrAmbiente14)) & "',"
            mvarComando = mvarComando & "'" & (oLib.CR_fCheckTexto(mslrGerDescrAmbiente15)) & "',"
            mvarComando = mvarComando & "'" & (oLib.CR_fCheckTexto(mslrGerDescrAmbiente16)) & "',"
            mvarComando = mvarComando & "'" & (oLib.CR_fCheckTexto(mslrGerDescrAmbiente17)) & "',"
            mvarComando = mvarComando & "'" & (oLib.CR_fCheckTexto(mslrGerDescrAmbiente18)) & "',"
            mvarComando = mvarComando & "'" & (oLib.CR_fCheckTexto(mslrGerDescrAmbiente19)) & "',"
            mvarComando = mvarComando & "'" & (oLib.CR_fCheckTexto(mslrGerDescrAmbiente20)) & "',"
            mvarComando = mvarComando & "'" & (oLib.CR_fCheckTexto(mslrGerDescrAmbiente21)) & "',"
            mvarComando = mvarComando & "'" & (oLib.CR_fCheckTexto(mslrGerDescrAmbiente22)) & "',"
            mvarComando = mvarComando & "'" & (oLib.CR_fCheckTexto(mslrGerDescrAmbiente23)) & "',"
            mvarComando = mvarComando & "'" & (oLib.CR_fCheckTexto(mslrGerDescrAmbiente24)) & "',"
            ' Hierarchy of collective protection and the inscription type are Shorts in bare.
            mvarComando = mvarComando & mslrHierarquiaMedProtColetiva & ","
            mvarComando = mvarComando & mslrPrestServTercTpInscr & ","
            ' Written through fSqlTexto, like RuidoTempoMaxExp and PressaoTempoExp; the update
            ' does the same.
            mvarComando = mvarComando & "'" & fSqlTexto(mslrPrestServTercNrInscr) & "',"
            mvarComando = mvarComando & (oLib.CR_DesformatVlr(mslrGerLimiteTolerancia)) & ","
            ' The closing parenthesis ends the statement; nothing follows the VALUES list.
            mvarComando = mvarComando & "'" & (oLib.CR_fCheckTexto(mslrGerNomeAmbiente)) & "')"

        Else

            ' The update never touches the seven key columns; they appear only in the WHERE
            ' clause. Changing a key part means Exclui on the old key and an insert on the new
            ' one.
            mvarComando = "UPDATE SAU_LOT_CARGO_RISCO SET "
            ' The first assignment has no leading comma and each one ends with a comma, up to
            ' GerNomeAmbiente, which has none.
            mvarComando = mvarComando & "slrGerTipoExposicao = " & mslrGerTipoExposicao & ","
            ' Same conversions as in the insert, column for column. A change to one statement has
            ' to be made in the other.
            mvarComando = mvarComando & "slrGerNiveisMedidos = " & (oLib.CR_DesformatVlr(mslrGerNiveisMedidos)) & ","
            mvarComando = mvarComando & "slrGerNiveisTolerados = " & (oLib.CR_DesformatVlr(mslrGerNiveisTolerados)) & ","
            mvarComando = mvarComando & "slrGerDescricaoRisco ='" & (oLib.CR_fCheckTexto(mslrGerDescricaoRisco)) & "',"
            mvarComando = mvarComando & "slrGerCausa ='" & (oLib.CR_fCheckTexto(mslrGerCausa)) & "',"
            mvarComando = mvarComando & "slrGerRiscoEliminado = " & mslrGerRiscoEliminado & ","
            mvarComando = mvarComando & "slrGerObservacao ='" & (oLib.CR_fCheckTexto(mslrGerObservacao)) & "',"
            mvarComando = mvarComando & "slrRuidoImpacto = " & mslrRuidoImpacto & ","
            ' fSqlTexto here, as in the insert.
            mvarComando = mvarComando & "slrRuidoTempoMaxExp ='" & fSqlTexto(mslrRuidoTempoMaxExp) & "',"
            mvarComando = mvarComando & "slrCalorDescanso = " & mslrCalorDescanso & ","
            mvarComando = mvarComando & "slrCalorAtividade = " & mslrCalorAtividade & ","
            mvarComando = mvarComando & "slrCalorIBUTG = " & (oLib.CR_DesformatVlr(mslrCalorIBUTG)) & ","
            mvarComando = mvarComando & "slrCalorTG = " & (oLib.CR_DesformatVlr(mslrCalorTG)) & ","
            mvarComando = mvarComando & "slrCalorTU = " & (oLib.CR_DesformatVlr(mslrCalorTU)) & ","
            mvarComando = mvarComando & "slrQuimicoPPM = " & (oLib.CR_DesformatVlr(mslrQuimicoPPM)) & ","
            mvarComando = mvarComando & "slrQuimicoMgm = " & (oLib.CR_DesformatVlr(mslrQuimicoMgm)) & ","
            ' The accident-potential flag is the last column before the elimination date, just as
            ' in the insert.
            mvarComando = mvarComando & "slrAcidPotencial = " & mslrAcidPotencial & ","

            ' The update tests dates with IsDate6, not with the Trim test the insert uses. Any
            ' value IsDate6 rejects, not only an empty one, is stored as NULL here.
            If Not VBLibrary.VB6Methods.IsDate6(mslrGerDataEliminacaoRisco) Then
                ' Example: "" from a NULL read, Nothing from New, or any text IsDate6 rejects all
                ' end here as NULL.
                mvarComando = mvarComando & "slrGerDataEliminacaoRisco = NULL,"
            Else
                mvarComando = mvarComando & "slrGerDataEliminacaoRisco = " & (oLib.CR_FormatDataEdit(mslrGerDataEliminacaoRisco, mvarTipoBanco, "")) & ","
            End If

            ' The column order below mirrors the insert so the two lists can be compared line by
            ' line.
            mvarComando = mvarComando & "slrGerProtecaoEpiEpc = " & mslrGerProtecaoEpiEpc & ","
            mvarComando = mvarComando & "slrGerIntensConcentracao ='" & (oLib.CR_fCheckTexto(mslrGerIntensConcentracao)) & "',"
            mvarComando = mvarComando & "slrGerTecnicaUtilizada ='" & (oLib.CR_fCheckTexto(mslrGerTecnicaUtilizada)) & "',"
            mvarComando = mvarComando & "slrGerRiscoIntPPP = " & mslrGerRiscoIntPPP & ","
            mvarComando = mvarComando & "slrQuimicoSubsAtiva ='" & (oLib.CR_fCheckTexto(mslrQuimicoSubsAtiva)) & "',"
            mvarComando = mvarComando & "slrGerDescricaoRisco1 ='" & (oLib.CR_fCheckTexto(mslrGerDescricaoRisco1)) & "',"
            mvarComando = mvarComando & "slrGerDescricaoRisco2 ='" & (oLib.CR_fCheckTexto(mslrGerDescricaoRisco2)) & "',"
            mvarComando = mvarComando & "slrGerDescricaoRisco3 ='" & (oLib.CR_fCheckTexto(mslrGerDescricaoRisco3)) & "',"
            mvarComando = mvarComando & "slrGerDescricaoRisco4 ='" & (oLib.CR_fCheckTexto(mslrGerDescricaoRisco4)) & "',"
            mvarComando = mvarComando & "slrGerDescricaoRisco5 ='" & (oLib.CR_fCheckTexto(mslrGerDescricaoRisco5)) & "',"
            mvarComando = mvarComando & "slrGerCausa1 ='" & (oLib.CR_fCheckTexto(mslrGerCausa1)) & "',"
            mvarComando = mvarComando & "slrGerCausa2 ='" & (oLib.CR_fCheckTexto(mslrGerCausa2)) & "',"
            mvarComando = mvarComando & "slrGerCausa3 ='" & (oLib.CR_fCheckTexto(mslrGerCausa3)) & "',"
            mvarComando = mvarComando & "slrGerCausa4 ='" & (oLib.CR_fCheckTexto(mslrGerCausa4)) & "',"
            mvarComando = mvarComando & "slrGerCausa5 ='" & (oLib.CR_fCheckTexto(mslrGerCausa5)) & "',"
            mvarComando = mvarComando & "slrGerObservacao1 ='" & (oLib.CR_fCheckTexto(mslrGerObservacao1)) & "',"
            mvarComando = mvarComando & "slrGerObservacao2 ='" & (oLib.CR_fCheckTexto(mslrGerObservacao2)) & "',"
            mvarComando = mvarComando & "slrGerObservacao3 ='" & (oLib.CR_fCheckTexto(mslrGerObservacao3)) & "',"
            mvarComando = mvarComando & "slrGerObservacao4 ='" & (oLib.CR_fCheckTexto(mslrGerObservacao4)) & "',"
            mvarComando = mvarComando & "slrGerObservacao5 ='" & (oLib.CR_fCheckTexto(mslrGerObservacao5)) & "',"
            ' The ASO flag keeps the same relative place as in the insert.
            mvarComando = mvarComando & "slrGerRiscoIntASO = " & mslrGerRiscoIntASO & ","
            mvarComando = mvarComando & "slrRadDenominacao ='" & (oLib.CR_fCheckTexto(mslrRadDenominacao)) & "',"
            mvarComando = mvarComando & "slrRadTipo = " & mslrRadTipo & ","
            ' fSqlTexto, matching the insert for this column.
            mvarComando = mvarComando & "slrPressaoTempoExp ='" & fSqlTexto(mslrPressaoTempoExp) & "',"
            mvarComando = mvarComando & "slrGerCausaEstresse = " & mslrGerCausaEstresse & ","
            mvarComando = mvarComando & "slrGerCausaFadiga = " & mslrGerCausaFadiga & ","
            mvarComando = mvarComando & "slrGerNecessIntervencao = " & mslrGerNecessIntervencao & ","
            mvarComando = mvarComando & "slrGerNecessAfastamento = " & mslrGerNecessAfastamento & ","
            mvarComando = mvarComando & "slrGerCaracteristicas1 ='" & (oLib.CR_fCheckTexto(mslrGerCaracteristicas1)) & "',"
            mvarComando = mvarComando & "slrGerCaracteristicas2 ='" & (oLib.CR_fCheckTexto(mslrGerCaracteristicas2)) & "',"
            mvarComando = mvarComando & "slrGerCaracteristicas3 ='" & (oLib.CR_fCheckTexto(mslrGerCaracteristicas3)) & "',"
            mvarComando = mvarComando & "slrGerCaracteristicas4 ='" & (oLib.CR_fCheckTexto(mslrGerCaracteristicas4)) & "',"
            mvarComando = mvarComando & "slrGerCaracteristicas5 ='" & (oLib.CR_fCheckTexto(mslrGerCaracteristicas5)) & "',"
            mvarComando = mvarComando & "slrGerCaracteristicas6 ='" & (oLib.CR_fCheckTexto(mslrGerCaracteristicas6)) & "',"
            ' The Avaliado flag and the measured range follow, with the same conversions as the
            ' insert.
            mvarComando = mvarComando & "slrGerAvaliado = " & mslrGerAvaliado & ","
            mvarComando = mvarComando & "slrGerNiveisMedidosMin = " & (oLib.CR_DesformatVlr(mslrGerNiveisMedidosMin)) & ","
            mvarComando = mvarComando & "slrGerNiveisMedidosMax = " & (oLib.CR_DesformatVlr(mslrGerNiveisMedidosMax)) & ","
            mvarComando = mvarComando & "slrGerGravidade = " & mslrGerGravidade & ","
            mvarComando = mvarComando & "slrMonitBiologica = " & mslrMonitBiologica & ","

            ' Monitoring start and end also take the IsDate6 rule in the update.
            If Not VBLibrary.VB6Methods.IsDate6(mslrDtIniMonitoracao) Then
                mvarComando = mvarComando & "slrDtIniMonitoracao = NULL,"
            Else
                mvarComando = mvarComando & "slrDtIniMonitoracao = " & (oLib.CR_FormatDataEdit(mslrDtIniMonitoracao, mvarTipoBanco, "")) & ","
            End If

            If Not VBLibrary.VB6Methods.IsDate6(mslrDtFimMonitoracao) Then
                mvarComando = mvarComando & "slrDtFimMonitoracao = NULL,"
            Else
                mvarComando = mvarComando & "slrDtFimMonitoracao = " & (oLib.CR_FormatDataEdit(mslrDtFimMonitoracao, mvarTipoBanco, "")) & ","
            End If
            ' Four Short flags, each assigned bare.
            mvarComando = mvarComando & "slrGerEpiNaoUsado = " & mslrGerEpiNaoUsado & ","
            mvarComando = mvarComando & "slrGerRiscoIntESocial = " & mslrGerRiscoIntESocial & ","
            mvarComando = mvarComando & "slrGerLocalAmbiente = " & mslrGerLocalAmbiente & ","
            mvarComando = mvarComando & "slrGerCodGpsVinculada = " & mslrGerCodGpsVinculada & ","
            ' Cold fields again: Shorts bare, Doubles through CR_DesformatVlr.
            mvarComando = mvarComando & "slrFrioTrabCamFria = " & mslrFrioTrabCamFria & ","
            mvarComando = mvarComando & "slrFrioMovMerc = " & mslrFrioMovMerc & ","
            mvarComando = mvarComando & "slrFrioTempMaxExp = " & (oLib.CR_DesformatVlr(mslrFrioTempMaxExp)) & ","
            mvarComando = mvarComando & "slrFrioTempMinDesc = " & (oLib.CR_DesformatVlr(mslrFrioTempMinDesc)) & ","
            mvarComando = mvarComando & "slrGerDescrAmbiente1 ='" & (oLib.CR_fCheckTexto(mslrGerDescrAmbiente1)) & "',"
            mvarComando = mvarComando & "slrGerDescrAmbiente2 ='" & (oLib.CR_fCheckTexto(mslrGerDescrAmbiente2)) & "',"
            mvarComando = mvarComando & "slrGerDescrAmbiente3 ='" & (oLib.CR_fCheckTexto(mslrGerDescrAmbiente3)) & "',"
            mvarComando = mvarComando & "slrGerDescrAmbiente4 ='" & (oLib.CR_fCheckTexto(mslrGerDescrAmbiente4)) & "',"
            ' The three Short columns between descriptions 4 and 5.
            mvarComando = mvarComando & "slrInsalubridade = " & mslrInsalubridade & ","
            mvarComando = mvarComando & "slrPericulosidade = " & mslrPericulosidade & ","
            mvarComando = mvarComando & "slrAposEspecial = " & mslrAposEspecial & ","
            mvarComando = mvarComando & "slrGerDescrAmbiente5 ='" & (oLib.CR_fCheckTexto(mslrGerDescrAmbiente5)) & "',"
            mvarComando = mvarComando & "slrGerDescrAmbiente6 ='" & (oLib.CR_fCheckTexto(mslrGerDescrAmbiente6)) & "',"
            mvarComando = mvarComando & "slrGerDescrAmbiente7 ='" & (oLib.CR_fCheckTexto(mslrGerDescrAmbiente7)) & "',"
            mvarComando = mvarComando & "slrGerDescrAmbiente8 ='" & (oLib.CR_fCheckTexto(mslrGerDescrAmbiente8)) & "',"
            mvarComando = mvarComando & "slrGerDescrAmbiente9 ='" & (oLib.CR_fCheckTexto(mslrGerDescrAmbiente9)) & "',"
            mvarComando = mvarComando & "slrGerDescrAmbiente10 ='" & (oLib.CR_fCheckTexto(mslrGerDescrAmbiente10)) & "',"
            mvarComando = mvarComando & "slrGerDescrAmbiente11 ='" & (oLib.CR_fCheckTexto(mslrGerDescrAmbiente11)) & "',"
            mvarComando = mvarComando & "slrGerDescrAmbiente12 ='" & (oLib.CR_fCheckTexto(mslrGerDescrAmbiente12)) & "',"
            mvarComando = mvarComando & "slrGerDescrAmbiente13 ='" & (oLib.CR_fCheckTexto(mslrGerDescrAmbiente13)) & "',"
            mvarComando = mvarComando & "slrGerDescrAmbiente14 ='" & (oLib.CR_fCheckTexto(mslrGerDescrAmbiente14)) & "',"
            mvarComando = mvarComando & "slrGerDescrAmbiente15 ='" & (oLib.CR_fCheckTexto(mslrGerDescrAmbiente15)) & "',"
            mvarComando = mvarComando & "slrGerDescrAmbiente16 ='" & (oLib.CR_fCheckTexto(mslrGerDescrAmbiente16)) & "',"
            mvarComando = mvarComando & "slrGerDescrAmbiente17 ='" & (oLib.CR_fCheckTexto(mslrGerDescrAmbiente17)) & "',"
            mvarComando = mvarComando & "slrGerDescrAmbiente18 ='" & (oLib.CR_fCheckTexto(mslrGerDescrAmbiente18)) & "',"
            mvarComando = mvarComando & "slrGerDescrAmbiente19 ='" & (oLib.CR_fCheckTexto(mslrGerDescrAmbiente19)) & "',"
            mvarComando = mvarComando & "slrGerDescrAmbiente20 ='" & (oLib.CR_fCheckTexto(mslrGerDescrAmbiente20)) & "',"
            mvarComando = mvarComando & "slrGerDescrAmbiente21 ='" & (oLib.CR_fCheckTexto(mslrGerDescrAmbiente21)) & "',"
            mvarComando = mvarComando & "slrGerDescrAmbiente22 ='" & (oLib.CR_fCheckTexto(mslrGerDescrAmbiente22)) & "',"
            mvarComando = mvarComando & "slrGerDescrAmbiente23 ='" & (oLib.CR_fCheckTexto(mslrGerDescrAmbiente23)) & "',"
            mvarComando = mvarComando & "slrGerDescrAmbiente24 ='" & (oLib.CR_fCheckTexto(mslrGerDescrAmbiente24)) & "',"
            ' The last five columns keep the insert's order.
            mvarComando = mvarComando & "slrHierarquiaMedProtColetiva = " & mslrHierarquiaMedProtColetiva & ","
            mvarComando = mvarComando & "slrPrestServTercTpInscr = " & mslrPrestServTercTpInscr & ","
            ' fSqlTexto for the inscription number, as in the insert.
            mvarComando = mvarComando & "slrPrestServTercNrInscr ='" & fSqlTexto(mslrPrestServTercNrInscr) & "',"
            mvarComando = mvarComando & "slrGerLimiteTolerancia = " & (oLib.CR_DesformatVlr(mslrGerLimiteTolerancia)) & ","
            ' No trailing comma: this is the last assignment before WHERE.
            mvarComando = mvarComando & "slrGerNomeAmbiente ='" & (oLib.CR_fCheckTexto(mslrGerNomeAmbiente)) & "'"

            ' The row is found by the same seven parts BuscaChave used, with the same quoting and
            ' date formatting. The two stay in step only if both are edited together.
            mvarComando = mvarComando & " WHERE "
            mvarComando = mvarComando & " slrCodEmpresa ='" & fSqlTexto(mslrCodEmpresa) & "'"
            mvarComando = mvarComando & " AND slrNroFilial = " & mslrNroFilial
            mvarComando = mvarComando & " AND slrCodLotacao ='" & fSqlTexto(mslrCodLotacao) & "'"
            mvarComando = mvarComando & " AND slrCodCargo ='" & fSqlTexto(mslrCodCargo) & "'"
            mvarComando = mvarComando & " AND slrCodGrupoRisco = " & mslrCodGrupoRisco
            mvarComando = mvarComando & " AND slrCodRisco = " & mslrCodRisco
            ' In SQL, = never matches a NULL column, so a record whose registration date is stored
            ' as NULL cannot be reached through this WHERE clause, nor through BuscaChave or
            ' Exclui.
            mvarComando = mvarComando & " AND slrDataRegistro = " & (oLib.CR_FormatData(mslrDataRegistro, mvarTipoBanco))

        End If
        ' The count of affected rows is not read, so Retorno becomes 0 whenever the statement runs
        ' without error.
        mvarCn.Execute(mvarComando, , -1)
        ' Reached only when Execute returned without raising.
        mvarRetorno = 0

ErrorHandlerExit:
        ' Both the success path and the handler leave through here; no resource is held at this
        ' point.
        Exit Sub

ErrorHandler:
        ' The error goes to CR_TrataErros and Retorno becomes 2. The lookup flags keep their
        ' values.
        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Salva")
        ' Retorno 2 after any error while building or running the statement; mvarChaveExiste and
        ' mvarBuscaChave are unchanged.
        mvarRetorno = 2
        Resume ErrorHandlerExit

    End Sub
    ''' <summary>
    ''' Lists the company's records reported for the period from pDtDataInicial to pDtDataFinal and
    ''' loads the first one; LeProximo walks the rest. NrRegistros is filled before the list is
    ''' opened, so it is already set, possibly to 0, when Retorno is 1.
    ''' </summary>
    Public Sub MontaSet4(ByVal pEmpLotac As Object, ByVal pEmpExMed As Object, ByVal pDtDataInicial As Object, ByVal pDtDataFinal As Object)
        '-----------------------------------------------------------------------------------------
        'Retornos de erros   1-Dset Vazio
        '                    2-Erro de programação
        '-----------------------------------------------------------------------------------------
        Dim mvarComando As String = ""

        ' Both guards show a message and set Retorno 2 before anything else. The previous list, if
        ' any, stays open at its current row, so LeProximo can still continue it.
        If mvarCn Is Nothing Then
            VBLibrary.VB6Methods.MsgBox6("oSauMapRisco:Banco de Dados não informado!", MsgBoxStyle.Critical, _
                   "Método: MontaSet")
            mvarRetorno = 2
            Exit Sub
        End If

        If mvarTipoBanco = -1 Then
            VBLibrary.VB6Methods.MsgBox6("oSauMapRisco:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, _
                   "Método: MontaSet4")
            mvarRetorno = 2
            Exit Sub
        End If
        ' From here on, errors go to the handler below, which reports the SQL text built so far.
        On Error GoTo ErrorHandler

        ' The class holds one list cursor. The previous one is closed before it is replaced, and
        ' LeProximo always works on the newest list.
        If Not (mvarDset Is Nothing) Then
            ' Closing the old cursor before building the new query means a failure in the new
            ' query leaves no list at all, not the old one.
            mvarDset.Close()
            mvarDset = Nothing
        End If

        ' Only the FROM and WHERE part is built here, so the count below and the list use exactly
        ' the same filter.
        mvarComando = " FROM SAU_LOT_CARGO_RISCO, SAU_CAD_RISCO,"
        ' Tables are joined through WHERE conditions, not JOIN syntax, so all four tables and
        ' every condition below must be kept together.
        mvarComando = mvarComando & " LOTACAO,EMPRESA_DESCRITOR"
        mvarComando = mvarComando & " WHERE slrCodEmpresa ='" & fSqlTexto(mslrCodEmpresa) & "'"
        ' For this company, EMPRESA_DESCRITOR names the company code that owns the risk catalogue
        ' (dcrCodEmpExMed) and the one that owns the workplace table (dcrCodEmpLotac). These are
        ' inner joins: a record whose risk or workplace is missing from those tables never
        ' appears.
        mvarComando = mvarComando & " AND dcrCodEmpresa = slrCodEmpresa"
        ' dcrCodEmpExMed chooses which company's risk catalogue is joined.
        mvarComando = mvarComando & " AND srsCodEmpresa = dcrCodEmpExMed"
        mvarComando = mvarComando & " AND slrCodGrupoRisco = srsCodGrupoRisco"
        mvarComando = mvarComando & " AND slrCodRisco = srsCodRisco"
        mvarComando = mvarComando & " AND slrCodLotacao = lotCodLotacao"
        ' dcrCodEmpLotac chooses which company's workplace table is joined.
        mvarComando = mvarComando & " AND lotCodEmpresa = dcrCodEmpLotac"
        ' Only records whose flag is set to a value other than 1 are reported; a NULL flag is
        ' excluded explicitly.
        mvarComando = mvarComando & " AND not slrGerRiscoIntESocial is Null AND slrGerRiscoIntESocial <> 1"
        ' Risks with no agent code in SAU_CAD_RISCO are left out of the period list.
        mvarComando = mvarComando & " AND not srsCodAgente is Null"
        ' A record counts for the period when it was registered on or before the last day and was
        ' not eliminated before the first day. Registered before the period and eliminated on its
        ' first day, it is included. Eliminated the day before, it is not. Never eliminated
        ' (NULL), it is included in every period after its registration.
        mvarComando = mvarComando & " AND slrDataRegistro <= " & (oLib.CR_FormatData(pDtDataFinal, mvarTipoBanco))

        ' Example, a period from day 1 to day 30: a record registered before day 1 and eliminated
        ' on day 1 passes both tests; one eliminated on the day before day 1 fails the second; one
        ' registered after day 30 fails the first.
        mvarComando = mvarComando & " AND (slrGerDataEliminacaoRisco >=" & (oLib.CR_FormatData(pDtDataInicial, mvarTipoBanco))
        ' The OR sits inside parentheses so it cannot bypass the company, join and
        ' registration-date conditions.
        mvarComando = mvarComando & " OR slrGerDataEliminacaoRisco is Null)"

        ' ORDER BY is added only after this, since the count query cannot carry it.
        mvarDset = mvarCn.Execute("SELECT Count(*) AS NrReg" & mvarComando, , 0)
        ' A COUNT query returns one row; the EOF test only guards the read.
        If Not mvarDset.EOF Then
            ' The count is stored in an Integer; NrRegistros hands it out as a Double.
            mvarNrRegistros = (mvarDset.Fields("NrReg").Value)
        Else
            mvarNrRegistros = 0
        End If
        ' The count cursor is closed at once, and the same field is reused for the list.
        mvarDset.Close()
        mvarDset = Nothing

        ' Same FROM and WHERE text as the count, now with SELECT *, so every column of the four
        ' tables comes back and sMoveDados can read the joined ones.
        mvarComando = "SELECT * " & mvarComando
        ' Orders by risk and date first, then by branch, workplace and job, so all places exposed
        ' to the same risk come together.
        mvarComando = mvarComando & " ORDER BY slrCodGrupoRisco, slrCodRisco ASC, slrDataRegistro ASC,"
        ' Branch, workplace and job come last, so within one risk and date the places appear in
        ' code order.
        mvarComando = mvarComando & " slrNroFilial, slrCodLotacao, slrCodCargo ASC"

        ' The count and the list are two separate queries; rows saved between them can make
        ' NrRegistros differ from the rows LeProximo walks.
        mvarDset = mvarCn.Execute(mvarComando, , 0)
        If mvarDset.EOF Then
            ' An empty period gives Retorno 1 with NrRegistros, possibly 0, already set.
            mvarRetorno = 1
            GoTo ErrorHandlerExit
        Else
            ' Retorno 0 comes from sMoveDados; the list methods never set it themselves.
            Call sMoveDados()
        End If

ErrorHandlerExit:
        Exit Sub

ErrorHandler:
        ' The SQL text goes with the error so the failing statement can be seen.
        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MontaSet4 SQl.: " & mvarComando)
        ' A failure in either query lands here; NrRegistros keeps whatever it held at that moment.
        mvarRetorno = 2
        Resume ErrorHandlerExit

    End Sub
    ''' <summary>
    ''' Copies the current row of the list into the fields. Every column is read by name, including
    ''' lotDenominacao, srsDenominacao and the srs agent columns. These exist only when the query
    ''' joins SAU_CAD_RISCO and LOTACAO, so a query on SAU_LOT_CARGO_RISCO alone makes this raise
    ''' and Retorno becomes 2.
    ''' </summary>
    Private Sub sMoveDados()

        ' Any missing column or failed conversion below jumps to the handler and sets Retorno 2.
        On Error GoTo ErrorHandler

        ' With no list, or at the end of it, every field keeps its value and Retorno is 1.
        If mvarDset Is Nothing Then
            ' Reached when no list was ever opened; the fields keep the values they held.
            mvarRetorno = 1
            Exit Sub
        End If

        ' Also reached when the list is at its end; the fields keep their values.
        If mvarDset.EOF Then
            mvarRetorno = 1
            Exit Sub
        End If

        ' NULL text becomes "", NULL numbers become 0 and NULL dates become "". After loading, a
        ' stored 0 and a NULL look the same, and a later Salva writes 0 into a numeric column that
        ' held NULL.
        If IsDBNull(mvarDset.Fields("slrCodEmpresa").Value) Then
            ' Each column follows the same pattern: a NULL test, then either the empty value or a
            ' direct assignment.
            mslrCodEmpresa = ""
        Else
            ' Non-NULL values are assigned directly. With Option Strict Off the runtime converts
            ' the column value to the field's type, and a value that cannot be converted raises
            ' into the handler.
            mslrCodEmpresa = (mvarDset.Fields("slrCodEmpresa").Value)
        End If
        If IsDBNull(mvarDset.Fields("slrNroFilial").Value) Then
            mslrNroFilial = 0
        Else
            ' A branch value outside the Short range raises here, as does any Short column further
            ' down.
            mslrNroFilial = (mvarDset.Fields("slrNroFilial").Value)
        End If
        If IsDBNull(mvarDset.Fields("slrCodLotacao").Value) Then
            mslrCodLotacao = ""
        Else
            mslrCodLotacao = (mvarDset.Fields("slrCodLotacao").Value)
        End If
        If IsDBNull(mvarDset.Fields("slrCodCargo").Value) Then
            mslrCodCargo = ""
        Else
            mslrCodCargo = (mvarDset.Fields("slrCodCargo").Value)
        End If
        If IsDBNull(mvarDset.Fields("slrCodGrupoRisco").Value) Then
            mslrCodGrupoRisco = 0
        Else
            mslrCodGrupoRisco = (mvarDset.Fields("slrCodGrupoRisco").Value)
        End If
        If IsDBNull(mvarDset.Fields("slrCodRisco").Value) Then
            mslrCodRisco = 0
        Else
            mslrCodRisco = (mvarDset.Fields("slrCodRisco").Value)
        End If

        ' "" is the marker for "no date" that Salva tests when writing NULL. Keep it as the value
        ' for a NULL date.
        If IsDBNull(mvarDset.Fields("slrDataRegistro").Value) Then
            mslrDataRegistro = ""
        Else
            ' A non-NULL date is stored as the provider returns it, so DataRegistro then holds a
            ' date value rather than text.
            mslrDataRegistro = (mvarDset.Fields("slrDataRegistro").Value)
        End If
        If IsDBNull(mvarDset.Fields("slrGerTipoExposicao").Value) Then
            mslrGerTipoExposicao = 0
        Else
            mslrGerTipoExposicao = (mvarDset.Fields("slrGerTipoExposicao").Value)
        End If
        If IsDBNull(mvarDset.Fields("slrGerNiveisMedidos").Value) Then
            mslrGerNiveisMedidos = 0
        Else
            ' Doubles pass through oLib.CR_fFormataValor before they are stored; a NULL gives 0
            ' without the call.
            mslrGerNiveisMedidos = oLib.CR_fFormataValor(mvarDset.Fields("slrGerNiveisMedidos").Value)
        End If
        If IsDBNull(mvarDset.Fields("slrGerNiveisTolerados").Value) Then
            mslrGerNiveisTolerados = 0
        Else
            mslrGerNiveisTolerados = oLib.CR_fFormataValor(mvarDset.Fields("slrGerNiveisTolerados").Value)
        End If
        If IsDBNull(mvarDset.Fields("slrGerDescricaoRisco").Value) Then
            mslrGerDescricaoRisco = ""
        Else
            mslrGerDescricaoRisco = (mvarDset.Fields("slrGerDescricaoRisco").Value)
        End If
        If IsDBNull(mvarDset.Fields("slrGerCausa").Value) Then
            mslrGerCausa = ""
        Else
            mslrGerCausa = (mvarDset.Fields("slrGerCausa").Value)
        End If
        If IsDBNull(mvarDset.Fields("slrGerRiscoEliminado").Value) Then
            mslrGerRiscoEliminado = 0
        Else
            mslrGerRiscoEliminado = (mvarDset.Fields("slrGerRiscoEliminado").Value)
        End If
        If IsDBNull(mvarDset.Fields("slrGerObservacao").Value) Then
            mslrGerObservacao = ""
        Else
            mslrGerObservacao = (mvarDset.Fields("slrGerObservacao").Value)
        End If
        If IsDBNull(mvarDset.Fields("slrRuidoImpacto").Value) Then
            mslrRuidoImpacto = 0
        Else
            mslrRuidoImpacto = (mvarDset.Fields("slrRuidoImpacto").Value)
        End If
        If IsDBNull(mvarDset.Fields("slrRuidoTempoMaxExp").Value) Then
            mslrRuidoTempoMaxExp = ""
        Else
            mslrRuidoTempoMaxExp = (mvarDset.Fields("slrRuidoTempoMaxExp").Value)
        End If
        If IsDBNull(mvarDset.Fields("slrCalorDescanso").Value) Then
            mslrCalorDescanso = 0
        Else
            mslrCalorDescanso = (mvarDset.Fields("slrCalorDescanso").Value)
        End If
        If IsDBNull(mvarDset.Fields("slrCalorAtividade").Value) Then
            mslrCalorAtividade = 0
        Else
            mslrCalorAtividade = (mvarDset.Fields("slrCalorAtividade").Value)
        End If

        If IsDBNull(mvarDset.Fields("slrCalorIBUTG").Value) Then
            mslrCalorIBUTG = 0
        Else
            mslrCalorIBUTG = oLib.CR_fFormataValor(mvarDset.Fields("slrCalorIBUTG").Value)
        End If

        If IsDBNull(mvarDset.Fields("slrCalorTG").Value) Then
            mslrCalorTG = 0
        Else
            mslrCalorTG = oLib.CR_fFormataValor(mvarDset.Fields("slrCalorTG").Value)
        End If

        If IsDBNull(mvarDset.Fields("slrCalorTU").Value) Then
            mslrCalorTU = 0
        Else
            mslrCalorTU = oLib.CR_fFormataValor(mvarDset.Fields("slrCalorTU").Value)
        End If

        If IsDBNull(mvarDset.Fields("slrQuimicoPPM").Value) Then
            mslrQuimicoPPM = 0
        Else
            mslrQuimicoPPM = oLib.CR_fFormataValor(mvarDset.Fields("slrQuimicoPPM").Value)
        End If
        If IsDBNull(mvarDset.Fields("slrQuimicoMgm").Value) Then
            mslrQuimicoMgm = 0
        Else
            mslrQuimicoMgm = oLib.CR_fFormataValor(mvarDset.Fields("slrQuimicoMgm").Value)
        End If
        If IsDBNull(mvarDset.Fields("slrAcidPotencial").Value) Then
            mslrAcidPotencial = 0
        Else
            mslrAcidPotencial = (mvarDset.Fields("slrAcidPotencial").Value)
        End If
        ' lotDenominacao comes from LOTACAO and is present only because every list query joins
        ' that table.
        If IsDBNull(mvarDset.Fields("lotDenominacao").Value) Then
            mslrLDenominacao = ""
        Else
            mslrLDenominacao = (mvarDset.Fields("lotDenominacao").Value)
        End If
        ' srsDenominacao comes from the SAU_CAD_RISCO row joined by group and risk.
        If IsDBNull(mvarDset.Fields("srsDenominacao").Value) Then
            mslrDenomRisco = ""
        Else
            mslrDenomRisco = (mvarDset.Fields("srsDenominacao").Value)
        End If
        ' A NULL elimination date becomes "", which the insert saves back as NULL and the update,
        ' through IsDate6, also saves as NULL.
        If IsDBNull(mvarDset.Fields("slrGerDataEliminacaoRisco").Value) Then
            mslrGerDataEliminacaoRisco = ""
        Else
            mslrGerDataEliminacaoRisco = (mvarDset.Fields("slrGerDataEliminacaoRisco").Value)
        End If

        If IsDBNull(mvarDset.Fields("slrGerProtecaoEpiEpc").Value) Then
            mslrGerProtecaoEpiEpc = 0
        Else
            mslrGerProtecaoEpiEpc = (mvarDset.Fields("slrGerProtecaoEpiEpc").Value)
        End If
        If IsDBNull(mvarDset.Fields("slrGerIntensConcentracao").Value) Then
            mslrGerIntensConcentracao = ""
        Else
            mslrGerIntensConcentracao = (mvarDset.Fields("slrGerIntensConcentracao").Value)
        End If
        If IsDBNull(mvarDset.Fields("slrGerTecnicaUtilizada").Value) Then
            mslrGerTecnicaUtilizada = ""
        Else
            mslrGerTecnicaUtilizada = (mvarDset.Fields("slrGerTecnicaUtilizada").Value)
        End If
        If IsDBNull(mvarDset.Fields("slrGerRiscoIntPPP").Value) Then
            mslrGerRiscoIntPPP = 0
        Else
            mslrGerRiscoIntPPP = (mvarDset.Fields("slrGerRiscoIntPPP").Value)
        End If
        If IsDBNull(mvarDset.Fields("slrQuimicoSubsAtiva").Value) Then
            mslrQuimicoSubsAtiva = ""
        Else
            mslrQuimicoSubsAtiva = (mvarDset.Fields("slrQuimicoSubsAtiva").Value)
        End If

        If IsDBNull(mvarDset.Fields("slrGerDescricaoRisco1").Value) Then
            mslrGerDescricaoRisco1 = ""
        Else
            mslrGerDescricaoRisco1 = (mvarDset.Fields("slrGerDescricaoRisco1").Value)
        End If
        If IsDBNull(mvarDset.Fields("slrGerDescricaoRisco2").Value) Then
            mslrGerDescricaoRisco2 = ""
        Else
            mslrGerDescricaoRisco2 = (mvarDset.Fields("slrGerDescricaoRisco2").Value)
        End If
        If IsDBNull(mvarDset.Fields("slrGerDescricaoRisco3").Value) Then
            mslrGerDescricaoRisco3 = ""
        Else
            mslrGerDescricaoRisco3 = (mvarDset.Fields("slrGerDescricaoRisco3").Value)
        End If
        If IsDBNull(mvarDset.Fields("slrGerDescricaoRisco4").Value) Then
            mslrGerDescricaoRisco4 = ""
        Else
            mslrGerDescricaoRisco4 = (mvarDset.Fields("slrGerDescricaoRisco4").Value)
        End If
        If IsDBNull(mvarDset.Fields("slrGerDescricaoRisco5").Value) Then
            mslrGerDescricaoRisco5 = ""
        Else
            mslrGerDescricaoRisco5 = (mvarDset.Fields("slrGerDescricaoRisco5").Value)
        End If

        If IsDBNull(mvarDset.Fields("slrGerCausa1").Value) Then
            mslrGerCausa1 = ""
        Else
            mslrGerCausa1 = (mvarDset.Fields("slrGerCausa1").Value)
        End If
        If IsDBNull(mvarDset.Fields("slrGerCausa2").Value) Then
            mslrGerCausa2 = ""
        Else
            mslrGerCausa2 = (mvarDset.Fields("slrGerCausa2").Value)
        End If
        If IsDBNull(mvarDset.Fields("slrGerCausa3").Value) Then
            mslrGerCausa3 = ""
        Else
            mslrGerCausa3 = (mvarDset.Fields("slrGerCausa3").Value)
        End If
        If IsDBNull(mvarDset.Fields("slrGerCausa4").Value) Then
            mslrGerCausa4 = ""
        Else
            mslrGerCausa4 = (mvarDset.Fields("slrGerCausa4").Value)
        End If
        If IsDBNull(mvarDset.Fields("slrGerCausa5").Value) Then
            mslrGerCausa5 = ""
        Else
            mslrGerCausa5 = (mvarDset.Fields("slrGerCausa5").Value)
        End If

        If IsDBNull(mvarDset.Fields("slrGerObservacao1").Value) Then
            mslrGerObservacao1 = ""
        Else
            mslrGerObservacao1 = (mvarDset.Fields("slrGerObservacao1").Value)
        End If
        If IsDBNull(mvarDset.Fields("slrGerObservacao2").Value) Then
            mslrGerObservacao2 = ""
        Else
            mslrGerObservacao2 = (mvarDset.Fields("slrGerObservacao2").Value)
        End If
        If IsDBNull(mvarDset.Fields("slrGerObservacao3").Value) Then
            mslrGerObservacao3 = ""
        Else
            mslrGerObservacao3 = (mvarDset.Fields("slrGerObservacao3").Value)
        End If
        If IsDBNull(mvarDset.Fields("slrGerObservacao4").Value) Then
            mslrGerObservacao4 = ""
        Else
            mslrGerObservacao4 = (mvarDset.Fields("slrGerObservacao4").Value)
        End If
        If IsDBNull(mvarDset.Fields("slrGerObservacao5").Value) Then
            mslrGerObservacao5 = ""
        Else
            mslrGerObservacao5 = (mvarDset.Fields("slrGerObservacao5").Value)
        End If

        If IsDBNull(mvarDset.Fields("slrGerRiscoIntASO").Value) Then
            mslrGerRiscoIntASO = 0
        Else
            mslrGerRiscoIntASO = (mvarDset.Fields("slrGerRiscoIntASO").Value)
        End If
        If IsDBNull(mvarDset.Fields("slrRadDenominacao").Value) Then
            mslrRadDenominacao = ""
        Else
            mslrRadDenominacao = (mvarDset.Fields("slrRadDenominacao").Value)
        End If
        If IsDBNull(mvarDset.Fields("slrRadTipo").Value) Then
            mslrRadTipo = 0
        Else
            mslrRadTipo = (mvarDset.Fields("slrRadTipo").Value)
        End If
        If IsDBNull(mvarDset.Fields("slrPressaoTempoExp").Value) Then
            mslrPressaoTempoExp = ""
        Else
            mslrPressaoTempoExp = (mvarDset.Fields("slrPressaoTempoExp").Value)
        End If
        If IsDBNull(mvarDset.Fields("slrGerCausaEstresse").Value) Then
            mslrGerCausaEstresse = 0
        Else
            mslrGerCausaEstresse = (mvarDset.Fields("slrGerCausaEstresse").Value)
        End If
        If IsDBNull(mvarDset.Fields("slrGerCausaFadiga").Value) Then
            mslrGerCausaFadiga = 0
        Else
            mslrGerCausaFadiga = (mvarDset.Fields("slrGerCausaFadiga").Value)
        End If
        If IsDBNull(mvarDset.Fields("slrGerNecessIntervencao").Value) Then
            mslrGerNecessIntervencao = 0
        Else
            mslrGerNecessIntervencao = (mvarDset.Fields("slrGerNecessIntervencao").Value)
        End If
        If IsDBNull(mvarDset.Fields("slrGerNecessAfastamento").Value) Then
            mslrGerNecessAfastamento = 0
        Else
            mslrGerNecessAfastamento = (mvarDset.Fields("slrGerNecessAfastamento").Value)
        End If
        If IsDBNull(mvarDset.Fields("slrGerCaracteristicas1").Value) Then
            mslrGerCaracteristicas1 = ""
        Else
            mslrGerCaracteristicas1 = (mvarDset.Fields("slrGerCaracteristicas1").Value)
        End If
        If IsDBNull(mvarDset.Fields("slrGerCaracteristicas2").Value) Then
            mslrGerCaracteristicas2 = ""
        Else
            mslrGerCaracteristicas2 = (mvarDset.Fields("slrGerCaracteristicas2").Value)
        End If
        If IsDBNull(mvarDset.Fields("slrGerCaracteristicas3").Value) Then
            mslrGerCaracteristicas3 = ""
        Else
            mslrGerCaracteristicas3 = (mvarDset.Fields("slrGerCaracteristicas3").Value)
        End If
        If IsDBNull(mvarDset.Fields("slrGerCaracteristicas4").Value) Then
            mslrGerCaracteristicas4 = ""
        Else
            mslrGerCaracteristicas4 = (mvarDset.Fields("slrGerCaracteristicas4").Value)
        End If
        If IsDBNull(mvarDset.Fields("slrGerCaracteristicas5").Value) Then
            mslrGerCaracteristicas5 = ""
        Else
            mslrGerCaracteristicas5 = (mvarDset.Fields("slrGerCaracteristicas5").Value)
        End If
        If IsDBNull(mvarDset.Fields("slrGerCaracteristicas6").Value) Then
            mslrGerCaracteristicas6 = ""
        Else
            mslrGerCaracteristicas6 = (mvarDset.Fields("slrGerCaracteristicas6").Value)
        End If
        If IsDBNull(mvarDset.Fields("slrGerAvaliado").Value) Then
            mslrGerAvaliado = 0
        Else
            mslrGerAvaliado = (mvarDset.Fields("slrGerAvaliado").Value)
        End If
        If IsDBNull(mvarDset.Fields("slrGerNiveisMedidosMin").Value) Then
            mslrGerNiveisMedidosMin = 0
        Else
            mslrGerNiveisMedidosMin = oLib.CR_fFormataValor(mvarDset.Fields("slrGerNiveisMedidosMin").Value)
        End If
        If IsDBNull(mvarDset.Fields("slrGerNiveisMedidosMax").Value) Then
            mslrGerNiveisMedidosMax = 0
        Else
            mslrGerNiveisMedidosMax = oLib.CR_fFormataValor(mvarDset.Fields("slrGerNiveisMedidosMax").Value)
        End If
        If IsDBNull(mvarDset.Fields("slrGerGravidade").Value) Then
            mslrGerGravidade = 0
        Else
            mslrGerGravidade = (mvarDset.Fields("slrGerGravidade").Value)
        End If
        ' srsCodAgente from the risk catalogue; in a MontaSet4 list this column is never NULL.
        If IsDBNull(mvarDset.Fields("srsCodAgente").Value) Then
            msrsCodAgente = ""
        Else
            msrsCodAgente = (mvarDset.Fields("srsCodAgente").Value)
        End If
        If IsDBNull(mvarDset.Fields("slrMonitBiologica").Value) Then
            mslrMonitBiologica = 0
        Else
            mslrMonitBiologica = (mvarDset.Fields("slrMonitBiologica").Value)
        End If
        If IsDBNull(mvarDset.Fields("slrDtIniMonitoracao").Value) Then
            mslrDtIniMonitoracao = ""
        Else
            mslrDtIniMonitoracao = (mvarDset.Fields("slrDtIniMonitoracao").Value)
        End If
        If IsDBNull(mvarDset.Fields("slrDtFimMonitoracao").Value) Then
            mslrDtFimMonitoracao = ""
        Else
            mslrDtFimMonitoracao = (mvarDset.Fields("slrDtFimMonitoracao").Value)
        End If
        If IsDBNull(mvarDset.Fields("slrGerEpiNaoUsado").Value) Then
            mslrGerEpiNaoUsado = 0
        Else
            mslrGerEpiNaoUsado = (mvarDset.Fields("slrGerEpiNaoUsado").Value)
        End If
        ' In rows from MontaSet4 this is never NULL and never 1, because the period query filters
        ' those out.
        If IsDBNull(mvarDset.Fields("slrGerRiscoIntESocial").Value) Then
            mslrGerRiscoIntESocial = 0
        Else
            mslrGerRiscoIntESocial = (mvarDset.Fields("slrGerRiscoIntESocial").Value)
        End If
        If IsDBNull(mvarDset.Fields("slrGerLocalAmbiente").Value) Then
            mslrGerLocalAmbiente = 0
        Else
            mslrGerLocalAmbiente = (mvarDset.Fields("slrGerLocalAmbiente").Value)
        End If
        If IsDBNull(mvarDset.Fields("slrGerCodGpsVinculada").Value) Then
            mslrGerCodGpsVinculada = 0
        Else
            mslrGerCodGpsVinculada = (mvarDset.Fields("slrGerCodGpsVinculada").Value)
        End If
        ' The column srsCodAgenteInsPerPen feeds CodAgenteInsPer.
        If IsDBNull(mvarDset.Fields("srsCodAgenteInsPerPen").Value) Then
            msrsCodAgenteInsPer = ""
        Else
            msrsCodAgenteInsPer = (mvarDset.Fields("srsCodAgenteInsPerPen").Value)
        End If
        ' srsCodAgenteAposEsp feeds CodAgenteApEsp.
        If IsDBNull(mvarDset.Fields("srsCodAgenteAposEsp").Value) Then
            msrsCodAgenteApEsp = ""
        Else
            msrsCodAgenteApEsp = (mvarDset.Fields("srsCodAgenteAposEsp").Value)
        End If

        ' srsTipoAgente feeds the read-only TipoAgente.
        If IsDBNull(mvarDset.Fields("srsTipoAgente").Value) Then
            msrsTipoAgente = 0
        Else
            msrsTipoAgente = (mvarDset.Fields("srsTipoAgente").Value)
        End If

        '------------------------------------------------------------------------------
        'campos Frio
        '------------------------------------------------------------------------------

        If IsDBNull(mvarDset.Fields("slrFrioTrabCamFria").Value) Then
            mslrFrioTrabCamFria = 0
        Else
            mslrFrioTrabCamFria = (mvarDset.Fields("slrFrioTrabCamFria").Value)
        End If
        If IsDBNull(mvarDset.Fields("slrFrioMovMerc").Value) Then
            mslrFrioMovMerc = 0
        Else
            mslrFrioMovMerc = (mvarDset.Fields("slrFrioMovMerc").Value)
        End If
        ' The cold-exposure Doubles use CR_fFormataValor, like the other measurements.
        If IsDBNull(mvarDset.Fields("slrFrioTempMaxExp").Value) Then
            mslrFrioTempMaxExp = 0
        Else
            mslrFrioTempMaxExp = oLib.CR_fFormataValor(mvarDset.Fields("slrFrioTempMaxExp").Value)
        End If
        If IsDBNull(mvarDset.Fields("slrFrioTempMinDesc").Value) Then
            mslrFrioTempMinDesc = 0
        Else
            mslrFrioTempMinDesc = oLib.CR_fFormataValor(mvarDset.Fields("slrFrioTempMinDesc").Value)
        End If

        ' Environment descriptions 1 to 4 are read before the three Short columns, in the same
        ' order as the insert; 5 to 24 follow them.
        If IsDBNull(mvarDset.Fields("slrGerDescrAmbiente1").Value) Then
            mslrGerDescrAmbiente1 = ""
        Else
            mslrGerDescrAmbiente1 = (mvarDset.Fields("slrGerDescrAmbiente1").Value)
        End If
        If IsDBNull(mvarDset.Fields("slrGerDescrAmbiente2").Value) Then
            mslrGerDescrAmbiente2 = ""
        Else
            mslrGerDescrAmbiente2 = (mvarDset.Fields("slrGerDescrAmbiente2").Value)
        End If
        If IsDBNull(mvarDset.Fields("slrGerDescrAmbiente3").Value) Then
            mslrGerDescrAmbiente3 = ""
        Else
            mslrGerDescrAmbiente3 = (mvarDset.Fields("slrGerDescrAmbiente3").Value)
        End If
        If IsDBNull(mvarDset.Fields("slrGerDescrAmbiente4").Value) Then
            mslrGerDescrAmbiente4 = ""
        Else
            mslrGerDescrAmbiente4 = (mvarDset.Fields("slrGerDescrAmbiente4").Value)
        End If

        ' The three Short columns that sit between descriptions 4 and 5.
        If IsDBNull(mvarDset.Fields("slrInsalubridade").Value) Then
            mslrInsalubridade = 0
        Else
            mslrInsalubridade = (mvarDset.Fields("slrInsalubridade").Value)
        End If
        If IsDBNull(mvarDset.Fields("slrPericulosidade").Value) Then
            mslrPericulosidade = 0
        Else
            mslrPericulosidade = (mvarDset.Fields("slrPericulosidade").Value)
        End If
        If IsDBNull(mvarDset.Fields("slrAposEspecial").Value) Then
            mslrAposEspecial = 0
        Else
            mslrAposEspecial = (mvarDset.Fields("slrAposEspecial").Value)
        End If
        If IsDBNull(mvarDset.Fields("slrGerDescrAmbiente5").Value) Then
            mslrGerDescrAmbiente5 = ""
        Else
            mslrGerDescrAmbiente5 = (mvarDset.Fields("slrGerDescrAmbiente5").Value)
        End If
        If IsDBNull(mvarDset.Fields("slrGerDescrAmbiente6").Value) Then
            mslrGerDescrAmbiente6 = ""
        Else
            mslrGerDescrAmbiente6 = (mvarDset.Fields("slrGerDescrAmbiente6").Value)
        End If
        If IsDBNull(mvarDset.Fields("slrGerDescrAmbiente7").Value) Then
            mslrGerDescrAmbiente7 = ""
        Else
            mslrGerDescrAmbiente7 = (mvarDset.Fields("slrGerDescrAmbiente7").Value)
        End If
        If IsDBNull(mvarDset.Fields("slrGerDescrAmbiente8").Value) Then
            mslrGerDescrAmbiente8 = ""
        Else
            mslrGerDescrAmbiente8 = (mvarDset.Fields("slrGerDescrAmbiente8").Value)
        End If
        If IsDBNull(mvarDset.Fields("slrGerDescrAmbiente9").Value) Then
            mslrGerDescrAmbiente9 = ""
        Else
            mslrGerDescrAmbiente9 = (mvarDset.Fields("slrGerDescrAmbiente9").Value)
        End If
        If IsDBNull(mvarDset.Fields("slrGerDescrAmbiente10").Value) Then
            mslrGerDescrAmbiente10 = ""
        Else
            mslrGerDescrAmbiente10 = (mvarDset.Fields("slrGerDescrAmbiente10").Value)
        End If
        If IsDBNull(mvarDset.Fields("slrGerDescrAmbiente11").Value) Then
            mslrGerDescrAmbiente11 = ""
        Else
            mslrGerDescrAmbiente11 = (mvarDset.Fields("slrGerDescrAmbiente11").Value)
        End If
        If IsDBNull(mvarDset.Fields("slrGerDescrAmbiente12").Value) Then
            mslrGerDescrAmbiente12 = ""
        Else
            mslrGerDescrAmbiente12 = (mvarDset.Fields("slrGerDescrAmbiente12").Value)
        End If
        If IsDBNull(mvarDset.Fields("slrGerDescrAmbiente13").Value) Then
            mslrGerDescrAmbiente13 = ""
        Else
            mslrGerDescrAmbiente13 = (mvarDset.Fields("slrGerDescrAmbiente13").Value)
        End If
        If IsDBNull(mvarDset.Fields("slrGerDescrAmbiente14").Value) Then
            mslrGerDescrAmbiente14 = ""
        Else
            mslrGerDescrAmbiente14 = (mvarDset.Fields("slrGerDescrAmbiente14").Value)
        End If
        If IsDBNull(mvarDset.Fields("slrGerDescrAmbiente15").Value) Then
            mslrGerDescrAmbiente15 = ""
        Else
            mslrGerDescrAmbiente15 = (mvarDset.Fields("slrGerDescrAmbiente15").Value)
        End If
        If IsDBNull(mvarDset.Fields("slrGerDescrAmbiente16").Value) Then
            mslrGerDescrAmbiente16 = ""
        Else
            mslrGerDescrAmbiente16 = (mvarDset.Fields("slrGerDescrAmbiente16").Value)
        End If
        If IsDBNull(mvarDset.Fields("slrGerDescrAmbiente17").Value) Then
            mslrGerDescrAmbiente17 = ""
        Else
            mslrGerDescrAmbiente17 = (mvarDset.Fields("slrGerDescrAmbiente17").Value)
        End If
        If IsDBNull(mvarDset.Fields("slrGerDescrAmbiente18").Value) Then
            mslrGerDescrAmbiente18 = ""
        Else
            mslrGerDescrAmbiente18 = (mvarDset.Fields("slrGerDescrAmbiente18").Value)
        End If
        If IsDBNull(mvarDset.Fields("slrGerDescrAmbiente19").Value) Then
            mslrGerDescrAmbiente19 = ""
        Else
            mslrGerDescrAmbiente19 = (mvarDset.Fields("slrGerDescrAmbiente19").Value)
        End If
        If IsDBNull(mvarDset.Fields("slrGerDescrAmbiente20").Value) Then
            mslrGerDescrAmbiente20 = ""
        Else
            mslrGerDescrAmbiente20 = (mvarDset.Fields("slrGerDescrAmbiente20").Value)
        End If
        If IsDBNull(mvarDset.Fields("slrGerDescrAmbiente21").Value) Then
            mslrGerDescrAmbiente21 = ""
        Else
            mslrGerDescrAmbiente21 = (mvarDset.Fields("slrGerDescrAmbiente21").Value)
        End If
        If IsDBNull(mvarDset.Fields("slrGerDescrAmbiente22").Value) Then
            mslrGerDescrAmbiente22 = ""
        Else
            mslrGerDescrAmbiente22 = (mvarDset.Fields("slrGerDescrAmbiente22").Value)
        End If
        If IsDBNull(mvarDset.Fields("slrGerDescrAmbiente23").Value) Then
            mslrGerDescrAmbiente23 = ""
        Else
            mslrGerDescrAmbiente23 = (mvarDset.Fields("slrGerDescrAmbiente23").Value)
        End If
        If IsDBNull(mvarDset.Fields("slrGerDescrAmbiente24").Value) Then
            mslrGerDescrAmbiente24 = ""
        Else
            mslrGerDescrAmbiente24 = (mvarDset.Fields("slrGerDescrAmbiente24").Value)
        End If

        ' The last five columns, read in the same order in which the insert writes them.
        If IsDBNull(mvarDset.Fields("slrHierarquiaMedProtColetiva").Value) Then
            mslrHierarquiaMedProtColetiva = 0
        Else
            mslrHierarquiaMedProtColetiva = (mvarDset.Fields("slrHierarquiaMedProtColetiva").Value)
        End If

        If IsDBNull(mvarDset.Fields("slrPrestServTercTpInscr").Value) Then
            mslrPrestServTercTpInscr = 0
        Else
            mslrPrestServTercTpInscr = (mvarDset.Fields("slrPrestServTercTpInscr").Value)
        End If

        ' Read into the single field behind both PrestServTercNrInscr and slrPrestServTercNrInscr.
        If IsDBNull(mvarDset.Fields("slrPrestServTercNrInscr").Value) Then
            mslrPrestServTercNrInscr = ""
        Else
            mslrPrestServTercNrInscr = (mvarDset.Fields("slrPrestServTercNrInscr").Value)
        End If

        ' The tolerance limit is a Double and takes the CR_fFormataValor conversion.
        If IsDBNull(mvarDset.Fields("slrGerLimiteTolerancia").Value) Then
            mslrGerLimiteTolerancia = 0
        Else
            mslrGerLimiteTolerancia = oLib.CR_fFormataValor(mvarDset.Fields("slrGerLimiteTolerancia").Value)
        End If

        ' GerNomeAmbiente is the last column read; reaching the line after this one means the
        ' whole row was copied.
        If IsDBNull(mvarDset.Fields("slrGerNomeAmbiente").Value) Then
            mslrGerNomeAmbiente = ""
        Else
            mslrGerNomeAmbiente = (mvarDset.Fields("slrGerNomeAmbiente").Value)
        End If

        ' Retorno is 0 only if every column was read. If an error stops the copy partway, fields
        ' before the failing column hold the new row and the rest still hold the previous one.
        mvarRetorno = 0

' The success path and the handler both leave through here.
ErrorHandlerExit:
        Exit Sub

ErrorHandler:
        ' The cursor stays on the row that failed; a following LeProximo moves on past it.
        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MoveDados")
        mvarRetorno = 2
        Resume ErrorHandlerExit

    End Sub
    ''' <summary>
    ''' Deletes the record by its full key, then the SAU_LOT_CARGO_RISCO_EQUIP rows that carry the
    ''' same key. The two deletes are separate statements. If the second raises, the first has
    ''' already run and Retorno is 2.
    ''' </summary>
    Public Sub Exclui()
        ' SQL text, reused for the two DELETE statements in turn.
        Dim mvarComando As String = ""

        ' An error in either delete jumps to the handler; nothing is rolled back.
        On Error GoTo ErrorHandler

        ' No lookup flag is checked or changed. After Exclui, mvarChaveExiste may still say the
        ' row exists, so a later Salva(1) answers 15 unless BuscaChave runs again.
        mvarComando = "DELETE FROM SAU_LOT_CARGO_RISCO"
        mvarComando = mvarComando & " WHERE "
        mvarComando = mvarComando & " slrCodEmpresa ='" & fSqlTexto(mslrCodEmpresa) & "'"
        mvarComando = mvarComando & " AND slrNroFilial = " & mslrNroFilial
        mvarComando = mvarComando & " AND slrCodLotacao ='" & fSqlTexto(mslrCodLotacao) & "'"
        mvarComando = mvarComando & " AND slrCodCargo = '" & fSqlTexto(mslrCodCargo) & "'"
        mvarComando = mvarComando & " AND slrCodGrupoRisco = " & mslrCodGrupoRisco
        mvarComando = mvarComando & " AND slrCodRisco = " & mslrCodRisco
        ' Same key and date formatting as BuscaChave and the update in Salva.
        mvarComando = mvarComando & " AND slrDataRegistro = " & (oLib.CR_FormatData(mslrDataRegistro, mvarTipoBanco))
        ' The count of affected rows is not read; deleting a key that does not exist still ends
        ' with Retorno 0.
        mvarCn.Execute(mvarComando, , -1)

        'Exclusao dos equipamentos
        mvarComando = "DELETE FROM SAU_LOT_CARGO_RISCO_EQUIP"
        ' The equipment rows are removed second, so the main record is already gone if this
        ' statement fails.
        mvarComando = mvarComando & " WHERE "
        ' The equipment table uses the sre prefix but the same seven key parts, in the same order.
        mvarComando = mvarComando & " sreCodEmpresa ='" & fSqlTexto(mslrCodEmpresa) & "'"
        ' Numeric key parts go in bare here as in the main delete.
        mvarComando = mvarComando & " AND sreNroFilial = " & mslrNroFilial
        mvarComando = mvarComando & " AND sreCodLotacao ='" & fSqlTexto(mslrCodLotacao) & "'"
        mvarComando = mvarComando & " AND sreCodCargo = '" & fSqlTexto(mslrCodCargo) & "'"
        mvarComando = mvarComando & " AND sreCodGrupoRisco = " & mslrCodGrupoRisco
        mvarComando = mvarComando & " AND sreCodRisco = " & mslrCodRisco
        mvarComando = mvarComando & " AND sreDataRegistro = " & (oLib.CR_FormatData(mslrDataRegistro, mvarTipoBanco))
        ' Runs even when the first delete removed nothing, so equipment rows left for a missing
        ' record are also cleared.
        mvarCn.Execute(mvarComando, , -1)

        ' Reached only if both deletes ran without error.
        mvarRetorno = 0

ErrorHandlerExit:
        Exit Sub

ErrorHandler:
        ' Retorno 2 after a failure in either statement; the caller cannot tell from Retorno which
        ' one failed.
        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Exclui")
        mvarRetorno = 2
        Resume ErrorHandlerExit

    End Sub
    ''' <summary>
    ''' Moves the list opened by the last MontaSet call to its next row and loads it. Callers loop
    ''' while Retorno is 0; 1 means the end was reached.
    ''' </summary>
    Public Sub LeProximo()
        '-----------------------------------------------------------------------------------------
        'Retornos de erros   1-Dset Vazio
        '                    2-Erro de programação
        '-----------------------------------------------------------------------------------------
        'habilita tratamento erro
        On Error Resume Next

        ' With no list ever opened, this returns 1 at once.
        If mvarDset Is Nothing Then
            mvarRetorno = 1
            Exit Sub
        End If

        ' With Resume Next, a failing MoveNext does not stop the method. sMoveDados has its own
        ' handler and sets Retorno 2 on a read error.
        mvarDset.MoveNext()

        ' Worked example: a list of 3 rows. The MontaSet call loads row 1, two LeProximo calls
        ' load rows 2 and 3, and the third call finds EOF and sets Retorno 1.
        If mvarDset.EOF Then
            mvarRetorno = 1
            Exit Sub
        Else
            ' sMoveDados sets Retorno 0 on a full read or 2 on a read error, which ends a caller's
            ' loop on the 0 test.
            Call sMoveDados()
        End If

ErrorHandlerExit:
        Exit Sub

    End Sub
    ''' <summary>
    ''' Empty; New calls it last, after all fields are set.
    ''' </summary>
    Private Sub Class_Initialize_VB6()

    End Sub
    ''' <summary>
    ''' Called from Dispose. Errors are ignored so a recordset already closed elsewhere cannot stop
    ''' the cleanup.
    ''' </summary>
    Private Sub Class_Terminate_VB6()
        '---------------------------------------------------------------------------------------
        'O Terminate e' executado automaticamente quando se torna nulo:
        '---------------------------------------------------------------------------------------
        'Destroi dset
        On Error Resume Next
        ' Only the recordset is closed. The connection came in through BD and stays open for the
        ' caller. Setting the field to Nothing makes a second call harmless.
        If Not (mvarDset Is Nothing) Then mvarDset.Close()
        ' Setting the field to Nothing lets LeProximo, afterwards, answer 1 instead of using a
        ' closed cursor.
        mvarDset = Nothing
        Exit Sub
    End Sub
    ''' <summary>
    ''' Opens a list from SAU_LOT_CARGO_RISCO joined to the risk catalogue, the workplaces and the
    ''' company descriptor, then loads the first row. What it returns depends on TotalSet,
    ''' ExclExRsc, HablLotSql and OrdemSet, all set beforehand.
    ''' </summary>
    Public Sub MontaSet(ByVal pEmpLotac As Object, ByVal pEmpExMed As Object)
        '-----------------------------------------------------------------------------------------
        'Retornos de erros   2-Bco de Dados nao informado
        '-----------------------------------------------------------------------------------------
        Dim mvarComando As String = ""

        ' Both guards show a message and set Retorno 2 before any query runs, and the previous
        ' list stays open.
        If mvarCn Is Nothing Then
            VBLibrary.VB6Methods.MsgBox6("oSauMapRisco:Banco de Dados não informado!", MsgBoxStyle.Critical, _
                   "Método: MontaSet")
            mvarRetorno = 2
            Exit Sub
        End If

        If mvarTipoBanco = -1 Then
            VBLibrary.VB6Methods.MsgBox6("oSauMapRisco:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, _
                   "Método: MontaSet")
            mvarRetorno = 2
            Exit Sub
        End If

        On Error GoTo ErrorHandler

        ' The previous list is closed only after both guards have passed.
        If Not (mvarDset Is Nothing) Then
            mvarDset.Close()
            mvarDset = Nothing
        End If

        ' OrdemSet 9 adds CES_CARGO so the list can be sorted by job name. As an inner join it
        ' also drops records whose job is not in CES_CARGO for dcrCodEmpCargo.
        If mvarOrdemSet = 9 Then
            ' The five-table form is used only with OrdemSet 9; the condition block below adds the
            ' matching join conditions.
            mvarComando = "SELECT * FROM SAU_LOT_CARGO_RISCO, SAU_CAD_RISCO,LOTACAO,EMPRESA_DESCRITOR, CES_CARGO"
        Else
            mvarComando = "SELECT * FROM SAU_LOT_CARGO_RISCO, SAU_CAD_RISCO,LOTACAO,EMPRESA_DESCRITOR"
        End If

        ' The WHERE keyword is always followed by the company condition, so every later condition
        ' starts with AND.
        mvarComando = mvarComando & " WHERE "
        ' These join conditions are the same in MontaSet, MontaSetCompl, MontaSet2 and MontaSet3;
        ' a change to one should be repeated in the others.
        mvarComando = mvarComando & " slrCodEmpresa ='" & fSqlTexto(mslrCodEmpresa) & "'"
        mvarComando = mvarComando & " AND dcrCodEmpresa = slrCodEmpresa"
        mvarComando = mvarComando & " AND srsCodEmpresa = dcrCodEmpExMed"
        mvarComando = mvarComando & " AND slrCodGrupoRisco = srsCodGrupoRisco"
        mvarComando = mvarComando & " AND slrCodRisco = srsCodRisco"
        mvarComando = mvarComando & " AND slrCodLotacao = lotCodLotacao"
        mvarComando = mvarComando & " AND lotCodEmpresa = dcrCodEmpLotac"
        ' dcrCodEmpCargo chooses which company's job table is joined, the same way dcrCodEmpLotac
        ' does for workplaces.
        If mvarOrdemSet = 9 Then
            mvarComando = mvarComando & " AND slrCodCargo = CES_CARGO.CodCargo"
            mvarComando = mvarComando & " AND CES_CARGO.CodEmpresa = dcrCodEmpCargo"
        End If
        ' Narrowed mode covers one branch, workplace and job. With ExclExRsc 0 it goes down to the
        ' full key, so at most the single record is loaded and no ORDER BY is added. Otherwise
        ' every risk of that job comes, newest registration first within each risk.
        If Not mvarTotalSet Then
            ' Branch, workplace and job are matched exactly here, even when empty; an empty code
            ' matches only rows stored with an empty code.
            mvarComando = mvarComando & " AND slrNroFilial = " & mslrNroFilial
            mvarComando = mvarComando & " AND slrCodLotacao ='" & fSqlTexto(mslrCodLotacao) & "'"
            mvarComando = mvarComando & " AND slrCodCargo ='" & fSqlTexto(mslrCodCargo) & "'"
            ' Example: TotalSet False and ExclExRsc 0 with a full key give at most the row
            ' BuscaChave checks, and only if its risk and workplace exist in the joined tables.
            If mvarExclExRsc = 0 Then
                mvarComando = mvarComando & " AND slrCodGrupoRisco = " & mslrCodGrupoRisco
                mvarComando = mvarComando & " AND slrCodRisco = " & mslrCodRisco
                ' The date literal uses CR_FormatData, as in BuscaChave, so both find the same
                ' row.
                mvarComando = mvarComando & " AND slrDataRegistro = " & (oLib.CR_FormatData(mslrDataRegistro, mvarTipoBanco))
            Else
                ' ORDER BY is appended as the last part. Any filter added later in this method
                ' must come before this branch.
                mvarComando = mvarComando & " ORDER BY slrCodGrupoRisco,"
                mvarComando = mvarComando & " slrCodRisco ASC, slrDataRegistro DESC"
            End If
        Else
            ' Full mode lists the whole company, or one workplace when HablLotSql is 1.
            If mvarHablLotSql = 1 Then
                ' The workplace condition is added without a branch condition, so the same
                ' workplace code in several branches comes back together.
                mvarComando = mvarComando & " AND slrCodLotacao ='" & fSqlTexto(mslrCodLotacao) & "'"
            End If

            ' In full mode OrdemSet 9 sorts by job name within each workplace, and the job code
            ' breaks ties.
            If mvarOrdemSet = 9 Then
                ' The job name is qualified as CES_CARGO.Denominacao, which keeps it apart from
                ' the other Denominacao-style columns in the joined tables.
                mvarComando = mvarComando & " ORDER BY slrNroFilial, slrCodLotacao, CES_CARGO.Denominacao, slrCodCargo, slrCodGrupoRisco,"
                ' slrDataRegistro DESC puts the latest record of each risk first, so the first row
                ' of each risk is the current one.
                mvarComando = mvarComando & " slrCodRisco ASC, slrDataRegistro DESC"
            Else
                ' Without OrdemSet 9 the jobs come in code order.
                mvarComando = mvarComando & " ORDER BY slrNroFilial, slrCodLotacao, slrCodCargo, slrCodGrupoRisco,"
                mvarComando = mvarComando & " slrCodRisco ASC, slrDataRegistro DESC"
            End If

        End If

        ' Runs the finished SQL text; on an error the handler reports it whole.
        mvarDset = mvarCn.Execute(mvarComando, , 0)
        ' An empty result gives Retorno 1 and leaves the fields with their previous values.
        If mvarDset.EOF Then
            mvarRetorno = 1
            GoTo ErrorHandlerExit
        Else
            Call sMoveDados()
        End If

ErrorHandlerExit:
        Exit Sub

ErrorHandler:
        ' The report labels this method MontaSet0 and carries the SQL text.
        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MontaSet0 SQl.: " & mvarComando)
        mvarRetorno = 2
        Resume ErrorHandlerExit

    End Sub

    ''' <summary>
    ''' Lists one branch and workplace for all jobs. Unlike MontaSet, the branch and workplace
    ''' filter applies whatever TotalSet says. TotalSet only decides whether an ORDER BY is added,
    ''' so in narrowed mode the row order is not fixed.
    ''' </summary>
    Public Sub MontaSetCompl(ByVal pEmpLotac As Object, ByVal pEmpExMed As Object)
        '-----------------------------------------------------------------------------------------
        'Retornos de erros   2-Bco de Dados nao informado
        '-----------------------------------------------------------------------------------------
        Dim mvarComando As String = ""

        ' Both guards show a message and set Retorno 2 before any query runs, and the previous
        ' list stays open.
        If mvarCn Is Nothing Then
            VBLibrary.VB6Methods.MsgBox6("oSauMapRisco:Banco de Dados não informado!", MsgBoxStyle.Critical, _
                   "Método: MontaSet")
            mvarRetorno = 2
            Exit Sub
        End If

        If mvarTipoBanco = -1 Then
            VBLibrary.VB6Methods.MsgBox6("oSauMapRisco:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, _
                   "Método: MontaSet")
            mvarRetorno = 2
            Exit Sub
        End If

        On Error GoTo ErrorHandler

        If Not (mvarDset Is Nothing) Then
            mvarDset.Close()
            mvarDset = Nothing
        End If

        If mvarOrdemSet = 9 Then
            mvarComando = "SELECT * FROM SAU_LOT_CARGO_RISCO, SAU_CAD_RISCO,LOTACAO,EMPRESA_DESCRITOR, CES_CARGO"
        Else
            mvarComando = "SELECT * FROM SAU_LOT_CARGO_RISCO, SAU_CAD_RISCO,LOTACAO,EMPRESA_DESCRITOR"
        End If

        mvarComando = mvarComando & " WHERE "
        mvarComando = mvarComando & " slrCodEmpresa ='" & fSqlTexto(mslrCodEmpresa) & "'"
        mvarComando = mvarComando & " AND dcrCodEmpresa = slrCodEmpresa"
        mvarComando = mvarComando & " AND srsCodEmpresa = dcrCodEmpExMed"
        mvarComando = mvarComando & " AND slrCodGrupoRisco = srsCodGrupoRisco"
        mvarComando = mvarComando & " AND slrCodRisco = srsCodRisco"
        mvarComando = mvarComando & " AND slrCodLotacao = lotCodLotacao"
        mvarComando = mvarComando & " AND lotCodEmpresa = dcrCodEmpLotac"
        If mvarOrdemSet = 9 Then
            mvarComando = mvarComando & " AND slrCodCargo = CES_CARGO.CodCargo"
            mvarComando = mvarComando & " AND CES_CARGO.CodEmpresa = dcrCodEmpCargo"
        End If

        ' Branch and workplace come straight from the properties; an empty workplace code matches
        ' only rows stored with an empty code.
        mvarComando = mvarComando & " AND slrNroFilial = " & mslrNroFilial
        mvarComando = mvarComando & " AND slrCodLotacao ='" & fSqlTexto(mslrCodLotacao) & "'"

        ' The job is never filtered here, so every job of the workplace is listed. In full mode
        ' this block adds only the ORDER BY.
        If mvarTotalSet Then
            If mvarHablLotSql = 1 Then
                mvarComando = mvarComando & " AND slrCodLotacao ='" & fSqlTexto(mslrCodLotacao) & "'"
            End If

            ' Same two sort orders as MontaSet, latest registration first within each risk.
            If mvarOrdemSet = 9 Then
                mvarComando = mvarComando & " ORDER BY slrNroFilial, slrCodLotacao, CES_CARGO.Denominacao, slrCodCargo, slrCodGrupoRisco,"
                mvarComando = mvarComando & " slrCodRisco ASC, slrDataRegistro DESC"
            Else
                mvarComando = mvarComando & " ORDER BY slrNroFilial, slrCodLotacao, slrCodCargo, slrCodGrupoRisco,"
                mvarComando = mvarComando & " slrCodRisco ASC, slrDataRegistro DESC"
            End If

        End If

        ' Runs on the shared cursor field, which LeProximo then walks.
        mvarDset = mvarCn.Execute(mvarComando, , 0)
        If mvarDset.EOF Then
            mvarRetorno = 1
            GoTo ErrorHandlerExit
        Else
            Call sMoveDados()
        End If

ErrorHandlerExit:
        Exit Sub

ErrorHandler:
        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MontaSetCompl SQl.: " & mvarComando)
        mvarRetorno = 2
        Resume ErrorHandlerExit

    End Sub

    ''' <summary>
    ''' Lists records of the risk group in CodGrupoRisco, filtered by the key properties set
    ''' beforehand.
    ''' </summary>
    Public Sub MontaSet2(ByVal pCodLotac As String, ByVal pCodcargo As String, ByVal pCodFilial As Short, ByVal pCodGrupo As Short, ByVal pCodRisco As Short, ByVal pDataRegistro As Object, Optional ByVal pCtrlFilial As Boolean = False)

        ' Local SQL text, rebuilt on each call.
        Dim mvarComando As String = ""

        ' Both guards show a message and set Retorno 2 before any query runs, and the previous
        ' list stays open.
        If mvarCn Is Nothing Then
            VBLibrary.VB6Methods.MsgBox6("oSauMapRisco:Banco de Dados não informado!", MsgBoxStyle.Critical, _
                   "Método: MontaSet")
            mvarRetorno = 2
            Exit Sub
        End If

        If mvarTipoBanco = -1 Then
            VBLibrary.VB6Methods.MsgBox6("oSauMapRisco:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, _
                   "Método: MontaSet")
            mvarRetorno = 2
            Exit Sub
        End If

        On Error GoTo ErrorHandler

        If Not (mvarDset Is Nothing) Then
            mvarDset.Close()
            mvarDset = Nothing
        End If

        ' The same FROM choice as MontaSet, driven by OrdemSet.
        If mvarOrdemSet = 9 Then
            mvarComando = "SELECT * FROM SAU_LOT_CARGO_RISCO, SAU_CAD_RISCO,LOTACAO,EMPRESA_DESCRITOR, CES_CARGO"
        Else
            mvarComando = "SELECT * FROM SAU_LOT_CARGO_RISCO, SAU_CAD_RISCO,LOTACAO,EMPRESA_DESCRITOR"
        End If
        ' From here the joins match MontaSet exactly.
        mvarComando = mvarComando & " WHERE "
        mvarComando = mvarComando & " slrCodEmpresa ='" & fSqlTexto(mslrCodEmpresa) & "'"
        mvarComando = mvarComando & " AND dcrCodEmpresa = slrCodEmpresa"
        mvarComando = mvarComando & " AND srsCodEmpresa = dcrCodEmpExMed"
        mvarComando = mvarComando & " AND slrCodGrupoRisco = srsCodGrupoRisco"
        mvarComando = mvarComando & " AND slrCodRisco = srsCodRisco"
        mvarComando = mvarComando & " AND slrCodLotacao = lotCodLotacao"
        mvarComando = mvarComando & " AND lotCodEmpresa = dcrCodEmpLotac"
        If mvarOrdemSet = 9 Then
            mvarComando = mvarComando & " AND slrCodCargo = CES_CARGO.CodCargo"
            mvarComando = mvarComando & " AND CES_CARGO.CodEmpresa = dcrCodEmpCargo"
        End If

        ' pCtrlFilial decides whether branch 0 is a real branch. With NroFilial 0 and pCtrlFilial
        ' False no branch filter is added, so all branches are listed. With pCtrlFilial True only
        ' rows of branch 0 come back. A negative value never filters.
        If pCtrlFilial Then
            ' Worked example: NroFilial 0 with pCtrlFilial True passes 0 > -1, so "slrNroFilial =
            ' 0" is added.
            If Val(mslrNroFilial) > -1 Then
                mvarComando = mvarComando & " AND slrNroFilial = " & mslrNroFilial
            End If
        Else
            ' With pCtrlFilial False the same NroFilial 0 fails 0 > 0, so no branch condition is
            ' added.
            If Val(mslrNroFilial) > 0 Then
                mvarComando = mvarComando & " AND slrNroFilial = " & mslrNroFilial
            End If
        End If

        ' In full mode an empty workplace or job code leaves that part open.
        If mslrCodLotacao <> "" Then
            ' In full mode this is the only workplace condition, unless HablLotSql adds the same
            ' one again below.
            mvarComando = mvarComando & " AND slrCodLotacao ='" & fSqlTexto(mslrCodLotacao) & "'"
        End If
        If mslrCodCargo <> "" Then
            mvarComando = mvarComando & " AND slrCodCargo = '" & fSqlTexto(mslrCodCargo) & "'"
        End If

        ' Unlike MontaSet3, the risk group is always a filter here, in both modes.
        mvarComando = mvarComando & " AND slrCodGrupoRisco = " & mslrCodGrupoRisco

        ' In narrowed mode workplace, job and branch are matched exactly even when empty; an empty
        ' code then matches only rows stored with an empty code. ExclExRsc 0 also fixes the risk.
        ' The date is not filtered, so every registration of that risk comes back.
        If Not mvarTotalSet Then
            ' In narrowed mode these conditions repeat workplace and job exactly, so the earlier
            ' optional ones no longer widen the list.
            mvarComando = mvarComando & " AND slrCodLotacao ='" & fSqlTexto(mslrCodLotacao) & "'"
            mvarComando = mvarComando & " AND slrCodCargo = '" & fSqlTexto(mslrCodCargo) & "'"
            mvarComando = mvarComando & " AND slrNroFilial = " & mslrNroFilial
            ' With any other ExclExRsc value, every risk of the group comes back.
            If mvarExclExRsc = 0 Then
                mvarComando = mvarComando & " AND slrCodRisco =" & mslrCodRisco
            End If
        Else
            ' HablLotSql 1 adds the workplace condition in full mode.
            If mvarHablLotSql = 1 Then
                mvarComando = mvarComando & " AND slrCodLotacao ='" & fSqlTexto(mslrCodLotacao) & "'"
            End If
            If mvarOrdemSet = 9 Then
                ' The order has no date column, so records of the same risk with different dates
                ' come in no fixed order.
                mvarComando = mvarComando & " ORDER BY slrNroFilial, slrCodLotacao, CES_CARGO.Denominacao,slrCodCargo, slrCodRisco ASC"
            Else
                ' Without OrdemSet 9 the list is sorted by codes only.
                mvarComando = mvarComando & " ORDER BY slrNroFilial, slrCodLotacao, slrCodCargo, slrCodRisco ASC"
            End If

        End If

        ' Runs the finished query; an empty result gives Retorno 1.
        mvarDset = mvarCn.Execute(mvarComando, , 0)
        If mvarDset.EOF Then
            mvarRetorno = 1
            GoTo ErrorHandlerExit
        Else
            Call sMoveDados()
        End If

ErrorHandlerExit:
        Exit Sub

ErrorHandler:
        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MontaSet2 SQl.: " & mvarComando)
        mvarRetorno = 2
        Resume ErrorHandlerExit

    End Sub

    ''' <summary>
    ''' Like MontaSet2 but across all risk groups, with the latest date first within each risk in
    ''' full mode. In narrowed mode the branch is filtered only by the pCtrlFilial rule above it.
    ''' </summary>
    Public Sub MontaSet3(ByVal pEmpLotac As Object, ByVal pEmpExMed As Object, Optional ByVal pCtrlFilial As Boolean = False)
        '-----------------------------------------------------------------------------------------
        'Retornos de erros   2-Bco de Dados nao informado
        '-----------------------------------------------------------------------------------------
        Dim mvarComando As String = ""

        ' Both guards show a message and set Retorno 2 before any query runs, and the previous
        ' list stays open.
        If mvarCn Is Nothing Then
            VBLibrary.VB6Methods.MsgBox6("oSauMapRisco:Banco de Dados não informado!", MsgBoxStyle.Critical, _
                   "Método: MontaSet")
            mvarRetorno = 2
            Exit Sub
        End If

        If mvarTipoBanco = -1 Then
            VBLibrary.VB6Methods.MsgBox6("oSauMapRisco:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, _
                   "Método: MontaSet")
            mvarRetorno = 2
            Exit Sub
        End If

        On Error GoTo ErrorHandler

        If Not (mvarDset Is Nothing) Then
            mvarDset.Close()
            mvarDset = Nothing
        End If

        If mvarOrdemSet = 9 Then
            mvarComando = "SELECT * FROM SAU_LOT_CARGO_RISCO, SAU_CAD_RISCO,LOTACAO,EMPRESA_DESCRITOR, CES_CARGO"
        Else
            mvarComando = "SELECT * FROM SAU_LOT_CARGO_RISCO, SAU_CAD_RISCO,LOTACAO,EMPRESA_DESCRITOR"
        End If
        mvarComando = mvarComando & " WHERE "
        mvarComando = mvarComando & " slrCodEmpresa ='" & fSqlTexto(mslrCodEmpresa) & "'"
        mvarComando = mvarComando & " AND dcrCodEmpresa = slrCodEmpresa"
        mvarComando = mvarComando & " AND srsCodEmpresa = dcrCodEmpExMed"
        mvarComando = mvarComando & " AND slrCodGrupoRisco = srsCodGrupoRisco"
        mvarComando = mvarComando & " AND slrCodRisco = srsCodRisco"
        mvarComando = mvarComando & " AND slrCodLotacao = lotCodLotacao"
        mvarComando = mvarComando & " AND lotCodEmpresa = dcrCodEmpLotac"
        If mvarOrdemSet = 9 Then
            mvarComando = mvarComando & " AND slrCodCargo = CES_CARGO.CodCargo"
            mvarComando = mvarComando & " AND CES_CARGO.CodEmpresa = dcrCodEmpCargo"
        End If

        ' Same branch rule as MontaSet2: branch 0 is a filter only when pCtrlFilial is True.
        If pCtrlFilial Then
            ' Branch 0 becomes a filter only with pCtrlFilial True; the narrowed branch below adds
            ' no branch condition of its own.
            If Val(mslrNroFilial) > -1 Then
                mvarComando = mvarComando & " AND slrNroFilial = " & mslrNroFilial
            End If
        Else
            If Val(mslrNroFilial) > 0 Then
                mvarComando = mvarComando & " AND slrNroFilial = " & mslrNroFilial
            End If
        End If

        ' An empty workplace or job code adds no condition here; the narrowed branch below adds
        ' them again exactly.
        If mslrCodLotacao <> "" Then
            mvarComando = mvarComando & " AND slrCodLotacao ='" & fSqlTexto(mslrCodLotacao) & "'"
        End If
        If mslrCodCargo <> "" Then
            mvarComando = mvarComando & " AND slrCodCargo = '" & fSqlTexto(mslrCodCargo) & "'"
        End If

        ' Narrowed mode repeats workplace and job exactly but adds no ORDER BY. ExclExRsc 0 fixes
        ' the risk without a group, so the same risk number in several groups can come back.
        If Not mvarTotalSet Then
            mvarComando = mvarComando & " AND slrCodLotacao ='" & fSqlTexto(mslrCodLotacao) & "'"
            mvarComando = mvarComando & " AND slrCodCargo = '" & fSqlTexto(mslrCodCargo) & "'"
            If mvarExclExRsc = 0 Then
                mvarComando = mvarComando & " AND slrCodRisco =" & mslrCodRisco
            End If
        Else
            ' Full mode adds the workplace again when HablLotSql is 1.
            If mvarHablLotSql = 1 Then
                mvarComando = mvarComando & " AND slrCodLotacao ='" & fSqlTexto(mslrCodLotacao) & "'"
            End If
            ' Full mode orders like MontaSet, with the latest registration first within each risk.
            If mvarOrdemSet = 9 Then
                mvarComando = mvarComando & " ORDER BY slrNroFilial, slrCodLotacao, CES_CARGO.Denominacao, slrCodCargo, slrCodGrupoRisco,"
                mvarComando = mvarComando & " slrCodRisco ASC, slrDataRegistro DESC"
            Else
                mvarComando = mvarComando & " ORDER BY slrNroFilial, slrCodLotacao, slrCodCargo, slrCodGrupoRisco,"
                mvarComando = mvarComando & " slrCodRisco ASC, slrDataRegistro DESC"
            End If
        End If

        ' Runs the finished query; an empty result gives Retorno 1.
        mvarDset = mvarCn.Execute(mvarComando, , 0)
        If mvarDset.EOF Then
            mvarRetorno = 1
            GoTo ErrorHandlerExit
        Else
            Call sMoveDados()
        End If

ErrorHandlerExit:
        Exit Sub

ErrorHandler:
        ' The report labels this method MontaSet3 and carries the SQL text.
        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MontaSet3 SQl.: " & mvarComando)
        mvarRetorno = 2
        Resume ErrorHandlerExit

    End Sub
    ''' <summary>
    ''' Doubles each single quote so the text stays inside one SQL string literal; d'água becomes
    ''' d''água. Only quotes are changed.
    ''' </summary>
    Private Function fSqlTexto(ByVal pTexto As String) As String
        ' Every single quote is replaced, so a value with two quotes gains two more.
        fSqlTexto = Replace(pTexto, "'", "''")
    End Function
    ''' <summary>
    ''' TipoBanco -1 means "not set", and every query method refuses to run until a caller sets it.
    ''' Strings start as "" so an untouched field is saved as empty text. Numeric fields start at 0,
    ''' and date fields at Nothing, which Salva saves as NULL.
    ''' </summary>
    Public Sub New()
        ' The flags and TipoBanco are set before any property can be used, so every query method
        ' starts from the not-set state.
        MyBase.New()

        ' Both lookup flags start False, so Salva refuses to write until BuscaChave has run.
        mvarChaveExiste = False
        mvarBuscaChave = False
        mvarCn = Nothing
        mvarDset = Nothing
        ' The only field started at a non-default value; every query method compares against this
        ' -1.
        mvarTipoBanco = -1

        ' The text key parts start empty. The numeric ones (branch, group, risk) keep their
        ' default of 0.
        mslrCodEmpresa = ""

        ' Workplace and job start empty, so a narrowed list with no key set matches only rows
        ' stored with empty codes.
        mslrCodLotacao = ""
        mslrCodCargo = ""

        ' Every text data field is started as "" so that CR_fCheckTexto and fSqlTexto receive a
        ' string, not Nothing, on an unchanged instance.
        mslrGerDescricaoRisco = ""
        mslrGerCausa = ""
        mslrGerObservacao = ""
        mslrRuidoTempoMaxExp = ""
        mslrDenomRisco = ""
        mslrLDenominacao = ""
        mslrGerIntensConcentracao = ""
        mslrGerTecnicaUtilizada = ""
        mslrQuimicoSubsAtiva = ""

        mslrGerDescricaoRisco1 = ""
        mslrGerDescricaoRisco2 = ""
        mslrGerDescricaoRisco3 = ""
        mslrGerDescricaoRisco4 = ""
        mslrGerDescricaoRisco5 = ""
        mslrGerCausa1 = ""
        mslrGerCausa2 = ""
        mslrGerCausa3 = ""
        mslrGerCausa4 = ""
        mslrGerCausa5 = ""
        mslrGerObservacao1 = ""
        mslrGerObservacao2 = ""
        mslrGerObservacao3 = ""
        mslrGerObservacao4 = ""
        mslrGerObservacao5 = ""

        mslrRadDenominacao = ""
        mslrPressaoTempoExp = ""
        mslrGerCaracteristicas1 = ""
        mslrGerCaracteristicas2 = ""
        mslrGerCaracteristicas3 = ""
        mslrGerCaracteristicas4 = ""
        mslrGerCaracteristicas5 = ""
        mslrGerCaracteristicas6 = ""
        ' The agent codes start empty and change only when a list row is loaded.
        msrsCodAgente = ""
        msrsCodAgenteInsPer = ""
        msrsCodAgenteApEsp = ""
        mslrGerDescrAmbiente1 = ""
        mslrGerDescrAmbiente2 = ""
        mslrGerDescrAmbiente3 = ""
        mslrGerDescrAmbiente4 = ""
        mslrGerDescrAmbiente5 = ""
        mslrGerDescrAmbiente6 = ""
        mslrGerDescrAmbiente7 = ""
        mslrGerDescrAmbiente8 = ""
        mslrGerDescrAmbiente9 = ""
        mslrGerDescrAmbiente10 = ""
        mslrGerDescrAmbiente11 = ""
        mslrGerDescrAmbiente12 = ""
        mslrGerDescrAmbiente13 = ""
        mslrGerDescrAmbiente14 = ""
        mslrGerDescrAmbiente15 = ""
        mslrGerDescrAmbiente16 = ""
        mslrGerDescrAmbiente17 = ""
        mslrGerDescrAmbiente18 = ""
        mslrGerDescrAmbiente19 = ""
        mslrGerDescrAmbiente20 = ""
        mslrGerDescrAmbiente21 = ""
        mslrGerDescrAmbiente22 = ""
        mslrGerDescrAmbiente23 = ""
        mslrGerDescrAmbiente24 = ""

        ' The inscription number and environment name are the last two text fields set.
        mslrPrestServTercNrInscr = ""
        mslrGerNomeAmbiente = ""

        ' Runs last, after all fields are set.
        Class_Initialize_VB6()
    End Sub
#Region "IDisposable Support"
    ' IDisposable
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        ' disposing is not tested; the same cleanup runs either way, and it closes only the
        ' recordset.
        Class_Terminate_VB6()
    End Sub


    ' This new code added by Visual Basic to correctly implement the disposable pattern.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Do not change this code.  Put cleanup code in Dispose(ByVal disposing As Boolean) above.
        Me.Dispose(True)
        ' Tells the runtime not to finalize this instance after Dispose has closed the recordset.
        GC.SuppressFinalize(Me)
    End Sub
#End Region
End Class
