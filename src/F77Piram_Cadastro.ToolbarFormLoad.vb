Imports VBLibrary
Imports VBLibrary.VB6Methods

Partial Friend Class F77Piram_Cadastro
    Inherits VBLibrary.VB6Form

    Private Sub CRTBAR1_Clicado(ByVal Button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        ' Any runtime error in this handler jumps to L8, which shows it and resumes at L7, the
        ' shared exit that closes the recordset if it is open and restores the mouse pointer.
        ' Branches that leave through Exit Sub skip L7.
        On Error GoTo L8
        Dim lsSQL As String = ""
        Dim oDbRs As ADODB.Recordset
        Dim SEQUENCIAL_PIRAM As Integer
        Dim SEQUENCIAL_CUP As Integer

        ' Button.Key is the toolbar key. Several branches end by pressing Cancel, so the CANCELA
        ' branch below is the common way the screen returns to its browsing state.
        Select Case Button.Key
            Case "SAI"
                Unload6(Me)
                Exit Sub

            Case "INCLUI"
                ' Adding a record needs the insert privilege for the privilege set chosen in
                ' Form_Load. liModoEdicao = 1 marks the screen as adding a record rather than
                ' editing one.
                If Not CR77Lib.CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.PRIV_INCLUI, 0) Then Exit Sub
                SSTab2.Enabled = True
                sLimpaTela2()
                liModoEdicao = 1
                txCodPiram.Enabled = True
                cbFilial.Enabled = True
                Me.CRTBAR1.CR_SetBarra("2022102")
                ' With no pyramid code loaded, the whole screen is cleared so a new pyramid can be
                ' typed. With a code already loaded, the pyramid header stays and focus goes to
                ' the date, so a new sequence is added to that pyramid.
                If txCodPiram.Text = "" Then
                    sLimpaTela()
                    txCodPiram.SetFocus()
                Else
                    mskData.SetFocus()
                End If
                lfLoading = False

            Case "EXCLUI"
                ' Deletion has two scopes. A blank control number removes the pyramid with all its
                ' sequences and attachments. A filled one removes only that sequence's action,
                ' detail and attachments.
                If Not CR77Lib.CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.PRIV_EXCLUI, 0) Then Exit Sub
                If txCodPiram.Text = "" Then
                    MsgBox6("Nenhuma pirâmide selecionada para exclusão", MsgBoxStyle.Information, "AVISO")
                    Exit Sub
                Else
                    If (txNroControle.Text = "") Then
                        'excuindo a pirâmide toda

                        If (MsgBox6("Deseja excluir todo o cadastro da pirâmide " + txCodPiram.Text + " e suas subdivisões?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Exclusão")) = MsgBoxResult.Yes Then

                            ' The header is deleted first, then the action and detail rows. In
                            ' this branch those rows get control number 0, while the
                            ' single-sequence branch passes the number shown on screen.
                            oCadastro.CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
                            oCadastro.CodPiramide = txCodPiram.Text
                            oCadastro.Exclui()

                            oPiramAcao.CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
                            oPiramAcao.CodPiramide = txCodPiram.Text
                            oPiramAcao.NroControle = 0
                            oPiramAcao.Exclui()

                            oPiramDet.CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
                            oPiramDet.CodPiramide = txCodPiram.Text
                            oPiramDet.NroControle = 0
                            oPiramDet.Exclui()

                            ' The attachment keys for the whole pyramid are listed first. Single
                            ' quotes in the values are doubled so they stay inside the SQL string
                            ' literals.
                            lsSQL = "SELECT ChavePrincipal FROM SAU_PIRAM_ANEXO "
                            lsSQL = lsSQL & " WHERE CodEmpresa = '" & Replace(CR77LibLogin.HSIS.CodEmpresa, "'", "''") & "'"
                            lsSQL = lsSQL & " AND CodPiram = '" & Replace(txCodPiram.Text, "'", "''") & "'"
                            oDbRs = CR77LibLogin.HSIS.BDConexao.Execute(lsSQL, , 0)
                            ' For each attachment key, the file rows sharing that ChavePrincipal
                            ' are deleted before the attachment row itself. The key is appended to
                            ' "" before Replace, so a NULL key becomes an empty string instead of
                            ' raising an error.
                            If Not oDbRs.EOF Then
                                Do While Not oDbRs.EOF
                                    lsSQL = "delete from SAU_PIRAM_ARQUIVO where ChavePrincipal = '" & Replace(oDbRs.Fields("ChavePrincipal").Value & "", "'", "''") & "'"
                                    CR77LibLogin.HSIS.BDConexao.Execute(lsSQL)
                                    lsSQL = "delete from SAU_PIRAM_ANEXO where ChavePrincipal = '" & Replace(oDbRs.Fields("ChavePrincipal").Value & "", "'", "''") & "'"
                                    CR77LibLogin.HSIS.BDConexao.Execute(lsSQL)
                                    oDbRs.MoveNext()
                                Loop
                            End If

                        End If
                    Else
                        'excuindo apenas um controle unico de pendencia

                        If (MsgBox6("Deseja excluir o cadastro da pirâmide " + txCodPiram.Text + " Sequencial " + txNroControle.Text + "?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Exclusão")) = MsgBoxResult.Yes Then

                            ' The text of txNroControle is assigned straight to NroControle, so
                            ' the conversion to the property's type happens implicitly.
                            oPiramAcao.CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
                            oPiramAcao.CodPiramide = txCodPiram.Text
                            oPiramAcao.NroControle = txNroControle.Text
                            oPiramAcao.Exclui()

                            oPiramDet.CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
                            oPiramDet.CodPiramide = txCodPiram.Text
                            oPiramDet.NroControle = txNroControle.Text
                            oPiramDet.Exclui()

                            lsSQL = "SELECT ChavePrincipal FROM SAU_PIRAM_ANEXO "
                            lsSQL = lsSQL & " WHERE CodEmpresa = '" & Replace(CR77LibLogin.HSIS.CodEmpresa, "'", "''") & "'"
                            lsSQL = lsSQL & " AND CodPiram = '" & Replace(txCodPiram.Text, "'", "''") & "'"
                            ' Val keeps only the leading numeric part of the text, for example
                            ' "12" gives 12 and "12a" gives 12. The number is embedded without
                            ' quotes.
                            lsSQL = lsSQL & " AND NroControle = " & Val(txNroControle.Text)
                            oDbRs = CR77LibLogin.HSIS.BDConexao.Execute(lsSQL, , 0)
                            If Not oDbRs.EOF Then
                                Do While Not oDbRs.EOF
                                    lsSQL = "delete from SAU_PIRAM_ARQUIVO where ChavePrincipal = '" & Replace(oDbRs.Fields("ChavePrincipal").Value & "", "'", "''") & "'"
                                    CR77LibLogin.HSIS.BDConexao.Execute(lsSQL)
                                    lsSQL = "delete from SAU_PIRAM_ANEXO where ChavePrincipal = '" & Replace(oDbRs.Fields("ChavePrincipal").Value & "", "'", "''") & "'"
                                    CR77LibLogin.HSIS.BDConexao.Execute(lsSQL)
                                    oDbRs.MoveNext()
                                Loop
                            End If
                        End If
                    End If

                End If

                ' After either deletion, or a refusal at the confirmation prompt, the toolbar's
                ' Cancel is pressed so the grids and fields are rebuilt.
                Me.CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.TBBotao_CANCELA)

            Case "SALVA"
                ' Saving is checked against the insert privilege, even when an existing pyramid is
                ' being changed.
                If Not CR77Lib.CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.PRIV_INCLUI, 0) Then Exit Sub

                ' Each validation that fails puts focus on the faulty field and leaves without
                ' writing anything. The first failure in this order wins: code, description, date,
                ' responsible, emitter, then combos.
                If Trim(txCodPiram.Text) = "" Then
                    Call CR77Lib.oErr.CR_Msg(13, 16, "Crítica")
                    txCodPiram.SetFocus()
                    Exit Sub
                End If

                If Trim(txDescricao.Text) = "" Then
                    Call CR77Lib.oErr.CR_Msg(152, 16, "Crítica")
                    txDescricao.SetFocus()
                    Exit Sub
                End If

                If Not CR77Lib.oLib.CR_fIsDate(Me.mskData.FormattedText) Then
                    Call CR77Lib.oErr.CR_Msg(22, 16, "Crítica")
                    Me.mskData.SetFocus()
                    Exit Sub
                End If

                ' P_CodPessoaRespCad and P_CodPessoaEmit start at -1 in Form_Load, and -1 means no
                ' person has been chosen yet. The action responsible, P_CodPessoaRespAcao, is not
                ' checked here.
                If P_CodPessoaRespCad = -1 Then
                    MsgBox6("Responsável pelo cadastro não informado.", MsgBoxStyle.Information, "AVISO")
                    Exit Sub
                End If

                If P_CodPessoaEmit = -1 Then
                    MsgBox6("Emitente não informado.", MsgBoxStyle.Information, "AVISO")
                    Exit Sub
                End If

                ' The three combos are read through ItemData(ListIndex) further down, so a
                ' ListIndex of -1 must be stopped here before that lookup.
                If cbLocal.ListIndex = -1 Or cbClassificacao.ListIndex = -1 Or cbNatureza.ListIndex = -1 Then
                    MsgBox6("Local, classificação ou natureza não informado.", MsgBoxStyle.Information, "AVISO")
                    Exit Sub
                End If

                ' A blank control number is filled with the next sequence for this pyramid. For
                ' example, with sequences 1 to 7 already stored it becomes 8, and with none it
                ' becomes 1.
                If txNroControle.Text = "" Then
                    txNroControle.Text = fProxNroControle()
                End If

                ' The mouse pointer is switched while saving and reset to 0 at L7 or on the early
                ' exit below.
                Me.MousePointer = 11

                With oCadastro

                    .CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
                    .CodPiramide = txCodPiram.Text
                    .Nome = txNomePiram.Text
                    .NroFilial = iNroFilial
                    .CodTime = txCodTime.Text
                    .CodLotacao = txCodLotac.Text

                    ' Whether the header is inserted or updated depends on BuscaChave. In edit
                    ' mode (2) an existing pyramid needs confirmation to be altered, and No
                    ' cancels the whole save.
                    If .BuscaChave() Then
                        If liModoEdicao = 2 Then
                            If MsgBox6("Deseja alterar a Pirâmide " & txCodPiram.Text & " já existente?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "AVISO") = MsgBoxResult.No Then
                                Me.CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.TBBotao_CANCELA)
                                Exit Sub
                            End If
                        Else
                            ' In add mode, finding the pyramid already stored means the user is
                            ' adding a sequence to it. No clears the generated number so the next
                            ' save generates it again. Yes switches to update mode so the header
                            ' row is rewritten rather than inserted.
                            If MsgBox6("Deseja Criar o sequencial " & txNroControle.Text & " para a pirâmide " & txCodPiram.Text & " já existente?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "AVISO") = MsgBoxResult.No Then
                                txNroControle.Text = ""
                                Me.MousePointer = 0
                                Exit Sub
                            Else
                                liModoEdicao = 2
                            End If
                        End If
                    Else
                        ' No stored header means it is inserted, whatever mode the screen was in.
                        liModoEdicao = 1
                    End If

                    .Salva(liModoEdicao)

                    Dim lCodRetorno As Integer = oCadastro.Retorno

                End With

                ' The detail row is keyed by company, pyramid and control number, so each sequence
                ' has its own detail.
                With oPiramDet
                    .CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
                    .CodPiramide = txCodPiram.Text
                    .NroControle = txNroControle.Text
                    .CodPesEmitente = P_CodPessoaEmit
                    .CodTime = txTimeEmitente.Text
                    ' Local, classification and nature save the ItemData code of the chosen item.
                    ' Turno and Prioridade below save the ListIndex itself, so those values depend
                    ' on the order of the combo items.
                    .CodLocal = cbLocal.ItemData(cbLocal.ListIndex)
                    .CodClassificacao = cbClassificacao.ItemData(cbClassificacao.ListIndex)
                    .CodNatureza = cbNatureza.ItemData(cbNatureza.ListIndex)
                    .Data = Me.mskData.FormattedText
                    .CodPesResponsavel = P_CodPessoaRespCad
                    ' Long texts are split into two 250-character columns. A 600-character
                    ' description stores characters 1 to 250 and 251 to 500, and anything after
                    ' 500 is not carried.
                    .Descricao1 = Mid(txDescricao.Text, 1, 250)
                    .Descricao2 = Mid(txDescricao.Text, 251, 250)
                    .Recomendacao = txRecomendacao.Text
                    .Horario = mskHora.FormattedText
                    .Turno = cbTurno.ListIndex

                    .AcaoImplementada1 = Mid(txAcao.Text, 1, 250)
                    .AcaoImplementada2 = Mid(txAcao.Text, 251, 250)
                    .Prioridade = Me.cbPrioridade.ListIndex

                    ' liModoEdicao is reused here. The detail's own BuscaChave decides insert or
                    ' update, overwriting the mode chosen for the header.
                    If .BuscaChave() Then

                        liModoEdicao = 2

                    Else

                        liModoEdicao = 1

                    End If

                    .Salva(liModoEdicao)

                    ' The audit entry is written only when Retorno is 0. It reads liModoEdicao
                    ' before the next block reuses it, so "Inclui" or "Edita" reflects this detail
                    ' row.
                    If .Retorno = 0 Then
                        CR77Lib.oAudit.CR_Registra("Pirâmide de Segurança" & "/" & If(liModoEdicao = 1, "Inclui", "Edita") & "/" & "Cód.: " & txCodPiram.Text)
                    End If

                End With

                ' The action row shares the detail's key and again picks insert or update from its
                ' own BuscaChave.
                With oPiramAcao
                    .CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
                    .CodPiramide = txCodPiram.Text
                    .NroControle = txNroControle.Text

                    ' An empty mask text is saved as "" instead of the formatted mask value.
                    If mskPrazo.Text <> "" Then
                        .Prazo = mskPrazo.FormattedText
                    Else
                        .Prazo = ""
                    End If
                    If mskExecucao.Text <> "" Then
                        .DataExec = mskExecucao.FormattedText
                    Else
                        .DataExec = ""
                    End If
                    ' Status is stored as the combo's ListIndex, where 0 is the default set in
                    ' Form_Load.
                    .Status = cbStatus.ListIndex

                    .Obs1 = Mid(txObs.Text, 1, 250)
                    .Obs2 = Mid(txObs.Text, 251, 250)

                    .CodPesResp = P_CodPessoaRespAcao

                    If .BuscaChave() Then

                        liModoEdicao = 2

                    Else

                        liModoEdicao = 1

                    End If

                    .Salva(liModoEdicao)

                    Dim lCodRetorno As Integer = oPiramAcao.Retorno

                End With

                'Habilitando a aba de plano de ação
                Me.SSTab2.TabEnabled(2) = True

                ' A status of 0 sends an e-mail about this pyramid code to the cadastro
                ' responsible.
                If cbStatus.ListIndex = 0 Then
                    CR77Email.CR_s77EnviaEmail((Me), P_CodPessoaRespCad, 0, 12, False, "", VB6SpecialMethods.ByVal6(txCodPiram.Text))
                End If

                If (MsgBox6("Deseja gerar um registro no Controle Único de Pendências para esse registro?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "")) = MsgBoxResult.Yes Then
                    ' The pending-control code is a new number, the company's highest plus one.
                    ' Its control number is that code's highest detail number plus one, which
                    ' falls back to 1 when SAU_CUP_DET has no rows for the code.
                    SEQUENCIAL_CUP = fProxNroCUP()
                    SEQUENCIAL_PIRAM = fProxNroControleCUP(SEQUENCIAL_CUP)

                    ' The pending-control header reuses the pyramid's name, branch, team and
                    ' lotação. Insert or update is chosen by BuscaChave, as for the pyramid
                    ' objects.
                    With oCadastroCUP
                        .CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
                        .CodCUP = SEQUENCIAL_CUP
                        .Nome = txNomePiram.Text
                        .NroFilial = iNroFilial
                        .CodTime = txCodTime.Text
                        .CodLotacao = txCodLotac.Text

                        If .BuscaChave() Then
                            liModoEdicao = 2
                        Else
                            liModoEdicao = 1
                        End If

                        .Salva(liModoEdicao)

                        Dim lCodRetorno As Integer = oCadastroCUP.Retorno

                    End With

                    ' The pending detail takes the emitter, date, deadline and responsible from
                    ' the pyramid screen. The pyramid description, split into 250-character
                    ' halves, becomes the action to carry out.
                    With oCUPDet
                        .CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
                        .CodCUP = SEQUENCIAL_CUP
                        .NroControle = SEQUENCIAL_PIRAM
                        .CodPesEmitente = P_CodPessoaEmit
                        .CodTipoPlano = 1
                        .CodOrigem = 1
                        .CodResp = 1
                        .Data = Me.mskData.FormattedText

                        If mskPrazo.Text <> "" Then
                            .PrazoExec = mskPrazo.FormattedText
                        Else
                            .PrazoExec = ""
                        End If

                        .CodPesResponsavel = P_CodPessoaRespCad

                        .AcaoRealizar1 = Mid(txDescricao.Text, 1, 250)
                        .AcaoRealizar2 = Mid(txDescricao.Text, 251, 250)

                        .justificativa = ""

                        If .BuscaChave() Then
                            liModoEdicao = 2
                        Else
                            liModoEdicao = 1
                        End If

                        .Salva(liModoEdicao)

                        ' The audit entry for the pending control also depends on Retorno being 0
                        ' and on the mode just chosen for this object.
                        If .Retorno = 0 Then
                            CR77Lib.oAudit.CR_Registra("Controle Único de Pendências" & "/" & If(liModoEdicao = 1, "Inclui", "Edita") & "/" & "Cód.: " & SEQUENCIAL_CUP)
                        End If

                    End With

                    ' The pending action row starts with status 0 and with empty conclusion and
                    ' observations.
                    With oCUPAcao
                        .CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
                        .CodCUP = SEQUENCIAL_CUP
                        .NroControle = SEQUENCIAL_PIRAM
                        .Conclusao = ""
                        .Status = 0
                        .Obs1 = ""
                        .Obs2 = ""

                        If .BuscaChave() Then
                            liModoEdicao = 2
                        Else
                            liModoEdicao = 1
                        End If

                        .Salva(liModoEdicao)
                        Dim lCodRetorno As Integer = oCUPAcao.Retorno

                    End With
                    ' The user is shown the generated pending-control code so it can be found
                    ' later.
                    MsgBox6("Controle Único de Pendência gerado: " & SEQUENCIAL_CUP, MsgBoxStyle.Information, "AVISO")
                End If

                ' Cancel is pressed after saving, so the screen is cleared and the grids reload
                ' with the saved data.
                Me.CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.TBBotao_CANCELA)

            Case "CANCELA"
                ' lfLoading stays True while the grids and fields are rebuilt and is released at
                ' the end. Form_Load raises the same flag while it fills the controls.
                lfLoading = True
                Me.SSTab2.Enabled = True
                Me.CRTBAR1.CR_SetBarra("1022201")
                ' Clearing sCodPiramide and setting liModoEdicao to 0 leaves no pyramid selected
                ' and no edit in progress.
                sCodPiramide = ""
                liModoEdicao = 0
                sMostraGridPiram()
                sLimpaTela()
                sLimpaTela2()
                sMostraGridSeq()
                sLimpaTelaCadAux()
                lfLoading = False

            Case "IMPRIME"
                ' Printing needs the print privilege and opens the print form without waiting for
                ' it.
                If Not CR77Lib.CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.PRIV_IMPRIME, 0) Then Exit Sub

                f77Piram_Imprime.Show()

        End Select


L7:
        ' Shared exit: the recordset is closed only if it exists and its state has the open bit
        ' set.
        If Not oDbRs Is Nothing AndAlso (oDbRs.State And ADODB.ObjectStateEnum.adStateOpen) <> 0 Then oDbRs.Close()
        Me.MousePointer = 0
        Exit Sub
L8:
        Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
        Resume L7
    End Sub
    Private Function fProxNroCUP() As Integer
        Dim lsSQL As String = ""
        Dim oDbRs As ADODB.Recordset
        On Error GoTo L1
        ' The function starts at 1 and only replaces that value after a successful read. When the
        ' company has no CUP rows, MAX gives NULL, converting it raises an error, and L1 resumes
        ' at L0 with 1 still returned.
        fProxNroCUP = 1

        ' The code comes from the highest stored code plus one for the company. For example,
        ' highest 41 gives 42.
        lsSQL = "SELECT MAX(codCUP) + 1 as Seq FROM SAU_CUP_CADASTRO "
        lsSQL = lsSQL & " WHERE CodEmpresa = '" & Replace(CR77LibLogin.HSIS.CodEmpresa, "'", "''") & "'"
        oDbRs = CR77LibLogin.HSIS.BDConexao.Execute(lsSQL, , 0)
        If oDbRs.EOF Then
            Exit Function
        End If
        fProxNroCUP = oDbRs.Fields("Seq").Value
L0:
        Exit Function
L1:
        Resume L0
    End Function
    Private Function fProxNroControleCUP(ByVal pCodCUP As Integer) As Integer
        Dim lsSQL As String = ""
        Dim oDbRs As ADODB.Recordset
        On Error GoTo L1
        ' Same fallback as fProxNroCUP: 1 is returned when the code has no detail rows or the read
        ' fails.
        fProxNroControleCUP = 1

        lsSQL = "SELECT MAX(NroControle) + 1 as Seq FROM SAU_CUP_DET "
        lsSQL = lsSQL & " WHERE CodEmpresa = '" & Replace(CR77LibLogin.HSIS.CodEmpresa, "'", "''") & "'"
        ' pCodCUP is an Integer, so it is concatenated without quotes.
        lsSQL = lsSQL & " AND CodCUP = " & pCodCUP
        oDbRs = CR77LibLogin.HSIS.BDConexao.Execute(lsSQL, , 0)
        If oDbRs.EOF Then
            Exit Function
        End If
        fProxNroControleCUP = oDbRs.Fields("Seq").Value

L0:
        Exit Function
L1:
        Resume L0
    End Function
    Private Sub Form_Load() Handles MyBase.Load
        Call CR77Lib.setaHelpContextID(Me)
        ' From here on, any error is skipped and loading continues with the next statement.
        On Error Resume Next

        'Aplica o ícone MDI ao Form
        Me.Icon = CR77LibView.FMDI.Icon

        'Posiciona o Form no container MDI
        Me.Left = (MDISaude.ScaleWidth / 2) - (Me.Width / 2)
        Me.Top = 0

        Me.CRTBAR1.CR_SetBarra("1022201")

        'ta 14952

        lsUsrPrivInd = (O_Priv.Brigada)

        ' Each data object below is created and given the same connection and BDClasse, so all
        ' saves and deletions in this form go through one connection.
        oCadastro = New o77PiramCad

        oCadastro.BDConexao = CR77LibLogin.HSIS.BDConexao
        oCadastro.BDClasse = CR77LibLogin.HSIS.BDClasse

        oPiramAcao = New o77PiramAcao

        oPiramAcao.BDConexao = CR77LibLogin.HSIS.BDConexao
        oPiramAcao.BDClasse = CR77LibLogin.HSIS.BDClasse

        oPiramClas = New o77PiramClas

        oPiramClas.BDConexao = CR77LibLogin.HSIS.BDConexao
        oPiramClas.BDClasse = CR77LibLogin.HSIS.BDClasse

        oPiramDet = New o77PiramDet

        oPiramDet.BDConexao = CR77LibLogin.HSIS.BDConexao
        oPiramDet.BDClasse = CR77LibLogin.HSIS.BDClasse

        oPiramLocal = New o77PiramLocal

        oPiramLocal.BDConexao = CR77LibLogin.HSIS.BDConexao
        oPiramLocal.BDClasse = CR77LibLogin.HSIS.BDClasse

        oPiramNatureza = New o77PiramNatureza

        oPiramNatureza.BDConexao = CR77LibLogin.HSIS.BDConexao
        oPiramNatureza.BDClasse = CR77LibLogin.HSIS.BDClasse

        oCadastroCUP = New o77CUPCad

        oCadastroCUP.BDConexao = CR77LibLogin.HSIS.BDConexao
        oCadastroCUP.BDClasse = CR77LibLogin.HSIS.BDClasse

        oCUPAcao = New o77CUPAcao

        oCUPAcao.BDConexao = CR77LibLogin.HSIS.BDConexao
        oCUPAcao.BDClasse = CR77LibLogin.HSIS.BDClasse

        oCUPDet = New o77CUPDet

        oCUPDet.BDConexao = CR77LibLogin.HSIS.BDConexao
        oCUPDet.BDClasse = CR77LibLogin.HSIS.BDClasse

        Report1 = New CRRelMgr80.CRGerenciadorRelatorios
        Call CR77LibRelats.CR_s77SetRPreviewDim(Report1, "Pirâmide de Segurança")

        '-- Carrega Tabs
        lfLoading = True
        Dim liForm As Short
        ' Steps the tab index from SSTab2.Tabs down to 0 so the form ends with tab 0 selected.
        For liForm = Me.SSTab2.Tabs To 0 Step -1
            Me.SSTab2.Tab = liForm
        Next liForm

        '--

        With grdPiramide
            .Cols = 2
            ' The row count depends on the grid height. For example, a height of 4600 gives 20
            ' rows, with row 0 holding the column headers.
            .Rows = (.Height / 230)
            .Row = 0
            .Col = 0
            .ColWidth(0) = 1000
            .FixedAlignment(0) = MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
            .Text = "Código"
            .Col = 1
            .ColWidth(1) = 3700
            .Text = "Descrição"
        End With

        With grdPiramideSeq
            .Cols = 2
            .Rows = (.Height / 230)
            .Row = 0
            .Col = 0
            .ColWidth(0) = 1000
            .FixedAlignment(0) = MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
            .Text = "Código"
            .Col = 1
            .ColWidth(1) = 3700
            .Text = "Natureza"
        End With

        ' -1 is the "no person chosen" marker that the SALVA branch checks.
        P_CodPessoaEmit = -1
        P_CodPessoaRespAcao = -1
        P_CodPessoaRespCad = -1

        ' The selection settings are set before the three person selectors are started. If any
        ' selector fails to start, loading stops before the combos and grid are filled.
        With CRLibMatric.MATRIC
            .Cadastro = CRSelMat80.crEnumTipoCadastro.crMTRIC_Cad_Saude
            .Pessoa = CRSelMat80.crEnumTipoPessoa.crMTRIC_Pessoa_Fisica
            .Situacao = CRSelMat80.crEnumUltimaSituacao.crMTRIC_Ultima_Todas
        End With

        If Not CRLibMatric.CR_fStartMATRIC(CRMATR1) Then
            Exit Sub
        End If
        If Not CRLibMatric.CR_fStartMATRIC(CRMATR2) Then
            Exit Sub
        End If
        If Not CRLibMatric.CR_fStartMATRIC(CRMATR3) Then
            Exit Sub
        End If

        'Carrega conteúdo dos ComboBox
        Call sPreencheCombos()

        ' After the branches are loaded, an empty item with ItemData 0 is appended. ListIndex -1
        ' then leaves nothing selected.
        Call CR77Lib.oModObj.CR_sCarregaFiliais(cbFilial, 2)
        cbFilial.AddItem("")
        cbFilial.ItemData(cbFilial.NewIndex) = 0
        cbFilial.ListIndex = -1

        cbClassificacao.ListIndex = -1
        cbLocal.ListIndex = -1
        cbNatureza.ListIndex = -1
        cbNatureza1.ListIndex = -1
        cbPrioridade.ListIndex = -1
        ' Every combo starts with no selection except status, which starts at item 0. That is the
        ' status that triggers the e-mail when saving.
        cbStatus.ListIndex = 0
        cbTurno.ListIndex = -1

        Call sMostraGridPiram()

        Me.SSTab2.TabEnabled(2) = False

        lfLoading = False

    End Sub
    Private Function fProxNroControle() As Integer
        Dim lsSQL As String = ""

        Dim oDbRs As ADODB.Recordset
        On Error GoTo L1
        ' Returns 1 unless a highest existing number is read. An empty result or a NULL MAX falls
        ' through to L1 and keeps that 1.
        fProxNroControle = 1

        lsSQL = "SELECT MAX(NroControle) + 1 as Seq FROM SAU_PIRAM_DET "
        lsSQL = lsSQL & " WHERE CodEmpresa = '" & Replace(CR77LibLogin.HSIS.CodEmpresa, "'", "''") & "'"
        ' The sequence is counted per company and per pyramid code taken from txCodPiram. SALVA
        ' checks that the code is filled before calling this.
        lsSQL = lsSQL & " AND CodPiramide = '" & Replace(txCodPiram.Text, "'", "''") & "'"

        oDbRs = CR77LibLogin.HSIS.BDConexao.Execute(lsSQL, , 0)

        If oDbRs.EOF Then
            Exit Function
        End If

        fProxNroControle = oDbRs.Fields("Seq").Value
L0:
        Exit Function
L1:
        Resume L0
    End Function

End Class
