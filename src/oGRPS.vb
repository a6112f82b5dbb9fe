''' <summary>
''' Maps one row of the GPRS table, keyed by grpCodEmpresa and grpCodGRPS, onto private fields
''' exposed as properties, and moves that row to and from an ADO connection supplied through BD.
''' MontaSet runs a query chosen by TpAcesso and keeps the recordset open so that LeProximo can step
''' through later rows, and both load each row through sMoveDados. Salva inserts or updates the
''' whole row, SalvaRet and SalvaRetGer touch only three value columns, and Exclui deletes by key.
''' The methods trap errors with On Error and report outcomes through Retorno: 0 for success, 1 for
''' nothing found or end of rows, 2 for an error, 15 for a duplicate on insert and 45 for a missing
''' row on update. Callers set BD and the key properties first, then call a method and read Retorno
''' before the next call overwrites it.
''' </summary>
Friend Class oGRPS
    Implements IDisposable
    'local variable(s) to hold property value(s)
    Private mvarCn As ADODB.Connection 'local copy
    ''' <summary>
    ''' Recordset that MontaSet leaves open as the cursor for LeProximo and sMoveDados. It is closed
    ''' before MontaSet replaces it and again when the object is disposed.
    ''' </summary>
    Private mvarDset As ADODB.Recordset 'local copy
    ''' <summary>
    ''' Outcome code written by the methods: 0 ok, 1 no row or no further row, 2 trapped error or
    ''' missing connection, 15 insert of an existing key in Salva, 45 update of a missing key in
    ''' Salva and SalvaRet.
    ''' </summary>
    Private mvarRetorno As Short
    Private mvarTipoBanco As Short
    ''' <summary>
    ''' Read only by MontaSet. A value of 1 asks for an exact lookup of CodEmpresa plus CodGRPS. Any
    ''' other value, including the default 0, lists every row of the company ordered by grpCodGRPS.
    ''' </summary>
    Private mvarTpAcesso As Short
    ''' <summary>
    ''' Together with mgrpCodGRPS this forms the key in every WHERE clause. It is always quoted with
    ''' single quotes doubled, so a value like A'B reaches the SQL as 'A''B'.
    ''' </summary>
    Private mgrpCodEmpresa As String
    ''' <summary>
    ''' Second key part. It is numeric and concatenated into the SQL without quotes.
    ''' </summary>
    Private mgrpCodGRPS As Short
    Private mgrpDenominacao As String
    Private mgrpCodRecolhimento As String
    Private mgrpTipoRecolhimento As Short
    Private mgrpTipoRecolhCEI As Short
    Private mgrpRazaoSocialTomador As String
    Private mgrpTipoEmpresaTomador As Short
    Private mgrpCodCgcTomador As String
    Private mgrpCodCeiTomador As String
    Private mgrpCodCEIRecolhCEI As String
    Private mgrpEndRuaCEI As String
    Private mgrpEndNumeroCEI As String
    Private mgrpEndComplemCEI As String
    Private mgrpEndBairroCEI As String
    Private mgrpEndCidadeCEI As String
    Private mgrpEndEstadoCEI As String
    Private mgrpEndCEPCEI As String
    Private mgrpTelefoneCEI As String
    Private mgrpRamalCEI As String
    Private mgrpFaxCEI As String
    Private mgrpCodFPAS As String
    Private mgrpCodTerceiros As String
    Private mgrpCodSAT As String
    ''' <summary>
    ''' Kept as text even though Salva writes it unquoted as a number through oLib.CR_DesformatVlr.
    ''' sMoveDados fills it from oLib.CR_fFormataValor without converting it back to a number.
    ''' </summary>
    Private mgrpAliqSAT As String
    Private mgrpLin1Campo8 As String
    Private mgrpLin2Campo8 As String
    Private mgrpLin3Campo8 As String
    Private mgrpLin4Campo8 As String
    Private mgrpReserva As String
    ''' <summary>
    ''' Integer rather than Short. It is written bare, not through oLib.CR_DesformatVlr like the
    ''' Double fields.
    ''' </summary>
    Private mgrpCompetRet As Integer
    ''' <summary>
    ''' mgrpValorRet, mgrpVlrPgCoop and mgrpVlrFatTom are the only fields SalvaRet writes and the
    ''' only columns SalvaRetGer resets to zero.
    ''' </summary>
    Private mgrpValorRet As Double
    Private mgrpVlrPgCoop As Double
    Private mgrpVlrFatTom As Double
    ''' <summary>
    ''' Single, narrower than the other value fields. sMoveDados loads it with CSng, and Salva
    ''' writes it through the same oLib.CR_DesformatVlr call as the Doubles.
    ''' </summary>
    Private mgrpIsencaoFilantr As Single
    Private mgrpCodPgGPS As String
    Private mgrpCodMunIBGE As String
    Private mgrpHabilitado As Short
    Private mgrpIndentificador As Short
    Private mgrpCodTipoLogradouro As String
    Private mgrpTipoLogradouro As String
    Private mgrpAliqRATAjustada As Double
    Private mgrpCNAEPreponderante As String
    Private mgrpCodCAEPF As String
    Private mgrpTpInscrContratante As Short
    Private mgrpCNPJContratante As String
    Private mgrpCPFContratante As String
    Private mgrpTpInscrProprietario As Short
    Private mgrpCNPJProprietario As String
    Private mgrpCPFProprietario As String
    Private mgrpESCPFTomador As String
    Private mgrpESTipoRecolhimento As Short
    Private mgrpESTipoEmpresaTomador As Short
    Private mgrpAliqFAPOPP As Double
    Private mgrpAliqTerceiros As Double
    Private mgrpIdSubstContrPatrObra As Short
    Private mgrpNroFilial As Short

    Public Property IsencaoFilantr() As Single
        Get
            IsencaoFilantr = mgrpIsencaoFilantr
        End Get
        Set(ByVal vData As Single)
            mgrpIsencaoFilantr = vData
        End Set
    End Property

    Public Property VlrFatTom() As Double
        Get
            VlrFatTom = mgrpVlrFatTom
        End Get
        Set(ByVal vData As Double)
            mgrpVlrFatTom = vData
        End Set
    End Property


    Public Property VlrPgCoop() As Double
        Get
            VlrPgCoop = mgrpVlrPgCoop
        End Get
        Set(ByVal vData As Double)
            mgrpVlrPgCoop = vData
        End Set
    End Property


    ''' <summary>
    ''' Writes only grpValorRet, grpVlrPgCoop and grpVlrFatTom for the row keyed by CodEmpresa and
    ''' CodGRPS, and leaves every other column as stored. It selects the row first, so a missing key
    ''' is reported as Retorno 45 instead of an UPDATE that quietly matches nothing. Success gives 0
    ''' and any trapped error gives 2.
    ''' </summary>
    Public Sub SalvaRet()
        Dim vSQL As String
        Dim rdoTemp As ADODB.Recordset
        ' Trapping starts before the first query, so a missing connection or a rejected statement
        ' lands in Erro_Salva instead of reaching the caller.
        On Error GoTo Erro_Salva

        'AJUSTE PARA DEIXAR APENAS OS VALORES NOVOS

        vSQL = "SELECT * FROM GPRS"
        vSQL = vSQL & " WHERE "
        vSQL = vSQL & " grpCodEmpresa ='" & Replace(mgrpCodEmpresa, "'", "''") & "'"
        vSQL = vSQL & " AND grpCodGRPS = " & mgrpCodGRPS

        ' This recordset only tests whether the key exists. It is closed at Erro_Salva_Resume on
        ' every path, including the not-found jump.
        rdoTemp = mvarCn.Execute(vSQL, , 0)
        If rdoTemp.EOF Then 'SE NAO ENCONTROU
            ' The jump skips the UPDATE but still passes through the cleanup that closes rdoTemp.
            mvarRetorno = 45
            GoTo Erro_Salva_Resume
        Else 'ja existe

            ' ROTINA DE UPDATE
            vSQL = "UPDATE GPRS SET "
            ' Values pass through oLib.CR_DesformatVlr and are placed unquoted, so its result must
            ' read as a bare number in the SQL.
            vSQL = vSQL & "grpValorRet = " & oLib.CR_DesformatVlr(mgrpValorRet) & ","
            vSQL = vSQL & "grpVlrPgCoop = " & oLib.CR_DesformatVlr(mgrpVlrPgCoop) & ","
            vSQL = vSQL & "grpVlrFatTom = " & oLib.CR_DesformatVlr(mgrpVlrFatTom)
            vSQL = vSQL & " WHERE "
            vSQL = vSQL & " grpCodEmpresa ='" & Replace(mgrpCodEmpresa, "'", "''") & "'"
            vSQL = vSQL & " AND grpCodGRPS = " & mgrpCodGRPS

            Call mvarCn.Execute(vSQL, , -1)

            mvarRetorno = 0
        End If

        'TRECHO PARA FECHAR, LIBERAR MEMORIA E INICIALIZAR AS VARIAVEIS
Erro_Salva_Resume:
        ' rdoTemp is still Nothing when the SELECT itself failed, so the Close is guarded.
        If Not rdoTemp Is Nothing Then
            rdoTemp.Close()
        End If
        rdoTemp = Nothing

        Exit Sub
Erro_Salva:
        ' Hands the error to oErr.CR_TrataErros under the label "Método: Salva", the same label
        ' Salva uses. Resume then clears the error and jumps back so the recordset is still
        ' closed.
        Call oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Salva")
        mvarRetorno = 2
        Resume Erro_Salva_Resume

    End Sub
    ''' <summary>
    ''' Sets grpValorRet, grpVlrPgCoop and grpVlrFatTom to zero on every row of CodEmpresa. It
    ''' ignores CodGRPS and the values held in the fields. There is no existence check, so a company
    ''' with no rows still gives Retorno 0. Example: a company with codes 1, 2 and 5 has all three
    ''' rows reset by one statement, and calling SalvaRet for code 2 afterwards leaves values only
    ''' on that row.
    ''' </summary>
    Public Sub SalvaRetGer()
        Dim vSQL As String
        On Error GoTo Erro_Salva

        'AJUSTE PARA DEIXAR APENAS OS VALORES NOVOS

        ' ROTINA DE UPDATE
        vSQL = "UPDATE GPRS SET "
        vSQL = vSQL & "grpValorRet = 0,"
        vSQL = vSQL & "grpVlrPgCoop = 0,"
        vSQL = vSQL & "grpVlrFatTom = 0"
        vSQL = vSQL & " WHERE "
        ' The WHERE clause holds the company alone, so this is the one write in the class that can
        ' change more than one row.
        vSQL = vSQL & " grpCodEmpresa ='" & Replace(mgrpCodEmpresa, "'", "''") & "'"

        Call mvarCn.Execute(vSQL, , -1)

        mvarRetorno = 0

        'TRECHO PARA FECHAR, LIBERAR MEMORIA E INICIALIZAR AS VARIAVEIS
