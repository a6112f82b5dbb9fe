' Builds and prints an occupational health certificate report for one person and exam. sImprime
' validates the inputs, reads three edit masks and calls Exclui on oSauASO for the company. It
' then walks the oSauASO records that match the person, exam and date. For each one, GravaReg
' writes detail rows: type 1 from oSauLtCrg, type 2 from oSauMpRsc and type 3 from oExMdPes, each
' taken from whichever record that object is on at the time. After that it sets up and runs
' Report1. Form_Load must run first, because it gives every data object its connection and fills
' the form fields that the queries read.
#Region "Imports"
Imports CR77Lib.clsCRLib
Imports VBLibrary
Imports VBLibrary.VBRUN
#End Region

Partial Friend Class f76ExColAtestSauOcup
	Inherits VB6Form
    '=========================================================================
    'Alterações:
    '07/04/2008 - Implementação utilizando a classe o76SauLotacCargo para
    '             listar o(s) cargo(s) macho(s) e o(s) cargo(s) fêmea(s).
    '=========================================================================

    Private oSauASO As New oSauASO
    ''' <summary>
    ''' These three objects are queried inside the per-person loop, and GravaReg reads their current
    ''' record. That means each GravaReg call must come while the object it reads is positioned on
    ''' the row to copy.
    ''' </summary>
    Private oSauMpRsc As New o76SauMapaRisco
    Private oSauLtCrg As New o76SauLotacCargo
    Private oExMdPes As New oSauExmPess
    Private lsUsrPrivInd As String = ""

    Private iNroPrm As Short

    ''' <summary>
    ''' Each mask/format pair is filled by CR_fGetMascEdicao in sImprime. Only the format half is
    ''' later turned into a print pattern for the report.
    ''' </summary>
    Dim DocIdentmask As String = ""
    Dim DocIdentFormat As String = ""

    Dim CgcFormat As String = ""
    Dim CgcMask As String = ""

    Dim CeiMask As String = ""
    Dim CEIFormat As String = ""

    '#Uso Padrão: Saúde Ocupacional
    Dim oSauAvl As New o76SauAvaliacao

    ''' <summary>
    ''' Form_Load replaces this instance with a new one before configuring its preview.
    ''' </summary>
    Private Report1 As New CRRelMgr80.CRGerenciadorRelatorios

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        MyBase.ObjectIsInitializing = True
        InitializeComponent()
        MyBase.ObjectIsInitializing = False
    End Sub

    'Função para a impressão
    Private Sub sImprime()
        ' Checks run in this order: days, emission date, then the three masks. Each failure exits
        ' before the pointer changes or any row is touched, so no cleanup is needed on those
        ' paths.
        Const PROC_NAME As String = "PrintForm"
        On Error GoTo ERRO_RPT

        'iINI UPG

        Dim iCol_Lotacao As Short
        Dim iLot As Short
        Dim iTab As Short
        Dim iTab2 As Short

        Dim iTpReg As Short
        Dim iNroReg As Short

        Dim iRet As Short

        Dim lCargo As Object = Nothing


        Dim iPos() As Short
        Dim iContLot As Integer
        Dim iCont_Lotacao As Integer

        Dim iContProc As Integer

        Dim fPercent As Single
        Dim iCont2 As Short
        Dim vData As Object = Nothing
        Dim sDoc As String = ""
        Dim sCGC As String = ""
        Dim sCEI As String = ""

        Dim Cont As Short
        Dim sSubRpt As String = ""

        ' An empty day count becomes 0 so the numeric check passes. Val then yields 0, which
        ' selects the exact-match rule for type 3 rows further down.
        If Trim(txNroDias.Text) = "" Then
            txNroDias.Text = 0
        End If

        If Not VB6Methods.IsNumeric6(Trim(txNroDias.Text)) Then
            iRet = oErr.CR_Msg(24, 64, "Crítica")
            txNroDias.SetFocus()
            Exit Sub
        End If

        If Not VB6Methods.IsDate6(txeDataEmissao.FormattedText) Then
            iRet = oErr.CR_Msg(22, 16, "Crítica")
            txeDataEmissao.SetFocus()
            Exit Sub
        End If

        ' A positive return from CR_fGetMascEdicao is treated as failure. The method then stops
        ' before anything is written.
        If oModObj.CR_fGetMascEdicao(EstadosMascaras.cmNumDocIdent, "global", DocIdentmask, DocIdentFormat) > 0 Then
            iRet = oErr.CR_Msg(34, 16, "Crítica")
            Exit Sub
        End If

        If oModObj.CR_fGetMascEdicao(EstadosMascaras.cmNumCGC, "global", CgcMask, CgcFormat) > 0 Then
            iRet = oErr.CR_Msg(30, 16, "Crítica")
            Exit Sub
        End If

        If oModObj.CR_fGetMascEdicao(EstadosMascaras.cmNumCEI, "global", CeiMask, CEIFormat) > 0 Then
            iRet = oErr.CR_Msg(31, 16, "Crítica")
            Exit Sub
        End If

        Me.MousePointer = MousePointerConstants.vbHourglass

        oAudit.CR_Registra("Atestado de Saúde Ocupacional: ")

        ' vData is the exam date minus the day count. With 30 days, it falls 30 days before
        ' txeData, and only exams on or after it are kept as type 3 rows.
        vData = VB6VariantMethods.DateAdd6("d", (Val(txNroDias.Text) * -1), txeData.FormattedText)

        iCol_Lotacao = oModObj.CR_f76LotacaoNroQuebras
        If iCol_Lotacao = 0 Then
            iRet = oErr.CR_Msg(606, 16, "Crítica")
            GoTo Proc_Exit
        End If

        ' iPos fills from index 1, and index 0 is unused. The order is reversed: with 3 breaks,
        ' iPos(1) holds the positions of break 3 and iPos(3) holds break 1.
        ReDim iPos(iCol_Lotacao)

        For iLot = 1 To iCol_Lotacao
            iPos(iLot) = oModObj.CR_f76LotacaoNroPosicoes(iCol_Lotacao - iLot + 1)
        Next

        ' Exclui is called with only the company code set, before the count and before any
        ' GravaReg call.
        With oSauASO
            .CodEmpresa = HSIS.CodEmpresa
            .Exclui()
        End With

        '#Uso Padrão: Saúde Ocupacional
        With Me.oSauASO
            .CodEmpresa = HSIS.CodEmpresa
            .NroFilial = 0
            .CodPessoa = P_expCodPessoa
            .CodLotac = ""
            .nroPosLot = 0
            .CodExameMedico = txCodExameMedico.Text
            .DataExame = txeData.FormattedText
            ' NroRegistros is used only for the progress bar. A count of zero jumps to Proc_Exit,
            ' so the report is never run.
            iContProc = .NroRegistros

        End With

        If iContProc = 0 Then GoTo Proc_Exit

        ' This is the share of the bar per record. With 4 records it is 25, and after k records
        ' the bar shows k*25.
        fPercent = 100 / iContProc
        iContLot = 0


        '#Uso Padrão: Saúde Ocupacional
        With Me.oSauASO
            .CodEmpresa = HSIS.CodEmpresa
            .NroFilial = 0
            .CodPessoa = P_expCodPessoa
            .CodLotac = ""
            .CodExameMedico = txCodExameMedico.Text
            .DataExame = txeData.FormattedText
            .MontaSet()
        End With

        iRet = CR_fSetProgresso("Atestado de Saúde Ocupacional",
                                0,
                                "Inicializando...",
                                "",
                                0)

        '#Uso Padrão: Saúde Ocupacional
        With Me.oSauASO
            ' GravaReg sets fields on this same oSauASO object and saves through it while this
            ' loop iterates it. LeProximo at the bottom then advances the set.
            Do While .Retorno = 0
                ' For a candidate, the lotação and cargo come from oSauAvl, looked up by the P_exp
                ' values; both are blanked when no evaluation is found. Otherwise the lotação
                ' stays as read and the cargo comes from the person.
                If P_expCandidato = 1 Then
                    '#Uso Padrão: Saúde Ocupacional
                    With oSauAvl
                        .CodPessoa = P_expCodPessoa
                        .CodExameMedico = P_expCodStr1
                        .DataExame = P_expData
                        .TotalSet = False
                        .MontaSet()

                        If .Retorno = 0 Then
                            Me.oSauASO.CodLotacao = .CodLotacao
                            lCargo = .CodCargo
                        Else
                            Me.oSauASO.CodLotacao = ""
                            lCargo = ""
                        End If
                    End With
                Else

                    lCargo = oModObj.CR_f76GetCodCargoPessoa(Me.oSauASO.CodPessoa)
                End If

                ' These are reset per person. After the risk block, iTpReg equals 2 only if a type
                ' 2 row was written for this person.
                iNroReg = 0
                iTpReg = 0

                '=================================================================================================
                '07/04/2008 - Implementação utilizando a classe o76SauLotacCargo para
                '             listar o(s) cargo(s) macho(s) e o(s) cargo(s) fêmea(s).
                '=================================================================================================
                With oSauLtCrg
                    .CodEmpresa = HSIS.CodEmpresa

                    ' There are two passes: first with the record's branch, then with branch 0.
                    ' Each pass queries every lotação prefix length in iPos, so matches at several
                    ' levels each add a row.
                    For iTab = 1 To 2
                        .NroFilial = If(iTab = 1, Me.oSauASO.NroFilial, 0)

                        For iLot = 1 To iCol_Lotacao
                            ' Left cuts the person's lotação to the prefix length of this level. A
                            ' code shorter than the length is returned whole.
                            .CodLotacao = Strings.Left(Me.oSauASO.CodLotacao, iPos(iLot))
                            .CodCargo = lCargo
                            .TotalSet = False

                            .MontaSet(P_EmpLotac, P_EmpCargo)

                            Do While .Retorno = 0
                                iTpReg = 1
                                GravaReg(iNroReg, iTpReg)
                                .LeProximo()
                            Loop
                        Next
                    Next
                End With

                '#Uso Padrão: Saúde Ocupacional
                With oSauMpRsc
                    .CodEmpresa = HSIS.CodEmpresa
                    For iTab = 1 To 2
                        .NroFilial = If(iTab = 1, Me.oSauASO.NroFilial, 0)
                        For iTab2 = 1 To iCol_Lotacao
                            .CodLotacao = Strings.Left(Me.oSauASO.CodLotacao, iPos(iTab2))
                            For iLot = 1 To 2
                                'Selecionado CADASTRO DE mAPA rISCO eXAMES cARGO
                                .CodCargo = If(iLot = 1, lCargo, "0")
                                .TotalSet = False
                                .ExclExRsc = 1
                                .MontaSet(P_EmpLotac, P_EmpExMed)
                                Do While .Retorno = 0
                                    ' Entries with GerRiscoEliminado = 1 are skipped, but the jump
                                    ' still reaches LeProximo, so the loop keeps advancing.
                                    If .GerRiscoEliminado = 1 Then GoTo Proximo
                                    iTpReg = 2
                                    GravaReg(iNroReg, iTpReg)
