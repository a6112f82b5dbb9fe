' Fills and resets the equipment edit form, and tracks whether its contents have been changed.
' sMostraTela does one of three things: it clears the screen for a new entry, clears it to an
' empty state, or reloads the equipment whose code is in txCodEquip through oEquip.MontaSet. On a
' reload it lays out the extinguisher, hose or audiometer fields by equipment type. The form-level
' flags lfLoading, lfTbVz and lfModoEdicao are shared with the click handlers. While lfLoading or
' lfTbVz is set, or a new entry is in progress (mode 1), control changes do not count as edits;
' otherwise a change sets mode 2 and enables Cancel and Confirm. cmdIncProx_Click offers to save
' pending edits before starting a new entry.
Option Strict Off
Option Explicit On

Partial Friend Class f76EquipSegurancaEdita
    Inherits VBLibrary.VB6Form

    ''' <summary>
    ''' pOper selects the action. 1 blanks every field for a new record, enables Cancel/Confirm,
    ''' sets mode 1 and returns without reading data. 2 blanks every field including the radio
    ''' choices, marks the form empty (lfTbVz), locks the code field and returns without reading. 3
    ''' clears lfTbVz, disables Cancel/Confirm and reloads. 4 does the same but leaves lfTbVz as it
    ''' was. Any other value skips the Select and goes straight to the reload.
    ''' </summary>
    Private Sub sMostraTela(ByVal pOper As Short)

        Dim liRet As Short
        Dim lsTpEquip As String = ""

        ' Errors go to Trata_Erro, which may resume at the next statement, so one failing control
        ' assignment does not necessarily stop the rest of the load.
        On Error GoTo Trata_Erro

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        Select Case pOper
            Case 1
                Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.TBCancel, CRToolBar80.crEnumTBBotaoStatus.Habilitado)
                Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.TBConfirm, CRToolBar80.crEnumTBBotaoStatus.Habilitado)
                ' Mode 1 marks a new record. The click handlers ignore changes in this mode, so
                ' Cancel/Confirm stay enabled as set just above.
                Me.lfModoEdicao = 1
                ' lfLoading is raised while the fields are reset, so control events fired by these
                ' assignments are not taken as user edits.
                lfLoading = True
                txCodEquip.Text = ""
                txDenominacao.Text = ""
                txTipEquip.Text = ""
                Me.opTpEquip(0).Value = False
                Me.opTpEquip(1).Value = False
                Me.opTpEquip(2).Value = False
                chkDesabilitada.Value = VBLibrary.VBRUN.CheckBoxConstants.vbUnchecked
                txValidade.Text = ""
                ' For a new record the validity radio groups default to index 1, whereas case 2
                ' leaves both options of each group unset.
                Me.opTpValidade(1).Value = True
                txNroCA.Text = ""
                txeValidadeCA.Text = ""
                txNroCRF.Text = ""
                txeValidadeCRF.Text = ""
                txNroCRI.Text = ""
                txeValidadeCRI.Text = ""
                txDescrEquip.Text = ""
                txNroCilindro.Text = ""
                txCapacidade.Text = ""
                cbTpCapacidade.ListIndex = 0
                txeFabricacao.Text = ""
                txTipoAgente.Text = ""
                lblTipoAgente.Caption = ""
                txClasseUso.Text = ""
                lblClasseUso.Caption = ""
                txExtValidadeCil.Text = ""
                Me.opExtTpValidadeCil(1).Value = True
                txExtValidadeTH.Text = ""
                Me.opExtTpValidadeTH(1).Value = True
                txExtValidadeInspecao.Text = ""
                Me.opExtTpValidadeInspecao(1).Value = True

                txMangValidadeTH.Text = ""
                Me.opMangTpValidadeTH(1).Value = True
                txMangValidadeInspecao.Text = ""
                Me.opMangTpValidadeInspecao(1).Value = True

                txMangueira.Text = ""
                txCodFabricante.Text = ""
                lblFabricante.Caption = ""
                txObservacao.Text = ""
                lblTipoQuantidade.Caption = ""
                lblTipoEquipamento.Caption = ""
                txLA(0).Text = "" : txLA(1).Text = "" : txLA(2).Text = "" : txLA(3).Text = "" : txLA(4).Text = "" : txLA(5).Text = "" : txLA(6).Text = "" : txLA(7).Text = "" : txLA(8).Text = "" : txLA(9).Text = ""
                txLO(0).Text = "" : txLO(1).Text = "" : txLO(2).Text = "" : txLO(3).Text = "" : txLO(4).Text = "" : txLO(5).Text = "" : txLO(6).Text = "" : txLO(7).Text = "" : txLO(8).Text = "" : txLO(9).Text = ""
                ' Cases 1 and 2 restore the generic layout: audiometric tab off, extinguisher and
                ' hose frames hidden, description box at full height.
                SSTab1.TabEnabled(1) = False
                Me.frExtintor.Visible = False
                Me.frMangueira.Visible = False
                txDescrEquip.Height = 3000
                lblUltAfericao.Visible = False
                txeUltAfericao.Visible = False
                txCodEquip.Enabled = True
                ' The code field is made editable only here, since a new record needs its key
                ' typed in; every successful load disables it again.
                txCodEquip.SetFocus()
                ' This path exits directly instead of going through Trata_Saida, so it must reset
                ' lfLoading and the cursor itself.
                lfLoading = False
                Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

                Exit Sub
            Case 2
                ' lfTbVz stays set after this call, so later control changes are not treated as
                ' edits until a case 3 call clears it.
                lfTbVz = True
                lfLoading = True
                txCodEquip.Text = ""
                txDenominacao.Text = ""
                txTipEquip.Text = ""
                Me.opTpEquip(0).Value = False
                Me.opTpEquip(1).Value = False
                Me.opTpEquip(2).Value = False
                chkDesabilitada.Value = VBLibrary.VBRUN.CheckBoxConstants.vbUnchecked
                txValidade.Text = ""
                Me.opTpValidade(0).Value = False
                Me.opTpValidade(1).Value = False
                txNroCA.Text = ""
                txeValidadeCA.Text = ""
                txNroCRF.Text = ""
                txeValidadeCRF.Text = ""
                txNroCRI.Text = ""
                txeValidadeCRI.Text = ""
                txDescrEquip.Text = ""
                txNroCilindro.Text = ""
                txCapacidade.Text = ""
                cbTpCapacidade.ListIndex = 0
                txeFabricacao.Text = ""
                txTipoAgente.Text = ""
                lblTipoAgente.Caption = ""
                txClasseUso.Text = ""
                lblClasseUso.Caption = ""
                txExtValidadeCil.Text = ""
                Me.opExtTpValidadeCil(0).Value = False
                Me.opExtTpValidadeCil(1).Value = False
                txExtValidadeTH.Text = ""
                Me.opExtTpValidadeTH(0).Value = False
                Me.opExtTpValidadeTH(1).Value = False
                txExtValidadeInspecao.Text = ""
                Me.opExtTpValidadeInspecao(0).Value = False
                Me.opExtTpValidadeInspecao(1).Value = False
                txMangValidadeTH.Text = ""
                Me.opMangTpValidadeTH(0).Value = False
                Me.opMangTpValidadeTH(1).Value = False
                txMangValidadeInspecao.Text = ""
                Me.opMangTpValidadeInspecao(0).Value = False
                Me.opMangTpValidadeInspecao(1).Value = False
                txMangueira.Text = ""
                txCodFabricante.Text = ""
                lblFabricante.Caption = ""
                txObservacao.Text = ""
                lblTipoQuantidade.Caption = ""
                lblTipoEquipamento.Caption = ""
                txLA(0).Text = "" : txLA(1).Text = "" : txLA(2).Text = "" : txLA(3).Text = "" : txLA(4).Text = "" : txLA(5).Text = "" : txLA(6).Text = "" : txLA(7).Text = "" : txLA(8).Text = "" : txLA(9).Text = ""
                txLO(0).Text = "" : txLO(1).Text = "" : txLO(2).Text = "" : txLO(3).Text = "" : txLO(4).Text = "" : txLO(5).Text = "" : txLO(6).Text = "" : txLO(7).Text = "" : txLO(8).Text = "" : txLO(9).Text = ""
                SSTab1.TabEnabled(1) = False
                Me.frExtintor.Visible = False
                Me.frMangueira.Visible = False
                txDescrEquip.Height = 3000
                lblUltAfericao.Visible = False
                txeUltAfericao.Visible = False
                txCodEquip.Enabled = False
                Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.TBCancel, CRToolBar80.crEnumTBBotaoStatus.Habilitado)
                Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.TBConfirm, CRToolBar80.crEnumTBBotaoStatus.Habilitado)
                lfModoEdicao = 0
                ' Jumps past the reload, because txCodEquip is now blank and there is nothing to
                ' look up.
                GoTo Trata_Saida
            ' Case 4 falls through to the reload without touching lfTbVz.
            Case 4
                Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.TBCancel, CRToolBar80.crEnumTBBotaoStatus.Desabilitado)
                Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.TBConfirm, CRToolBar80.crEnumTBBotaoStatus.Desabilitado)
                lfModoEdicao = 0

            Case 3
                lfTbVz = False
                Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.TBCancel, CRToolBar80.crEnumTBBotaoStatus.Desabilitado)
                Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.TBConfirm, CRToolBar80.crEnumTBBotaoStatus.Desabilitado)
                lfModoEdicao = 0
        End Select

        ' Kept True for the whole reload, so the Click handlers fired by setting chkDesabilitada,
        ' cbTpCapacidade and the radio buttons leave lfModoEdicao at 0.
        lfLoading = True

        With oEquip

            ' The record is looked up by company P_EmpEquip and by the code currently in
            ' txCodEquip. When MontaSet leaves Retorno nonzero, no field is touched and the screen
            ' keeps its previous contents.
            .CodEmpresa = P_EmpEquip
            .CodEquipamento = txCodEquip.Text
            .TotalSet = False
            .MontaSet()

            If .Retorno = 0 Then

                txCodEquip.Text = .CodEquipamento
                txDenominacao.Text = .Denominacao
                chkDesabilitada.Value = .EquipDescartavel
                txTipEquip.Text = .TipoEquipamento
                lblTipoEquipamento.Caption = CR77Lib.oModObj.CR_fGetDescrCarac("TPEQUIP", VBLibrary.VB6SpecialMethods.ByVal6(Of String)(.TipoEquipamento))

                ' The TPEQUIP characteristic code maps to a category button: "1" selects option 0,
                ' "2" option 1, "9" option 2. Any other result clears all three.
                lsTpEquip = CR77Lib.oModObj.CR_fGetCodPteCarac("TPEQUIP", txTipEquip.Text, 0)

                If lsTpEquip = "1" Then
                    opTpEquip(0).Value = True
                ElseIf lsTpEquip = "2" Then
                    opTpEquip(1).Value = True
                ElseIf lsTpEquip = "9" Then
                    opTpEquip(2).Value = True
                Else
                    opTpEquip(0).Value = False
                    opTpEquip(1).Value = False
                    opTpEquip(2).Value = False
                End If

                ' Audiometer-only controls are hidden here and shown again only in the AUDIOM
                ' branch below.
                lblUltAfericao.Visible = False
                txeUltAfericao.Visible = False
                SSTab1.TabEnabled(1) = False

                ' Certificate fields are filled and enabled before the type branch, so that the
                ' branch can blank and lock them afterwards for particular types.
                txNroCA.Text = oEquip.NroCA
                txeValidadeCA.Text = oEquip.ValidadeCA
                txNroCRF.Text = oEquip.NroCRF
                txeValidadeCRF.Text = oEquip.ValidadeCRF
                txNroCRI.Text = oEquip.NroCRI
                txeValidadeCRI.Text = oEquip.ValidadeCRI

                txNroCA.Enabled = True
                txeValidadeCA.Enabled = True
                txNroCRF.Enabled = True
                txeValidadeCRF.Enabled = True
                txNroCRI.Enabled = True
                txeValidadeCRI.Enabled = True

                ' The type is compared trimmed and upper-cased, so " ext " matches EXT. EXT and
                ' MANG shrink the description box to 915 to make room for their frame, and relabel
                ' the validity field.
                If UCase(Trim(txTipEquip.Text)) = "EXT" Then

                    Me.frExtintor.Visible = True
                    Me.frMangueira.Visible = False
                    txDescrEquip.Height = 915
                    lblValidade.Caption = "Val. Carga"

                    ' When the login's CustomID is CST0065, the CA/CRF/CRI values just loaded for
                    ' an extinguisher are discarded and their fields locked.
                    If CR77LibLogin.HSIS.CustomID = "CST0065" Then

                        txNroCA.Text = "" : txeValidadeCA.Text = "" : txNroCRF.Text = "" : txeValidadeCRF.Text = "" : txNroCRI.Text = "" : txeValidadeCRI.Text = ""
                        txNroCA.Enabled = False : txeValidadeCA.Enabled = False : txNroCRF.Enabled = False : txeValidadeCRF.Enabled = False : txNroCRI.Enabled = False : txeValidadeCRI.Enabled = False

                    End If

                ElseIf UCase(Trim(txTipEquip.Text)) = "MANG" Then

                    Me.frExtintor.Visible = False
                    Me.frMangueira.Visible = True
                    txDescrEquip.Height = 915
                    lblValidade.Caption = "Val. Empatação"

                    ' The same CustomID rule applies to hoses.
                    If CR77LibLogin.HSIS.CustomID = "CST0065" Then

                        txNroCA.Text = "" : txeValidadeCA.Text = "" : txNroCRF.Text = "" : txeValidadeCRF.Text = "" : txNroCRI.Text = "" : txeValidadeCRI.Text = ""
                        txNroCA.Enabled = False : txeValidadeCA.Enabled = False : txNroCRF.Enabled = False : txeValidadeCRF.Enabled = False : txNroCRI.Enabled = False : txeValidadeCRI.Enabled = False

                    End If

                ElseIf UCase(Trim(txTipEquip.Text)) = "AUDIOM" Then
                    ' Audiometers keep the full description height, show the last calibration date
                    ' and enable the limits tab.
                    Me.frExtintor.Visible = False
                    Me.frMangueira.Visible = False
                    txDescrEquip.Height = 3000
                    lblValidade.Caption = "Validade"
                    lblUltAfericao.Visible = True
                    txeUltAfericao.Visible = True
                    SSTab1.TabEnabled(1) = True
                Else
                    Me.frExtintor.Visible = False
                    Me.frMangueira.Visible = False
                    txDescrEquip.Height = 3000
                    lblValidade.Caption = "Validade"
                    SSTab1.TabEnabled(1) = False
                End If

                txValidade.Text = .ValidadeEquipamento

                ' A TpValidade of 1 selects option 0; any other value, including 0, selects option
                ' 1. The extinguisher and hose validity groups below follow the same mapping.
                If .TpValidade = 1 Then
                    Me.opTpValidade(0).Value = True
                Else
                    Me.opTpValidade(1).Value = True
                End If

                ' The description, like the observation text further down, is stored in four parts
                ' and shown joined with no separator.
                txDescrEquip.Text = .DescrEquipamento1 & .DescrEquipamento2 & .DescrEquipamento3 & .DescrEquipamento4

                txNroCilindro.Text = .ExtNroCilindro
                txCapacidade.Text = .ExtCapacidade

                ' ExtTipoCapacidade "1" or "2" picks list entry 0 or 1. Any other value leaves the
                ' combo at its current index, which for cases 3 and 4 can still be the one from
                ' the previously shown record.
                If .ExtTipoCapacidade = "1" Then
                    cbTpCapacidade.ListIndex = 0
                ElseIf .ExtTipoCapacidade = "2" Then
                    cbTpCapacidade.ListIndex = 1
                End If

                ' ExtDataFabricacao serves two purposes: it is the manufacture date for
                ' extinguishers and the last calibration date for every other type. txeUltAfericao
                ' is visible only for AUDIOM.
                If UCase(Trim(txTipEquip.Text)) = "EXT" Then
                    txeFabricacao.Text = .ExtDataFabricacao
                Else
                    txeUltAfericao.Text = .ExtDataFabricacao
                End If

                txTipoAgente.Text = .ExtTipoAgente
                ' Each code box has a label showing the description looked up in its
                ' characteristic table: TPAGENTE here, then CLASSEAG and TPQTDE below.
                lblTipoAgente.Caption = CR77Lib.oModObj.CR_fGetDescrCarac("TPAGENTE", VBLibrary.VB6SpecialMethods.ByVal6(Of String)(oEquip.ExtTipoAgente))

                txClasseUso.Text = .ExtClasseUso
                lblClasseUso.Caption = CR77Lib.oModObj.CR_fGetDescrCarac("CLASSEAG", VBLibrary.VB6SpecialMethods.ByVal6(Of String)(oEquip.ExtClasseUso))

                txExtValidadeCil.Text = .ExtValidadeCil

                If .ExtTpValidadeCil = 1 Then
                    Me.opExtTpValidadeCil(0).Value = True
                Else
                    Me.opExtTpValidadeCil(1).Value = True
                End If
                txExtValidadeTH.Text = .ExtValidadeTH

                If .ExtTpValidadeTH = 1 Then
                    Me.opExtTpValidadeTH(0).Value = True
                Else
                    Me.opExtTpValidadeTH(1).Value = True
                End If
                txExtValidadeInspecao.Text = .ExtValidadeInspecao

                If .ExtTpValidadeInspecao = 1 Then
                    Me.opExtTpValidadeInspecao(0).Value = True
                Else
                    Me.opExtTpValidadeInspecao(1).Value = True
                End If

                ' Extinguisher and hose values are loaded for every type; only the visibility of
                ' their frames depends on the type.
                txMangueira.Text = .MangDiametro

                txMangValidadeTH.Text = .MangValidadeTH
                If .MangTpValidadeTH = 1 Then
                    Me.opMangTpValidadeTH(0).Value = True
                Else
                    Me.opMangTpValidadeTH(1).Value = True
                End If
                txMangValidadeInspecao.Text = .MangValidadeInspecao
                If .MangTpValidadeInspecao = 1 Then
                    Me.opMangTpValidadeInspecao(0).Value = True
                Else
                    Me.opMangTpValidadeInspecao(1).Value = True
                End If

                txCodFabricante.Text = .CodFabricante
                ' The manufacturer name is resolved within the same company, P_EmpEquip.
                lblFabricante.Caption = CR77Lib.oModObj.CR_fGetNomeFabrEquip(P_EmpEquip, .CodFabricante)

                txObservacao.Text = .Obs1 & .Obs2 & .Obs3 & .Obs4

                ' The quantity type is read from oEquip's Reserva field.
                txTipoQuantidade.Text = oEquip.Reserva
                lblTipoQuantidade.Caption = CR77Lib.oModObj.CR_fGetDescrCarac("TPQTDE", VBLibrary.VB6SpecialMethods.ByVal6(Of String)(oEquip.Reserva))

                If UCase(Trim(txTipEquip.Text)) = "AUDIOM" Then

                    ' A stored limit of 9999 shows as a blank box. For example, LimAereo05 = 9999
                    ' leaves txLA(1) empty, while a value of 25 shows "25". txLA(0) to txLA(9)
                    ' take the ten air-conduction limits in the order listed.
                    txLA(0).Text = If(.LimAereo025 = 9999, "", .LimAereo025) : txLA(1).Text = If(.LimAereo05 = 9999, "", .LimAereo05) : txLA(2).Text = If(.LimAereo10 = 9999, "", .LimAereo10) : txLA(3).Text = If(.LimAereo20 = 9999, "", .LimAereo20) : txLA(4).Text = If(.LimAereo30 = 9999, "", .LimAereo30) : txLA(5).Text = If(.LimAereo40 = 9999, "", .LimAereo40) : txLA(6).Text = If(.LimAereo60 = 9999, "", .LimAereo60) : txLA(7).Text = If(.LimAereo80 = 9999, "", .LimAereo80) : txLA(8).Text = If(.LimAereo120 = 9999, "", .LimAereo120) : txLA(9).Text = If(.LimAereo160 = 9999, "", .LimAereo160)
                    ' Bone-conduction limits fill only boxes 1 to 6; boxes 0 and 7 to 9 are always
                    ' blanked.
                    txLO(0).Text = ""
                    txLO(1).Text = If(.LimOsseo05 = 9999, "", .LimOsseo05)
                    txLO(2).Text = If(.LimOsseo10 = 9999, "", .LimOsseo10)
                    txLO(3).Text = If(.LimOsseo20 = 9999, "", .LimOsseo20)
                    txLO(4).Text = If(.LimOsseo30 = 9999, "", .LimOsseo30)
                    txLO(5).Text = If(.LimOsseo40 = 9999, "", .LimOsseo40)
                    txLO(6).Text = If(.LimOsseo60 = 9999, "", .LimOsseo60)
                    txLO(7).Text = ""
                    txLO(8).Text = ""
                    txLO(9).Text = ""
                Else
                    txLA(0).Text = "" : txLA(1).Text = "" : txLA(2).Text = "" : txLA(3).Text = "" : txLA(4).Text = "" : txLA(5).Text = "" : txLA(6).Text = "" : txLA(7).Text = "" : txLA(8).Text = "" : txLA(9).Text = ""
                    txLO(0).Text = "" : txLO(1).Text = "" : txLO(2).Text = "" : txLO(3).Text = "" : txLO(4).Text = "" : txLO(5).Text = "" : txLO(6).Text = "" : txLO(7).Text = "" : txLO(8).Text = "" : txLO(9).Text = ""
                End If

                ' A loaded record's code is locked, so its key cannot be changed while the record
                ' is being edited.
                txCodEquip.Enabled = False

            End If

        End With

' Common exit for case 2 and for every reload, whether or not the record was found.
Trata_Saida:
        lfLoading = False
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

        Exit Sub

Trata_Erro:
        ' CR_TrataErros reports the error. When it returns 5, execution resumes at the statement
        ' after the failing one and still reaches Trata_Saida; any other return ends the call here
        ' after the flag and cursor are reset.
        liRet = oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Exibição da Tela")
        If liRet = 5 Then
            Resume Next
        End If

        lfLoading = False
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

    End Sub

    ''' <summary>
    ''' Marks the record as edited. The click is ignored while loading, while the form is empty, or
    ''' during a new entry (mode 1, where Cancel/Confirm are already on); otherwise it sets mode 2
    ''' and enables Cancel and Confirm.
    ''' </summary>
    Private Sub cbTpCapacidade_Click() Handles cbTpCapacidade.Click

        If Not (lfLoading Or lfTbVz Or lfModoEdicao = 1) Then

            lfModoEdicao = 2
            Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.TBCancel, CRToolBar80.crEnumTBBotaoStatus.Habilitado)
            Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.TBConfirm, CRToolBar80.crEnumTBBotaoStatus.Habilitado)

        End If

    End Sub

    ''' <summary>
    ''' Same edit-marking rule as cbTpCapacidade_Click, applied to the checkbox.
    ''' </summary>
    Private Sub chkDesabilitada_Click() Handles chkDesabilitada.Click

        If Not (lfLoading Or lfTbVz Or lfModoEdicao = 1) Then

            lfModoEdicao = 2
            Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.TBCancel, CRToolBar80.crEnumTBBotaoStatus.Habilitado)
            Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.TBConfirm, CRToolBar80.crEnumTBBotaoStatus.Habilitado)

        End If

    End Sub

    ''' <summary>
    ''' This handler and the following chkESReqEPI handlers apply the same edit-marking rule as
    ''' cbTpCapacidade_Click.
    ''' </summary>
    Private Sub chkESReqEPICodFuncionamento_Click()

        If Not (lfLoading Or lfTbVz Or lfModoEdicao = 1) Then

            lfModoEdicao = 2
            Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.TBCancel, CRToolBar80.crEnumTBBotaoStatus.Habilitado)
            Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.TBConfirm, CRToolBar80.crEnumTBBotaoStatus.Habilitado)

        End If

    End Sub

    Private Sub chkESReqEPIHigienizacao_Click()

        If Not (lfLoading Or lfTbVz Or lfModoEdicao = 1) Then

            lfModoEdicao = 2
            Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.TBCancel, CRToolBar80.crEnumTBBotaoStatus.Habilitado)
            Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.TBConfirm, CRToolBar80.crEnumTBBotaoStatus.Habilitado)

        End If

    End Sub

    Private Sub chkESReqEPIMedProtecao_Click()

        If Not (lfLoading Or lfTbVz Or lfModoEdicao = 1) Then

            lfModoEdicao = 2
            Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.TBCancel, CRToolBar80.crEnumTBBotaoStatus.Habilitado)
            Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.TBConfirm, CRToolBar80.crEnumTBBotaoStatus.Habilitado)

        End If
    End Sub

    Private Sub chkESReqEPIPeriodoTroca_Click()

        If Not (lfLoading Or lfTbVz Or lfModoEdicao = 1) Then

            lfModoEdicao = 2
            Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.TBCancel, CRToolBar80.crEnumTBBotaoStatus.Habilitado)
            Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.TBConfirm, CRToolBar80.crEnumTBBotaoStatus.Habilitado)

        End If

    End Sub

    Private Sub chkESReqEPIPrazoValidade_Click()

        If Not (lfLoading Or lfTbVz Or lfModoEdicao = 1) Then

            lfModoEdicao = 2
            Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.TBCancel, CRToolBar80.crEnumTBBotaoStatus.Habilitado)
            Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.TBConfirm, CRToolBar80.crEnumTBBotaoStatus.Habilitado)

        End If
    End Sub

    ''' <summary>
    ''' Starts a new entry. It exits with nothing changed if the user lacks the include privilege
    ''' for equipment registration.
    ''' </summary>
    Private Sub cmdIncProx_Click() Handles cmdIncProx.Click

        If Not CR_f76ChecaUsrPriv(O_SAU.O_Priv.CadEquip, CRSegMgr80.crEnumPrivilegios.priv_Incluir, 0) Then Exit Sub
        ' Any pending state (mode 1 or 2) prompts the user to save. Yes triggers toolbar button 6
        ' through CR_ClicaBotao; No discards the pending changes.
        If lfModoEdicao <> 0 Then
            If VBLibrary.VB6Methods.MsgBox6("Salva os dados?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "Aviso") = MsgBoxResult.Yes Then
                CRTBAR1.CR_ClicaBotao(6)
            End If
        End If

        ' sMostraTela(1) runs whatever the answer, so even a just-saved record is replaced by a
        ' blank new-entry screen.
        P_eqiModoabre = 0
        sMostraTela(1)

    End Sub
End Class