Erro_Salva_Resume:

        ' No recordset is opened here, so the resume label has nothing to close.
        Exit Sub
Erro_Salva:
        Call oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Salva")
        mvarRetorno = 2
        Resume Erro_Salva_Resume

    End Sub

    ''' <summary>
    ''' Write-only, and consulted only when MontaSet builds its query. Set it before MontaSet, not
    ''' before LeProximo, which reuses the cursor already open.
    ''' </summary>
    Public WriteOnly Property TpAcesso() As Short
        Set(ByVal vData As Short)
            mvarTpAcesso = vData
        End Set
    End Property


    ''' <summary>
    ''' First key part, used by every query method. It is not validated here, so it must hold the
    ''' intended company before any method is called.
    ''' </summary>
    Public Property CodEmpresa() As String
        Get
            CodEmpresa = mgrpCodEmpresa
        End Get
        Set(ByVal vData As String)
            mgrpCodEmpresa = vData
        End Set
    End Property


    Public Property CodTipoLogradouro() As String
        Get
            CodTipoLogradouro = mgrpCodTipoLogradouro
        End Get
        Set(ByVal vData As String)
            mgrpCodTipoLogradouro = vData
        End Set
    End Property


    Public Property TipoLogradouro() As String
        Get
            TipoLogradouro = mgrpTipoLogradouro
        End Get
        Set(ByVal vData As String)
            mgrpTipoLogradouro = vData
        End Set
    End Property
    Public Property cnaePreponderante() As String
        Get
            cnaePreponderante = mgrpCNAEPreponderante
        End Get
        Set(ByVal vData As String)
            mgrpCNAEPreponderante = vData
        End Set
    End Property

    Public Property ESCPFTomador() As String
        Get
            ESCPFTomador = mgrpESCPFTomador
        End Get
        Set(ByVal vData As String)
            mgrpESCPFTomador = vData
        End Set
    End Property
    Public Property CodCAEPF() As String
        Get
            CodCAEPF = mgrpCodCAEPF
        End Get
        Set(ByVal vData As String)
            mgrpCodCAEPF = vData
        End Set
    End Property

    Public Property CnpjProprietario() As String
        Get
            CnpjProprietario = mgrpCNPJProprietario
        End Get
        Set(ByVal vData As String)
            mgrpCNPJProprietario = vData
        End Set
    End Property

    Public Property CnpjContratante() As String
        Get
            CnpjContratante = mgrpCNPJContratante
        End Get
        Set(ByVal vData As String)
            mgrpCNPJContratante = vData
        End Set
    End Property


    Public Property CpfContratante() As String
        Get
            CpfContratante = mgrpCPFContratante
        End Get
        Set(ByVal vData As String)
            mgrpCPFContratante = vData
        End Set
    End Property

    Public Property CpfProprietario() As String
        Get
            CpfProprietario = mgrpCPFProprietario
        End Get
        Set(ByVal vData As String)
            mgrpCPFProprietario = vData
        End Set
    End Property


    ''' <summary>
    ''' Second key part. As a Short it holds codes from -32768 to 32767 only. MontaSet in ordered
    ''' mode ignores it, as does SalvaRetGer, and sMoveDados overwrites it with each row it loads.
    ''' </summary>
    Public Property CodGRPS() As Short
        Get
            CodGRPS = mgrpCodGRPS
        End Get
        Set(ByVal vData As Short)
            mgrpCodGRPS = vData
        End Set
    End Property


    Public Property Denominacao() As String
        Get
            Denominacao = mgrpDenominacao
        End Get
        Set(ByVal vData As String)
            mgrpDenominacao = vData
        End Set
    End Property


    Public Property CodRecolhimento() As String
        Get
            CodRecolhimento = mgrpCodRecolhimento
        End Get
        Set(ByVal vData As String)
            mgrpCodRecolhimento = vData
        End Set
    End Property

    Public Property RazaoSocialTomador() As String
        Get
            RazaoSocialTomador = mgrpRazaoSocialTomador
        End Get
        Set(ByVal vData As String)
            mgrpRazaoSocialTomador = vData
        End Set
    End Property

    Public Property TipoRecolhimento() As Short
        Get
            TipoRecolhimento = mgrpTipoRecolhimento
        End Get

        Set(ByVal vData As Short)
            mgrpTipoRecolhimento = vData
        End Set
    End Property

    Public Property ESTipoRecolhimento() As Short
        Get
            ESTipoRecolhimento = mgrpESTipoRecolhimento
        End Get


        Set(ByVal vData As Short)
            mgrpESTipoRecolhimento = vData
        End Set
    End Property

    Public Property NroFilial() As Short
        Get
            NroFilial = mgrpNroFilial
        End Get


        Set(ByVal vData As Short)
            mgrpNroFilial = vData
        End Set
    End Property

    Public Property IdSubstContrPatrObra() As Short
        Get
            IdSubstContrPatrObra = mgrpIdSubstContrPatrObra
        End Get


        Set(ByVal vData As Short)
            mgrpIdSubstContrPatrObra = vData
        End Set
    End Property

    ''' <summary>
    ''' Written by Salva and SalvaRet. Passes through oLib.CR_DesformatVlr on the way out and
    ''' through oLib.CR_fFormataValor and CDbl on the way in.
    ''' </summary>
    Public Property ValorRet() As Double
        Get
            ValorRet = mgrpValorRet
        End Get


        Set(ByVal vData As Double)
            mgrpValorRet = vData
        End Set
    End Property

    Public Property TipoEmpresaTomador() As Short
        Get
            TipoEmpresaTomador = mgrpTipoEmpresaTomador
        End Get

        Set(ByVal vData As Short)
            mgrpTipoEmpresaTomador = vData
        End Set
    End Property

    Public Property ESTipoEmpresaTomador() As Short
        Get
            ESTipoEmpresaTomador = mgrpESTipoEmpresaTomador
        End Get

        Set(ByVal vData As Short)
            mgrpESTipoEmpresaTomador = vData
        End Set
    End Property


    Public Property TipoRecolhCEI() As Short
        Get
            TipoRecolhCEI = mgrpTipoRecolhCEI
        End Get

        Set(ByVal vData As Short)
            mgrpTipoRecolhCEI = vData
        End Set
    End Property

    Public Property CodCEIRecolhCEI() As String
        Get
            CodCEIRecolhCEI = mgrpCodCEIRecolhCEI
        End Get

        Set(ByVal vData As String)
            mgrpCodCEIRecolhCEI = vData
        End Set
    End Property

    Public Property CodCeiTomador() As String
        Get
            CodCeiTomador = mgrpCodCeiTomador
        End Get

        Set(ByVal vData As String)
            mgrpCodCeiTomador = vData
        End Set
    End Property


    Public Property CodCgcTomador() As String
        Get
            CodCgcTomador = mgrpCodCgcTomador
        End Get

        Set(ByVal vData As String)
            mgrpCodCgcTomador = vData
        End Set
    End Property

    Public Property EndRuaCEI() As String
        Get
            EndRuaCEI = mgrpEndRuaCEI
        End Get


        Set(ByVal vData As String)
            mgrpEndRuaCEI = vData
        End Set
    End Property

    Public Property EndNumeroCEI() As String
        Get
            EndNumeroCEI = mgrpEndNumeroCEI
        End Get


        Set(ByVal vData As String)
            mgrpEndNumeroCEI = vData
        End Set
    End Property

    Public Property EndComplemCEI() As String
        Get
            EndComplemCEI = mgrpEndComplemCEI
        End Get


        Set(ByVal vData As String)
            mgrpEndComplemCEI = vData
        End Set
    End Property

    Public Property EndBairroCEI() As String
        Get
            EndBairroCEI = mgrpEndBairroCEI
        End Get


        Set(ByVal vData As String)
            mgrpEndBairroCEI = vData
        End Set
    End Property

    Public Property EndCidadeCEI() As String
        Get
            EndCidadeCEI = mgrpEndCidadeCEI
        End Get


        Set(ByVal vData As String)
            mgrpEndCidadeCEI = vData
        End Set
    End Property

    Public Property EndEstadoCEI() As String
        Get
            EndEstadoCEI = mgrpEndEstadoCEI
        End Get


        Set(ByVal vData As String)
            mgrpEndEstadoCEI = vData
        End Set
    End Property

    Public Property EndCEPCEI() As String
        Get
            EndCEPCEI = mgrpEndCEPCEI
        End Get


        Set(ByVal vData As String)
            mgrpEndCEPCEI = vData
        End Set
    End Property

    Public Property TelefoneCEI() As String
        Get
            TelefoneCEI = mgrpTelefoneCEI
        End Get


        Set(ByVal vData As String)
            mgrpTelefoneCEI = vData
        End Set
    End Property

    Public Property RamalCEI() As String
        Get
            RamalCEI = mgrpRamalCEI
        End Get


        Set(ByVal vData As String)
            mgrpRamalCEI = vData
        End Set
    End Property

    Public Property FaxCEI() As String
        Get
            FaxCEI = mgrpFaxCEI
        End Get


        Set(ByVal vData As String)
            mgrpFaxCEI = vData
        End Set
    End Property

    Public Property CodFPAS() As String
        Get
            CodFPAS = mgrpCodFPAS
        End Get


        Set(ByVal vData As String)
            mgrpCodFPAS = vData
        End Set
    End Property

    Public Property codTerceiros() As String
        Get
            codTerceiros = mgrpCodTerceiros
        End Get


        Set(ByVal vData As String)
            mgrpCodTerceiros = vData
        End Set
    End Property
    Public Property aliqRatAjustada() As Double
        Get
            aliqRatAjustada = mgrpAliqRATAjustada
        End Get


        Set(ByVal vData As Double)
            mgrpAliqRATAjustada = vData
        End Set
    End Property

    Public Property AliqTerceiros() As Double
        Get
            AliqTerceiros = mgrpAliqTerceiros
        End Get


        Set(ByVal vData As Double)
            mgrpAliqTerceiros = vData
        End Set
    End Property

    Public Property AliqFAPOPP() As Double
        Get
            AliqFAPOPP = mgrpAliqFAPOPP
        End Get


        Set(ByVal vData As Double)
            mgrpAliqFAPOPP = vData
        End Set
    End Property
    Public Property CodSAT() As String
        Get
            CodSAT = mgrpCodSAT
        End Get


        Set(ByVal vData As String)
            mgrpCodSAT = vData
        End Set
    End Property

    Public Property CodPgGPS() As String
        Get
            CodPgGPS = mgrpCodPgGPS
        End Get


        Set(ByVal vData As String)
            mgrpCodPgGPS = vData
        End Set
    End Property


    ''' <summary>
    ''' Text, not a number. Whatever is assigned here must suit oLib.CR_DesformatVlr, because Salva
    ''' inserts its result unquoted.
    ''' </summary>
    Public Property AliqSAT() As String
        Get
            AliqSAT = mgrpAliqSAT
        End Get


        Set(ByVal vData As String)
            mgrpAliqSAT = vData
        End Set
    End Property

    Public Property Lin1Campo8() As String
        Get
            Lin1Campo8 = mgrpLin1Campo8
        End Get


        Set(ByVal vData As String)
            mgrpLin1Campo8 = vData
        End Set
    End Property

    Public Property Lin2Campo8() As String
        Get
            Lin2Campo8 = mgrpLin2Campo8
        End Get


        Set(ByVal vData As String)
            mgrpLin2Campo8 = vData
        End Set
    End Property

    Public Property Lin3Campo8() As String
        Get
            Lin3Campo8 = mgrpLin3Campo8
        End Get


        Set(ByVal vData As String)
            mgrpLin3Campo8 = vData
        End Set
    End Property

    Public Property Lin4Campo8() As String
        Get
            Lin4Campo8 = mgrpLin4Campo8
        End Get


        Set(ByVal vData As String)
            mgrpLin4Campo8 = vData
        End Set
    End Property

    Public Property CodMunIBGE() As String
        Get
            CodMunIBGE = mgrpCodMunIBGE
        End Get


        Set(ByVal vData As String)
            mgrpCodMunIBGE = vData
        End Set
    End Property

    Public Property Habilitado() As Short
        Get
            Habilitado = mgrpHabilitado
        End Get


        Set(ByVal vData As Short)
            mgrpHabilitado = vData
        End Set
    End Property
    Public Property Indentificador() As Short
        Get
            Indentificador = mgrpIndentificador
        End Get


        Set(ByVal vData As Short)
            mgrpIndentificador = vData
        End Set
    End Property

    Public Property TpInscrContratante() As Short
        Get

            TpInscrContratante = mgrpTpInscrContratante

        End Get

        Set(ByVal vData As Short)

            mgrpTpInscrContratante = vData

        End Set
    End Property

    Public Property TpInscrProprietario() As Short
        Get

            TpInscrProprietario = mgrpTpInscrProprietario

        End Get

        Set(ByVal vData As Short)

            mgrpTpInscrProprietario = vData

        End Set
    End Property


    Public Property Reserva() As String
        Get
            Reserva = mgrpReserva
        End Get


        Set(ByVal vData As String)
            mgrpReserva = vData
        End Set
    End Property

    ''' <summary>
    ''' Must be set before any query method. The class neither opens nor closes this connection; it
    ''' only runs statements on it.
    ''' </summary>
    Public Property BD() As ADODB.Connection
        Get
            BD = mvarCn
        End Get
        Set(ByVal vData As ADODB.Connection)
            mvarCn = vData
        End Set
    End Property

    ''' <summary>
    ''' Holds the outcome of the last method that set it. Read it right after each call, because the
    ''' next call overwrites it.
    ''' </summary>
    Public ReadOnly Property Retorno() As Short
        Get
            Retorno = mvarRetorno
        End Get
    End Property

    Public WriteOnly Property TipoBanco() As Short
        Set(ByVal vData As Short)
            mvarTipoBanco = vData
        End Set
    End Property

    ''' <summary>
    ''' Opens the read cursor. With TpAcesso = 1 it fetches the row for CodEmpresa and CodGRPS;
    ''' otherwise it fetches all rows of CodEmpresa ordered by grpCodGRPS. It then loads the first
    ''' row into the fields through sMoveDados. Retorno becomes 1 when nothing matches, leaving the
    ''' fields as they were, and 2 on a missing connection or trapped error. Example: a company with
    ''' codes 3, 1 and 7 comes back as 1, 3, 7, so after MontaSet the properties hold code 1 and two
    ''' LeProximo calls reach code 7.
    ''' </summary>
    Public Sub MontaSet()
        Dim vSQL As String

        vSQL = ""

        'se nao informado o banco de dados ,entao erro
        If mvarCn Is Nothing Then
            ' This check runs before On Error is set, so a missing connection is reported by a
            ' message box rather than through oErr.CR_TrataErros.
            VBLibrary.VB6Methods.MsgBox6("oGRPS:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
            mvarRetorno = 2
            Exit Sub
        End If

        'verifica se ocorreu erro
        On Error GoTo Erro_Montaset

        ' Any cursor from an earlier MontaSet is closed first, so only one recordset is held at a
        ' time.
        If mvarDset Is Nothing = False Then
            mvarDset.Close()
            mvarDset = Nothing
        End If

        'select
        vSQL = "SELECT * FROM GPRS WHERE grpCodEmpresa = '" & Replace(mgrpCodEmpresa, "'", "''") & "'"
        If mvarTpAcesso = 1 Then 'busca exata
            ' In exact mode no ORDER BY is added, since the key already narrows the result to that
            ' code.
            vSQL = vSQL & " AND grpCodGRPS = " & mgrpCodGRPS
        Else 'busca ordenada
            vSQL = vSQL & " ORDER BY grpCodGRPS"
        End If

        'verifica se retornou valor
        mvarDset = mvarCn.Execute(vSQL, , 0)

        ' With no rows, mvarDset is left open at EOF, so a following LeProximo also ends with
        ' Retorno 1.
        If mvarDset.EOF Then 'não encontrado
            mvarRetorno = 1
            Exit Sub
        Else 'encontrato
            ' sMoveDados sets Retorno itself: 0 when every column converts, 2 when one fails.
            sMoveDados()
        End If


Erro_MontaSet_Resume:
        Exit Sub

Erro_Montaset:
        ' Reached on a failed query or conversion. The cursor may be left in whatever state the
        ' failure produced.
        Call oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MontaSet")
        mvarRetorno = 2
        Resume Erro_MontaSet_Resume
    End Sub

    ''' <summary>
    ''' Inserts or updates the whole row for CodEmpresa and CodGRPS from every field. pModo = 1
    ''' means insert and any other value means update. A lookup on the key decides the case. pModo 1
    ''' with no row runs an INSERT, and pModo 2 with an existing row runs an UPDATE. pModo 1 with an
    ''' existing row gives Retorno 15, and pModo 0 with no row gives 45; neither of these writes
    ''' anything.
    ''' </summary>
    Public Sub Salva(ByVal pModo As Short)
        Dim vSQL As String
        Dim rdoTemp As ADODB.Recordset
        Dim opcao As Short
        On Error GoTo Erro_Salva

        vSQL = "SELECT * FROM GPRS"
        vSQL = vSQL & " WHERE "
        vSQL = vSQL & " grpCodEmpresa ='" & Replace(mgrpCodEmpresa, "'", "''") & "'"
        vSQL = vSQL & " AND grpCodGRPS = " & mgrpCodGRPS

        ' The lookup decides which statement is built, and its recordset is closed in the cleanup
        ' below.
        rdoTemp = mvarCn.Execute(vSQL, , 0)
        If rdoTemp.EOF Then 'SE NAO ENCONTROU
            If pModo = 1 Then 'Inclusao
                opcao = 1
            Else 'alteracao e não encontrado...
                mvarRetorno = 45
                GoTo Erro_Salva_Resume
            End If
        Else 'ja existe
            If pModo = 1 Then 'inclusao
                '15:Chave duplicada e única
                mvarRetorno = 15
                GoTo Erro_Salva_Resume
            Else
                opcao = 0
            End If
        End If

        'inclusao
        If opcao = 1 Then
            ' The column list and the VALUES list are built in the same order, one value per
            ' column. A new column must be added at the same position in both.
            vSQL = "INSERT INTO GPRS("
            vSQL = vSQL & "grpCodEmpresa,"
            vSQL = vSQL & "grpCodGRPS,"
            vSQL = vSQL & "grpDenominacao,"
            vSQL = vSQL & "grpCodRecolhimento,"
            vSQL = vSQL & "grpTipoRecolhimento,"
            vSQL = vSQL & "grpRazaoSocialTomador,"
            vSQL = vSQL & "grpTipoEmpresaTomador,"
            vSQL = vSQL & "grpCodCgcTomador,"
            vSQL = vSQL & "grpCodCeiTomador,"
            vSQL = vSQL & "grpTipoRecolhCEI,"
            vSQL = vSQL & "grpCodCEIRecolhCEI,"
            vSQL = vSQL & "grpEndRuaCEI,"
            vSQL = vSQL & "grpEndNumeroCEI,"
            vSQL = vSQL & "grpEndComplemCEI,"
            vSQL = vSQL & "grpEndBairroCEI,"
            vSQL = vSQL & "grpEndCidadeCEI,"
            vSQL = vSQL & "grpEndEstadoCEI,"
            vSQL = vSQL & "grpEndCEPCEI,"
            vSQL = vSQL & "grpTelefoneCEI,"
            vSQL = vSQL & "grpRamalCEI,"
            vSQL = vSQL & "grpFaxCEI,"
            vSQL = vSQL & "grpCodFPAS,"
            vSQL = vSQL & "grpCodTerceiros,"
            vSQL = vSQL & "grpCodSAT,"
            vSQL = vSQL & "grpAliqSAT,"
            vSQL = vSQL & "grpLin1Campo8,"
            vSQL = vSQL & "grpLin2Campo8,"
            vSQL = vSQL & "grpLin3Campo8,"
            vSQL = vSQL & "grpLin4Campo8,"
            vSQL = vSQL & "grpReserva,"
            vSQL = vSQL & "grpCompetRet,"
            vSQL = vSQL & "grpValorRet,"
            vSQL = vSQL & "grpVlrPgCoop,"
            vSQL = vSQL & "grpVlrFatTom,"
            vSQL = vSQL & "grpIsencaoFilantr, grpCodPgGPS, grpCodMunIBGE, grpHabilitado,"
            vSQL = vSQL & "grpIndentificador, grpCodTipoLogradouro, grpTipoLogradouro, grpAliqRATAjustada,"
            vSQL = vSQL & "grpCNAEPreponderante, grpCodCAEPF,"
            vSQL = vSQL & "grpTpInscrContratante, grpCnpjContratante,grpCpfContratante,"
            vSQL = vSQL & "grpTpInscrProprietario, grpCnpjProprietario,grpCpfProprietario,"
            vSQL = vSQL & "grpESCPFTomador,grpESTipoRecolhimento, grpESTipoEmpresaTomador,grpAliqFAPOPP, grpAliqTerceiros, grpIdSubstContrPatrObra, grpNroFilial)"
            vSQL = vSQL & " VALUES ("
            ' Text values are quoted in one of two ways: oLib.CR_fCheckTexto for some fields,
            ' Replace with doubled quotes for the rest. The INSERT and UPDATE branches use the
            ' same choice for each field, and a new field should do likewise.
            vSQL = vSQL & "'" & Replace(mgrpCodEmpresa, "'", "''") & "',"
            ' Short and Integer fields are concatenated bare, relying on VB turning the number
            ' into its text form.
            vSQL = vSQL & "" & mgrpCodGRPS & ","
            vSQL = vSQL & "'" & oLib.CR_fCheckTexto(mgrpDenominacao) & "',"
            vSQL = vSQL & "'" & Replace(mgrpCodRecolhimento, "'", "''") & "',"
            vSQL = vSQL & "" & mgrpTipoRecolhimento & ","
            vSQL = vSQL & "'" & oLib.CR_fCheckTexto(mgrpRazaoSocialTomador) & "',"
            vSQL = vSQL & "" & mgrpTipoEmpresaTomador & ","
            vSQL = vSQL & "'" & oLib.CR_fCheckTexto(mgrpCodCgcTomador) & "',"
            vSQL = vSQL & "'" & oLib.CR_fCheckTexto(mgrpCodCeiTomador) & "',"
            vSQL = vSQL & "" & mgrpTipoRecolhCEI & ","
            vSQL = vSQL & "'" & oLib.CR_fCheckTexto(mgrpCodCEIRecolhCEI) & "',"
            vSQL = vSQL & "'" & oLib.CR_fCheckTexto(mgrpEndRuaCEI) & "',"
            vSQL = vSQL & "'" & Replace(mgrpEndNumeroCEI, "'", "''") & "',"
            vSQL = vSQL & "'" & Replace(mgrpEndComplemCEI, "'", "''") & "',"
            vSQL = vSQL & "'" & oLib.CR_fCheckTexto(mgrpEndBairroCEI) & "',"
            vSQL = vSQL & "'" & oLib.CR_fCheckTexto(mgrpEndCidadeCEI) & "',"
            vSQL = vSQL & "'" & Replace(mgrpEndEstadoCEI, "'", "''") & "',"
            vSQL = vSQL & "'" & Replace(mgrpEndCEPCEI, "'", "''") & "',"
            vSQL = vSQL & "'" & oLib.CR_fCheckTexto(mgrpTelefoneCEI) & "',"
            vSQL = vSQL & "'" & Replace(mgrpRamalCEI, "'", "''") & "',"
            vSQL = vSQL & "'" & oLib.CR_fCheckTexto(mgrpFaxCEI) & "',"
            vSQL = vSQL & "'" & Replace(mgrpCodFPAS, "'", "''") & "',"
            vSQL = vSQL & "'" & Replace(mgrpCodTerceiros, "'", "''") & "',"
            vSQL = vSQL & "'" & Replace(mgrpCodSAT, "'", "''") & "',"
            ' mgrpAliqSAT is a String but is written unquoted through oLib.CR_DesformatVlr, like
            ' the numeric rate fields.
            vSQL = vSQL & "" & oLib.CR_DesformatVlr(mgrpAliqSAT) & ","
            vSQL = vSQL & "'" & oLib.CR_fCheckTexto(mgrpLin1Campo8) & "',"
            vSQL = vSQL & "'" & oLib.CR_fCheckTexto(mgrpLin2Campo8) & "',"
            vSQL = vSQL & "'" & oLib.CR_fCheckTexto(mgrpLin3Campo8) & "',"
            vSQL = vSQL & "'" & oLib.CR_fCheckTexto(mgrpLin4Campo8) & "',"
            vSQL = vSQL & "'" & oLib.CR_fCheckTexto(mgrpReserva) & "',"
            vSQL = vSQL & "" & mgrpCompetRet & ","
            ' Double and Single value fields go through oLib.CR_DesformatVlr and are left
            ' unquoted.
            vSQL = vSQL & "" & oLib.CR_DesformatVlr(mgrpValorRet) & ","
            vSQL = vSQL & "" & oLib.CR_DesformatVlr(mgrpVlrPgCoop) & ","
            vSQL = vSQL & "" & oLib.CR_DesformatVlr(mgrpVlrFatTom) & ","
            vSQL = vSQL & "" & oLib.CR_DesformatVlr(mgrpIsencaoFilantr) & ","
            vSQL = vSQL & "'" & Replace(mgrpCodPgGPS, "'", "''") & "',"
            vSQL = vSQL & "'" & Replace(mgrpCodMunIBGE, "'", "''") & "',"
            vSQL = vSQL & "" & mgrpHabilitado & ","
            vSQL = vSQL & "" & mgrpIndentificador & ","
            vSQL = vSQL & "'" & Replace(mgrpCodTipoLogradouro, "'", "''") & "',"
            vSQL = vSQL & "'" & Replace(mgrpTipoLogradouro, "'", "''") & "',"
            vSQL = vSQL & "" & oLib.CR_DesformatVlr(mgrpAliqRATAjustada) & ","
            vSQL = vSQL & "'" & Replace(mgrpCNAEPreponderante, "'", "''") & "',"
            vSQL = vSQL & "'" & Replace(mgrpCodCAEPF, "'", "''") & "',"
            vSQL = vSQL & "" & mgrpTpInscrContratante & ","
            vSQL = vSQL & "'" & Replace(mgrpCNPJContratante, "'", "''") & "',"
            vSQL = vSQL & "'" & Replace(mgrpCPFContratante, "'", "''") & "',"
            vSQL = vSQL & "" & mgrpTpInscrProprietario & ","
            vSQL = vSQL & "'" & Replace(mgrpCNPJProprietario, "'", "''") & "',"
            vSQL = vSQL & "'" & Replace(mgrpCPFProprietario, "'", "''") & "',"
            vSQL = vSQL & "'" & Replace(mgrpESCPFTomador, "'", "''") & "',"
            vSQL = vSQL & "" & mgrpESTipoRecolhimento & ","
            vSQL = vSQL & "" & mgrpESTipoEmpresaTomador & ","
            vSQL = vSQL & "" & oLib.CR_DesformatVlr(mgrpAliqFAPOPP) & ","
            vSQL = vSQL & "" & oLib.CR_DesformatVlr(mgrpAliqTerceiros) & ","
            vSQL = vSQL & "" & mgrpIdSubstContrPatrObra & ","
            ' The closing parenthesis ends the VALUES list; the key was placed first, matching
            ' grpCodEmpresa and grpCodGRPS at the head of the column list.
            vSQL = vSQL & "" & mgrpNroFilial & ")"
        Else 'alteracao
            ' The key columns appear only in the WHERE clause, so an update never moves a row to
            ' another company or code. Changing a key means Exclui on the old key and Salva with
            ' pModo 1 on the new one.
            vSQL = "UPDATE GPRS SET "
            vSQL = vSQL & "grpDenominacao ='" & oLib.CR_fCheckTexto(mgrpDenominacao) & "',"
            vSQL = vSQL & "grpCodRecolhimento ='" & Replace(mgrpCodRecolhimento, "'", "''") & "',"
            vSQL = vSQL & "grpTipoRecolhimento = " & mgrpTipoRecolhimento & ","
            vSQL = vSQL & "grpRazaoSocialTomador ='" & oLib.CR_fCheckTexto(mgrpRazaoSocialTomador) & "',"
            vSQL = vSQL & "grpTipoEmpresaTomador = " & mgrpTipoEmpresaTomador & ","
            vSQL = vSQL & "grpCodCgcTomador ='" & oLib.CR_fCheckTexto(mgrpCodCgcTomador) & "',"
            vSQL = vSQL & "grpCodCeiTomador ='" & oLib.CR_fCheckTexto(mgrpCodCeiTomador) & "',"
            vSQL = vSQL & "grpTipoRecolhCEI = " & mgrpTipoRecolhCEI & ","
            vSQL = vSQL & "grpCodCEIRecolhCEI ='" & oLib.CR_fCheckTexto(mgrpCodCEIRecolhCEI) & "',"
            vSQL = vSQL & "grpEndRuaCEI ='" & oLib.CR_fCheckTexto(mgrpEndRuaCEI) & "',"
            vSQL = vSQL & "grpEndNumeroCEI ='" & Replace(mgrpEndNumeroCEI, "'", "''") & "',"
            vSQL = vSQL & "grpEndComplemCEI ='" & Replace(mgrpEndComplemCEI, "'", "''") & "',"
            vSQL = vSQL & "grpEndBairroCEI ='" & oLib.CR_fCheckTexto(mgrpEndBairroCEI) & "',"
            vSQL = vSQL & "grpEndCidadeCEI ='" & oLib.CR_fCheckTexto(mgrpEndCidadeCEI) & "',"
            vSQL = vSQL & "grpEndEstadoCEI ='" & Replace(mgrpEndEstadoCEI, "'", "''") & "',"
            vSQL = vSQL & "grpEndCEPCEI ='" & Replace(mgrpEndCEPCEI, "'", "''") & "',"
            vSQL = vSQL & "grpTelefoneCEI ='" & oLib.CR_fCheckTexto(mgrpTelefoneCEI) & "',"
            vSQL = vSQL & "grpRamalCEI ='" & Replace(mgrpRamalCEI, "'", "''") & "',"
            vSQL = vSQL & "grpFaxCEI ='" & oLib.CR_fCheckTexto(mgrpFaxCEI) & "',"
            vSQL = vSQL & "grpCodFPAS ='" & Replace(mgrpCodFPAS, "'", "''") & "',"
            vSQL = vSQL & "grpCodTerceiros ='" & Replace(mgrpCodTerceiros, "'", "''") & "',"
            vSQL = vSQL & "grpCodSAT ='" & Replace(mgrpCodSAT, "'", "''") & "',"
            vSQL = vSQL & "grpAliqSAT = " & oLib.CR_DesformatVlr(mgrpAliqSAT) & ","
            vSQL = vSQL & "grpLin1Campo8 ='" & oLib.CR_fCheckTexto(mgrpLin1Campo8) & "',"
            vSQL = vSQL & "grpLin2Campo8 ='" & oLib.CR_fCheckTexto(mgrpLin2Campo8) & "',"
            vSQL = vSQL & "grpLin3Campo8 ='" & oLib.CR_fCheckTexto(mgrpLin3Campo8) & "',"
            vSQL = vSQL & "grpLin4Campo8 ='" & oLib.CR_fCheckTexto(mgrpLin4Campo8) & "',"
            vSQL = vSQL & "grpReserva ='" & oLib.CR_fCheckTexto(mgrpReserva) & "',"
            vSQL = vSQL & "grpCompetRet = " & mgrpCompetRet & ","
            vSQL = vSQL & "grpValorRet = " & oLib.CR_DesformatVlr(mgrpValorRet) & ","
            vSQL = vSQL & "grpVlrPgCoop = " & oLib.CR_DesformatVlr(mgrpVlrPgCoop) & ","
            vSQL = vSQL & "grpVlrFatTom = " & oLib.CR_DesformatVlr(mgrpVlrFatTom) & ","
            vSQL = vSQL & "grpIsencaoFilantr = " & oLib.CR_DesformatVlr(mgrpIsencaoFilantr) & ","
            vSQL = vSQL & "grpCodPgGPS ='" & Replace(mgrpCodPgGPS, "'", "''") & "',"
            vSQL = vSQL & "grpCodMunIBGE='" & Replace(mgrpCodMunIBGE, "'", "''") & "',"
            vSQL = vSQL & "grpHabilitado = " & mgrpHabilitado & ","
            vSQL = vSQL & "grpIndentificador = " & mgrpIndentificador & ","
            vSQL = vSQL & "grpCodTipoLogradouro='" & Replace(mgrpCodTipoLogradouro, "'", "''") & "',"
            vSQL = vSQL & "grpTipoLogradouro='" & Replace(mgrpTipoLogradouro, "'", "''") & "',"
            vSQL = vSQL & "grpAliqRATAjustada = " & oLib.CR_DesformatVlr(mgrpAliqRATAjustada) & ","
            vSQL = vSQL & "grpCNAEPreponderante='" & Replace(mgrpCNAEPreponderante, "'", "''") & "',"
            vSQL = vSQL & "grpCodCAEPF='" & Replace(mgrpCodCAEPF, "'", "''") & "',"
            vSQL = vSQL & "grpTpInscrContratante = " & mgrpTpInscrContratante & ","
            vSQL = vSQL & "grpCnpjContratante='" & Replace(mgrpCNPJContratante, "'", "''") & "',"
            vSQL = vSQL & "grpCpfContratante='" & Replace(mgrpCPFContratante, "'", "''") & "',"
            vSQL = vSQL & "grpTpInscrProprietario = " & mgrpTpInscrProprietario & ","
            vSQL = vSQL & "grpCnpjProprietario='" & Replace(mgrpCNPJProprietario, "'", "''") & "',"
            vSQL = vSQL & "grpCpfProprietario='" & Replace(mgrpCPFProprietario, "'", "''") & "',"
            vSQL = vSQL & "grpESCPFTomador='" & Replace(mgrpESCPFTomador, "'", "''") & "',"
            vSQL = vSQL & "grpESTipoRecolhimento=" & mgrpESTipoRecolhimento & ","
            vSQL = vSQL & "grpESTipoEmpresaTomador=" & mgrpESTipoEmpresaTomador & ","
            vSQL = vSQL & "grpAliqFAPOPP = " & oLib.CR_DesformatVlr(mgrpAliqFAPOPP) & ","
            vSQL = vSQL & "grpAliqTerceiros = " & oLib.CR_DesformatVlr(mgrpAliqTerceiros) & ","
            vSQL = vSQL & "grpIdSubstContrPatrObra=" & mgrpIdSubstContrPatrObra & ","
            ' The last assignment has no trailing comma before WHERE. Keep it that way when
            ' appending columns.
            vSQL = vSQL & "grpNroFilial=" & mgrpNroFilial
            vSQL = vSQL & " WHERE "
            vSQL = vSQL & " grpCodEmpresa ='" & Replace(mgrpCodEmpresa, "'", "''") & "'"
            vSQL = vSQL & " AND grpCodGRPS = " & mgrpCodGRPS
        End If

        ' Both branches share this one Execute. Retorno 0 means the statement ran, not that a
        ' particular number of rows changed.
        Call mvarCn.Execute(vSQL, , -1)
        mvarRetorno = 0

        'TRECHO PARA FECHAR, LIBERAR MEMORIA E INICIALIZAR AS VARIAVEIS
Erro_Salva_Resume:
        ' Cleanup runs on success, on the 15 and 45 jumps, and after the error handler.
        If Not rdoTemp Is Nothing Then rdoTemp.Close()
        rdoTemp = Nothing

        Exit Sub

Erro_Salva:
        ' Reports under the same label as SalvaRet, so the label alone does not tell the two
        ' apart.
        Call oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Salva")
        mvarRetorno = 2
        Resume Erro_Salva_Resume

    End Sub

    ''' <summary>
    ''' Copies the current row of mvarDset into the fields and turns each database NULL into empty
    ''' text or zero, so the properties never hold DBNull. MontaSet and LeProximo call it only after
    ''' checking EOF; it repeats the checks so that a call without a row gives Retorno 1 and leaves
    ''' the fields untouched. Columns are read in order, so a failure partway leaves the earlier
    ''' fields replaced and the later ones unchanged, with Retorno 2.
    ''' </summary>
    Private Sub sMoveDados()
        On Error GoTo Erro_sMovedados
        'Passa as colunas da tabela para as propriedades do objeto
        'se não tiver encontrado valor, então erro
        If mvarDset Is Nothing Then
            mvarRetorno = 1
            Exit Sub
        End If
        'checa se tem algum registro lido
        If mvarDset.EOF Then
            mvarRetorno = 1
            Exit Sub
        End If

        'atribui dados as respectivas variaveis
        If IsDBNull(mvarDset.Fields("GrpCodEmpresa").Value) Then
            mgrpCodEmpresa = ""
        Else
            mgrpCodEmpresa = CStr(mvarDset.Fields("GrpCodEmpresa").Value)
        End If

        If IsDBNull(mvarDset.Fields("GrpCodGRPS").Value) Then
            mgrpCodGRPS = 0
        Else
            ' CShort raises on values outside -32768 to 32767, which aborts the load with Retorno
            ' 2.
            mgrpCodGRPS = CShort(mvarDset.Fields("GrpCodGRPS").Value)
        End If

        If IsDBNull(mvarDset.Fields("grpDenominacao").Value) Then
            mgrpDenominacao = ""
        Else
            mgrpDenominacao = CStr(mvarDset.Fields("grpDenominacao").Value)
        End If

        If IsDBNull(mvarDset.Fields("grpCodRecolhimento").Value) Then
            mgrpCodRecolhimento = ""
        Else
            mgrpCodRecolhimento = CStr(mvarDset.Fields("grpCodRecolhimento").Value)
        End If

        If IsDBNull(mvarDset.Fields("grpTipoRecolhimento").Value) Then
            mgrpTipoRecolhimento = 0
        Else
            mgrpTipoRecolhimento = CShort(mvarDset.Fields("grpTipoRecolhimento").Value)
        End If

        If IsDBNull(mvarDset.Fields("grpTipoRecolhCEI").Value) Then
            mgrpTipoRecolhCEI = 0
        Else
            mgrpTipoRecolhCEI = CShort(mvarDset.Fields("grpTipoRecolhCEI").Value)
        End If

        If IsDBNull(mvarDset.Fields("grpRazaoSocialTomador").Value) Then
            mgrpRazaoSocialTomador = ""
        Else
            mgrpRazaoSocialTomador = CStr(mvarDset.Fields("grpRazaoSocialTomador").Value)
        End If

        If IsDBNull(mvarDset.Fields("grpTipoEmpresaTomador").Value) Then
            mgrpTipoEmpresaTomador = 0
        Else
            mgrpTipoEmpresaTomador = CShort(mvarDset.Fields("grpTipoEmpresaTomador").Value)
        End If

        If IsDBNull(mvarDset.Fields("grpCodCgcTomador").Value) Then
            mgrpCodCgcTomador = ""
        Else
            mgrpCodCgcTomador = CStr(mvarDset.Fields("grpCodCgcTomador").Value)
        End If

        If IsDBNull(mvarDset.Fields("grpCodCeiTomador").Value) Then
            mgrpCodCeiTomador = ""
        Else
            mgrpCodCeiTomador = CStr(mvarDset.Fields("grpCodCeiTomador").Value)
        End If

        If IsDBNull(mvarDset.Fields("grpCodCEIRecolhCEI").Value) Then
            mgrpCodCEIRecolhCEI = ""
        Else
            mgrpCodCEIRecolhCEI = CStr(mvarDset.Fields("grpCodCEIRecolhCEI").Value)
        End If

        If IsDBNull(mvarDset.Fields("grpEndRuaCEI").Value) Then
            mgrpEndRuaCEI = ""
        Else
            mgrpEndRuaCEI = CStr(mvarDset.Fields("grpEndRuaCEI").Value)
        End If

        If IsDBNull(mvarDset.Fields("grpEndNumeroCEI").Value) Then
            mgrpEndNumeroCEI = ""
        Else
            mgrpEndNumeroCEI = CStr(mvarDset.Fields("grpEndNumeroCEI").Value)
        End If

        If IsDBNull(mvarDset.Fields("grpEndComplemCEI").Value) Then
            mgrpEndComplemCEI = ""
        Else
            mgrpEndComplemCEI = CStr(mvarDset.Fields("grpEndComplemCEI").Value)
        End If

        If IsDBNull(mvarDset.Fields("grpEndBairroCEI").Value) Then
            mgrpEndBairroCEI = ""
        Else
            mgrpEndBairroCEI = CStr(mvarDset.Fields("grpEndBairroCEI").Value)
        End If

        If IsDBNull(mvarDset.Fields("grpEndCidadeCEI").Value) Then
            mgrpEndCidadeCEI = ""
        Else
            mgrpEndCidadeCEI = CStr(mvarDset.Fields("grpEndCidadeCEI").Value)
        End If

        If IsDBNull(mvarDset.Fields("grpEndEstadoCEI").Value) Then
            mgrpEndEstadoCEI = ""
        Else
            mgrpEndEstadoCEI = CStr(mvarDset.Fields("grpEndEstadoCEI").Value)
        End If

        If IsDBNull(mvarDset.Fields("grpEndCEPCEI").Value) Then
            mgrpEndCEPCEI = ""
        Else
            mgrpEndCEPCEI = CStr(mvarDset.Fields("grpEndCEPCEI").Value)
        End If

        If IsDBNull(mvarDset.Fields("grpTelefoneCEI").Value) Then
            mgrpTelefoneCEI = ""
        Else
            mgrpTelefoneCEI = CStr(mvarDset.Fields("grpTelefoneCEI").Value)
        End If

        If IsDBNull(mvarDset.Fields("grpRamalCEI").Value) Then
            mgrpRamalCEI = ""
        Else
            mgrpRamalCEI = CStr(mvarDset.Fields("grpRamalCEI").Value)
        End If

        If IsDBNull(mvarDset.Fields("grpFaxCEI").Value) Then
            mgrpFaxCEI = ""
        Else
            mgrpFaxCEI = CStr(mvarDset.Fields("grpFaxCEI").Value)
        End If

        If IsDBNull(mvarDset.Fields("grpCodFPAS").Value) Then
            mgrpCodFPAS = ""
        Else
            mgrpCodFPAS = CStr(mvarDset.Fields("grpCodFPAS").Value)
        End If

        If IsDBNull(mvarDset.Fields("grpCodTerceiros").Value) Then
            mgrpCodTerceiros = ""
        Else
            mgrpCodTerceiros = CStr(mvarDset.Fields("grpCodTerceiros").Value)
        End If

        If IsDBNull(mvarDset.Fields("grpCodSAT").Value) Then
            mgrpCodSAT = ""
        Else
            mgrpCodSAT = CStr(mvarDset.Fields("grpCodSAT").Value)
        End If

        If IsDBNull(mvarDset.Fields("grpAliqSAT").Value) Then
            mgrpAliqSAT = ""
        Else
            ' Kept as the formatted text returned by oLib.CR_fFormataValor. Unlike the other
            ' rates, it is not parsed back into a number.
            mgrpAliqSAT = oLib.CR_fFormataValor(mvarDset.Fields("grpAliqSAT").Value)
        End If

        If IsDBNull(mvarDset.Fields("grpLin1Campo8").Value) Then
            mgrpLin1Campo8 = ""
        Else
            mgrpLin1Campo8 = CStr(mvarDset.Fields("grpLin1Campo8").Value)
        End If

        If IsDBNull(mvarDset.Fields("grpLin2Campo8").Value) Then
            mgrpLin2Campo8 = ""
        Else
            mgrpLin2Campo8 = CStr(mvarDset.Fields("grpLin2Campo8").Value)
        End If

        If IsDBNull(mvarDset.Fields("grpLin3Campo8").Value) Then
            mgrpLin3Campo8 = ""
        Else
            mgrpLin3Campo8 = CStr(mvarDset.Fields("grpLin3Campo8").Value)
        End If

        If IsDBNull(mvarDset.Fields("grpLin4Campo8").Value) Then
            mgrpLin4Campo8 = ""
        Else
            mgrpLin4Campo8 = CStr(mvarDset.Fields("grpLin4Campo8").Value)
        End If

        If IsDBNull(mvarDset.Fields("grpReserva").Value) Then
            mgrpReserva = ""
        Else
            mgrpReserva = CStr(mvarDset.Fields("grpReserva").Value)
        End If

        If IsDBNull(mvarDset.Fields("grpCompetRet").Value) Then
            mgrpCompetRet = 0
        Else
            ' CInt fails on values outside the Integer range, with the same Retorno 2 outcome.
            mgrpCompetRet = CInt(mvarDset.Fields("grpCompetRet").Value)
        End If

        If IsDBNull(mvarDset.Fields("grpValorRet").Value) Then
            mgrpValorRet = 0
        Else
            ' The column is formatted to text by oLib.CR_fFormataValor and parsed back with CDbl,
            ' which uses the current culture settings. The formatted text must therefore parse
            ' under those settings.
            mgrpValorRet = CDbl(oLib.CR_fFormataValor(mvarDset.Fields("grpValorRet").Value))
        End If


        If IsDBNull(mvarDset.Fields("grpVlrPgCoop").Value) Then
            mgrpVlrPgCoop = 0
        Else
            mgrpVlrPgCoop = CDbl(oLib.CR_fFormataValor(mvarDset.Fields("grpVlrPgCoop").Value))
        End If
        If IsDBNull(mvarDset.Fields("grpVlrFatTom").Value) Then
            mgrpVlrFatTom = 0
        Else
            mgrpVlrFatTom = CDbl(oLib.CR_fFormataValor(mvarDset.Fields("grpVlrFatTom").Value))
        End If

        If IsDBNull(mvarDset.Fields("grpIsencaoFilantr").Value) Then
            mgrpIsencaoFilantr = 0
        Else
            ' Parsed with CSng into a Single, so precision is lower than in the Double fields
            ' loaded the same way.
            mgrpIsencaoFilantr = CSng(oLib.CR_fFormataValor(mvarDset.Fields("grpIsencaoFilantr").Value))
        End If

        If IsDBNull(mvarDset.Fields("grpCodPgGPS").Value) Then
            mgrpCodPgGPS = ""
        Else
            mgrpCodPgGPS = CStr(mvarDset.Fields("grpCodPgGPS").Value)
        End If

        If IsDBNull(mvarDset.Fields("grpCodMunIBGE").Value) Then
            mgrpCodMunIBGE = ""
        Else
            mgrpCodMunIBGE = CStr(mvarDset.Fields("grpCodMunIBGE").Value)
        End If

        If IsDBNull(mvarDset.Fields("grpHabilitado").Value) Then
            mgrpHabilitado = 0
        Else
            ' The flag columns are read as Short. Any nonzero stored value is kept as is rather
            ' than reduced to 0 or 1.
            mgrpHabilitado = CShort(mvarDset.Fields("grpHabilitado").Value)
        End If

        If IsDBNull(mvarDset.Fields("grpIndentificador").Value) Then
            mgrpIndentificador = 0
        Else
            mgrpIndentificador = CShort(mvarDset.Fields("grpIndentificador").Value)
        End If

        If IsDBNull(mvarDset.Fields("grpCodTipoLogradouro").Value) Then
            mgrpCodTipoLogradouro = ""
        Else
            mgrpCodTipoLogradouro = CStr(mvarDset.Fields("grpCodTipoLogradouro").Value)
        End If

        If IsDBNull(mvarDset.Fields("grpTipoLogradouro").Value) Then
            mgrpTipoLogradouro = ""
        Else
            mgrpTipoLogradouro = CStr(mvarDset.Fields("grpTipoLogradouro").Value)
        End If

        If IsDBNull(mvarDset.Fields("grpAliqRATAjustada").Value) Then
            mgrpAliqRATAjustada = 0
        Else
            mgrpAliqRATAjustada = CDbl(oLib.CR_fFormataValor(mvarDset.Fields("grpAliqRATAjustada").Value))
        End If

        If IsDBNull(mvarDset.Fields("grpCNAEPreponderante").Value) Then
            mgrpCNAEPreponderante = ""
        Else
            mgrpCNAEPreponderante = CStr(mvarDset.Fields("grpCNAEPreponderante").Value)
        End If

        If IsDBNull(mvarDset.Fields("grpCodCAEPF").Value) Then
            mgrpCodCAEPF = ""
        Else
            mgrpCodCAEPF = CStr(mvarDset.Fields("grpCodCAEPF").Value)
        End If


        If IsDBNull(mvarDset.Fields("grpTpInscrContratante").Value) Then

            mgrpTpInscrContratante = 0

        Else

            ' The inscription type codes are kept as numbers; nothing here checks which values are
            ' allowed.
            mgrpTpInscrContratante = CShort(mvarDset.Fields("grpTpInscrContratante").Value)

        End If

        If IsDBNull(mvarDset.Fields("grpCnpjContratante").Value) Then

            mgrpCNPJContratante = ""

        Else

            mgrpCNPJContratante = CStr(mvarDset.Fields("grpCnpjContratante").Value)

        End If

        If IsDBNull(mvarDset.Fields("grpCpfContratante").Value) Then

            mgrpCPFContratante = ""

        Else

            mgrpCPFContratante = CStr(mvarDset.Fields("grpCpfContratante").Value)

        End If


        If IsDBNull(mvarDset.Fields("grpTpInscrProprietario").Value) Then

            mgrpTpInscrProprietario = 0

        Else

            mgrpTpInscrProprietario = CShort(mvarDset.Fields("grpTpInscrProprietario").Value)

        End If

        If IsDBNull(mvarDset.Fields("grpCnpjProprietario").Value) Then

            mgrpCNPJProprietario = ""

        Else

            mgrpCNPJProprietario = CStr(mvarDset.Fields("grpCnpjProprietario").Value)

        End If

        If IsDBNull(mvarDset.Fields("grpCpfProprietario").Value) Then

            mgrpCPFProprietario = ""

        Else

            mgrpCPFProprietario = CStr(mvarDset.Fields("grpCpfProprietario").Value)

        End If
        If IsDBNull(mvarDset.Fields("grpESCPFTomador").Value) Then

            mgrpESCPFTomador = ""

        Else

            mgrpESCPFTomador = CStr(mvarDset.Fields("grpESCPFTomador").Value)

        End If

        If IsDBNull(mvarDset.Fields("grpESTipoRecolhimento").Value) Then
            mgrpESTipoRecolhimento = 0

        Else
            mgrpESTipoRecolhimento = CShort(mvarDset.Fields("grpESTipoRecolhimento").Value)
        End If

        If IsDBNull(mvarDset.Fields("grpESTipoEmpresaTomador").Value) Then
            mgrpESTipoEmpresaTomador = 0

        Else
            mgrpESTipoEmpresaTomador = CShort(mvarDset.Fields("grpESTipoEmpresaTomador").Value)
        End If

        If IsDBNull(mvarDset.Fields("grpAliqFAPOPP").Value) Then
            mgrpAliqFAPOPP = 0
        Else
            mgrpAliqFAPOPP = CDbl(oLib.CR_fFormataValor(mvarDset.Fields("grpAliqFAPOPP").Value))
        End If

        If IsDBNull(mvarDset.Fields("grpAliqTerceiros").Value) Then
            mgrpAliqTerceiros = 0
        Else
            mgrpAliqTerceiros = CDbl(oLib.CR_fFormataValor(mvarDset.Fields("grpAliqTerceiros").Value))
        End If

        If IsDBNull(mvarDset.Fields("grpIdSubstContrPatrObra").Value) Then
            mgrpIdSubstContrPatrObra = 0
        Else
            mgrpIdSubstContrPatrObra = CShort(mvarDset.Fields("grpIdSubstContrPatrObra").Value)
        End If

        If IsDBNull(mvarDset.Fields("grpNroFilial").Value) Then
            mgrpNroFilial = 0
        Else
            mgrpNroFilial = CShort(mvarDset.Fields("grpNroFilial").Value)
        End If

        ' Reached only when every column converted. This is the success value MontaSet and
        ' LeProximo pass on.
        mvarRetorno = 0

Erro_sMovedados_Resume:
        Exit Sub

Erro_sMovedados:
        ' Reports under the label "Método: MoveDados", distinct from the label of the public
        ' method that called it.
        Call oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MoveDados")
        mvarRetorno = 2
        Resume Erro_sMovedados_Resume
    End Sub

    ''' <summary>
    ''' Integer, unlike the Short codes. Salva writes it bare and sMoveDados reads it with CInt.
    ''' </summary>
    Public Property CompetRet() As Integer
        Get

            CompetRet = mgrpCompetRet

        End Get

        Set(ByVal vData As Integer)

            mgrpCompetRet = vData

        End Set
    End Property


    ''' <summary>
    ''' Deletes the row for CodEmpresa and CodGRPS without a prior lookup, so Retorno is 0 even when
    ''' no row matched; only a trapped error gives 2. The fields keep their values, so Salva with
    ''' pModo 1 afterwards would write the same row again.
    ''' </summary>
    Public Sub Exclui()
        Dim vSQL As String

        'on error goto
        On Error GoTo Erro_Exclui

        ' The WHERE clause uses both key parts, so at most the rows of that one code are removed.
        vSQL = "DELETE FROM GPRS WHERE grpCodEmpresa = '" & Replace(mgrpCodEmpresa, "'", "''") & "'"
        vSQL = vSQL & " AND grpCodGRPS = " & mgrpCodGRPS

        'execuata a query
        Call mvarCn.Execute(vSQL, , -1)

        mvarRetorno = 0

Erro_Exclui_Resume:
        Exit Sub

Erro_Exclui:
        Call oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Exclui")
        mvarRetorno = 2
        Resume Erro_Exclui_Resume
    End Sub

    ''' <summary>
    ''' Advances the cursor opened by MontaSet and loads the next row. Retorno is 1 when MontaSet
    ''' was never run or the rows are used up. Example: after the third of three rows, the call
    ''' gives 1 and the fields still hold the third row.
    ''' </summary>
    Public Sub LeProximo()
        ' On Error Resume Next lets a failing MoveNext fall through, so the EOF test that follows
        ' decides the result.
        On Error Resume Next
        ' MontaSet must have run first, because this method never opens a cursor itself.
        If mvarDset Is Nothing = True Then
            mvarRetorno = 1
            Exit Sub
        End If

        mvarDset.MoveNext()
        If mvarDset.EOF Then
            mvarRetorno = 1
        Else
            ' sMoveDados then sets Retorno to 0 or 2 from the conversion of the new row.
            sMoveDados()
        End If
    End Sub

    Private Sub Class_Initialize_VB6()
    End Sub

    ''' <summary>
    ''' Closes and drops the cursor. Errors are ignored, so a recordset that was already closed does
    ''' not stop disposal.
    ''' </summary>
    Private Sub Class_Terminate_VB6()
        On Error Resume Next
        If mvarDset Is Nothing = False Then mvarDset.Close()
        mvarDset = Nothing
    End Sub
    ''' <summary>
    ''' Starts with no connection and no cursor, and sets each string field to empty text so that
    ''' unset properties are written as '' by Salva. Numeric fields start at 0 by default, which
    ''' MontaSet reads as the ordered lookup mode.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        mvarCn = Nothing
        mvarDset = Nothing

        'inicializa campos com branco
        mgrpCodEmpresa = ""
        mgrpDenominacao = ""
        mgrpCodRecolhimento = ""

        mgrpRazaoSocialTomador = ""
        mgrpCodCgcTomador = ""
        mgrpCodCeiTomador = ""
        mgrpCodCEIRecolhCEI = ""

        mgrpEndRuaCEI = ""
        mgrpEndNumeroCEI = ""
        mgrpEndComplemCEI = ""
        mgrpEndBairroCEI = ""
        mgrpEndCidadeCEI = ""
        mgrpEndEstadoCEI = ""
        mgrpEndCEPCEI = ""
        mgrpTelefoneCEI = ""
        mgrpRamalCEI = ""
        mgrpFaxCEI = ""

        mgrpCodFPAS = ""
        mgrpCodTerceiros = ""
        mgrpCodSAT = ""
        mgrpAliqSAT = ""

        mgrpLin1Campo8 = ""
        mgrpLin2Campo8 = ""
        mgrpLin3Campo8 = ""
        mgrpLin4Campo8 = ""

        mgrpReserva = ""
        mgrpCodPgGPS = ""
        mgrpCodMunIBGE = ""

        mgrpCodTipoLogradouro = ""
        mgrpTipoLogradouro = ""

        mgrpCNAEPreponderante = ""
        mgrpCodCAEPF = ""
        mgrpCNPJContratante = ""
        mgrpCPFContratante = ""
        mgrpCNPJProprietario = ""
        mgrpCPFProprietario = ""

        mgrpESCPFTomador = ""
        Class_Initialize_VB6()
    End Sub
#Region " IDisposable Support "
    ''' <summary>
    ''' Passes False and suppresses finalization. Dispose(Boolean) ignores its flag and runs
    ''' Class_Terminate_VB6, which closes only the recordset and leaves the BD connection open.
    ''' </summary>
    Public Overloads Sub Dispose() Implements IDisposable.Dispose
        Dispose(False)
        GC.SuppressFinalize(Me)
    End Sub
    Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
        ' A second Dispose does nothing more, because mvarDset is already Nothing after the first
        ' call.
        Class_Terminate_VB6()
    End Sub
#End Region
End Class
