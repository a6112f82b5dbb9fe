''' <summary>
''' Builds and prints an occupational health certificate ("Atestado de Saúde Ocupacional") for one
''' exam. sImprime checks the inputs and the edit masks, then loops over the ASO records that match
''' the company, the person held in O_SAU, the exam code and the exam date. For each record it
''' clears that person's detail rows and rebuilds them from three sources: functions from oSauLtCrg,
''' risks from oSauMpRsc and complementary exams from oExMdPes. Each hit goes to GravaReg, which
''' reads the current row of the iterator that matches the row type. Form_Load must run first,
''' because it gives all five data objects the shared connection and fills the exam fields from
''' O_SAU; the toolbar then sends IMPRIME to sImprime and SAI to unloading the form.
''' </summary>
Friend Class f76ExColAtestSauOcupNew
    Inherits VBLibrary.VB6Form
    'OBJETOS INTERNOS
    Private oSauASO As New oSauASO
    Private oSauMpRsc As New o76SauMapaRiscoNew
    Private oSauLtCrg As New o76SauLotacCargo
    Private oExMdPes As New oSauExmPessNew
    Private lsUsrPrivInd As String = ""
    Private iNroPrm As Short

    ''' <summary>
    ''' The three mask/format pairs are filled by CR_fGetMascEdicao at the start of sImprime; each
    ''' format is then turned into a print mask passed to the report formulas.
    ''' </summary>
    Private DocIdentmask As String = ""
    Private DocIdentFormat As String = ""
    Private CgcFormat As String = ""
    Private CgcMask As String = ""
    Private CeiMask As String = ""
    Private CEIFormat As String = ""

    Private oSauAvl As o76SauAvaliacao = New o76SauAvaliacao
    ''' <summary>
    ''' Replaced by a new instance in Form_Load before the preview size is set, so this initial
    ''' instance is not the one used for printing.
    ''' </summary>
    Private Report1 As CRRelMgr80.CRGerenciadorRelatorios = New CRRelMgr80.CRGerenciadorRelatorios

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        MyBase.ObjectIsInitializing = True
        InitializeComponent()
        MyBase.ObjectIsInitializing = False
    End Sub

    Private Sub sImprime()
        Dim iRetorno As Short
        Dim iGrpRisco As Short
        Dim iNroQuebras As Short
        Dim lCodCargoPessoa As Object = Nothing
        Dim iNroRegs As Integer
        Dim iNroRegProc As Integer
        Dim fVariacao As Single
        Dim iNroIdentRisco As Short
        Dim iContRsc As Short
        Dim sDtAsoLimite As Object = Nothing
        Dim sMasc As String = ""
        Dim iconta As Short
        Dim DocUnimedMaskImp As String = ""
        Dim NroFilialMaskImp As String = ""
        Dim iTotGrp As Short
        Dim iconta1 As Short
        Dim bExameExcecao As Boolean
        Dim sFormulaSub As String = ""


        On Error GoTo Erro_Impressao
        ' A blank day count becomes 0, which later means only the exact exam (same code and date)
        ' is listed instead of a date window.
        If Trim(txNroDias.Text) = "" Then
            txNroDias.Text = 0
        End If
        If Not VBLibrary.VB6Methods.IsNumeric6(Trim(txNroDias.Text)) Then
            iRetorno = CR77Lib.oErr.CR_Msg(24, vbOKOnly + vbInformation, "Crítica")
            txNroDias.SetFocus()
            Exit Sub
        End If
        If Not VBLibrary.VB6Methods.IsDate6(txeDataEmissao.FormattedText) Then
            iRetorno = CR77Lib.oErr.CR_Msg(22, vbOKOnly + vbCritical, "Crítica")
            txeDataEmissao.SetFocus()
            Exit Sub
        End If
        ' Any positive return from a mask lookup aborts before the cursor or audit are touched, so
        ' no rows are deleted or written.
        If CR77Lib.oModObj.CR_fGetMascEdicao(13, "global", DocIdentmask, DocIdentFormat) > 0 Then
            iRetorno = CR77Lib.oErr.CR_Msg(34, vbOKOnly + vbCritical, "Crítica")
            Exit Sub
        End If
        If CR77Lib.oModObj.CR_fGetMascEdicao(4, "global", CgcMask, CgcFormat) > 0 Then
            iRetorno = CR77Lib.oErr.CR_Msg(30, vbOKOnly + vbCritical, "Crítica")
            Exit Sub
        End If
        If CR77Lib.oModObj.CR_fGetMascEdicao(5, "global", CeiMask, CEIFormat) > 0 Then
            iRetorno = CR77Lib.oErr.CR_Msg(31, vbOKOnly + vbCritical, "Crítica")
            Exit Sub
        End If
        Me.MousePointer = 11
        oAudit.CR_Registra("Atestado de Saúde Ocupacional: ")

        ' Start of the exam window: the exam date in txeData minus the day count; with 30 days it
        ' is 30 days before that date, and exams between it and the exam date are kept.
        sDtAsoLimite = VBLibrary.VB6VariantMethods.DateAdd6("d", Val(txNroDias.Text) * (-1), txeData.FormattedText)
        iNroQuebras = oModObj.CR_f76LotacaoNroQuebras()
        If iNroQuebras = 0 Then
            iRetorno = CR77Lib.oErr.CR_Msg(606, vbOKOnly + vbCritical, "Crítica")
            GoTo Fim_Impressao
        End If
        Dim iPosicoes() As Short
        ' Index 0 is left unused; the loop fills slots 1..n in reverse level order, so with 3
        ' breaks iPosicoes(1) holds the positions of level 3 and iPosicoes(3) those of level 1.
        ReDim iPosicoes(iNroQuebras)
        For iconta = 1 To iNroQuebras
            iPosicoes(iconta) = oModObj.CR_f76LotacaoNroPosicoes((iNroQuebras - iconta) + 1)
        Next
        With Me.oSauASO
            .CodEmpresa = HSIS.CodEmpresa
            .NroFilial = 0
            .CodPessoa = O_SAU.P_expCodPessoa
            .CodLotac = ""
            .nroPosLot = 0
            .CodExameMedico = txCodExameMedico.Text
            .DataExame = txeData.FormattedText
            ' This first pass only counts the matching records, so the progress step can be sized
            ' before the real read.
            iNroRegs = .NroRegistros
        End With
        If iNroRegs = 0 Then
            GoTo Fim_Impressao
        End If
        ' Progress share per record; with 4 records each one adds 25, reaching 100 after the last.
        fVariacao = 100 / iNroRegs
        iNroRegProc = 0
        With Me.oSauASO
            .CodEmpresa = HSIS.CodEmpresa
            .NroFilial = 0
            .CodPessoa = O_SAU.P_expCodPessoa
            .CodLotac = ""
            .CodExameMedico = txCodExameMedico.Text
            .DataExame = txeData.FormattedText
            .MontaSet()
        End With
        iRetorno = CR77LibView.CR_fSetProgresso("Atestado de Saúde Ocupacional", 0, "Inicializando...", "", 0)
        Do While Me.oSauASO.Retorno = 0
            With Me.oSauASO
                .CodEmpresa = HSIS.CodEmpresa
                .CodPessoa = Me.oSauASO.CodPessoa
                ' Removes the current person's existing rows before new ones are written, so a
                ' reprint rebuilds the detail rather than adding to it.
                .ExcluiPessoa()
            End With
            ' Candidates and records with TipoExameOcup 5 take lotation and cargo from the stored
            ' evaluation for the O_SAU exam; if no evaluation is found, both are blank and the
            ' lookups below use an empty prefix and cargo.
            If O_SAU.P_expCandidato = 1 Or Me.oSauASO.TipoExameOcup = 5 Then
                With oSauAvl
                    .CodPessoa = O_SAU.P_expCodPessoa
                    .CodExameMedico = O_SAU.P_expCodStr1
                    .DataExame = O_SAU.P_expData
                    .TotalSet = False
                    .MontaSet()
                    If .Retorno = 0 Then
                        Me.oSauASO.CodLotacao = .CodLotacao
                        lCodCargoPessoa = .CodCargo
                    Else
                        Me.oSauASO.CodLotacao = ""
                        lCodCargoPessoa = ""
                    End If
                End With
            Else
                lCodCargoPessoa = oModObj.CR_f76GetCodCargoPessoa(Me.oSauASO.CodPessoa)
            End If
            ' iGrpRisco is incremented by GravaReg through its ByRef parameter; iNroIdentRisco
            ' records the type of the last row written and decides the placeholder rows below.
            iGrpRisco = 0
            iNroIdentRisco = 0
            With oSauLtCrg
                .CodEmpresa = HSIS.CodEmpresa
                ' Two passes: first the record's own branch, then branch 0; within each pass the
                ' lotation is cut to each break level's length, in the order held in iPosicoes.
                For iContRsc = 1 To 2
                    .NroFilial = If(iContRsc = 1, Me.oSauASO.NroFilial, 0)
                    For iconta = 1 To iNroQuebras
                        With oSauLtCrg
                            .CodLotacao = VB.Left(Me.oSauASO.CodLotacao, iPosicoes(iconta))
                            .CodCargo = lCodCargoPessoa
                            .TotalSet = False
                            ' TotalSet False before MontaSet starts a fresh read for the new
                            ' branch/lotation/cargo key; each match becomes a function row (type
                            ' 1).
                            .MontaSet(P_EmpLotac, P_EmpCargo)
                        End With
                        Do While oSauLtCrg.Retorno = 0
                            iNroIdentRisco = 1
                            Call GravaReg(iGrpRisco, iNroIdentRisco)
                            oSauLtCrg.LeProximo()
                        Loop
                    Next
                Next
            End With
            '==============================================================================================
            ' Leitura das Funcoes/Riscos
            With oSauMpRsc
                .CodEmpresa = HSIS.CodEmpresa
                For iContRsc = 1 To 2
                    .NroFilial = If(iContRsc = 1, Me.oSauASO.NroFilial, 0)
                    For iconta = 1 To iNroQuebras
                        oSauMpRsc.CodLotacao = VB.Left(Me.oSauASO.CodLotacao, iPosicoes(iconta))
                        ' The risk map is searched with the person's cargo and then with cargo
                        ' "0", so entries not tied to a cargo are read as well.
                        For iTotGrp = 1 To 2
                            With oSauMpRsc
                                .CodCargo = If(iTotGrp = 1, lCodCargoPessoa, "0")
                                .TotalSet = False
                                .ExclExRsc = 1
                                .MontaSet(P_EmpLotac, P_EmpExMed)
                            End With
                            Do While oSauMpRsc.Retorno = 0
                                With oSauMpRsc
                                    ' Eliminated and intermittent risks go to the label that
                                    ' advances the iterator; they produce no row but do not stop
                                    ' the loop.
                                    If .GerRiscoEliminado = 1 Then
                                        GoTo Pula_GeraRsc
                                        ' Risco Eliminado - Nao gera reg.
                                    End If
                                    If .GerRiscoIntASO = 1 Then
                                        GoTo Pula_GeraRsc
                                        ' Risco Intermitente - Nao gera Reg.
                                    End If
                                    iNroIdentRisco = 2
                                    Call GravaReg(iGrpRisco, iNroIdentRisco)
                                End With
