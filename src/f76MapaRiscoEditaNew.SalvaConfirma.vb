' Edits one risk-map record (branch, department, position, risk group, risk and registration date)
' and the equipment list shown under it. sSalva checks the typed key, can build a list of
' department/position pairs from the record's exposure group (GHE), and writes every pair inside
' one transaction before the description propagation and the eSocial event marks run. cmdConfirma
' and cmdConfirmaGeral copy one record, or every record of the department and position, together
' with its equipment and exam rows, to a new position and date. cmdExclui removes the selected
' equipment row from the same pairs. All of them share the S_map* key fields, and sMostraGrid
' reads those fields again after each change.
Imports VBLibrary.MSFlexGridLib
Imports VBLibrary.VB6ArrayMethods
Imports VBLibrary.VB6Methods

Partial Class f76MapaRiscoEditaNew
    Inherits VBLibrary.VB6Form

    ' Names this screen uses unqualified: toolbar buttons Edita/Exclui, the disabled state, the delete privilege.
    Private Const CRBOTAO_Edita As Short = CRToolBar80.crEnumTBBotoes.EDITA
    Private Const CRBOTAO_Exclui As Short = CRToolBar80.crEnumTBBotoes.EXCLUI
    Private Const CRESTADO_Inabilitado As Short = CRToolBar80.crEnumTBBotaoStatus.crTBDesabilitado
    Private Const CRPriv_Exclui As Integer = CRSegMgr80.crEnumPrivilegios.Excluir
    ''' <summary>
    ''' Writes the caption of each of the 11 columns into row 0, so it has to run after
    ''' grEquip.Clear(), which also blanks the header.
    ''' </summary>
    Private Sub sMontaCabec()
        grEquip.Row = 0

        grEquip.col = 0
        grEquip.Text = "Código"

        grEquip.col = 1
        grEquip.Text = "Denominação"

        grEquip.col = 2
        grEquip.Text = "Tipo Equip."

        grEquip.col = 3
        grEquip.Text = "Número CA"

        grEquip.col = 4
        grEquip.Text = "Med.Prot."

        grEquip.col = 5
        grEquip.Text = "Cond.Func."

        grEquip.col = 6
        grEquip.Text = "Prz.Validade"

        grEquip.col = 7
        grEquip.Text = "Per.Troca"

        grEquip.col = 8
        grEquip.Text = "Higienização"

        grEquip.col = 9
        grEquip.Text = "Uso Ininter."

        grEquip.col = 10
        grEquip.Text = "Eficaz"

    End Sub

    ''' <summary>
    ''' Fills grEquip from the equipment rows stored under the S_map* key. cmdExclui calls it while
    ''' it walks the group pairs, so the grid can show another pair's rows until the key fields are
    ''' put back.
    ''' </summary>
    Private Sub sMostraGrid()
        On Error GoTo TrataErro

        MousePointer = vbHourglass

        ' Clear blanks the cell text but leaves the row count as it was, so rows from an earlier,
        ' longer list stay as empty lines.
        grEquip.Clear()
        Call sMontaCabec()

        Dim iRow, iCol As Short
        ' oEquip is loaded with the full key of the record on screen, and MontaSet then opens
        ' every equipment row stored under that key.
        With oEquip
            .CodEmpresa = HSIS.CodEmpresa
            .NroFilial = S_mapNroFilial
            .CodLotacao = S_mapCodLotacao
            .CodCargo = S_mapCodCargo
            .CodGrupoRisco = S_mapCodGrupoRisco
            .CodRisco = S_mapCodRisco
            .DataRegistro = S_mapDtRegistro
            .TotalSet = True
            Call .MontaSet()
            ' A nonzero Retorno means no row was found, and only the header is shown.
            If .Retorno Then
                MousePointer = vbDefault
                Exit Sub
            End If

        End With

        ' Data starts at row 1, because row 0 holds the captions.
        iRow = 1
        Do
            grEquip.Row = iRow

            grEquip.col = 0
            grEquip.CellAlignment = AlignmentSettings.flexAlignCenterBottom
            grEquip.Text = oEquip.codEquipamento

            grEquip.col = 1
            grEquip.CellAlignment = AlignmentSettings.flexAlignLeftBottom
            grEquip.Text = oEquip.Denominacao

            grEquip.col = 2
            grEquip.CellAlignment = AlignmentSettings.flexAlignCenterBottom
            grEquip.Text = oEquip.TipoEquipamento

            grEquip.col = 3
            grEquip.CellAlignment = AlignmentSettings.flexAlignCenterBottom
            grEquip.Text = oEquip.NroCaEpi

            grEquip.col = 4
            grEquip.CellAlignment = AlignmentSettings.flexAlignCenterBottom
            ' The flags map as 1 gives "S", 0 gives blank, and any other value gives "N", since
            ' the IIf answer is overwritten only when the value is 0.
            grEquip.Text = IIf(oEquip.ESReqEPIMedProtecao = 1, "S", "N")
            If oEquip.ESReqEPIMedProtecao = 0 Then grEquip.Text = ""

            grEquip.col = 5
            grEquip.CellAlignment = AlignmentSettings.flexAlignCenterBottom
            grEquip.Text = IIf(oEquip.ESReqEPICodFuncionamento = 1, "S", "N")
            If oEquip.ESReqEPICodFuncionamento = 0 Then grEquip.Text = ""

            grEquip.col = 6
            grEquip.CellAlignment = AlignmentSettings.flexAlignCenterBottom
            grEquip.Text = IIf(oEquip.ESReqEPIPrazoValidade = 1, "S", "N")
            If oEquip.ESReqEPIPrazoValidade = 0 Then grEquip.Text = ""

            grEquip.col = 7
            grEquip.CellAlignment = AlignmentSettings.flexAlignCenterBottom
            grEquip.Text = IIf(oEquip.ESReqEPIPeriodoTroca = 1, "S", "N")
            If oEquip.ESReqEPIPeriodoTroca = 0 Then grEquip.Text = ""

            grEquip.col = 8
            grEquip.CellAlignment = AlignmentSettings.flexAlignCenterBottom
            grEquip.Text = IIf(oEquip.ESReqEPIHigienizacao = 1, "S", "N")
            If oEquip.ESReqEPIHigienizacao = 0 Then grEquip.Text = ""

            grEquip.col = 9
            grEquip.CellAlignment = AlignmentSettings.flexAlignCenterBottom
            grEquip.Text = IIf(oEquip.ESReqEPIUsoIninterrupto = 1, "S", "N")
            If oEquip.ESReqEPIUsoIninterrupto = 0 Then grEquip.Text = ""

            grEquip.col = 10
            grEquip.CellAlignment = AlignmentSettings.flexAlignCenterBottom

            ' The effectiveness code maps differently from the columns before it: 1 gives "S", 2
            ' gives "N", and anything else is left blank.
            If oEquip.ESEficaciaEpiEpc = 1 Then
                grEquip.Text = "S"
            ElseIf oEquip.ESEficaciaEpiEpc = 2 Then
                grEquip.Text = "N"
            Else
                grEquip.Text = ""
            End If

            iRow += 1
            ' The grid always keeps one spare row past the last filled one. With Rows = 2, filling
            ' row 1 makes iRow 2, which is greater than 1, so Rows becomes 3.
            If iRow > grEquip.Rows - 1 Then grEquip.Rows = iRow + 1

            ' The loop ends when LeProximo returns a nonzero Retorno, which means the last row of
            ' the set has been written.
            With oEquip
                Call .LeProximo()
                If .Retorno Then
                    Exit Do
                End If
            End With
        Loop

        MousePointer = vbDefault
        Exit Sub
TrataErro:
        ' When the shared handler returns 5, execution resumes after the failing statement. Any
        ' other answer stops the fill and only resets the pointer.
        iCol = oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Exibição da Tela")

        If iCol = 5 Then Resume Next

        MousePointer = vbDefault
    End Sub

    ''' <summary>
    ''' Called by every field handler. The first change to an existing record switches it to edit
    ''' mode 2, disables the Edita and Exclui buttons, and clears and locks the copy-to-new-position
    ''' frame.
    ''' </summary>
    Private Sub sSetEdicao()
        ' Changes made while the form loads, or while lfTbVz is set, do not count as edits.
        If lfLoading Or lfTbVz Then Exit Sub
        ' In mode 1 (new record) the screen is already being edited, so none of this is done.
        If lfModoEdicao <> 1 Then
            lfModoEdicao = 2
            Call CRTBAR1.CR_SetBotao(CRBOTAO_Edita, CRESTADO_Inabilitado)
            Call CRTBAR1.CR_SetBotao(CRBOTAO_Exclui, CRESTADO_Inabilitado)
            txCodCargoNovo.Text = ""
            lblNomeCargoNovo.Caption = ""
            cmdConfirma.Enabled = False
            cmdConfirmaGeral.Enabled = False
            frCargoNovo.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Saves the risk record on screen: mode 1 inserts it under the key typed, mode 2 updates it.
    ''' When an edited record belongs to a GHE, the user may spread the save to the other
    ''' departments/positions of the group, as the equipment inclusion does. Changed descriptions and
    ''' environment name then go to the sibling records, and a new record is notified by e-mail.
    ''' </summary>
    Private Sub sSalva()
        Dim i, j, n As Short
        Dim iEpc, iEpi As Short
        Dim bTrans As Boolean
        ' GerProtecaoEpiEpc by EPC (0 none, 1 effective, 2 not due) * 3 + EPI (same), the codes
        ' sMostraTela reads back.
        Dim vtEpiEpc() As Short = {0, 3, 6, 2, 1, 8, 4, 7, 5}

        ' Mode 0 means nothing was changed, so there is nothing to save.
        If lfModoEdicao = 0 Then Exit Sub
        ' The insert privilege is checked in both modes, including updates.
        If Not CR_f76ChecaUsrPriv(O_SAU.O_Priv.MapRisco, CRSegMgr80.crEnumPrivilegios.Incluir, 0) Then Exit Sub

        On Error GoTo TrataErro

        ' Only a new record takes its key from the typed fields. In mode 2 the S_map* key of the
        ' record already loaded is used as it stands.
        If lfModoEdicao = 1 Then
            If Trim(txCodLotacao.Text) = "" Or lblNomeLotacao.Caption = "" Then
                oErr.CR_Msg(24, 16, "Crítica")
                cmdPLst(0).SetFocus()
                Exit Sub
            End If
            If Not opAbrangCargo(1).Value And (Trim(txCodCargo.Text) = "" Or lblNomeCargo.Caption = "") Then
                oErr.CR_Msg(45, 16, "Crítica")
                cmdPLst(3).SetFocus()
                Exit Sub
            End If
            If Not IsDate6(txeData.FormattedText) Then
                oErr.CR_Msg(22, 16, "Crítica")
                txeData.SetFocus()
                Exit Sub
            End If
            If Val(txCodRisco.Text) = 0 Or lblNomeRisco.Caption = "" Then
                oErr.CR_Msg(24, 16, "Crítica")
                cmdPLst(1).SetFocus()
                Exit Sub
            End If
            ' From here on the S_map* fields hold the new key, and the grid, the audit lines and
            ' the copy buttons all read it from these fields.
            S_mapCodLotacao = Trim(txCodLotacao.Text)
            S_mapCodCargo = If(opAbrangCargo(1).Value, "0", Trim(txCodCargo.Text))
            S_mapCodRisco = CShort(Val(txCodRisco.Text))
            S_mapDtRegistro = txeData.FormattedText
        End If

        ' vtGHE(0) is the pair on screen; pairs of the group, when the user spreads the save, go
        ' from index 1 on.
        ReDim vtGHE(0)
        vtGHE(0).CodLot = S_mapCodLotacao
        vtGHE(0).CodCrg = S_mapCodCargo
        ReDim vtCodLotacao(0)
        vtCodLotacao(0) = S_mapCodLotacao
        ReDim vtCodCargo(0)
        vtCodCargo(0) = S_mapCodCargo
        ' Spreading the save to the group is offered only in edit mode, and only when the record's
        ' department belongs to a GHE.
        If sGSELotacao <> "" And lfModoEdicao <> 1 Then
            If O_SAU.O_Opcoes.TipoGHE = 1 Then
                If MsgBox6("Propaga o registro para as outras lotações do GHE?", vbQuestion + vbYesNo, "Aviso") = vbYes Then
                    n = 0
                    With oGSELotVinc
                        .CodEmpresa = P_EmpLotac
                        .TotalSet = True
                        Call .MontaSet()
                        Do While .Retorno = 0
                            ' A linked department is kept only if it belongs to this GHE and is
                            ' tied to the current branch.
                            If .CodGSE = sGSELotacao AndAlso oModObj.CR_f77LotacaoUnidade(HSIS.CodEmpresa, S_mapNroFilial, P_EmpLotac, .CodLotacao) Then
                                n = n + 1
                                ReDim Preserve vtCodLotacao(n)
                                vtCodLotacao(n) = .CodLotacao
                            End If
                            .LeProximo()
                        Loop
                    End With
                    ' An empty group list ends the save before anything is written, so neither the
                    ' record on screen nor any pair is stored.
                    If n = 0 Then
                        MsgBox6("O Grupo Homogêneo de Exposição (GHE) - Lotação não possui lotações vinculadas ou as lotações não estão vinculadas à unidades!", vbOKOnly + vbCritical, "Crítica")
                        Exit Sub
                    End If
                    iInclGSELotacao = True
                End If
            ElseIf MsgBox6("Propaga o registro para as outras lotações/Cargos do GHE?", vbQuestion + vbYesNo, "Aviso") = vbYes Then
                n = 0
                With oGHELotacaoCargo
                    .CodEmpLotacao = P_EmpLotac
                    .CodEmpCargo = P_EmpCargo
                    .CodLotacao = ""
                    .CodCargo = ""
                    .CodGHE = sGSELotacao
                    .MontaSet(3)
                    Do While .Retorno = 0
                        If oModObj.CR_f77LotacaoUnidade(HSIS.CodEmpresa, S_mapNroFilial, P_EmpLotac, .CodLotacao) AndAlso oModObj.CR_f77CargoHabilitado(P_EmpCargo, .CodCargo) Then
                            n = n + 1
                            ReDim Preserve vtGHE(n)
                            vtGHE(n).CodLot = .CodLotacao
                            vtGHE(n).CodCrg = .CodCargo
                        End If
                        .LeProximo(3)
                    Loop
                End With
                If n = 0 Then
                    MsgBox6("O Grupo Homogêneo de Exposição (GHE) - não possui lotações e cargos vinculados!", vbOKOnly + vbCritical, "Crítica")
                    Exit Sub
                End If
                iInclGSELotacao = True
            End If
        End If
        ' The position list is offered only with TipoGHE 1. Its entries start at index 1, with the
        ' on-screen position kept at 0.
        If sGSECargo <> "" And lfModoEdicao <> 1 And O_SAU.O_Opcoes.TipoGHE = 1 Then
            If MsgBox6("Propaga o registro para os outros cargos do GHE?", vbQuestion + vbYesNo, "Aviso") = vbYes Then
                n = 0
                With oGSECrgVinc
                    .CodEmpresa = P_EmpCargo
                    .TotalSet = True
                    Call .MontaSet()
                    Do While .Retorno = 0
                        If .CodGSE = sGSECargo AndAlso oModObj.CR_f77CargoHabilitado(P_EmpCargo, .CodCargo) Then
                            n = n + 1
                            ReDim Preserve vtCodCargo(n)
                            vtCodCargo(n) = .CodCargo
                        End If
                        .LeProximo()
                    Loop
                End With
                If n = 0 Then
                    MsgBox6("O Grupo Homogêneo de Exposição (GHE) - Cargo não possui cargos vinculados!", vbOKOnly + vbCritical, "Crítica")
                    Exit Sub
                End If
                iInclGSECargo = True
            End If
        End If
        ' With TipoGHE 1 every department of the list is paired with every position of the list.
        If UBound(vtCodLotacao) > 0 Or UBound(vtCodCargo) > 0 Then
            n = 0
            ' Setting n back to 0 overwrites vtGHE from index 1 upward, and the on-screen pair
            ' stays at index 0.
            For i = If(UBound(vtCodLotacao) > 0, 1, 0) To UBound(vtCodLotacao)
                For j = If(UBound(vtCodCargo) > 0, 1, 0) To UBound(vtCodCargo)
                    n = n + 1
                    ReDim Preserve vtGHE(n)
                    vtGHE(n).CodLot = vtCodLotacao(i)
                    vtGHE(n).CodCrg = vtCodCargo(j)
                Next j
            Next i
        End If

        MousePointer = vbHourglass

        With oSauMpRsc
            .CodEmpresa = HSIS.CodEmpresa
            .NroFilial = S_mapNroFilial
            .CodLotacao = S_mapCodLotacao
            .CodCargo = S_mapCodCargo
            .CodGrupoRisco = S_mapCodGrupoRisco
            .CodRisco = S_mapCodRisco
            .DataRegistro = S_mapDtRegistro
            ' A new record starts with empty characteristic fields, since this screen does not
            ' edit them.
            If lfModoEdicao = 1 Then
                .GerCaracteristicas1 = ""
                .GerCaracteristicas2 = ""
                .GerCaracteristicas3 = ""
                .GerCaracteristicas4 = ""
                .GerCaracteristicas5 = ""
                .GerCaracteristicas6 = ""
            Else
                ' The stored record is read again, so the columns this screen does not show keep
                ' their values.
                .TotalSet = False
                .ExclExRsc = 0
                Call .MontaSet(P_EmpLotac, P_EmpExMed)
            End If

            ' Each option group is stored as the index of its chosen button, with a fallback value
            ' when no earlier button is set. For example, opGerExp(2), or no button at all, is
            ' stored as 2.
            .GerTipoExposicao = If(opGerExp(0).Value, 0, If(opGerExp(1).Value, 1, 2))
            .GerRiscoEliminado = chkRiscoElim.Value
            .GerDataEliminacaoRisco = If(IsDate6(txeDataEliminacao.FormattedText), txeDataEliminacao.FormattedText, "")
            ' The EPC check boxes are exclusive (see their Click handlers), so at most one of them
            ' sets this value. "Effective" is tested first.
            iEpc = If(chkProtEficaz.Value = vbChecked, 1, If(chkEPCNA.Value = vbChecked, 2, 0))
            iEpi = If(chkEpiEficaz.Value = vbChecked, 1, If(chkEPINA.Value = vbChecked, 2, 0))
            ' EPC effective (1) and EPI marked not applicable (2) give index 1*3+2 = 5, and
            ' vtEpiEpc(5) = 8 is stored.
            .GerProtecaoEpiEpc = vtEpiEpc(iEpc * 3 + iEpi)
            ' The two "not used" boxes are packed as bits: EPI alone gives 1, EPC alone gives 2,
            ' and both give 3.
            .GerEpiNaoUsado = chkEpiNaoUsado.Value + 2 * chkEpcNaoUsado.Value
            .GerRiscoIntPPP = chkRiscoIntPPP.Value
            .GerRiscoIntASO = chkRiscoIntASO.Value
            .GerRiscoIntESocial = chkRiscoIntEsocial.Value
            .Insalubridade = chkInsal.Value
            .Periculosidade = chkPeric.Value
            .AposEspecial = chkAposEsp.Value
            .HierarquiaMedProtColetiva = chkHierarquiaMedProtColetiva.Value
            .GerIntensConcentracao = txIntensConcentracao.Text
            .GerTecnicaUtilizada = txDenomTecnica.Text
            .GerLimiteTolerancia = fValor(txLimTol.Text)
            .GerNomeAmbiente = txNomeAmbiente.Text
            .GerLocalAmbiente = If(opLocalAmbiente(0).Value, 1, If(opLocalAmbiente(1).Value, 2, 0))
            .GerCodGpsVinculada = CShort(Val(txCodGpsVinculada.Text))
            .PrestServTercTpInscr = If(optESTpInsc(0).Value, 1, If(optESTpInsc(1).Value, 3, If(optESTpInsc(2).Value, 4, 0)))
            ' The registration number is kept only when a registration type is chosen. Type 0
            ' stores an empty number.
            .PrestServTercNrInscr = If(.PrestServTercTpInscr = 0, "", MskNrInsc.Text)

            ' The long texts are kept in 250-character columns, as PropagaDescrRisco and
            ' PropagaDescrAmbiente write them.
            .GerDescricaoRisco = fParte(txDescrRisco.Text, 1)
            .GerDescricaoRisco1 = fParte(txDescrRisco.Text, 2)
            .GerDescricaoRisco2 = fParte(txDescrRisco.Text, 3)
            .GerDescricaoRisco3 = fParte(txDescrRisco.Text, 4)
            .GerDescricaoRisco4 = fParte(txDescrRisco.Text, 5)
            ' Pieces 1 to 5 cover characters 1 to 1250, and this last column takes everything from
            ' character 1251 on, with no length limit here.
            .GerDescricaoRisco5 = Mid(txDescrRisco.Text, 1251)
            .GerCausa = fParte(txCausaRisco.Text, 1)
            .GerCausa1 = fParte(txCausaRisco.Text, 2)
            .GerCausa2 = fParte(txCausaRisco.Text, 3)
            .GerCausa3 = fParte(txCausaRisco.Text, 4)
            .GerCausa4 = fParte(txCausaRisco.Text, 5)
            .GerCausa5 = Mid(txCausaRisco.Text, 1251)
            .GerObservacao = fParte(txObserv.Text, 1)
            .GerObservacao1 = fParte(txObserv.Text, 2)
            .GerObservacao2 = fParte(txObserv.Text, 3)
            .GerObservacao3 = fParte(txObserv.Text, 4)
            .GerObservacao4 = fParte(txObserv.Text, 5)
            .GerObservacao5 = Mid(txObserv.Text, 1251)
            ' The environment description is cut into 24 pieces of 250, which covers characters 1
            ' to 6000.
            .GerDescrAmbiente1 = fParte(txDescrAmbiente.Text, 1)
            .GerDescrAmbiente2 = fParte(txDescrAmbiente.Text, 2)
            .GerDescrAmbiente3 = fParte(txDescrAmbiente.Text, 3)
            .GerDescrAmbiente4 = fParte(txDescrAmbiente.Text, 4)
            .GerDescrAmbiente5 = fParte(txDescrAmbiente.Text, 5)
            .GerDescrAmbiente6 = fParte(txDescrAmbiente.Text, 6)
            .GerDescrAmbiente7 = fParte(txDescrAmbiente.Text, 7)
            .GerDescrAmbiente8 = fParte(txDescrAmbiente.Text, 8)
            .GerDescrAmbiente9 = fParte(txDescrAmbiente.Text, 9)
            .GerDescrAmbiente10 = fParte(txDescrAmbiente.Text, 10)
            .GerDescrAmbiente11 = fParte(txDescrAmbiente.Text, 11)
            .GerDescrAmbiente12 = fParte(txDescrAmbiente.Text, 12)
            .GerDescrAmbiente13 = fParte(txDescrAmbiente.Text, 13)
            .GerDescrAmbiente14 = fParte(txDescrAmbiente.Text, 14)
            .GerDescrAmbiente15 = fParte(txDescrAmbiente.Text, 15)
            .GerDescrAmbiente16 = fParte(txDescrAmbiente.Text, 16)
            .GerDescrAmbiente17 = fParte(txDescrAmbiente.Text, 17)
            .GerDescrAmbiente18 = fParte(txDescrAmbiente.Text, 18)
            .GerDescrAmbiente19 = fParte(txDescrAmbiente.Text, 19)
            .GerDescrAmbiente20 = fParte(txDescrAmbiente.Text, 20)
            .GerDescrAmbiente21 = fParte(txDescrAmbiente.Text, 21)
            .GerDescrAmbiente22 = fParte(txDescrAmbiente.Text, 22)
            .GerDescrAmbiente23 = fParte(txDescrAmbiente.Text, 23)
            .GerDescrAmbiente24 = fParte(txDescrAmbiente.Text, 24)

            ' Physical agents. An option group with nothing chosen is stored as the "none" code
            ' sMostraTela reads back.
            .CalorDescanso = If(opCalorDesc(0).Value, 0, If(opCalorDesc(1).Value, 1, 2))
            ' The heat activity group has four buttons, so no button chosen stores 3. The
            ' two-button groups store 2 instead.
            .CalorAtividade = If(opCalorAtiv(0).Value, 0, If(opCalorAtiv(1).Value, 1, If(opCalorAtiv(2).Value, 2, 3)))
            .CalorTG = fValor(txTG.Text)
            .CalorTU = fValor(txTU.Text)
            .CalorIBUTG = fValor(txIBUTG.Text)
            .FrioTrabCamFria = chkFrioTrabCamFria.Value
            .FrioMovMerc = chkFrioMovMerc.Value
            .FrioTempMaxExp = fValor(txFrioTempMaxExp.Text)
            .FrioTempMinDesc = fValor(txFrioTempMinDesc.Text)
            .RuidoImpacto = If(opRuidoImpacto(0).Value, 0, If(opRuidoImpacto(1).Value, 1, 2))
            ' A mask with no digits typed is stored as an empty string rather than as the
            ' formatted mask text.
            .RuidoTempoMaxExp = If(Trim(txeTempoExp.ClipText) = "", "", txeTempoExp.FormattedText)
            .RadDenominacao = txFRadDenominacao.Text
            .RadTipo = If(opRadTipo(0).Value, 1, If(opRadTipo(1).Value, 2, 0))
            .PressaoTempoExp = If(Trim(txePreTempoExp.ClipText) = "", "", txePreTempoExp.FormattedText)
            .QuimicoPPM = fValor(txPPM.Text)
            .QuimicoMgm = fValor(txMgm.Text)
            .QuimicoSubsAtiva = txSubsAtiva.Text
            .GerAvaliado = If(opGerAvaliado(0).Value, 1, If(opGerAvaliado(1).Value, 2, 0))
            .GerGravidade = If(opBioGravidade(0).Value, 1, If(opBioGravidade(1).Value, 2, If(opBioGravidade(2).Value, 3, 0)))
            .GerCausaEstresse = If(opGerCausaEstresse(0).Value, 1, If(opGerCausaEstresse(1).Value, 2, 0))
            .GerCausaFadiga = If(opGerCausaFadiga(0).Value, 1, If(opGerCausaFadiga(1).Value, 2, 0))
            .GerNecessIntervencao = If(opGerNecessIntervencao(0).Value, 1, If(opGerNecessIntervencao(1).Value, 2, 0))
            .GerNecessAfastamento = If(opGerNecessAfastamento(0).Value, 1, If(opGerNecessAfastamento(1).Value, 2, 0))
            .AcidPotencial = If(opPotAcid(0).Value, 0, If(opPotAcid(1).Value, 1, If(opPotAcid(2).Value, 2, 3)))
            .MonitBiologica = chkMonitBiologica.Value
            .DtIniMonitoracao = If(IsDate6(txedtIniMonitoracao.FormattedText), txedtIniMonitoracao.FormattedText, "")
            .DtFimMonitoracao = If(IsDate6(txedtFimMonitoracao.FormattedText), txedtFimMonitoracao.FormattedText, "")

            ' Each agent tab has its own pair of level boxes; the pair of the tab in use is saved.
            .GerNiveisMedidos = 0
            .GerNiveisTolerados = 0
            .GerNiveisMedidosMin = 0
            .GerNiveisMedidosMax = 0
            ' Only one pair of level boxes is read, chosen by which tabs cbGrupoRisco left
            ' enabled. Tab 7 is tested first, so any group that leaves tab 7 enabled stores the
            ' chemical boxes. For groups 6 to 9 both tab 7 and tab 2 are off, so all four levels
            ' stay 0.
            If SSTab1.TabEnabled(7) Then
                .GerNiveisMedidos = fValor(txQNivMed.Text)
                .GerNiveisTolerados = fValor(txQNivToler.Text)
            ElseIf SSTab1.TabEnabled(2) Then
                ' Inside the physical tab, the first enabled inner tab, checked from 0 to 5,
                ' decides which pair of level boxes is read.
                If SSTab3.TabEnabled(0) Then
                    .GerNiveisMedidos = fValor(txFCNivMed.Text)
                    .GerNiveisTolerados = fValor(txFCNivToler.Text)
                ElseIf SSTab3.TabEnabled(1) Then
                    .GerNiveisMedidos = fValor(txFRNivMed.Text)
                    .GerNiveisMedidosMin = fValor(txFRNivMedMin.Text)
                    .GerNiveisMedidosMax = fValor(txFRNivMedMax.Text)
                    .GerNiveisTolerados = fValor(txFRNivToler.Text)
                ElseIf SSTab3.TabEnabled(2) Then
                    .GerNiveisMedidos = fValor(txFRadNivMed.Text)
                    .GerNiveisTolerados = fValor(txFRadNivToler.Text)
                ElseIf SSTab3.TabEnabled(3) Then
                    .GerNiveisMedidos = fValor(txFUmiNivMed.Text)
                    .GerNiveisTolerados = fValor(txFUmiNivToler.Text)
                ElseIf SSTab3.TabEnabled(4) Then
                    .GerNiveisMedidos = fValor(txFVibNivMed.Text)
                    .GerNiveisTolerados = fValor(txFVibNivToler.Text)
                ElseIf SSTab3.TabEnabled(5) Then
                    .GerNiveisMedidos = fValor(txFPreNivMed.Text)
                    .GerNiveisTolerados = fValor(txFPreNivToler.Text)
                End If
            End If
        End With

        ' bTrans is set even when no transaction is opened, and every rollback repeats the same
        ' BDClasse test.
        If HSIS.BDClasse <> 2 Then HSIS.BDConexao.BeginTrans()
        bTrans = True
        ' When vtGHE has group pairs, index 0 is skipped, so the on-screen pair is written only if
        ' the group list contains it. With no spreading, only index 0 is written.
        For i = If(UBound(vtGHE) > 0, 1, 0) To UBound(vtGHE)
            With oSauMpRsc
                .CodLotacao = vtGHE(i).CodLot
                .CodCargo = vtGHE(i).CodCrg
                ' The record on screen is inserted in mode 1 (an existing key gives message 15);
                ' in mode 2 a group pair without the record gets it inserted.
                If .BuscaChave() And lfModoEdicao <> 1 Then
                    .Salva(2)
                Else
                    .Salva(1)
                End If
                ' Any nonzero result aborts the whole loop and rolls back the pairs already
                ' written. Only codes above 2 show a message.
                If .Retorno <> 0 Then
                    If .Retorno > 2 Then oErr.CR_Msg(.Retorno, 16, "Salva-GrupoRisco/Risco/DataRegistro: " & .CodGrupoRisco & "/" & .CodRisco & "/" & .DataRegistro)
                    GoTo Desfaz
                End If
                ' One audit line is written per pair, with that pair's department and position.
                Call oAudit.CR_Registra("Mapa de Riscos/" & If(lfModoEdicao = 1, "Inclui", "Altera") & "/Empresa/Filial/Lotação/Cargo/GrupoRisco/CodRisco/DataRegistro: " & HSIS.CodEmpresa & "/" & S_mapNroFilial & "/" & .CodLotacao & "/" & .CodCargo & "/" & .CodGrupoRisco & "/" & .CodRisco & "/" & .DataRegistro)
            End With
        Next i
        If HSIS.BDClasse <> 2 Then HSIS.BDConexao.CommitTrans()
        bTrans = False

        ' These propagations run after the commit, so they are not part of the rollback above.
        If bDescrRisco Then Call PropagaDescrRisco()
        If bDescrAmbiente Then Call PropagaDescrAmbiente()
        If bNomeAmbiente Then Call PropagaNomeAmbiente()
        bNomeAmbiente = False
        ' As the map's delete does, the eSocial events of the risk map are marked as changed.
        oModObj.CR_f77CtrGerEventoAlt("S-2240")
        oModObj.CR_f77CtrGerEventoAlt("S-2241")
        ' The e-mail is sent only for a record created in mode 1, not for updates or group copies.
        If lfModoEdicao = 1 Then Call sEnviaEmail()

        ' Mode 0 marks the screen as saved, and sMostraTela(3) reloads it from the stored record.
        lfModoEdicao = 0
        Call sMostraTela(3)
        MousePointer = vbDefault
        Exit Sub

