' Handles every button on this form's toolbar and dispatches on the button's Key to leave, start
' an insertion, delete, save, cancel or print fire-brigade records. Two tab controls, SSTab1 for
' the main brigade record and SSTab2 for its sub-records, are combined with the form field
' vAbaAtiva to pick the record type. Each sub-record has its own data object. Its values are
' copied in from the screen, BuscaChave decides between Salva(1) and Salva(2), and the tab is then
' cleared and its grid reloaded. The form-level vMudou* flags must be True for a save to write
' anything. Errors jump to L1, which reports them and resumes at L0 to restore the mouse pointer.
Option Strict Off
Option Explicit On

Imports VBLibrary
Imports VB = Microsoft.VisualBasic

Partial Friend Class f77BRGDI_Cadastro
	Inherits VBLibrary.VB6Form

    ' Names this screen uses unqualified: privileges, the Cancela button (clears and re-lists after a delete).
    Private Const crIncluir As Integer = CRSegMgr80.crEnumPrivilegios.Incluir
    ''' <summary>
    ''' Privilege code passed to CR_f76ChecaUsrPriv before any delete is attempted.
    ''' </summary>
    Private Const crExcluir As Integer = CRSegMgr80.crEnumPrivilegios.Excluir
    ''' <summary>
    ''' Privilege code passed to CR_f76ChecaUsrPriv before sImprime runs.
    ''' </summary>
    Private Const crImprimir As Integer = CRSegMgr80.crEnumPrivilegios.Imprimir
    Private Const crToolBarSalva As Short = CRToolBar80.crEnumTBBotoes.CANCELA

    ''' <summary>
    ''' Button has no declared type, so under Option Strict Off it is an Object and Button.Key is
    ''' resolved at run time. A Key that matches no Case does nothing except reset the pointer at
    ''' L0.
    ''' </summary>
    Private Sub CRTBAR1_Clicado(Button) Handles CRTBAR1.Clicado

        ' Any run-time error, including failed conversions and errors raised by the data objects,
        ' jumps to L1. L1 shows the error and resumes at L0, so the hourglass set by a save is
        ' cleared even on failure.
        On Error GoTo L1

        ' In VB.NET the trailing As String applies to all four names. They start empty and are
        ' only filled in the Membros save path.
        Dim vBuscaData, vBuscaHora, vBuscaSit, vBuscaDescrSit As String

        vBuscaData = ""
        vBuscaHora = ""
        vBuscaSit = ""
        vBuscaDescrSit = ""

        ' Keys are compared as exact strings. SAI is the only branch that exits without passing
        ' through L0.
        Select Case Button.Key

            Case "SAI"

                ' Exit Sub here bypasses L0, so the pointer is not touched while the form unloads.
                VB6Methods.Unload6(Me)
                Exit Sub

            Case "INCLUI"

                ' A False result ends the click with nothing changed. The same check pattern gates
                ' EXCLUI, SALVA and IMPRIME.
                If CR_f76ChecaUsrPriv(lsUsrPrivInd, crIncluir, 0) = False Then
                    Exit Sub
                End If

                ' The main record enters insert mode only when SSTab1 shows its first tab.
                ' liModoEdicao = 1 is later passed to oCadastro.Salva and makes the audit text
                ' read "Inclui".
                If SSTab1.Tab = 0 Then

                    sLimpaTela()

                    liModoEdicao = 1

                    frEdicao.Caption = "Inclusão"

                    frEdicao.Enabled = True

                    ' Arms the main-record save. SALVA writes oCadastro only while this flag is
                    ' True.
                    vMudouBrigada = True

                    ' The key fields, brigade code and branch, are enabled here so a new key can
                    ' be typed.
                    Me.txCodBrigada.Enabled = True
                    Me.cbFilial.Enabled = True

                    Me.txCodBrigada.SetFocus()

                    ' Puts the toolbar into the pattern used while an insertion is open. CANCELA
                    ' restores its own pattern afterwards.
                    CRTBAR1.CR_SetBarra("2022102")

                End If

                ' This chain checks only SSTab2.Tab and ignores vAbaAtiva. For example, with
                ' SSTab2 on tab 3, Include calls sLimpaTelaReunioes even while the user is working
                ' on the main record. A tab index outside 0–6 clears nothing.
                If SSTab2.Tab = 0 Then

                    Call sLimpaTelaMembros()

                ElseIf SSTab2.Tab = 1 Then

                    Call sLimpaTelaAtividades()

                ElseIf SSTab2.Tab = 2 Then

                    Call sLimpaTelaCalendario()

                ElseIf SSTab2.Tab = 3 Then

                    Call sLimpaTelaReunioes()

                ElseIf SSTab2.Tab = 4 Then

                    Call sLimpaTelaPresenca()

                ElseIf SSTab2.Tab = 5 Then

                    Call sLimpaTelaSimulado()

                ElseIf SSTab2.Tab = 6 Then

                    Call sLimpaTelaCadAux()

                End If

            Case "EXCLUI"

                ' The privilege is checked before any confirmation prompt appears.
                If CR_f76ChecaUsrPriv(lsUsrPrivInd, crExcluir, 0) = False Then
                    Exit Sub
                End If

                ' SSTab1 and SSTab2 each keep their own selected index, so vAbaAtiva must also
                ' match. The main record uses the pair 0/0. The sub-tabs below use vAbaAtiva = tab
                ' + 2, so SSTab2 tab 0 pairs with 2 and tab 6 with 8.
                If SSTab1.Tab = 0 And vAbaAtiva = 0 Then

                    ' The result is compared with 6, the numeric value of MsgBoxResult.Yes, so the
                    ' delete runs only on a Yes answer. The numeric arguments select a message
                    ' inside oErr and are passed as given.
                    If oErr.CR_Msg(12, 292, "Exclusão") = 6 Then

                        With oCadastro

                            ' The delete key is the company from HSIS, the code in txCodBrigada
                            ' and the branch held in iNroFilial.
                            .CodEmpresa = HSIS.CodEmpresa
                            .CodBrigada = Me.txCodBrigada.Text
                            .NroFilial = iNroFilial
                            .Exclui()

                        End With

                        ' The audit entry follows Exclui without checking a return value. An error
                        ' raised by Exclui goes to L1 instead, so no audit line is written.
                        oAudit.CR_Registra("Brigada de Incêndio/Exclui/Cód.: " & Me.txCodBrigada.Text)

                    End If

                    ' This runs whether or not the deletion was confirmed: Cancela clears the tab and
                    ' re-lists it even when the user answers No.
                    CRTBAR1.CR_ClicaBotao(crToolBarSalva)

                End If

                ' This is independent of the main-record If above. For example, SSTab2.Tab = 3
                ' with vAbaAtiva = 5 reaches the Reuniões branch. No branch covers tab 4 with
                ' vAbaAtiva 6, so EXCLUI deletes nothing there.
                If SSTab2.Tab = 6 And vAbaAtiva = 8 Then

                    ' Both the prompt and the key come from the grid's current Row, so the
                    ' highlighted row is what gets deleted, not the text boxes.
                    If VB6Methods.MsgBox6("Deseja excluir " & Me.grdCadAux.get_TextMatrix(Me.grdCadAux.Row, 0) & "-" & Me.grdCadAux.get_TextMatrix(Me.grdCadAux.Row, 1) & "?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "") = MsgBoxResult.Yes Then

                        With oCadAux

                            ' The grid row supplies the key: column 4 is the record type, column 0
                            ' the code and column 3 the sequence.
                            .TipoCad = Me.grdCadAux.get_TextMatrix(Me.grdCadAux.Row, 4)
                            .CodDesc = Me.grdCadAux.get_TextMatrix(Me.grdCadAux.Row, 0)
                            .Sequencial = Me.grdCadAux.get_TextMatrix(Me.grdCadAux.Row, 3)

                            .Exclui()

                            ' Tela Auxiliar

                            Call oAudit.CR_Registra("Brigada de Incêndio CadAux/Exclui/Cód.: " & .CodDesc & " - " & .DescCadAux)

                        End With

                        ' Clearing before reloading keeps the fields from still holding the key of
                        ' the row that was just removed.
                        Call sLimpaTelaCadAux()
                        Call sMostraGridgrdCadAux()

                    End If

                ElseIf SSTab2.Tab = 0 And vAbaAtiva = 2 Then

                    ' CLng of grid column 4 runs before the prompt appears. A non-numeric cell
                    ' raises a conversion error, which goes to L1, and nothing is deleted.
                    If VB6Methods.MsgBox6("Deseja excluir " & oModObj.CR_fGetNomePessoa(CLng(Me.grdMembros.get_TextMatrix(Me.grdMembros.Row, 4))) & "?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "") = MsgBoxResult.Yes Then

                        With oMembros

                            .CodEmpresa = HSIS.CodEmpresa
                            .NroFilial = iNroFilial
                            .CodBrigada = Me.txCodBrigada.Text
                            ' A member row is keyed by company, branch, brigade, person (column 4)
                            ' and engagement date (column 5).
                            .CodPessoa = Me.grdMembros.get_TextMatrix(Me.grdMembros.Row, 4)
                            .dtEngajamento = Me.grdMembros.get_TextMatrix(Me.grdMembros.Row, 5)

                            .Exclui()

                            ' The audit text looks up the external registration and the name from
                            ' CodPessoa after the delete has run.
                            Call oAudit.CR_Registra("Brigada de Incêndio Membros/Exclui/Cód.: " & oModObj.CR_fGetMatrExterna(.CodPessoa) & " - " & oModObj.CR_fGetNomePessoa(.CodPessoa))

                        End With

                        Call sLimpaTelaMembros()
                        Call sMostraGridgrdMembro()

                    End If

                ElseIf SSTab2.Tab = 1 And vAbaAtiva = 3 Then

                    ' The prompt shows txtAtividade, while CodAtividade and dtInicio below are
                    ' read from the grid's current row.
                    If VB6Methods.MsgBox6("Deseja excluir a Atividade " & Me.txtAtividade.Text & "?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "") = MsgBoxResult.Yes Then

                        With oAtividade

                            .CodEmpresa = HSIS.CodEmpresa
                            .NroFilial = iNroFilial
                            .CodBrigada = Me.txCodBrigada.Text
                            .CodAtividade = Me.grdAtividades.get_TextMatrix(Me.grdAtividades.Row, 0)
                            ' Left(…, 10) keeps only the date part of column 3. For example, a
                            ' 16-character "dd/mm/yyyy hh:mm" cell becomes its first 10 characters
                            ' before Format6 is applied.
                            .dtInicio = VB6Methods.Format6(Microsoft.VisualBasic.Left(Me.grdAtividades.get_TextMatrix(Me.grdAtividades.Row, 3), 10), "DD/MM/YYYY", 0, 0)

                            .Exclui()

                            Call oAudit.CR_Registra("Brigada de Incêndio Atividades/Exclui/Cód.: " & .CodAtividade & " - " & Me.txtAtividade.Text)

                        End With

                        Call sLimpaTelaAtividades()
                        Call sMostraGridgrdAtividades()

                    End If

                ElseIf SSTab2.Tab = 2 And vAbaAtiva = 4 Then

                    ' Unlike the other deletes, a calendar entry is identified by the date typed
                    ' in txtDtPrevReu rather than by a grid column.
                    If VB6Methods.MsgBox6("Deseja excluir a Reunião agendada " & Me.txtDescricao.Text & " de " & Me.txtDtPrevReu.FormattedText & "?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "") = MsgBoxResult.Yes Then

                        With oCalendario

                            .CodEmpresa = HSIS.CodEmpresa
                            .NroFilial = iNroFilial
                            .CodBrigada = Me.txCodBrigada.Text
                            .DataReuniao = VB6Methods.Format6(Me.txtDtPrevReu.FormattedText, "DD/MM/YYYY", 0, 0)

                            .Exclui()

                            Call oAudit.CR_Registra("Brigada de Incêndio Reunião/Exclui/Cód.: " & .Descricao)

                        End With

                        Call sLimpaTelaCalendario()
                        Call sMostraGridgrdCalendario()

                    End If

                ElseIf SSTab2.Tab = 3 And vAbaAtiva = 5 Then

                    ' The prompt and the key both use grid column 1 for the date. The meeting
                    ' number comes from column 3.
                    If VB6Methods.MsgBox6("Deseja excluir a Reunião do dia " & VB6Methods.Format6(Me.grdReunioes.get_TextMatrix(Me.grdReunioes.Row, 1), "DD/MM/YYYY", 0, 0) & "?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "") = MsgBoxResult.Yes Then

                        With oReuniao

                            .CodEmpresa = HSIS.CodEmpresa
                            .NroFilial = iNroFilial
                            .CodBrigada = Me.txCodBrigada.Text
                            .DataReuniao = VB6Methods.Format6(Me.grdReunioes.get_TextMatrix(Me.grdReunioes.Row, 1), "DD/MM/YYYY", 0, 0)
                            .NroReuniao = Me.grdReunioes.get_TextMatrix(Me.grdReunioes.Row, 3)

                            .Exclui()

                            Call oAudit.CR_Registra("Brigada de Incêndio Reunião/Exclui/Cód.: " & .DataReuniao)

                        End With

                        Call sLimpaTelaReunioes()
                        Call sMostraGridgrdReuniao()

                    End If

                ElseIf SSTab2.Tab = 5 And vAbaAtiva = 7 Then

                    If VB6Methods.MsgBox6("Deseja excluir o Simulado do dia " & VB6Methods.Format6(Me.grdSimulado.get_TextMatrix(Me.grdSimulado.Row, 0), "DD/MM/YYYY", 0, 0) & "?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "") = MsgBoxResult.Yes Then

                        With oSimulado

                            .CodEmpresa = HSIS.CodEmpresa
                            .NroFilial = iNroFilial
                            .CodBrigada = Me.txCodBrigada.Text
                            ' Val reads leading digits and yields 0 for an empty or non-numeric
                            ' cell. For example, "12" gives 12 and "" gives 0.
                            .SeqSimulado = Val(Me.grdSimulado.get_TextMatrix(Me.grdSimulado.Row, 3))

                            .Exclui()

                        End With

                        ' The participants of the same drill are deleted right after the drill
                        ' itself, using the same SeqSimulado taken from column 3.
                        With oSimuladoPart

                            .CodEmpresa = HSIS.CodEmpresa
                            .NroFilial = iNroFilial
                            .CodBrigada = Me.txCodBrigada.Text
                            .SeqSimulado = Val(Me.grdSimulado.get_TextMatrix(Me.grdSimulado.Row, 3))

                            .Exclui()

                        End With

                        Call sLimpaTelaSimulado()
                        Call sMostraGridgrdSimulado()

                    End If

                End If

            Case "SALVA"

                ' Saving, whether it inserts or edits, is gated by the Incluir privilege.
                If CR_f76ChecaUsrPriv(lsUsrPrivInd, crIncluir, 0) = False Then
                    Exit Sub
                End If

                '''-----------------------------------------------------------------------
                ''' "Cadastro"
                '''-----------------------------------------------------------------------
                If SSTab1.Tab = 0 Then
                    ' The checks run in order. The first failure shows a message, moves focus and
                    ' exits before the hourglass is set. The numeric message arguments are passed
                    ' as given.
                    If Trim(txCodBrigada.Text) = "" Then

                        oErr.CR_Msg(578, 16, "Crítica")
                        txCodBrigada.SetFocus()

                        Exit Sub

                    End If

                    If Trim(txDescricao.Text) = "" Then

                        oErr.CR_Msg(152, 16, "Crítica")
                        txDescricao.SetFocus()

                        Exit Sub

                    End If

                    ' All three dates must pass CR_fIsDate, which is checked on the masked text
                    ' including its separators.
                    If Not oLib.CR_fIsDate(txeDataInicio.FormattedText) Then

                        oErr.CR_Msg(22, 16, "Crítica")
                        txeDataInicio.SetFocus()

                        Exit Sub

                    End If

                    If Not oLib.CR_fIsDate(txeDataFim.FormattedText) Then

                        oErr.CR_Msg(22, 16, "Crítica")
                        txeDataFim.SetFocus()

                        Exit Sub

                    End If

                    If Not oLib.CR_fIsDate(txtDataFormacao.FormattedText) Then

                        oErr.CR_Msg(22, 16, "Crítica")
                        txtDataFormacao.SetFocus()

                        Exit Sub

                    End If

                    ' A ListIndex of -1 means no branch is selected in the combo.
                    If Me.cbFilial.ListIndex = -1 Then
                        VB6Methods.MsgBox6("Informe a Filial!", MsgBoxStyle.Information, Nothing)
                        cbFilial.SetFocus()
                        Exit Sub

                    End If

                    ' The hourglass stays on until L0 runs, after the Select ends or after an
                    ' error.
                    MousePointer = VBRUN.MousePointerConstants.vbHourglass

                    ' The fields are copied into oCadastro whether or not anything changed. Only
                    ' the vMudouBrigada check below decides whether they are written.
                    With oCadastro
                        .CodBrigada = txCodBrigada.Text
                        .DescBrigada = txDescricao.Text
                        .NroFilial = Me.iNroFilial
                        .CodLotacao = txCodLotac.Text
                        .CodTime = txCodTime.Text
                        .dtVigIni = txeDataInicio.FormattedText
                        .dtVigFim = txeDataFim.FormattedText
                        .dtFormacao = txtDataFormacao.FormattedText

                        If vMudouBrigada = True Then

                            ' The flag is cleared before writing, so a second Save click with no
                            ' new edits writes nothing.
                            vMudouBrigada = False

                            ' BuscaChave runs before Salva, but its result is not used to choose
                            ' the mode here. The mode comes from liModoEdicao, unlike the
                            ' sub-tabs, which choose it from BuscaChave.
                            .BuscaChave()

                            .Salva(liModoEdicao)

                            ' The audit entry is written only when Retorno is 0. liModoEdicao = 1
                            ' gives "Inclui" and any other value gives "Edita".
                            If .Retorno = 0 Then
                                Call oAudit.CR_Registra("Brigada de Incêndio/" & If(liModoEdicao = 1, "Inclui", "Edita") & "/Cód.: " & Me.txCodBrigada.Text)
                            End If

                            ' The grid is reloaded whether or not Retorno was 0.
                            Call sMostraGrid()

                        End If
                    End With

                End If

                '''-----------------------------------------------------------------------
                ''' "Membros"
                '''-----------------------------------------------------------------------
                If SSTab2.Tab = 0 And vAbaAtiva = 2 Then

                    ' This is a separate If from the main-record block, so one click can save both
                    ' when both tab conditions hold. P_CodPessoa = -1 means no member has been
                    ' picked.
                    If P_CodPessoa = -1 Then
                        VB6Methods.MsgBox6("Selecione um Membro!", MsgBoxStyle.Information, "Brigada de Incêndio")

                    ElseIf Trim(txtCodFuncao.Text) = "" Then
                        VB6Methods.MsgBox6("Informe a Função ou Cargo do Brigadista!", MsgBoxStyle.Information, "Brigada de Incêndio")
                        cmdPlst(2).SetFocus()

                    ElseIf Not VB6Methods.IsDate6(mskEngaj.FormattedText) Then
                        VB6Methods.MsgBox6("Informe a Data de Engajamento do Brigadista!", MsgBoxStyle.Information, "Brigada de Incêndio")
                        mskEngaj.SetFocus()

                    Else

                        'Busca Data do Banco de Dados
                        Call BuscaDataHoraBanco(vBuscaData, vBuscaHora)

                        vBuscaSit = oModObj.CR_fGetUltSitPessoa(P_CodPessoa)

                        ' A last situation of "3" is kept as it is. Any other value is
                        ' recalculated for the database server's date, which is passed as both the
                        ' start and the end of the period.
                        If Trim(vBuscaSit) <> "3" Then
                            vBuscaSit = oModObj.CR_f77GetSitPessoa(P_CodPessoa, VB6Methods.Format6(vBuscaData, "dd/mm/yyyy", 0, 0), VB6Methods.Format6(vBuscaData, "dd/mm/yyyy", 0, 0), "", "", "")
                        End If

                        ' The description is wrapped in parentheses to be used inside the message
                        ' below.
                        vBuscaDescrSit = "(" & oModObj.CR_fGetDescrCarac("SITUACAO", vBuscaSit) & ")"

                        ' Any situation other than "1" blocks the save and only shows its
                        ' description. The member is not written.
                        If Trim(vBuscaSit) <> "1" Then

                            VB6Methods.MsgBox6("O Colaborador " & oModObj.CR_fGetNomePessoa(P_CodPessoa) & " está com afastamento de " & vBuscaDescrSit, MsgBoxStyle.Information, "Brigada de Incêndio")

                        ElseIf Me.lblDescMotivo.Caption <> "" AndAlso Not VB6Methods.IsDate6(mskSaida.FormattedText) Then

                            ' Once a departure reason has a description in lblDescMotivo, a valid
                            ' departure date becomes mandatory.
                            VB6Methods.MsgBox6("Informe a Data de Saída do Brigadista!", MsgBoxStyle.Information, "Brigada de Incêndio")
                            mskSaida.SetFocus()

                        Else

                            MousePointer = VBRUN.MousePointerConstants.vbHourglass

                            With oMembros

                                .CodEmpresa = HSIS.CodEmpresa
                                .NroFilial = Me.iNroFilial
                                .CodBrigada = Me.txCodBrigada.Text
                                ' Dates are sent as the masked FormattedText strings. dtsaida is
                                ' sent even when no departure was entered.
                                .dtEngajamento = mskEngaj.FormattedText
                                .CodPessoa = P_CodPessoa
                                .CodFuncao = txtCodFuncao.Text
                                .CodMotSaida = Me.txtCodMotivo.Text
                                .dtsaida = mskSaida.FormattedText
                                ' The note is split into 250-character slices, four of them, so
                                ' characters past 1000 are not sent. For example, a 600-character
                                ' note gives Obs1 = chars 1–250, Obs2 = 251–500, Obs3 = 501–600
                                ' and Obs4 = "".
                                .Obs1 = Mid(txtObsMembro.Text, 1, 250)
                                .Obs2 = Mid(txtObsMembro.Text, 251, 250)
                                .Obs3 = Mid(txtObsMembro.Text, 501, 250)
                                .Obs4 = Mid(txtObsMembro.Text, 751, 250)

                                If vMudouMembro = True Then

                                    vMudouMembro = False

                                    ' A False result from BuscaChave means Salva(1), the same 1
                                    ' that Include stores in liModoEdicao. True means Salva(2).
                                    If .BuscaChave() = False Then

                                        .Salva(1)

                                    Else
                                        .Salva(2)
                                    End If

                                    ' The tab is cleared and reloaded only after an actual write.
                                    ' With the flag False, the typed values stay on screen.
                                    Call sLimpaTelaMembros()
                                    Call sMostraGridgrdMembro()

                                End If

                            End With

                        End If

                    End If

                    '''-----------------------------------------------------------------------
                    ''' "Atividades"
                    '''-----------------------------------------------------------------------

                ElseIf SSTab2.Tab = 1 And vAbaAtiva = 3 Then

                    ' The checks run in order and the first failure stops the save. The end date
                    ' and times are optional.
                    If Trim(txtAtividade.Text) = "" Then

                        VB6Methods.MsgBox6("Informe a Atividade!", MsgBoxStyle.Information, "Brigada de Incêndio")
                        cmdPlst(4).SetFocus()

                    ElseIf Trim(txtLocAtividade.Text) = "" Then

                        VB6Methods.MsgBox6("Informe o Local da Atividade!", MsgBoxStyle.Information, "Brigada de Incêndio")
                        txtLocAtividade.SetFocus()

                    ElseIf cboRespAtividade.ListIndex = -1 Then

                        VB6Methods.MsgBox6("Informe o responsável da Atividade!", MsgBoxStyle.Information, "Brigada de Incêndio")
                        cboRespAtividade.SetFocus()

                    ElseIf Not VB6Methods.IsDate6(mskDtRegistroAtiv.FormattedText) Then

                        VB6Methods.MsgBox6("Informe a Data de Registro da Atividade!", MsgBoxStyle.Information, "Brigada de Incêndio")
                        mskDtRegistroAtiv.SetFocus()

                    ElseIf Not VB6Methods.IsDate6(mskDtPrivIni.FormattedText) Then

                        VB6Methods.MsgBox6("Informe a Data de Previsão de Início da Atividade!", MsgBoxStyle.Information, "Brigada de Incêndio")
                        mskDtPrivIni.SetFocus()

                    Else

                        MousePointer = VBRUN.MousePointerConstants.vbHourglass

                        With oAtividade

                            .CodEmpresa = HSIS.CodEmpresa
                            .NroFilial = Me.iNroFilial
                            .CodBrigada = Me.txCodBrigada.Text
                            ' The activity code is read from the text box's Tag, not its Text.
                            ' CStr turns a Nothing Tag into "".
                            .CodAtividade = CStr(Me.txtAtividade.Tag)

                            .dtInicio = Me.mskDtPrivIni.FormattedText
                            ' An end date that is not a valid date is stored as Null6 rather than
                            ' as the empty mask text.
                            .dtFim = If(VB6Methods.IsDate6(mskDtPrivFim.FormattedText), Me.mskDtPrivFim.FormattedText, VB6VariantMethods.Null6)
                            .hrInicio = Me.mskHrPrevIni.Text

                            .hrFim = If(mskHrPrevFim.Text <> "", Me.mskHrPrevFim.Text, "")
                            .dtRegistro = If(VB6Methods.IsDate6(mskDtRegistroAtiv.FormattedText), Me.mskDtRegistroAtiv.FormattedText, VB6VariantMethods.Null6)
                            ' The responsible person's code is read as the 10 characters starting
                            ' at position 99 of the selected combo text. Text shorter than 99
                            ' characters yields "".
                            .CodPessoaResp = VB.Mid(Me.cboRespAtividade.Text, 99, 10)
                            .lLocal = Me.txtLocAtividade.Text

                            ' An empty cost is replaced by 0 in the text box itself, so the screen
                            ' shows 0 after saving. Non-empty text is passed on unchanged.
                            If txtCusto.Text = "" Then
                                txtCusto.Text = 0
                            End If

                            .Custo = txtCusto.Text

                            .Obs1 = Mid(txtObsAtiv.Text, 1, 250)
                            .Obs2 = Mid(txtObsAtiv.Text, 251, 250)
                            .Obs3 = Mid(txtObsAtiv.Text, 501, 250)
                            .Obs4 = Mid(txtObsAtiv.Text, 751, 250)

                            ' Checking option 1 stores 0, and any other state stores 1.
                            If Me.optAtivconcluida(1).Value = True Then
                                .AtivConcluida = 0
                            Else
                                .AtivConcluida = 1
                            End If

                            If vMudouAtividade = True Then

                                vMudouAtividade = False

                                If .BuscaChave() = False Then

                                    .Salva(1)

                                Else
                                    .Salva(2)
                                End If

                                Call sLimpaTelaAtividades()
                                Call sMostraGridgrdAtividades()

                            End If

                        End With

                    End If


                    '''-----------------------------------------------------------------------
                    ''' "Calendário"
                    '''-----------------------------------------------------------------------
                ElseIf SSTab2.Tab = 2 And vAbaAtiva = 4 Then

                    ' The checks run in order. The realization date is required only when
                    ' optRealizadaSim is checked.
                    If Trim(txtDescricao.Text) = "" Then
                        VB6Methods.MsgBox6("Informe a Descrição!", MsgBoxStyle.Information, "Brigada de Incêndio")
                        txtDescricao.SetFocus()

                    ElseIf Trim(txtLocal.Text) = "" Then
                        VB6Methods.MsgBox6("Informe o Local da Reunião!", MsgBoxStyle.Information, "Brigada de Incêndio")
                        txtLocal.SetFocus()

                    ElseIf Trim(txtObserv.Text) = "" Then
                        VB6Methods.MsgBox6("Informe a Pauta da Reunião!", MsgBoxStyle.Information, "Brigada de Incêndio")
                        txtObserv.SetFocus()

                    ElseIf Not VB6Methods.IsDate6(txtDtPrevReu.FormattedText) Then
                        VB6Methods.MsgBox6("Informe a data de Previsão da Reunião!", MsgBoxStyle.Information, "Brigada de Incêndio")
                        txtDtPrevReu.SetFocus()

                    ElseIf optRealizadaSim.Value = True AndAlso Not VB6Methods.IsDate6(txtDtReuRealizada.FormattedText) Then
                        VB6Methods.MsgBox6("Informe a data de Realização da Reunião!", MsgBoxStyle.Information, "Brigada de Incêndio")
                        txtDtReuRealizada.SetFocus()

                    Else

                        MousePointer = VBRUN.MousePointerConstants.vbHourglass

                        With oCalendario
                            .CodEmpresa = HSIS.CodEmpresa
                            .NroFilial = Me.iNroFilial
                            .CodBrigada = Me.txCodBrigada.Text
                            ' The validation above guarantees a valid date at this point, so this
                            ' always takes the FormattedText branch.
                            .DataReuniao = If(VB6Methods.IsDate6(Me.txtDtPrevReu.FormattedText), Me.txtDtPrevReu.FormattedText, VB6VariantMethods.Null6)
                            .HoraReuniao = Me.txtHrPrevReu.Text
                            ' Stored as Null6 when the field is not a valid date, whichever
                            ' realization option is set.
                            .DataReuniaoEfetiva = If(VB6Methods.IsDate6(Me.txtDtReuRealizada.FormattedText), Me.txtDtReuRealizada.FormattedText, VB6VariantMethods.Null6)
                            .ReuniaoRealizada = If(optRealizadaNao.Value = True, 0, 1)
                            .Descricao = Trim(txtDescricao.Text)
                            .lLocal = Trim(txtLocal.Text)
                            ' The agenda is split into eight 250-character slices, up to 2000
                            ' characters. For example, 1100 characters fill Assunto1–4, put
                            ' characters 1001–1100 in Assunto5 and leave Assunto6–8 empty.
                            .Assunto1 = Mid(txtObserv.Text, 1, 250)
                            .Assunto2 = Mid(txtObserv.Text, 251, 250)
                            .Assunto3 = Mid(txtObserv.Text, 501, 250)
                            .Assunto4 = Mid(txtObserv.Text, 751, 250)
                            .Assunto5 = Mid(txtObserv.Text, 1001, 250)
                            .Assunto6 = Mid(txtObserv.Text, 1251, 250)
                            .Assunto7 = Mid(txtObserv.Text, 1501, 250)
                            .Assunto8 = Mid(txtObserv.Text, 1751, 250)

                            If vMudouCalendario = True Then

                                vMudouCalendario = False

                                If .BuscaChave() = False Then

                                    ' pMontaSeqCalendario must run before txtNro is read, because
                                    ' the new number is taken from that text box. Val("") gives 0.
                                    ' An existing entry keeps whatever NroReuniao the object
                                    ' already holds.
                                    pMontaSeqCalendario()
                                    .NroReuniao = Val(Me.txtNro.Text)

                                    .Salva(1)

                                Else
                                    .Salva(2)
                                End If

                                Call sLimpaTelaCalendario()
                                Call sMostraGridgrdCalendario()

                            End If

                        End With

                    End If

                    '''-----------------------------------------------------------------------
                    ''' "Reuniões"
                    '''-----------------------------------------------------------------------
                ElseIf SSTab2.Tab = 3 And vAbaAtiva = 5 Then

                    ' Both failure messages move focus to the same lookup button, cmdPlst(6).
                    If Trim(Me.lblReuOrd.Caption) = "" Then

                        VB6Methods.MsgBox6("Selecione uma reunião ordinária!", MsgBoxStyle.Information, "Brigada de Incêndio")
                        cmdPlst(6).SetFocus()

                    ElseIf Not VB6Methods.IsDate6(Me.mskDtReuOrd.FormattedText) Then

                        VB6Methods.MsgBox6("Informe a data da reunião extraordinária!", MsgBoxStyle.Information, "Brigada de Incêndio")
                        cmdPlst(6).SetFocus()

                    Else

                        MousePointer = VBRUN.MousePointerConstants.vbHourglass

                        With oReuniao

                            .CodEmpresa = HSIS.CodEmpresa
                            .NroFilial = Me.iNroFilial
                            .CodBrigada = Me.txCodBrigada.Text

                            ' An extraordinary meeting takes the number stored in lblReuOrd.Tag.
                            ' An ordinary one gets a fresh number below, and only when the change
                            ' flag is set.
                            If Me.optTpReu(0).Value = True Then '----> Extraordinária
                                .NroReuniao = Me.lblReuOrd.Tag
                            End If
                            .DataReuniao = If(VB6Methods.IsDate6(Me.mskDtReuOrd.FormattedText), Me.mskDtReuOrd.FormattedText, VB6VariantMethods.Null6)
                            .TipoReuniao = If(Me.optTpReu(0).Value = True, 0, 1) 'extraordinária 0 e ordinária = 1
                            If vMudouReuniao = True Then

                                vMudouReuniao = False

                                ' pMontaSeqReuniao has to run before lblReuOrd.Tag is read.
                                ' BuscaChave then looks up the new number, so an ordinary meeting
                                ' normally ends in Salva(1) unless that key already exists.
                                If Me.optTpReu(1).Value = True Then ' Ordinária
                                    pMontaSeqReuniao()
                                    .NroReuniao = Val(Me.lblReuOrd.Tag)
                                End If

                                If .BuscaChave() = False Then

                                    .Salva(1)

                                Else
                                    .Salva(2)
                                End If

                                Call sLimpaTelaReunioes()
                                Call sMostraGridgrdReuniao()

                            End If

                        End With

                    End If

                ElseIf SSTab2.Tab = 4 And vAbaAtiva = 6 Then

                    ' SalvaPresenca handles attendance completely. No validation or change flag is
                    ' checked here.
                    Call SalvaPresenca()


                    '---------------------------------------------------------------
                    ' "Simulados"
                    '---------------------------------------------------------------
                ElseIf SSTab2.Tab = 5 And vAbaAtiva = 7 Then

                    ' The drill is chosen through cmdPlst(5). Its description text must be
                    ' present, and the date must be valid.
                    If Trim(Me.txtDescSimulado.Text) = "" Then

                        VB6Methods.MsgBox6("Selecione um Simulado!", MsgBoxStyle.Information, "Brigada de Incêndio")
                        cmdPlst(5).SetFocus()

                    ElseIf Not VB6Methods.IsDate6(Me.mskDtSimulado.FormattedText) Then

                        VB6Methods.MsgBox6("Informe a data do Simulado!", MsgBoxStyle.Information, "Brigada de Incêndio")
                        mskDtSimulado.SetFocus()

                    Else

                        MousePointer = VBRUN.MousePointerConstants.vbHourglass

                        With oSimulado

                            .CodEmpresa = HSIS.CodEmpresa
                            .NroFilial = Me.iNroFilial
                            .CodBrigada = Me.txCodBrigada.Text
                            ' Val turns an empty number into 0. A new drill replaces this value
                            ' below.
                            .SeqSimulado = Val(Me.txtNroSimulado.Text)
                            .CodSimulado = CStr(Me.txtDescSimulado.Tag)
                            .DataRealiz = If(VB6Methods.IsDate6(Me.mskDtSimulado.FormattedText), Me.mskDtSimulado.FormattedText, VB6VariantMethods.Null6)

                            ' The description comes from the form variable P_DescricaoSimulado,
                            ' not from a text box. Twelve 250-character slices hold up to 3000
                            ' characters.
                            .Descricao1 = Mid(P_DescricaoSimulado, 1, 250)
                            .Descricao2 = Mid(P_DescricaoSimulado, 251, 250)
                            .Descricao3 = Mid(P_DescricaoSimulado, 501, 250)
                            .Descricao4 = Mid(P_DescricaoSimulado, 751, 250)
                            .Descricao5 = Mid(P_DescricaoSimulado, 1001, 250)
                            .Descricao6 = Mid(P_DescricaoSimulado, 1251, 250)
                            .Descricao7 = Mid(P_DescricaoSimulado, 1501, 250)
                            .Descricao8 = Mid(P_DescricaoSimulado, 1751, 250)
                            .Descricao9 = Mid(P_DescricaoSimulado, 2001, 250)
                            .Descricao10 = Mid(P_DescricaoSimulado, 2251, 250)
                            .Descricao11 = Mid(P_DescricaoSimulado, 2501, 250)
                            .Descricao12 = Mid(P_DescricaoSimulado, 2751, 250)

                            If vMudouSimulado = True Then

                                vMudouSimulado = False

                                If .BuscaChave() = False Then

                                    ' pMontaSeqSimulado must run before txtNroSimulado is read
                                    ' again, so the new drill is written with the freshly built
                                    ' sequence.
                                    pMontaSeqSimulado()
                                    .SeqSimulado = Val(Me.txtNroSimulado.Text)

                                    .Salva(1)

                                Else
                                    .Salva(2)
                                End If

                                ' Participants are saved after the drill row in both insert and
                                ' update modes, and only while vMudouSimulado was True.
                                SalvaParticipanteSimulado()

                                Call sLimpaTelaSimulado()
                                Call sMostraGridgrdSimulado()

                            End If

                        End With

                    End If

                    '-----------------------------------------------------------------------
                    ''' "Cadastros Auxiliares"
                    '-----------------------------------------------------------------------
                ElseIf SSTab2.Tab = 6 And vAbaAtiva = 8 Then

                    ' A record type must be chosen before a description is accepted.
                    If Trim(txtCodDescAux.Text) = "" Then

                        VB6Methods.MsgBox6("Selecione um tipo de cadastro!", MsgBoxStyle.Information, "Brigada de Incêndio")
                        lstTpCad.SetFocus()

                    ElseIf Trim(txtDescAux.Text) = "" Then

                        VB6Methods.MsgBox6("Informe a Descrição!", MsgBoxStyle.Information, "Brigada de Incêndio")
                        txtDescAux.SetFocus()

                    Else

                        MousePointer = VBRUN.MousePointerConstants.vbHourglass

                        With oCadAux

                            ' When the list returns an empty string, the type falls back to grid
                            ' column 4 of the current row, the same column the delete reads.
                            .TipoCad = lstTpCad.get_List(Me.lstTpCad.ListIndex)
                            If .TipoCad = "" Then
                                .TipoCad = Me.grdCadAux.get_TextMatrix(Me.grdCadAux.Row, 4)
                            End If
                            .CodDesc = txtCodDescAux.Text
                            ' The sequence comes from the form field vSeq. It is not recalculated
                            ' here for a new record.
                            .Sequencial = vSeq
                            .DescCadAux = txtDescAux.Text
                            ' Twelve 250-character slices hold up to 3000 characters of the
                            ' summary description.
                            .DescSum1 = Mid(Me.txtDesSumAux.Text, 1, 250)
                            .DescSum2 = Mid(Me.txtDesSumAux.Text, 251, 250)
                            .DescSum3 = Mid(Me.txtDesSumAux.Text, 501, 250)
                            .DescSum4 = Mid(Me.txtDesSumAux.Text, 751, 250)
                            .DescSum5 = Mid(Me.txtDesSumAux.Text, 1001, 250)
                            .DescSum6 = Mid(Me.txtDesSumAux.Text, 1251, 250)
                            .DescSum7 = Mid(Me.txtDesSumAux.Text, 1501, 250)
                            .DescSum8 = Mid(Me.txtDesSumAux.Text, 1751, 250)
                            .DescSum9 = Mid(Me.txtDesSumAux.Text, 2001, 250)
                            .DescSum10 = Mid(Me.txtDesSumAux.Text, 2251, 250)
                            .DescSum11 = Mid(Me.txtDesSumAux.Text, 2501, 250)
                            .DescSum12 = Mid(Me.txtDesSumAux.Text, 2751, 250)

                            If vMudouCadAux = True Then

                                vMudouCadAux = False

                                If .BuscaChave() = False Then

                                    .Salva(1)

                                Else
                                    .Salva(2)

                                End If

                                Call sLimpaTelaCadAux()
                                Call sMostraGridgrdCadAux()

                            End If

                        End With

                    End If

                End If


            Case "CANCELA"

                ' The main-record check and the sub-tab chain are independent Ifs. Each branch
                ' clears its fields, sets the toolbar pattern and reloads its own grid.
                If SSTab1.Tab = 0 And vAbaAtiva = 0 Then

                    Call sLimpaTela()

                    CRTBAR1.CR_SetBarra("1222202")

                    Call sMostraGrid()

                End If

                If SSTab2.Tab = 0 And vAbaAtiva = 2 Then

                    Call sLimpaTelaMembros()

                    ' Every sub-tab sets the same toolbar pattern string.
                    CRTBAR1.CR_SetBarra("2222202")

                    Call sMostraGridgrdMembro()

                ElseIf SSTab2.Tab = 1 And vAbaAtiva = 3 Then

                    Call sLimpaTelaAtividades()

                    CRTBAR1.CR_SetBarra("2222202")

                    Call sMostraGridgrdAtividades()

                ElseIf SSTab2.Tab = 2 And vAbaAtiva = 4 Then

                    Call sLimpaTelaCalendario()

                    CRTBAR1.CR_SetBarra("2222202")

                    Call sMostraGridgrdCalendario()

                ElseIf SSTab2.Tab = 3 And vAbaAtiva = 5 Then

                    Call sLimpaTelaReunioes()

                    CRTBAR1.CR_SetBarra("2222202")

                    Call sMostraGridgrdReuniao()

                ElseIf SSTab2.Tab = 4 And vAbaAtiva = 6 Then

                    Call sLimpaTelaPresenca()

                    CRTBAR1.CR_SetBarra("2222202")

                    Call sMostraGridgrdReuPresenca()

                    ' Attendance also rebuilds its member grid after the meeting grid is reloaded.
                    Call pMontagrdPresencaMembro()

                ElseIf SSTab2.Tab = 5 And vAbaAtiva = 7 Then

                    Call sLimpaTelaSimulado()

                    CRTBAR1.CR_SetBarra("2222202")

                    Call sMostraGridgrdSimulado()

                ElseIf SSTab2.Tab = 6 And vAbaAtiva = 8 Then

                    Call sLimpaTelaCadAux()

                    CRTBAR1.CR_SetBarra("2222202")

                    Call sMostraGridgrdCadAux()

                End If


            Case "IMPRIME"

                ' Printing requires the Imprimir privilege.
                If CR_f76ChecaUsrPriv(lsUsrPrivInd, crImprimir, 0) = False Then
                    Exit Sub
                End If

                Call sImprime()

                ' Lets pending window messages be processed before the pointer is reset at L0.
                VB6Methods.DoEvents6()

        End Select

L0:

        ' L0 is the common exit, reached when the Select ends normally and after every handled
        ' error.
        MousePointer = VBRUN.MousePointerConstants.vbDefault

        Exit Sub

L1:

        ' Shows the error number and description. The remaining arguments are passed as given.
        oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)

        ' Resume clears the error state and continues at L0, so the pointer is reset and the
        ' handler exits normally.
        Resume L0

    End Sub

End Class