Pula_GeraRsc:
                                oSauMpRsc.LeProximo()
                            Loop
                        Next
                    Next
                Next
            End With
            ' If no risk row (type 2) was written, group 0 / risk 0 is set on oSauMpRsc before the
            ' call, so GravaReg writes one blank risk line with an empty name.
            If iNroIdentRisco <> 2 Then
                oSauMpRsc.CodGrupoRisco = 0
                oSauMpRsc.CodRisco = 0
                iNroIdentRisco = 2
                Call GravaReg(iGrpRisco, iNroIdentRisco)
            End If
            With oExMdPes
                .CodPessoa = Me.oSauASO.CodPessoa
                .MontaSet(P_EmpExMed, "", 0, 0)
                Do While .Retorno = 0
                    With oExMdPes
                        ' Exams with TipoExame 1 are never listed as complementary exams.
                        If .TipoExame = 1 Then
                            GoTo proximo_ExmSq
                        End If
                        ' Exams linked to GHE cargos are kept only when the check for the person's
                        ' cargo returns True; TipoGHE 1 uses the check by cargo, other values the
                        ' check by cargo and lotation.
                        If .ExmASOVincGHECargos = 1 Then
                            If O_SAU.O_Opcoes.TipoGHE = 1 Then
                                bExameExcecao = CR77Lib.oModObj.CR_f77VerifExameGHECargos(P_EmpExMed, .CodExameMedico, P_EmpCargo, lCodCargoPessoa)
                            Else
                                bExameExcecao = CR77Lib.oModObj.CR_f77VerifExameGHECargosLot(P_EmpExMed, .CodExameMedico, P_EmpCargo, lCodCargoPessoa)
                            End If
                            If Not bExameExcecao Then
                                GoTo proximo_ExmSq
                            End If
                        End If
                        If Val(txNroDias.Text) <> 0 Then
                            ' Dates are compared as yyyy/mm/dd strings, whose text order matches
                            ' date order, so an exam is kept only when it falls between
                            ' sDtAsoLimite and the exam date, both ends included.
                            If VBLibrary.VB6Methods.Format6(.DataExame, "yyyy/mm/dd", 0, 0) < VBLibrary.VB6Methods.Format6(sDtAsoLimite, "yyyy/mm/dd", 0, 0) Then
                                GoTo proximo_ExmSq
                            End If
                            If VBLibrary.VB6Methods.Format6(.DataExame, "yyyy/mm/dd", 0, 0) > VBLibrary.VB6Methods.Format6(txeData.FormattedText, "yyyy/mm/dd", 0, 0) Then
                                GoTo proximo_ExmSq
                            End If
                        Else
                            ' With zero days, only the exam being printed is listed: same code and
                            ' same date.
                            If (.CodExameMedico <> txCodExameMedico.Text) Or (.DataExame <> txeData.FormattedText) Then
                                GoTo proximo_ExmSq
                            End If
                        End If
                    End With
                    iNroIdentRisco = 3
                    Call GravaReg(iGrpRisco, iNroIdentRisco)