' After the error is reported, execution falls through into Desfaz, so a transaction that is still
' open is rolled back.
TrataErro:
        oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Salva")
Desfaz:
        ' bTrans is cleared before the rollback, so it cannot be attempted twice.
        If bTrans Then
            bTrans = False
            If HSIS.BDClasse <> 2 Then HSIS.BDConexao.RollbackTrans()
        End If
        MousePointer = vbDefault
    End Sub

    ''' <summary>
    ''' Text of a number box as a value; blank or not numeric gives 0.
    ''' </summary>
    Private Function fValor(ByVal pTexto As String) As Double
        ' "12,5" or "12.5" converts only if IsNumeric6 accepts it. "abc" and "" both give 0.
        If IsNumeric6(pTexto) Then Return CDbl(pTexto)
        Return 0
    End Function

    ''' <summary>
    ''' Piece pParte (from 1) of a long text cut in 250-character columns.
    ''' </summary>
    Private Function fParte(ByVal pTexto As String, ByVal pParte As Short) As String
        ' Piece 3 starts at (3-1)*250+1 = 501 and covers characters 501 to 750. A piece past the
        ' end of the text gives "".
        Return Mid(pTexto, (pParte - 1) * 250 + 1, 250)
    End Function

    ''' <summary>
    ''' Chooses the branch for the record. The department is cleared because sSalva checks
    ''' departments against the branch.
    ''' </summary>
    Private Sub cbFilial_Click() Handles cbFilial.Click
        ' bProcEnc blocks this handler while it is set, so the branch value and the department
        ' field are left as they are.
        If bProcEnc Then
            Exit Sub
        End If

        ' "TODAS" is stored as branch 0. Any other entry uses its leading number, taken by Val.
        If cbFilial.Text = "TODAS" Then
            S_mapNroFilial = 0
        Else
            S_mapNroFilial = CShort(Val(cbFilial.Text))
        End If

        txCodLotacao.Text = ""
        lblNomeLotacao.Caption = ""

    End Sub

    ''' <summary>
    ''' Stores the risk group from the first character of the combo text, then shows only the tabs
    ''' of that group.
    ''' </summary>
    Private Sub cbGrupoRisco_Click() Handles cbGrupoRisco.Click
        ' Only the first character is read, so the group codes used here run from 1 to 9.
        S_mapCodGrupoRisco = CShort(Strings.Left(cbGrupoRisco.Text, 1))

        ' Every tab is enabled first, so a previous group's choice never carries over. Any code
        ' not listed below keeps all tabs enabled.
        SSTab1.TabEnabled(2) = True
        SSTab3.TabEnabled(0) = True
        SSTab3.TabEnabled(1) = True
        SSTab3.TabEnabled(2) = True
        SSTab3.TabEnabled(3) = True
        SSTab3.TabEnabled(4) = True
        SSTab3.TabEnabled(5) = True
        SSTab1.TabEnabled(7) = True
        SSTab1.TabEnabled(8) = True
        SSTab1.TabEnabled(9) = True
        SSTab1.TabEnabled(10) = True

        ' Each case disables every agent tab but its own: physical keeps tab 2 with its inner tabs
        ' 0 to 5, chemical keeps 7, biological 8, ergonomic 9, and accidents 10. sSalva reads
        ' these same flags to choose which level boxes to save.
        Select Case S_mapCodGrupoRisco
            Case 1      'Físico
                SSTab1.TabEnabled(7) = False
                SSTab1.TabEnabled(8) = False
                SSTab1.TabEnabled(9) = False
                SSTab1.TabEnabled(10) = False
            Case 2      'Químico
                SSTab1.TabEnabled(2) = False
                SSTab3.TabEnabled(0) = False
                SSTab3.TabEnabled(1) = False
                SSTab3.TabEnabled(2) = False
                SSTab3.TabEnabled(3) = False
                SSTab3.TabEnabled(4) = False
                SSTab3.TabEnabled(5) = False
                SSTab1.TabEnabled(8) = False
                SSTab1.TabEnabled(9) = False
                SSTab1.TabEnabled(10) = False
            Case 3      'Biológico
                SSTab1.TabEnabled(2) = False
                SSTab3.TabEnabled(0) = False
                SSTab3.TabEnabled(1) = False
                SSTab3.TabEnabled(2) = False
                SSTab3.TabEnabled(3) = False
                SSTab3.TabEnabled(4) = False
                SSTab3.TabEnabled(5) = False
                SSTab1.TabEnabled(7) = False
                SSTab1.TabEnabled(9) = False
                SSTab1.TabEnabled(10) = False
            Case 4      'Ergonômico
                SSTab1.TabEnabled(2) = False
                SSTab3.TabEnabled(0) = False
                SSTab3.TabEnabled(1) = False
                SSTab3.TabEnabled(2) = False
                SSTab3.TabEnabled(3) = False
                SSTab3.TabEnabled(4) = False
                SSTab3.TabEnabled(5) = False
                SSTab1.TabEnabled(7) = False
                SSTab1.TabEnabled(8) = False
                SSTab1.TabEnabled(10) = False
            Case 5      'Acidentes
                SSTab1.TabEnabled(2) = False
                SSTab3.TabEnabled(0) = False
                SSTab3.TabEnabled(1) = False
                SSTab3.TabEnabled(2) = False
                SSTab3.TabEnabled(3) = False
                SSTab3.TabEnabled(4) = False
                SSTab3.TabEnabled(5) = False
                SSTab1.TabEnabled(7) = False
                SSTab1.TabEnabled(8) = False
                SSTab1.TabEnabled(9) = False
            ' Groups 6 to 9 disable every agent tab but leave the inner physical tabs enabled.
            ' Those inner tabs are not reached, because tab 2 is off.
            Case 6, 7, 8, 9
                SSTab1.TabEnabled(2) = False
                SSTab1.TabEnabled(7) = False
                SSTab1.TabEnabled(8) = False
                SSTab1.TabEnabled(9) = False
                SSTab1.TabEnabled(10) = False
        End Select

        ' The chosen risk belongs to the old group, so it is cleared and has to be picked again.
        txCodRisco.Text = ""
        lblNomeRisco.Caption = ""

        ' The view returns to tab 0, because the tab that was open may just have been disabled.
        SSTab1.Tab = 0

    End Sub

    Private Sub chkAposEsp_Click() Handles chkAposEsp.Click
        Call sSetEdicao()

    End Sub

    ''' <summary>
    ''' The three EPC boxes (effective, not applicable, not used) exclude one another. Checking one
    ''' clears the other two, which keeps the iEpc choice in sSalva unambiguous.
    ''' </summary>
    Private Sub chkEPCNA_Click() Handles chkEPCNA.Click
        If chkEPCNA.Value = vbChecked Then
            chkProtEficaz.Value = vbUnchecked
            chkEpcNaoUsado.Value = vbUnchecked
        End If
        Call sSetEdicao()
    End Sub

    ''' <summary>
    ''' Part of the same EPC group of three exclusive boxes.
    ''' </summary>
    Private Sub chkEpcNaoUsado_Click() Handles chkEpcNaoUsado.Click
        If chkEpcNaoUsado.Value = vbChecked Then
            chkProtEficaz.Value = vbUnchecked
            chkEPCNA.Value = vbUnchecked
        End If
        Call sSetEdicao()

    End Sub

    ''' <summary>
    ''' The three EPI boxes follow the same rule as the EPC boxes.
    ''' </summary>
    Private Sub chkEpiEficaz_Click() Handles chkEpiEficaz.Click
        If chkEpiEficaz.Value = vbChecked Then
            chkEPINA.Value = vbUnchecked
            chkEpiNaoUsado.Value = vbUnchecked
        End If
        Call sSetEdicao()
    End Sub

    ''' <summary>
    ''' Part of the EPI group of three exclusive boxes.
    ''' </summary>
    Private Sub chkEPINA_Click() Handles chkEPINA.Click
        If chkEPINA.Value = vbChecked Then
            chkEpiEficaz.Value = vbUnchecked
            chkEpiNaoUsado.Value = vbUnchecked
        End If
        Call sSetEdicao()
    End Sub

    ''' <summary>
    ''' Part of the EPI group of three exclusive boxes.
    ''' </summary>
    Private Sub chkEpiNaoUsado_Click() Handles chkEpiNaoUsado.Click
        If chkEpiNaoUsado.Value = vbChecked Then
            chkEpiEficaz.Value = vbUnchecked
            chkEPINA.Value = vbUnchecked
        End If
        Call sSetEdicao()
    End Sub

    Private Sub chkFrioMovMerc_Click() Handles chkFrioMovMerc.Click
        Call sSetEdicao()
    End Sub


    Private Sub chkFrioTrabCamFria_Click() Handles chkFrioTrabCamFria.Click
        Call sSetEdicao()
    End Sub

    Private Sub chkHierarquiaMedProtColetiva_Click() Handles chkHierarquiaMedProtColetiva.Click
        Call sSetEdicao()
    End Sub

    Private Sub chkInsal_Click() Handles chkInsal.Click
        Call sSetEdicao()

    End Sub

    Private Sub chkMonitBiologica_Click() Handles chkMonitBiologica.Click
        Call sSetEdicao()

        ' Unchecking clears and locks both monitoring dates, and sSalva then stores them as ""
        ' because they are no longer valid dates.
        If chkMonitBiologica.Value = vbUnchecked Then
            txedtIniMonitoracao.Text = ""
            txedtIniMonitoracao.Enabled = False
            txedtFimMonitoracao.Text = ""
            txedtFimMonitoracao.Enabled = False
        Else
            txedtIniMonitoracao.Enabled = True
            txedtFimMonitoracao.Enabled = True
        End If

    End Sub

    Private Sub chkPeric_Click() Handles chkPeric.Click
        Call sSetEdicao()

    End Sub

    Private Sub chkProtEficaz_Click() Handles chkProtEficaz.Click
        If chkProtEficaz.Value = vbChecked Then
            chkEPCNA.Value = vbUnchecked
            chkEpcNaoUsado.Value = vbUnchecked
        End If
        Call sSetEdicao()

    End Sub

    Private Sub chkRiscoElim_Click() Handles chkRiscoElim.Click
        Call sSetEdicao()

        ' Unchecking clears the elimination date, so sSalva stores "" for it.
        If chkRiscoElim.Value = vbUnchecked Then
            txeDataEliminacao.Text = ""
            txeDataEliminacao.Enabled = False
        Else
            txeDataEliminacao.Enabled = True
        End If

    End Sub

    Private Sub chkRiscoIntASO_Click() Handles chkRiscoIntASO.Click
        Call sSetEdicao()

    End Sub

    Private Sub chkRiscoIntEsocial_Click() Handles chkRiscoIntEsocial.Click
        Call sSetEdicao()

    End Sub

    Private Sub chkRiscoIntPPP_Click() Handles chkRiscoIntPPP.Click
        Call sSetEdicao()

    End Sub

    ''' <summary>
    ''' Copies the risk record shown, with its equipment and exams, to the new position and
    ''' registration date.
    ''' </summary>
    Private Sub cmdConfirma_Click() Handles cmdConfirma.Click
        On Error GoTo TrataErro

        ' This check uses the Exclui entry of CRSegMgr80.crEnumPrivilegios, not the CRPriv_Exclui
        ' constant of this form.
        If Not CR_f76ChecaUsrPriv(O_SAU.O_Priv.MapRisco, CRSegMgr80.crEnumPrivilegios.CRPriv_Exclui, 0) Then
            Exit Sub
        End If

        ' Both the new position and the new date are required before anything is read.
        If Trim(txCodCargoNovo.Text) = "" Then
            oErr.CR_Msg(24, 16, "Crítica")
            cmdPLst(4).SetFocus()
            Exit Sub
        End If

        If Not IsDate6(txeDataRegNovo.FormattedText) Then
            oErr.CR_Msg(22, 16, "Crítica")
            txeDataRegNovo.SetFocus()
            Exit Sub
        End If

        MousePointer = vbHourglass

        ' The source record is loaded first. If it is not found, nothing is copied.
        With oSauMpRsc
            .CodEmpresa = HSIS.CodEmpresa
            .NroFilial = S_mapNroFilial
            .CodLotacao = S_mapCodLotacao
            .CodCargo = S_mapCodCargo
            .CodGrupoRisco = S_mapCodGrupoRisco
            .CodRisco = S_mapCodRisco
            .DataRegistro = S_mapDtRegistro
            .TotalSet = False
            .ExclExRsc = 0
            Call .MontaSet(P_EmpLotac, P_EmpExMed)
            ' A nonzero Retorno from MontaSet means the record was not loaded, so the copy stops
            ' here.
            If .Retorno Then
                MousePointer = vbDefault
                Exit Sub
            End If
            ' Only the date and position are changed in memory, and Salva(1) then writes the
            ' loaded values as a new record under that key.
            .DataRegistro = txeDataRegNovo.FormattedText
            .CodCargo = txCodCargoNovo.Text
            .BuscaChave()
            ' The result of BuscaChave is not used. An existing target key shows up only through
            ' Retorno, and codes above 2 show a message.
            .Salva(1)
            If .Retorno > 2 Then
                oErr.CR_Msg(.Retorno, 16, "Salva-GrupoRisco/Risco/DataRegistro: " & .CodGrupoRisco & "/" & .CodRisco & "/" & .DataRegistro)
            Else
                Call oAudit.CR_Registra("Mapa de Riscos/Inclui/Empresa/Filial/Lotação/Cargo/GrupoRisco/CodRisco/DataRegistro: " & HSIS.CodEmpresa & "/" & S_mapNroFilial & "/" & S_mapCodLotacao & "/" & txCodCargoNovo.Text & "/" & .CodGrupoRisco & "/" & .CodRisco & "/" & .DataRegistro)
            End If
        End With

        ' Equipment and exams are read under the record shown and saved under the new position and
        ' date.
        With oEquip
            ' MontaSet opens the equipment rows under the old key. Inside the loop each row is
            ' given the new date and position, inserted, and then LeProximo moves on through the
            ' open set.
            .CodEmpresa = HSIS.CodEmpresa
            .NroFilial = S_mapNroFilial
            .CodLotacao = S_mapCodLotacao
            .CodCargo = S_mapCodCargo
            .CodGrupoRisco = S_mapCodGrupoRisco
            .CodRisco = S_mapCodRisco
            .DataRegistro = S_mapDtRegistro
            .TotalSet = True
            Call .MontaSet()
            ' A failed insert shows a message, but the loop goes on with the next row.
            Do While .Retorno = 0
                .DataRegistro = txeDataRegNovo.FormattedText
                .CodCargo = txCodCargoNovo.Text
                .BuscaChave()
                .Salva(1)
                ' Equipment and exam copies have no audit line. Only the main record writes one.
                If .Retorno > 2 Then
                    oErr.CR_Msg(.Retorno, 16, "Salva-GrupoRisco/Risco/DataRegistro/Equipamento: " & .CodGrupoRisco & "/" & .CodRisco & "/" & .DataRegistro & "/" & .codEquipamento)
                End If
                Call .LeProximo()
            Loop
        End With

        With oExame
            .CodEmpresa = HSIS.CodEmpresa
            .NroFilial = S_mapNroFilial
            .CodLotacao = S_mapCodLotacao
            .CodCargo = S_mapCodCargo
            .CodGrupoRisco = S_mapCodGrupoRisco
            .CodRisco = S_mapCodRisco
            .DataRegistro = S_mapDtRegistro
            .TotalSet = True
            Call .MontaSet()
            Do While .Retorno = 0
                .DataRegistro = txeDataRegNovo.FormattedText
                .CodCargo = txCodCargoNovo.Text
                .BuscaChave()
                .Salva(1)
                If .Retorno > 2 Then
                    oErr.CR_Msg(.Retorno, 16, "Salva-GrupoRisco/Risco/DataRegistro/Exame: " & .CodGrupoRisco & "/" & .CodRisco & "/" & .DataRegistro & "/" & .CodExame)
                End If
                Call .LeProximo()
            Loop
        End With

        MousePointer = vbDefault
        Exit Sub
