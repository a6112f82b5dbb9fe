' Lets the user create or edit one history entry for a single protection equipment: registry date,
' operation, exit, operation and return dates, notes and the responsible person. The equipment's
' branch, lotação, code, type and record key come from the shared S_lcp variables. Form_Load fills
' the operation list for the equipment type and opens either a blank entry or the stored one
' through sMostraTela. The Change handlers move lfModoEdicao from 0 to 2 and enable Save and
' Cancel, while lfLoading keeps fills done from code from counting as edits. The responsible
' person is chosen by type, branch and matrícula, typed and confirmed with Enter or picked from
' PL1, and lCodPessoa carries the result into the save started from the toolbar.
Imports VB = Microsoft.VisualBasic
Friend Class f76MapaEpcHistoricoEdita
    Inherits VBLibrary.VB6Form
    '------------------------------------------------------------------------------------
    '   EVENTOS DO MAPA
    '------------------------------------------------------------------------------------
    Private oSauEpcHist As o76SauLotEpcHist
    ''' <summary>
    ''' Edit state passed to Salva: 0 while a stored entry is shown unchanged, 1 for a new entry
    ''' opened by sMostraTela(1), 2 once a field of an existing entry has changed. Save does nothing
    ''' at 0, and QueryUnload offers to save at any nonzero value.
    ''' </summary>
    Private lfModoEdicao As Short
    ''' <summary>
    ''' Checked together with lfLoading by every Change handler; a nonzero value stops them from
    ''' marking the form as edited. sMostraTela(3) resets it to 0.
    ''' </summary>
    Private lfTbVz As Short
    ''' <summary>
    ''' Nonzero while controls are filled from code, so the Change events those assignments raise
    ''' neither switch lfModoEdicao to 2 nor clear the collaborator name. Set to True, which a Short
    ''' holds as -1.
    ''' </summary>
    Private lfLoading As Short

    ''' <summary>
    ''' Type code of the responsible person: the text of the chosen cbTpPess entry before its first
    ''' hyphen, or, when an entry is loaded, the type of its stored responsible person.
    ''' </summary>
    Private sTipoPessoa As String = ""
    ''' <summary>
    ''' Matrícula grouping code handed to CR_fGetAgrupMatricula when a person type is chosen. It
    ''' filters both the picklist query and the matrícula lookups, so those depend on a type being
    ''' selected first.
    ''' </summary>
    Private sCodAgrupMatr As String = ""
    ''' <summary>
    ''' Person code of the responsible collaborator, written to CodResponsavel on save. 0 means
    ''' none; a change of type or branch, or a cancelled picklist, resets it to 0.
    ''' </summary>
    Private lCodPessoa As Integer

    '-------------------------------------------------------------------------------------
    Private Sub sMostraTela(ByVal pOper As Short)

        ' Fills the screen according to pOper. 1 clears every field for a new entry and returns
        ' early; 3, used after a save, disables Save and Cancel and resets the edit state before
        ' reloading; any other value, such as 0, only reloads. On error, execution resumes at the
        ' next statement when CR_TrataErros returns 5; otherwise the pointer is restored and the
        ' sub ends.
        On Error GoTo TrataErro

        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        Select Case pOper
            Case 1

                CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.tbSALVA, CRToolBar80.crEnumTBBotaoStatus.tbHABILITADO)
                CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.tbCANCELA, CRToolBar80.crEnumTBBotaoStatus.tbHABILITADO)

                lfModoEdicao = 1
                ' Left nonzero on purpose: Form_Load clears it after this call returns, so the
                ' clearing below is not taken as an edit.
                lfLoading = True

                txeDataRegistro.Text = ""

                ' Starts at the first operation of whichever list Form_Load built for this
                ' equipment type.
                cbOperacao.ListIndex = 0

                txeDataSaida.Text = ""
                txeDataOperacao.Text = ""
                txeDataRetorno.Text = ""

                txObserv.Text = ""
                txMatr.Text = ""
                lblNomeCol.Caption = ""
                lCodPessoa = 0

                txeDataRegistro.Enabled = True
                cbOperacao.Enabled = True

                txeDataRegistro.SetFocus()

                MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

                Exit Sub

            Case 3

                lfTbVz = 0

                CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.tbSALVA, CRToolBar80.crEnumTBBotaoStatus.DESABILITADO)
                CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.tbCANCELA, CRToolBar80.crEnumTBBotaoStatus.DESABILITADO)

                ' Back to view mode; Save now exits early until some field changes.
                lfModoEdicao = 0

        End Select

        ' Guards the Change events raised while stored values are copied in; it is cleared again
        ' at the end of the reload.
        lfLoading = True

        With oSauEpcHist

            .CodEmpresa = HSIS.CodEmpresa
            .NroFilial = S_lcpNroFilial
            .CodLotacao = S_lcpCodLotacao
            .CodEquipamento = S_lcpCodEquipamento
            ' Date and operation complete the key. After a save they hold the values just written,
            ' so the reload shows the saved entry.
            .DataRegistro = S_lcpDataRegistro
            .Operacao = S_lcpOperacao
            .TotalSet = False

            .MontaSet(P_EmpEquip)

            ' With a nonzero Retorno nothing is copied, and the controls keep their current
            ' contents.
            If .Retorno <> 0 Then

            Else

                txeDataRegistro.Text = .DataRegistro

                ' Operation codes fall into one group per equipment list: 1-3 for EXT, 4-6 for
                ' MANG and 7 for other types, so subtracting the group's first code gives the list
                ' position. Example: code 5 is the second MANG item, ListIndex 1.
                Select Case .Operacao
                    Case 1
                        cbOperacao.ListIndex = 0
                    Case 2
                        cbOperacao.ListIndex = 1
                    Case 3
                        cbOperacao.ListIndex = 2
                    Case 4
                        cbOperacao.ListIndex = 0
                    Case 5
                        cbOperacao.ListIndex = 1
                    Case 6
                        cbOperacao.ListIndex = 2
                    Case 7
                        cbOperacao.ListIndex = 0
                End Select

                txeDataSaida.Text = .DataSaida
                txeDataOperacao.Text = .DataOperacao
                txeDataRetorno.Text = .DataRetorno

                txObserv.Text = .Observacao

                Dim J, I As Short

                sTipoPessoa = oModObj.CR_fGetTipoPessoa(VBLibrary.VB6SpecialMethods.ByVal6(.CodResponsavel))

                ' An entry without a hyphen makes InStr return 0, and Left then raises an error
                ' for length -1, which goes to the error handler.
                For J = 0 To cbTpPess.ListCount - 1

                    I = InStr(cbTpPess.List(J), "-")

                    If VB.Left(cbTpPess.List(J), I - 1) = sTipoPessoa Then
                        cbTpPess.ListIndex = J
                        Exit For
                    End If

                Next J

                ' CR_fGetFilialPessoa returns -1 when it yields no branch; the branch combo then
                ' keeps its current selection.
                I = oModObj.CR_fGetFilialPessoa(.CodResponsavel)

                If I <> -1 Then

                    ' Entry 0 is "TODAS" (branches loaded with mode 0), which CType could not convert.
                    For J = 1 To cbFilialResp.ListCount - 1

                        If CType(cbFilialResp.List(J), Short) = I Then
                            cbFilialResp.ListIndex = J
                            Exit For
                        End If

                    Next J

                End If

                ' Name, matrícula and person code are filled only after both combos are
                ' positioned, because the combos' Click handlers clear these three values.
                lblNomeCol.Caption = oModObj.CR_fGetNomePessoa(.CodResponsavel)

                txMatr.Text = ""

                ' A responsible code of 0 leaves the matrícula box blank.
                If .CodResponsavel <> 0 Then
                    txMatr.Text = oModObj.CR_fGetMatrExterna(.CodResponsavel)
                End If

                lCodPessoa = .CodResponsavel

                ' An existing entry cannot change its date or operation; only a new entry can set
                ' them.
                txeDataRegistro.Enabled = False
                cbOperacao.Enabled = False

            End If

        End With

        lfLoading = False

        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

        Exit Sub

TrataErro:

        Dim V As Short

        V = oErr.CR_TrataErros(Err.Number, ErrorToString, 0, "Exibição da Tela")

        If V = 5 Then
            Resume Next
        End If

        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
    End Sub

    ''' <summary>
    ''' A different branch invalidates the chosen collaborator, so matrícula, name and person code
    ''' are cleared and must be entered again.
    ''' </summary>
    Private Sub cbFilialResp_Click() Handles cbFilialResp.Click
        '------------------------------------------------------------------------------------
        txMatr.Text = ""
        lblNomeCol.Caption = ""
        lCodPessoa = 0
    End Sub

    Private Sub cbTpPess_Click() Handles cbTpPess.Click
        '------------------------------------------------------------------------------------
        Dim sTmp As String
        Dim I As Short

        ' The type code is the selected text to the left of its first hyphen; it is used to fetch
        ' the grouping code for matrícula lookups, and the chosen collaborator is cleared.
        sTmp = cbTpPess.Text
        I = InStr(sTmp, "-")
        sTipoPessoa = VB.Left(sTmp, I - 1)

        I = oFAD.CR_fGetAgrupMatricula(sTipoPessoa, sCodAgrupMatr)

        txMatr.Text = ""
        lblNomeCol.Caption = ""
        lCodPessoa = 0

    End Sub

    ''' <summary>
    ''' Opens PL1 for index 0. It lists the external matrículas of the company, the selected branch
    ''' and the current grouping code, leaving out candidates and rows whose last situation is '3'.
    ''' </summary>
    Private Sub cmdPLst_Click(ByRef Index As Short)
        '------------------------------------------------------------------------------------
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        With PL1

            .DBClasse = HSIS.BDClasse
            .DBConexao = HSIS.BDConexao

            .Indice = Index

            Select Case Index
                Case 0
                    .Tipo = CRPLst80.crEnumTipoPickList.PL_SEL2PASSOS
                    .Titulo = "Matrículas"
                    ' Val reads the leading number of the branch text, so the 'TODAS' entry gives
                    ' branch 0. Single quotes in the company and grouping codes are doubled so the
                    ' SQL literals stay closed. The hourglass set here is reset by PL1_Change or
                    ' PL1_TrapError.
                    .Sql = "MATRICULA_EXTERNA WHERE mteCodEmpresa = '" & Replace(HSIS.CodEmpresa, "'", "''") & "' and mteNroFilial = " & Val(cbFilialResp.Text) & " and mteCodAgrupMatr = '" & Replace(sCodAgrupMatr, "'", "''") & "' and mteCandidato =0 AND mteUltSituacao<>'3'"
                    .SqlOrdCod = "ORDER BY mteNroMatrExterno ASC"
                    .SqlOrdAlfa = "ORDER BY mteNomeExtenso ASC"
            End Select

            .Ativa()

        End With

    End Sub

    ''' <summary>
    ''' Dispatches toolbar buttons by key; INCLUI, EXCLUI and IMPRIME do nothing. A runtime error is
    ''' shown through CR_ExibeErros, and control resumes at Fim to restore the pointer.
    ''' </summary>
    Private Sub CRTBAR1_Clicado(ByVal Button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        '-------------------------------------------------------------------------------------
        On Error GoTo TrataErro

        Select Case Button.Key

            Case Is = "SAI"

                VBLibrary.VB6Methods.Unload6(Me)

                Exit Sub

                '------------------------------------------------------------------------------------
            Case Is = "INCLUI"

            Case Is = "SALVA"

                ' Save needs update privilege on MapaEpc and an edit state other than 0; otherwise
                ' the click is ignored.
                If Not CR_f76ChecaUsrPriv(O_Priv.MapaEpc, _
                                          CRSegMgr80.crEnumPrivilegios.ACESSO_UPDATE, _
                                          False) Then
                    Exit Sub
                ElseIf lfModoEdicao = 0 Then
                    Exit Sub

                End If

                ' Only the registry date is mandatory; the other three dates are stored as empty
                ' strings when they are not valid dates.
                If Not VBLibrary.VB6Methods.IsDate6(txeDataRegistro.FormattedText) Then

                    oErr.CR_Msg(22, 64, "Crítica")
                    txeDataRegistro.SetFocus()

                    Exit Sub

                End If

                MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

                With oSauEpcHist

                    .CodEmpresa = HSIS.CodEmpresa
                    .NroFilial = S_lcpNroFilial
                    .CodLotacao = S_lcpCodLotacao
                    .CodEquipamento = S_lcpCodEquipamento
                    .DataRegistro = txeDataRegistro.FormattedText
                    ' The shared key variables are updated before saving, so the audit text and
                    ' sMostraTela(3) refer to the entry just saved.
                    S_lcpDataRegistro = txeDataRegistro.FormattedText

                    ' Reverses the load mapping: list position plus 1 for EXT, plus 4 for MANG and
                    ' plus 7 for other types. Example: for MANG, 'Inspeção' at position 2 is saved
                    ' as operation 6.
                    If S_lcpTipoEquipamento = "EXT" Then
                        .Operacao = cbOperacao.ListIndex + 1
                    ElseIf S_lcpTipoEquipamento = "MANG" Then
                        .Operacao = cbOperacao.ListIndex + 4
                    Else
                        .Operacao = cbOperacao.ListIndex + 7
                    End If
                    S_lcpOperacao = .Operacao

                    If VBLibrary.VB6Methods.IsDate6(txeDataSaida.FormattedText) Then
                        .DataSaida = txeDataSaida.FormattedText
                    Else
                        .DataSaida = ""
                    End If


                    If VBLibrary.VB6Methods.IsDate6(txeDataOperacao.FormattedText) Then
                        .DataOperacao = txeDataOperacao.FormattedText
                    Else
                        .DataOperacao = ""
                    End If


                    If VBLibrary.VB6Methods.IsDate6(txeDataRetorno.FormattedText) Then
                        .DataRetorno = txeDataRetorno.FormattedText
                    Else
                        .DataRetorno = ""
                    End If

                    .Observacao = txObserv.Text
                    .CodResponsavel = lCodPessoa

                    .BuscaChave()

                    ' Salva receives lfModoEdicao, which is 1 or 2 here because state 0 returned
                    ' earlier.
                    .Salva(lfModoEdicao)

                    ' Only a successful save is audited and reloads the screen, which returns it
                    ' to view mode. On failure the form stays in edit mode with the user's input.
                    If .Retorno = 0 Then
                        oAudit.CR_Registra("Equip.Proteção Coletiva/Histórico/Manutenção/Filial: " & S_lcpNroFilial & " Lotação: " & S_lcpCodLotacao & " Equip.: " & S_lcpCodEquipamento & " Registro: " & S_lcpDataRegistro & " Operação: " & S_lcpOperacao)
                        sMostraTela(3)
                    End If

                End With

                '------------------------------------------------------------------------------------
            Case Is = "EXCLUI"

                '------------------------------------------------------------------------------------
            Case Is = "CANCELA"

                ' Cancelling a new entry closes the form, and the state is reset first so
                ' QueryUnload does not ask about saving. Cancelling changes to an existing entry
                ' reloads the stored values instead.
                If lfModoEdicao = 1 Then
                    lfModoEdicao = 0
                    VBLibrary.VB6Methods.Unload6(Me)
                    Exit Sub
                Else
                    CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.tbSALVA, CRToolBar80.crEnumTBBotaoStatus.DESABILITADO)
                    CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.tbCANCELA, CRToolBar80.crEnumTBBotaoStatus.DESABILITADO)
                    sMostraTela(0)
                    lfModoEdicao = 0
                End If

                '------------------------------------------------------------------------------------
            Case Is = "IMPRIME"
        End Select

Fim:
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

        Exit Sub

TrataErro:
        Dim V As Short
        V = oErr.CR_ExibeErros(Err.Number, Err.Description, 16 + 0, "Operação", 0)
        Resume Fim
    End Sub

    ''' <summary>
    ''' Sets the status bar from the shared key, loads branches and person types, creates the
    ''' history object on the application's connection, and builds the operation list before showing
    ''' the entry. S_lcpModoAbre 0 opens a blank new entry; any other value opens the stored one.
    ''' Any error during setup is reported and the form is unloaded.
    ''' </summary>
    Private Sub Form_Load() Handles MyBase.Load
        '------------------------------------------------------------------------------------
        CR77Lib.setaHelpContextID(Me)

        Me.Icon = FMDI.Icon
        On Error GoTo TrataErro

        '------------------------------------------------------------------------------------
        CR77LibView.CR_s76CenterForm(Me)

        CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)

        CRTBAR1.CR_SetBarra("0002200")

        ' Branch 0 shows 'Geral'; other branches are padded to four digits, so 7 becomes '0007'.
        stBar.Panels.Item(1).Text = "Filial: " & If(S_lcpNroFilial = 0, "Geral", VBLibrary.VB6Methods.Format6(S_lcpNroFilial, "0000", 0, 0))
        stBar.Panels.Item(2).Text = "Lotação: " & S_lcpCodLotacao
        stBar.Panels.Item(3).Text = "Equip.: " & S_lcpCodEquipamento
        stBar.Panels.Item(4).Text = S_lcpDenomEquip

        lblNomeCol.Caption = ""

        oModObj.CR_sCarregaFiliais(cbFilialResp, 0)

        oModObj.CR_sCarregaTpPess(cbTpPess, 2)

        oSauEpcHist = New o76SauLotEpcHist

        With oSauEpcHist
            .BDClasse = HSIS.BDClasse
            .BDConexao = HSIS.BDConexao
        End With


        ' The order of these items must match the offsets 1, 4 and 7 used when saving and the
        ' reverse mapping in sMostraTela.
        If S_lcpTipoEquipamento = "EXT" Then

            cbOperacao.AddItem("Teste Hidrostático")
            cbOperacao.AddItem("Inspeção")
            cbOperacao.AddItem("Carga")

        ElseIf S_lcpTipoEquipamento = "MANG" Then

            cbOperacao.AddItem("Teste Hidrostático")
            cbOperacao.AddItem("Empatação")
            cbOperacao.AddItem("Inspeção")

        Else

            cbOperacao.AddItem("Validade")

        End If

        lfLoading = True

        If S_lcpModoAbre = 0 Then
            sMostraTela(1)
        Else
            sMostraTela(0)
        End If

        '------------------------------------------------------------------------------------
        lfLoading = 0
        Exit Sub

        '------------------------------------------------------------------------------------
TrataErro:
        oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Abertura")
        VBLibrary.VB6Methods.Unload6(Me)
    End Sub

    ''' <summary>
    ''' When there are pending changes or a new entry, Yes runs Save through the toolbar and cancels
    ''' this close, so the form stays open. After a successful save the state is 0, and a later
    ''' close passes without asking. No lets the form close and discards the changes.
    ''' </summary>
    Private Sub Form_QueryUnload(ByRef Cancel As Short, ByRef UnloadMode As Short) Handles MyBase.QueryUnload
        If lfModoEdicao <> 0 Then
            If VBLibrary.VB6Methods.MsgBox6("Salva os dados?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Aviso") = MsgBoxResult.Yes Then
                '    Necessario salvar pois qdo entra no evento "Unload", a variavel do
                '    Banco ja esta liberada...
                Call CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.tbSALVA)
                Cancel = True
            End If
        End If
    End Sub

    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        On Error Resume Next

        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
    End Sub

    ''' <summary>
    ''' Status True means a row was chosen: Retorno1 fills the matrícula and Retorno2 the name, and
    ''' then the person code is looked up. The matrícula must be set first, because txMatr_Change
    ''' clears the name that is assigned right after it. Status False clears the collaborator.
    ''' </summary>
    Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change
        '------------------------------------------------------------------------------------
        If Status Then

            Select Case Indice
                Case 0
                    txMatr.Text = CType(PL1.Retorno1, Object)
                    lblNomeCol.Caption = CType(PL1.Retorno2, Object)

                    ' Branch 0 is passed when P_InsNumMatr is 1, otherwise the selected branch;
                    ' txMatr_KeyPress makes the same call.
                    lCodPessoa = oModObj.CR_fGetMatrOuPessoa(HSIS.CodEmpresa, _
                                                             If(P_InsNumMatr = 1, 0, Val(cbFilialResp.Text)), _
                                                             sCodAgrupMatr, 0, _
                                                             CLng(txMatr.Text), 3, 2)
            End Select

            MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

        Else

            txMatr.Text = ""
            lblNomeCol.Caption = ""
            lCodPessoa = 0

            MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

        End If
    End Sub

    ''' <summary>
    ''' Picklist errors are reported, and the pointer set in cmdPLst_Click is restored.
    ''' </summary>
    Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError
        '------------------------------------------------------------------------------------
        oErr.CR_TrataErros(CodErro, Descricao, 16, "Picklist")

        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
    End Sub

    ''' <summary>
    ''' From view mode (0) the first change moves to state 2 and enables Save and Cancel; in
    ''' new-entry mode (1) the state stays 1.
    ''' </summary>
    Private Sub txeDataOperacao_Change() Handles txeDataOperacao.Change
        '------------------------------------------------------------------------------------
        If lfLoading Or lfTbVz Then Exit Sub

        'espertando-se a mudanca de estado.
        If lfModoEdicao = 1 Then
            Exit Sub
        Else
            lfModoEdicao = 2
        End If

        CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.tbSALVA, CRToolBar80.crEnumTBBotaoStatus.tbHABILITADO)
        CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.tbCANCELA, CRToolBar80.crEnumTBBotaoStatus.tbHABILITADO)
    End Sub

    ''' <summary>
    ''' Same transition as txeDataOperacao_Change, for the return date.
    ''' </summary>
    Private Sub txeDataRetorno_Change() Handles txeDataRetorno.Change
        '------------------------------------------------------------------------------------
        If lfLoading Or lfTbVz Then Exit Sub

        'espertando-se a mudanca de estado.
        If lfModoEdicao = 1 Then
            Exit Sub
        Else
            lfModoEdicao = 2
        End If

        CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.tbSALVA, CRToolBar80.crEnumTBBotaoStatus.tbHABILITADO)
        CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.tbCANCELA, CRToolBar80.crEnumTBBotaoStatus.tbHABILITADO)
    End Sub

    ''' <summary>
    ''' Same transition as txeDataOperacao_Change, for the exit date.
    ''' </summary>
    Private Sub txeDataSaida_Change() Handles txeDataSaida.Change
        '------------------------------------------------------------------------------------
        If lfLoading Or lfTbVz Then Exit Sub

        'espertando-se a mudanca de estado.
        If lfModoEdicao = 1 Then
            Exit Sub
        Else
            lfModoEdicao = 2
        End If

        CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.tbSALVA, CRToolBar80.crEnumTBBotaoStatus.tbHABILITADO)
        CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.tbCANCELA, CRToolBar80.crEnumTBBotaoStatus.tbHABILITADO)
    End Sub

    ''' <summary>
    ''' Follows the same transition as the date handlers, but always clears the name. A typed
    ''' matrícula therefore shows no name until Enter or the picklist resolves it.
    ''' </summary>
    Private Sub txMatr_Change() Handles txMatr.Change
        '------------------------------------------------------------------------------------
        If lfLoading Or lfTbVz Then Exit Sub

        'espertando-se a mudanca de estado.
        If lfModoEdicao = 1 Then
        Else
            lfModoEdicao = 2

            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.tbSALVA, CRToolBar80.crEnumTBBotaoStatus.tbHABILITADO)
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.tbCANCELA, CRToolBar80.crEnumTBBotaoStatus.tbHABILITADO)
        End If

        lblNomeCol.Caption = ""

    End Sub

    ''' <summary>
    ''' Only Enter triggers validation. A non-numeric matrícula, or a lookup that returns a negative
    ''' code, shows message 128 and keeps focus in the box; otherwise the name of the found person
    ''' is displayed.
    ''' </summary>
    Private Sub txMatr_KeyPress(ByRef KeyAscii As Short) Handles txMatr.KeyPress
        '------------------------------------------------------------------------------------
        If KeyAscii <> 13 Then
            Exit Sub
        End If

        If Not IsNumeric(txMatr.Text) Then
            oErr.CR_Msg(128, 16, "Matrícula")
            txMatr.SetFocus()
            Exit Sub
        End If

        lCodPessoa = oModObj.CR_fGetMatrOuPessoa(HSIS.CodEmpresa, _
                                              If(P_InsNumMatr = 1, 0, Val(cbFilialResp.Text)), _
                                              sCodAgrupMatr, 0, _
                                              CLng(txMatr.Text), 3, 2)

        If lCodPessoa < 0 Then

            oErr.CR_Msg(128, 16, "Matrícula")

            txMatr.SetFocus()

            Exit Sub

        End If

        lblNomeCol.Caption = oModObj.CR_fGetNomePessoa(lCodPessoa)
    End Sub

    ''' <summary>
    ''' Same transition as the date handlers, for the notes field.
    ''' </summary>
    Private Sub txObserv_Change() Handles txObserv.Change
        '------------------------------------------------------------------------------------
        If lfLoading Or lfTbVz Then Exit Sub

        'espertando-se a mudanca de estado.
        If lfModoEdicao = 1 Then
            Exit Sub
        Else
            lfModoEdicao = 2
        End If

        CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.tbSALVA, CRToolBar80.crEnumTBBotaoStatus.tbHABILITADO)
        CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.tbCANCELA, CRToolBar80.crEnumTBBotaoStatus.tbHABILITADO)
    End Sub

End Class