proximo_ExmSq:
                    .LeProximo()
                Loop
            End With
            ' For this CustomID only, a person with no exam row gets a placeholder: code "00",
            ' which GravaReg turns into code "0" with empty name and date.
            If HSIS.CustomID = "CST0080" Then
                If iNroIdentRisco <> 3 Then
                    oExMdPes.CodExameMedico = "00"
                    iNroIdentRisco = 3
                    Call GravaReg(iGrpRisco, iNroIdentRisco)
                End If
            End If
            iNroRegProc = iNroRegProc + 1
            ' The percentage is records done times the share per record; with 4 records, after the
            ' third it is 3 × 25 = 75.
            iRetorno = CR77LibView.CR_fSetProgresso("Atestado de Saúde Ocupacional", 1, "Emissão Ficha de Avaliação...", "", (iNroRegProc * fVariacao))
            Me.oSauASO.LeProximo()
        Loop
        Call CR_sResetProgresso()
        Call sOcupaTempo()
        ' Turns the edit format into a print mask: reading stops at the first space or after 30
        ' characters, "@" becomes "X", backslashes are dropped and other characters are copied, so
        ' "@@@.@@@-@" gives "XXX.XXX-X"; past the end Mid returns "", which adds nothing.
        For iconta = 1 To 30
            Select Case Mid(DocIdentFormat, iconta, 1)
                Case " "
                    Exit For
                Case "@"
                    sMasc = sMasc & "X"
                Case "\"
                Case Else
                    sMasc = sMasc & Mid(DocIdentFormat, iconta, 1)
            End Select
        Next
        For iconta = 1 To 30
            Select Case Mid(CgcFormat, iconta, 1)
                Case " "
                    Exit For
                Case "@"
                    DocUnimedMaskImp = DocUnimedMaskImp & "X"
                Case "\"
                Case Else
                    DocUnimedMaskImp = DocUnimedMaskImp & Mid(CgcFormat, iconta, 1)
            End Select
        Next
        For iconta = 1 To 30
            Select Case Mid(CEIFormat, iconta, 1)
                Case " "
                    Exit For
                Case "@"
                    NroFilialMaskImp = NroFilialMaskImp & "X"
                Case "\"
                Case Else
                    NroFilialMaskImp = NroFilialMaskImp & Mid(CEIFormat, iconta, 1)
            End Select
        Next
        ' An empty SubreportToChange points the logon and formulas at the main report; each
        ' subreport is logged on later.
        Report1.SubreportToChange = ""
        Report1.LogOnServer(CR77Lib.CR_oRegConexao.FonteDados, CR77Lib.CR_oRegConexao.UserID, CR77Lib.CR_oRegConexao.UserPWD)
        ' Monta fórmula de seleção do relatório.
        sFormulaSub = "{SAU_ASO.asoCodEmpresa}='" & Replace(HSIS.CodEmpresa, "'", "''") & "' AND {SAU_ASO.asoCodPessoa} = " & O_SAU.P_expCodPessoa
        sFormulaSub = sFormulaSub & " AND {SAU_ASO.asoCodExameMedico}='" & Replace(txCodExameMedico.Text, "'", "''") & "'"
        ' The exam date is split into year, month and day and rebuilt with Date(y,m,d) so the
        ' filter does not depend on the date text format.
        sFormulaSub = sFormulaSub & " AND {SAU_ASO.asoDataExame} = Date(" & Year(txeData.FormattedText) & "," & Month(txeData.FormattedText) & "," & VB.Day(txeData.FormattedText) & ")"
        Report1.SelectionFormula = sFormulaSub
        ' Formula slots 0 to 4 pass the emission date, the three print masks and the
        ' function-register flag (1 or 2) to the report.
        Report1.SetFormula("DtAtual= '" & txeDataEmissao.FormattedText & "'", 0)
        Report1.SetFormula("MaskImpIdentidade= '" & sMasc & "'", 1)
        Report1.SetFormula("maskImpFilial= '" & DocUnimedMaskImp & "'", 2)
        Report1.SetFormula("maskImpCEI= '" & NroFilialMaskImp & "'", 3)

        If O_SAU.O_Opcoes.CadastroFuncoes = 1 Then
            Report1.SetFormula("UsoCadFuncoes= 1", 4)
        Else
            Report1.SetFormula("UsoCadFuncoes= 2", 4)
        End If


        ' The same CustomID that adds the placeholder exam row also selects a different report
        ' file.
        If HSIS.CustomID = "CST0080" Then
            Report1.ReportFileName = CR77Lib.CR_f76MontaNomeExterno("rorasc", False, 0)
        Else
            Report1.ReportFileName = CR77Lib.CR_f76MontaNomeExterno("roraso", False, 0)
        End If
        iconta = Report1.GetNSubreports
        ' Each subreport must be logged on by itself, so every subreport name is selected in turn
        ' and given the same connection data.
        For iconta1 = 0 To iconta - 1
            sFormulaSub = Report1.GetNthSubreportName(iconta1)
            Report1.SubreportToChange = sFormulaSub
            Report1.LogOnServer(CR77Lib.CR_oRegConexao.FonteDados, CR77Lib.CR_oRegConexao.UserID, CR77Lib.CR_oRegConexao.UserPWD)
        Next iconta1
        ' Action(1) runs the report; on failure the report manager's own error code and message
        ' are shown.
        If Not Report1.Action(1) Then
            iRetorno = CR77Lib.oErr.CR_ExibeErros(Report1.CodErro, Report1.MsgErro, 16, "Impressão", 0)
        End If
