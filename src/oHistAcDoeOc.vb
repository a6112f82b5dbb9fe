' Keeps one row of the HIST_ACIDTRAB_DOENCA_OCUP table in private fields, exposes them through
' plain properties, and reads, inserts, updates or deletes that row over an ADO connection the
' caller supplies. A row is identified by the key trio hacCodPessoa, hacDataInicioAfast and
' hacTipoAfastamento, which MontaSet, BuscaChave, Salva and Exclui each rebuild from the fields
' into their own WHERE clause. The expected order is: set BD and TipoBanco, fill the key
' properties, then either call MontaSet (and LeProximo for further rows) to load, or call
' BuscaChave and then Salva to write, reading the outcome from Retorno. Every statement goes
' through fExecuta, which binds the values collected for the '?' placeholders as positional ADO
' parameters, while numbers, dates and some texts are spliced into the SQL text directly. The
' recordset opened by MontaSet stays open between calls and is closed by the next MontaSet, by
' Dispose or by finalization.
Imports System.Collections.Generic
Imports VBLibrary.VB6Methods

''' <summary>
''' IDisposable here only closes the recordset this object opened. The connection handed in through
''' BD is never closed by this class, so the caller keeps ownership of it and must close it
''' separately.
''' </summary>
Friend Class oHistAcDoeOc
    Implements IDisposable
    'local variable(s) to hold property value(s)
    Private mvarChaveExiste As Boolean 'local copy
    ''' <summary>
    ''' Set True only by a BuscaChave that reached the database without error, and Salva refuses to
    ''' run while it is False. Together with mvarChaveExiste on the line above, it records whether
    ''' the current key was found. Neither flag is reset when the key properties change afterwards,
    ''' so both describe the key as it was at the last lookup.
    ''' </summary>
    Private mvarBuscaChave As Boolean 'local copy
    ''' <summary>
    ''' Connection supplied by the caller through BD; fExecuta binds every command to it. MontaSet
    ''' tests it for Nothing before querying, but BuscaChave, Salva and Exclui do not, so in those a
    ''' missing connection surfaces as a runtime error handled by their TrataErro blocks.
    ''' </summary>
    Private mvarCn As ADODB.Connection 'local copy
    ''' <summary>
    ''' Recordset left open by MontaSet so that LeProximo can move through it, and the source
    ''' sMoveDados copies from. It is closed at the start of each new MontaSet and by
    ''' Class_Terminate_VB6; BuscaChave uses a separate local recordset and never touches it.
    ''' </summary>
    Private mvarDset As ADODB.Recordset 'local copy
    ''' <summary>
    ''' Status of the last operation, read through Retorno: 0 success, 1 no row found or end of the
    ''' recordset, 2 error or missing precondition, 15 when Salva is asked to insert a key that
    ''' already exists, 45 when Salva is asked to update a key that does not exist. BuscaChave never
    ''' sets it; its answer is its Boolean result.
    ''' </summary>
    Private mvarRetorno As Short
    ''' <summary>
    ''' When True, MontaSet selects every row of the person ordered by start date instead of the
    ''' rows matching the whole key. The BD setter turns it on, so a caller who wants the keyed
    ''' lookup must write TotalSet = False after assigning BD, not before.
    ''' </summary>
    Private mvarTotalSet As Boolean
    Private mvarOrdemSet As Short
    ''' <summary>
    ''' Database type code passed to CR_FormatData and CR_FormatDataEdit together with each date.
    ''' New sets it to -1 as a not-informed marker, which MontaSet and BuscaChave reject with a
    ''' message; Salva and Exclui pass it on without testing it.
    ''' </summary>
    Private mvarTipoBanco As Short
    ''' <summary>
    ''' This field and the next two form the row key. The person code is spliced into SQL as a
    ''' number, the start date goes through CR_FormatData in WHERE clauses, and the afastamento type
    ''' is always bound as a parameter rather than spliced.
    ''' </summary>
    Private mhacCodPessoa As Integer
    ''' <summary>
    ''' Dates are kept as text throughout the class. New does not initialise the date fields, and
    ''' VB's Trim turns Nothing into an empty string, so a date that was never set is inserted as
    ''' NULL by Salva.
    ''' </summary>
    Private mhacDataInicioAfast As String
    Private mhacTipoAfastamento As String
    ''' <summary>
    ''' Short fields such as this one are spliced into INSERT and UPDATE as bare numbers with no
    ''' quoting, and sMoveDados sets them to 0 when the column is NULL.
    ''' </summary>
    Private mhacAcidDoenca As Short
    Private mhacHoraAcidente As String
    Private mhacLotacaoAcidTrabalho As String
    Private mhacCodAcidTrabalho As String
    Private mhacCodDoencaOcupac As String
    Private mhacGravidade As String
    Private mhacLocalAtingido As String
    Private mhacReserva As String
    Private mhacTipoCAT As Short
    Private mhacDtObito As String
    Private mhacFilPrevSocial As Short
    Private mhacAposentado As Short
    Private mhacArea As Short
    ''' <summary>
    ''' The only Single field. Salva converts it with CStr and passes the text through
    ''' CR_DesformatVlr before splicing it as a number, and sMoveDados fills it through
    ''' CR_fFormataValor rather than a direct assignment, giving 0 when the column is NULL.
    ''' </summary>
    Private mhacNroHorasTrab As Single
    Private mhacAfastamento As Short
    Private mhacDtUltDiaTrab As String
    Private mhacCodLocalAcid As String
    Private mhacCGCAcid As String
    Private mhacMunicipioAcid As String
    Private mhacEstadoAcid As String
    Private mhacCodEspLocAcid As String
    Private mhacEspLocAcid As String
    Private mhacCodAgCauAcid As String
    Private mhacAgCauAcid As String
    Private mhacCodAgCauDoe As String
    Private mhacAgCauDoe As String
    Private mhacDescrSitGeradora As String
    Private mhacRegPolicial As Short
    Private mhacMorte As Short
    ''' <summary>
    ''' The two witness blocks hold nine fields each and are loaded from and saved to their own
    ''' hacTestem1 and hacTestem2 columns. New starts all eighteen as empty strings, so an unfilled
    ''' witness is written as empty text, not NULL.
    ''' </summary>
    Private mhacTestem1Nome As String
    Private mhacTestem1Rua As String
    Private mhacTestem1Nro As String
    Private mhacTestem1Compl As String
    Private mhacTestem1Bairro As String
    Private mhacTestem1CEP As String
    Private mhacTestem1Municipio As String
    Private mhacTestem1UF As String
    Private mhacTestem1Telef As String
    Private mhacTestem2Nome As String
    Private mhacTestem2Rua As String
    Private mhacTestem2Nro As String
    Private mhacTestem2Compl As String
    Private mhacTestem2Bairro As String
    Private mhacTestem2CEP As String
    Private mhacTestem2Municipio As String
    Private mhacTestem2UF As String
    Private mhacTestem2Telef As String
    Private mhacDataEmissaoCAT As String
    ''' <summary>
    ''' Written as a quoted literal through CR_fCheckTexto in both INSERT and UPDATE, and
    ''' initialised to an empty string by New.
    ''' </summary>
    Private mhacNroCAT As String
    'NOVO MODELO CAT-PREVIDENCIA 2007 (SE)
    Private mhacESIndCatParcial As Short
    Private mhacESCodSitGeradora As String
    Private mhacESTpLogradouro As String
    Private mhacESDescLogradouro As String
    Private mhacESNrLogradouro As String
    Private mhacESComplemento As String
    Private mhacESBairro As String
    Private mhacESCEP As String
    Private mhacCodMunicipio As String
    ''' <summary>
    ''' Bound as a parameter in both INSERT and UPDATE and read from its own column by sMoveDados;
    ''' New starts it empty.
    ''' </summary>
    Private mhacESTestem1TpLogradouro As String  'não tem no modelo DB2
    Private mhacESTestem1CodMunicipio As String  'não tem no modelo DB2
    Private mhacESTestem2TpLogradouro As String  'não tem no modelo DB2
    Private mhacESTestem2CodMunicipio As String  'não tem no modelo DB2
    Private mhacESDtCatOrigem As String
    Private mhacESNrCatOrigem As String
    Private mhacESCodCNES As String
    Private mhacESDtAtendimento As String
    Private mhacESHrAtendimento As String
    Private mhacESIndInternacao As Short
    Private mhacESDurTratamento As Short
    Private mhacESIndAfastamento As Short
    ''' <summary>
    ''' These four lesion descriptions, the four probable diagnoses and the four observations below
    ''' are all written as quoted literals through CR_fCheckTexto in both INSERT and UPDATE.
    ''' </summary>
    Private mhacESDescLesao1 As String
    Private mhacESDescLesao2 As String
    Private mhacESDescLesao3 As String
    Private mhacESDescLesao4 As String
    Private mhacESDiagProvavel1 As String
    Private mhacESDiagProvavel2 As String
    Private mhacESDiagProvavel3 As String
    Private mhacESDiagProvavel4 As String
    Private mhacESObservacao1 As String
    Private mhacESObservacao2 As String
    Private mhacESObservacao3 As String
    Private mhacESObservacao4 As String
    Private mhacLocalAtingido1 As String
    Private mhacLocalAtingido2 As String
    Private mhacLocalAtingido3 As String
    Private mhacAgCauAcid1 As String
    Private mhacAgCauAcid2 As String
    Private mhacAgCauAcid3 As String
    Private mhacAgCauDoe1 As String
    Private mhacAgCauDoe2 As String
    Private mhacAgCauDoe3 As String
    Private mhacESTpRegistrador As Short
    Private mhacESTpInscricaoRgCat As Short
    Private mhacESNrInscricaoRgCat As String
    Private mhacESIniciativaCAT As Short
    ''' <summary>
    ''' Set through the write-only ESObservacaoCAT and read through the separate read-only
    ''' ESObservacaoCATd; both properties reach this one field.
    ''' </summary>
    Private mhacESObservacaoCAT As String
    Private mhacESLateralidade As Short
    Private mhacEspecifTipoAcidente As String
    Private mhacCodPaisAcidente As String
    Private mhacCodPostalAcidente As String
    ''' <summary>
    ''' Spliced as a number on save; the two text fields after it are bound as parameters.
    ''' </summary>
    Private mhacTpESInscLocal As Short
    Private mhacNrESInscLocal As String
    ''' <summary>
    ''' Maps the last column of the INSERT and the last SET item of the UPDATE, so its placeholder
    ''' is the one written without a trailing comma in both statements.
    ''' </summary>
    Private mhacCodESAmbLocal As String

    ''' <summary>
    ''' Plain pass-through properties follow: each getter returns its field and each setter stores
    ''' the value unchanged, with no trimming or validation. Checks, NULL handling and formatting
    ''' happen only when Salva builds the SQL.
    ''' </summary>
    Public Property ESCodSitGeradora() As String
        Get
            ESCodSitGeradora = mhacESCodSitGeradora
        End Get
        Set(ByVal vData As String)
            mhacESCodSitGeradora = vData
        End Set
    End Property
    ''' <summary>
    ''' Bound as a parameter by Salva, like ESNrLogradouro and ESCEP; the street description,
    ''' complement and district are quoted literals instead.
    ''' </summary>
    Public Property ESTpLogradouro() As String
        Get
            ESTpLogradouro = mhacESTpLogradouro
        End Get
        Set(ByVal vData As String)
            mhacESTpLogradouro = vData
        End Set
    End Property
    Public Property ESDescLogradouro() As String
        Get
            ESDescLogradouro = mhacESDescLogradouro
        End Get
        Set(ByVal vData As String)
            mhacESDescLogradouro = vData
        End Set
    End Property
    Public Property ESNrLogradouro() As String
        Get
            ESNrLogradouro = mhacESNrLogradouro
        End Get
        Set(ByVal vData As String)
            mhacESNrLogradouro = vData
        End Set
    End Property
    Public Property ESComplemento() As String
        Get
            ESComplemento = mhacESComplemento
        End Get
        Set(ByVal vData As String)
            mhacESComplemento = vData
        End Set
    End Property
    Public Property ESBairro() As String
        Get
            ESBairro = mhacESBairro
        End Get
        Set(ByVal vData As String)
            mhacESBairro = vData
        End Set
    End Property
    Public Property ESCEP() As String
        Get
            ESCEP = mhacESCEP
        End Get
        Set(ByVal vData As String)
            mhacESCEP = vData
        End Set
    End Property

    ''' <summary>
    ''' Maps hacCodMunicipio, a column in the newer block despite the missing ES prefix, and is
    ''' bound as a parameter in both INSERT and UPDATE.
    ''' </summary>
    Public Property CodMunicipio() As String
        Get
            CodMunicipio = mhacCodMunicipio
        End Get
        Set(ByVal vData As String)
            mhacCodMunicipio = vData
        End Set
    End Property
    Public Property ESTestem1TpLogradouro() As String
        Get
            ESTestem1TpLogradouro = mhacESTestem1TpLogradouro
        End Get
        Set(ByVal vData As String)
            mhacESTestem1TpLogradouro = vData
        End Set
    End Property
    Public Property ESTestem1CodMunicipio() As String
        Get
            ESTestem1CodMunicipio = mhacESTestem1CodMunicipio
        End Get
        Set(ByVal vData As String)
            mhacESTestem1CodMunicipio = vData
        End Set
    End Property
    Public Property ESTestem2TpLogradouro() As String
        Get
            ESTestem2TpLogradouro = mhacESTestem2TpLogradouro
        End Get
        Set(ByVal vData As String)
            mhacESTestem2TpLogradouro = vData
        End Set
    End Property
    Public Property ESTestem2CodMunicipio() As String
        Get
            ESTestem2CodMunicipio = mhacESTestem2CodMunicipio
        End Get
        Set(ByVal vData As String)
            mhacESTestem2CodMunicipio = vData
        End Set
    End Property

    ''' <summary>
    ''' Bound as a parameter; the matching date ESDtCatOrigem is a separate field that follows the
    ''' date NULL rules of Salva.
    ''' </summary>
    Public Property ESNrCatOrigem() As String
        Get
            ESNrCatOrigem = mhacESNrCatOrigem
        End Get
        Set(ByVal vData As String)
            mhacESNrCatOrigem = vData
        End Set
    End Property

    ''' <summary>
    ''' Bound as a parameter on save and read back as text, empty when the column is NULL.
    ''' </summary>
    Public Property ESCodCNES() As String
        Get
            ESCodCNES = mhacESCodCNES
        End Get
        Set(ByVal vData As String)
            mhacESCodCNES = vData
        End Set
    End Property

    ''' <summary>
    ''' Held as text and bound as a parameter. Unlike the attendance date it is never turned into
    ''' NULL by Salva, so the empty default is stored as an empty string.
    ''' </summary>
    Public Property ESHrAtendimento() As String
        Get
            ESHrAtendimento = mhacESHrAtendimento
        End Get
        Set(ByVal vData As String)
            mhacESHrAtendimento = vData
        End Set
    End Property
    ''' <summary>
    ''' Salva writes all four lesion slots every time, so on UPDATE an empty slot overwrites any
    ''' stored text with an empty string rather than leaving it alone.
    ''' </summary>
    Public Property ESDescLesao1() As String
        Get
            ESDescLesao1 = mhacESDescLesao1
        End Get
        Set(ByVal vData As String)
            mhacESDescLesao1 = vData
        End Set
    End Property
    Public Property ESDescLesao2() As String
        Get
            ESDescLesao2 = mhacESDescLesao2
        End Get
        Set(ByVal vData As String)
            mhacESDescLesao2 = vData
        End Set
    End Property
    Public Property ESDescLesao3() As String
        Get
            ESDescLesao3 = mhacESDescLesao3
        End Get
        Set(ByVal vData As String)
            mhacESDescLesao3 = vData
        End Set
    End Property
    Public Property ESDescLesao4() As String
        Get
            ESDescLesao4 = mhacESDescLesao4
        End Get
        Set(ByVal vData As String)
            mhacESDescLesao4 = vData
        End Set
    End Property
    Public Property ESDiagProvavel1() As String
        Get
            ESDiagProvavel1 = mhacESDiagProvavel1
        End Get
        Set(ByVal vData As String)
            mhacESDiagProvavel1 = vData
        End Set
    End Property
    Public Property ESDiagProvavel2() As String
        Get
            ESDiagProvavel2 = mhacESDiagProvavel2
        End Get
        Set(ByVal vData As String)
            mhacESDiagProvavel2 = vData
        End Set
    End Property
    Public Property ESDiagProvavel3() As String
        Get
            ESDiagProvavel3 = mhacESDiagProvavel3
        End Get
        Set(ByVal vData As String)
            mhacESDiagProvavel3 = vData
        End Set
    End Property
    Public Property ESDiagProvavel4() As String
        Get
            ESDiagProvavel4 = mhacESDiagProvavel4
        End Get
        Set(ByVal vData As String)
            mhacESDiagProvavel4 = vData
        End Set
    End Property
    Public Property ESObservacao1() As String
        Get
            ESObservacao1 = mhacESObservacao1
        End Get
        Set(ByVal vData As String)
            mhacESObservacao1 = vData
        End Set
    End Property
    Public Property ESObservacao2() As String
        Get
            ESObservacao2 = mhacESObservacao2
        End Get
        Set(ByVal vData As String)
            mhacESObservacao2 = vData
        End Set
    End Property
    Public Property ESObservacao3() As String
        Get
            ESObservacao3 = mhacESObservacao3
        End Get
        Set(ByVal vData As String)
            mhacESObservacao3 = vData
        End Set
    End Property
    Public Property ESObservacao4() As String
        Get
            ESObservacao4 = mhacESObservacao4
        End Get
        Set(ByVal vData As String)
            mhacESObservacao4 = vData
        End Set
    End Property

    ''' <summary>
    ''' Date held as text. INSERT writes NULL only when the text is blank and formats anything else,
    ''' while UPDATE writes NULL for any text IsDate6 rejects and formats the rest.
    ''' </summary>
    Public Property DataEmissaoCAT() As String
        Get
            DataEmissaoCAT = mhacDataEmissaoCAT
        End Get
        Set(ByVal vData As String)
            mhacDataEmissaoCAT = vData
        End Set
    End Property
    ''' <summary>
    ''' First part of the key. Being an Integer, it is spliced into every WHERE clause and the
    ''' INSERT without quotes; 0 is its default.
    ''' </summary>
    Public Property CodPessoa() As Integer
        Get
            CodPessoa = mhacCodPessoa
        End Get
        Set(ByVal vData As Integer)
            mhacCodPessoa = vData
        End Set
    End Property
    ''' <summary>
    ''' Second part of the key. WHERE clauses format it through CR_FormatData with the current
    ''' TipoBanco, and the INSERT uses CR_FormatDataEdit or NULL when blank, so TipoBanco must be
    ''' set before any key-based call.
    ''' </summary>
    Public Property DataInicioAfast() As String
        Get
            DataInicioAfast = mhacDataInicioAfast
        End Get
        Set(ByVal vData As String)
            mhacDataInicioAfast = vData
        End Set
    End Property
    ''' <summary>
    ''' Third part of the key, always sent as a bound parameter. The UPDATE branch only uses it in
    ''' its WHERE clause, so Salva never changes its stored value.
    ''' </summary>
    Public Property TipoAfastamento() As String
        Get
            TipoAfastamento = mhacTipoAfastamento
        End Get
        Set(ByVal vData As String)
            mhacTipoAfastamento = vData
        End Set
    End Property

    Public Property ESIndCatParcial() As Short
        Get
            ESIndCatParcial = mhacESIndCatParcial
        End Get
        Set(ByVal vData As Short)
            mhacESIndCatParcial = vData
        End Set
    End Property

    ''' <summary>
    ''' Short indicator spliced as a number; its default 0 is written when it was never set.
    ''' </summary>
    Public Property ESIndInternacao() As Short
        Get
            ESIndInternacao = mhacESIndInternacao
        End Get
        Set(ByVal vData As Short)
            mhacESIndInternacao = vData
        End Set
    End Property

    Public Property ESDurTratamento() As Short
        Get
            ESDurTratamento = mhacESDurTratamento
        End Get
        Set(ByVal vData As Short)
            mhacESDurTratamento = vData
        End Set
    End Property

    Public Property ESIndAfastamento() As Short
        Get
            ESIndAfastamento = mhacESIndAfastamento
        End Get
        Set(ByVal vData As Short)
            mhacESIndAfastamento = vData
        End Set
    End Property

    Public Property AcidDoenca() As Short
        Get
            AcidDoenca = mhacAcidDoenca
        End Get
        Set(ByVal vData As Short)
            mhacAcidDoenca = vData
        End Set
    End Property
    ''' <summary>
    ''' Text, not a date: bound as a parameter and never turned into NULL, so the empty default is
    ''' stored as empty text.
    ''' </summary>
    Public Property HoraAcidente() As String
        Get
            HoraAcidente = mhacHoraAcidente
        End Get
        Set(ByVal vData As String)
            mhacHoraAcidente = vData
        End Set
    End Property
    Public Property LotacaoAcidTrabalho() As String
        Get
            LotacaoAcidTrabalho = mhacLotacaoAcidTrabalho
        End Get
        Set(ByVal vData As String)
            mhacLotacaoAcidTrabalho = vData
        End Set
    End Property
    Public Property CodAcidTrabalho() As String
        Get
            CodAcidTrabalho = mhacCodAcidTrabalho
        End Get
        Set(ByVal vData As String)
            mhacCodAcidTrabalho = vData
        End Set
    End Property
    Public Property CodDoencaOcupac() As String
        Get
            CodDoencaOcupac = mhacCodDoencaOcupac
        End Get
        Set(ByVal vData As String)
            mhacCodDoencaOcupac = vData
        End Set
    End Property
    Public Property Gravidade() As String
        Get
            Gravidade = mhacGravidade
        End Get
        Set(ByVal vData As String)
            mhacGravidade = vData
        End Set
    End Property
    Public Property LocalAtingido() As String
        Get
            LocalAtingido = mhacLocalAtingido
        End Get
        Set(ByVal vData As String)
            mhacLocalAtingido = vData
        End Set
    End Property

    Public Property LocalAtingido1() As String
        Get
            LocalAtingido1 = mhacLocalAtingido1
        End Get
        Set(ByVal vData As String)
            mhacLocalAtingido1 = vData
        End Set
    End Property
    Public Property LocalAtingido2() As String
        Get
            LocalAtingido2 = mhacLocalAtingido2
        End Get
        Set(ByVal vData As String)
            mhacLocalAtingido2 = vData
        End Set
    End Property
    Public Property LocalAtingido3() As String
        Get
            LocalAtingido3 = mhacLocalAtingido3
        End Get
        Set(ByVal vData As String)
            mhacLocalAtingido3 = vData
        End Set
    End Property

    Public Property Reserva() As String
        Get
            Reserva = mhacReserva
        End Get
        Set(ByVal vData As String)
            mhacReserva = vData
        End Set
    End Property
    Public Property TipoCAT() As Short
        Get
            TipoCAT = mhacTipoCAT
        End Get
        Set(ByVal vData As Short)
            mhacTipoCAT = vData
        End Set
    End Property
    ''' <summary>
    ''' After a load it holds the date as text in the current culture's format; on save, blank text
    ''' becomes NULL on INSERT and any value IsDate6 rejects becomes NULL on UPDATE.
    ''' </summary>
    Public Property DtObito() As String
        Get
            DtObito = mhacDtObito
        End Get
        Set(ByVal vData As String)
            mhacDtObito = vData
        End Set
    End Property
    Public Property FilPrevSocial() As Short
        Get
            FilPrevSocial = mhacFilPrevSocial
        End Get
        Set(ByVal vData As Short)
            mhacFilPrevSocial = vData
        End Set
    End Property
    Public Property Aposentado() As Short
        Get
            Aposentado = mhacAposentado
        End Get
        Set(ByVal vData As Short)
            mhacAposentado = vData
        End Set
    End Property
    Public Property Area() As Short
        Get
            Area = mhacArea
        End Get
        Set(ByVal vData As Short)
            mhacArea = vData
        End Set
    End Property
    ''' <summary>
    ''' CStr of this Single depends on the current culture: 7.5 becomes "7,5" under a comma-decimal
    ''' culture, and Salva hands that text to CR_DesformatVlr before placing it in the SQL.
    ''' </summary>
    Public Property NroHorasTrab() As Single
        Get
            NroHorasTrab = mhacNroHorasTrab
        End Get
        Set(ByVal vData As Single)
            mhacNroHorasTrab = vData
        End Set
    End Property
    Public Property Afastamento() As Short
        Get
            Afastamento = mhacAfastamento
        End Get
        Set(ByVal vData As Short)
            mhacAfastamento = vData
        End Set
    End Property

    Public Property ESDtCatOrigem() As String
        Get
            ESDtCatOrigem = mhacESDtCatOrigem
        End Get
        Set(ByVal vData As String)
            mhacESDtCatOrigem = vData
        End Set
    End Property
    Public Property ESDtAtendimento() As String
        Get
            ESDtAtendimento = mhacESDtAtendimento
        End Get
        Set(ByVal vData As String)
            mhacESDtAtendimento = vData
        End Set
    End Property

    Public Property DtUltDiaTrab() As String
        Get
            DtUltDiaTrab = mhacDtUltDiaTrab
        End Get
        Set(ByVal vData As String)
            mhacDtUltDiaTrab = vData
        End Set
    End Property
    Public Property CodLocalAcid() As String
        Get
            CodLocalAcid = mhacCodLocalAcid
        End Get
        Set(ByVal vData As String)
            mhacCodLocalAcid = vData
        End Set
    End Property
    Public Property CGCAcid() As String
        Get
            CGCAcid = mhacCGCAcid
        End Get
        Set(ByVal vData As String)
            mhacCGCAcid = vData
        End Set
    End Property
    ''' <summary>
    ''' Quoted literal on save, whereas EstadoAcid just below is bound as a parameter.
    ''' </summary>
    Public Property MunicipioAcid() As String
        Get
            MunicipioAcid = mhacMunicipioAcid
        End Get
        Set(ByVal vData As String)
            mhacMunicipioAcid = vData
        End Set
    End Property
    Public Property EstadoAcid() As String
        Get
            EstadoAcid = mhacEstadoAcid
        End Get
        Set(ByVal vData As String)
            mhacEstadoAcid = vData
        End Set
    End Property


    Public Property TpESInscLocal() As Short
        Get
            TpESInscLocal = mhacTpESInscLocal
        End Get
        Set(ByVal vData As Short)
            mhacTpESInscLocal = vData
        End Set
    End Property

    Public Property NrESInscLocal() As String
        Get
            NrESInscLocal = mhacNrESInscLocal
        End Get
        Set(ByVal vData As String)
            mhacNrESInscLocal = vData
        End Set
    End Property

    Public Property CodESAmbLocal() As String
        Get
            CodESAmbLocal = mhacCodESAmbLocal
        End Get
        Set(ByVal vData As String)
            mhacCodESAmbLocal = vData
        End Set
    End Property

    ''' <summary>
    ''' Bound as a parameter, while the description EspLocAcid is a quoted literal; the same
    ''' code-bound, description-quoted split applies to CodAgCauAcid/AgCauAcid and
    ''' CodAgCauDoe/AgCauDoe.
    ''' </summary>
    Public Property CodEspLocAcid() As String
        Get
            CodEspLocAcid = mhacCodEspLocAcid
        End Get
        Set(ByVal vData As String)
            mhacCodEspLocAcid = vData
        End Set
    End Property
    Public Property EspLocAcid() As String
        Get
            EspLocAcid = mhacEspLocAcid
        End Get
        Set(ByVal vData As String)
            mhacEspLocAcid = vData
        End Set
    End Property
    Public Property CodAgCauAcid() As String
        Get
            CodAgCauAcid = mhacCodAgCauAcid
        End Get
        Set(ByVal vData As String)
            mhacCodAgCauAcid = vData
        End Set
    End Property

    ''' <summary>
    ''' Write-only; the stored text is read back only through ESObservacaoCATd.
    ''' </summary>
    Public WriteOnly Property ESObservacaoCAT() As String
        Set(value As String)
            mhacESObservacaoCAT = value
        End Set
    End Property

    Public Property AgCauAcid() As String
        Get
            AgCauAcid = mhacAgCauAcid
        End Get
        Set(ByVal vData As String)
            mhacAgCauAcid = vData
        End Set
    End Property
    Public Property EspecifTipoAcidente() As String
        Get
            EspecifTipoAcidente = mhacEspecifTipoAcidente
        End Get
        Set(ByVal vData As String)
            mhacEspecifTipoAcidente = vData
        End Set
    End Property

    ''' <summary>
    ''' Bound as a parameter, as is CodPostalAcidente below.
    ''' </summary>
    Public Property CodPaisAcidente() As String
        Get
            CodPaisAcidente = mhacCodPaisAcidente
        End Get
        Set(ByVal vData As String)
            mhacCodPaisAcidente = vData
        End Set
    End Property

    Public Property CodPostalAcidente() As String
        Get
            CodPostalAcidente = mhacCodPostalAcidente
        End Get
        Set(ByVal vData As String)
            mhacCodPostalAcidente = vData
        End Set
    End Property

    ''' <summary>
    ''' The Short fields in this group are spliced as bare numbers; ESNrInscricaoRgCat is the only
    ''' member bound as a parameter.
    ''' </summary>
    Public Property ESTpRegistrador() As Short
        Get
            ESTpRegistrador = mhacESTpRegistrador
        End Get
        Set(ByVal vData As Short)
            mhacESTpRegistrador = vData
        End Set
    End Property
    Public Property ESTpInscricaoRgCat() As Short
        Get
            ESTpInscricaoRgCat = mhacESTpInscricaoRgCat
        End Get
        Set(ByVal vData As Short)
            mhacESTpInscricaoRgCat = vData
        End Set
    End Property
    Public Property ESNrInscricaoRgCat() As String
        Get
            ESNrInscricaoRgCat = mhacESNrInscricaoRgCat
        End Get
        Set(ByVal vData As String)
            mhacESNrInscricaoRgCat = vData
        End Set
    End Property
    Public Property ESIniciativaCAT() As Short
        Get
            ESIniciativaCAT = mhacESIniciativaCAT
        End Get
        Set(ByVal vData As Short)
            mhacESIniciativaCAT = vData
        End Set
    End Property
    ''' <summary>
    ''' Read-only counterpart of ESObservacaoCAT. After MontaSet or LeProximo it returns the
    ''' hacESObservacaoCAT column, or an empty string when that column is NULL.
    ''' </summary>
    Public ReadOnly Property ESObservacaoCATd() As String
        Get
            ESObservacaoCATd = mhacESObservacaoCAT
        End Get
    End Property

    ''' <summary>
    ''' Written by Salva as hacESLateralidade and read in sMoveDados under the all-lowercase column
    ''' name haceslateralidade.
    ''' </summary>
    Public Property ESLateralidade() As Short
        Get
            ESLateralidade = mhacESLateralidade
        End Get
        Set(ByVal vData As Short)
            mhacESLateralidade = vData
        End Set
    End Property

    Public Property AgCauAcid1() As String
        Get
            AgCauAcid1 = mhacAgCauAcid1
        End Get
        Set(ByVal vData As String)
            mhacAgCauAcid1 = vData
        End Set
    End Property
    Public Property AgCauAcid2() As String
        Get
            AgCauAcid2 = mhacAgCauAcid2
        End Get
        Set(ByVal vData As String)
            mhacAgCauAcid2 = vData
        End Set
    End Property
    Public Property AgCauAcid3() As String
        Get
            AgCauAcid3 = mhacAgCauAcid3
        End Get
        Set(ByVal vData As String)
            mhacAgCauAcid3 = vData
        End Set
    End Property


    Public Property CodAgCauDoe() As String
        Get
            CodAgCauDoe = mhacCodAgCauDoe
        End Get
        Set(ByVal vData As String)
            mhacCodAgCauDoe = vData
        End Set
    End Property
    Public Property AgCauDoe() As String
        Get
            AgCauDoe = mhacAgCauDoe
        End Get
        Set(ByVal vData As String)
            mhacAgCauDoe = vData
        End Set
    End Property
    Public Property AgCauDoe1() As String
        Get
            AgCauDoe1 = mhacAgCauDoe1
        End Get
        Set(ByVal vData As String)
            mhacAgCauDoe1 = vData
        End Set
    End Property
    Public Property AgCauDoe2() As String
        Get
            AgCauDoe2 = mhacAgCauDoe2
        End Get
        Set(ByVal vData As String)
            mhacAgCauDoe2 = vData
        End Set
    End Property
    Public Property AgCauDoe3() As String
        Get
            AgCauDoe3 = mhacAgCauDoe3
        End Get
        Set(ByVal vData As String)
            mhacAgCauDoe3 = vData
        End Set
    End Property


    Public Property DescrSitGeradora() As String
        Get
            DescrSitGeradora = mhacDescrSitGeradora
        End Get
        Set(ByVal vData As String)
            mhacDescrSitGeradora = vData
        End Set
    End Property
    Public Property RegPolicial() As Short
        Get
            RegPolicial = mhacRegPolicial
        End Get
        Set(ByVal vData As Short)
            mhacRegPolicial = vData
        End Set
    End Property

    Public Property Morte() As Short
        Get
            Morte = mhacMorte
        End Get
        Set(ByVal vData As Short)
            mhacMorte = vData
        End Set
    End Property

    Public Property Testem1Nome() As String
        Get
            Testem1Nome = mhacTestem1Nome
        End Get
        Set(ByVal vData As String)
            mhacTestem1Nome = vData
        End Set
    End Property
    Public Property Testem1Rua() As String
        Get
            Testem1Rua = mhacTestem1Rua
        End Get
        Set(ByVal vData As String)
            mhacTestem1Rua = vData
        End Set
    End Property
    Public Property Testem1Nro() As String
        Get
            Testem1Nro = mhacTestem1Nro
        End Get
        Set(ByVal vData As String)
            mhacTestem1Nro = vData
        End Set
    End Property
    Public Property Testem1Compl() As String
        Get
            Testem1Compl = mhacTestem1Compl
        End Get
        Set(ByVal vData As String)
            mhacTestem1Compl = vData
        End Set
    End Property
    Public Property Testem1Bairro() As String
        Get
            Testem1Bairro = mhacTestem1Bairro
        End Get
        Set(ByVal vData As String)
            mhacTestem1Bairro = vData
        End Set
    End Property
    Public Property Testem1CEP() As String
        Get
            Testem1CEP = mhacTestem1CEP
        End Get
        Set(ByVal vData As String)
            mhacTestem1CEP = vData
        End Set
    End Property
    Public Property Testem1Municipio() As String
        Get
            Testem1Municipio = mhacTestem1Municipio
        End Get
        Set(ByVal vData As String)
            mhacTestem1Municipio = vData
        End Set
    End Property
    Public Property Testem1UF() As String
        Get
            Testem1UF = mhacTestem1UF
        End Get
        Set(ByVal vData As String)
            mhacTestem1UF = vData
        End Set
    End Property
    Public Property Testem1Telef() As String
        Get
            Testem1Telef = mhacTestem1Telef
        End Get
        Set(ByVal vData As String)
            mhacTestem1Telef = vData
        End Set
    End Property

    Public Property Testem2Nome() As String
        Get
            Testem2Nome = mhacTestem2Nome
        End Get
        Set(ByVal vData As String)
            mhacTestem2Nome = vData
        End Set
    End Property
    Public Property Testem2Rua() As String
        Get
            Testem2Rua = mhacTestem2Rua
        End Get
        Set(ByVal vData As String)
            mhacTestem2Rua = vData
        End Set
    End Property
    Public Property Testem2Nro() As String
        Get
            Testem2Nro = mhacTestem2Nro
        End Get
        Set(ByVal vData As String)
            mhacTestem2Nro = vData
        End Set
    End Property
    Public Property Testem2Compl() As String
        Get
            Testem2Compl = mhacTestem2Compl
        End Get
        Set(ByVal vData As String)
            mhacTestem2Compl = vData
        End Set
    End Property
    Public Property Testem2Bairro() As String
        Get
            Testem2Bairro = mhacTestem2Bairro
        End Get
        Set(ByVal vData As String)
            mhacTestem2Bairro = vData
        End Set
    End Property
    Public Property Testem2CEP() As String
        Get
            Testem2CEP = mhacTestem2CEP
        End Get
        Set(ByVal vData As String)
            mhacTestem2CEP = vData
        End Set
    End Property
    Public Property Testem2Municipio() As String
        Get
            Testem2Municipio = mhacTestem2Municipio
        End Get
        Set(ByVal vData As String)
            mhacTestem2Municipio = vData
        End Set
    End Property
    Public Property Testem2UF() As String
        Get
            Testem2UF = mhacTestem2UF
        End Get
        Set(ByVal vData As String)
            mhacTestem2UF = vData
        End Set
    End Property
    Public Property Testem2Telef() As String
        Get
            Testem2Telef = mhacTestem2Telef
        End Get
        Set(ByVal vData As String)
            mhacTestem2Telef = vData
        End Set
    End Property
    ''' <summary>
    ''' Assigning the connection also switches MontaSet to whole-person mode by setting the TotalSet
    ''' flag, overwriting any TotalSet value written earlier.
    ''' </summary>
    Public Property BD() As ADODB.Connection
        Get
            BD = mvarCn
        End Get
        Set(ByVal vData As ADODB.Connection)
            mvarCn = vData
            mvarTotalSet = True
        End Set
    End Property
    ''' <summary>
    ''' Read-only status; see the codes on mvarRetorno. Operations do not clear it on entry, so
    ''' after a method that never sets it, such as BuscaChave, it still shows the result of an
    ''' earlier call.
    ''' </summary>
    Public ReadOnly Property Retorno() As Short
        Get
            Retorno = mvarRetorno
        End Get
    End Property
    ''' <summary>
    ''' False restricts MontaSet to the rows matching the full key; True lists all rows of the
    ''' person. Because BD sets it to True, write it after BD.
    ''' </summary>
    Public WriteOnly Property TotalSet() As Boolean
        Set(value As Boolean)
            mvarTotalSet = value
        End Set
    End Property
    ''' <summary>
    ''' Must be written before MontaSet and BuscaChave, which treat the constructor's -1 as not
    ''' informed.
    ''' </summary>
    Public WriteOnly Property TipoBanco() As Short
        Set(value As Short)
            mvarTipoBanco = value
        End Set
    End Property
    Public WriteOnly Property OrdemSet() As Short
        Set(value As Short)
            mvarOrdemSet = value
        End Set
    End Property
    ''' <summary>
    ''' Loads rows into mvarDset and copies the first into the fields. Its preconditions are a
    ''' connection and a TipoBanco other than -1; each failure shows a critical message and sets
    ''' Retorno 2 without querying. With TotalSet False the query matches the full key; with
    ''' TotalSet True it returns every row of the person ordered by start date, and LeProximo walks
    ''' the rest.
    ''' </summary>
    Public Sub MontaSet()
        Dim vSQL As String = ""
        Dim vParam As New List(Of String)
        If mvarCn Is Nothing Then
            MsgBox6("oHistAcDoeOc:Banco de Dados não informado!",
                    MsgBoxStyle.Critical, "Método: MontaSet")
            mvarRetorno = 2
            Exit Sub
        End If
        If mvarTipoBanco = -1 Then
            MsgBox6("oHistAcDoeOc:Tipo do Banco de Dados não informado!",
                    MsgBoxStyle.Critical, "Método: MontaSet")
            mvarRetorno = 2
            Exit Sub
        End If
        ' The error handler is armed only after the precondition checks, so those two checks
        ' report by message box and never reach CR_TrataErros.
        On Error GoTo TrataErro
        ' An earlier MontaSet's recordset is closed first; without this, a second call would drop
        ' the only reference to the first recordset while it was still open.
        If Not mvarDset Is Nothing Then
            mvarDset.Close()
            mvarDset = Nothing
        End If
        vSQL = "SELECT * FROM HIST_ACIDTRAB_DOENCA_OCUP"
        vSQL = vSQL & " WHERE "
        ' The person code is spliced as a number. Example: CodPessoa 123 in whole-person mode
        ' gives SELECT * FROM HIST_ACIDTRAB_DOENCA_OCUP WHERE  hacCodPessoa = 123 ORDER BY
        ' hacDataInicioAfast ASC.
        vSQL = vSQL & " hacCodPessoa = " & mhacCodPessoa
        If Not mvarTotalSet Then
            ' The date is spliced after CR_FormatData, but the afastamento type is the single
            ' bound parameter, so vParam holds one value in keyed mode and none in whole-person
            ' mode.
            vSQL = vSQL & " AND hacDataInicioAfast = " & CR77Lib.oLib.CR_FormatData(mhacDataInicioAfast, mvarTipoBanco)
            vSQL = vSQL & " AND hacTipoAfastamento = ?"
            vParam.Add(mhacTipoAfastamento)
        Else
            vSQL = vSQL & " ORDER BY hacDataInicioAfast ASC"
        End If
        ' An empty result is EOF at once and gives Retorno 1; the fields keep whatever values they
        ' held before, since sMoveDados is not called.
        mvarDset = fExecuta(vSQL, vParam)
        If mvarDset.EOF Then
            mvarRetorno = 1
            Exit Sub
        End If
        ' On success sMoveDados sets Retorno to 0 after copying the row; if a column read fails it
        ' sets 2 instead.
        Call sMoveDados()
        Exit Sub