Proximo:
                                    .LeProximo()
                                Loop
                            Next
                        Next
                    Next
                End With

                ' When no risk row was written, one type 2 row is saved with group and risk 0.
                ' GravaReg stores that row with a blank risk name.
                If iTpReg <> 2 Then
                    oSauMpRsc.CodGrupoRisco = 0
                    oSauMpRsc.CodRisco = 0
                    iTpReg = 2
                    GravaReg(iNroReg, iTpReg)
                End If

                With oExMdPes
                    .CodPessoa = Me.oSauASO.CodPessoa
                    .MontaSet(P_EmpExMed, "", 0, 0)
                    Do While .Retorno = 0
                        ' Exams with TipoExame 1 never become type 3 rows.
                        If oExMdPes.TipoExame = 1 Then GoTo Proximo2

                        If Val(txNroDias.Text) <> 0 Then
                            ' Both dates are formatted as yyyy/mm/dd, so comparing the strings
                            ' orders them as dates.
                            If VB6Methods.Format6(.DataExame, "yyyy/mm/dd", 0, 0) < VB6Methods.Format6(vData, "yyyy/mm/dd", 0, 0) Then GoTo Proximo2
                        Else
                            ' With a day count of 0, only an exam matching both the form's exam
                            ' code and its date is kept.
                            If .CodExameMedico <> txCodExameMedico.Text Or .DataExame <> txeData.FormattedText Then GoTo Proximo2
                        End If

                        iTpReg = 3
                        GravaReg(iNroReg, iTpReg)
