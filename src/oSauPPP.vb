' Reads and writes SAU_PERFIL_PROF rows, which are keyed by company, person, branch and start
' date. It also lists employees from MATRICULA_EXTERNA, PESSOA_FUNC and PESSOA_FIS_FUNC, all
' through ADO with SQL built as strings. Callers first set BD and TipoBanco, and BDEsquema where
' the profile table needs a schema prefix, then fill the key properties. A MontaSet variant opens
' the shared recordset mvarDset and copies its first row into the member fields, and the matching
' LeProximo call advances it; Retorno reports 0 for a row, 1 for no more rows and 2 for an error.
' Salva must follow BuscaChave, whose lookup decides between INSERT and UPDATE, while Exclui
' removes a person's rows from the profile table and six related tables.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System
Imports System.Data.Odbc
Imports ADODB
Imports VBLibrary
Imports CR77Lib
Imports CR77Lib.oLib
''' <summary>
''' Keeps one profile row in its mspp fields plus employee data in its mvar fields, and doubles as a
''' cursor over whichever recordset the last MontaSet call opened. Every public operation reports
''' its outcome through Retorno rather than by raising errors, so callers must read Retorno after
''' each call.
''' </summary>
Friend Class oSauPPP
    Implements System.IDisposable

    ''' <summary>
    ''' Result of the last BuscaChave that ran without error: True when its query returned at least
    ''' one row. Salva reads it to choose between INSERT and UPDATE.
    ''' </summary>
    Private mvarChaveExiste As Boolean = False 'local copy
    ''' <summary>
    ''' Becomes True only when BuscaChave's query completes, and Salva refuses to run while it is
    ''' False. It is never reset by Salva, so later Salva calls reuse the earlier lookup until
    ''' BuscaChave runs again or fails.
    ''' </summary>
    Private mvarBuscaChave As Boolean = False 'local copy
    ''' <summary>
    ''' Connection supplied through the BD property; every query and command of the class runs on
    ''' it.
    ''' </summary>
    Private mvarCn As ADODB.Connection = Nothing 'local copy
    ''' <summary>
    ''' Recordset shared by all the reading methods: MontaSet, MontaSetIndiv, MontaSetEsp and
    ''' MontaSetAlfa replace it, LeProximo and LeProximoIncl move it forward, and disposal closes
    ''' it.
    ''' </summary>
    Private mvarDset As ADODB.Recordset = Nothing 'local copy
    ''' <summary>
    ''' Status of the last operation: 0 success, 1 no row or end of recordset, 2 error or missing
    ''' setup; Salva also uses 15 and 45 for a mismatch between its mode and the key lookup.
    ''' </summary>
    Private mvarRetorno As Short 'local copy
    Private mvarTotalSet As Boolean 'local copy
    Private mvarOrdemSet As Short 'local copy
    ''' <summary>
    ''' -1 means the database type was never set; CalcNroRegs, MontaSetIndiv, MontaSet and
    ''' BuscaChave stop when it is still -1. The value is passed on to CR_FormatData and
    ''' CR_FormatDataEdit for date formatting.
    ''' </summary>
    Private mvarTipoBanco As Short = -1 'local copy
    ''' <summary>
    ''' Prefix placed directly before SAU_PERFIL_PROF and its related tables; the BDEsquema setter
    ''' guarantees it is either empty or ends with a dot.
    ''' </summary>
    Private mvarBDEsquema As String = "" 'local copy
    Private mvarBuscaBloco As Boolean
    Private msppCodEmpresa As String = ""
    Private msppCodPessoa As Integer
    Private msppNroFilial As Short
    ''' <summary>
    ''' Dates are held as Object so a field can carry either a database date or "" when the column
    ''' was Null; Salva later turns such empty values into SQL NULL.
    ''' </summary>
    Private msppDataInicial As Object
    Private msppDataFinal As Object
    Private msppCNAE As String = ""
    Private msppAno As Short
    Private msppDataAdmissao As Object
    ''' <summary>
    ''' These Short fields mirror columns of the same name one to one; a Null column is read as 0
    ''' and written back as 0.
    ''' </summary>
    Private msppExmAudRefODNA As Short
    Private msppExmAudRefOENA As Short
    Private msppExmAudRefODOcup As Short
    Private msppExmAudRefOEOcup As Short
    Private msppExmAudSeqODNAEA As Short
    Private msppExmAudSeqOENAEA As Short
    Private msppExmAudSeqODOcup As Short
    Private msppExmAudSeqOEOcup As Short
    Private msppExpAgenteNocivo As Short
    Private msppDataEmissao As Object
    Private msppRespPCMSONome As String = ""
    Private msppRespPCMSOCRM As String = ""
    Private msppRespLTCATNome As String = ""
    Private msppRespLTCATCRMCREA As String = ""
    Private msppRespPPPNome As String = ""
    Private msppRespPPPCargo As String = ""
    Private msppEmissaoCAT As Short
    Private mvarCodAgrupMatr As String = ""
    Private mvarCodLotacao As String = ""
    ''' <summary>
    ''' Start and end of a search range: rescission dates in MontaSet and CalcNroRegs when PppResc
    ''' is 1, emission dates in MontaSetEsp and MontaSetAlfa.
    ''' </summary>
    Private mvarDataIBusca As Object
    Private mvarDataFBusca As Object
    Private mvarNroMatrExterno As Integer
    Private mvarNomeExtenso As String = ""
    ''' <summary>
    ''' A value of 1 switches MontaSet and CalcNroRegs to employees listed in SELECAO_RESCISAO with
    ''' a rescission date inside the search range.
    ''' </summary>
    Private mvarPppResc As Short
    ''' <summary>
    ''' Chooses the employee filter of MontaSet and CalcNroRegs: 1 by branch, 2 by branch and
    ''' lotação, any other value by a single CodPessoa.
    ''' </summary>
    Private mvarOpcFiltro As Short
    ''' <summary>
    ''' Optional selection identifier; only used in rescission mode, and only when not empty.
    ''' </summary>
    Private mvarIdProc As String = ""
    Private mvarCodLotacColab As String = ""
    Private mvarCodCargoColab As String = ""
    Private mvarOcorrencia As String = ""
    Private msppObservacao1 As String = ""
    Private msppObservacao2 As String = ""
    Private msppObservacao3 As String = ""
    Private msppObservacao4 As String = ""
    Private msppObservacao5 As String = ""
    ''' <summary>
    ''' Zero means sppIdGer is left out of both the INSERT and the UPDATE built by Salva.
    ''' </summary>
    Private msppIdGer As Short
    ''' <summary>
    ''' A value of 2 makes Exclui spare rows whose IdGer is 1 or 2.
    ''' </summary>
    Private mvarSubstituicaoPPP As Short

    ''' <summary>
    ''' Only Salva reads this value; any nonzero number is written into sppIdGer.
    ''' </summary>
    Public WriteOnly Property IdGer() As Short
        Set(ByVal Value As Short)
            msppIdGer = Value
        End Set
    End Property

    ''' <summary>
    ''' Filled from the database only by sMoveDadosIndiv; the other loaders leave the five
    ''' observation fields unchanged.
    ''' </summary>
    Public Property Observacao1() As String
        Get
            Observacao1 = msppObservacao1
        End Get
        Set(ByVal Value As String)
            msppObservacao1 = Value
        End Set
    End Property

    Public Property Observacao2() As String
        Get
            Observacao2 = msppObservacao2
        End Get
        Set(ByVal Value As String)
            msppObservacao2 = Value
        End Set
    End Property

    Public Property Observacao3() As String
        Get
            Observacao3 = msppObservacao3
        End Get
        Set(ByVal Value As String)
            msppObservacao3 = Value
        End Set
    End Property

    Public Property Observacao4() As String
        Get
            Observacao4 = msppObservacao4
        End Get
        Set(ByVal Value As String)
            msppObservacao4 = Value
        End Set
    End Property

    Public Property Observacao5() As String
        Get
            Observacao5 = msppObservacao5
        End Get
        Set(ByVal Value As String)
            msppObservacao5 = Value
        End Set
    End Property

    ''' <summary>
    ''' Copies the current row of the SAU_PERFIL_PROF-only recordset opened by MontaSetIndiv into
    ''' the mspp fields, including the five observations. Null numbers become 0 and Null texts or
    ''' dates become "". Retorno ends as 0 after a copy, or 1 when there is no recordset or it is at
    ''' EOF.
    ''' </summary>
    Private Sub sMoveDadosIndiv()

        On Error GoTo Trata_erro

        ' Guards against being called before any MontaSet variant opened a recordset.
        If mvarDset Is Nothing Then
            mvarRetorno = 1
            Exit Sub
        End If

        If mvarDset.EOF Then
            mvarRetorno = 1
        Else

            If IsDbNull(mvarDset.Fields("sppCodEmpresa").Value) Then
                msppCodEmpresa = ""
            Else
                msppCodEmpresa = mvarDset.Fields("sppCodEmpresa").Value
            End If

            If IsDbNull(mvarDset.Fields("sppCodPessoa").Value) Then
                msppCodPessoa = 0
            Else
                msppCodPessoa = mvarDset.Fields("sppCodPessoa").Value
            End If

            If IsDbNull(mvarDset.Fields("sppNroFilial").Value) Then
                msppNroFilial = 0
            Else
                msppNroFilial = mvarDset.Fields("sppNroFilial").Value
            End If

            If IsDbNull(mvarDset.Fields("sppDataInicial").Value) Then
                msppDataInicial = ""
            Else
                msppDataInicial = mvarDset.Fields("sppDataInicial").Value
            End If

            If IsDbNull(mvarDset.Fields("sppDataFinal").Value) Then
                msppDataFinal = ""
            Else
                msppDataFinal = mvarDset.Fields("sppDataFinal").Value
            End If

            If IsDbNull(mvarDset.Fields("sppCNAE").Value) Then
                msppCNAE = ""
            Else
                msppCNAE = mvarDset.Fields("sppCNAE").Value
            End If

            If IsDbNull(mvarDset.Fields("sppAno").Value) Then
                msppAno = 0
            Else
                msppAno = mvarDset.Fields("sppAno").Value
            End If

            If IsDbNull(mvarDset.Fields("sppDataAdmissao").Value) Then
                msppDataAdmissao = ""
            Else
                msppDataAdmissao = mvarDset.Fields("sppDataAdmissao").Value
            End If

            If IsDbNull(mvarDset.Fields("sppExmAudRefODNA").Value) Then
                msppExmAudRefODNA = 0
            Else
                msppExmAudRefODNA = mvarDset.Fields("sppExmAudRefODNA").Value
            End If

            If IsDbNull(mvarDset.Fields("sppExmAudRefOENA").Value) Then
                msppExmAudRefOENA = 0
            Else
                msppExmAudRefOENA = mvarDset.Fields("sppExmAudRefOENA").Value
            End If

            If IsDbNull(mvarDset.Fields("sppExmAudRefODOcup").Value) Then
                msppExmAudRefODOcup = 0
            Else
                msppExmAudRefODOcup = mvarDset.Fields("sppExmAudRefODOcup").Value
            End If

            If IsDbNull(mvarDset.Fields("sppExmAudRefOEOcup").Value) Then
                msppExmAudRefOEOcup = 0
            Else
                msppExmAudRefOEOcup = mvarDset.Fields("sppExmAudRefOEOcup").Value
            End If

            If IsDbNull(mvarDset.Fields("sppExmAudSeqODNAEA").Value) Then
                msppExmAudSeqODNAEA = 0
            Else
                msppExmAudSeqODNAEA = mvarDset.Fields("sppExmAudSeqODNAEA").Value
            End If

            If IsDbNull(mvarDset.Fields("sppExmAudSeqOENAEA").Value) Then
                msppExmAudSeqOENAEA = 0
            Else
                msppExmAudSeqOENAEA = mvarDset.Fields("sppExmAudSeqOENAEA").Value
            End If

            If IsDbNull(mvarDset.Fields("sppExmAudSeqODOcup").Value) Then
                msppExmAudSeqODOcup = 0
            Else
                msppExmAudSeqODOcup = mvarDset.Fields("sppExmAudSeqODOcup").Value
            End If

            If IsDbNull(mvarDset.Fields("sppExmAudSeqOEOcup").Value) Then
                msppExmAudSeqOEOcup = 0
            Else
                msppExmAudSeqOEOcup = mvarDset.Fields("sppExmAudSeqOEOcup").Value
            End If

            If IsDbNull(mvarDset.Fields("sppExpAgenteNocivo").Value) Then
                msppExpAgenteNocivo = 0
            Else
                msppExpAgenteNocivo = mvarDset.Fields("sppExpAgenteNocivo").Value
            End If

            If IsDbNull(mvarDset.Fields("sppDataEmissao").Value) Then
                msppDataEmissao = ""
            Else
                msppDataEmissao = mvarDset.Fields("sppDataEmissao").Value
            End If

            If IsDbNull(mvarDset.Fields("sppRespPCMSONome").Value) Then
                msppRespPCMSONome = ""
            Else
                msppRespPCMSONome = mvarDset.Fields("sppRespPCMSONome").Value
            End If

            If IsDbNull(mvarDset.Fields("sppRespPCMSOCRM").Value) Then
                msppRespPCMSOCRM = ""
            Else
                msppRespPCMSOCRM = mvarDset.Fields("sppRespPCMSOCRM").Value
            End If

            If IsDbNull(mvarDset.Fields("sppRespLTCATNome").Value) Then
                msppRespLTCATNome = ""
            Else
                msppRespLTCATNome = mvarDset.Fields("sppRespLTCATNome").Value
            End If

            If IsDbNull(mvarDset.Fields("sppRespLTCATCRMCREA").Value) Then
                msppRespLTCATCRMCREA = ""
            Else
                msppRespLTCATCRMCREA = mvarDset.Fields("sppRespLTCATCRMCREA").Value
            End If

            If IsDbNull(mvarDset.Fields("sppRespPPPNome").Value) Then
                msppRespPPPNome = ""
            Else
                msppRespPPPNome = mvarDset.Fields("sppRespPPPNome").Value
            End If

            If IsDbNull(mvarDset.Fields("sppRespPPPCargo").Value) Then
                msppRespPPPCargo = ""
            Else
                msppRespPPPCargo = mvarDset.Fields("sppRespPPPCargo").Value
            End If

            If IsDbNull(mvarDset.Fields("sppEmissaoCAT").Value) Then
                msppEmissaoCAT = 0
            Else
                msppEmissaoCAT = mvarDset.Fields("sppEmissaoCAT").Value
            End If

            ' Concatenating with "" turns a Null column into an empty string without a separate
            ' IsDBNull test: Null gives "" and "abc" gives "abc".
            msppObservacao1 = "" & mvarDset.Fields("sppObservacao1").Value
            msppObservacao2 = "" & mvarDset.Fields("sppObservacao2").Value
            msppObservacao3 = "" & mvarDset.Fields("sppObservacao3").Value
            msppObservacao4 = "" & mvarDset.Fields("sppObservacao4").Value
            msppObservacao5 = "" & mvarDset.Fields("sppObservacao5").Value

            ' Reached also after a field error that the handler chose to skip, so 0 here means the
            ' row was walked to the end, not that every field was copied.
            mvarRetorno = 0

        End If

        Exit Sub
Trata_erro:

        ' When the shared handler returns 5, Resume Next continues with the statement after the
        ' failing one, so that field keeps its previous value and copying goes on; any other
        ' result sets Retorno to 2 and ends the copy.
        Select Case oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MoveDadosIndiv")
            Case 5 : Resume Next
        End Select

        mvarRetorno = 2

    End Sub
    ''' <summary>
    ''' Counts the employees that MontaSet would list, using the same tables, joins and filters, so
    ''' both must be changed together. Returns 0 when the count row is missing, when any error
    ''' occurs, or when TipoBanco is still -1.
    ''' </summary>
    Public Function CalcNroRegs() As Integer

        Dim oAdoRs As ADODB.Recordset
        Dim szSql As String = ""


        ' There is no connection check here; a missing BD surfaces as an error in Execute and the
        ' function returns 0.
        If mvarTipoBanco = -1 Then
            VB6Methods.MsgBox6("oSauPpp:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: CalcNroRegs")
            Exit Function
        End If

        On Error GoTo Trata_erro

        ' COUNT over mteCodPessoa counts joined rows, so a person matched by more than one joined
        ' row is counted once per row.
        szSql = "SELECT COUNT (mteCodPessoa) AS C"
        szSql = szSql & " FROM MATRICULA_EXTERNA, PESSOA_FUNC, PESSOA_FIS_FUNC"
        ' In rescission mode SELECAO_RESCISAO joins through rscCodPessoa, restricting the count to
        ' selected persons.
        If mvarPppResc = 1 Then
            szSql = szSql & ", SELECAO_RESCISAO"
        End If
        szSql = szSql & " WHERE mteCodEmpresa = '" & Replace(msppCodEmpresa, "'", "''") & "'"
        szSql = szSql & " AND mteCodPessoa = pfuCodPessoa"
        szSql = szSql & " AND pfuCodPessoa = pffCodPessoa"
        If mvarPppResc = 1 Then
            szSql = szSql & " AND pffCodPessoa = rscCodPessoa"
        End If

        ' OpcFiltro 1 with NroFilial 0 counts every branch of the company; OpcFiltro 2 always
        ' filters the branch, even when it is 0, plus CodLotacao; any other value, including 0, 3
        ' and 4, counts just the person in CodPessoa.
        If mvarOpcFiltro = 1 Then
            If msppNroFilial <> 0 Then
                szSql = szSql & " AND mteNroFilial = " & msppNroFilial
            End If
        ElseIf mvarOpcFiltro = 2 Then
            szSql = szSql & " AND mteNroFilial = " & msppNroFilial
            szSql = szSql & " AND pfuCodLotacao = '" & Replace(mvarCodLotacao, "'", "''") & "'"
        Else
            szSql = szSql & " AND mteCodPessoa =" & msppCodPessoa
        End If

        ' The rescission range is inclusive on both ends through BETWEEN, and both dates go
        ' through CR_FormatData for the current database type.
        If mvarPppResc = 1 Then
            szSql = szSql & " AND pffDtRescisao BETWEEN " & CR_FormatData((mvarDataIBusca), mvarTipoBanco)
            szSql = szSql & " AND " & CR_FormatData((mvarDataFBusca), mvarTipoBanco)
            If mvarIdProc <> "" Then
                szSql = szSql & " AND SELECAO_RESCISAO.rscIdSelecao = '" & Replace(mvarIdProc, "'", "''") & "'"
            End If
        ElseIf mvarOpcFiltro <> 3 And mvarOpcFiltro <> 4 Then
            szSql = szSql & " AND pffDtRescisao Is Null"
        End If

        oAdoRs = mvarCn.Execute(szSql, , 0)

        If oAdoRs.EOF Then
            CalcNroRegs = 0
        Else
            ' Prefixing "0" makes a Null count convert to 0 instead of failing: a count of 17
            ' gives "017", which converts to 17, and Null gives "0", which converts to 0.
            CalcNroRegs = 0 & oAdoRs.Fields("c").Value
        End If

        GoTo Cleanup