TrataErro:
        ' Any runtime error in building or running the query lands here, including a failure
        ' inside the CR77Lib formatters. If it happens after the old recordset was released,
        ' mvarDset is Nothing and a following LeProximo answers 1.
        Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MontaSet")
        mvarRetorno = 2
    End Sub
    Public Property NroCAT() As String
        Get
            NroCAT = mhacNroCAT
        End Get
        Set(ByVal vData As String)
            mhacNroCAT = vData
        End Set
    End Property

    ''' <summary>
    ''' Checks whether a row with the full current key exists and records the answer for Salva. It
    ''' needs TipoBanco but, unlike MontaSet, does not test BD, so a missing connection shows up as
    ''' a runtime error handled below. The Boolean result mirrors mvarChaveExiste, and Retorno is
    ''' left untouched.
    ''' </summary>
    Public Function BuscaChave() As Boolean
        Dim rs As ADODB.Recordset
        Dim vSQL As String = ""
        Dim vParam As New List(Of String)
        ' Returning here gives False and leaves both flags as any earlier call left them.
        If mvarTipoBanco = -1 Then
            MsgBox6("oHistAcDoeOc:Tipo do Banco de Dados não informado!",
                    MsgBoxStyle.Critical, "Método: BuscaChave")
            Exit Function
        End If
        On Error GoTo TrataErro
        vSQL = "SELECT * FROM HIST_ACIDTRAB_DOENCA_OCUP"
        vSQL = vSQL & " WHERE "
        vSQL = vSQL & " hacCodPessoa = " & mhacCodPessoa
        vSQL = vSQL & " AND hacDataInicioAfast = " & CR77Lib.oLib.CR_FormatData(mhacDataInicioAfast, mvarTipoBanco)
        vSQL = vSQL & " AND hacTipoAfastamento = ?"
        vParam.Add(mhacTipoAfastamento)
        ' Uses a local recordset, so the one MontaSet left in mvarDset is not disturbed and
        ' LeProximo can continue afterwards.
        rs = fExecuta(vSQL, vParam)
        If rs.EOF Then
            mvarChaveExiste = False
            BuscaChave = False
        Else
            mvarChaveExiste = True
            BuscaChave = True
        End If
        ' Marks that a lookup ran; Salva depends on this flag, not on the function's return value.
        mvarBuscaChave = True