Proximo2:
                        .LeProximo()
                    Loop
                End With
                iContLot += 1

                iRet = CR_fSetProgresso("Atestado de Saúde Ocupacional",
                                        1,
                                        "Emissão Ficha de Avaliação...",
                                        "",
                                        CShort(iContLot * fPercent))

                ' The progress update above uses the count of records finished so far. That way
                ' the last record reaches about 100.
                Me.oSauASO.LeProximo()
            Loop
        End With

        CR_sResetProgresso()

        ' This loop turns the format into a print pattern. Each "@" becomes "X", "\" is dropped
        ' and any other character is copied. It stops at the first space or after 30 characters.
        ' For example, "@@.@@@\-@" gives "XX.XXX-X". Past the end of the string, Mid returns "",
        ' which appends nothing.
        For iTab = 1 To 30
            Select Case Mid(DocIdentFormat, iTab, 1)
                Case " "
                    Exit For
                Case "@"
                    sDoc = sDoc & "X"
                Case "\"
                Case Else
                    sDoc = sDoc & Mid(DocIdentFormat, iTab, 1)
            End Select
        Next

        For iTab = 1 To 30
            Select Case Mid(CgcFormat, iTab, 1)
                Case " "
                    Exit For
                Case "@"
                    sCGC = sCGC & "X"
                Case "\"
                Case Else
                    sCGC = sCGC & Mid(CgcFormat, iTab, 1)
            End Select
        Next

        For iTab = 1 To 30
            Select Case Mid(CEIFormat, iTab, 1)
                Case " "
                    Exit For
                Case "@"
                    sCEI = sCEI & "X"
                Case "\"
                Case Else
                    sCEI = sCEI & Mid(CEIFormat, iTab, 1)
            End Select
        Next

        ' An empty SubreportToChange targets the main report for the logon and formulas that
        ' follow.
        Report1.SubreportToChange = ""
        Report1.LogOnServer(CR_oRegConexao.FonteDados, CR_oRegConexao.UserID, CR_oRegConexao.UserPWD)
        ' The report reads the SAU_ASO rows of this company.
        Report1.SelectionFormula = "{SAU_ASO.asoCodEmpresa}='" & HSIS.CodEmpresa & "'"

        ' The second argument numbers each formula slot, from 0 to 4.
        Report1.SetFormula("DtAtual= '" & txeDataEmissao.FormattedText & "'", 0)
        Report1.SetFormula("MaskImpIdentidade= '" & sDoc & "'", 1)
        Report1.SetFormula("maskImpFilial= '" & sCGC & "'", 2)
        Report1.SetFormula("maskImpCEI= '" & sCEI & "'", 3)
        ' UsoCadFuncoes is 1 when the CadastroFuncoes option is 1, and 2 for any other value.
        If O_Opcoes.CadastroFuncoes = 1 Then
            Report1.SetFormula("UsoCadFuncoes= 1", 4)
        Else
            Report1.SetFormula("UsoCadFuncoes= 2", 4)
        End If


        Report1.ReportFileName = CR_f76MontaNomeExterno("roraso", False, 0)

        ' Every subreport needs its own logon. The loop selects each one by name before logging it
        ' on.
        For Cont = 0 To Report1.GetNSubreports - 1
            'Obter Nome Total do Subreport
            sSubRpt = Report1.GetNthSubreportName(Cont)

            'Escolha qual Subreport vai acessar
            Report1.SubreportToChange = sSubRpt

            Report1.LogOnServer(CR_oRegConexao.FonteDados, CR_oRegConexao.UserID, CR_oRegConexao.UserPWD)
        Next

        ' A False result from Action(1) shows the report's error code and message instead of
        ' raising an error.
        If Report1.Action(1) = False Then
            iRet = oErr.CR_ExibeErros(Report1.CodErro, Report1.MsgErro, 16, "Impressão", 0)
        End If