Trata_erro:

        ' The handler's result is not inspected here; every error yields 0 and then jumps to the
        ' cleanup block.
        oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: CalcNroRegs")
        CalcNroRegs = 0
        Resume Cleanup

' Closes the count recordset on both normal and error exit; when Execute itself failed the
' variable is still Nothing and closing is skipped.
Cleanup:
        If Not oAdoRs Is Nothing Then
            oAdoRs.Close()
        End If

        oAdoRs = Nothing


    End Function
    ''' <summary>
    ''' Only stored; BD's setter also resets it to False.
    ''' </summary>
    Public WriteOnly Property BuscaBloco() As Boolean
        Set(ByVal Value As Boolean)
            mvarBuscaBloco = Value
        End Set
    End Property
    ''' <summary>
    ''' Advances a recordset opened by MontaSet and reloads the fields with sMoveDadosIncl; it must
    ''' not follow MontaSetEsp or MontaSetAlfa, whose rows lack the columns that loader reads.
    ''' Errors from MoveNext are ignored by Resume Next, and reaching EOF sets Retorno to 1.
    ''' </summary>
    Public Sub LeProximoIncl()

        On Error Resume Next

        If mvarDset Is Nothing Then
            mvarRetorno = 1
            Exit Sub
        Else

            mvarDset.MoveNext()

            If mvarDset.EOF Then
                mvarRetorno = 1
            Else
                sMoveDadosIncl()
            End If

        End If

    End Sub
    ''' <summary>
    ''' Loads exactly one profile row by its four key columns: company, person, branch and
    ''' DataInicial. Retorno is 1 when no row matches, and fields keep their previous values in that
    ''' case.
    ''' </summary>
    Public Sub MontaSetIndiv()

        Dim szSql As String = ""

        ' Both setup checks report through a message box and Retorno 2 before any SQL is built.
        If mvarCn Is Nothing Then
            VB6Methods.MsgBox6("oSauPpp:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
            mvarRetorno = 2
            Exit Sub
        End If
        If mvarTipoBanco = -1 Then
            VB6Methods.MsgBox6("oSauPpp:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
            mvarRetorno = 2
            Exit Sub
        End If

        On Error GoTo Trata_erro

        ' Releases the recordset of any earlier listing, which also ends iteration through
        ' LeProximo on it.
        If Not mvarDset Is Nothing Then
            mvarDset.Close()
            mvarDset = Nothing
        End If

        ' BDEsquema is either empty or ends with a dot, so "" gives SAU_PERFIL_PROF and "dbo."
        ' gives dbo.SAU_PERFIL_PROF.
        szSql = "SELECT * FROM " & mvarBDEsquema & "SAU_PERFIL_PROF"
        szSql = szSql & " WHERE "
        ' Single quotes in the company code are doubled so the value stays one SQL string literal.
        szSql = szSql & " sppCodEmpresa ='" & Replace(msppCodEmpresa, "'", "''") & "'"
        szSql = szSql & " AND sppCodPessoa = " & msppCodPessoa
        szSql = szSql & " AND sppNroFilial = " & msppNroFilial
        ' The start date is part of the key, so it must hold the exact stored date for the row to
        ' be found.
        szSql = szSql & " AND sppDataInicial = " & CR_FormatData((msppDataInicial), mvarTipoBanco)

        mvarDset = mvarCn.Execute(szSql, , 0)

        If mvarDset.EOF Then
            mvarRetorno = 1
        Else
            sMoveDadosIndiv()
        End If

        Exit Sub
Trata_erro:
        oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MontaSet")
        mvarRetorno = 2

    End Sub


    Public ReadOnly Property NomeExtenso() As String
        Get
            NomeExtenso = mvarNomeExtenso
        End Get
    End Property

    Public Property NroMatrExterno() As Integer
        Get
            NroMatrExterno = mvarNroMatrExterno
        End Get
        Set(ByVal Value As Integer)
            mvarNroMatrExterno = Value
        End Set
    End Property
    Public WriteOnly Property DataFBusca() As Object
        Set(ByVal Value As Object)
            mvarDataFBusca = Value
        End Set
    End Property
    Public WriteOnly Property DataIBusca() As Object
        Set(ByVal Value As Object)
            mvarDataIBusca = Value
        End Set
    End Property
    ''' <summary>
    ''' Opens a block of profile rows joined to registration and employee data for non-candidate
    ''' registrations of group CodAgrupMatr. pTamBloco caps the number of rows. pModo 2 asks for one
    ''' registration number, and any other mode starts at NroMatrExterno. Rows are then read with
    ''' LeProximo, which uses sMoveDados.
    ''' </summary>
    Public Sub MontaSetEsp(ByVal pTamBloco As Short, ByVal pModo As Short)

        Dim szSql As String = ""
        Dim mvarTamBloco As Short

        ' Kept as a local Short; only used to set MaxRecords below.
        mvarTamBloco = pTamBloco

        If mvarCn Is Nothing Then
            VB6Methods.MsgBox6("oSauConvoc:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
            mvarRetorno = 2
            Exit Sub
        End If

        On Error GoTo Trata_erro

        ' Only an open recordset is closed, and a new Recordset object is always created so
        ' MaxRecords can be set before Open.
        If Not mvarDset Is Nothing Then
            If (mvarDset.State And ADODB.ObjectStateEnum.adStateOpen) <> 0 Then
                mvarDset.Close()
            End If
        End If
        mvarDset = New ADODB.Recordset

        szSql = "SELECT * FROM SAU_PERFIL_PROF, MATRICULA_EXTERNA, PESSOA_FUNC"
        szSql = szSql & " WHERE sppCodEmpresa = '" & Replace(msppCodEmpresa, "'", "''") & "'"
        szSql = szSql & " AND sppCodPessoa = mteCodPessoa"
        szSql = szSql & " AND sppCodPessoa = pfuCodPessoa"
        ' NroFilial 0 or below means every branch.
        If msppNroFilial > 0 Then
            szSql = szSql & " AND mteNroFilial = " & msppNroFilial
        End If
        ' The group code is always compared, so CodAgrupMatr must be set before calling.
        szSql = szSql & " AND mteCodAgrupMatr = '" & Replace(mvarCodAgrupMatr, "'", "''") & "'"
        ' Excludes registrations flagged as candidates.
        szSql = szSql & " AND mteCandidato = 0"
        ' With NroMatrExterno 150, pModo 2 adds "= 150" and any other pModo adds ">= 150", which
        ' returns 150 and every higher number.
        If pModo = 2 Then
            szSql = szSql & " AND mteNroMatrExterno = " & mvarNroMatrExterno
        Else
            szSql = szSql & " AND mteNroMatrExterno >= " & mvarNroMatrExterno
        End If
        ' Lotação filtering is optional here: an empty CodLotacao adds no condition.
        If mvarCodLotacao <> "" Then
            szSql = szSql & " AND pfuCodLotacao = '" & Replace(mvarCodLotacao, "'", "''") & "'"
        End If
        ' The emission date range applies only when DataIBusca holds a non-empty value; DataFBusca
        ' is then required as the upper bound.
        If mvarDataIBusca <> "" Then
            szSql = szSql & " AND sppDataEmissao BETWEEN " & CR_FormatData((mvarDataIBusca), mvarTipoBanco)
            szSql = szSql & " AND " & CR_FormatData((mvarDataFBusca), mvarTipoBanco)
        End If
        ' OrdemSet 1 sorts by name and any other value by registration number; branch and start
        ' date break ties so rows of one person stay grouped.
        If mvarOrdemSet = 1 Then
            szSql = szSql & " ORDER BY mteNomeExtenso ASC, sppNroFilial ASC, sppDataInicial ASC"
        Else
            szSql = szSql & " ORDER BY mteNroMatrExterno ASC, sppNroFilial ASC, sppDataInicial ASC"
        End If

        With mvarDset
            ' MaxRecords limits how many rows the provider returns; ADO treats 0 as no limit.
            .MaxRecords = mvarTamBloco
            ' A forward-only cursor allows only MoveNext, which matches how LeProximo walks the
            ' block.
            .Open(szSql, mvarCn, ADODB.CursorTypeEnum.adOpenForwardOnly)

            If .EOF Then
                mvarRetorno = 1
            Else
                sMoveDados()
            End If

        End With

        Exit Sub
Trata_erro:
        oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MontaSetEsp")
        mvarRetorno = 2

    End Sub
    ''' <summary>
    ''' Same listing as MontaSetEsp but filtered by employee name instead of registration number.
    ''' pArg is matched in uppercase, as a prefix when pModo is 0 and anywhere in the name
    ''' otherwise. The block is limited to pTamBloco rows and read with LeProximo.
    ''' </summary>
    Public Sub MontaSetAlfa(ByVal pTamBloco As Short, ByVal pArg As String, ByVal pModo As Short)

        Dim szSql As String = ""
        Dim mvarTamBloco As Short

        mvarTamBloco = pTamBloco

        If mvarCn Is Nothing Then
            VB6Methods.MsgBox6("oSauConvoc:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
            mvarRetorno = 2
            Exit Sub
        End If

        On Error GoTo Trata_erro
        If Not mvarDset Is Nothing Then
            If (mvarDset.State And ADODB.ObjectStateEnum.adStateOpen) <> 0 Then
                mvarDset.Close()
            End If
        End If
        ' The old reference is dropped even when it was already closed, before a fresh recordset
        ' is created.
        mvarDset = Nothing

        mvarDset = New ADODB.Recordset

        szSql = "SELECT * FROM SAU_PERFIL_PROF, MATRICULA_EXTERNA, PESSOA_FUNC"
        szSql = szSql & " WHERE sppCodEmpresa = '" & Replace(msppCodEmpresa, "'", "''") & "'"
        szSql = szSql & " AND sppCodPessoa = mteCodPessoa"
        szSql = szSql & " AND sppCodPessoa = pfuCodPessoa"
        If msppNroFilial > 0 Then
            szSql = szSql & " AND mteNroFilial = " & msppNroFilial
        End If
        szSql = szSql & " AND mteCodAgrupMatr = '" & Replace(mvarCodAgrupMatr, "'", "''") & "'"
        szSql = szSql & " AND mteCandidato = 0"
        ' BDClasse 0 selects UCASE and other values select UPPER, the uppercase function of the
        ' respective SQL dialect; both make the comparison with the uppercased argument ignore
        ' case.
        If CR77LibLogin.HSIS.BDClasse = 0 Then
            szSql = szSql & " AND UCASE(mteNomeExtenso) "
        Else
            szSql = szSql & " AND UPPER(mteNomeExtenso) "
        End If
        ' For pArg "silva", pModo 0 builds LIKE 'SILVA%', matching names that start with it, and
        ' pModo 1 builds LIKE '%SILVA%', matching it anywhere. Quotes are doubled before
        ' uppercasing, so the literal stays intact.
        If pModo = 0 Then
            szSql = szSql & " like '" & CStr(UCase(Replace(pArg, "'", "''"))) & "%'"
        Else
            szSql = szSql & " like '%" & CStr(UCase(Replace(pArg, "'", "''"))) & "%'"
        End If
        If mvarCodLotacao <> "" Then
            szSql = szSql & " AND pfuCodLotacao = '" & Replace(mvarCodLotacao, "'", "''") & "'"
        End If
        If mvarDataIBusca <> "" Then
            szSql = szSql & " AND sppDataEmissao BETWEEN " & CR_FormatData((mvarDataIBusca), mvarTipoBanco)
            szSql = szSql & " AND " & CR_FormatData((mvarDataFBusca), mvarTipoBanco)
        End If
        If mvarOrdemSet = 1 Then
            szSql = szSql & " ORDER BY mteNomeExtenso ASC, sppNroFilial ASC, sppDataInicial ASC"
        Else
            szSql = szSql & " ORDER BY mteNroMatrExterno ASC, sppNroFilial ASC, sppDataInicial ASC"
        End If

        With mvarDset
            .MaxRecords = mvarTamBloco
            .Open(szSql, mvarCn, ADODB.CursorTypeEnum.adOpenForwardOnly)

            If .EOF Then
                mvarRetorno = 1
            Else
                sMoveDados()
            End If

        End With

        Exit Sub
Trata_erro:
        oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MontaSetAlfa")
        mvarRetorno = 2

    End Sub

    ''' <summary>
    ''' Used by OpcFiltro 2 in MontaSet and CalcNroRegs, and as an optional filter in MontaSetEsp
    ''' and MontaSetAlfa.
    ''' </summary>
    Public WriteOnly Property CodLotacao() As String
        Set(ByVal Value As String)
            mvarCodLotacao = Value
        End Set
    End Property

    ''' <summary>
    ''' Always compared for equality in MontaSetEsp and MontaSetAlfa.
    ''' </summary>
    Public WriteOnly Property CodAgrupMatr() As String
        Set(ByVal Value As String)
            mvarCodAgrupMatr = Value
        End Set
    End Property
    ''' <summary>
    ''' Only read in rescission mode; empty means rows of any selection.
    ''' </summary>
    Public WriteOnly Property IdProc() As String
        Set(ByVal Value As String)
            mvarIdProc = Value
        End Set
    End Property
    ''' <summary>
    ''' Only Exclui reads it; 2 is the one value that changes its behaviour.
    ''' </summary>
    Public WriteOnly Property SubstituicaoPPP() As Short
        Set(Value As Short)
            mvarSubstituicaoPPP = Value
        End Set
    End Property

    ''' <summary>
    ''' Part of every key and filter; quotes in it are doubled wherever it is placed in SQL.
    ''' </summary>
    Public Property CodEmpresa() As String
        Get
            CodEmpresa = msppCodEmpresa
        End Get
        Set(ByVal Value As String)
            msppCodEmpresa = Value
        End Set
    End Property


    ''' <summary>
    ''' Filled only by sMoveDadosIncl from pfuOcorrencia, so it is meaningful only while iterating a
    ''' MontaSet listing.
    ''' </summary>
    Public ReadOnly Property Ocorrencia() As String
        Get
            Ocorrencia = mvarOcorrencia
        End Get
    End Property
    ''' <summary>
    ''' Filled only by sMoveDadosIncl from the employee's pfuCodLotacao.
    ''' </summary>
    Public ReadOnly Property CodLotacColab() As String
        Get
            CodLotacColab = mvarCodLotacColab
        End Get
    End Property

    Public WriteOnly Property PppResc() As Short
        Set(ByVal Value As Short)
            mvarPppResc = Value
        End Set
    End Property

    Public WriteOnly Property OpcFiltro() As Short
        Set(ByVal Value As Short)
            mvarOpcFiltro = Value
        End Set
    End Property

    ''' <summary>
    ''' Filled by every loader and used as the person key by BuscaChave, Salva and Exclui, and by
    ''' MontaSet when OpcFiltro is not 1 or 2.
    ''' </summary>
    Public Property CodPessoa() As Integer
        Get
            CodPessoa = msppCodPessoa
        End Get
        Set(ByVal Value As Integer)
            msppCodPessoa = Value
        End Set
    End Property

    Public Property NroFilial() As Short
        Get
            NroFilial = msppNroFilial
        End Get
        Set(ByVal Value As Short)
            msppNroFilial = Value
        End Set
    End Property

    ''' <summary>
    ''' Part of the four-column key used by MontaSetIndiv, BuscaChave with pTpBusca 0 and the UPDATE
    ''' in Salva. After sMoveDadosIncl it holds the contract start date.
    ''' </summary>
    Public Property DataInicial() As Object
        Get
            DataInicial = msppDataInicial
        End Get
        Set(ByVal Value As Object)
            msppDataInicial = Value
        End Set
    End Property

    ''' <summary>
    ''' After sMoveDadosIncl this holds the rescission date, or "" for an active employee.
    ''' </summary>
    Public Property DataFinal() As Object
        Get
            DataFinal = msppDataFinal
        End Get
        Set(ByVal Value As Object)
            msppDataFinal = Value
        End Set
    End Property

    Public Property CNAE() As String
        Get
            CNAE = msppCNAE
        End Get
        Set(ByVal Value As String)
            msppCNAE = Value
        End Set
    End Property

    Public Property Ano() As Short
        Get
            Ano = msppAno
        End Get
        Set(ByVal Value As Short)
            msppAno = Value
        End Set
    End Property

    Public Property DataAdmissao() As Object
        Get
            DataAdmissao = msppDataAdmissao
        End Get
        Set(ByVal Value As Object)
            msppDataAdmissao = Value
        End Set
    End Property

    Public Property ExmAudRefODNA() As Short
        Get
            ExmAudRefODNA = msppExmAudRefODNA
        End Get
        Set(ByVal Value As Short)
            msppExmAudRefODNA = Value
        End Set
    End Property

    Public Property ExmAudRefOENA() As Short
        Get
            ExmAudRefOENA = msppExmAudRefOENA
        End Get
        Set(ByVal Value As Short)
            msppExmAudRefOENA = Value
        End Set
    End Property

    Public Property ExmAudRefODOcup() As Short
        Get
            ExmAudRefODOcup = msppExmAudRefODOcup
        End Get
        Set(ByVal Value As Short)
            msppExmAudRefODOcup = Value
        End Set
    End Property

    Public Property ExmAudRefOEOcup() As Short
        Get
            ExmAudRefOEOcup = msppExmAudRefOEOcup
        End Get
        Set(ByVal Value As Short)
            msppExmAudRefOEOcup = Value
        End Set
    End Property

    Public Property ExmAudSeqODNAEA() As Short
        Get
            ExmAudSeqODNAEA = msppExmAudSeqODNAEA
        End Get
        Set(ByVal Value As Short)
            msppExmAudSeqODNAEA = Value
        End Set
    End Property

    Public Property ExmAudSeqOENAEA() As Short
        Get
            ExmAudSeqOENAEA = msppExmAudSeqOENAEA
        End Get
        Set(ByVal Value As Short)
            msppExmAudSeqOENAEA = Value
        End Set
    End Property

    Public Property ExmAudSeqODOcup() As Short
        Get
            ExmAudSeqODOcup = msppExmAudSeqODOcup
        End Get
        Set(ByVal Value As Short)
            msppExmAudSeqODOcup = Value
        End Set
    End Property

    Public Property ExmAudSeqOEOcup() As Short
        Get
            ExmAudSeqOEOcup = msppExmAudSeqOEOcup
        End Get
        Set(ByVal Value As Short)
            msppExmAudSeqOEOcup = Value
        End Set
    End Property

    Public Property ExpAgenteNocivo() As Short
        Get
            ExpAgenteNocivo = msppExpAgenteNocivo
        End Get
        Set(ByVal Value As Short)
            msppExpAgenteNocivo = Value
        End Set
    End Property
    ''' <summary>
    ''' Salva writes NULL when this is empty on INSERT or not a date on UPDATE.
    ''' </summary>
    Public Property DataEmissao() As Object
        Get
            DataEmissao = msppDataEmissao
        End Get
        Set(ByVal Value As Object)
            msppDataEmissao = Value
        End Set
    End Property

    Public Property RespPCMSONome() As String
        Get
            RespPCMSONome = msppRespPCMSONome
        End Get
        Set(ByVal Value As String)
            msppRespPCMSONome = Value
        End Set
    End Property
    Public Property RespPCMSOCRM() As String
        Get
            RespPCMSOCRM = msppRespPCMSOCRM
        End Get
        Set(ByVal Value As String)
            msppRespPCMSOCRM = Value
        End Set
    End Property
    Public Property RespLTCATNome() As String
        Get
            RespLTCATNome = msppRespLTCATNome
        End Get
        Set(ByVal Value As String)
            msppRespLTCATNome = Value
        End Set
    End Property

    Public Property RespLTCATCRMCREA() As String
        Get
            RespLTCATCRMCREA = msppRespLTCATCRMCREA
        End Get
        Set(ByVal Value As String)
            msppRespLTCATCRMCREA = Value
        End Set
    End Property
    Public Property RespPPPNome() As String
        Get
            RespPPPNome = msppRespPPPNome
        End Get
        Set(ByVal Value As String)
            msppRespPPPNome = Value
        End Set
    End Property
    Public Property RespPPPCargo() As String
        Get
            RespPPPCargo = msppRespPPPCargo
        End Get
        Set(ByVal Value As String)
            msppRespPPPCargo = Value
        End Set
    End Property
    Public Property EmissaoCAT() As Short
        Get
            EmissaoCAT = msppEmissaoCAT
        End Get
        Set(ByVal Value As Short)
            msppEmissaoCAT = Value
        End Set
    End Property

    ''' <summary>
    ''' Filled only by sMoveDadosIncl from pffCodCargo.
    ''' </summary>
    Public ReadOnly Property CodCargoColab() As String
        Get
            CodCargoColab = mvarCodCargoColab
        End Get
    End Property

    ''' <summary>
    ''' Assigning a connection also sets TotalSet to True and BuscaBloco to False, so those flags
    ''' must be set after BD if other values are wanted.
    ''' </summary>
    Public Property BD() As ADODB.Connection
        Get
            BD = mvarCn
        End Get
        Set(ByVal Value As ADODB.Connection)
            mvarCn = Value
            mvarTotalSet = True
            mvarBuscaBloco = False
        End Set
    End Property

    ''' <summary>
    ''' Read after every call; see mvarRetorno for the codes.
    ''' </summary>
    Public ReadOnly Property Retorno() As Short
        Get
            Retorno = mvarRetorno
        End Get
    End Property

    ''' <summary>
    ''' Maps one joined employee row from MontaSet onto the profile fields, preparing a new profile
    ''' for that person. DataInicial and DataAdmissao both receive the contract start date and
    ''' DataFinal receives the rescission date. It also fills lotação, cargo, registration number,
    ''' name and ocorrência. CNAE, exam, responsible-person and observation fields are not touched
    ''' and keep their previous values.
    ''' </summary>
    Private Sub sMoveDadosIncl()

        On Error GoTo Trata_erro

        If mvarDset Is Nothing Then
            mvarRetorno = 1
            Exit Sub
        End If

        If mvarDset.EOF Then
            mvarRetorno = 1
        Else

            ' Field names are looked up on the recordset by name, so each column read here must be
            ' in MontaSet's SELECT list.
            If IsDbNull(mvarDset.Fields("MteCodEmpresa").Value) Then
                msppCodEmpresa = ""
            Else
                msppCodEmpresa = mvarDset.Fields("MteCodEmpresa").Value
            End If

            If IsDbNull(mvarDset.Fields("mteCodPessoa").Value) Then
                msppCodPessoa = 0
            Else
                msppCodPessoa = mvarDset.Fields("mteCodPessoa").Value
            End If

            If IsDbNull(mvarDset.Fields("mteNroFilial").Value) Then
                msppNroFilial = 0
            Else
                msppNroFilial = mvarDset.Fields("mteNroFilial").Value
            End If

            ' The same contract start column feeds DataAdmissao below, so both fields start out
            ' equal for a new profile.
            If IsDbNull(mvarDset.Fields("pfuDtInicioContrato").Value) Then
                msppDataInicial = ""
            Else
                msppDataInicial = mvarDset.Fields("pfuDtInicioContrato").Value
            End If

            If IsDbNull(mvarDset.Fields("pffDtRescisao").Value) Then
                msppDataFinal = ""
            Else
                msppDataFinal = mvarDset.Fields("pffDtRescisao").Value
            End If

            If IsDbNull(mvarDset.Fields("pfuDtInicioContrato").Value) Then
                msppDataAdmissao = ""
            Else
                msppDataAdmissao = mvarDset.Fields("pfuDtInicioContrato").Value
            End If

            If IsDbNull(mvarDset.Fields("pfuCodLotacao").Value) Then
                mvarCodLotacColab = ""
            Else
                mvarCodLotacColab = mvarDset.Fields("pfuCodLotacao").Value
            End If

            If IsDbNull(mvarDset.Fields("pffCodCargo").Value) Then
                mvarCodCargoColab = ""
            Else
                mvarCodCargoColab = mvarDset.Fields("pffCodCargo").Value
            End If


            If IsDbNull(mvarDset.Fields("mteNroMatrExterno").Value) Then
                mvarNroMatrExterno = 0
            Else
                mvarNroMatrExterno = mvarDset.Fields("mteNroMatrExterno").Value
            End If

            If IsDbNull(mvarDset.Fields("mteNomeExtenso").Value) Then
                mvarNomeExtenso = ""
            Else
                mvarNomeExtenso = mvarDset.Fields("mteNomeExtenso").Value
            End If

            If IsDbNull(mvarDset.Fields("pfuOcorrencia").Value) Then
                mvarOcorrencia = ""
            Else
                mvarOcorrencia = mvarDset.Fields("pfuOcorrencia").Value
            End If


            mvarRetorno = 0

        End If

        Exit Sub
Trata_erro:

        ' Handler result 5 skips the failing field and continues; any other result sets Retorno to
        ' 2.
        Select Case oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MoveDadosIncl")
            Case 5 : Resume Next
        End Select

        mvarRetorno = 2

    End Sub

    ''' <summary>
    ''' Only stored; BD's setter forces it to True.
    ''' </summary>
    Public WriteOnly Property TotalSet() As Boolean
        Set(ByVal Value As Boolean)
            mvarTotalSet = Value
        End Set
    End Property

    ''' <summary>
    ''' Must be set, to anything but -1, before the methods that check it; the value is handed to
    ''' the date formatting helpers.
    ''' </summary>
    Public WriteOnly Property TipoBanco() As Short
        Set(ByVal Value As Short)
            mvarTipoBanco = Value
        End Set
    End Property
    ''' <summary>
    ''' 1 orders MontaSetEsp and MontaSetAlfa by name; any other value orders by registration
    ''' number.
    ''' </summary>
    Public WriteOnly Property OrdemSet() As Short
        Set(ByVal Value As Short)
            mvarOrdemSet = Value
        End Set
    End Property


    ''' <summary>
    ''' Normalises the schema so it can be glued straight onto table names: "dbo" becomes "dbo.",
    ''' "dbo." stays as is and "" stays empty.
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
    ''' Lists employees that can receive a profile, one row per joined registration, filtered
    ''' exactly like CalcNroRegs and ordered by person code. The first row is loaded through
    ''' sMoveDadosIncl, and the rest through LeProximoIncl.
    ''' </summary>
    Public Sub MontaSet()

        Dim szSql As String = ""

        If mvarCn Is Nothing Then
            VB6Methods.MsgBox6("oSauPPP:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
            mvarRetorno = 2
            Exit Sub
        End If
        If mvarTipoBanco = -1 Then
            VB6Methods.MsgBox6("oSauPPP:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
            mvarRetorno = 2
            Exit Sub
        End If

        On Error GoTo Trata_erro

        If Not mvarDset Is Nothing Then
            mvarDset.Close()
            mvarDset = Nothing
        End If

        ' Besides every MATRICULA_EXTERNA column, only the five employee columns that
        ' sMoveDadosIncl reads are selected.
        szSql = "SELECT MATRICULA_EXTERNA.*, PESSOA_FUNC.pfuDtInicioContrato, PESSOA_FUNC.pfuCodLotacao,"
        szSql = szSql & " PESSOA_FUNC.pfuOcorrencia,"
        szSql = szSql & " PESSOA_FIS_FUNC.pffDtRescisao, PESSOA_FIS_FUNC.pffCodCargo"
        szSql = szSql & " FROM MATRICULA_EXTERNA, PESSOA_FUNC, PESSOA_FIS_FUNC"

        ' The rescission join and the filters below are kept in step with CalcNroRegs so the count
        ' matches the listing.
        If mvarPppResc = 1 Then
            szSql = szSql & ", SELECAO_RESCISAO"
        End If

        szSql = szSql & " WHERE mteCodEmpresa = '" & Replace(msppCodEmpresa, "'", "''") & "'"
        szSql = szSql & " AND mteCodPessoa = pfuCodPessoa"
        szSql = szSql & " AND pfuCodPessoa = pffCodPessoa"
        If mvarPppResc = 1 Then
            szSql = szSql & " AND pffCodPessoa = rscCodPessoa"
        End If

        ' Filter choice by OpcFiltro: 1 gives branch only when NroFilial is nonzero, 2 gives
        ' branch and lotação, and any other value gives the single person in CodPessoa.
        If mvarOpcFiltro = 1 Then
            If msppNroFilial <> 0 Then
                szSql = szSql & " AND mteNroFilial = " & msppNroFilial
            End If
        ElseIf mvarOpcFiltro = 2 Then
            szSql = szSql & " AND mteNroFilial = " & msppNroFilial
            szSql = szSql & " AND pfuCodLotacao = '" & Replace(mvarCodLotacao, "'", "''") & "'"
        Else
            szSql = szSql & " AND mteCodPessoa =" & msppCodPessoa
        End If


        If mvarPppResc = 1 Then
            szSql = szSql & " AND pffDtRescisao BETWEEN " & CR_FormatData((mvarDataIBusca), mvarTipoBanco)
            szSql = szSql & " AND " & CR_FormatData((mvarDataFBusca), mvarTipoBanco)
            If mvarIdProc <> "" Then
                szSql = szSql & " AND SELECAO_RESCISAO.rscIdSelecao = '" & Replace(mvarIdProc, "'", "''") & "'"
            End If
        ElseIf mvarOpcFiltro <> 3 And mvarOpcFiltro <> 4 Then
            szSql = szSql & " AND pffDtRescisao Is Null"
        End If

        ' Ascending person code gives LeProximoIncl a stable order across calls.
        szSql = szSql & " ORDER BY mteCodPessoa ASC"

        mvarDset = mvarCn.Execute(szSql, , 0)

        If mvarDset.EOF Then
            mvarRetorno = 1
        Else
            sMoveDadosIncl()
        End If

        Exit Sub
Trata_erro:
        oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MontaSet")
        mvarRetorno = 2

    End Sub

    ''' <summary>
    ''' Looks up SAU_PERFIL_PROF for the current key and records the result for Salva. pTpBusca 0
    ''' checks the full key of company, person, branch and DataInicial. Any other value only checks
    ''' whether the person has any profile row in the company. Returns the same answer it stores.
    ''' </summary>
    Public Function BuscaChave(ByVal pTpBusca As Short) As Boolean
        'Pega a chave PK do cliente

        Dim oAdoRs As ADODB.Recordset
        Dim szSql As String = ""

        ' Exiting here returns False without setting mvarBuscaChave, so Salva still refuses to
        ' run.
        If mvarTipoBanco = -1 Then
            VB6Methods.MsgBox6("oSauPPP:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: BuscaChave")
            Exit Function
        End If

        On Error GoTo Trata_erro

        szSql = "SELECT * FROM " & mvarBDEsquema & "SAU_PERFIL_PROF"
        szSql = szSql & " WHERE "
        szSql = szSql & " sppCodEmpresa ='" & Replace(msppCodEmpresa, "'", "''") & "'"
        szSql = szSql & " AND sppCodPessoa = " & msppCodPessoa
        ' With pTpBusca other than 0, a person with any profile row makes ChaveExiste True, while
        ' Salva's UPDATE still matches all four key columns.
        If pTpBusca = 0 Then
            szSql = szSql & " AND sppNroFilial = " & msppNroFilial
            szSql = szSql & " AND sppDataInicial = " & CR_FormatData((msppDataInicial), mvarTipoBanco)
        End If

        oAdoRs = mvarCn.Execute(szSql, , 0)

        If oAdoRs.EOF Then
            mvarChaveExiste = False
            BuscaChave = False
        Else
            mvarChaveExiste = True
            BuscaChave = True
        End If

        ' Reached only when the query succeeded, which is the condition Salva checks.
        mvarBuscaChave = True

        GoTo Cleanup
Trata_erro:

        ' On error the flag is cleared so Salva is blocked, and mvarChaveExiste keeps its value
        ' from the previous lookup.
        oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: BuscaChave")
        mvarBuscaChave = False
        BuscaChave = False
        Resume Cleanup

' Closes the lookup recordset on both exits; it stays Nothing if Execute failed.
Cleanup:
        If Not oAdoRs Is Nothing Then
            oAdoRs.Close()
        End If

        oAdoRs = Nothing

    End Function
    ''' <summary>
    ''' Inserts or updates the current profile row depending on the preceding BuscaChave result,
    ''' using every mspp field. Retorno is 0 after the statement runs, 2 on error or when BuscaChave
    ''' has not run, and 45 or 15 when pModo does not fit the lookup.
    ''' </summary>
    Public Sub Salva(ByVal pModo As Short)
        '-----------------------------------------------
        ' pModo = 1 - Somente inclusão
        '-----------------------------------------------

        Dim szSql As String = ""
        Dim wModo As Short

        If Not mvarBuscaChave Then
            VB6Methods.MsgBox6("oSauPPP:Método BuscaChave não executado!", MsgBoxStyle.Critical, "Método: Salva")
            mvarRetorno = 2
            Exit Sub
        End If

        On Error GoTo Trata_Erro

        ' Mode matrix: no existing key with pModo 1 inserts; no key with another pModo gives 45;
        ' an existing key with pModo other than 1 updates; an existing key with pModo 1 gives 15.
        ' Only the two valid cases reach the SQL below.
        If Not mvarChaveExiste Then
            If pModo = 1 Then
                wModo = 1
            Else
                mvarRetorno = 45 'Falta UPDATE sem chave
                Exit Sub
            End If
        Else
            If pModo <> 1 Then
                wModo = 0
            Else
                mvarRetorno = 15 'Violação de chave
                Exit Sub
            End If
        End If

' Retry point for the error handler; the statement is rebuilt from the current field values, while
' wModo keeps the choice made above.
tenta_de_novo:
        If wModo = 1 Then 'Será feito um insert

            szSql = "INSERT INTO " & mvarBDEsquema & "SAU_PERFIL_PROF("
            szSql = szSql & "sppCodEmpresa,"
            szSql = szSql & "sppCodPessoa,"
            szSql = szSql & "sppNroFilial,"
            szSql = szSql & "sppDataInicial,"
            szSql = szSql & "sppDataFinal,"
            szSql = szSql & "sppCNAE,"
            szSql = szSql & "sppAno,"
            szSql = szSql & "sppDataAdmissao,"
            szSql = szSql & "sppExmAudRefODNA,"
            szSql = szSql & "sppExmAudRefOENA,"
            szSql = szSql & "sppExmAudRefODOcup,"
            szSql = szSql & "sppExmAudRefOEOcup,"
            szSql = szSql & "sppExmAudSeqODNAEA,"
            szSql = szSql & "sppExmAudSeqOENAEA,"
            szSql = szSql & "sppExmAudSeqODOcup,"
            szSql = szSql & "sppExmAudSeqOEOcup,"
            szSql = szSql & "sppExpAgenteNocivo,"
            szSql = szSql & "sppDataEmissao,"
            szSql = szSql & "sppRespPCMSONome,"
            szSql = szSql & "sppRespPCMSOCRM,"
            szSql = szSql & "sppRespLTCATNome,"
            szSql = szSql & "sppRespLTCATCRMCREA,"
            szSql = szSql & "sppRespPPPNome,"
            szSql = szSql & "sppRespPPPCargo,"
            szSql = szSql & "sppEmissaoCAT,"
            szSql = szSql & "sppObservacao1,"
            szSql = szSql & "sppObservacao2,"
            szSql = szSql & "sppObservacao3,"
            szSql = szSql & "sppObservacao4,"
            ' The column list and the VALUES list must both add or both omit sppIdGer, or the
            ' counts would differ; the same IdGer test controls both.
            If msppIdGer = 0 Then
                szSql = szSql & "sppObservacao5)"
            Else
                szSql = szSql & "sppObservacao5, sppIdGer)"
            End If
            szSql = szSql & " VALUES ("
            szSql = szSql & "'" & Replace(msppCodEmpresa, "'", "''") & "',"
            szSql = szSql & msppCodPessoa & ","
            szSql = szSql & msppNroFilial & ","
            ' Empty dates, including those loaded from Null columns, are written as NULL; anything
            ' else goes through CR_FormatDataEdit for the current database type.
            If (Trim(msppDataInicial) = "") Then
                szSql = szSql & "NULL" & ","
            Else
                szSql = szSql & CR_FormatDataEdit((msppDataInicial), mvarTipoBanco, "") & ","
            End If
            If (Trim(msppDataFinal) = "") Then
                szSql = szSql & "NULL" & ","
            Else
                szSql = szSql & CR_FormatDataEdit((msppDataFinal), mvarTipoBanco, "") & ","
            End If
            ' Text values are passed through CR_fCheckTexto and enclosed in quotes, while the
            ' company key uses plain quote doubling.
            szSql = szSql & "'" & CR_fCheckTexto(msppCNAE) & "',"
            szSql = szSql & msppAno & ","
            If (Trim(msppDataAdmissao) = "") Then
                szSql = szSql & "NULL" & ","
            Else
                szSql = szSql & CR_FormatDataEdit((msppDataAdmissao), mvarTipoBanco, "") & ","
            End If
            szSql = szSql & msppExmAudRefODNA & ","
            szSql = szSql & msppExmAudRefOENA & ","
            szSql = szSql & msppExmAudRefODOcup & ","
            szSql = szSql & msppExmAudRefOEOcup & ","
            szSql = szSql & msppExmAudSeqODNAEA & ","
            szSql = szSql & msppExmAudSeqOENAEA & ","
            szSql = szSql & msppExmAudSeqODOcup & ","
            szSql = szSql & msppExmAudSeqOEOcup & ","
            szSql = szSql & msppExpAgenteNocivo & ","
            If (Trim(msppDataEmissao) = "") Then
                szSql = szSql & "NULL" & ","
            Else
                szSql = szSql & CR_FormatDataEdit((msppDataEmissao), mvarTipoBanco, "") & ","
            End If
            szSql = szSql & "'" & CR_fCheckTexto(msppRespPCMSONome) & "',"
            szSql = szSql & "'" & CR_fCheckTexto(msppRespPCMSOCRM) & "',"
            szSql = szSql & "'" & CR_fCheckTexto(msppRespLTCATNome) & "',"
            szSql = szSql & "'" & CR_fCheckTexto(msppRespLTCATCRMCREA) & "',"
            szSql = szSql & "'" & CR_fCheckTexto(msppRespPPPNome) & "',"
            szSql = szSql & "'" & CR_fCheckTexto(msppRespPPPCargo) & "',"
            szSql = szSql & msppEmissaoCAT & ","
            szSql = szSql & "'" & CR_fCheckTexto(msppObservacao1) & "',"
            szSql = szSql & "'" & CR_fCheckTexto(msppObservacao2) & "',"
            szSql = szSql & "'" & CR_fCheckTexto(msppObservacao3) & "',"
            szSql = szSql & "'" & CR_fCheckTexto(msppObservacao4) & "',"
            If msppIdGer = 0 Then
                szSql = szSql & "'" & CR_fCheckTexto(msppObservacao5) & "')"
            Else
                szSql = szSql & "'" & CR_fCheckTexto(msppObservacao5) & "',"
                szSql = szSql & msppIdGer & ")"
            End If
        Else '                  UPDATE

            ' The four key columns are never changed by an UPDATE; they only select the row in the
            ' WHERE clause.
            szSql = "UPDATE " & mvarBDEsquema & "SAU_PERFIL_PROF SET "

            ' The UPDATE checks IsDate6 instead of emptiness, so any value that is not a date
            ' writes NULL: "" gives NULL, and a valid date is formatted.
            If Not VB6Methods.IsDate6(msppDataFinal) Then
                szSql = szSql & "sppDataFinal = NULL" & ","
            Else
                szSql = szSql & "sppDataFinal = " & CR_FormatDataEdit((msppDataFinal), mvarTipoBanco, "") & ","
            End If
            szSql = szSql & "sppCNAE ='" & CR_fCheckTexto(msppCNAE) & "',"
            szSql = szSql & "sppAno = " & msppAno & ","
            If Not VB6Methods.IsDate6(msppDataAdmissao) Then
                szSql = szSql & "sppDataAdmissao = NULL" & ","
            Else
                szSql = szSql & "sppDataAdmissao = " & CR_FormatDataEdit((msppDataAdmissao), mvarTipoBanco, "") & ","
            End If
            szSql = szSql & "sppExmAudRefODNA = " & msppExmAudRefODNA & ","
            szSql = szSql & "sppExmAudRefOENA = " & msppExmAudRefOENA & ","
            szSql = szSql & "sppExmAudRefODOcup = " & msppExmAudRefODOcup & ","
            szSql = szSql & "sppExmAudRefOEOcup = " & msppExmAudRefOEOcup & ","
            szSql = szSql & "sppExmAudSeqODNAEA = " & msppExmAudSeqODNAEA & ","
            szSql = szSql & "sppExmAudSeqOENAEA = " & msppExmAudSeqOENAEA & ","
            szSql = szSql & "sppExmAudSeqODOcup = " & msppExmAudSeqODOcup & ","
            szSql = szSql & "sppExmAudSeqOEOcup = " & msppExmAudSeqOEOcup & ","
            szSql = szSql & "sppExpAgenteNocivo = " & msppExpAgenteNocivo & ","
            If Not VB6Methods.IsDate6(msppDataEmissao) Then
                szSql = szSql & "sppDataEmissao = NULL" & ","
            Else
                szSql = szSql & "sppDataEmissao = " & CR_FormatDataEdit((msppDataEmissao), mvarTipoBanco, "") & ","
            End If
            szSql = szSql & "sppRespPCMSONome ='" & CR_fCheckTexto(msppRespPCMSONome) & "',"
            szSql = szSql & "sppRespPCMSOCRM ='" & CR_fCheckTexto(msppRespPCMSOCRM) & "',"
            szSql = szSql & "sppRespLTCATNome ='" & CR_fCheckTexto(msppRespLTCATNome) & "',"
            szSql = szSql & "sppRespLTCATCRMCREA ='" & CR_fCheckTexto(msppRespLTCATCRMCREA) & "',"
            szSql = szSql & "sppRespPPPNome ='" & CR_fCheckTexto(msppRespPPPNome) & "',"
            szSql = szSql & "sppRespPPPCargo ='" & CR_fCheckTexto(msppRespPPPCargo) & "',"
            szSql = szSql & "sppEmissaoCAT = " & msppEmissaoCAT & ","
            szSql = szSql & "sppObservacao1 ='" & CR_fCheckTexto(msppObservacao1) & "',"
            szSql = szSql & "sppObservacao2 ='" & CR_fCheckTexto(msppObservacao2) & "',"
            szSql = szSql & "sppObservacao3 ='" & CR_fCheckTexto(msppObservacao3) & "',"
            szSql = szSql & "sppObservacao4 ='" & CR_fCheckTexto(msppObservacao4) & "',"
            ' With IdGer 0 the column is left out, so an UPDATE keeps whatever sppIdGer the row
            ' already had.
            If msppIdGer = 0 Then
                szSql = szSql & "sppObservacao5 ='" & CR_fCheckTexto(msppObservacao5) & "'"
            Else
                szSql = szSql & "sppObservacao5 ='" & CR_fCheckTexto(msppObservacao5) & "',"
                szSql = szSql & "sppIdGer =" & msppIdGer
            End If
            ' The key values must match an existing row exactly; when none matches, the UPDATE
            ' changes zero rows and Retorno is still set to 0.
            szSql = szSql & " WHERE "
            szSql = szSql & " sppCodEmpresa ='" & Replace(msppCodEmpresa, "'", "''") & "'"
            szSql = szSql & " AND sppCodPessoa = " & msppCodPessoa
            szSql = szSql & " AND sppNroFilial = " & msppNroFilial
            szSql = szSql & " AND sppDataInicial = " & CR_FormatData((msppDataInicial), mvarTipoBanco)
        End If

        mvarCn.Execute(szSql)

        ' Only the absence of an error is checked; the number of affected rows is not read.
        mvarRetorno = 0

Trata_Saida:
        Exit Sub

Trata_Erro:
        ' The failing SQL is appended to the context sent to the handler. A result of 4 retries
        ' the statement from tenta_de_novo, and any other result sets Retorno to 2 and leaves.
        Select Case oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Salva (SAU_PERFIL_PROF)" & szSql)
            Case 4
                Resume tenta_de_novo
            Case Else
                mvarRetorno = 2
                Resume Trata_Saida
        End Select

    End Sub


    ''' <summary>
    ''' Copies the current row of a MontaSetEsp or MontaSetAlfa recordset into the profile fields,
    ''' plus registration number and name from the joined MATRICULA_EXTERNA. It is used after the
    ''' first Open and by LeProximo. Observations are not read here and keep their previous values.
    ''' </summary>
    Private Sub sMoveDados()

        On Error GoTo Trata_erro

        If mvarDset Is Nothing Then
            mvarRetorno = 1
            Exit Sub
        End If

        If mvarDset.EOF Then
            mvarRetorno = 1
        Else


            If IsDbNull(mvarDset.Fields("sppCodEmpresa").Value) Then
                msppCodEmpresa = ""
            Else
                msppCodEmpresa = mvarDset.Fields("sppCodEmpresa").Value
            End If

            If IsDbNull(mvarDset.Fields("sppCodPessoa").Value) Then
                msppCodPessoa = 0
            Else
                msppCodPessoa = mvarDset.Fields("sppCodPessoa").Value
            End If

            If IsDbNull(mvarDset.Fields("sppNroFilial").Value) Then
                msppNroFilial = 0
            Else
                msppNroFilial = mvarDset.Fields("sppNroFilial").Value
            End If

            If IsDbNull(mvarDset.Fields("sppDataInicial").Value) Then
                msppDataInicial = ""
            Else
                msppDataInicial = mvarDset.Fields("sppDataInicial").Value
            End If

            If IsDbNull(mvarDset.Fields("sppDataFinal").Value) Then
                msppDataFinal = ""
            Else
                msppDataFinal = mvarDset.Fields("sppDataFinal").Value
            End If

            If IsDbNull(mvarDset.Fields("sppCNAE").Value) Then
                msppCNAE = ""
            Else
                msppCNAE = mvarDset.Fields("sppCNAE").Value
            End If

            If IsDbNull(mvarDset.Fields("sppAno").Value) Then
                msppAno = 0
            Else
                msppAno = mvarDset.Fields("sppAno").Value
            End If

            If IsDbNull(mvarDset.Fields("sppDataAdmissao").Value) Then
                msppDataAdmissao = ""
            Else
                msppDataAdmissao = mvarDset.Fields("sppDataAdmissao").Value
            End If

            If IsDbNull(mvarDset.Fields("sppExmAudRefODNA").Value) Then
                msppExmAudRefODNA = 0
            Else
                msppExmAudRefODNA = mvarDset.Fields("sppExmAudRefODNA").Value
            End If

            If IsDbNull(mvarDset.Fields("sppExmAudRefOENA").Value) Then
                msppExmAudRefOENA = 0
            Else
                msppExmAudRefOENA = mvarDset.Fields("sppExmAudRefOENA").Value
            End If

            If IsDbNull(mvarDset.Fields("sppExmAudRefODOcup").Value) Then
                msppExmAudRefODOcup = 0
            Else
                msppExmAudRefODOcup = mvarDset.Fields("sppExmAudRefODOcup").Value
            End If

            If IsDbNull(mvarDset.Fields("sppExmAudRefOEOcup").Value) Then
                msppExmAudRefOEOcup = 0
            Else
                msppExmAudRefOEOcup = mvarDset.Fields("sppExmAudRefOEOcup").Value
            End If

            If IsDbNull(mvarDset.Fields("sppExmAudSeqODNAEA").Value) Then
                msppExmAudSeqODNAEA = 0
            Else
                msppExmAudSeqODNAEA = mvarDset.Fields("sppExmAudSeqODNAEA").Value
            End If

            If IsDbNull(mvarDset.Fields("sppExmAudSeqOENAEA").Value) Then
                msppExmAudSeqOENAEA = 0
            Else
                msppExmAudSeqOENAEA = mvarDset.Fields("sppExmAudSeqOENAEA").Value
            End If

            If IsDbNull(mvarDset.Fields("sppExmAudSeqODOcup").Value) Then
                msppExmAudSeqODOcup = 0
            Else
                msppExmAudSeqODOcup = mvarDset.Fields("sppExmAudSeqODOcup").Value
            End If

            If IsDbNull(mvarDset.Fields("sppExmAudSeqOEOcup").Value) Then
                msppExmAudSeqOEOcup = 0
            Else
                msppExmAudSeqOEOcup = mvarDset.Fields("sppExmAudSeqOEOcup").Value
            End If

            If IsDbNull(mvarDset.Fields("sppExpAgenteNocivo").Value) Then
                msppExpAgenteNocivo = 0
            Else
                msppExpAgenteNocivo = mvarDset.Fields("sppExpAgenteNocivo").Value
            End If
            If IsDbNull(mvarDset.Fields("sppDataEmissao").Value) Then
                msppDataEmissao = ""
            Else
                msppDataEmissao = mvarDset.Fields("sppDataEmissao").Value
            End If

            If IsDbNull(mvarDset.Fields("sppRespPCMSONome").Value) Then
                msppRespPCMSONome = ""
            Else
                msppRespPCMSONome = mvarDset.Fields("sppRespPCMSONome").Value
            End If

            If IsDbNull(mvarDset.Fields("sppRespPCMSOCRM").Value) Then
                msppRespPCMSOCRM = ""
            Else
                msppRespPCMSOCRM = mvarDset.Fields("sppRespPCMSOCRM").Value
            End If

            If IsDbNull(mvarDset.Fields("sppRespLTCATNome").Value) Then
                msppRespLTCATNome = ""
            Else
                msppRespLTCATNome = mvarDset.Fields("sppRespLTCATNome").Value
            End If

            If IsDbNull(mvarDset.Fields("sppRespLTCATCRMCREA").Value) Then
                msppRespLTCATCRMCREA = ""
            Else
                msppRespLTCATCRMCREA = mvarDset.Fields("sppRespLTCATCRMCREA").Value
            End If

            If IsDbNull(mvarDset.Fields("sppRespPPPNome").Value) Then
                msppRespPPPNome = ""
            Else
                msppRespPPPNome = mvarDset.Fields("sppRespPPPNome").Value
            End If

            If IsDbNull(mvarDset.Fields("sppRespPPPCargo").Value) Then
                msppRespPPPCargo = ""
            Else
                msppRespPPPCargo = mvarDset.Fields("sppRespPPPCargo").Value
            End If

            If IsDbNull(mvarDset.Fields("sppEmissaoCAT").Value) Then
                msppEmissaoCAT = 0
            Else
                msppEmissaoCAT = mvarDset.Fields("sppEmissaoCAT").Value
            End If


            ' These two columns come from the joined registration table, so this loader needs the
            ' joined SELECT of MontaSetEsp or MontaSetAlfa.
            If IsDbNull(mvarDset.Fields("mteNroMatrExterno").Value) Then
                mvarNroMatrExterno = 0
            Else
                mvarNroMatrExterno = mvarDset.Fields("mteNroMatrExterno").Value
            End If

            If IsDbNull(mvarDset.Fields("mteNomeExtenso").Value) Then
                mvarNomeExtenso = ""
            Else
                mvarNomeExtenso = mvarDset.Fields("mteNomeExtenso").Value
            End If

            mvarRetorno = 0

        End If

        Exit Sub
Trata_erro:

        ' Handler result 5 continues with the next statement and leaves that field unchanged; any
        ' other result ends with Retorno 2.
        Select Case oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MoveDados")
            Case 5 : Resume Next
        End Select

        mvarRetorno = 2

    End Sub


    ''' <summary>
    ''' Deletes every profile row of the current company and person, not just one key, from
    ''' SAU_PERFIL_PROF and six related tables in a fixed order. With SubstituicaoPPP 2, rows whose
    ''' IdGer column is 1 or 2 are kept. The first failing statement ends the method with Retorno 2.
    ''' </summary>
    Public Sub Exclui()

        Dim szSql As String = ""

        On Error GoTo Trata_erro

        '-------------------------------------------
        szSql = "DELETE FROM " & mvarBDEsquema & "SAU_PERFIL_PROF"
        szSql = szSql & " WHERE "
        szSql = szSql & " sppCodEmpresa ='" & Replace(msppCodEmpresa, "'", "''") & "'"
        szSql = szSql & " AND sppCodPessoa = " & msppCodPessoa
        ' For rows with IdGer Null, 1, 2 and 3, SubstituicaoPPP 2 deletes the Null and 3 rows; any
        ' other value deletes all four.
        If mvarSubstituicaoPPP = 2 Then
            szSql = szSql & " AND (sppIdGer Is Null or (sppIdGer <> 1 and sppIdGer <>2))"
        End If

        ' Each DELETE runs as a separate command on the connection, so a failure in a later table
        ' leaves the earlier deletions already executed unless the caller wraps the call in a
        ' transaction.
        mvarCn.Execute(szSql)

        '-------------------------------------------
        szSql = "DELETE FROM " & mvarBDEsquema & "SAU_PERFIL_PROF_EXAMES"
        szSql = szSql & " WHERE "
        szSql = szSql & " spxCodEmpresa ='" & Replace(msppCodEmpresa, "'", "''") & "'"
        szSql = szSql & " AND spxCodPessoa = " & msppCodPessoa
        If mvarSubstituicaoPPP = 2 Then
            szSql = szSql & " AND (spxIdGer Is Null or (spxIdGer <> 1 and spxIdGer <>2))"
        End If

        mvarCn.Execute(szSql)


        '-------------------------------------------
        szSql = "DELETE FROM " & mvarBDEsquema & "SAU_PERFIL_PROF_EXPOS"
        szSql = szSql & " WHERE "
        szSql = szSql & " speCodEmpresa ='" & Replace(msppCodEmpresa, "'", "''") & "'"
        szSql = szSql & " AND speCodPessoa = " & msppCodPessoa
        If mvarSubstituicaoPPP = 2 Then
            szSql = szSql & " AND (speIdGer Is Null or (speIdGer <> 1 and speIdGer <>2))"
        End If

        mvarCn.Execute(szSql)

        '-------------------------------------------
        szSql = "DELETE FROM " & mvarBDEsquema & "SAU_PERFIL_PROF_CAT"
        szSql = szSql & " WHERE "
        szSql = szSql & " spcCodEmpresa ='" & Replace(msppCodEmpresa, "'", "''") & "'"
        szSql = szSql & " AND spcCodPessoa = " & msppCodPessoa
        If mvarSubstituicaoPPP = 2 Then
            szSql = szSql & " AND (spcIdGer Is Null or (spcIdGer <> 1 and spcIdGer <>2))"
        End If

        mvarCn.Execute(szSql)

        '-------------------------------------------
        szSql = "DELETE FROM " & mvarBDEsquema & "SAU_PERFIL_PROF_CARGOS"
        szSql = szSql & " WHERE "
        szSql = szSql & " spfCodEmpresa ='" & Replace(msppCodEmpresa, "'", "''") & "'"
        szSql = szSql & " AND spfCodPessoa = " & msppCodPessoa
        If mvarSubstituicaoPPP = 2 Then
            ' The IdGer column name used in this table's condition is spelled differently from the
            ' table's other columns; it must match the real column when edited.
            szSql = szSql & " AND (sfpIdGer Is Null or (sfpIdGer <> 1 and sfpIdGer <>2))"
        End If

        mvarCn.Execute(szSql)

        '-------------------------------------------
        szSql = "DELETE FROM " & mvarBDEsquema & "SAU_PERFIL_PROF_DESCR"
        szSql = szSql & " WHERE "
        szSql = szSql & " spdCodEmpresa ='" & Replace(msppCodEmpresa, "'", "''") & "'"
        szSql = szSql & " AND spdCodPessoa = " & msppCodPessoa
        If mvarSubstituicaoPPP = 2 Then
            szSql = szSql & " AND (sdpIdGer Is Null or (sdpIdGer <> 1 and sdpIdGer <>2))"
        End If

        mvarCn.Execute(szSql)

        '-------------------------------------------
        szSql = "DELETE FROM " & mvarBDEsquema & "SAU_PERFIL_PROF_LOTAC"
        szSql = szSql & " WHERE "
        szSql = szSql & " spgCodEmpresa ='" & Replace(msppCodEmpresa, "'", "''") & "'"
        szSql = szSql & " AND spgCodPessoa = " & msppCodPessoa
        If mvarSubstituicaoPPP = 2 Then
            szSql = szSql & " AND (spgIdGer Is Null or (spgIdGer <> 1 and spgIdGer <>2))"
        End If

        mvarCn.Execute(szSql)


        ' Set only after all seven deletes have run without error.
        mvarRetorno = 0

Trata_Saida:
        Exit Sub

Trata_Erro:
        ' The handler's result is ignored here; any error ends the method with Retorno 2.
        oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Exclui")
        mvarRetorno = 2
        GoTo Trata_Saida
    End Sub

    ''' <summary>
    ''' Advances a recordset opened by MontaSetEsp or MontaSetAlfa and reloads the fields with
    ''' sMoveDados; it must not follow MontaSet. Errors from MoveNext are swallowed by Resume Next,
    ''' and reaching EOF sets Retorno to 1.
    ''' </summary>
    Public Sub LeProximo()

        On Error Resume Next

        If mvarDset Is Nothing Then
            mvarRetorno = 1
            Exit Sub
        Else

            ' MoveNext past the last row leaves EOF True, which the test below turns into Retorno
            ' 1.
            mvarDset.MoveNext()

            If mvarDset.EOF Then
                mvarRetorno = 1
            Else
                sMoveDados()
            End If

        End If

    End Sub

    Private Sub Class_Initialize_VB6()

    End Sub


    ''' <summary>
    ''' Closes the shared recordset during disposal; Resume Next ignores the error Close raises if
    ''' it is already closed.
    ''' </summary>
    Private Sub Class_Terminate_VB6()
        On Error Resume Next
        If Not mvarDset Is Nothing Then
            mvarDset.Close()
        End If
        mvarDset = Nothing
    End Sub


    ''' <summary>
    ''' Runs the empty initialisation routine; field initialisers already set TipoBanco to -1 and
    ''' the strings to "".
    ''' </summary>
    Public Sub New()
        MyBase.New()
        Class_Initialize_VB6()
    End Sub


    ''' <summary>
    ''' Standard disposal entry: releases the recordset and tells the garbage collector no
    ''' finalization is needed.
    ''' </summary>
    Public Overloads Sub Dispose() Implements System.IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub


    ''' <summary>
    ''' The disposing flag is not examined, so disposal behaves the same whether called from Dispose
    ''' or elsewhere; the connection in BD is not closed here.
    ''' </summary>
    Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
        Class_Terminate_VB6()
    End Sub
End Class