' The success path falls through into this label, so the lookup recordset is closed on both the
' normal and the error path.
TrataRetorno:
        If Not rs Is Nothing Then rs.Close()
        rs = Nothing
        Exit Function
TrataErro:
        ' On error the lookup counts as not run: mvarBuscaChave False makes a following Salva stop
        ' with Retorno 2, and Resume sends control to the cleanup above. mvarChaveExiste keeps its
        ' previous value.
        Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: BuscaChave")
        mvarBuscaChave = False
        BuscaChave = False
        Resume TrataRetorno
    End Function
    ''' <summary>
    ''' Writes the current fields as one row: pModo 1 asks for an INSERT, any other value for an
    ''' UPDATE of the row with the current key. Key found with pModo 1 gives Retorno 15, key missing
    ''' with another pModo gives 45, and the two matching cases build and run the statement.
    ''' BuscaChave's flags are not updated after the write, so they still describe the state before
    ''' it.
    ''' </summary>
    Public Sub Salva(ByVal pModo As Short)
        Dim vInsert As Short
        Dim vSQL As String = ""
        Dim vParam As New List(Of String)
        ' A BuscaChave that never ran or ended in error blocks the save; no lookup is done here as
        ' a fallback.
        If mvarBuscaChave = False Then
            MsgBox6("oHistAcDoeOc:Método BuscaChave não executado!",
                    MsgBoxStyle.Critical, "Método: Salva")
            mvarRetorno = 2
            Exit Sub
        End If
        On Error GoTo TrataErro
        ' Example: BuscaChave found the row and Salva(2) is called, so vInsert becomes 0 and the
        ' UPDATE branch runs; with Salva(1) in the same state the method stops with 15 before
        ' building any SQL.
        If mvarChaveExiste Then
            If pModo = 1 Then
                mvarRetorno = 15
                Exit Sub
            Else
                vInsert = 0
            End If
        Else
            If pModo = 1 Then
                vInsert = 1
            Else
                mvarRetorno = 45
                Exit Sub
            End If
        End If

        ' Text reaches the database in two ways: as '?' placeholders whose values are appended to
        ' vParam, or as literals quoted here after CR_fCheckTexto. ADO binds parameters by
        ' position, so each vParam.Add must come in the same order as its '?' in the text; a new
        ' column in the middle needs its placeholder and its Add at matching positions.
        If vInsert = 1 Then
            ' The column list names 106 columns, and the VALUES list below must supply exactly one
            ' value for each, in the same order.
            vSQL = "INSERT INTO HIST_ACIDTRAB_DOENCA_OCUP("
            vSQL = vSQL & "hacCodPessoa,"
            vSQL = vSQL & "hacDataInicioAfast,"
            vSQL = vSQL & "hacTipoAfastamento,"
            vSQL = vSQL & "hacAcidDoenca,"
            vSQL = vSQL & "hacHoraAcidente,"
            vSQL = vSQL & "hacLotacaoAcidTrabalho,"
            vSQL = vSQL & "hacCodAcidTrabalho,"
            vSQL = vSQL & "hacCodDoencaOcupac,"
            vSQL = vSQL & "hacGravidade,"
            vSQL = vSQL & "hacLocalAtingido,"
            vSQL = vSQL & "hacReserva,"
            vSQL = vSQL & "hacTipoCAT,"
            vSQL = vSQL & "hacDtObito,"
            vSQL = vSQL & "hacFilPrevSocial,"
            vSQL = vSQL & "hacAposentado,"
            vSQL = vSQL & "hacArea,"
            vSQL = vSQL & "hacNroHorasTrab,"
            vSQL = vSQL & "hacAfastamento,"
            vSQL = vSQL & "hacDtUltDiaTrab,"
            vSQL = vSQL & "hacCodLocalAcid,"
            vSQL = vSQL & "hacCGCAcid,"
            vSQL = vSQL & "hacMunicipioAcid,"
            vSQL = vSQL & "hacEstadoAcid,"
            vSQL = vSQL & "hacCodEspLocAcid,"
            vSQL = vSQL & "hacEspLocAcid,"
            vSQL = vSQL & "hacCodAgCauAcid,"
            vSQL = vSQL & "hacAgCauAcid,"
            vSQL = vSQL & "hacCodAgCauDoe,"
            vSQL = vSQL & "hacAgCauDoe,"
            vSQL = vSQL & "hacDescrSitGeradora,"
            vSQL = vSQL & "hacRegPolicial,"
            vSQL = vSQL & "hacMorte,"
            vSQL = vSQL & "hacTestem1Nome,"
            vSQL = vSQL & "hacTestem1Rua,"
            vSQL = vSQL & "hacTestem1Nro,"
            vSQL = vSQL & "hacTestem1Compl,"
            vSQL = vSQL & "hacTestem1Bairro,"
            vSQL = vSQL & "hacTestem1CEP,"
            vSQL = vSQL & "hacTestem1Municipio,"
            vSQL = vSQL & "hacTestem1UF,"
            vSQL = vSQL & "hacTestem1Telef,"
            vSQL = vSQL & "hacTestem2Nome,"
            vSQL = vSQL & "hacTestem2Rua,"
            vSQL = vSQL & "hacTestem2Nro,"
            vSQL = vSQL & "hacTestem2Compl,"
            vSQL = vSQL & "hacTestem2Bairro,"
            vSQL = vSQL & "hacTestem2CEP,"
            vSQL = vSQL & "hacTestem2Municipio,"
            vSQL = vSQL & "hacTestem2UF,"
            vSQL = vSQL & "hacTestem2Telef,"
            vSQL = vSQL & "hacDataEmissaoCAT,"
            vSQL = vSQL & "hacNroCAT,"
            'NOVO MODELO CAT-PREVIDENCIA 2007
            vSQL = vSQL & "hacESIndCatParcial,"
            vSQL = vSQL & "hacESCodSitGeradora,"
            vSQL = vSQL & "hacESTpLogradouro,"
            vSQL = vSQL & "hacESDescLogradouro,"
            vSQL = vSQL & "hacESNrLogradouro,"
            vSQL = vSQL & "hacESComplemento,"
            vSQL = vSQL & "hacESBairro,"
            vSQL = vSQL & "hacESCEP,"
            vSQL = vSQL & "hacCodMunicipio,"
            vSQL = vSQL & "hacESTestem1TpLogradouro,"
            vSQL = vSQL & "hacESTestem1CodMunicipio,"
            vSQL = vSQL & "hacESTestem2TpLogradouro,"
            vSQL = vSQL & "hacESTestem2CodMunicipio,"
            vSQL = vSQL & "hacESDtCatOrigem,"
            vSQL = vSQL & "hacESNrCatOrigem,"
            vSQL = vSQL & "hacESCodCNES,"
            vSQL = vSQL & "hacESDtAtendimento,"
            vSQL = vSQL & "hacESHrAtendimento,"
            vSQL = vSQL & "hacESIndInternacao,"
            vSQL = vSQL & "hacESDurTratamento,"
            vSQL = vSQL & "hacESIndAfastamento,"
            vSQL = vSQL & "hacESDescLesao1,"
            vSQL = vSQL & "hacESDescLesao2,"
            vSQL = vSQL & "hacESDescLesao3,"
            vSQL = vSQL & "hacESDescLesao4,"
            vSQL = vSQL & "hacESDiagProvavel1,"
            vSQL = vSQL & "hacESDiagProvavel2,"
            vSQL = vSQL & "hacESDiagProvavel3,"
            vSQL = vSQL & "hacESDiagProvavel4,"
            vSQL = vSQL & "hacESObservacao1,"
            vSQL = vSQL & "hacESObservacao2,"
            vSQL = vSQL & "hacESObservacao3,"
            vSQL = vSQL & "hacESObservacao4,"
            vSQL = vSQL & "hacLocalAtingido1,"
            vSQL = vSQL & "hacLocalAtingido2,"
            vSQL = vSQL & "hacLocalAtingido3,"
            vSQL = vSQL & "hacAgCauAcid1,"
            vSQL = vSQL & "hacAgCauAcid2,"
            vSQL = vSQL & "hacAgCauAcid3,"
            vSQL = vSQL & "hacAgCauDoe1,"
            vSQL = vSQL & "hacAgCauDoe2,"
            vSQL = vSQL & "hacAgCauDoe3,"
            vSQL = vSQL & "hacESTpRegistrador,"
            vSQL = vSQL & "hacESTpInscricaoRgCat,"
            vSQL = vSQL & "hacESNrInscricaoRgCat,"
            vSQL = vSQL & "hacESIniciativaCAT,"
            vSQL = vSQL & "hacESObservacaoCAT,"
            vSQL = vSQL & "hacESLateralidade,"
            vSQL = vSQL & "hacEspecifTipoAcidente,"
            vSQL = vSQL & "hacCodPaisAcidente,"
            vSQL = vSQL & "hacCodPostalAcidente,"
            vSQL = vSQL & "hacTpESInscLocal,"
            vSQL = vSQL & "hacNrESInscLocal,"
            vSQL = vSQL & "hacCodESAmbLocal"
            vSQL = vSQL & ")"
            ' The INSERT binds 34 values, in placeholder order from TipoAfastamento and
            ' HoraAcidente through to CodESAmbLocal; every other value is spliced into this text.
            vSQL = vSQL & " VALUES ("
            ' The person code comes first and, being an Integer, is spliced without quotes.
            vSQL = vSQL & mhacCodPessoa & ","
            ' Blank means empty or only spaces after Trim; such a start date is inserted as NULL
            ' even though it is part of the key.
            If Trim(mhacDataInicioAfast) = "" Then
                vSQL = vSQL & "NULL,"
            Else
                vSQL = vSQL & CR77Lib.oLib.CR_FormatDataEdit(mhacDataInicioAfast, mvarTipoBanco, "") & ","
            End If
            ' The key's afastamento type is the first bound parameter of the INSERT.
            vSQL = vSQL & "?,"
            vParam.Add(mhacTipoAfastamento)
            vSQL = vSQL & mhacAcidDoenca & ","
            vSQL = vSQL & "?,"
            vParam.Add(mhacHoraAcidente)
            ' From here the columns alternate: LotacaoAcidTrabalho, LocalAtingido and Reserva are
            ' quoted literals, while the accident code, occupational disease code and gravity
            ' between them are bound.
            vSQL = vSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(mhacLotacaoAcidTrabalho) & "',"
            vSQL = vSQL & "?,"
            vParam.Add(mhacCodAcidTrabalho)
            vSQL = vSQL & "?,"
            vParam.Add(mhacCodDoencaOcupac)
            vSQL = vSQL & "?,"
            vParam.Add(mhacGravidade)
            vSQL = vSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(mhacLocalAtingido) & "',"
            vSQL = vSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(mhacReserva) & "',"
            ' Short fields such as TipoCAT are spliced with VB's implicit number-to-text
            ' conversion, so 2 appears in the SQL as 2.
            vSQL = vSQL & mhacTipoCAT & ","
            If Trim(mhacDtObito) = "" Then
                vSQL = vSQL & "NULL,"
            Else
                vSQL = vSQL & CR77Lib.oLib.CR_FormatDataEdit(mhacDtObito, mvarTipoBanco, "") & ","
            End If
            vSQL = vSQL & mhacFilPrevSocial & ","
            vSQL = vSQL & mhacAposentado & ","
            vSQL = vSQL & mhacArea & ","
            ' The hours figure is the only value converted with CStr and then CR_DesformatVlr
            ' before being placed as a number.
            vSQL = vSQL & CR77Lib.oLib.CR_DesformatVlr(CStr(mhacNroHorasTrab)) & ","
            vSQL = vSQL & mhacAfastamento & ","
            If Trim(mhacDtUltDiaTrab) = "" Then
                vSQL = vSQL & "NULL,"
            Else
                vSQL = vSQL & CR77Lib.oLib.CR_FormatDataEdit(mhacDtUltDiaTrab, mvarTipoBanco, "") & ","
            End If
            ' CodLocalAcid is bound, while the CGC and municipality of the accident place right
            ' after it are literals.
            vSQL = vSQL & "?,"
            vParam.Add(mhacCodLocalAcid)
            vSQL = vSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(mhacCGCAcid) & "',"
            vSQL = vSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(mhacMunicipioAcid) & "',"
            vSQL = vSQL & "?,"
            vParam.Add(mhacEstadoAcid)
            vSQL = vSQL & "?,"
            vParam.Add(mhacCodEspLocAcid)
            vSQL = vSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(mhacEspLocAcid) & "',"
            vSQL = vSQL & "?,"
            vParam.Add(mhacCodAgCauAcid)
            vSQL = vSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(mhacAgCauAcid) & "',"
            vSQL = vSQL & "?,"
            vParam.Add(mhacCodAgCauDoe)
            vSQL = vSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(mhacAgCauDoe) & "',"
            vSQL = vSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(mhacDescrSitGeradora) & "',"
            vSQL = vSQL & mhacRegPolicial & ","
            vSQL = vSQL & mhacMorte & ","
            ' Each witness is written as name and street literal, number bound, complement and
            ' district literal, CEP bound, municipality literal, UF bound and phone literal; the
            ' UPDATE branch repeats this pattern.
            vSQL = vSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(mhacTestem1Nome) & "',"
            vSQL = vSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(mhacTestem1Rua) & "',"
            vSQL = vSQL & "?,"
            vParam.Add(mhacTestem1Nro)
            vSQL = vSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(mhacTestem1Compl) & "',"
            vSQL = vSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(mhacTestem1Bairro) & "',"
            vSQL = vSQL & "?,"
            vParam.Add(mhacTestem1CEP)
            vSQL = vSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(mhacTestem1Municipio) & "',"
            vSQL = vSQL & "?,"
            vParam.Add(mhacTestem1UF)
            vSQL = vSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(mhacTestem1Telef) & "',"
            vSQL = vSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(mhacTestem2Nome) & "',"
            vSQL = vSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(mhacTestem2Rua) & "',"
            vSQL = vSQL & "?,"
            vParam.Add(mhacTestem2Nro)
            vSQL = vSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(mhacTestem2Compl) & "',"
            vSQL = vSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(mhacTestem2Bairro) & "',"
            vSQL = vSQL & "?,"
            vParam.Add(mhacTestem2CEP)
            vSQL = vSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(mhacTestem2Municipio) & "',"
            vSQL = vSQL & "?,"
            vParam.Add(mhacTestem2UF)
            vSQL = vSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(mhacTestem2Telef) & "',"
            ' DataEmissaoCAT is the last date of the older block; NroCAT and then the hacES
            ' columns follow.
            If Trim(mhacDataEmissaoCAT) = "" Then
                vSQL = vSQL & "NULL,"
            Else
                vSQL = vSQL & CR77Lib.oLib.CR_FormatDataEdit(mhacDataEmissaoCAT, mvarTipoBanco, "") & ","
            End If
            vSQL = vSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(mhacNroCAT) & "',"
            ' ESIndCatParcial opens the newer column block and, as a Short, is spliced directly.
            vSQL = vSQL & mhacESIndCatParcial & ","
            vSQL = vSQL & "?,"
            vParam.Add(mhacESCodSitGeradora)
            vSQL = vSQL & "?,"
            vParam.Add(mhacESTpLogradouro)
            vSQL = vSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(mhacESDescLogradouro) & "',"
            vSQL = vSQL & "?,"
            vParam.Add(mhacESNrLogradouro)
            vSQL = vSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(mhacESComplemento) & "',"
            vSQL = vSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(mhacESBairro) & "',"
            vSQL = vSQL & "?,"
            vParam.Add(mhacESCEP)
            vSQL = vSQL & "?,"
            vParam.Add(mhacCodMunicipio)
            ' The four witness street-type and municipality codes are bound, one placeholder each,
            ' in the order witness 1 type, witness 1 municipality, witness 2 type, witness 2
            ' municipality.
            vSQL = vSQL & "?,"
            vParam.Add(mhacESTestem1TpLogradouro)
            vSQL = vSQL & "?,"
            vParam.Add(mhacESTestem1CodMunicipio)
            vSQL = vSQL & "?,"
            vParam.Add(mhacESTestem2TpLogradouro)
            vSQL = vSQL & "?,"
            vParam.Add(mhacESTestem2CodMunicipio)
            ' The origin CAT date and the attendance date use the same blank-to-NULL rule as the
            ' other dates.
            If Trim(mhacESDtCatOrigem) = "" Then
                vSQL = vSQL & "NULL,"
            Else
                vSQL = vSQL & CR77Lib.oLib.CR_FormatDataEdit(mhacESDtCatOrigem, mvarTipoBanco, "") & ","
            End If
            vSQL = vSQL & "?,"
            vParam.Add(mhacESNrCatOrigem)
            vSQL = vSQL & "?,"
            vParam.Add(mhacESCodCNES)
            If Trim(mhacESDtAtendimento) = "" Then
                vSQL = vSQL & "NULL,"
            Else
                vSQL = vSQL & CR77Lib.oLib.CR_FormatDataEdit(mhacESDtAtendimento, mvarTipoBanco, "") & ","
            End If
            vSQL = vSQL & "?,"
            vParam.Add(mhacESHrAtendimento)
            ' Three Short indicators are spliced raw, in the order internment, treatment duration,
            ' leave.
            vSQL = vSQL & mhacESIndInternacao & ","
            vSQL = vSQL & mhacESDurTratamento & ","
            vSQL = vSQL & mhacESIndAfastamento & ","
            ' From here to AgCauDoe3 all 21 values are quoted literals: four lesion descriptions,
            ' four diagnoses, four observations, then three each of LocalAtingido, AgCauAcid and
            ' AgCauDoe.
            vSQL = vSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(mhacESDescLesao1) & "',"
            vSQL = vSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(mhacESDescLesao2) & "',"
            vSQL = vSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(mhacESDescLesao3) & "',"
            vSQL = vSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(mhacESDescLesao4) & "',"
            vSQL = vSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(mhacESDiagProvavel1) & "',"
            vSQL = vSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(mhacESDiagProvavel2) & "',"
            vSQL = vSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(mhacESDiagProvavel3) & "',"
            vSQL = vSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(mhacESDiagProvavel4) & "',"
            vSQL = vSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(mhacESObservacao1) & "',"
            vSQL = vSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(mhacESObservacao2) & "',"
            vSQL = vSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(mhacESObservacao3) & "',"
            vSQL = vSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(mhacESObservacao4) & "',"
            vSQL = vSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(mhacLocalAtingido1) & "',"
            vSQL = vSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(mhacLocalAtingido2) & "',"
            vSQL = vSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(mhacLocalAtingido3) & "',"
            vSQL = vSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(mhacAgCauAcid1) & "',"
            vSQL = vSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(mhacAgCauAcid2) & "',"
            vSQL = vSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(mhacAgCauAcid3) & "',"
            vSQL = vSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(mhacAgCauDoe1) & "',"
            vSQL = vSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(mhacAgCauDoe2) & "',"
            vSQL = vSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(mhacAgCauDoe3) & "',"
            ' Registrar type and registration type are numbers; the registration number after them
            ' is bound, and the initiative indicator is spliced again.
            vSQL = vSQL & mhacESTpRegistrador & ","
            vSQL = vSQL & mhacESTpInscricaoRgCat & ","
            vSQL = vSQL & "?,"
            vParam.Add(mhacESNrInscricaoRgCat)
            vSQL = vSQL & mhacESIniciativaCAT & ","
            vSQL = vSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(mhacESObservacaoCAT) & "',"
            vSQL = vSQL & mhacESLateralidade & ","
            vSQL = vSQL & "?,"
            vParam.Add(mhacEspecifTipoAcidente)
            vSQL = vSQL & "?,"
            vParam.Add(mhacCodPaisAcidente)
            vSQL = vSQL & "?,"
            vParam.Add(mhacCodPostalAcidente)
            ' TpESInscLocal is spliced, and the last two values are bound.
            vSQL = vSQL & mhacTpESInscLocal & ","
            vSQL = vSQL & "?,"
            vParam.Add(mhacNrESInscLocal)
            ' This placeholder has no trailing comma because CodESAmbLocal closes both the column
            ' list and the VALUES list; a new column after it needs a comma added here.
            vSQL = vSQL & "?"
            vParam.Add(mhacCodESAmbLocal)

            vSQL = vSQL & ")"
        Else
            ' The UPDATE rewrites every non-key column. hacCodPessoa, hacDataInicioAfast and
            ' hacTipoAfastamento appear only in the WHERE clause, so this branch cannot change a
            ' key value.
            vSQL = "UPDATE HIST_ACIDTRAB_DOENCA_OCUP SET "
            vSQL = vSQL & "hacAcidDoenca = " & mhacAcidDoenca & ","
            ' HoraAcidente is the first bound parameter here, unlike the INSERT where the
            ' afastamento type comes first; the type is added last instead, for the WHERE clause.
            vSQL = vSQL & "hacHoraAcidente = ?,"
            vParam.Add(mhacHoraAcidente)
            vSQL = vSQL & "hacLotacaoAcidTrabalho ='" & CR77Lib.oLib.CR_fCheckTexto(mhacLotacaoAcidTrabalho) & "',"
            vSQL = vSQL & "hacCodAcidTrabalho = ?,"
            vParam.Add(mhacCodAcidTrabalho)
            vSQL = vSQL & "hacCodDoencaOcupac = ?,"
            vParam.Add(mhacCodDoencaOcupac)
            vSQL = vSQL & "hacGravidade = ?,"
            vParam.Add(mhacGravidade)
            vSQL = vSQL & "hacLocalAtingido ='" & CR77Lib.oLib.CR_fCheckTexto(mhacLocalAtingido) & "',"
            vSQL = vSQL & "hacReserva ='" & CR77Lib.oLib.CR_fCheckTexto(mhacReserva) & "',"
            vSQL = vSQL & "hacTipoCAT = " & mhacTipoCAT & ","
            ' Unlike the INSERT, which tests only for blank text, the UPDATE writes NULL for any
            ' value IsDate6 does not accept and formats the rest.
            If Not IsDate6(mhacDtObito) Then
                vSQL = vSQL & "hacDtObito = NULL,"
            Else
                vSQL = vSQL & "hacDtObito = " & CR77Lib.oLib.CR_FormatDataEdit(mhacDtObito, mvarTipoBanco, "") & ","
            End If
            vSQL = vSQL & "hacFilPrevSocial = " & mhacFilPrevSocial & ","
            vSQL = vSQL & "hacAposentado = " & mhacAposentado & ","
            vSQL = vSQL & "hacArea = " & mhacArea & ","
            vSQL = vSQL & "hacNroHorasTrab = " & CR77Lib.oLib.CR_DesformatVlr(CStr(mhacNroHorasTrab)) & ","
            vSQL = vSQL & "hacAfastamento = " & mhacAfastamento & ","
            If Not IsDate6(mhacDtUltDiaTrab) Then
                vSQL = vSQL & "hacDtUltDiaTrab = NULL,"
            Else
                vSQL = vSQL & "hacDtUltDiaTrab = " & CR77Lib.oLib.CR_FormatDataEdit(mhacDtUltDiaTrab, mvarTipoBanco, "") & ","
            End If
            vSQL = vSQL & "hacCodLocalAcid = ?,"
            vParam.Add(mhacCodLocalAcid)
            vSQL = vSQL & "hacCGCAcid ='" & CR77Lib.oLib.CR_fCheckTexto(mhacCGCAcid) & "',"
            vSQL = vSQL & "hacMunicipioAcid ='" & CR77Lib.oLib.CR_fCheckTexto(mhacMunicipioAcid) & "',"
            vSQL = vSQL & "hacEstadoAcid = ?,"
            vParam.Add(mhacEstadoAcid)
            vSQL = vSQL & "hacCodEspLocAcid = ?,"
            vParam.Add(mhacCodEspLocAcid)
            vSQL = vSQL & "hacEspLocAcid ='" & CR77Lib.oLib.CR_fCheckTexto(mhacEspLocAcid) & "',"
            vSQL = vSQL & "hacCodAgCauAcid = ?,"
            vParam.Add(mhacCodAgCauAcid)
            vSQL = vSQL & "hacAgCauAcid ='" & CR77Lib.oLib.CR_fCheckTexto(mhacAgCauAcid) & "',"
            vSQL = vSQL & "hacCodAgCauDoe = ?,"
            vParam.Add(mhacCodAgCauDoe)
            vSQL = vSQL & "hacAgCauDoe ='" & CR77Lib.oLib.CR_fCheckTexto(mhacAgCauDoe) & "',"
            vSQL = vSQL & "hacDescrSitGeradora ='" & CR77Lib.oLib.CR_fCheckTexto(mhacDescrSitGeradora) & "',"
            vSQL = vSQL & "hacRegPolicial = " & mhacRegPolicial & ","
            vSQL = vSQL & "hacMorte = " & mhacMorte & ","
            vSQL = vSQL & "hacTestem1Nome ='" & CR77Lib.oLib.CR_fCheckTexto(mhacTestem1Nome) & "',"
            vSQL = vSQL & "hacTestem1Rua ='" & CR77Lib.oLib.CR_fCheckTexto(mhacTestem1Rua) & "',"
            vSQL = vSQL & "hacTestem1Nro = ?,"
            vParam.Add(mhacTestem1Nro)
            vSQL = vSQL & "hacTestem1Compl ='" & CR77Lib.oLib.CR_fCheckTexto(mhacTestem1Compl) & "',"
            vSQL = vSQL & "hacTestem1Bairro ='" & CR77Lib.oLib.CR_fCheckTexto(mhacTestem1Bairro) & "',"
            vSQL = vSQL & "hacTestem1CEP = ?,"
            vParam.Add(mhacTestem1CEP)
            vSQL = vSQL & "hacTestem1Municipio ='" & CR77Lib.oLib.CR_fCheckTexto(mhacTestem1Municipio) & "',"
            vSQL = vSQL & "hacTestem1UF = ?,"
            vParam.Add(mhacTestem1UF)
            vSQL = vSQL & "hacTestem1Telef ='" & CR77Lib.oLib.CR_fCheckTexto(mhacTestem1Telef) & "',"
            vSQL = vSQL & "hacTestem2Nome ='" & CR77Lib.oLib.CR_fCheckTexto(mhacTestem2Nome) & "',"
            vSQL = vSQL & "hacTestem2Rua ='" & CR77Lib.oLib.CR_fCheckTexto(mhacTestem2Rua) & "',"
            vSQL = vSQL & "hacTestem2Nro = ?,"
            vParam.Add(mhacTestem2Nro)
            vSQL = vSQL & "hacTestem2Compl ='" & CR77Lib.oLib.CR_fCheckTexto(mhacTestem2Compl) & "',"
            vSQL = vSQL & "hacTestem2Bairro ='" & CR77Lib.oLib.CR_fCheckTexto(mhacTestem2Bairro) & "',"
            vSQL = vSQL & "hacTestem2CEP = ?,"
            vParam.Add(mhacTestem2CEP)
            vSQL = vSQL & "hacTestem2Municipio ='" & CR77Lib.oLib.CR_fCheckTexto(mhacTestem2Municipio) & "',"
            vSQL = vSQL & "hacTestem2UF = ?,"
            vParam.Add(mhacTestem2UF)
            vSQL = vSQL & "hacTestem2Telef ='" & CR77Lib.oLib.CR_fCheckTexto(mhacTestem2Telef) & "',"
            If Not IsDate6(mhacDataEmissaoCAT) Then
                vSQL = vSQL & "hacDataEmissaoCAT = NULL,"
            Else
                vSQL = vSQL & "hacDataEmissaoCAT = " & CR77Lib.oLib.CR_FormatDataEdit(mhacDataEmissaoCAT, mvarTipoBanco, "") & ","
            End If
            vSQL = vSQL & "hacNroCAT ='" & CR77Lib.oLib.CR_fCheckTexto(mhacNroCAT) & "',"
            'NOVO MODELO CAT-PREVIDENCIA
            vSQL = vSQL & "hacESIndCatParcial = " & mhacESIndCatParcial & ","
            vSQL = vSQL & "hacESCodSitGeradora = ?,"
            vParam.Add(mhacESCodSitGeradora)
            vSQL = vSQL & "hacESTpLogradouro = ?,"
            vParam.Add(mhacESTpLogradouro)
            vSQL = vSQL & "hacESDescLogradouro = '" & CR77Lib.oLib.CR_fCheckTexto(mhacESDescLogradouro) & "',"
            vSQL = vSQL & "hacESNrLogradouro = ?,"
            vParam.Add(mhacESNrLogradouro)
            vSQL = vSQL & "hacESComplemento = '" & CR77Lib.oLib.CR_fCheckTexto(mhacESComplemento) & "',"
            vSQL = vSQL & "hacESBairro = '" & CR77Lib.oLib.CR_fCheckTexto(mhacESBairro) & "',"
            vSQL = vSQL & "hacESCEP = ?,"
            vParam.Add(mhacESCEP)
            vSQL = vSQL & "hacCodMunicipio = ?,"
            vParam.Add(mhacCodMunicipio)
            vSQL = vSQL & "hacESTestem1TpLogradouro = ?,"
            vParam.Add(mhacESTestem1TpLogradouro)
            vSQL = vSQL & "hacESTestem1CodMunicipio = ?,"
            vParam.Add(mhacESTestem1CodMunicipio)
            vSQL = vSQL & "hacESTestem2TpLogradouro = ?,"
            vParam.Add(mhacESTestem2TpLogradouro)
            vSQL = vSQL & "hacESTestem2CodMunicipio = ?,"
            vParam.Add(mhacESTestem2CodMunicipio)

            If Not IsDate6(mhacESDtCatOrigem) Then
                vSQL = vSQL & "hacESDtCatOrigem = NULL,"
            Else
                vSQL = vSQL & "hacESDtCatOrigem = " & CR77Lib.oLib.CR_FormatDataEdit(mhacESDtCatOrigem, mvarTipoBanco, "") & ","
            End If
            vSQL = vSQL & "hacESNrCatOrigem = ?,"
            vParam.Add(mhacESNrCatOrigem)
            vSQL = vSQL & "hacESCodCNES = ?,"
            vParam.Add(mhacESCodCNES)
            If Not IsDate6(mhacESDtAtendimento) Then
                vSQL = vSQL & "hacESDtAtendimento = NULL,"
            Else
                vSQL = vSQL & "hacESDtAtendimento = " & CR77Lib.oLib.CR_FormatDataEdit(mhacESDtAtendimento, mvarTipoBanco, "") & ","
            End If
            vSQL = vSQL & "hacESHrAtendimento = ?,"
            vParam.Add(mhacESHrAtendimento)
            vSQL = vSQL & "hacESIndInternacao = " & mhacESIndInternacao & ","
            vSQL = vSQL & "hacESDurTratamento = " & mhacESDurTratamento & ","
            vSQL = vSQL & "hacESIndAfastamento = " & mhacESIndAfastamento & ","
            vSQL = vSQL & "hacESDescLesao1 = '" & CR77Lib.oLib.CR_fCheckTexto(mhacESDescLesao1) & "',"
            vSQL = vSQL & "hacESDescLesao2 = '" & CR77Lib.oLib.CR_fCheckTexto(mhacESDescLesao2) & "',"
            vSQL = vSQL & "hacESDescLesao3 = '" & CR77Lib.oLib.CR_fCheckTexto(mhacESDescLesao3) & "',"
            vSQL = vSQL & "hacESDescLesao4 = '" & CR77Lib.oLib.CR_fCheckTexto(mhacESDescLesao4) & "',"
            vSQL = vSQL & "hacESDiagProvavel1 = '" & CR77Lib.oLib.CR_fCheckTexto(mhacESDiagProvavel1) & "',"
            vSQL = vSQL & "hacESDiagProvavel2 = '" & CR77Lib.oLib.CR_fCheckTexto(mhacESDiagProvavel2) & "',"
            vSQL = vSQL & "hacESDiagProvavel3 = '" & CR77Lib.oLib.CR_fCheckTexto(mhacESDiagProvavel3) & "',"
            vSQL = vSQL & "hacESDiagProvavel4 = '" & CR77Lib.oLib.CR_fCheckTexto(mhacESDiagProvavel4) & "',"
            vSQL = vSQL & "hacESObservacao1 = '" & CR77Lib.oLib.CR_fCheckTexto(mhacESObservacao1) & "',"
            vSQL = vSQL & "hacESObservacao2 = '" & CR77Lib.oLib.CR_fCheckTexto(mhacESObservacao2) & "',"
            vSQL = vSQL & "hacESObservacao3 = '" & CR77Lib.oLib.CR_fCheckTexto(mhacESObservacao3) & "',"
            vSQL = vSQL & "hacESObservacao4 = '" & CR77Lib.oLib.CR_fCheckTexto(mhacESObservacao4) & "',"
            vSQL = vSQL & "hacLocalAtingido1 = '" & CR77Lib.oLib.CR_fCheckTexto(mhacLocalAtingido1) & "',"
            vSQL = vSQL & "hacLocalAtingido2 = '" & CR77Lib.oLib.CR_fCheckTexto(mhacLocalAtingido2) & "',"
            vSQL = vSQL & "hacLocalAtingido3 = '" & CR77Lib.oLib.CR_fCheckTexto(mhacLocalAtingido3) & "',"
            vSQL = vSQL & "hacAgCauAcid1 = '" & CR77Lib.oLib.CR_fCheckTexto(mhacAgCauAcid1) & "',"
            vSQL = vSQL & "hacAgCauAcid2 = '" & CR77Lib.oLib.CR_fCheckTexto(mhacAgCauAcid2) & "',"
            vSQL = vSQL & "hacAgCauAcid3 = '" & CR77Lib.oLib.CR_fCheckTexto(mhacAgCauAcid3) & "',"
            vSQL = vSQL & "hacAgCauDoe1 = '" & CR77Lib.oLib.CR_fCheckTexto(mhacAgCauDoe1) & "',"
            vSQL = vSQL & "hacAgCauDoe2 = '" & CR77Lib.oLib.CR_fCheckTexto(mhacAgCauDoe2) & "',"
            vSQL = vSQL & "hacAgCauDoe3 = '" & CR77Lib.oLib.CR_fCheckTexto(mhacAgCauDoe3) & "',"
            vSQL = vSQL & "hacESTpRegistrador = " & mhacESTpRegistrador & ","
            vSQL = vSQL & "hacESTpInscricaoRgCat = " & mhacESTpInscricaoRgCat & ","
            vSQL = vSQL & "hacESNrInscricaoRgCat = ?,"
            vParam.Add(mhacESNrInscricaoRgCat)
            vSQL = vSQL & "hacESIniciativaCAT = " & mhacESIniciativaCAT & ","
            vSQL = vSQL & "hacESObservacaoCAT = '" & CR77Lib.oLib.CR_fCheckTexto(mhacESObservacaoCAT) & "',"
            vSQL = vSQL & "hacESLateralidade = " & mhacESLateralidade & ","
            vSQL = vSQL & "hacEspecifTipoAcidente = ?,"
            vParam.Add(mhacEspecifTipoAcidente)
            vSQL = vSQL & "hacCodPaisAcidente = ?,"
            vParam.Add(mhacCodPaisAcidente)
            vSQL = vSQL & "hacCodPostalAcidente = ?,"
            vParam.Add(mhacCodPostalAcidente)
            vSQL = vSQL & "hacTpESInscLocal = " & mhacTpESInscLocal & ","
            vSQL = vSQL & "hacNrESInscLocal = ?,"
            vParam.Add(mhacNrESInscLocal)
            ' Last SET item, so no trailing comma; the WHERE clause follows directly.
            vSQL = vSQL & "hacCodESAmbLocal = ?"
            vParam.Add(mhacCodESAmbLocal)

            ' The WHERE clause rebuilds the key used by BuscaChave, so the row updated is the one
            ' that call found as long as the key properties have not changed since.
            vSQL = vSQL & " WHERE "
            vSQL = vSQL & " hacCodPessoa = " & mhacCodPessoa
            vSQL = vSQL & " AND hacDataInicioAfast = " & CR77Lib.oLib.CR_FormatData(mhacDataInicioAfast, mvarTipoBanco)
            vSQL = vSQL & " AND hacTipoAfastamento = ?"
            ' Added after every SET parameter because its '?' is the last in the statement; 33 SET
            ' parameters plus this one give 34 bound values, the same count as the INSERT.
            vParam.Add(mhacTipoAfastamento)
        End If
        ' The result of the action statement is discarded and no row count is read, so Retorno 0
        ' means the statement ran, not that a row changed.
        Call fExecuta(vSQL, vParam)
        mvarRetorno = 0
TrataRetorno:
        Exit Sub
TrataErro:
        ' Constraint violations, conversion failures while building the SQL and provider errors
        ' all land here and give Retorno 2.
        Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Salva")
        mvarRetorno = 2
        Resume TrataRetorno
        Resume
    End Sub
    ''' <summary>
    ''' Copies the recordset's current row into the fields it maps, turning NULL into an empty
    ''' string for text and dates and into 0 for numbers. It needs mvarDset positioned on a row and
    ''' answers Retorno 1 otherwise. Columns are fetched by name, so a missing column raises an
    ''' error, Retorno becomes 2, and the fields copied before it keep their new values while the
    ''' rest keep their old ones.
    ''' </summary>
    Private Sub sMoveDados()
        On Error GoTo TrataErro
        If mvarDset Is Nothing Then
            mvarRetorno = 1
            Exit Sub
        End If
        If mvarDset.EOF Then
            mvarRetorno = 1
            Exit Sub
        End If
        ' Each IsDBNull test guards its assignment because DBNull cannot be converted to String or
        ' a numeric type and would raise an error.
        If IsDBNull(mvarDset.Fields("hacCodPessoa").Value) Then
            mhacCodPessoa = 0
        Else
            mhacCodPessoa = mvarDset.Fields("hacCodPessoa").Value
        End If
        If IsDBNull(mvarDset.Fields("hacDataInicioAfast").Value) Then
            mhacDataInicioAfast = ""
        Else
            ' Date columns are turned into text by VB's implicit conversion, so the stored string
            ' follows the current culture's date format, and Salva later reads that text back
            ' through the date formatters.
            mhacDataInicioAfast = mvarDset.Fields("hacDataInicioAfast").Value
        End If
        If IsDBNull(mvarDset.Fields("hacTipoAfastamento").Value) Then
            mhacTipoAfastamento = ""
        Else
            mhacTipoAfastamento = mvarDset.Fields("hacTipoAfastamento").Value
        End If
        If IsDBNull(mvarDset.Fields("hacAcidDoenca").Value) Then
            mhacAcidDoenca = 0
        Else
            mhacAcidDoenca = mvarDset.Fields("hacAcidDoenca").Value
        End If
        If IsDBNull(mvarDset.Fields("hacHoraAcidente").Value) Then
            mhacHoraAcidente = ""
        Else
            mhacHoraAcidente = mvarDset.Fields("hacHoraAcidente").Value
        End If
        If IsDBNull(mvarDset.Fields("hacLotacaoAcidTrabalho").Value) Then
            mhacLotacaoAcidTrabalho = ""
        Else
            mhacLotacaoAcidTrabalho = mvarDset.Fields("hacLotacaoAcidTrabalho").Value
        End If
        If IsDBNull(mvarDset.Fields("hacCodAcidTrabalho").Value) Then
            mhacCodAcidTrabalho = ""
        Else
            mhacCodAcidTrabalho = mvarDset.Fields("hacCodAcidTrabalho").Value
        End If
        If IsDBNull(mvarDset.Fields("hacCodDoencaOcupac").Value) Then
            mhacCodDoencaOcupac = ""
        Else
            mhacCodDoencaOcupac = mvarDset.Fields("hacCodDoencaOcupac").Value
        End If
        If IsDBNull(mvarDset.Fields("hacGravidade").Value) Then
            mhacGravidade = ""
        Else
            mhacGravidade = mvarDset.Fields("hacGravidade").Value
        End If
        If IsDBNull(mvarDset.Fields("hacLocalAtingido").Value) Then
            mhacLocalAtingido = ""
        Else
            mhacLocalAtingido = mvarDset.Fields("hacLocalAtingido").Value
        End If
        If IsDBNull(mvarDset.Fields("hacReserva").Value) Then
            mhacReserva = ""
        Else
            mhacReserva = mvarDset.Fields("hacReserva").Value
        End If
        ' Numeric columns are assigned straight into Short fields; a stored value outside the
        ' Short range raises an overflow here and ends the copy with Retorno 2.
        If IsDBNull(mvarDset.Fields("hacTipoCAT").Value) Then
            mhacTipoCAT = 0
        Else
            mhacTipoCAT = mvarDset.Fields("hacTipoCAT").Value
        End If
        If IsDBNull(mvarDset.Fields("hacDtObito").Value) Then
            mhacDtObito = ""
        Else
            mhacDtObito = mvarDset.Fields("hacDtObito").Value
        End If
        If IsDBNull(mvarDset.Fields("hacFilPrevSocial").Value) Then
            mhacFilPrevSocial = 0
        Else
            mhacFilPrevSocial = mvarDset.Fields("hacFilPrevSocial").Value
        End If
        If IsDBNull(mvarDset.Fields("hacAposentado").Value) Then
            mhacAposentado = 0
        Else
            mhacAposentado = mvarDset.Fields("hacAposentado").Value
        End If
        If IsDBNull(mvarDset.Fields("hacArea").Value) Then
            mhacArea = 0
        Else
            mhacArea = mvarDset.Fields("hacArea").Value
        End If
        If IsDBNull(mvarDset.Fields("hacNroHorasTrab").Value) Then
            mhacNroHorasTrab = 0
        Else
            ' This column alone passes through CR_fFormataValor before landing in its Single
            ' field.
            mhacNroHorasTrab = CR77Lib.oLib.CR_fFormataValor(mvarDset.Fields("hacNroHorasTrab").Value)
        End If
        If IsDBNull(mvarDset.Fields("hacAfastamento").Value) Then
            mhacAfastamento = 0
        Else
            mhacAfastamento = mvarDset.Fields("hacAfastamento").Value
        End If
        If IsDBNull(mvarDset.Fields("hacDtUltDiaTrab").Value) Then
            mhacDtUltDiaTrab = ""
        Else
            mhacDtUltDiaTrab = mvarDset.Fields("hacDtUltDiaTrab").Value
        End If
        If IsDBNull(mvarDset.Fields("hacCodLocalAcid").Value) Then
            mhacCodLocalAcid = ""
        Else
            mhacCodLocalAcid = mvarDset.Fields("hacCodLocalAcid").Value
        End If
        If IsDBNull(mvarDset.Fields("hacCGCAcid").Value) Then
            mhacCGCAcid = ""
        Else
            mhacCGCAcid = mvarDset.Fields("hacCGCAcid").Value
        End If
        If IsDBNull(mvarDset.Fields("hacMunicipioAcid").Value) Then
            mhacMunicipioAcid = ""
        Else
            mhacMunicipioAcid = mvarDset.Fields("hacMunicipioAcid").Value
        End If
        If IsDBNull(mvarDset.Fields("hacEstadoAcid").Value) Then
            mhacEstadoAcid = ""
        Else
            mhacEstadoAcid = mvarDset.Fields("hacEstadoAcid").Value
        End If
        If IsDBNull(mvarDset.Fields("hacCodEspLocAcid").Value) Then
            mhacCodEspLocAcid = ""
        Else
            mhacCodEspLocAcid = mvarDset.Fields("hacCodEspLocAcid").Value
        End If
        If IsDBNull(mvarDset.Fields("hacEspLocAcid").Value) Then
            mhacEspLocAcid = ""
        Else
            mhacEspLocAcid = mvarDset.Fields("hacEspLocAcid").Value
        End If
        If IsDBNull(mvarDset.Fields("hacCodAgCauAcid").Value) Then
            mhacCodAgCauAcid = ""
        Else
            mhacCodAgCauAcid = mvarDset.Fields("hacCodAgCauAcid").Value
        End If
        If IsDBNull(mvarDset.Fields("hacAgCauAcid").Value) Then
            mhacAgCauAcid = ""
        Else
            mhacAgCauAcid = mvarDset.Fields("hacAgCauAcid").Value
        End If
        If IsDBNull(mvarDset.Fields("hacCodAgCauDoe").Value) Then
            mhacCodAgCauDoe = ""
        Else
            mhacCodAgCauDoe = mvarDset.Fields("hacCodAgCauDoe").Value
        End If
        If IsDBNull(mvarDset.Fields("hacAgCauDoe").Value) Then
            mhacAgCauDoe = ""
        Else
            mhacAgCauDoe = mvarDset.Fields("hacAgCauDoe").Value
        End If
        If IsDBNull(mvarDset.Fields("hacDescrSitGeradora").Value) Then
            mhacDescrSitGeradora = ""
        Else
            mhacDescrSitGeradora = mvarDset.Fields("hacDescrSitGeradora").Value
        End If
        If IsDBNull(mvarDset.Fields("hacRegPolicial").Value) Then
            mhacRegPolicial = 0
        Else
            mhacRegPolicial = mvarDset.Fields("hacRegPolicial").Value
        End If
        If IsDBNull(mvarDset.Fields("hacMorte").Value) Then
            mhacMorte = 0
        Else
            mhacMorte = mvarDset.Fields("hacMorte").Value
        End If
        If IsDBNull(mvarDset.Fields("hacTestem1Nome").Value) Then
            mhacTestem1Nome = ""
        Else
            mhacTestem1Nome = mvarDset.Fields("hacTestem1Nome").Value
        End If
        If IsDBNull(mvarDset.Fields("hacTestem1Rua").Value) Then
            mhacTestem1Rua = ""
        Else
            mhacTestem1Rua = mvarDset.Fields("hacTestem1Rua").Value
        End If
        If IsDBNull(mvarDset.Fields("hacTestem1Nro").Value) Then
            mhacTestem1Nro = ""
        Else
            mhacTestem1Nro = mvarDset.Fields("hacTestem1Nro").Value
        End If
        If IsDBNull(mvarDset.Fields("hacTestem1Compl").Value) Then
            mhacTestem1Compl = ""
        Else
            mhacTestem1Compl = mvarDset.Fields("hacTestem1Compl").Value
        End If
        If IsDBNull(mvarDset.Fields("hacTestem1Bairro").Value) Then
            mhacTestem1Bairro = ""
        Else
            mhacTestem1Bairro = mvarDset.Fields("hacTestem1Bairro").Value
        End If
        If IsDBNull(mvarDset.Fields("hacTestem1CEP").Value) Then
            mhacTestem1CEP = ""
        Else
            mhacTestem1CEP = mvarDset.Fields("hacTestem1CEP").Value
        End If
        If IsDBNull(mvarDset.Fields("hacTestem1Municipio").Value) Then
            mhacTestem1Municipio = ""
        Else
            mhacTestem1Municipio = mvarDset.Fields("hacTestem1Municipio").Value
        End If
        If IsDBNull(mvarDset.Fields("hacTestem1UF").Value) Then
            mhacTestem1UF = ""
        Else
            mhacTestem1UF = mvarDset.Fields("hacTestem1UF").Value
        End If
        If IsDBNull(mvarDset.Fields("hacTestem1Telef").Value) Then
            mhacTestem1Telef = ""
        Else
            mhacTestem1Telef = mvarDset.Fields("hacTestem1Telef").Value
        End If
        If IsDBNull(mvarDset.Fields("hacTestem2Nome").Value) Then
            mhacTestem2Nome = ""
        Else
            mhacTestem2Nome = mvarDset.Fields("hacTestem2Nome").Value
        End If
        If IsDBNull(mvarDset.Fields("hacTestem2Rua").Value) Then
            mhacTestem2Rua = ""
        Else
            mhacTestem2Rua = mvarDset.Fields("hacTestem2Rua").Value
        End If
        If IsDBNull(mvarDset.Fields("hacTestem2Nro").Value) Then
            mhacTestem2Nro = ""
        Else
            mhacTestem2Nro = mvarDset.Fields("hacTestem2Nro").Value
        End If
        If IsDBNull(mvarDset.Fields("hacTestem2Compl").Value) Then
            mhacTestem2Compl = ""
        Else
            mhacTestem2Compl = mvarDset.Fields("hacTestem2Compl").Value
        End If
        If IsDBNull(mvarDset.Fields("hacTestem2Bairro").Value) Then
            mhacTestem2Bairro = ""
        Else
            mhacTestem2Bairro = mvarDset.Fields("hacTestem2Bairro").Value
        End If
        If IsDBNull(mvarDset.Fields("hacTestem2CEP").Value) Then
            mhacTestem2CEP = ""
        Else
            mhacTestem2CEP = mvarDset.Fields("hacTestem2CEP").Value
        End If
        If IsDBNull(mvarDset.Fields("hacTestem2Municipio").Value) Then
            mhacTestem2Municipio = ""
        Else
            mhacTestem2Municipio = mvarDset.Fields("hacTestem2Municipio").Value
        End If
        If IsDBNull(mvarDset.Fields("hacTestem2UF").Value) Then
            mhacTestem2UF = ""
        Else
            mhacTestem2UF = mvarDset.Fields("hacTestem2UF").Value
        End If
        If IsDBNull(mvarDset.Fields("hacTestem2Telef").Value) Then
            mhacTestem2Telef = ""
        Else
            mhacTestem2Telef = mvarDset.Fields("hacTestem2Telef").Value
        End If
        If IsDBNull(mvarDset.Fields("hacDataEmissaoCAT").Value) Then
            mhacDataEmissaoCAT = ""
        Else
            mhacDataEmissaoCAT = mvarDset.Fields("hacDataEmissaoCAT").Value
        End If
        If IsDBNull(mvarDset.Fields("hacNroCAT").Value) Then
            mhacNroCAT = ""
        Else
            mhacNroCAT = mvarDset.Fields("hacNroCAT").Value
        End If

        'NOVO MODELO CAT-PREVIDENCIA
        If IsDBNull(mvarDset.Fields("hacESIndCatParcial").Value) Then
            mhacESIndCatParcial = 0
        Else
            mhacESIndCatParcial = mvarDset.Fields("hacESIndCatParcial").Value
        End If
        ' The hacES columns are read in a slightly different order from the field declarations,
        ' which has no effect because each is fetched by name.
        If IsDBNull(mvarDset.Fields("hacESCodSitGeradora").Value) Then
            mhacESCodSitGeradora = ""
        Else
            mhacESCodSitGeradora = mvarDset.Fields("hacESCodSitGeradora").Value
        End If
        If IsDBNull(mvarDset.Fields("hacESDescLogradouro").Value) Then
            mhacESDescLogradouro = ""
        Else
            mhacESDescLogradouro = mvarDset.Fields("hacESDescLogradouro").Value
        End If
        If IsDBNull(mvarDset.Fields("hacESTpLogradouro").Value) Then
            mhacESTpLogradouro = ""
        Else
            mhacESTpLogradouro = mvarDset.Fields("hacESTpLogradouro").Value
        End If
        If IsDBNull(mvarDset.Fields("hacESNrLogradouro").Value) Then
            mhacESNrLogradouro = ""
        Else
            mhacESNrLogradouro = mvarDset.Fields("hacESNrLogradouro").Value
        End If
        If IsDBNull(mvarDset.Fields("hacESComplemento").Value) Then
            mhacESComplemento = ""
        Else
            mhacESComplemento = mvarDset.Fields("hacESComplemento").Value
        End If
        If IsDBNull(mvarDset.Fields("hacESBairro").Value) Then
            mhacESBairro = ""
        Else
            mhacESBairro = mvarDset.Fields("hacESBairro").Value
        End If
        If IsDBNull(mvarDset.Fields("hacESCEP").Value) Then
            mhacESCEP = ""
        Else
            mhacESCEP = mvarDset.Fields("hacESCEP").Value
        End If


        If IsDBNull(mvarDset.Fields("hacCodMunicipio").Value) Then
            mhacCodMunicipio = ""
        Else
            mhacCodMunicipio = mvarDset.Fields("hacCodMunicipio").Value
        End If

        If IsDBNull(mvarDset.Fields("hacESTestem1TpLogradouro").Value) Then
            mhacESTestem1TpLogradouro = ""
        Else
            mhacESTestem1TpLogradouro = mvarDset.Fields("hacESTestem1TpLogradouro").Value
        End If

        If IsDBNull(mvarDset.Fields("hacESTestem1CodMunicipio").Value) Then
            mhacESTestem1CodMunicipio = ""
        Else
            mhacESTestem1CodMunicipio = mvarDset.Fields("hacESTestem1CodMunicipio").Value
        End If
        If IsDBNull(mvarDset.Fields("hacESTestem2TpLogradouro").Value) Then
            mhacESTestem2TpLogradouro = ""
        Else
            mhacESTestem2TpLogradouro = mvarDset.Fields("hacESTestem2TpLogradouro").Value
        End If
        If IsDBNull(mvarDset.Fields("hacESTestem2CodMunicipio").Value) Then
            mhacESTestem2CodMunicipio = ""
        Else
            mhacESTestem2CodMunicipio = mvarDset.Fields("hacESTestem2CodMunicipio").Value
        End If

        If IsDBNull(mvarDset.Fields("hacESDtCatOrigem").Value) Then
            mhacESDtCatOrigem = ""
        Else
            mhacESDtCatOrigem = mvarDset.Fields("hacESDtCatOrigem").Value
        End If
        If IsDBNull(mvarDset.Fields("hacESNrCatOrigem").Value) Then
            mhacESNrCatOrigem = ""
        Else
            mhacESNrCatOrigem = mvarDset.Fields("hacESNrCatOrigem").Value
        End If

        If IsDBNull(mvarDset.Fields("hacESCodCNES").Value) Then
            mhacESCodCNES = ""
        Else
            mhacESCodCNES = mvarDset.Fields("hacESCodCNES").Value
        End If


        If IsDBNull(mvarDset.Fields("hacESDtAtendimento").Value) Then
            mhacESDtAtendimento = ""
        Else
            mhacESDtAtendimento = mvarDset.Fields("hacESDtAtendimento").Value
        End If
        If IsDBNull(mvarDset.Fields("hacESHrAtendimento").Value) Then
            mhacESHrAtendimento = ""
        Else
            mhacESHrAtendimento = mvarDset.Fields("hacESHrAtendimento").Value
        End If
        If IsDBNull(mvarDset.Fields("hacESIndInternacao").Value) Then
            mhacESIndInternacao = 0
        Else
            mhacESIndInternacao = mvarDset.Fields("hacESIndInternacao").Value
        End If

        If IsDBNull(mvarDset.Fields("hacESDurTratamento").Value) Then
            mhacESDurTratamento = 0
        Else
            mhacESDurTratamento = mvarDset.Fields("hacESDurTratamento").Value
        End If

        If IsDBNull(mvarDset.Fields("hacESIndAfastamento").Value) Then
            mhacESIndAfastamento = 0
        Else
            mhacESIndAfastamento = mvarDset.Fields("hacESIndAfastamento").Value
        End If

        If IsDBNull(mvarDset.Fields("hacESDescLesao1").Value) Then
            mhacESDescLesao1 = ""
        Else
            mhacESDescLesao1 = mvarDset.Fields("hacESDescLesao1").Value
        End If
        If IsDBNull(mvarDset.Fields("hacESDescLesao2").Value) Then
            mhacESDescLesao2 = ""
        Else
            mhacESDescLesao2 = mvarDset.Fields("hacESDescLesao2").Value
        End If

        If IsDBNull(mvarDset.Fields("hacESDescLesao3").Value) Then
            mhacESDescLesao3 = ""
        Else
            mhacESDescLesao3 = mvarDset.Fields("hacESDescLesao3").Value
        End If

        If IsDBNull(mvarDset.Fields("hacESDescLesao4").Value) Then
            mhacESDescLesao4 = ""
        Else
            mhacESDescLesao4 = mvarDset.Fields("hacESDescLesao4").Value
        End If

        If IsDBNull(mvarDset.Fields("hacESDiagProvavel1").Value) Then
            mhacESDiagProvavel1 = ""
        Else
            mhacESDiagProvavel1 = mvarDset.Fields("hacESDiagProvavel1").Value
        End If

        If IsDBNull(mvarDset.Fields("hacESDiagProvavel2").Value) Then
            mhacESDiagProvavel2 = ""
        Else
            mhacESDiagProvavel2 = mvarDset.Fields("hacESDiagProvavel2").Value
        End If
        If IsDBNull(mvarDset.Fields("hacESDiagProvavel3").Value) Then
            mhacESDiagProvavel3 = ""
        Else
            mhacESDiagProvavel3 = mvarDset.Fields("hacESDiagProvavel3").Value
        End If
        If IsDBNull(mvarDset.Fields("hacESDiagProvavel4").Value) Then
            mhacESDiagProvavel4 = ""
        Else
            mhacESDiagProvavel4 = mvarDset.Fields("hacESDiagProvavel4").Value
        End If
        If IsDBNull(mvarDset.Fields("hacESObservacao1").Value) Then
            mhacESObservacao1 = ""
        Else
            mhacESObservacao1 = mvarDset.Fields("hacESObservacao1").Value
        End If
        If IsDBNull(mvarDset.Fields("hacESObservacao2").Value) Then
            mhacESObservacao2 = ""
        Else
            mhacESObservacao2 = mvarDset.Fields("hacESObservacao2").Value
        End If
        If IsDBNull(mvarDset.Fields("hacESObservacao3").Value) Then
            mhacESObservacao3 = ""
        Else
            mhacESObservacao3 = mvarDset.Fields("hacESObservacao3").Value
        End If
        If IsDBNull(mvarDset.Fields("hacESObservacao4").Value) Then
            mhacESObservacao4 = ""
        Else
            mhacESObservacao4 = mvarDset.Fields("hacESObservacao4").Value
        End If

        ' The numbered LocalAtingido and AgCauAcid slots are filled from their own columns here.
        If IsDBNull(mvarDset.Fields("hacLocalAtingido1").Value) Then
            mhacLocalAtingido1 = ""
        Else
            mhacLocalAtingido1 = mvarDset.Fields("hacLocalAtingido1").Value
        End If
        If IsDBNull(mvarDset.Fields("hacLocalAtingido2").Value) Then
            mhacLocalAtingido2 = ""
        Else
            mhacLocalAtingido2 = mvarDset.Fields("hacLocalAtingido2").Value
        End If
        If IsDBNull(mvarDset.Fields("hacLocalAtingido3").Value) Then
            mhacLocalAtingido3 = ""
        Else
            mhacLocalAtingido3 = mvarDset.Fields("hacLocalAtingido3").Value
        End If
        If IsDBNull(mvarDset.Fields("hacAgCauAcid1").Value) Then
            mhacAgCauAcid1 = ""
        Else
            mhacAgCauAcid1 = mvarDset.Fields("hacAgCauAcid1").Value
        End If
        If IsDBNull(mvarDset.Fields("hacAgCauAcid2").Value) Then
            mhacAgCauAcid2 = ""
        Else
            mhacAgCauAcid2 = mvarDset.Fields("hacAgCauAcid2").Value
        End If
        If IsDBNull(mvarDset.Fields("hacAgCauAcid3").Value) Then
            mhacAgCauAcid3 = ""
        Else
            mhacAgCauAcid3 = mvarDset.Fields("hacAgCauAcid3").Value
        End If
        If IsDBNull(mvarDset.Fields("hacESTpRegistrador").Value) Then
            mhacESTpRegistrador = 0
        Else
            mhacESTpRegistrador = mvarDset.Fields("hacESTpRegistrador").Value
        End If
        If IsDBNull(mvarDset.Fields("hacESTpInscricaoRgCat").Value) Then
            mhacESTpInscricaoRgCat = 0
        Else
            mhacESTpInscricaoRgCat = mvarDset.Fields("hacESTpInscricaoRgCat").Value
        End If
        If IsDBNull(mvarDset.Fields("hacESNrInscricaoRgCat").Value) Then
            mhacESNrInscricaoRgCat = ""
        Else
            mhacESNrInscricaoRgCat = mvarDset.Fields("hacESNrInscricaoRgCat").Value
        End If
        If IsDBNull(mvarDset.Fields("hacESIniciativaCAT").Value) Then
            mhacESIniciativaCAT = 0
        Else
            mhacESIniciativaCAT = mvarDset.Fields("hacESIniciativaCAT").Value
        End If

        ' Filled here so that ESObservacaoCATd returns the stored text after a load.
        If IsDBNull(mvarDset.Fields("hacESObservacaoCAT").Value) Then
            mhacESObservacaoCAT = ""
        Else
            mhacESObservacaoCAT = mvarDset.Fields("hacESObservacaoCAT").Value
        End If
        If IsDBNull(mvarDset.Fields("haceslateralidade").Value) Then
            mhacESLateralidade = 0
        Else
            mhacESLateralidade = mvarDset.Fields("haceslateralidade").Value
        End If
        If IsDBNull(mvarDset.Fields("hacEspecifTipoAcidente").Value) Then
            mhacEspecifTipoAcidente = ""
        Else
            mhacEspecifTipoAcidente = mvarDset.Fields("hacEspecifTipoAcidente").Value
        End If
        If IsDBNull(mvarDset.Fields("hacCodPaisAcidente").Value) Then
            mhacCodPaisAcidente = ""
        Else
            mhacCodPaisAcidente = mvarDset.Fields("hacCodPaisAcidente").Value
        End If
        If IsDBNull(mvarDset.Fields("hacCodPostalAcidente").Value) Then
            mhacCodPostalAcidente = ""
        Else
            mhacCodPostalAcidente = mvarDset.Fields("hacCodPostalAcidente").Value
        End If
        If IsDBNull(mvarDset.Fields("hacTpESInscLocal").Value) Then
            mhacTpESInscLocal = 0
        Else
            mhacTpESInscLocal = mvarDset.Fields("hacTpESInscLocal").Value
        End If
        If IsDBNull(mvarDset.Fields("hacNrESInscLocal").Value) Then
            mhacNrESInscLocal = ""
        Else
            mhacNrESInscLocal = mvarDset.Fields("hacNrESInscLocal").Value
        End If
        If IsDBNull(mvarDset.Fields("hacCodESAmbLocal").Value) Then
            mhacCodESAmbLocal = ""
        Else
            mhacCodESAmbLocal = mvarDset.Fields("hacCodESAmbLocal").Value
        End If
        ' Reached only after every column copied without error.
        mvarRetorno = 0
        Exit Sub