TrataErro:
        oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Transporte Cargo Novo")
        MousePointer = vbDefault
    End Sub

    ''' <summary>
    ''' Copies every risk record of the on-screen department and position to the new position and
    ''' date, skipping eliminated risks. Each record is copied with its equipment and exam rows.
    ''' </summary>
    Private Sub cmdConfirmaGeral_Click() Handles cmdConfirmaGeral.Click
        On Error GoTo TrataErro


        If Not CR_f76ChecaUsrPriv(O_SAU.O_Priv.MapRisco, CRPriv_Exclui, 0) Then
            Exit Sub
        End If

        Dim sRegistro_Ant As String
        Dim iRetorno As Object

        If Trim(txCodCargoNovo.Text) = "" Then
            iRetorno = oErr.CR_Msg(24, 16, "Crítica")
            cmdPLst(4).SetFocus()
            Exit Sub
        End If

        If Not IsDate6(txeDataRegNovo.FormattedText) Then
            oErr.CR_Msg(22, 16, "Crítica")
            txeDataRegNovo.SetFocus()
            Exit Sub
        End If

        MousePointer = vbHourglass

        ' The risk group, risk and date are not set here. The set is opened from the department
        ' and position, with ExclExRsc = 1.
        With oSauMpRsc
            .CodEmpresa = HSIS.CodEmpresa
            .NroFilial = S_mapNroFilial
            .CodLotacao = S_mapCodLotacao
            .CodCargo = S_mapCodCargo
            .TotalSet = False
            .ExclExRsc = 1
            Call .MontaSet(P_EmpLotac, P_EmpExMed)
            If .Retorno Then
                MousePointer = vbDefault
                Exit Sub
            End If
        End With

        ' The outer loop walks the risk records. Each one is changed in place and inserted, and
        ' then LeProximo reads the next one.
        Do While oSauMpRsc.Retorno = 0
            ' Records with GerRiscoEliminado other than 0 are not copied.
            If oSauMpRsc.GerRiscoEliminado = 0 Then
                ' The source date is kept here, because the next line overwrites DataRegistro and
                ' the equipment and exam lookups still need the old date.
                sRegistro_Ant = oSauMpRsc.DataRegistro
                'Tabela : MapaRisco
                oSauMpRsc.DataRegistro = txeDataRegNovo.FormattedText
                oSauMpRsc.CodCargo = txCodCargoNovo.Text
                oSauMpRsc.BuscaChave()
                oSauMpRsc.Salva(1)

                If oSauMpRsc.Retorno > 2 Then
                    iRetorno = oErr.CR_Msg(oSauMpRsc.Retorno, 16, "Salva-GrupoRisco/Risco/DataRegistro: " & oSauMpRsc.CodGrupoRisco & "/" & oSauMpRsc.CodRisco & "/" & oSauMpRsc.DataRegistro)
                Else
                    Call oAudit.CR_Registra("Mapa de Riscos/Inclui/Empresa/Filial/Lotação/Cargo/GrupoRisco/CodRisco/DataRegistro: " & HSIS.CodEmpresa & "/" & S_mapNroFilial & "/" & S_mapCodLotacao & "/" & oSauMpRsc.CodCargo & "/" & oSauMpRsc.CodGrupoRisco & "/" & oSauMpRsc.CodRisco & "/" & oSauMpRsc.DataRegistro)
                End If

                'Tabela : MapaRiscoEquipamento
                With oEquip
                    .CodEmpresa = HSIS.CodEmpresa
                    .NroFilial = S_mapNroFilial
                    .CodLotacao = S_mapCodLotacao
                    ' S_mapCodCargo, not oSauMpRsc.CodCargo, holds the source position here, since
                    ' the record object already carries the new one.
                    .CodCargo = S_mapCodCargo
                    .CodGrupoRisco = oSauMpRsc.CodGrupoRisco
                    .CodRisco = oSauMpRsc.CodRisco
                    .DataRegistro = sRegistro_Ant
                    .TotalSet = True
                    Call .MontaSet()
                End With

                With oEquip
                    ' Each equipment row of the source record is inserted under the new position
                    ' and date. Failures are reported, and the loop continues.
                    Do While .Retorno = 0
                        .DataRegistro = txeDataRegNovo.FormattedText
                        .CodCargo = txCodCargoNovo.Text
                        .BuscaChave()
                        .Salva(1)
                        If .Retorno > 2 Then
                            iRetorno = oErr.CR_Msg(.Retorno, 16, "Salva-GrupoRisco/Risco/DataRegistro/Equipamento: " & .CodGrupoRisco & "/" & .CodRisco & "/" & .DataRegistro & "/" & .codEquipamento)
                        End If
                        Call .LeProximo()
                    Loop
                End With

                'Tabela : MapaRiscoExame
                With oExame
                    .CodEmpresa = HSIS.CodEmpresa
                    .NroFilial = S_mapNroFilial
                    .CodLotacao = S_mapCodLotacao
                    .CodCargo = S_mapCodCargo
                    .CodGrupoRisco = oSauMpRsc.CodGrupoRisco
                    .CodRisco = oSauMpRsc.CodRisco
                    .DataRegistro = sRegistro_Ant
                    .TotalSet = True
                    Call .MontaSet()
                End With

                With oExame
                    Do While .Retorno = 0
                        .DataRegistro = txeDataRegNovo.FormattedText
                        .CodCargo = txCodCargoNovo.Text
                        .BuscaChave()
                        .Salva(1)
                        If .Retorno > 2 Then
                            iRetorno = oErr.CR_Msg(.Retorno, 16, "Salva-GrupoRisco/Risco/DataRegistro/Equipamento: " & .CodGrupoRisco & "/" & .CodRisco & "/" & .DataRegistro & "/" & .CodExame)
                        End If
                        Call .LeProximo()
                    Loop
                End With

            End If
            Call oSauMpRsc.LeProximo()
        Loop


        MousePointer = vbDefault
        Exit Sub