' This is the normal exit, also reached when there is nothing to print. It restores the pointer
' set to hourglass earlier.
Proc_Exit:
        Me.MousePointer = MousePointerConstants.vbDefault
        Exit Sub
ERRO_RPT:
        iRet = oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Emissão Ficha Avaliação")
        ' A return of 5 from CR_TrataErros resumes at the statement after the one that failed. Any
        ' other value restores the pointer and leaves.
        If iRet = 5 Then Resume Next
        Me.MousePointer = MousePointerConstants.vbDefault
        Exit Sub
        'fim UPG
    End Sub

    ''' <summary>
    ''' Builds one oSauASO row. First it zeros or blanks all three sections, then fills only the
    ''' section named by iTpReg from the current record of the matching object. NroReg is written as
    ''' 0, while the caller's counter is incremented by reference.
    ''' </summary>
    Private Sub GravaReg(ByRef iNroReg As Short, ByVal iTpReg As Short)
        With Me.oSauASO
            .CodEmpresa = HSIS.CodEmpresa
            .CodPessoa = Me.oSauASO.CodPessoa
            .CodExameMedico = txCodExameMedico.Text
            .DataExame = txeData.FormattedText
            iNroReg = iNroReg + 1
            .NroReg = 0
            .TipoReg = iTpReg
            .Tipo1 = 0
            .CodFuncao = 0
            .DenomFuncao = ""

            .Tipo2 = 0
            .CodGrupoRisco = 0
            .CodRisco = 0
            .DenomRisco = ""

            .Tipo3 = 0
            .CodExameMedicoCompl = "0"
            .DenomExame = ""
            .DataExameCompl = ""

            If iTpReg = 1 Then
                .Tipo1 = 1
                .CodFuncao = oSauLtCrg.CodFuncao
                .DenomFuncao = oSauLtCrg.DenominacaoFuncao
            ElseIf iTpReg = 2 Then
                .Tipo2 = 1
                .CodGrupoRisco = oSauMpRsc.CodGrupoRisco
                .CodRisco = oSauMpRsc.CodRisco
                ' Group 0 with risk 0 is the placeholder row from sImprime. Its name is left blank
                ' instead of being read from oSauMpRsc.
                If .CodGrupoRisco = 0 And .CodRisco = 0 Then
                    .DenomRisco = ""
                Else
                    .DenomRisco = oSauMpRsc.DenomRisco
                End If

            ElseIf iTpReg = 3 Then
                .Tipo3 = 1
                .CodExameMedicoCompl = oExMdPes.CodExameMedico
                .DenomExame = oExMdPes.Denominacao
                .DataExameCompl = oExMdPes.DataExame
            End If

            ' Salva(1) is called only when BuscaChave returns False for the key built above.
            If Not .BuscaChave Then
                Call .Salva(1)
            End If
        End With
    End Sub

    'Selecionou um botao da barra de botoes
    Private Sub CRTBAR1_Clicado(ByVal Button As VB6Button) Handles CRTBAR1.Clicado
        ' "SAI" unloads the form and "IMPRIME" runs sImprime. Any other key does nothing. Errors
        ' raised here are shown, while sImprime handles its own errors.
        Const PROC_NAME As String = "Button_Click"
        On Error GoTo ErrorHandler

        Select Case Button.Key
            Case "SAI"
                VB6Methods.Unload6(Me)
                Exit Sub
            Case "IMPRIME"
                Call sImprime()
        End Select
        Exit Sub
ErrorHandler:
        Dim iRet As Short
        iRet = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
    End Sub

    Private Sub Form_Load() Handles MyBase.Load
        Const PROC_NAME As String = "Form_Load"

        setaHelpContextID(Me)

        Call CR_s76CenterForm(Me)

        '09.01.03
        I_ProcGeracaoAtivo = I_ProcGeracaoAtivo + 1

        CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
        CRTBAR1.CR_SetBarra("0000001")

        ' Each data object gets the shared connection and database type before any query in
        ' sImprime uses it.
        With oSauLtCrg
            .BD = HSIS.BDConexao
            .TipoBanco = HSIS.BDClasse
        End With

        With oExMdPes
            .BD = HSIS.BDConexao
            .TipoBanco = HSIS.BDClasse
        End With

        With oSauMpRsc
            .BD = HSIS.BDConexao
            .TipoBanco = HSIS.BDClasse
        End With

        With oSauASO
            .BD = HSIS.BDConexao
            .TipoBanco = HSIS.BDClasse
        End With

        '#Uso Padrão: Saúde Ocupacional
        With oSauAvl
            .BD = HSIS.BDConexao
            .TipoBanco = HSIS.BDClasse
        End With

        txCodExameMedico.Text = P_expCodExame
        lblDenomExame.Caption = P_expDenominacao


        txeData.Text = P_expData

        ' The emission date defaults to the exam date and can be edited before printing.
        txeDataEmissao.Text = P_expData

        Report1 = New CRRelMgr80.CRGerenciadorRelatorios
        Call CR_s77SetRPreviewDim(Report1, Me.Caption)

        Exit Sub

    End Sub

    ''' <summary>
    ''' On Error Resume Next lets the counter decrement run even if the pointer changes fail.
    ''' </summary>
    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        On Error Resume Next
        Me.MousePointer = MousePointerConstants.vbHourglass
        Me.MousePointer = MousePointerConstants.vbDefault
        '09.01.03
        I_ProcGeracaoAtivo = I_ProcGeracaoAtivo - 1
    End Sub

End Class