TrataErro:
        Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MoveDados")
        mvarRetorno = 2
        Exit Sub
        Resume
    End Sub
    ''' <summary>
    ''' Deletes the row with the current key. It checks neither BuscaChave nor TipoBanco, so the key
    ''' properties and TipoBanco must already be right, and deleting a key that does not exist still
    ''' gives Retorno 0 because no row count is read.
    ''' </summary>
    Public Sub Exclui()
        Dim vSQL As String = ""
        Dim vParam As New List(Of String)
        ' A missing connection or a constraint blocking the delete ends in the handler below with
        ' Retorno 2.
        On Error GoTo TrataErro
        vSQL = "DELETE FROM HIST_ACIDTRAB_DOENCA_OCUP"
        vSQL = vSQL & " WHERE "
        vSQL = vSQL & " hacCodPessoa = " & mhacCodPessoa
        vSQL = vSQL & " AND hacDataInicioAfast = " & CR77Lib.oLib.CR_FormatData(mhacDataInicioAfast, mvarTipoBanco)
        vSQL = vSQL & " AND hacTipoAfastamento = ?"
        vParam.Add(mhacTipoAfastamento)
        Call fExecuta(vSQL, vParam)
        mvarRetorno = 0
        Exit Sub
TrataErro:
        Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Exclui")
        mvarRetorno = 2
    End Sub
    ''' <summary>
    ''' Runs SQL text on mvarCn, binding pValores in list order to the '?' placeholders as input
    ''' varchar parameters. It returns whatever Execute gives: an open recordset for a SELECT, and a
    ''' result that the callers ignore for INSERT, UPDATE and DELETE.
    ''' </summary>
    Private Function fExecuta(ByVal pSQL As String, ByVal pValores As List(Of String)) As ADODB.Recordset
        Dim cmd As New ADODB.Command
        cmd.ActiveConnection = mvarCn
        cmd.CommandText = pSQL
        cmd.CommandType = ADODB.CommandTypeEnum.adCmdText
        For Each vValor As String In pValores
            ' A Nothing value, such as a field never assigned, is bound as an empty string rather
            ' than NULL.
            Dim vTexto As String = If(vValor, "")
            ' ADO needs a positive size for a variable-length parameter, so an empty string gets
            ' size 1 while "AB" gets size 2. Every value is typed adVarChar whatever the column
            ' type, which leaves conversion to the provider.
            cmd.Parameters.Append(cmd.CreateParameter("", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, Math.Max(1, Len(vTexto)), vTexto))
        Next
        ' The command object is not kept; only its result leaves this function.
        Return cmd.Execute()
    End Function
    ''' <summary>
    ''' Advances the recordset opened by MontaSet and copies the new row into the fields, with
    ''' Retorno 1 marking the end. After MontaSet in whole-person mode, a caller processes the
    ''' fields while Retorno is 0 and calls LeProximo for each next row.
    ''' </summary>
    Public Sub LeProximo()
        ' With Resume Next a failing MoveNext is not reported; the EOF test that follows decides
        ' the result.
        On Error Resume Next
        If mvarDset Is Nothing Then
            mvarRetorno = 1
            Exit Sub
        End If
        ' Moving past the last row leaves EOF True, which sets Retorno 1 and keeps the fields from
        ' the last row read.
        mvarDset.MoveNext()
        If mvarDset.EOF Then
            mvarRetorno = 1
        Else
            Call sMoveDados()
        End If
        Exit Sub
    End Sub
    Private Sub Class_Initialize_VB6()
    End Sub
    ''' <summary>
    ''' Closes the recordset left by MontaSet; errors such as closing one that is already closed are
    ''' ignored.
    ''' </summary>
    Private Sub Class_Terminate_VB6()
        On Error Resume Next
        If Not mvarDset Is Nothing Then mvarDset.Close()
        mvarDset = Nothing
    End Sub
    ''' <summary>
    ''' Sets TipoBanco to the -1 marker that MontaSet and BuscaChave reject and starts most text
    ''' fields as empty strings, so they bind as empty text. Date fields stay Nothing and numeric
    ''' fields stay 0, and TotalSet stays False until BD is assigned.
    ''' </summary>
    Public Sub New()
        mvarChaveExiste = False
        mvarBuscaChave = False
        mvarCn = Nothing
        mvarDset = Nothing
        mvarTipoBanco = -1

        mhacTipoAfastamento = ""
        mhacHoraAcidente = ""
        mhacLotacaoAcidTrabalho = ""
        mhacCodAcidTrabalho = ""
        mhacCodDoencaOcupac = ""
        mhacGravidade = ""
        mhacLocalAtingido = ""
        mhacReserva = ""

        mhacCodLocalAcid = ""
        mhacCGCAcid = ""
        mhacMunicipioAcid = ""
        mhacEstadoAcid = ""
        mhacCodEspLocAcid = ""
        mhacEspLocAcid = ""
        mhacCodAgCauAcid = ""
        mhacAgCauAcid = ""
        mhacCodAgCauDoe = ""
        mhacAgCauDoe = ""

        mhacDescrSitGeradora = ""

        mhacTestem1Nome = ""
        mhacTestem1Rua = ""
        mhacTestem1Nro = ""
        mhacTestem1Compl = ""
        mhacTestem1Bairro = ""
        mhacTestem1CEP = ""
        mhacTestem1Municipio = ""
        mhacTestem1UF = ""
        mhacTestem1Telef = ""
        mhacTestem2Nome = ""
        mhacTestem2Rua = ""
        mhacTestem2Nro = ""
        mhacTestem2Compl = ""
        mhacTestem2Bairro = ""
        mhacTestem2CEP = ""
        mhacTestem2Municipio = ""
        mhacTestem2UF = ""
        mhacTestem2Telef = ""
        mhacNroCAT = ""

        'NOVO MODELO CAT-PREVIDENCIA
        mhacESCodSitGeradora = ""
        mhacESTpLogradouro = ""
        mhacESDescLogradouro = ""
        mhacESNrLogradouro = ""
        mhacESComplemento = ""
        mhacESBairro = ""
        mhacESCEP = ""


        mhacCodMunicipio = ""
        mhacESTestem1TpLogradouro = ""
        mhacESTestem1CodMunicipio = ""
        mhacESTestem2TpLogradouro = ""
        mhacESTestem2CodMunicipio = ""

        mhacESNrCatOrigem = ""
        mhacESCodCNES = ""

        mhacESHrAtendimento = ""

        mhacESDescLesao1 = ""
        mhacESDescLesao2 = ""
        mhacESDescLesao3 = ""
        mhacESDescLesao4 = ""
        mhacESDiagProvavel1 = ""
        mhacESDiagProvavel2 = ""
        mhacESDiagProvavel3 = ""
        mhacESDiagProvavel4 = ""
        mhacESObservacao1 = ""
        mhacESObservacao2 = ""
        mhacESObservacao3 = ""
        mhacESObservacao4 = ""

        mhacLocalAtingido1 = ""
        mhacLocalAtingido2 = ""
        mhacLocalAtingido3 = ""
        mhacAgCauAcid1 = ""
        mhacAgCauAcid2 = ""
        mhacAgCauAcid3 = ""
        mhacAgCauDoe1 = ""
        mhacAgCauDoe2 = ""
        mhacAgCauDoe3 = ""
        mhacESNrInscricaoRgCat = ""
        mhacESObservacaoCAT = ""

        mhacEspecifTipoAcidente = ""
        mhacCodPaisAcidente = ""
        mhacCodPostalAcidente = ""
        mhacNrESInscLocal = ""
        mhacCodESAmbLocal = ""
        Call Class_Initialize_VB6()
    End Sub
    ''' <summary>
    ''' Closes the recordset and suppresses finalization so the cleanup does not run again from
    ''' Finalize. Dispose(Boolean) does not examine its flag, so the False passed here makes no
    ''' difference.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(False)
        GC.SuppressFinalize(Me)
    End Sub
    ''' <summary>
    ''' Both Dispose and Finalize arrive here, and the only cleanup is closing the recordset.
    ''' </summary>
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        Call Class_Terminate_VB6()
    End Sub
    ''' <summary>
    ''' Runs only if Dispose was not called, and closes the recordset through the same routine.
    ''' </summary>
    Protected Overloads Overrides Sub Finalize()
        Call Class_Terminate_VB6()
    End Sub
End Class
