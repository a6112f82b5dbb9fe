' Event handlers for the risk-map edit form: they keep the on-screen controls in step with user
' choices and picklist results. Most change, click and key hooks end by calling sSetEdicao. The
' scope option groups for cargo and lotação drive each other when O_SAU.O_Opcoes.TipoGHE is 2, so
' one choice can force the other group and lock the frame. PL1_Change routes each picklist result
' by its index into the matching text boxes, captions and the form-level S_map* codes, and enables
' the physical-risk tabs. The numeric measurement boxes share one rule: a typed period becomes a
' comma, and the value is normalised to four decimals on Enter or on leaving the field.
Imports VBLibrary.VB6Methods

Partial Class f76MapaRiscoEditaNew
    Inherits VBLibrary.VB6Form

#Region "Controles"

    ''' <summary>
    ''' Any edit of the inscription number goes through sSetEdicao, like the other field hooks
    ''' below.
    ''' </summary>
    Private Sub MskNrInsc_Change() Handles MskNrInsc.Change
        '---------------------
        Call sSetEdicao()
    End Sub

    ''' <summary>
    ''' Reapplies the mask that matches the selected inscription type each time the box gains focus,
    ''' so the box always shows the layout for the current option.
    ''' </summary>
    Private Sub MskNrInsc_GotFocus() Handles MskNrInsc.GotFocus
        ' ----------------------------------
        On Error Resume Next
        ' Mask and Format are blanked before the new mask is set, so no layout from a previous
        ' inscription type remains on the box.
        MskNrInsc.Mask = ""
        MskNrInsc.Format = ""

        ' Only the first checked option of optESTpInsc applies. If none is checked, the box keeps
        ' no mask and accepts free text.
        If optESTpInsc(0).Value Then
            MskNrInsc.Mask = CgcMask
            MskNrInsc.SetFocus()
        ElseIf optESTpInsc(1).Value Then
            MskNrInsc.Mask = CAEPFMask
            MskNrInsc.SetFocus()

        ElseIf optESTpInsc(2).Value Then
            MskNrInsc.Mask = CeiMask
            MskNrInsc.SetFocus()
        End If
    End Sub

    ''' <summary>
    ''' Sets up the cargo fields for the chosen scope: 0 individual, 1 environment, 2 GHE group.
    ''' Each branch clears the code, name and group caption, so a code picked under another scope
    ''' cannot carry over.
    ''' </summary>
    Private Sub opAbrangCargo_Click(ByRef Index As Short)
        '-----------------------------------------------

        If Index = 0 Then   'individual
            lblCodCargo.Caption = "Cargo"
            lblNomeCargo.Caption = ""
            txCodCargo.Text = ""
            lblGSECargo.Caption = ""
            lblNomeCargo.Visible = True
            lblCodCargo.Visible = True
            txCodCargo.Visible = True
            cmdPLst(3).Visible = True
        ElseIf Index = 1 Then 'meio ambiente
            lblNomeCargo.Caption = ""
            txCodCargo.Text = ""
            lblGSECargo.Caption = ""
            ' With environment scope no cargo is chosen, so the stored cargo code is fixed at "0".
            ' The code box and its picklist button are then hidden.
            S_mapCodCargo = "0"
            lblNomeCargo.Visible = False
            lblCodCargo.Visible = False
            txCodCargo.Visible = False  '12/01/2005
            cmdPLst(3).Visible = False
        ElseIf Index = 2 Then
            lblCodCargo.Caption = "GHE - Cargo"
            lblNomeCargo.Caption = ""
            txCodCargo.Text = ""
            lblGSECargo.Caption = ""
            lblNomeCargo.Visible = True
            lblCodCargo.Visible = True
            txCodCargo.Visible = True

            cmdPLst(3).Visible = True

            ' With TipoGHE 2, a GHE cargo needs GHE lotação as well. The Not check stops the loop.
            ' Example: the user clicks cargo 2, lotação(1) is off, so it is set and
            ' opAbrangLotacao_Click(1) runs. Cargo(2) is already on, so that handler does not call
            ' back.
            If (O_SAU.O_Opcoes.TipoGHE = 2) And Not opAbrangLotacao(1).Value Then
                opAbrangLotacao(1).Value = True
                Call opAbrangLotacao_Click(1)
                ' The scope frame stays disabled until lotação scope 0 is chosen again, which
                ' re-enables it.
                frAbrangencia.Enabled = False
            End If

        End If
    End Sub

    ''' <summary>
    ''' Sets up the lotação fields for scope 0 individual or 1 GHE, and clears the code, name and
    ''' group caption each time.
    ''' </summary>
    Private Sub opAbrangLotacao_Click(ByRef Index As Short)
        '--------------------------------------------------

        If Index = 0 Then   'individual
            lblCodLotacao.Caption = "Lotação"
            lblNomeLotacao.Caption = ""
            txCodLotacao.Text = ""
            lblGSELotacao.Caption = ""

            ' Under TipoGHE 2, leaving GHE lotação also unlocks the scope frame and returns cargo
            ' to individual scope, undoing the lock from the GHE branches.
            If O_SAU.O_Opcoes.TipoGHE = 2 Then
                frAbrangencia.Enabled = True
                opAbrangCargo(0).Value = True
                Call opAbrangCargo_Click(0)
            End If

        ElseIf Index = 1 Then
            lblCodLotacao.Caption = "GHE - Lotação"
            lblNomeLotacao.Caption = ""
            txCodLotacao.Text = ""
            lblGSELotacao.Caption = ""

            ' Mirror of the cargo rule: GHE lotação forces GHE cargo, with the same Not guard
            ' against mutual recursion.
            If (O_SAU.O_Opcoes.TipoGHE = 2) And Not opAbrangCargo(2).Value Then
                opAbrangCargo(2).Value = True
                Call opAbrangCargo_Click(2)
                frAbrangencia.Enabled = False
            End If
        End If

    End Sub

    Private Sub opBioGravidade_Click(ByRef Index As Short)
        '-------------------------------------------------
        Call sSetEdicao()
    End Sub

    Private Sub opCalorAtiv_Click(ByRef Index As Short)
        '---------------------------------------------
        Call sSetEdicao()
    End Sub

    ''' <summary>
    ''' A double click unchecks the clicked option, so the group can be left with no choice at all.
    ''' The other DblClick handlers below do the same for their groups.
    ''' </summary>
    Private Sub opCalorAtiv_DblClick(ByRef Index As Short)
        '------------------------------------------------
        opCalorAtiv(Index).Value = False
    End Sub

    Private Sub opCalorDesc_Click(ByRef Index As Short)
        '---------------------------------------------
        Call sSetEdicao()
    End Sub

    Private Sub opCalorDesc_DblClick(ByRef Index As Short)
        '------------------------------------------------
        opCalorDesc(Index).Value = False
    End Sub

    Private Sub opGerAvaliado_Click(ByRef Index As Short)
        '----------------------------------------------
        Call sSetEdicao()
    End Sub

    Private Sub opGerCausaEstresse_Click(ByRef Index As Short)
        '-----------------------------------------------------
        Call sSetEdicao()
    End Sub

    Private Sub opGerCausaFadiga_Click(ByRef Index As Short)
        '--------------------------------------------------
        Call sSetEdicao()
    End Sub

    Private Sub opGerExp_Click(ByRef Index As Short)
        '------------------------------------------
        Call sSetEdicao()
    End Sub

    Private Sub opGerExp_DblClick(ByRef Index As Short)
        '---------------------------------------------
        opGerExp(Index).Value = False
    End Sub

    Private Sub opGerNecessAfastamento_Click(ByRef Index As Short)
        '-----------------------------------------------------
        Call sSetEdicao()
    End Sub

    Private Sub opGerNecessIntervencao_Click(ByRef Index As Short)
        '----------------------------------------------------
        Call sSetEdicao()
    End Sub

    Private Sub opLocalAmbiente_Click(ByRef Index As Short)
        '-----------------------------------------------
        'Local do Ambiente:1-Interno ao estabelecimento
        '                  2-Externo a estabelecimento
        '                  3-Interno/Externo sem exposição
        '---------------------------------------------------

        Call sSetEdicao()

        ' Indices 0 and 1 clear the inscription type and number and disable the contractor frame,
        ' so no contractor inscription is kept for those locations. Any other index re-enables the
        ' frame and leaves its values as they are.
        If Index = 0 Or Index = 1 Then
            optESTpInsc(0).Value = False
            optESTpInsc(1).Value = False
            optESTpInsc(2).Value = False
            MskNrInsc.Mask = ""
            MskNrInsc.Format = ""
            MskNrInsc.Text = ""
            frContratante.Enabled = False
        Else
            frContratante.Enabled = True
        End If

    End Sub

    Private Sub opPotAcid_Click(ByRef Index As Short)
        '------------------------------------------
        Call sSetEdicao()
    End Sub

    Private Sub opPotAcid_DblClick(ByRef Index As Short)
        '---------------------------------------------
        opPotAcid(Index).Value = False
    End Sub

    Private Sub opRadTipo_Click(ByRef Index As Short)
        '-------------------------------------------------
        Call sSetEdicao()
    End Sub

    Private Sub opRuidoImpacto_Click(ByRef Index As Short)
        '-------------------------------------------------
        Call sSetEdicao()
    End Sub

    Private Sub opRuidoImpacto_DblClick(ByRef Index As Short)
        '--------------------------------------------------
        opRuidoImpacto(Index).Value = False
    End Sub

    ''' <summary>
    ''' Switching inscription type discards the number typed under the old type and applies the new
    ''' mask.
    ''' </summary>
    Private Sub optESTpInsc_Click(ByRef Index As Short)
        ' ------------------------------------------------------

        Call sSetEdicao()

        ' Text is cleared together with Mask and Format, so digits entered under one mask are
        ' never reinterpreted under another.
        MskNrInsc.Mask = ""
        MskNrInsc.Format = ""
        MskNrInsc.Text = ""

        If optESTpInsc(0).Value Then
            MskNrInsc.Mask = CgcMask
            ' Focus moves to the number box only during user interaction. While lfLoading or
            ' lfTbVz is set, the option is being set by code and focus is left alone.
            If lfLoading Or lfTbVz Then

            Else
                MskNrInsc.SetFocus()
            End If
        ElseIf optESTpInsc(1).Value Then
            MskNrInsc.Mask = CAEPFMask
            If lfLoading Or lfTbVz Then

            Else
                MskNrInsc.SetFocus()
            End If
        ElseIf optESTpInsc(2).Value Then
            MskNrInsc.Mask = CeiMask
            If lfLoading Or lfTbVz Then

            Else
                MskNrInsc.SetFocus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Receives a picklist selection. Indice chooses the target: 0 lotação, 1 risk, 2 technical
    ''' name, 3 cargo, 4 new cargo, 5 linked exam, 6 linked GPS. Retorno1 is the code and Retorno2
    ''' the description.
    ''' </summary>
    Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change
        '-----------------------------
        If Status = False Then
            MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
            Exit Sub
        End If


        ' lD is passed to the cold/heat query below and tested afterwards to choose between the
        ' cold and heat frames.
        Dim lD As Short

        If Indice = 0 Then  'Lotacao
            txCodLotacao.Text = PL1.Retorno1
            lblNomeLotacao.Caption = PL1.Retorno2
            S_mapCodLotacao = PL1.Retorno1
            'Alterado para not 49 em 160401
            If (O_SAU.O_Opcoes.TipoGHE = 2) And opAbrangLotacao(1).Value Then
                txCodCargo.Text = PL1.Retorno1
                lblNomeCargo.Caption = PL1.Retorno2
                S_mapCodCargo = txCodCargo.Text
                lblGSECargo.Caption = ""
            End If
        ElseIf Indice = 1 Then  'Risco
            txCodRisco.Text = PL1.Retorno1
            lblNomeRisco.Caption = PL1.Retorno2
            S_mapCodRisco = txCodRisco.Text
            ' Retorno3 is stored separately from the risk code and name.
            sCodFatorRisco = PL1.Retorno3  '####-09/09/03

            ' Tabs are only reconfigured for risk group 1. For other groups the tab state from the
            ' previous selection stays in place.
            If S_mapCodGrupoRisco = 1 Then 'físico
                ' Every physical subtab and the parent tab are disabled first, then each of the
                ' six fBuscaRscFisico queries (kinds 1 to 6) that returns 1 re-enables its own
                ' tab.
                SSTab1.TabEnabled(2) = False

                SSTab3.TabEnabled(0) = False
                SSTab3.TabEnabled(1) = False
                SSTab3.TabEnabled(2) = False
                SSTab3.TabEnabled(3) = False
                SSTab3.TabEnabled(4) = False
                SSTab3.TabEnabled(5) = False

                If oSauRsc.fBuscaRscFisico(P_EmpExMed, 1, S_mapCodRisco, 1, 0) = 1 Then
                    SSTab1.TabEnabled(2) = True
                    SSTab3.TabEnabled(1) = True
                    ' Each match also selects its tab, so with several matches the last one wins.
                    ' Example: kinds 1 and 4 match, so subtabs 1 and 3 are enabled and subtab 3
                    ' stays selected. The parent always returns to tab 0.
                    SSTab3.Tab = 1
                    SSTab1.Tab = 0
                End If

                ' Kind 2 maps to subtab 0, not 1. The kind-to-tab order differs only for the first
                ' two queries.
                If oSauRsc.fBuscaRscFisico(P_EmpExMed, 1, S_mapCodRisco, 2, lD) = 1 Then
                    SSTab1.TabEnabled(2) = True
                    SSTab3.TabEnabled(0) = True
                    SSTab3.Tab = 0
                    SSTab1.Tab = 0

                    ' After the kind 2 query, lD 2 enables only the cold frame and 1 only the heat
                    ' frame. Any other value disables both.
                    If lD = 2 Then      ' 12/12/2001
                        frFrio.Enabled = True
                        frCalor.Enabled = False
                    ElseIf lD = 1 Then
                        frCalor.Enabled = True
                        frFrio.Enabled = False
                    Else
                        frCalor.Enabled = False
                        frFrio.Enabled = False
                    End If

                End If

                If oSauRsc.fBuscaRscFisico(P_EmpExMed, 1, S_mapCodRisco, 3, 0) = 1 Then
                    SSTab1.TabEnabled(2) = True
                    SSTab3.TabEnabled(2) = True
                    SSTab3.Tab = 2
                    SSTab1.Tab = 0
                End If
                If oSauRsc.fBuscaRscFisico(P_EmpExMed, 1, S_mapCodRisco, 4, 0) = 1 Then
                    SSTab1.TabEnabled(2) = True
                    SSTab3.TabEnabled(3) = True
                    SSTab3.Tab = 3
                    SSTab1.Tab = 0
                End If
                If oSauRsc.fBuscaRscFisico(P_EmpExMed, 1, S_mapCodRisco, 5, 0) = 1 Then
                    SSTab1.TabEnabled(2) = True
                    SSTab3.TabEnabled(4) = True
                    SSTab3.Tab = 4
                    SSTab1.Tab = 0
                End If
                If oSauRsc.fBuscaRscFisico(P_EmpExMed, 1, S_mapCodRisco, 6, 0) = 1 Then
                    SSTab1.TabEnabled(2) = True
                    SSTab3.TabEnabled(5) = True
                    SSTab3.Tab = 5
                    SSTab1.Tab = 0
                End If
            End If
        ElseIf Indice = 2 Then  'denominacao tecnica
            ' Only the description is used for the technical name; the code in Retorno1 is not
            ' kept.
            txDenomTecnica.Text = PL1.Retorno2

        ElseIf Indice = 3 Then

            ' Mirror of the lotação case: under TipoGHE 2 with GHE lotação, a chosen cargo group
            ' also fills lotação.
            txCodCargo.Text = PL1.Retorno1
            lblNomeCargo.Caption = PL1.Retorno2
            S_mapCodCargo = txCodCargo.Text
            lblGSECargo.Caption = ""
            If (O_SAU.O_Opcoes.TipoGHE = 2) And opAbrangLotacao(1).Value Then
                txCodLotacao.Text = PL1.Retorno1
                lblNomeLotacao.Caption = PL1.Retorno2
                S_mapCodLotacao = PL1.Retorno1
            End If
        ElseIf Indice = 4 Then
            txCodCargoNovo.Text = PL1.Retorno1
            lblNomeCargoNovo.Caption = PL1.Retorno2
        ElseIf Indice = 5 Then
            ' The exam code is stored in the form field before sIncluiExame runs, which reads it
            ' from there.
            sCodExameVinc = PL1.Retorno1
            Call sIncluiExame()
            '24/03/2015 - GPS
        ElseIf Indice = 6 Then
            txCodGpsVinculada.Text = PL1.Retorno1
            lblGPS.Caption = PL1.Retorno2
        End If

        ' The default cursor is restored on every path that reaches the end, just as in the early
        ' exit.
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

    End Sub

    ''' <summary>
    ''' Picklist failures are passed to oErr.CR_TrataErros with code 16 and the caption "Picklist",
    ''' then the cursor is reset so it does not stay busy.
    ''' </summary>
    Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError
        '-------------------------------------------------------------------
        oErr.CR_TrataErros(CodErro, Descricao, 16, "Picklist")
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
    End Sub

    Private Sub txCausaRisco_Change() Handles txCausaRisco.Change
        '---------------------------
        Call sSetEdicao()
    End Sub

    ''' <summary>
    ''' Clearing the code, even down to spaces only, also clears the name, so a stale name cannot
    ''' stand beside an empty code.
    ''' </summary>
    Private Sub txCodCargo_Change() Handles txCodCargo.Change
        '-------------------------
        'Obriga nomear nome cargo em branco
        If Trim(txCodCargo.Text) = "" Then
            lblNomeCargo.Caption = ""
        End If
    End Sub

    ''' <summary>
    ''' Enter validates a typed cargo code. Individual scope checks it with CR_f76GetNomeCargo and
    ''' any other scope with CR_f77GetNomeGSECargo. A blank result means the code was not found.
    ''' </summary>
    Private Sub txCodCargo_KeyPress(ByRef KeyAscii As Short) Handles txCodCargo.KeyPress
        '-------------------------------------------

        If KeyAscii = 13 Then
            'se código preenchido e pressionou <enter>
            If Trim(txCodCargo.Text) = "" Then
            Else
                ' S_mapCodCargo changes only when the lookup returns a name. After a failed
                ' lookup, message 45 is shown and the previously accepted code is kept.
                If opAbrangCargo(0).Value = True Then 'individual-valida codigo no FPW019
                    lblNomeCargo.Caption = oModObj.CR_f76GetNomeCargo(P_EmpCargo, txCodCargo.Text)
                    If lblNomeCargo.Caption = "" Then
                        oErr.CR_Msg(45, 16, "Crítica")
                    Else
                        S_mapCodCargo = txCodCargo.Text
                    End If
                Else 'valida codigo GSE
                    lblNomeCargo.Caption = oModObj.CR_f77GetNomeGSECargo(P_EmpCargo, txCodCargo.Text)
                    If lblNomeCargo.Caption = "" Then
                        oErr.CR_Msg(45, 16, "Crítica")
                    Else
                        S_mapCodCargo = txCodCargo.Text
                    End If
                End If
            End If
        End If
    End Sub

    Private Sub txCodGpsVinculada_Change() Handles txCodGpsVinculada.Change
        '----------------------------------
        Call sSetEdicao()
    End Sub

    Private Sub txDenomTecnica_Change() Handles txDenomTecnica.Change
        '-----------------------------
        Call sSetEdicao()
    End Sub

    ''' <summary>
    ''' lfloadingMsk(0) is reset before the date mask is applied, so the date box gets its mask only
    ''' once it receives focus.
    ''' </summary>
    Private Sub txeData_GotFocus() Handles txeData.GotFocus
        '------------------------
        lfloadingMsk(0) = 0
        txeData.Mask = "##/##/####"

    End Sub


    Private Sub txeDataEliminacao_Change() Handles txeDataEliminacao.Change
        '----------------------------
        Call sSetEdicao()
    End Sub


    Private Sub txedtFimMonitoracao_Change() Handles txedtFimMonitoracao.Change

        Call sSetEdicao()

    End Sub

    Private Sub txedtIniMonitoracao_Change() Handles txedtIniMonitoracao.Change

        Call sSetEdicao()

    End Sub

    Private Sub txePreTempoExp_Change() Handles txePreTempoExp.Change
        ' ----------------------------
        Call sSetEdicao()

    End Sub


    Private Sub txeTempoExp_Change() Handles txeTempoExp.Change
        '-------------------------
        Call sSetEdicao()
    End Sub

    ''' <summary>
    ''' Gaining focus here does nothing, unlike the date box.
    ''' </summary>
    Private Sub txeTempoExp_GotFocus() Handles txeTempoExp.GotFocus
        '---------------------------
    End Sub

    Private Sub txFCNivMed_Change() Handles txFCNivMed.Change
        '-----------------------------
        Call sSetEdicao()
    End Sub

    ''' <summary>
    ''' A typed period is swapped for a comma on the fly, so decimals are entered with a comma.
    ''' </summary>
    Private Sub txFCNivMed_KeyPress(ByRef KeyAscii As Short) Handles txFCNivMed.KeyPress
        '-------------------------------------------
        If KeyAscii = Asc(".") Then
            KeyAscii = Asc(",")
        End If
        ' On Enter, text that is not numeric becomes 0, and the value is rewritten with the
        ' pattern #,##0.0000. Example: 1234,5 becomes 1.234,5000 in a comma-decimal locale. The
        ' other measurement boxes below repeat this handler.
        If KeyAscii = 13 Then
            If Not IsNumeric6(txFCNivMed.Text) Then
                txFCNivMed.Text = 0
            End If
            txFCNivMed.Text = Format6(txFCNivMed.Text, "#,##0.0000", 0, 0)
        End If
    End Sub

    ''' <summary>
    ''' On leaving, an empty box becomes 0. Non-numeric text is left as typed, unlike the Enter
    ''' path, which forces 0. Only numeric text is reformatted.
    ''' </summary>
    Private Sub txFCNivMed_LostFocus() Handles txFCNivMed.LostFocus
        '-----------------------------
        If txFCNivMed.Text = "" Then
            txFCNivMed.Text = 0
        End If
        If IsNumeric6(txFCNivMed.Text) Then
            txFCNivMed.Text = Format6(txFCNivMed.Text, "#,##0.0000", 0, 0)
        End If
    End Sub

    Private Sub txFCNivToler_Change() Handles txFCNivToler.Change
        '------------------------------
        Call sSetEdicao()
    End Sub

    ''' <summary>
    ''' Same comma swap and Enter normalisation as txFCNivMed, applied to the tolerance value.
    ''' </summary>
    Private Sub txFCNivToler_KeyPress(ByRef KeyAscii As Short) Handles txFCNivToler.KeyPress
        '--------------------------------------------
        If KeyAscii = Asc(".") Then
            KeyAscii = Asc(",")
        End If
        If KeyAscii = 13 Then
            If Not IsNumeric6(txFCNivToler.Text) Then
                txFCNivToler.Text = 0
            End If
            txFCNivToler.Text = Format6(txFCNivToler.Text, "#,##0.0000", 0, 0)
        End If
    End Sub

    ''' <summary>
    ''' Same leave rules: empty becomes 0 and only numeric text is reformatted to four decimals.
    ''' </summary>
    Private Sub txFCNivToler_LostFocus() Handles txFCNivToler.LostFocus
        '------------------------------
        If txFCNivToler.Text = "" Then
            txFCNivToler.Text = 0
        End If
        If IsNumeric6(txFCNivToler.Text) Then
            txFCNivToler.Text = Format6(txFCNivToler.Text, "#,##0.0000", 0, 0)
        End If
    End Sub

    Private Sub txFPreNivMed_Change() Handles txFPreNivMed.Change
        '-----------------------------
        Call sSetEdicao()
    End Sub


    ''' <summary>
    ''' Pressure measured value: same comma and Enter rules as the other measurement boxes.
    ''' </summary>
    Private Sub txFPreNivMed_KeyPress(ByRef KeyAscii As Short) Handles txFPreNivMed.KeyPress
        '-------------------------------------------
        If KeyAscii = Asc(".") Then
            KeyAscii = Asc(",")
        End If
        If KeyAscii = 13 Then
            If Not IsNumeric6(txFPreNivMed.Text) Then
                txFPreNivMed.Text = 0
            End If
            txFPreNivMed.Text = Format6(txFPreNivMed.Text, "#,##0.0000", 0, 0)
        End If
    End Sub

    ''' <summary>
    ''' Pressure measured value on leave: empty becomes 0, numeric text is reformatted, and other
    ''' text is kept.
    ''' </summary>
    Private Sub txFPreNivMed_LostFocus() Handles txFPreNivMed.LostFocus
        '-----------------------------
        If txFPreNivMed.Text = "" Then
            txFPreNivMed.Text = 0
        End If
        If IsNumeric6(txFPreNivMed.Text) Then
            txFPreNivMed.Text = Format6(txFPreNivMed.Text, "#,##0.0000", 0, 0)
        End If
    End Sub

    Private Sub txFPreNivToler_Change() Handles txFPreNivToler.Change
        '------------------------------
        Call sSetEdicao()
    End Sub

    ''' <summary>
    ''' Pressure tolerance: same comma swap and Enter normalisation to four decimals.
    ''' </summary>
    Private Sub txFPreNivToler_KeyPress(ByRef KeyAscii As Short) Handles txFPreNivToler.KeyPress
        '--------------------------------------------
        If KeyAscii = Asc(".") Then
            KeyAscii = Asc(",")
        End If
        If KeyAscii = 13 Then
            If Not IsNumeric6(txFPreNivToler.Text) Then
                txFPreNivToler.Text = 0
            End If
            txFPreNivToler.Text = Format6(txFPreNivToler.Text, "#,##0.0000", 0, 0)
        End If
    End Sub

    ''' <summary>
    ''' Pressure tolerance on leave follows the same empty-to-zero and reformat rules.
    ''' </summary>
    Private Sub txFPreNivToler_LostFocus() Handles txFPreNivToler.LostFocus
        '------------------------------
        If txFPreNivToler.Text = "" Then
            txFPreNivToler.Text = 0
        End If
        If IsNumeric6(txFPreNivToler.Text) Then
            txFPreNivToler.Text = Format6(txFPreNivToler.Text, "#,##0.0000", 0, 0)
        End If
    End Sub

    Private Sub txFRadDenominacao_Change() Handles txFRadDenominacao.Change
        '----------------------------------------
        Call sSetEdicao()
    End Sub

    Private Sub txFRadNivMed_Change() Handles txFRadNivMed.Change
        '-----------------------------
        Call sSetEdicao()
    End Sub

    ''' <summary>
    ''' Radiation measured value: a period becomes a comma, and Enter turns non-numeric text into 0
    ''' before formatting.
    ''' </summary>
    Private Sub txFRadNivMed_KeyPress(ByRef KeyAscii As Short) Handles txFRadNivMed.KeyPress
        '-------------------------------------------
        If KeyAscii = Asc(".") Then
            KeyAscii = Asc(",")
        End If
        If KeyAscii = 13 Then
            If Not IsNumeric6(txFRadNivMed.Text) Then
                txFRadNivMed.Text = 0
            End If
            txFRadNivMed.Text = Format6(txFRadNivMed.Text, "#,##0.0000", 0, 0)
        End If
    End Sub

    ''' <summary>
    ''' Radiation measured value on leave: empty becomes 0, numeric text gets four decimals, and
    ''' other text is kept.
    ''' </summary>
    Private Sub txFRadNivMed_LostFocus() Handles txFRadNivMed.LostFocus
        '-----------------------------
        If txFRadNivMed.Text = "" Then
            txFRadNivMed.Text = 0
        End If
        If IsNumeric6(txFRadNivMed.Text) Then
            txFRadNivMed.Text = Format6(txFRadNivMed.Text, "#,##0.0000", 0, 0)
        End If
    End Sub

    Private Sub txFRadNivToler_Change() Handles txFRadNivToler.Change
        '------------------------------
        Call sSetEdicao()
    End Sub

    ''' <summary>
    ''' Radiation tolerance: same Enter normalisation as the other measurement boxes.
    ''' </summary>
    Private Sub txFRadNivToler_KeyPress(ByRef KeyAscii As Short) Handles txFRadNivToler.KeyPress
        '--------------------------------------------
        If KeyAscii = Asc(".") Then
            KeyAscii = Asc(",")
        End If
        If KeyAscii = 13 Then
            If Not IsNumeric6(txFRadNivToler.Text) Then
                txFRadNivToler.Text = 0
            End If
            txFRadNivToler.Text = Format6(txFRadNivToler.Text, "#,##0.0000", 0, 0)
        End If
    End Sub

    ''' <summary>
    ''' Radiation tolerance on leave: same empty and numeric checks as above.
    ''' </summary>
    Private Sub txFRadNivToler_LostFocus() Handles txFRadNivToler.LostFocus
        '------------------------------
        If txFRadNivToler.Text = "" Then
            txFRadNivToler.Text = 0
        End If
        If IsNumeric6(txFRadNivToler.Text) Then
            txFRadNivToler.Text = Format6(txFRadNivToler.Text, "#,##0.0000", 0, 0)
        End If
    End Sub

    Private Sub txFrioTempMaxExp_Change() Handles txFrioTempMaxExp.Change
        '------------------------------------
        Call sSetEdicao()
    End Sub

    ''' <summary>
    ''' Maximum cold exposure time: the same four-decimal pattern is applied here as well.
    ''' </summary>
    Private Sub txFrioTempMaxExp_KeyPress(ByRef KeyAscii As Short) Handles txFrioTempMaxExp.KeyPress
        '-----------------------------------------------
        If KeyAscii = Asc(".") Then
            KeyAscii = Asc(",")
        End If
        If KeyAscii = 13 Then
            If Not IsNumeric6(txFrioTempMaxExp.Text) Then
                txFrioTempMaxExp.Text = 0
            End If
            txFrioTempMaxExp.Text = Format6(txFrioTempMaxExp.Text, "#,##0.0000", 0, 0)
        End If
    End Sub

    ''' <summary>
    ''' Maximum cold exposure time on leave: empty becomes 0 and numeric text is reformatted.
    ''' </summary>
    Private Sub txFrioTempMaxExp_LostFocus() Handles txFrioTempMaxExp.LostFocus
        '------------------------------------
        If txFrioTempMaxExp.Text = "" Then
            txFrioTempMaxExp.Text = 0
        End If
        If IsNumeric6(txFrioTempMaxExp.Text) Then
            txFrioTempMaxExp.Text = Format6(txFrioTempMaxExp.Text, "#,##0.0000", 0, 0)
        End If
    End Sub

    Private Sub txFrioTempMinDesc_Change() Handles txFrioTempMinDesc.Change
        '-----------------------------------------------
        Call sSetEdicao()
    End Sub

    ''' <summary>
    ''' Minimum cold rest value: same comma swap and Enter handling.
    ''' </summary>
    Private Sub txFrioTempMinDesc_KeyPress(ByRef KeyAscii As Short) Handles txFrioTempMinDesc.KeyPress
        '---------------------------------------------------
        If KeyAscii = Asc(".") Then
            KeyAscii = Asc(",")
        End If

        If KeyAscii = 13 Then
            If Not IsNumeric6(txFrioTempMinDesc.Text) Then
                txFrioTempMinDesc.Text = 0
            End If
            txFrioTempMinDesc.Text = Format6(txFrioTempMinDesc.Text, "#,##0.0000", 0, 0)
        End If
    End Sub

    ''' <summary>
    ''' Minimum cold rest value on leave: same empty-to-zero and reformat rules.
    ''' </summary>
    Private Sub txFrioTempMinDesc_LostFocus() Handles txFrioTempMinDesc.LostFocus
        '---------------------------------------------------
        If txFrioTempMinDesc.Text = "" Then
            txFrioTempMinDesc.Text = 0
        End If
        If IsNumeric6(txFrioTempMinDesc.Text) Then
            txFrioTempMinDesc.Text = Format6(txFrioTempMinDesc.Text, "#,##0.0000", 0, 0)
        End If

    End Sub

    Private Sub txFRNivMed_Change() Handles txFRNivMed.Change
        '-----------------------------
        Call sSetEdicao()
    End Sub

    ''' <summary>
    ''' Noise measured value: same comma swap and Enter handling as the other measurement boxes.
    ''' </summary>
    Private Sub txFRNivMed_KeyPress(ByRef KeyAscii As Short) Handles txFRNivMed.KeyPress
        '-------------------------------------------
        If KeyAscii = Asc(".") Then
            KeyAscii = Asc(",")
        End If
        If KeyAscii = 13 Then
            If Not IsNumeric6(txFRNivMed.Text) Then
                txFRNivMed.Text = 0
            End If
            txFRNivMed.Text = Format6(txFRNivMed.Text, "#,##0.0000", 0, 0)
        End If
    End Sub

    ''' <summary>
    ''' Noise measured value on leave: same empty-to-zero and reformat rules.
    ''' </summary>
    Private Sub txFRNivMed_LostFocus() Handles txFRNivMed.LostFocus
        '-----------------------------
        If txFRNivMed.Text = "" Then
            txFRNivMed.Text = 0
        End If
        If IsNumeric6(txFRNivMed.Text) Then
            txFRNivMed.Text = Format6(txFRNivMed.Text, "#,##0.0000", 0, 0)
        End If
    End Sub

    Private Sub txFRNivMedMax_Change() Handles txFRNivMedMax.Change
        '--------------------------------
        Call sSetEdicao()
    End Sub

    ''' <summary>
    ''' Noise maximum: same Enter handling. No check compares it against the minimum box.
    ''' </summary>
    Private Sub txFRNivMedMax_KeyPress(ByRef KeyAscii As Short) Handles txFRNivMedMax.KeyPress
        '-----------------------------------------------
        If KeyAscii = Asc(".") Then
            KeyAscii = Asc(",")
        End If
        If KeyAscii = 13 Then
            If Not IsNumeric6(txFRNivMedMax.Text) Then
                txFRNivMedMax.Text = 0
            End If
            txFRNivMedMax.Text = Format6(txFRNivMedMax.Text, "#,##0.0000", 0, 0)
        End If
    End Sub

    ''' <summary>
    ''' Noise maximum on leave: empty becomes 0 and numeric text gets four decimals.
    ''' </summary>
    Private Sub txFRNivMedMax_LostFocus() Handles txFRNivMedMax.LostFocus
        '--------------------------------
        If txFRNivMedMax.Text = "" Then
            txFRNivMedMax.Text = 0
        End If
        If IsNumeric6(txFRNivMedMax.Text) Then
            txFRNivMedMax.Text = Format6(txFRNivMedMax.Text, "#,##0.0000", 0, 0)
        End If
    End Sub

    Private Sub txFRNivMedMin_Change() Handles txFRNivMedMin.Change
        '--------------------------------
        Call sSetEdicao()
    End Sub


    ''' <summary>
    ''' Noise minimum: same comma swap and Enter handling.
    ''' </summary>
    Private Sub txFRNivMedMin_KeyPress(ByRef KeyAscii As Short) Handles txFRNivMedMin.KeyPress
        '-----------------------------------------------
        If KeyAscii = Asc(".") Then
            KeyAscii = Asc(",")
        End If
        If KeyAscii = 13 Then
            If Not IsNumeric6(txFRNivMedMin.Text) Then
                txFRNivMedMin.Text = 0
            End If
            txFRNivMedMin.Text = Format6(txFRNivMedMin.Text, "#,##0.0000", 0, 0)
        End If
    End Sub

    ''' <summary>
    ''' Noise minimum on leave follows the same rules as the maximum.
    ''' </summary>
    Private Sub txFRNivMedMin_LostFocus() Handles txFRNivMedMin.LostFocus
        '--------------------------------
        If txFRNivMedMin.Text = "" Then
            txFRNivMedMin.Text = 0
        End If
        If IsNumeric6(txFRNivMedMin.Text) Then
            txFRNivMedMin.Text = Format6(txFRNivMedMin.Text, "#,##0.0000", 0, 0)
        End If
    End Sub

    Private Sub txFRNivToler_Change() Handles txFRNivToler.Change
        '------------------------------
        Call sSetEdicao()

    End Sub

    ''' <summary>
    ''' Noise tolerance: same comma swap and Enter normalisation.
    ''' </summary>
    Private Sub txFRNivToler_KeyPress(ByRef KeyAscii As Short) Handles txFRNivToler.KeyPress
        '--------------------------------------------
        If KeyAscii = Asc(".") Then
            KeyAscii = Asc(",")
        End If
        If KeyAscii = 13 Then
            If Not IsNumeric6(txFRNivToler.Text) Then
                txFRNivToler.Text = 0
            End If
            txFRNivToler.Text = Format6(txFRNivToler.Text, "#,##0.0000", 0, 0)
        End If
    End Sub

    ''' <summary>
    ''' Noise tolerance on leave: empty becomes 0 and numeric text is reformatted.
    ''' </summary>
    Private Sub txFRNivToler_LostFocus() Handles txFRNivToler.LostFocus
        '------------------------------
        If txFRNivToler.Text = "" Then
            txFRNivToler.Text = 0
        End If
        If IsNumeric6(txFRNivToler.Text) Then
            txFRNivToler.Text = Format6(txFRNivToler.Text, "#,##0.0000", 0, 0)
        End If
    End Sub

    ''' <summary>
    ''' This box only has its change hook here, which marks the edit through sSetEdicao. It has no
    ''' comma swap and no formatting in this region.
    ''' </summary>
    Private Sub txFUmiNivMed_Change() Handles txFUmiNivMed.Change
        '------------------------------
        Call sSetEdicao()
    End Sub

#End Region

End Class