TrataErro:
        oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Transporte Geral Cargo Novo")
        MousePointer = vbDefault
    End Sub

    ''' <summary>
    ''' Deletes the equipment row selected in the grid from the on-screen record and, on request,
    ''' from the same record under the other departments and positions of the group. The on-screen
    ''' key is put back at the end.
    ''' </summary>
    Private Sub cmdExclui_Click() Handles cmdExclui.Click
        Dim sMens As String, bFim As Boolean
        Dim iLota, iCargo, iQtdeLotacao, iQtdeCargo As Short
        Dim bFimCargo As Boolean
        Dim sLotAnt, sCargoAnt As String

        ' Any runtime error here skips to the next statement, so the TrataErro label below is not
        ' reached.
        On Error Resume Next
        sLotAnt = ""
        sCargoAnt = ""
        cmdExclui.Enabled = False
        ' The button stays disabled even when the user declines.
        If oErr.CR_Msg(12, 292, "Exclusão") <> vbYes Then Exit Sub

        MousePointer = vbHourglass

        ' The equipment code is read from column 0 of the grid's current row.
        grEquip.col = 0
        O_sreCodEquipamento = grEquip.Text

        sLotAnt = S_mapCodLotacao
        sCargoAnt = S_mapCodCargo

        ' Index 0 of each list stays unused. Group entries start at 1, and an empty list leaves
        ' the on-screen key in place.
        ReDim vtCodLotacao(0)
        If sGSELotacao <> "" And lfModoEdicao <> 1 Then
            Dim resp As MsgBoxResult = MsgBox6("Exclui o registro das outras lotações do GHE?", vbQuestion + vbYesNo, "Aviso")
            If resp = vbYes Then

                With oGSELotVinc
                    iLota = 0
                    .CodEmpresa = P_EmpLotac
                    .TotalSet = True
                    Call .MontaSet()
                    Do While .Retorno = 0
                        ' The filters match the ones sSalva uses, so a delete reaches the same
                        ' departments and positions that a spread save wrote.
                        If .CodGSE = sGSELotacao Then
                            If oModObj.CR_f77LotacaoUnidade(HSIS.CodEmpresa, S_mapNroFilial, P_EmpLotac, .CodLotacao) Then
                                iLota = iLota + 1
                                ReDim Preserve vtCodLotacao(iLota)
                                vtCodLotacao(iLota) = .CodLotacao
                            End If
                        End If
                        .LeProximo()
                    Loop
                    If iLota = 0 Then
                        sMens = "O Grupo Homogêneo de Exposição (GHE) - Lotação não possui lotações vinculadas ou as lotações"
                        sMens = sMens & " não estão vinculadas à unidades!"
                        MsgBox6(sMens, vbOKOnly + vbCritical, "Crítica")
                        MousePointer = vbDefault
                        Exit Sub
                    End If
                End With

            End If
        End If

        ReDim vtCodCargo(0)
        If sGSECargo <> "" And lfModoEdicao <> 1 Then
            Dim resp As MsgBoxResult = MsgBox6("Exclui o registro dos outros cargos do GHE?", vbQuestion + vbYesNo, "Aviso")
            If resp = vbYes Then
                With oGSECrgVinc
                    iCargo = 0
                    .CodEmpresa = P_EmpCargo
                    .TotalSet = True
                    Call .MontaSet()
                    Do While .Retorno = 0
                        If .CodGSE = sGSECargo Then
                            If oModObj.CR_f77CargoHabilitado(P_EmpCargo, .CodCargo) Then
                                iCargo = iCargo + 1
                                ReDim Preserve vtCodCargo(iCargo)
                                vtCodCargo(iCargo) = .CodCargo
                            End If
                        End If
                        .LeProximo()
                    Loop
                    If iCargo = 0 Then
                        sMens = "O Grupo Homogêneo de Exposição (GHE) - Cargo não possui cargos vinculados!"
                        MsgBox6(sMens, vbOKOnly + vbCritical, "Crítica")
                        MousePointer = vbDefault
                        Exit Sub
                    End If
                End With
            End If
        End If

        ' The outer loop takes one department per pass, and the inner loop takes one position per
        ' pass, which gives the full cross product. With departments 1 to 2 and no group
        ' positions, two deletes run under (L1, screen position) and (L2, screen position). With
        ' both lists empty, one delete runs under the on-screen key.
        iQtdeLotacao = 1
        Do While Not bFim
            If UBound6(vtCodLotacao, 1) <> 0 Then
                For iLota = iQtdeLotacao To UBound6(vtCodLotacao, 1)
                    S_mapCodLotacao = vtCodLotacao(iLota)
                    iQtdeLotacao = iQtdeLotacao + 1
                    If iLota = UBound6(vtCodLotacao, 1) Then
                        bFim = True
                    End If
                    Exit For
                Next
            Else
                bFim = True
            End If

            ' The position counter is reset on every department pass, so each department is paired
            ' with every group position.
            iQtdeCargo = 1
            bFimCargo = False
            Do While Not bFimCargo
                If UBound6(vtCodCargo, 1) <> 0 Then
                    For iCargo = iQtdeCargo To UBound6(vtCodCargo, 1)
                        S_mapCodCargo = vtCodCargo(iCargo)
                        iQtdeCargo = iQtdeCargo + 1
                        If iCargo = UBound6(vtCodCargo, 1) Then
                            bFimCargo = True
                        End If
                        Exit For
                    Next
                Else
                    bFimCargo = True
                End If

                ' The key is built from the S_map* fields the loops have just set, plus the
                ' on-screen group, risk, date and equipment code.
                With oEquip
                    .CodEmpresa = HSIS.CodEmpresa
                    .NroFilial = S_mapNroFilial
                    .CodLotacao = S_mapCodLotacao
                    .CodCargo = S_mapCodCargo
                    .CodGrupoRisco = S_mapCodGrupoRisco
                    .CodRisco = S_mapCodRisco
                    .DataRegistro = S_mapDtRegistro
                    .codEquipamento = O_sreCodEquipamento
                    Call .Exclui()
                    If .Retorno = 0 Then
                        Call oAudit.CR_Registra("Mapa de Riscos/Inclui/Empresa/Filial/Lotação/Cargo/GrupoRisco/CodRisco/DataRegistro: " & HSIS.CodEmpresa & "/" & S_mapNroFilial & "/" & S_mapCodLotacao & "/" & S_mapCodCargo & "/" & S_mapCodGrupoRisco & "/" & S_mapCodRisco & "/" & S_mapDtRegistro & " Equip.: " & O_sreCodEquipamento)
                        ' The grid is reloaded after each successful delete, under the pair just
                        ' processed.
                        Call sMostraGrid()
                    End If
                End With
            Loop
        Loop
        ' The on-screen department and position are restored, so the final grid and any later save
        ' use the record shown.
        S_mapCodLotacao = sLotAnt
        S_mapCodCargo = sCargoAnt
        Call sMostraGrid()


        MousePointer = vbDefault
        Exit Sub
TrataErro:
        oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Exclusão Equipamento")
        MousePointer = vbDefault
    End Sub

End Class