Fim_Impressao:
        Me.MousePointer = 0
        Exit Sub
Erro_Impressao:
        ' A handler result of 5 resumes at the statement after the failing one; any other result
        ' restores the cursor and leaves the routine.
        iRetorno = CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Emissão Ficha Avaliação")
        If iRetorno = 5 Then Resume Next
        Me.MousePointer = 0
        Exit Sub
    End Sub
    ''' <summary>
    ''' Writes one detail row for the current ASO record. The key fields come from the form; every
    ''' type-specific field is reset, and then only the group for iTpReg (1 function, 2 risk, 3
    ''' exam) is filled from the current row of the matching iterator. Names are cut to 40 or 50
    ''' characters.
    ''' </summary>
    Private Sub GravaReg(ByRef iNroReg As Short, ByVal iTpReg As Short)
        With Me.oSauASO
            .CodEmpresa = HSIS.CodEmpresa
            .CodPessoa = Me.oSauASO.CodPessoa
            .CodExameMedico = txCodExameMedico.Text
            .DataExame = txeData.FormattedText
            .DataAso = txeDataEmissao.FormattedText
            iNroReg = iNroReg + 1
            ' NroReg is always stored as 0; the counter in iNroReg is incremented but not written
            ' to the row.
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
            .ESprocRealizado = ""
            If iTpReg = 1 Then
                .Tipo1 = 1
                .CodFuncao = oSauLtCrg.CodFuncao
                .DenomFuncao = VB.Left(oSauLtCrg.DenominacaoFuncao, 40)
            ElseIf iTpReg = 2 Then
                .Tipo2 = 1
                .CodGrupoRisco = oSauMpRsc.CodGrupoRisco
                .CodRisco = oSauMpRsc.CodRisco
                ' Group 0 with risk 0 marks the blank risk line written when no risk was found, so
                ' no name is read for it.
                If (.CodGrupoRisco = 0) And (.CodRisco = 0) Then
                    .DenomRisco = ""
                Else
                    .DenomRisco = VB.Left(oSauMpRsc.DenomRisco, 50)
                End If
            ElseIf iTpReg = 3 Then
                .Tipo3 = 1
                ' "00" is the placeholder exam code set by sImprime; it is stored as "0" with an
                ' empty name and date.
                If oExMdPes.CodExameMedico = "00" Then
                    .CodExameMedicoCompl = "0"
                    .DenomExame = ""
                    .DataExameCompl = ""
                Else
                    .CodExameMedicoCompl = oExMdPes.CodExameMedico
                    .DenomExame = VB.Left(oExMdPes.Denominacao, 40)
                    .DataExameCompl = oExMdPes.DataExame
                    .ESprocRealizado = oExMdPes.ESProcRealizado
                End If
            End If
            ' Salva(1) runs only when BuscaChave finds no row for the key, so a key that already
            ' exists is not saved again.
            If Not .BuscaChave() Then
                .Salva(1)
            End If
        End With
    End Sub
    ''' <summary>
    ''' Runs a query over every RUBRICA row, ordered by rubCodigoRubrica, and steps through each row
    ''' to the end while counting them. The recordset is closed on both the normal and the error
    ''' path.
    ''' </summary>
    Private Sub sOcupaTempo()
        Dim lRetorno As Short
        Dim oRs As ADODB.Recordset = Nothing
        Dim sql As String = ""
        On Error GoTo Erro_Ocupa

        sql = "SELECT * FROM RUBRICA"
        sql = sql & " ORDER BY rubCodigoRubrica"
        oRs = HSIS.BDConexao.Execute(sql)

        Do While Not oRs.EOF
            lRetorno = lRetorno + 1
            oRs.MoveNext()
        Loop
Fim_Ocupa:
        If Not oRs Is Nothing Then
            oRs.Close()
        End If
        oRs = Nothing
        Exit Sub
Erro_Ocupa:
        lRetorno = oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Rotina de Varredura")
        If lRetorno = 5 Then Resume Next
        ' After the error handler, control goes back to Fim_Ocupa so the recordset is still
        ' closed.
        Resume Fim_Ocupa
    End Sub
    Private Sub CRTBAR1_Clicado(ByVal Button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado

        On Error GoTo Erro_Barra
        ' The button key chooses the action: SAI unloads the form and IMPRIME builds and prints
        ' the certificate; errors from either are shown with CR_ExibeErros.
        Select Case Button.Key
            Case "SAI"
                VBLibrary.VB6Methods.Unload6(Me)
            Case "IMPRIME"
                Call sImprime()
        End Select
        Exit Sub
Erro_Barra:
        Dim lRetorno As Short = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
    End Sub

    Private Sub Form_Load() Handles MyBase.Load
        Call setaHelpContextID(Me)
        Call CR_s76CenterForm(Me)
        ' The counter is raised here and lowered in Form_Unload, so each open form counts once
        ' while it is loaded.
        I_ProcGeracaoAtivo = I_ProcGeracaoAtivo + 1

        CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
        CRTBAR1.CR_SetBarra("0000001")
        ' Each data object gets the shared connection and database type here; sImprime relies on
        ' this and cannot run correctly before Form_Load.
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
        With oSauAvl
            .BD = HSIS.BDConexao
            .TipoBanco = HSIS.BDClasse
        End With
        ' The exam code, exam name and exam date come from O_SAU; the emission date starts equal
        ' to the exam date.
        txCodExameMedico.Text = O_SAU.P_expCodExame
        lblDenomExame.Caption = O_SAU.P_expDenominacao
        txeData.Text = O_SAU.P_expData
        txeDataEmissao.Text = O_SAU.P_expData
        Report1 = New CRRelMgr80.CRGerenciadorRelatorios
        Call CR_s77SetRPreviewDim(Report1, MyBase.Caption)
    End Sub
    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        On Error Resume Next
        MyBase.MousePointer = 11
        MyBase.MousePointer = 0
        ' Lowers the counter raised in Form_Load; On Error Resume Next keeps unloading going even
        ' if a step here fails.
        I_ProcGeracaoAtivo = I_ProcGeracaoAtivo - 1
    End Sub
End Class
