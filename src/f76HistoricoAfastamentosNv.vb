' Shows one person's absence history in a grid and lets the user add, edit, delete, print and
' complement those records. Choosing a person in the CRMATR1 selector stores that person's
' identity in module-level P_haf* values, and sMostraGrid then fills grCot from an
' o76HistoricoAfastamento set. Clicking a row copies its columns into the same P_haf* values,
' which the edit, complement and print forms and the save and delete branches all read. The edit
' form runs modally; when it reports success, the toolbar's save branch writes the returned
' values, may update the person's situation, and may move the vacation acquisitive period. Each
' successful write then clicks the toolbar's cancel button, which re-lists the grid.
Imports VB = Microsoft.VisualBasic
Imports CR77Lib
Imports CR77LibLogin
Imports CR77LibRelats
Imports VBRUN
Imports CRSegMgr80
Imports CRLibMatric
Friend Class f76HistoricoAfastamentosNv
    Inherits VBLibrary.VB6Form

    ' Names this screen uses unqualified: toolbar buttons (SAI is the Salva that writes what the edit form handed back, INCLUI is the Cancela that re-lists), privileges W/A/P, the person selector's settings.
    Private Const SAI As Short = CRToolBar80.crEnumTBBotoes.CR_TB_SALVA
    Private Const CONSULTA As Short = CRToolBar80.crEnumTBBotoes.EDITA
    Private Const INCLUI As Short = CRToolBar80.crEnumTBBotoes.CANCELA
    Private Const W As Integer = CRSegMgr80.crEnumPrivilegios.Incluir
    Private Const A As Integer = CRSegMgr80.crEnumPrivilegios.Excluir
    Private Const P As Integer = CRSegMgr80.crEnumPrivilegios.Imprimir
    Private Const HstAfastamento As CRSelMat80.crEnumTipoCadastro = CRSelMat80.crEnumTipoCadastro.crCadFuncionario
    Private Const PessoaF As CRSelMat80.crEnumTipoPessoa = CRSelMat80.crEnumTipoPessoa.crFisica
    Private Const Todas_ATIVOSeINATIVOS As CRSelMat80.crEnumUltimaSituacao = CRSelMat80.crEnumUltimaSituacao.crTodas
    ''' <summary>
    ''' Situation record. It is used only by the save branch, first to check whether a situation
    ''' exists at the absence start date and then, for some absence types, to write a matching
    ''' situation.
    ''' </summary>
    Dim oSitPes As New oSitPessoa
    ''' <summary>
    ''' Absence-history record. sMostraGrid iterates it to fill the grid, and the delete and save
    ''' branches use it to write. Its Retorno is 0 on success and nonzero when a set is empty or a
    ''' write fails.
    ''' </summary>
    Dim oHstAfa As New o76HistoricoAfastamento
    Dim oHstADO As New oHistAcDoeOc

    ''' <summary>
    ''' Privilege string loaded in Form_Load. Each toolbar action checks it through
    ''' CR_f76ChecaUsrPriv, and cmdComplem passes it on to the complement form.
    ''' </summary>
    Dim lsUsrPrivInd As String = ""

    ''' <summary>
    ''' Report manager for the protocol print. cmdNroProtocolo_Click replaces it with a fresh
    ''' instance on every use.
    ''' </summary>
    Dim Report1 As New CRRelMgr80.CRGerenciadorRelatorios
    Dim lfLoading As Short

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        Me.ObjectIsInitializing = True
        InitializeComponent()
        Me.ObjectIsInitializing = False
    End Sub

    ''' <summary>
    ''' Opens the complement form for the currently selected grid row. It passes that row's start
    ''' date, type and denomination through the shared P_haf* values.
    ''' </summary>
    Private Sub cmdComplem_Click() Handles cmdComplem.Click
        ' The button is disabled on every click. grCot_Click enables it again only for a row whose
        ' column 21 reads "Sim".
        cmdComplem.Enabled = False
        grCot.Col = 0
        ' A blank column 0 means the cursor is on an empty row, so nothing is opened.
        If Trim(grCot.Text) <> "" Then
            P_hafData = grCot.Text
            grCot.Col = 1
            P_hafCodStr1 = grCot.Text
            grCot.Col = 2
            P_hafDenominacao = grCot.Text
            MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
            P_hafUsrPrivInd = lsUsrPrivInd
            ' Show(0) opens the form modelessly, so this code continues at once. Form_Unload
            ' closes that form explicitly.
            f76HistoricoAfastComplemento.Show(0, Nothing)
            VBLibrary.VB6Methods.DoEvents6()
            Refresh()
            MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        End If
    End Sub

    ''' <summary>
    ''' Prints the protocol report for the selected absence. The absence is identified by the same
    ''' three keys the delete branch uses: person code, start date and absence type.
    ''' </summary>
    Private Sub cmdNroProtocolo_Click() Handles cmdNroProtocolo.Click
        On Error GoTo Err_cmdNroProtocolo
        Dim sSqlWhere As String = ""

        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        ' A new manager is created on each click, so no selection formula or file name from an
        ' earlier print carries over.
        Report1 = New CRRelMgr80.CRGerenciadorRelatorios
        CR_s77SetRPreviewDim(Report1, Caption)
        Report1.LogOnServer((CR_oRegConexao.FonteDados), (CR_oRegConexao.UserID), (CR_oRegConexao.UserPWD))

        ' The pieces are joined into a report selection formula using {TABLE.FIELD} references.
        sSqlWhere = sSqlWhere & " {MATRICULA_EXTERNA.mtecodPessoa}=" & P_hafCodPessoa
        ' The stored date text is split into a Date(year,month,day) literal. For example, a date
        ' of 15 March 2024 yields Date(2024,3,15).
        sSqlWhere = sSqlWhere & " AND {HIST_AFASTAMENTO.HAFDATAINICIOAFAST}=Date(" & Year(CDate(P_hafData)) & "," & Month(CDate(P_hafData)) & "," & VB.Day(CDate(P_hafData)) & ")"
        ' Single quotes in the type code are doubled so the code stays inside its quoted literal.
        sSqlWhere = sSqlWhere & " AND {HIST_AFASTAMENTO.HAFTIPOAFASTAMENTO}='" & Replace(P_hafCodStr1, "'", "''") & "'"
        Report1.SelectionFormula = sSqlWhere
        Report1.ReportFileName = CR_f76MontaNomeExterno("pratme", False, 0)

        ' Action(1) returning False is reported using the manager's own error code and message; no
        ' Err is raised in that case.
        If Report1.Action(1) = False Then
            oErr.CR_ExibeErros(Report1.CodErro, Report1.MsgErro, vbCritical, "Impressão", 0)
        End If

