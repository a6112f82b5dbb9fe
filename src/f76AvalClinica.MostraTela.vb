' Shows and edits a clinical evaluation for one person's medical exam: sMostraTela fills the
' header and measurement fields by operation mode, picklist events copy chosen codes and names
' into the fields, and tree node clicks open the editor for one evaluation question and load its
' stored answer. State is shared through form fields. sMostraTela holds lfLoading at -1 while it
' writes controls, and lfTbVz at -1 on a cleared screen. The Change handlers react only when both
' are 0 and lfModoEdicao is not 1, so only user typing marks the record as edited and enables Save
' and Cancel. The answer editor relies on sCodQuesito, sCodAvaliacao, iTipoQuestao, iTipoResposta
' and iRespCodigo, which a node click sets and the picklist save path reads later.
Partial Class f76AvalClinica
    Inherits VBLibrary.VB6Form

    ' Names this screen uses unqualified: toolbar buttons Salva/Cancela and their states, the edit privilege.
    Private Const crTBSGrava As Short = CRToolBar80.crEnumTBBotoes.CR_TB_SALVA
    Private Const crTBSCancela As Short = CRToolBar80.crEnumTBBotoes.CANCELA
    Private Const crTBSEnabled As Short = CRToolBar80.crEnumTBBotaoStatus.crTBHabilitado
    Private Const crTBSDisabled As Short = CRToolBar80.crEnumTBBotaoStatus.crTBDesabilitado
    Private Const crPriv_Alterar As Integer = CRSegMgr80.crEnumPrivilegios.Alterar

    ''' <summary>
    ''' pOper chooses the mode. 1 prefills a new record from the person's data and a previous exam,
    ''' then returns. 2 clears every field, disables Save and Cancel, then returns. 3 and 4 disable
    ''' the buttons and set mode 0, and 4 also hides cmdPLst(1). After 3, 4 or any other value, the
    ''' record is loaded through oSauAvl.MontaSet below the Select. pOper is passed ByRef but never
    ''' assigned here.
    ''' </summary>
    Private Sub sMostraTela(ByRef pOper As Short)
        ' CR_TrataErros decides the outcome. A result of 5 resumes at the statement after the
        ' failing one. Any other result resets lfLoading and the cursor and leaves the routine.
        On Error GoTo err_Comando
        Dim iIdadeCalculada As Short

        Dim sData As Object
        Dim sDataIdadeCalculada As Object

        Dim sDtNascim As Boolean
        Dim sCodLotacao As String = ""
        Dim sNomeLotacao As String = ""
        Dim sCodCargo As String = ""
        Dim iCodFuncao As Short
        Dim iEmpresa As Short
        Dim sNomeFuncao As String = ""
        Dim iResult As Short

        Me.MousePointer = vbHourglass
        Select Case pOper
            Case 1
                CRTBAR1.CR_SetBotao(crTBSGrava, crTBSEnabled)
                CRTBAR1.CR_SetBotao(crTBSCancela, crTBSEnabled)

                ' Mode 1 marks an insert. Setting lfLoading to -1 stops the Change handlers from
                ' treating the values written below as user edits.
                lfModoEdicao = 1
                lfLoading = -1
                lfloadingMsk(0) = -1

                ' The evaluation tab stays disabled while inserting. The load path enables it
                ' again and runs sCarregaFicha only when it finds the tab disabled.
                SSTab1.TabEnabled(1) = False

                ' sDtNascim is reused here as the Boolean result of each lookup. When it is True,
                ' the code and name held in the two string variables after the call are shown.
                ' Otherwise both fields are blanked.
                sDtNascim = CR77Lib.oModObj.CR_fGetLotacaoPessoa(O_SAU.P_expCodPessoa, CR77Lib.P_EmpLotac, sCodLotacao, sNomeLotacao)
                If sDtNascim = True Then
                    txCodLotacao.Text = sCodLotacao
                    lblNomeLotacao.Caption = sNomeLotacao
                Else
                    txCodLotacao.Text = ""
                    lblNomeLotacao.Caption = ""
                End If

                ' An empty cargo code blanks both cargo fields and skips the name lookup.
                sCodCargo = CR77Lib.oModObj.CR_f76GetCodCargoPessoa(O_SAU.P_expCodPessoa)
                If sCodCargo <> "" Then
                    txCodCargo.Text = sCodCargo
                    lblNomeCargo.Caption = CR77Lib.oModObj.CR_f76GetNomeCargo(CR77Lib.P_EmpCargo, sCodCargo)
                Else
                    txCodCargo.Text = ""
                    lblNomeCargo.Caption = ""
                End If

                ' The function lookup below takes the filial found here plus the lotacao and cargo
                ' codes from the lookups above, so those calls must run first.
                iEmpresa = CR77Lib.oModObj.CR_fGetFilialPessoa(O_SAU.P_expCodPessoa)

                sDtNascim = CR77Lib.CR_fGetFuncao(CR77LibLogin.HSIS.CodEmpresa, iEmpresa, sCodLotacao, sCodCargo, O_SAU.P_expCodPessoa, iCodFuncao, sNomeFuncao)
                If sDtNascim = True Then
                    txCodFuncao.Text = iCodFuncao
                    lblNomeFuncao.Caption = sNomeFuncao
                Else
                    txCodFuncao.Text = ""
                    lblNomeFuncao.Caption = ""
                End If

                txAltura.Text = ""
                txPeso.Text = ""

                ' Age is computed in whole years at the exam date. DateDiff6 with "yyyy" counts
                ' calendar-year boundaries crossed, so the value is reduced by one when this
                ' year's birthday falls after the exam date. Example: a person born in August with
                ' an exam in March, 24 calendar years later, gets 24 from DateDiff6. The
                ' anniversary then lands in August, after the exam, so the age becomes 23.
                sData = CR77Lib.oModObj.CR_fGetDtNascim(O_SAU.P_expCodPessoa)
                If VBLibrary.VB6Methods.IsDate6(sData) Then
                    iIdadeCalculada = VBLibrary.VB6VariantMethods.DateDiff6("yyyy", sData, O_SAU.P_expData, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)
                    sDataIdadeCalculada = VBLibrary.VB6VariantMethods.DateAdd6("yyyy", iIdadeCalculada, sData)
                    ' Both sides are formatted as yyyy/mm/dd so the string comparison follows date
                    ' order.
                    If VBLibrary.VB6Methods.Format6(sDataIdadeCalculada, "yyyy/mm/dd", 0, 0) > VBLibrary.VB6Methods.Format6(O_SAU.P_expData, "yyyy/mm/dd", 0, 0) Then
                        iIdadeCalculada = iIdadeCalculada - 1
                    End If
                    ' A birth date later than the exam date would give a negative age, so it is
                    ' shown as 0. A birth value that is not a date leaves the age at its initial
                    ' 0.
                    If iIdadeCalculada < 0 Then iIdadeCalculada = 0
                End If
                txIdade.Text = iIdadeCalculada
                txTArtA.Text = ""
                txTArtB.Text = ""
                txPulso.Text = ""
                txTemperatura.Text = ""
                txCodMedico.Text = ""
                lblNomeMedico.Caption = ""
                txCodFicha.Text = ""
                lblNomeFicha.Caption = ""
                txObservacao.Text = ""

                ' Measurements from the previous exam, P_expCodExame, prefill the form when
                ' BuscaDadosExame returns Retorno 0. Otherwise the blanks set above remain.
                With oSauAvl
                    .CodPessoa = O_SAU.P_expCodPessoa
                    .CodExameMedico = O_SAU.P_expCodExame
                    .BuscaDadosExame()
                    If .Retorno = 0 Then
                        txAltura.Text = .Altura
                        txPeso.Text = .Peso
                        txTArtA.Text = .TArtA
                        txTArtB.Text = .TArtB
                        txPulso.Text = .Pulso
                        txTemperatura.Text = .Temperatura
                        txCodMedico.Text = .CodMedico
                        txCodFicha.Text = .CodFicha
                        txObservacao.Text = .Observacao
                    End If
                End With

                ' Mode 1 ends here and never reaches the load path below.
                cmdPLst(0).SetFocus()        'Seta o foco para o codigo Lotacao
                Me.MousePointer = vbDefault
                Exit Sub

            Case 2
                ' lfTbVz at -1 keeps the Change handlers inert even after lfLoading returns to 0
                ' at the end of this branch.
                lfTbVz = -1
                lfLoading = -1
                lfloadingMsk(0) = -1

                txCodLotacao.Text = ""
                lblNomeLotacao.Caption = ""
                txCodCargo.Text = ""
                lblNomeCargo.Caption = ""
                txCodFuncao.Text = ""
                lblNomeFuncao.Caption = ""

                txAltura.Text = ""
                txPeso.Text = ""
                txIdade.Text = ""
                txTArtA.Text = ""
                txTArtB.Text = ""
                txPulso.Text = ""
                txTemperatura.Text = ""
                txCodMedico.Text = ""
                lblNomeMedico.Caption = ""
                txCodFicha.Text = ""
                lblNomeFicha.Caption = ""
                txObservacao.Text = ""

                CRTBAR1.CR_SetBotao(crTBSGrava, crTBSDisabled)
                CRTBAR1.CR_SetBotao(crTBSCancela, crTBSDisabled)

                lfModoEdicao = 0
                lfLoading = 0

                Me.MousePointer = vbDefault
                Exit Sub

            ' Case 4 does not change lfTbVz, so it keeps whatever value an earlier call left. Both
            ' case 4 and case 3 continue to the load path after End Select.
            Case 4
                CRTBAR1.CR_SetBotao(crTBSGrava, crTBSDisabled)
                CRTBAR1.CR_SetBotao(crTBSCancela, crTBSDisabled)

                cmdPLst(1).Visible = False
                lfModoEdicao = 0
            Case 3
                lfTbVz = 0
                'Desabilita o Botao Gravar/Cancelar
                CRTBAR1.CR_SetBotao(crTBSGrava, crTBSDisabled)
                CRTBAR1.CR_SetBotao(crTBSCancela, crTBSDisabled)
                lfModoEdicao = 0
        End Select

        ' Load path: each control write below is made with lfLoading at -1, so no Change event
        ' marks the record as edited.
        lfLoading = -1
        lfloadingMsk(0) = -1

        'Carrega pro Set os dados da pessoa
        With oSauAvl
            ' The record key is person, P_expCodStr1 and exam date. A nonzero Retorno means
            ' nothing was loaded, so the fields keep their current contents and the tab is left as
            ' it is.
            .CodPessoa = O_SAU.P_expCodPessoa
            .CodExameMedico = O_SAU.P_expCodStr1
            .DataExame = O_SAU.P_expData
            .TotalSet = False
            .MontaSet()

            If Not .Retorno = 0 Then
                lfLoading = 0
                Me.MousePointer = vbDefault
                Exit Sub
            End If

            ' Only codes come from the record. Each description is looked up again from its code.
            txCodLotacao.Text = .CodLotacao
            lblNomeLotacao.Caption = CR77Lib.oModObj.CR_fGetNomeLotacao(CR77Lib.P_EmpLotac, .CodLotacao)
            txCodCargo.Text = .CodCargo
            lblNomeCargo.Caption = CR77Lib.oModObj.CR_f76GetNomeCargo(CR77Lib.P_EmpCargo, .CodCargo)
            txCodFuncao.Text = .CodFuncao
            lblNomeFuncao.Caption = CR77Lib.oModObj.CR_fGetNomeFuncao(CR77LibLogin.HSIS.CodEmpresa, .CodFuncao)

            txAltura.Text = .Altura
            ' Weight and temperature are shown with two decimals and a group separator, so 72.5
            ' becomes 72.50.
            txPeso.Text = VBLibrary.VB6Methods.Format6(.Peso, "#,##0.00", 0, 0)
            txIdade.Text = .Idade
            txTArtA.Text = .TArtA
            txTArtB.Text = .TArtB
            txPulso.Text = .Pulso
            txTemperatura.Text = VBLibrary.VB6Methods.Format6(.Temperatura, "#,##0.00", 0, 0)
            txCodMedico.Text = .CodMedico
            lblNomeMedico.Caption = CR77Lib.oModObj.CR_fGetNomeMedico(CR77Lib.P_EmpExMed, .CodMedico)
            txCodFicha.Text = .CodFicha
            lblNomeFicha.Caption = CR77Lib.oModObj.CR_fGetNomeFichaAval(CR77Lib.P_EmpExMed, .CodFicha)
            txObservacao.Text = .Observacao

        End With

        ' Loading ends only after every field is written, so the Change events raised above are
        ' ignored.
        lfLoading = 0
        'Carrega a Arvore de Avaliacao
        If SSTab1.TabEnabled(1) = False Then
            SSTab1.TabEnabled(1) = True
            sCarregaFicha()
        End If

        Me.MousePointer = vbDefault
        Exit Sub

err_Comando:
        iResult = CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Exibição da Tela")
        If iResult = 5 Then Resume Next
        lfLoading = 0
        Me.MousePointer = vbDefault

    End Sub

    ''' <summary>
    ''' Indice tells which picklist returned, and Status False means nothing was chosen. Cases 0, 1,
    ''' 3 and 4 take the code from Retorno1 and the name from Retorno2, while function (case 2) uses
    ''' Retorno2 and Retorno3.
    ''' </summary>
    Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change
        If Status = False Then
            Me.MousePointer = vbDefault
            Exit Sub
        End If

        Select Case Indice
            Case 0
                txCodLotacao.Text = PL1.Retorno1
                lblNomeLotacao.Caption = PL1.Retorno2
            Case 1
                txCodCargo.Text = PL1.Retorno1
                lblNomeCargo.Caption = PL1.Retorno2
            Case 2
                txCodFuncao.Text = PL1.Retorno2
                lblNomeFuncao.Caption = PL1.Retorno3
            Case 3
                txCodMedico.Text = PL1.Retorno1
                lblNomeMedico.Caption = PL1.Retorno2
            Case 4
                ' Choosing a different ficha while one is already set asks for confirmation with
                ' message 604. A reply of 6 (Yes) runs ExcluiExt on this exam's record before the
                ' new ficha is shown. On any other reply the old ficha stays.
                If PL1.Retorno1 <> txCodFicha.Text And Trim(txCodFicha.Text) <> "" Then
                    If CR77Lib.oErr.CR_Msg(604, 292, "Exclusão") = 6 Then
                        Me.MousePointer = vbHourglass
                        With oSauAvl
                            .CodPessoa = O_SAU.P_expCodPessoa
                            .CodExameMedico = O_SAU.P_expCodStr1
                            .DataExame = O_SAU.P_expData
                            .ExcluiExt()
                        End With
                        Me.MousePointer = vbDefault

                        txCodFicha.Text = PL1.Retorno1
                        lblNomeFicha.Caption = PL1.Retorno2

                    End If
                Else
                    txCodFicha.Text = PL1.Retorno1
                    lblNomeFicha.Caption = PL1.Retorno2
                End If
            ' The chosen answer code goes into iRespCodigo and is saved immediately through
            ' cmdSalvaAvl_Click. That save relies on the question fields set by the last node
            ' click.
            Case 5
                txTituloColuna.Text = PL1.Retorno1
                lblTituloColuna.Caption = PL1.Retorno2
                iRespCodigo = PL1.Retorno3
                cmdSalvaAvl_Click()
        End Select

        Me.MousePointer = vbDefault

    End Sub

    ''' <summary>
    ''' Picklist errors go to the shared error handler with option 16. The cursor is reset because a
    ''' picklist may have left it as an hourglass.
    ''' </summary>
    Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError
        CR77Lib.oErr.CR_TrataErros(CodErro, Descricao, 16, "Picklist")
        Me.MousePointer = vbDefault
    End Sub

    ''' <summary>
    ''' Only nodes whose Tag starts with "&amp;" are questions. The tag is laid out as
    ''' &amp;quesito@avaliacao#tipoQuestao%tipoResposta^respCodigo. Example: "&amp;12@3#1%0^5" gives
    ''' sCodQuesito "12", sCodAvaliacao "3", iTipoQuestao 1, iTipoResposta 0 and iRespCodigo 5. On
    ''' Error Resume Next lets a malformed tag or empty text pass without raising.
    ''' </summary>
    Private Sub TWFuncao_NodeClick(ByVal Node As VBLibrary.VB6Node) Handles TWFuncao.NodeClick
        On Error Resume Next
        If Strings.Left(Node.Tag, 1) <> "&" Then Exit Sub

        Dim nJ As Short
        Dim J As Short

        If Strings.Left(Node.Tag, 1) = "&" Then
            nJ = InStr(2, Node.Tag, "@")
            sCodQuesito = Mid(Node.Tag, 2, nJ - 1 - 1)
            J = InStr(nJ + 1, Node.Tag, "#")
            sCodAvaliacao = Mid(Node.Tag, nJ + 1, J - 1 - nJ)

            nJ = J
            J = InStr(nJ + 1, Node.Tag, "%")
            iTipoQuestao = Mid(Node.Tag, nJ + 1, J - 1 - nJ)

            'iTipoResposta
            nJ = J
            J = InStr(nJ + 1, Node.Tag, "^")
            iTipoResposta = Mid(Node.Tag, nJ + 1, J - 1 - nJ)

            iRespCodigo = Mid(Node.Tag, J + 1)

            'tipo da resposta = CODIGO
            If iTipoResposta = 0 Then
                frRespCodigo.Visible = True        'ABILITA frame REFERENTE AO decodigo
                frRespTextoCurta.Visible = False
                frRespTextoLongo.Visible = False
                frRespInteiro.Visible = False
                frRespDecimal.Visible = False
                frRespData.Visible = False
                frRespCodigo.Caption = Strings.Left(Node.Text, InStr(Node.Text, ": ") - 1)
                cmdSalvaAvl.Left = 7020

                'tipo da resposta = TEXTO CURTO
            ElseIf iTipoResposta = 1 Then    'ABILITA frame REFERENTE AO TEXTO CURTO
                frRespCodigo.Visible = False
                frRespTextoCurta.Visible = True
                frRespTextoLongo.Visible = False
                frRespInteiro.Visible = False
                frRespDecimal.Visible = False
                frRespData.Visible = False
                frRespTextoCurta.Caption = Strings.Left(Node.Text, InStr(Node.Text, ": ") - 1)
                cmdSalvaAvl.Left = 7020

                'tipo da resposta = TEXTO LONGO
            ElseIf iTipoResposta = 2 Then    'ABILITA frame REFERENTE AO TEXTO LONGO
                frRespCodigo.Visible = False
                frRespTextoCurta.Visible = False
                frRespTextoLongo.Visible = True
                frRespInteiro.Visible = False
                frRespDecimal.Visible = False
                frRespData.Visible = False
                frRespTextoLongo.Caption = Strings.Left(Node.Text, InStr(Node.Text, ": ") - 1)
                cmdSalvaAvl.Left = 7020


                'tipo da resposta = INTEIRO
            ElseIf iTipoResposta = 3 Then    'ABILITA frame REFERENTE AO INTEIRO
                frRespCodigo.Visible = False
                frRespTextoCurta.Visible = False
                frRespTextoLongo.Visible = False
                frRespInteiro.Visible = True
                frRespDecimal.Visible = False
                frRespData.Visible = False
                frRespInteiro.Caption = Strings.Left(Node.Text, InStr(Node.Text, ": ") - 1)
                cmdSalvaAvl.Left = 5040

                'tipo da resposta = DECIMAL
            ElseIf iTipoResposta = 4 Then    'ABILITA frame REFERENTE AO DECIMAL
                frRespCodigo.Visible = False
                frRespTextoCurta.Visible = False
                frRespTextoLongo.Visible = False
                frRespInteiro.Visible = False
                frRespDecimal.Visible = True
                frRespData.Visible = False
                frRespDecimal.Caption = Strings.Left(Node.Text, InStr(Node.Text, ": ") - 1)
                cmdSalvaAvl.Left = 5040

                'tipo da resposta = DATA
            ElseIf iTipoResposta = 5 Then    'ABILITA frame REFERENTE A DATA
                frRespCodigo.Visible = False
                frRespTextoCurta.Visible = False
                frRespTextoLongo.Visible = False
                frRespInteiro.Visible = False
                frRespDecimal.Visible = False
                frRespData.Visible = True
                frRespData.Caption = Strings.Left(Node.Text, InStr(Node.Text, ": ") - 1)
                cmdSalvaAvl.Left = 5040
            End If

            ' The stored answer is loaded according to type. Type 0 reads the code's title from
            ' oTit and treats iRespCodigo 0 as no answer. Types 1, 3, 4 and 5 read from oSauAvlQs,
            ' and type 2 reads from oSauAvlQsC. When no record is found, the matching editor is
            ' blanked.
            If iTipoResposta = 0 Then            'CODIGO
                If iRespCodigo <> 0 Then
                    With oTit
                        .TipoQuestao = iTipoQuestao
                        .NroOrdem = iRespCodigo
                        .TotalSet = False
                        .MontaSet()
                        If .Retorno = 0 Then
                            txTituloColuna.Text = .TituloColuna
                            lblTituloColuna.Caption = .DenomColuna
                        Else
                            txTituloColuna.Text = ""
                            lblTituloColuna.Caption = ""
                        End If
                    End With
                Else
                    txTituloColuna.Text = ""
                    lblTituloColuna.Caption = ""
                End If
            ElseIf iTipoResposta = 1 Or iTipoResposta > 2 Then    'TEXTO CURTO, INTEIRO, DECIMAL E DATA
                With oSauAvlQs
                    .CodPessoa = O_SAU.P_expCodPessoa
                    .CodExameMedico = O_SAU.P_expCodStr1
                    .DataExame = O_SAU.P_expData
                    .CodGrupoAval = sCodAvaliacao
                    .CodQuesito = sCodQuesito
                    .TotalSet = False
                    .MontaSet()
                    If .Retorno = 0 Then
                        If iTipoResposta = 1 Then     'TEXTO CURTO
                            txRespTextoCurta.Text = .RespTextoCurta
                        ElseIf iTipoResposta = 3 Then    'INTEIRO
                            txRespInteiro.Text = .RespInteiro
                        ElseIf iTipoResposta = 4 Then    'DECIMAL
                            txRespDecimal.Text = VBLibrary.VB6Methods.Format6(.RespDecimal, "#,##0.00", 0, 0)
                        ElseIf iTipoResposta = 5 Then       'DATA
                            ' The date answer is shown as dd/mm/yyyy. When no answer exists, the
                            ' mask is cleared before the text is emptied.
                            txeRespData.Text = VBLibrary.VB6Methods.Format6(.RespData, "dd/mm/yyyy", 0, 0)
                        End If
                    Else
                        If iTipoResposta = 1 Then     'TEXTO CURTO
                            txRespTextoCurta.Text = ""
                        ElseIf iTipoResposta = 3 Then    'INTEIRO
                            txRespInteiro.Text = ""
                        ElseIf iTipoResposta = 4 Then    'DECIMAL
                            txRespDecimal.Text = ""
                        ElseIf iTipoResposta = 5 Then       'DATA
                            txeRespData.Mask = ""
                            txeRespData.Text = ""
                        End If
                    End If
                End With
            ElseIf iTipoResposta = 2 Then    'TEXTO LONGO
                With oSauAvlQsC
                    .CodPessoa = O_SAU.P_expCodPessoa
                    .CodExameMedico = O_SAU.P_expCodStr1
                    .DataExame = O_SAU.P_expData
                    .CodGrupoAval = sCodAvaliacao
                    .CodQuesito = sCodQuesito
                    .TotalSet = False
                    .MontaSet()
                    If .Retorno = 0 Then
                        txRespTextoLongo.Text = .RespTextoLongo
                    Else
                        txRespTextoLongo.Text = ""
                    End If
                End With
            End If

            ' Focus goes to the input for the question's type. For type 0 that is the picklist
            ' button, because the answer is chosen from a list.
            If iTipoResposta = 0 Then       'MOSTRA O PL DO DECODIGO CASO EXISTA
                cmdPLst(5).SetFocus()
            ElseIf iTipoResposta = 1 Then
                txRespTextoCurta.SetFocus()
            ElseIf iTipoResposta = 2 Then
                txRespTextoLongo.SetFocus()
            ElseIf iTipoResposta = 3 Then
                txRespInteiro.SetFocus()
            ElseIf iTipoResposta = 4 Then
                txRespDecimal.SetFocus()
            ElseIf iTipoResposta = 5 Then
                txeRespData.SetFocus()
            End If

            ' Saving an answer needs the Alterar privilege on individual medical exams. Without it
            ' the Save button stays visible but disabled.
            If CR77Lib.CR_f76ChecaUsrPriv(O_SAU.O_Priv.ExMedIndiv, crPriv_Alterar, 0) = False Then
                cmdSalvaAvl.Enabled = False
            Else
                cmdSalvaAvl.Enabled = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' A user edit counts only when no load is running (lfLoading 0) and the screen is not a
    ''' cleared one (lfTbVz 0). It then sets mode 2 and enables Save and Cancel. Insert mode 1
    ''' already has both buttons enabled and is left unchanged.
    ''' </summary>
    Private Sub txAltura_Change() Handles txAltura.Change
        If lfLoading = 0 And lfTbVz = 0 Then
            If lfModoEdicao <> 1 Then       '12/2002
                lfModoEdicao = 2
                CRTBAR1.CR_SetBotao(crTBSGrava, crTBSEnabled)
                CRTBAR1.CR_SetBotao(crTBSCancela, crTBSEnabled)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Cargo edits follow the same dirty-marking rule as height.
    ''' </summary>
    Private Sub txCodCargo_Change() Handles txCodCargo.Change
        If lfLoading = 0 And lfTbVz = 0 Then
            If lfModoEdicao <> 1 Then       '12/2002
                lfModoEdicao = 2
                CRTBAR1.CR_SetBotao(crTBSGrava, crTBSEnabled)
                CRTBAR1.CR_SetBotao(crTBSCancela, crTBSEnabled)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Ficha edits follow the same dirty-marking rule. A picklist ficha change therefore also
    ''' enables Save and Cancel when the screen is not loading.
    ''' </summary>
    Private Sub txCodFicha_Change() Handles txCodFicha.Change
        If lfLoading = 0 And lfTbVz = 0 Then
            If lfModoEdicao <> 1 Then       '12/2002
                lfModoEdicao = 2
                CRTBAR1.CR_SetBotao(crTBSGrava, crTBSEnabled)
                CRTBAR1.CR_SetBotao(crTBSCancela, crTBSEnabled)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Function edits follow the same rule. Picklist case 2 writes here, so a new choice marks the
    ''' record as edited.
    ''' </summary>
    Private Sub txCodFuncao_Change() Handles txCodFuncao.Change
        If lfLoading = 0 And lfTbVz = 0 Then
            If lfModoEdicao <> 1 Then       '12/2002
                lfModoEdicao = 2
                CRTBAR1.CR_SetBotao(crTBSGrava, crTBSEnabled)
                CRTBAR1.CR_SetBotao(crTBSCancela, crTBSEnabled)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Lotacao edits follow the same rule. sMostraTela writes this field only while lfLoading is
    ''' -1, so its own writes never count.
    ''' </summary>
    Private Sub txCodLotacao_Change() Handles txCodLotacao.Change
        If lfLoading = 0 And lfTbVz = 0 Then
            If lfModoEdicao <> 1 Then       '12/2002
                lfModoEdicao = 2
                CRTBAR1.CR_SetBotao(crTBSGrava, crTBSEnabled)
                CRTBAR1.CR_SetBotao(crTBSCancela, crTBSEnabled)
            End If
        End If
    End Sub

End Class