Left_cmdNroProtocolo:
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub

Err_cmdNroProtocolo:
        oErr.CR_ExibeErros(Err.Number, Err.Description, vbCritical, "Impressão", 0)
        Resume Left_cmdNroProtocolo
        Resume
    End Sub


    ''' <summary>
    ''' Forwards errors raised by the person selector to the common error display, unchanged.
    ''' </summary>
    Private Sub CRMATR1_Erro(ByVal CodErro As Integer, ByVal Decsricao As String, ByVal Onde As String, ByVal Tipo As Short) Handles CRMATR1.Erro
        oErr.CR_ExibeErros(CodErro, Decsricao, vbCritical, Onde, Tipo)
    End Sub

    ''' <summary>
    ''' Called by the person selector with the outcome of a selection. True loads the chosen person,
    ''' and False resets the screen and restarts the selector.
    ''' </summary>
    Private Sub CRMATR1_Resposta(ByVal Status As Boolean) Handles CRMATR1.Resposta
        If Status Then

            VBLibrary.VB6Methods.DoEvents6()

            ' Copies the selected person into the shared values. sMostraGrid and every later save
            ' or delete read these values.
            P_hafCodPessoa = CRMATR1.CR_oCodPessoa
            P_hafMatricula = CRMATR1.CR_oMatricula
            P_hafFilial = CRMATR1.CR_oNroFilial
            P_hafNomePessoa = CRMATR1.CR_oNomePessoa
            P_hafCodAgrupMatr = CRMATR1.CR_oCodAgrupMatr
            sMostraGrid()
        Else
            MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

            ' Setting Rows to 1 drops every data row. The grid is then regrown to fill its height;
            ' for example, 4600 twips / 230 gives 20 rows.
            grCot.Rows = 1
            grCot.Rows = CInt(grCot.Height / 230)

            ' -1 is the "no person" value that Form_Load also sets.
            P_hafCodPessoa = -1
            P_hafMatricula = -1
            P_hafFilial = 0
            P_hafNomePessoa = ""

            CRTBAR1.CR_SetBarra("2222202")
            MATRIC.Candidato = 0


            ' Restarts the selector so the user can pick a person again.
            CR_fStartMATRIC(CRMATR1)

            MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        End If
    End Sub

    ''' <summary>
    ''' Dispatches every toolbar action by the button's Key string. All branches leave through
    ''' Left_BarraCRTBAR1_Click, which restores the mouse pointer; any runtime error is shown and
    ''' then jumps there too.
    ''' </summary>
    Private Sub CRTBAR1_Clicado(ByVal Button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        On Error GoTo Err_BarraCRTBAR1_Click

        Dim sFinPAnterior As String = ""
        Dim sIniPAtual As String = ""
        Dim sFinPAtual As String = ""

        Dim lbCalculaSetDois As Boolean

        Select Case Button.Key
            Case "SAI"
                VBLibrary.VB6Methods.Unload6(Me)
                Exit Sub
            Case "INCLUI"
                ' Each action below first checks its privilege. When the check fails, the handler
                ' exits without changing any value.
                If Not CR_f76ChecaUsrPriv(lsUsrPrivInd, W, 0) Then Exit Sub
                ' P_ModoOperacao tells the edit form and the later Salva call which mode to use. 1
                ' inserts and 0 updates, as the audit text in the save branch shows.
                P_ModoOperacao = 1
                MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
                ' Show(1) is modal, so P_CodRetorno is read only after the edit form has closed.
                f76HistoricoAfastEditaNv.Show(1, Nothing)
                ' A true return code clicks the button mapped by SAI. That runs the "SALVA" case
                ' below with the values the edit form left in the P_haf* variables.
                If P_CodRetorno Then CRTBAR1.CR_ClicaBotao(SAI)
            Case "EDITA"
                If Not CR_f76ChecaUsrPriv(lsUsrPrivInd, W, 0) Then Exit Sub
                P_ModoOperacao = 0
                f76HistoricoAfastEditaNv.Show(1, Nothing)
                If P_CodRetorno Then CRTBAR1.CR_ClicaBotao(SAI)
            ' Deletion uses the row keys that grCot_Click stored: person, start date and type
            ' code.
            Case "EXCLUI"
                If Not CR_f76ChecaUsrPriv(lsUsrPrivInd, A, 0) Then Exit Sub
                ' Asks for confirmation with a message; nothing is deleted unless the answer is
                ' vbYes.
                If oErr.CR_Msg(12, 292, "Exclusão") = vbYes Then
                    With oHstAfa
                        .CodPessoa = P_hafCodPessoa
                        .DataInicioAfast = P_hafData
                        .TipoAfastamento = P_hafCodStr1
                        .Exclui()
                        If .Retorno = 0 Then
                            oAudit.CR_Registra("Hist.Afast/Exclui/Matr:" & P_hafMatricula)
                            ' After a successful delete, the button mapped by INCLUI runs the
                            ' "CANCELA" case. That case unlocks the selector and re-lists the
                            ' grid.
                            CRTBAR1.CR_ClicaBotao(INCLUI)
                        End If
                    End With
                    ' Called once the deletion has been confirmed, whatever Retorno the delete
                    ' left. The save branch makes the same call.
                    oModObj.CR_f77CtrGerEventoAlt("S-2230")
                End If

            ' Saves the absence held in the P_haf* values. For some numeric type codes it first
            ' writes a situation record, and when a return date is present it then checks the
            ' vacation acquisitive period.
            Case "SALVA"
                If Not CR_f76ChecaUsrPriv(lsUsrPrivInd, W, 0) Then Exit Sub
                ' Reads the situation set at the absence start date. Its Retorno picks the
                ' argument for the situation Salva below: nonzero Retorno gives Salva(1), and zero
                ' gives Salva(0).
                oSitPes.CodPessoa = P_hafCodPessoa
                oSitPes.DataInicio = P_hafData
                oSitPes.TotalSet = False
                oSitPes.MontaSet()
                If oSitPes.Retorno Then
                    lbCalculaSetDois = True
                Else
                    lbCalculaSetDois = False
                End If

                ' The situation is written only for numeric type codes below 44, other than 9 and
                ' 10. For example, "15" qualifies and becomes situation 18, while "09" and "50" do
                ' not.
                If IsNumeric(P_hafCodStr1) And Val(P_hafCodStr1) < 44 And _
                    (Val(P_hafCodStr1) <> 9 And Val(P_hafCodStr1) <> 10) Then
                    'Atualiza o Setor, pois como está sendo lançado um histórico de afastamento
                    'para afastar uma pessoa, deve lançar a situação que é um código com 3 numeros a mais
                    With oSitPes
                        .CodPessoa = P_hafCodPessoa
                        .DataInicio = P_hafData
                        .DataFim = P_hafData1
                        .CodSituacao = Val(P_hafCodStr1) + 3
                        If lbCalculaSetDois Then
                            .Salva(1)
                        Else
                            .Salva(0)
                        End If
                        ' A nonzero Retorno from the situation write jumps straight to the exit.
                        ' The absence history below is then not saved, and no error message is
                        ' shown here.
                        If .Retorno Then GoTo Left_BarraCRTBAR1_Click
                    End With
                End If

                ' Every field comes from the P_haf* values. Those values are filled by grCot_Click
                ' or grCot_DblClick and then changed by the edit form.
                With oHstAfa
                    .CodPessoa = P_hafCodPessoa
                    .DataInicioAfast = P_hafData
                    .TipoAfastamento = P_hafCodStr1
                    .DataRetorno = P_hafData1
                    .DataFimEstabil = P_hafDataFimEstabil
                    .DataParto = P_hafDataParto
                    .CodAfastRAIS = P_hafRAIS
                    .CodAfastREMAG = P_hafREMAG
                    .CodAfastRetRAIS = P_hafRetRAIS
                    .CodAfastRetREMAG = P_hafRetREMAG
                    ' The observation text is split into five 250-character chunks: characters
                    ' 1–250, 251–500, 501–750, 751–1000 and 1001–1250. A 600-character text, for
                    ' example, fills the first two chunks, puts 100 characters in the third and
                    ' leaves the last two empty. Text beyond 1250 characters is not written.
                    .Observacao = VB.Left(P_hafCmpStr1, 250)
                    .ESEstObservacao1 = Mid(P_hafCmpStr1, 251, 250)
                    .ESEstObservacao2 = Mid(P_hafCmpStr1, 501, 250)
                    .ESEstObservacao3 = Mid(P_hafCmpStr1, 751, 250)
                    .ESEstObservacao4 = Mid(P_hafCmpStr1, 1001, 250)
                    .NroProtocolo = P_hafNroProtocolo
                    .CodEmpresa = P_hafCmpStr2
                    .NroFilial = P_hafCmpInt1
                    .NroMatrExterno = P_hafCmpLng1
                    .NroRegistro = P_hafCmpLng2
                    .MotivoAfast = P_hafMotivoAfast
                    .DataEntregaAtestado = P_hafDataEntregaAtestado
                    .HorasAfast = P_hafHorasAfastamento
                    .MinutosAfast = P_hafMinutosAfastamento
                    .Especialidade = P_hafCodEncam
                    .Reserva = P_hafCodCID
                    .NomeMedico = P_hafNomeMedico
                    .NroCRM = P_hafNroCRM
                    .NomeClinica = P_hafNomeClinica
                    .ESTpAcidenteTransito = P_hafESTpAcidenteTransito
                    .ESCessaoCNPJCessionario = P_hafESCessaoCNPJCessionario
                    .ESCessaoRespRemun = P_hafESCessaoRespRemun
                    .ESMSindCNPJSindicato = P_hafESMSindCNPJSindicato
                    .ESMSindInfoOnus = P_hafESMSindInfoOnus
                    .ESCodMotivoAnterior = P_hafESCodMotivoAnterior
                    .ESDtAltMotivo = P_hafESDtAltMotivo
                    .ESOrigemAltMotivo = P_hafOrigemAlt
                    .ESNroProcessoAlt = P_hafNroProcesso
                    .ESIntegraESocial = P_hafESIntegraESocial
                    .ESIndAfastMesmoMtv = P_hafESIndAfastMesmoMtv
                    .IndAlteracao = P_hafIndAlteracao
                    .ESMEcnpjMandElet = P_hafESMECnpjMandElet
                    .ESMEindRemunCargo = P_hafESMEIndRemunCargo

                    ' These document fields are written only for custom ID CST0139, matching the
                    ' grid columns 22–26 shown for that ID.
                    If HSIS.CustomID = "CST0139" Then
                        .NroDocumento = P_hafNroDocumento
                        .TipoMovimento = P_hafTipoMovimento
                        .DataDocumento = P_hafDataDocumento
                        .DataRetroatDocumento = P_hafDataRetroativaDocumento
                        .ObservacaoDocumento = P_hafObservacaoDocumento
                        .CidPendInd = P_hafCidPendInd
                        .CidPendData = P_hafCidPendData
                    End If

                    ' P_ModoOperacao is passed as the mode, so 1 inserts and 0 updates. The audit
                    ' text below follows the same choice.
                    .Salva((P_ModoOperacao))
                    If .Retorno = 0 Then
                        ' Only a successful write is audited and re-listed. The event call that
                        ' follows runs either way.
                        oAudit.CR_Registra("Hist.Afast/" & If(P_ModoOperacao = 1, "Inclui", "Edita") & "/Matr:" & P_hafMatricula)
                        CRTBAR1.CR_ClicaBotao(INCLUI)
                    End If
                    oModObj.CR_f77CtrGerEventoAlt("S-2230")

                End With

                'Verificador de período aquisitivo
                If VBLibrary.VB6Methods.IsDate6(P_hafData1) Then
                    Dim bAfastou30Dias As Boolean
                    Dim bPeriodoAlterado As Boolean = False
                    Dim lPeriodoAquisitivo As Short
                    Dim lReferencia As Short


                    ' Gets the start of the person's current acquisitive period into sIniPAtual.
                    ' The check runs only when the return date P_hafData1 falls strictly after
                    ' that start; otherwise control skips to Sair_salva.
                    bAfastou30Dias = oModObj.CR_f76GetDtPerAqs(P_hafCodPessoa, sIniPAtual)

                    If VBLibrary.VB6Methods.IsDate6(sIniPAtual) Then
                        If VBLibrary.VB6VariantMethods.DateDiff6("d", CDate(sIniPAtual), CDate(P_hafData1), FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1) > 0 Then
                            If VBLibrary.VB6Methods.IsDate6(sIniPAtual) = False Then GoTo Sair_salva
                        Else
                            GoTo Sair_salva
                        End If
                    Else
                        GoTo Sair_salva
                    End If

Verificar30dias:
                    ' The period end is the start plus one year minus one day. For example, a
                    ' start of 01/03/2022 gives an end of 28/02/2023.
                    sFinPAnterior = VBLibrary.VB6VariantMethods.DateAdd6("yyyy", 1, CDate(sIniPAtual))
                    sFinPAnterior = VBLibrary.VB6VariantMethods.DateAdd6("d", -1, CDate(sFinPAnterior))

                    ' The returned count is compared with 180 and with the period's length in
                    ' days, lReferencia.
                    lPeriodoAquisitivo = oModObj.CR_f760047(P_hafCodPessoa, CDate(sIniPAtual), CDate(sFinPAnterior), 1)

                    ' Only counts above 180 move the period. At 180 or below, control goes to the
                    ' Else branch, which acts only after an earlier pass has advanced the start.
                    If lPeriodoAquisitivo > 180 Then ' Se afastamento for acima de 180 qdo lança em 1 período aq, que é maior q o último
                        bPeriodoAlterado = True
                        ' lReferencia is the length of the period in days. From 01/03/2022 to
                        ' 28/02/2023 that is 364 + 1 = 365; a period ending on 29/02/2024 gives
                        ' 366.
                        lReferencia = CShort(VBLibrary.VB6VariantMethods.DateDiff6("d", CDate(sIniPAtual), CDate(sFinPAnterior), FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1) + 1)
                        If lPeriodoAquisitivo = lReferencia Then 'Se estão iguais, ou seja, estourou o limite de dias
                            ' When the count fills the whole period, the start moves forward one
                            ' year and the check repeats on the next period. This continues until
                            ' a period is not fully filled.
                            sIniPAtual = VBLibrary.VB6VariantMethods.DateAdd6("yyyy", 1, CDate(sIniPAtual)) 'o próximo período começa um ano adiante
                            GoTo Verificar30dias
                        Else
                            sFinPAtual = ""
                            ' A partly filled period takes the return date found inside it. The
                            ' new acquisitive period then starts on the next day, for example a
                            ' return on 10/09/2022 gives 11/09/2022.
                            bAfastou30Dias = oModObj.CR_f76GetDtRetornoAfast(P_hafCodPessoa, CDate(sIniPAtual), CDate(sFinPAnterior), sFinPAtual)
                            If VBLibrary.VB6Methods.IsDate6(sFinPAtual) Then
                                sFinPAtual = VBLibrary.VB6VariantMethods.DateAdd6("d", 1, sFinPAtual)
                                bAfastou30Dias = oModObj.CR_f76SetNovoPerAqs(P_hafCodPessoa, CDate(sFinPAtual))
                                If bAfastou30Dias Then
                                    VBLibrary.VB6Methods.MsgBox6("Período aquisitivo de férias alterado para " & sFinPAtual, MsgBoxStyle.Critical, "HistAfastamento")
                                Else
                                    VBLibrary.VB6Methods.MsgBox6("Período aquisitivo de férias não alterado, verifique a data no Cadastro de Pessoal", MsgBoxStyle.Critical, "HistAfastamento")
                                End If
                            Else
                                VBLibrary.VB6Methods.MsgBox6("Período aquisitivo de férias não alterado, verifique a data no Cadastro de Pessoal", MsgBoxStyle.Critical, "HistAfastamento")
                            End If
                        End If
                    Else
                        ' Control reaches this point only after a year-skip has run. The advanced
                        ' start is then saved as the new period start.
                        If bPeriodoAlterado = True Then
                            bAfastou30Dias = oModObj.CR_f76SetNovoPerAqs(P_hafCodPessoa, sIniPAtual)
                            If bAfastou30Dias Then
                                VBLibrary.VB6Methods.MsgBox6("Período aquisitivo de férias alterado para " & sIniPAtual, MsgBoxStyle.Critical, "HistAfastamento")
                            Else
                                VBLibrary.VB6Methods.MsgBox6("Período aquisitivo de férias não alterado, verifique a data no Cadastro de Pessoal", MsgBoxStyle.Critical, "HistAfastamento")
                            End If
                        End If
                    End If

Sair_salva:
                End If

            ' Unlocks the person selector, disables the complement button and returns to edit mode
            ' 0 before re-listing the grid. The delete and save branches click this button after a
            ' successful write.
            Case "CANCELA"
                CRMATR1.CR_iBloqueado = False
                cmdComplem.Enabled = False
                P_ModoOperacao = 0
                sMostraGrid()

            Case "IMPRIME"
                If Not CR_f76ChecaUsrPriv(lsUsrPrivInd, P, 0) Then Exit Sub
                ' Custom ID CST0068 uses a different print form. Both forms are opened modelessly.
                If HSIS.CustomID = "CST0068" Then
                    f76HistoricoAfastImpNew.Show(0, Nothing)
                Else
                    f76HistoricoAfastImp.Show(0, Nothing)
                End If
                VBLibrary.VB6Methods.DoEvents6()
                Refresh()
        End Select
Left_BarraCRTBAR1_Click:
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub
Err_BarraCRTBAR1_Click:
        oErr.CR_ExibeErros(Err.Number, Err.Description, vbCritical, "Operação", 1)
        Resume Left_BarraCRTBAR1_Click
        Resume

    End Sub

    ''' <summary>
    ''' Sets up privileges, the database objects and the 28-column grid layout, then starts the
    ''' person selector. If the selector cannot start, the form unloads itself.
    ''' </summary>
    Private Sub Form_Load() Handles MyBase.Load
        setaHelpContextID(Me)
        ' From this point any runtime error is skipped, so a failing step leaves its setting
        ' unchanged and loading carries on.
        On Error Resume Next
        Icon = FMDI.Icon
        Top = 10
        Left = 10
        CRTBAR1.CR_SetBarra("2222202")
        ' Module 7 and every other module read their privileges under different menu codes and use
        ' different help IDs.
        If HSIS.NroModulo = 7 Then
            lsUsrPrivInd = CR_f76BuscaPrivilegios(7, "M07.02.040.000", 1)
            HelpContextID = 70208000
        Else
            lsUsrPrivInd = CR_f76BuscaPrivilegios(4, "M04.03.005.000", 1)
            HelpContextID = 40201000
        End If
        ' A result of "0000" falls back to the user's general privilege level.
        If lsUsrPrivInd = "0000" Then lsUsrPrivInd = HSIS.UsrPrivilegioNivel


        'Inicializando as variaveis de ambiente de DML
        oSitPes.BD = HSIS.BDConexao
        ' The situation and history records, and oHstADO, all share the application's connection
        ' and database class.
        oSitPes.TipoBanco = HSIS.BDClasse

        'Inicializando as variaveis de ambiente de DMLs
        oHstAfa.BD = HSIS.BDConexao
        oHstAfa.TipoBanco = HSIS.BDClasse

        'Inicializando as variaveis de ambiente de DMLs
        oHstADO.BD = HSIS.BDConexao
        oHstADO.TipoBanco = HSIS.BDClasse

        Left = 0
        Top = 0


        ' Columns 0–21 are visible data, except column 20. Columns 22–27 are zero-width unless a
        ' custom ID shows them. Column 27 holds the protocol number and stays hidden; the click
        ' handlers still read it.
        grCot.Cols = 28
        ' The initial row count fills the grid's height at 230 twips per row.
        grCot.Rows = CInt(grCot.Height / 230)
        grCot.set_FixedAlignment(0, 4)
        grCot.set_FixedAlignment(1, 4)
        grCot.set_FixedAlignment(2, 4)
        grCot.set_FixedAlignment(3, 4)
        grCot.set_FixedAlignment(4, 4)
        grCot.set_FixedAlignment(5, 4)
        grCot.set_FixedAlignment(6, 4)
        grCot.set_FixedAlignment(7, 4)
        grCot.set_FixedAlignment(8, 4)
        grCot.set_FixedAlignment(9, 4)
        grCot.set_FixedAlignment(10, 4)
        grCot.set_FixedAlignment(11, 4)
        grCot.set_FixedAlignment(12, 4)
        grCot.set_FixedAlignment(13, 4)
        grCot.set_FixedAlignment(14, 4)
        grCot.set_FixedAlignment(15, 4)
        grCot.set_FixedAlignment(16, 4)
        grCot.set_FixedAlignment(17, 4)
        grCot.set_FixedAlignment(18, 4)
        grCot.set_FixedAlignment(19, 4)
        grCot.set_FixedAlignment(20, 4)
        grCot.set_FixedAlignment(21, 4)

        grCot.set_ColWidth(0, 1125)
        grCot.set_ColWidth(1, 625)
        grCot.set_ColWidth(2, 3125)
        grCot.set_ColWidth(3, 1125)
        grCot.set_ColWidth(4, 1125)
        grCot.set_ColWidth(5, 1000)
        grCot.set_ColWidth(6, 3000)
        grCot.set_ColWidth(7, 1000)
        grCot.set_ColWidth(8, 1000)
        grCot.set_ColWidth(9, 1000)
        grCot.set_ColWidth(10, 750)
        grCot.set_ColWidth(11, 625)
        grCot.set_ColWidth(12, 1375)
        grCot.set_ColWidth(13, 1375)
        grCot.set_ColWidth(14, 1125)
        grCot.set_ColWidth(15, 1125)
        grCot.set_ColWidth(16, 1125)
        grCot.set_ColWidth(17, 1125)
        grCot.set_ColWidth(18, 1200)
        grCot.set_ColWidth(19, 3000)
        ' The C.I.D. column (20) has a width only for custom ID CST0080; otherwise it is hidden
        ' but still filled and read.
        If HSIS.CustomID = "CST0080" Then
            grCot.set_ColWidth(20, 2000)
        Else
            grCot.set_ColWidth(20, 0)
        End If
        grCot.set_ColWidth(21, 1500)
        grCot.set_ColWidth(22, 0)
        grCot.set_ColWidth(23, 0)
        grCot.set_ColWidth(24, 0)
        grCot.set_ColWidth(25, 0)
        grCot.set_ColWidth(26, 0)
        grCot.set_ColWidth(27, 0)

        ' CST0139 shows the five document columns, 22–26. Their headers are set further below.
        If HSIS.CustomID = "CST0139" Then
            grCot.set_ColWidth(22, 1500)
            grCot.set_ColWidth(23, 1500)
            grCot.set_ColWidth(24, 1500)
            grCot.set_ColWidth(25, 1500)
            grCot.set_ColWidth(26, 1500)
        End If

        ' Row 0 is the header row. Data rows start at 1, which is why sMostraGrid counts from 1.
        grCot.Row = 0
        grCot.Col = 0
        grCot.Text = "Afastamento"
        grCot.Col = 1
        grCot.Text = "Tipo"
        grCot.Col = 2
        grCot.Text = "Denominação"
        grCot.Col = 3
        grCot.Text = "Fim Afast."
        grCot.Col = 4
        grCot.Text = "Fim Estabil."
        grCot.Col = 5
        grCot.Text = "Motivo"
        grCot.Col = 6
        grCot.Text = "Denominação"
        grCot.Col = 7
        grCot.Text = "GFIP(Af)"
        grCot.Col = 8
        grCot.Text = "GFIP(Rt)"
        grCot.Col = 9
        grCot.Text = "RAIS(Af)"
        grCot.Col = 10
        grCot.Text = "Empresa"
        grCot.Col = 11
        grCot.Text = "Filial"
        grCot.Col = 12
        grCot.Text = "Matrícula"
        grCot.Col = 13
        grCot.Text = "Nro. Registro"
        grCot.Col = 14
        grCot.Text = "Data Parto"
        grCot.Col = 15
        grCot.Text = "Data Atestado"
        grCot.Col = 16
        grCot.Text = "Horas Afast."
        grCot.Col = 17
        grCot.Text = "Minut. Afast."
        grCot.Col = 18
        grCot.Text = "Encamin."
        grCot.Col = 19
        grCot.Text = "Denominação"
        grCot.Col = 20
        grCot.Text = "C.I.D."
        grCot.Col = 21
        grCot.Text = "Contempla CAT"

        If HSIS.CustomID = "CST0139" Then
            grCot.Col = 22
            grCot.Text = "Nro Documento"
            grCot.Col = 23
            grCot.Text = "Tipo Mot. Movimento"
            grCot.Col = 24
            grCot.Text = "Data Doc."
            grCot.Col = 25
            grCot.Text = "Data Retroat. Doc"
            grCot.Col = 26
            grCot.Text = "Observação"
        End If
        ' The protocol print button is shown only for the four listed custom IDs. grCot_Click also
        ' enables it only when the row has a protocol number.
        cmdNroProtocolo.Visible = False
        Select Case HSIS.CustomID
            Case "CST0132", "CST0174", "CST0194", "CST0140"
                cmdNroProtocolo.Visible = True
        End Select

        ' The person values start at -1 ("no person") until the selector answers.
        P_hafCodPessoa = -1
        P_hafMatricula = -1
        P_hafFilial = 0
        P_hafNomePessoa = ""

        ' Configures the selector for employee records of natural persons in every situation, with
        ' selection allowed.
        With MATRIC
            .Cadastro = HstAfastamento
            .Pessoa = PessoaF
            .Situacao = Todas_ATIVOSeINATIVOS
            .PermiteSelecao = True
        End With

        If CR_fStartMATRIC(CRMATR1) Then
            lfLoading = 0
            Exit Sub
        End If

        ' Reached only when CR_fStartMATRIC fails; the form closes without being used.
        VBLibrary.VB6Methods.Unload6(Me)
    End Sub

    ''' <summary>
    ''' Closes the complement form, which was opened modelessly and would otherwise stay open.
    ''' Errors are skipped, which covers the case where that form is not loaded.
    ''' </summary>
    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        On Error Resume Next
        VBLibrary.VB6Methods.Unload6(f76HistoricoAfastComplemento)
    End Sub

    ''' <summary>
    ''' Copies the clicked row into the shared P_haf* values. It also enables the protocol and
    ''' complement buttons for that row, locks the person selector and sets the toolbar for a
    ''' selected row.
    ''' </summary>
    Private Sub grCot_Click() Handles grCot.Click
        With grCot
            .Col = 0
            ' A blank column 0 marks a row with no absence; clicking it cancels and re-lists the grid.
            If (Trim(.Text) = "") Then
                cmdNroProtocolo.Enabled = False
                CRTBAR1.CR_ClicaBotao(INCLUI)
                Exit Sub
            End If
            ' Column 27 holds the protocol number. An empty value keeps the protocol print
            ' disabled for that row.
            .Col = 27
            If (Trim(.Text) = "") Then
                cmdNroProtocolo.Enabled = False
            Else
                cmdNroProtocolo.Enabled = True
            End If
            .Col = 0

            P_hafData = .Text
            .Col = 1
            P_hafCodStr1 = .Text
            ' Column 21 shows "Sim" or "Não", as written by sMostraGrid from ESContemplaCAT. Only
            ' "Sim" enables the complement button.
            .Col = 21
            If (grCot.Text = "Sim") Then
                cmdComplem.Enabled = True
            Else
                cmdComplem.Enabled = False
            End If
            .Col = 2
            P_hafDenominacao = grCot.Text
            .Col = 3
            P_hafData1 = grCot.Text
            .Col = 4
            P_hafDataFimEstabil = grCot.Text
            .Col = 5
            P_hafMotivoAfast = grCot.Text
            .Col = 6
            P_hafDenomMotAfast = grCot.Text
            .Col = 7
            P_hafREMAG = grCot.Text
            .Col = 8
            P_hafRetREMAG = grCot.Text
            grCot.Col = 9
            P_hafRAIS = grCot.Text
            .Col = 10
            P_hafCmpStr2 = grCot.Text
            .Col = 11
            ' Filial, matrícula and registro numbers are converted to numbers here; sMostraGrid
            ' always writes them as numeric text.
            P_hafCmpInt1 = CShort(grCot.Text)
            .Col = 12
            P_hafCmpLng1 = CInt(grCot.Text)
            .Col = 13
            P_hafCmpLng2 = CInt(grCot.Text)
            .Col = 14
            P_hafDataParto = grCot.Text
            .Col = 15
            P_hafDataEntregaAtestado = grCot.Text
            .Col = 16
            ' Types below "50" show "--------" in the hours and minutes columns, so a non-numeric
            ' cell becomes 0 here.
            If VBLibrary.VB6Methods.IsNumeric6(grCot.Text) Then
                P_hafHorasAfastamento = CShort(grCot.Text)
            Else
                P_hafHorasAfastamento = 0
            End If
            .Col = 17
            If VBLibrary.VB6Methods.IsNumeric6(grCot.Text) Then
                P_hafMinutosAfastamento = CShort(grCot.Text)
            Else
                P_hafMinutosAfastamento = 0
            End If

            .Col = 18
            P_hafCodEncam = grCot.Text
            .Col = 19
            P_hafDenomEncam = grCot.Text
            .Col = 20
            P_hafCodCID = grCot.Text
            If HSIS.CustomID = "CST0139" Then
                .Col = 22
                P_hafNroDocumento = grCot.Text
                .Col = 23
                P_hafTipoMovimento = grCot.Text
                .Col = 24
                P_hafDataDocumento = grCot.Text
                .Col = 25
                P_hafDataRetroativaDocumento = grCot.Text
                .Col = 26
                P_hafObservacaoDocumento = grCot.Text
            End If
            .Col = 27
            P_hafNroProtocolo = grCot.Text

            ' The selector stays locked while a row is selected. The "CANCELA" case unlocks it.
            CRMATR1.CR_iBloqueado = True
            CRTBAR1.CR_SetBarra("2112101")
            ' Moving to column 0 and stretching ColSel to the last column highlights the whole
            ' row.
            .Col = 0
            .ColSel = .Cols - 1
        End With
    End Sub

    ''' <summary>
    ''' Reads the double-clicked row into the same values as grCot_Click and then opens it for
    ''' editing. It does not change the protocol or complement buttons and does not lock the
    ''' selector.
    ''' </summary>
    Private Sub grCot_DblClick() Handles grCot.DblClick
        With grCot
            .Col = 0
            If (Trim(.Text) = "") Then
                CRTBAR1.CR_ClicaBotao(INCLUI)
                Exit Sub
            End If

            P_hafData = grCot.Text
            .Col = 1
            P_hafCodStr1 = .Text
            .Col = 2
            P_hafDenominacao = grCot.Text
            .Col = 3
            P_hafData1 = grCot.Text
            .Col = 4
            P_hafDataFimEstabil = grCot.Text
            .Col = 5
            P_hafMotivoAfast = grCot.Text
            .Col = 6
            P_hafDenomMotAfast = grCot.Text
            .Col = 7
            P_hafREMAG = grCot.Text
            .Col = 8
            P_hafRetREMAG = grCot.Text
            grCot.Col = 9
            P_hafRAIS = grCot.Text
            .Col = 10
            P_hafCmpStr2 = grCot.Text
            .Col = 11
            P_hafCmpInt1 = CShort(grCot.Text)
            .Col = 12
            P_hafCmpLng1 = CInt(grCot.Text)
            .Col = 13
            P_hafCmpLng2 = CInt(grCot.Text)
            .Col = 14
            P_hafDataParto = grCot.Text
            .Col = 15
            P_hafDataEntregaAtestado = grCot.Text
            .Col = 16
            If VBLibrary.VB6Methods.IsNumeric6(grCot.Text) Then
                P_hafHorasAfastamento = CShort(grCot.Text)
            Else
                P_hafHorasAfastamento = 0
            End If
            .Col = 17
            If VBLibrary.VB6Methods.IsNumeric6(grCot.Text) Then
                P_hafMinutosAfastamento = CShort(grCot.Text)
            Else
                P_hafMinutosAfastamento = 0
            End If

            .Col = 18
            P_hafCodEncam = grCot.Text
            .Col = 19
            P_hafDenomEncam = grCot.Text
            .Col = 20
            P_hafCodCID = grCot.Text
            If HSIS.CustomID = "CST0139" Then
                .Col = 22
                P_hafNroDocumento = grCot.Text
                .Col = 23
                P_hafTipoMovimento = grCot.Text
                .Col = 24
                P_hafDataDocumento = grCot.Text
                .Col = 25
                P_hafDataRetroativaDocumento = grCot.Text
                .Col = 26
                P_hafObservacaoDocumento = grCot.Text
            End If
            .Col = 27
            P_hafNroProtocolo = grCot.Text

            ' CONSULTA is mapped to the EDITA button, so this runs the "EDITA" case. That case
            ' checks the privilege and opens the edit form in mode 0.
            CRTBAR1.CR_ClicaBotao(CONSULTA)
        End With
    End Sub

    ''' <summary>
    ''' Rebuilds the grid from the current person's absence history, one row per record. An empty
    ''' set leaves only blank rows.
    ''' </summary>
    Private Sub sMostraGrid()
        On Error GoTo Err_sMostraGrid
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        Dim viCont As Short

        With grCot
            ' Redraw stays off while the grid is filled. Both the normal exit and the error exit
            ' turn it back on.
            .Redraw = False
            .Rows = 1
            ' This regrow uses 235 twips per row. For a height of 4700, that gives 20 rows.
            .Rows = CInt(grCot.Height / 235)
        End With


        ' Row 0 is the header, so records are written from row 1.
        viCont = 1
        With oHstAfa
            .CodPessoa = P_hafCodPessoa
            ' TotalSet True asks for the whole set for this person. LeProximo then advances
            ' through it until Retorno is no longer 0.
            .TotalSet = True
            .MontaSet()
            ' A nonzero Retorno here means no records, so only the toolbar state is set.
            If .Retorno Then
                CRTBAR1.CR_SetBarra("1222201")
            Else
                While (oHstAfa.Retorno = 0)
                    grCot.Row = viCont
                    grCot.Col = 0
                    grCot.set_ColAlignment(0, 5)
                    grCot.Text = VBLibrary.VB6Methods.Format6(oHstAfa.DataInicioAfast, "dd/mm/yyyy", 0, 0)
                    grCot.Col = 1
                    grCot.set_ColAlignment(1, 5)
                    grCot.Text = oHstAfa.TipoAfastamento
                    grCot.Col = 2
                    grCot.set_ColAlignment(2, VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom)
                    ' A -1 result from the type lookup leaves the denomination blank; otherwise
                    ' the looked-up name is trimmed and shown.
                    If CR_fGetTipoAfastam(oHstAfa.TipoAfastamento, P_IA) = -1 Then
                        grCot.Text = ""
                    Else
                        grCot.Text = Trim(P_IA.Denom)
                    End If
                    grCot.Col = 3
                    grCot.set_ColAlignment(3, 5)
                    grCot.Text = VBLibrary.VB6Methods.Format6(oHstAfa.DataRetorno, "dd/mm/yyyy", 0, 0)
                    grCot.Col = 4
                    grCot.set_ColAlignment(4, 5)
                    grCot.Text = VBLibrary.VB6Methods.Format6(oHstAfa.DataFimEstabil, "dd/mm/yyyy", 0, 0)
                    grCot.Col = 5
                    grCot.set_ColAlignment(5, 5)
                    grCot.Text = oHstAfa.MotivoAfast
                    grCot.Col = 6
                    grCot.set_ColAlignment(6, VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom)
                    ' The motive and referral descriptions are looked up by category name and code
                    ' for each row.
                    grCot.Text = oModObj.CR_fGetDescrCarac("MOTAFAST", VBLibrary.VB6SpecialMethods.ByVal6(oHstAfa.MotivoAfast))
                    grCot.Col = 7
                    grCot.set_ColAlignment(7, 5)
                    grCot.Text = oHstAfa.CodAfastREMAG
                    grCot.Col = 8
                    grCot.set_ColAlignment(8, 5)
                    grCot.Text = oHstAfa.CodAfastRetREMAG
                    grCot.Col = 9
                    grCot.set_ColAlignment(9, 5)
                    grCot.Text = oHstAfa.CodAfastRAIS
                    grCot.Col = 10
                    grCot.set_ColAlignment(10, 5)
                    grCot.Text = oHstAfa.CodEmpresa
                    grCot.Col = 11
                    grCot.set_ColAlignment(11, 5)
                    grCot.Text = CStr(oHstAfa.NroFilial)
                    grCot.Col = 12
                    grCot.set_ColAlignment(12, 5)
                    grCot.Text = CStr(oHstAfa.NroMatrExterno)
                    grCot.Col = 13
                    grCot.set_ColAlignment(13, 5)
                    grCot.Text = CStr(oHstAfa.NroRegistro)
                    grCot.Col = 14
                    grCot.set_ColAlignment(14, 5)
                    ' The birth date is shown only for type "04"; every other type gets dashes.
                    If (oHstAfa.TipoAfastamento = "04") Then
                        grCot.Text = VBLibrary.VB6Methods.Format6(oHstAfa.DataParto, "dd/mm/yyyy", 0, 0)
                    Else
                        grCot.Text = "--------"
                    End If
                    grCot.Col = 15
                    grCot.set_ColAlignment(15, 5)
                    grCot.Text = VBLibrary.VB6Methods.Format6(oHstAfa.DataEntregaAtestado, "dd/mm/yyyy", 0, 0)
                    ' This is a text comparison. Codes such as "50" or "60" show hours and
                    ' minutes, while "07" or "43" show dashes.
                    If (oHstAfa.TipoAfastamento >= "50") Then
                        grCot.Col = 16
                        grCot.set_ColAlignment(16, 7)
                        grCot.Text = CStr(oHstAfa.HorasAfast)
                        grCot.Col = 17
                        grCot.set_ColAlignment(17, 7)
                        grCot.Text = CStr(oHstAfa.MinutosAfast)
                    Else
                        grCot.Col = 16
                        grCot.set_ColAlignment(16, 5)
                        grCot.Text = "--------"
                        grCot.Col = 17
                        grCot.set_ColAlignment(17, 5)
                        grCot.Text = "--------"
                    End If
                    grCot.Col = 18
                    grCot.set_ColAlignment(18, 5)
                    grCot.Text = oHstAfa.Especialidade
                    grCot.Col = 19
                    grCot.set_ColAlignment(19, VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom)
                    grCot.Text = oModObj.CR_fGetDescrCarac("ENCAMNTO", VBLibrary.VB6SpecialMethods.ByVal6(oHstAfa.Especialidade))
                    grCot.Col = 20
                    grCot.set_ColAlignment(20, 5)
                    grCot.Text = oHstAfa.Reserva
                    grCot.Col = 21
                    grCot.set_ColAlignment(21, 5)
                    ' Any nonzero ESContemplaCAT is shown as "Sim". grCot_Click enables the
                    ' complement button only for that value.
                    grCot.Text = If(oHstAfa.ESContemplaCAT = 0, "Não", "Sim")
                    If HSIS.CustomID = "CST0139" Then
                        grCot.Col = 22
                        grCot.set_ColAlignment(22, 5)
                        ' If(value, "") turns a null value into an empty cell.
                        grCot.Text = If(oHstAfa.NroDocumento, "")
                        grCot.Col = 23
                        grCot.set_ColAlignment(23, 5)
                        grCot.Text = If(oHstAfa.TipoMovimento, "")
                        grCot.Col = 24
                        grCot.set_ColAlignment(24, 5)
                        grCot.Text = If(oHstAfa.DataDocumento, "")
                        grCot.Col = 25
                        grCot.set_ColAlignment(25, 5)
                        grCot.Text = If(oHstAfa.DataRetroatDocumento, "")
                        grCot.Col = 26
                        grCot.set_ColAlignment(26, 5)
                        grCot.Text = If(oHstAfa.ObservacaoDocumento, "")
                    End If
                    grCot.Col = 27
                    grCot.set_ColAlignment(27, 5)
                    grCot.Text = If(oHstAfa.NroProtocolo, "")

                    ' When the row just written was the last one, the grid grows by one. For
                    ' example, with 20 rows, writing row 19 makes viCont 20, so Rows becomes 21.
                    viCont = viCont + 1
                    If (grCot.Rows - 1 < viCont) Then
                        grCot.Rows = viCont + 1
                    End If
                    ' DoEvents keeps the screen responsive while long histories load.
                    .LeProximo()
                    VBLibrary.VB6Methods.DoEvents6()
                End While
                CRTBAR1.CR_SetBarra("1222201")
            End If
        End With


Left_sMostraGrid:
        grCot.Redraw = True
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub
' On error, Redraw is turned back on before the message so the grid does not stay frozen. Control
' then leaves through Left_sMostraGrid.
Err_sMostraGrid:
        grCot.Redraw = True
        oErr.CR_TrataErros(Err.Number, Err.Description, vbCritical, "Exibição da Tela")

        Resume Left_sMostraGrid

    End Sub

End Class
