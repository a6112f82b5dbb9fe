' Shows one risk-map record on the form, with pOper choosing the path. 1 clears every field and
' unlocks the key controls for a new entry. 2 clears the form, including the keys, and leaves them
' locked. 3, 4 or any other value read the record named by the O_SAU.S_map* keys through oSauMpRsc
' and copy it into the controls. Loading also looks up the GHE of the lotação and cargo, chooses
' which physical-agent sub-tabs apply, maps coded columns onto option and check boxes, and ends
' with sMostraGrid and smostragridExame; lfLoading and the lfloadingMsk flags stay raised while
' controls are written.
Imports VBLibrary

Partial Friend Class f76MapaRiscoEditaNew
  Inherits VBLibrary.VB6Form

  'tipo de modo de edição
  'Nothing - consulta
  '1 - Inclusão
  '2 - Alteração
  Private Sub sMostraTela(ByVal pOper As Short)
    ' pOper 1 returns early after clearing, 2 jumps to ExibirTela_Sair after clearing, and every
    ' other value, including 3 and 4, reaches the record load below. p is only a local name for
    ' oSauMpRsc, used while its keys are set and its columns are read.
    Dim p As o76SauMapaRiscoNew
    ' Starts at 0 from this declaration. It is passed to the second fBuscaRscFisico call and read
    ' afterwards to choose between the Calor and Frio frames.
    Dim lCalor As Short
    Dim i As Short
    ' Holds the result of each fBuscaRscFisico call; only the value 1 enables the matching
    ' physical-agent sub-tab.
    Dim I2 As Short
    ' Answer from CR_TrataErros; 5 makes the method resume at the statement after the one that
    ' failed.
    Dim lResp As Short
    ' Any runtime error, such as CShort failing on a branch list item that is not numeric, goes to
    ' Trata_Erro.
    On Error GoTo Trata_Erro
    Me.MousePointer = vbHourglass

    Select Case pOper

      ' New record: all data fields are cleared and the key controls unlocked so a fresh key can
      ' be typed; nothing is read from oSauMpRsc.
      Case 1 'Novo

        CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBBotConfirma, CRToolBar80.crEnumTBBotaoStatus.crTBBotDisp)
        CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBBotCancela, CRToolBar80.crEnumTBBotaoStatus.crTBBotDisp)

        Me.lfModoEdicao = 1 'edição

        ' The loading flags are raised before any control is written. This path leaves through the
        ' Exit Sub below instead of ExibirTela_Sair, so lfLoading is still True when the method
        ' returns.
        lfLoading = True
        lfloadingMsk(0) = True
        lfloadingMsk(1) = True
        ' The GHE codes of lotação and cargo are emptied; only the GHE searches in the load
        ' section fill them again.
        sGSELotacao = ""
        sGSECargo = ""

        opGerExp(0).Value = True
        Me.chkRiscoElim.Value = vbUnchecked
        Me.txDescrRisco.Text = ""
        Me.txDescrAmbiente.Text = ""
        Me.txNomeAmbiente.Text = ""
        Me.txeDataEliminacao.Text = ""
        Me.chkProtEficaz.Value = vbUnchecked
        Me.chkEPCNA.Value = vbUnchecked
        Me.chkEpiEficaz.Value = vbUnchecked
        Me.chkEPINA.Value = vbUnchecked
        Me.chkRiscoIntPPP.Value = vbUnchecked
        Me.chkRiscoIntASO.Value = vbUnchecked
        Me.txIntensConcentracao.Text = ""
        Me.txDenomTecnica.Text = ""
        Me.txLimTol.Text = ""
        Me.chkInsal.Value = vbUnchecked
        Me.chkPeric.Value = vbUnchecked
        Me.chkAposEsp.Value = vbUnchecked
        Me.chkHierarquiaMedProtColetiva.Value = vbUnchecked
        'CALOR
        opCalorDesc(0).Value = False
        opCalorDesc(1).Value = False
        opCalorAtiv(0).Value = False
        opCalorAtiv(1).Value = False
        opCalorAtiv(2).Value = False

        Me.txTG.Text = ""
        Me.txTU.Text = ""
        Me.txIBUTG.Text = ""
        Me.txFCNivMed.Text = ""
        Me.txFCNivToler.Text = ""
        Me.txeTempoExp.Text = ""

        'RUIDO
        opRuidoImpacto(0).Value = True
        Me.txFRNivMed.Text = ""
        Me.txFRNivMedMin.Text = ""
        Me.txFRNivMedMax.Text = ""
        Me.txFRNivToler.Text = ""
        'FRIO
        Me.chkFrioTrabCamFria.Value = vbUnchecked
        Me.chkFrioMovMerc.Value = vbUnchecked
        ' The Frio time boxes are reset to 0 rather than to an empty string, unlike the other
        ' numeric fields.
        Me.txFrioTempMaxExp.Text = 0
        Me.txFrioTempMinDesc.Text = 0
        'RADIACOES
        Me.txFRadDenominacao.Text = ""
        Me.txFRadNivMed.Text = ""
        Me.txFRadNivToler.Text = ""
        opRadTipo(0).Value = True
        'UMIDADE
        Me.txFUmiNivMed.Text = ""
        Me.txFUmiNivToler.Text = ""
        'VIBRACAO
        Me.txFVibNivMed.Text = ""
        Me.txFVibNivToler.Text = ""
        'PRESSOES
        Me.txFPreNivMed.Text = ""
        Me.txFPreNivToler.Text = ""
        Me.txePreTempoExp.Text = ""
        'AGENTES QUIMICOS
        Me.txPPM.Text = ""
        Me.txMgm.Text = ""
        Me.txQNivMed.Text = ""
        Me.txQNivToler.Text = ""

        '***********
        'BIOLOGICO
        '***********
        Me.opGerAvaliado(0).Value = True
        ' Defaults for a blank form: first option for Avaliado and Gravidade, second option for
        ' the four psychosocial groups, first option for accident potential.
        Me.opBioGravidade(0).Value = True

        Me.opGerCausaEstresse(1).Value = True
        Me.opGerCausaFadiga(1).Value = True
        Me.opGerNecessIntervencao(1).Value = True
        Me.opGerNecessAfastamento(1).Value = True

        '*************
        '* Acidentes *
        '*************
        Me.opPotAcid(0).Value = True

        '***********
        'cadastros *
        '***********
        Me.txCausaRisco.Text = ""
        Me.chkMonitBiologica.Value = vbUnchecked
        Me.txedtIniMonitoracao.Text = ""
        Me.txedtFimMonitoracao.Text = ""
        txObserv.Text = ""
        txCodCargoNovo.Text = ""
        lblNomeCargoNovo.Caption = ""
        cmdConfirma.Enabled = False
        cmdConfirmaGeral.Enabled = False
        frCargoNovo.Enabled = False

        Me.chkRiscoIntEsocial.Value = vbUnchecked
        Me.chkEpcNaoUsado.Value = vbUnchecked
        Me.chkEpiNaoUsado.Value = vbUnchecked

        ' Index 1 is set after index 0 and then index 0 again, so option 0 ends up selected.
        Me.opLocalAmbiente(0).Value = True
        Me.opLocalAmbiente(1).Value = True

        Me.opLocalAmbiente(0).Value = True

        '27/04/2024
        'preenche a GPS
        Me.txCodGpsVinculada.Text = O_SAU.P_GPSEscolhida & ""
        Me.lblGPS.Caption = CR77Lib.oModObj.CR_fGetNomeGPS(CR77LibLogin.HSIS.CodEmpresa, Val(O_SAU.P_GPSEscolhida)) & ""

        cbFilial.Enabled = True
        Me.cmdPLst(0).Enabled = True

        Me.frAbrangencia.Enabled = True

        Me.frAbrangLotacao.Enabled = True
        Me.cmdPLst(3).Enabled = True
        Me.txCodCargo.Enabled = True
        Me.txeData.Enabled = True

        '*****exames
        Me.optESTpInsc(0).Value = False
        Me.optESTpInsc(1).Value = False
        Me.optESTpInsc(2).Value = False
        ' Mask and text are both cleared because no inscription type is selected yet; the load
        ' section sets a Format only after it picks a type.
        Me.MskNrInsc.Mask = ""
        Me.MskNrInsc.Text = ""

        cmdMapaRiscoIndiv.Enabled = False
        Me.cbGrupoRisco.Enabled = True '05/04/2023
        Me.cmdPLst(1).Enabled = True '05/04/2023

        ' Tab 13 stays disabled for a record that does not exist yet; only a successful load
        ' enables it.
        Me.SSTab1.TabEnabled(13) = False
        ' Focus goes to the branch list, the first key control unlocked above.
        cbFilial.SetFocus()
        Me.MousePointer = vbDefault
        Exit Sub

      ' Clears every field, including the key fields that case 1 leaves alone, and locks the key
      ' controls. It does not read the record and jumps straight to ExibirTela_Sair, which lowers
      ' lfLoading.
      Case 2 '2 = edit

        ' lfTbVz is set True here and False in case 3; no other path in this method changes it.
        Me.lfTbVz = True

        lfLoading = True
        lfloadingMsk(0) = True
        lfloadingMsk(1) = True
        sGSELotacao = ""
        sGSECargo = ""

        Me.txCodLotacao.Text = ""
        Me.lblNomeLotacao.Caption = ""
        Me.txCodCargo.Text = ""
        Me.lblNomeCargo.Caption = ""
        Me.txeData.Mask = ""
        Me.txeData.Text = ""
        Me.txCodRisco.Text = ""
        Me.lblNomeRisco.Caption = ""
        opGerExp(0).Value = True
        Me.chkRiscoElim.Value = vbUnchecked
        Me.txDescrRisco.Text = ""
        Me.txDescrAmbiente.Text = ""
        Me.txNomeAmbiente.Text = ""
        Me.txeDataEliminacao.Text = ""
        Me.chkProtEficaz.Value = vbUnchecked
        Me.chkEPCNA.Value = vbUnchecked
        Me.chkEpiEficaz.Value = vbUnchecked
        Me.chkEPINA.Value = vbUnchecked
        Me.chkRiscoIntPPP.Value = vbUnchecked
        Me.chkRiscoIntASO.Value = vbUnchecked
        Me.txIntensConcentracao.Text = ""
        Me.txDenomTecnica.Text = ""
        Me.txLimTol.Text = ""
        Me.chkInsal.Value = vbUnchecked
        Me.chkPeric.Value = vbUnchecked
        Me.chkAposEsp.Value = vbUnchecked
        Me.chkHierarquiaMedProtColetiva.Value = vbUnchecked
        'CALOR
        opCalorDesc(0).Value = False
        opCalorDesc(1).Value = False
        opCalorAtiv(0).Value = False
        opCalorAtiv(1).Value = False
        opCalorAtiv(2).Value = False

        Me.txTG.Text = ""
        Me.txTU.Text = ""
        Me.txIBUTG.Text = ""
        Me.txFCNivMed.Text = ""
        Me.txFCNivToler.Text = ""
        Me.txeTempoExp.Text = ""

        'RUIDO
        opRuidoImpacto(0).Value = True
        Me.txFRNivMed.Text = ""
        Me.txFRNivMedMin.Text = ""
        Me.txFRNivMedMax.Text = ""
        Me.txFRNivToler.Text = ""
        'FRIO
        Me.chkFrioTrabCamFria.Value = vbUnchecked
        Me.chkFrioMovMerc.Value = vbUnchecked
        Me.txFrioTempMaxExp.Text = 0
        Me.txFrioTempMinDesc.Text = 0
        'RADIACOES
        Me.txFRadDenominacao.Text = ""
        Me.txFRadNivMed.Text = ""
        Me.txFRadNivToler.Text = ""
        opRadTipo(0).Value = True
        'UMIDADE
        Me.txFUmiNivMed.Text = ""
        Me.txFUmiNivToler.Text = ""
        'VIBRACAO
        Me.txFVibNivMed.Text = ""
        Me.txFVibNivToler.Text = ""
        'PRESSOES
        Me.txFPreNivMed.Text = ""
        Me.txFPreNivToler.Text = ""
        Me.txePreTempoExp.Text = ""
        'AGENTES QUIMICOS
        Me.txPPM.Text = ""
        Me.txMgm.Text = ""
        Me.txQNivMed.Text = ""
        Me.txQNivToler.Text = ""

        '***********
        'BIOLOGICO
        '***********
        Me.opGerAvaliado(0).Value = True
        Me.opBioGravidade(0).Value = True

        Me.opGerCausaEstresse(1).Value = True
        Me.opGerCausaFadiga(1).Value = True
        Me.opGerNecessIntervencao(1).Value = True
        Me.opGerNecessAfastamento(1).Value = True

        '*************
        '* Acidentes *
        '*************
        Me.opPotAcid(0).Value = True

        '***********
        'cadastros *
        '***********
        Me.txCausaRisco.Text = ""
        Me.chkMonitBiologica.Value = vbUnchecked
        Me.txedtIniMonitoracao.Text = ""
        Me.txedtFimMonitoracao.Text = ""
        txObserv.Text = ""
        txCodCargoNovo.Text = ""
        lblNomeCargoNovo.Caption = ""
        cmdConfirma.Enabled = False
        cmdConfirmaGeral.Enabled = False
        frCargoNovo.Enabled = False

        Me.chkRiscoIntEsocial.Value = vbUnchecked
        Me.chkEpcNaoUsado.Value = vbUnchecked
        Me.chkEpiNaoUsado.Value = vbUnchecked

        Me.opLocalAmbiente(0).Value = True

        '27/04/2024
        'preenche a GPS
        Me.txCodGpsVinculada.Text = O_SAU.P_GPSEscolhida & ""
        Me.lblGPS.Caption = CR77Lib.oModObj.CR_fGetNomeGPS(CR77LibLogin.HSIS.CodEmpresa, Val(O_SAU.P_GPSEscolhida)) & ""

        '*****exames
        Me.optESTpInsc(0).Value = False
        Me.optESTpInsc(1).Value = False
        Me.optESTpInsc(2).Value = False
        Me.MskNrInsc.Mask = ""
        Me.MskNrInsc.Text = ""

        Me.cbFilial.Enabled = False
        Me.cmdPLst(0).Enabled = False
        Me.frAbrangencia.Enabled = False

        Me.frAbrangLotacao.Enabled = False
        Me.cmdPLst(3).Enabled = False
        Me.txCodCargo.Enabled = False
        Me.cmdMapaRiscoIndiv.Enabled = False
        Me.txeData.Enabled = False
        Me.cbGrupoRisco.Enabled = False '05/04/2023
        Me.cmdPLst(1).Enabled = False '05/04/2023

        Me.SSTab1.TabEnabled(13) = False

        CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBBotConfirma, CRToolBar80.crEnumTBBotaoStatus.crTBBotDisp)
        CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBBotCancela, CRToolBar80.crEnumTBBotaoStatus.crTBBotDisp)
        ' The toolbar keeps Confirma and Cancela available even though lfModoEdicao goes back to
        ' 0.
        Me.lfModoEdicao = 0 '0 = modo Nothing >> 1 = modoCadastro >> 2 = modo Pesquisa
        GoTo ExibirTela_Sair

      ' The toolbar buttons are made unavailable, and control then falls past End Select into the
      ' record load. The form is therefore refilled from the keys held in O_SAU.
      Case 4 '4=exclusão ... Confirma  ... é usado pelo botao que exclui...

        CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBBotConfirma, CRToolBar80.crEnumTBBotaoStatus.crTBBotInDisp)
        CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBBotCancela, CRToolBar80.crEnumTBBotaoStatus.crTBBotInDisp)
        Me.lfModoEdicao = 0  ' 0 = modo Nothing >> 1 = modoCadastro >> 2 = modo Pesquisa
        sGSELotacao = ""
        sGSECargo = ""

      ' Same as case 4 apart from lowering lfTbVz: the stored keys are read again and the form
      ' shows the saved record.
      Case 3 '3=Pesquisa ...  Cancela

        lfTbVz = False

        CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBBotConfirma, CRToolBar80.crEnumTBBotaoStatus.crTBBotInDisp)
        CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBBotCancela, CRToolBar80.crEnumTBBotaoStatus.crTBBotInDisp)
        Me.lfModoEdicao = 0 '0 = modo Nothing >> 1 = modoCadastro >> 2 = modo Pesquisa
        sGSELotacao = ""
        sGSECargo = ""
    End Select

    '************
    'Botoes (FIM)
    '************

    lfLoading = True
    lfloadingMsk(0) = True
    lfloadingMsk(1) = True

    'limpando o número do registro
    Me.txeData.Mask = ""
    Me.txeData.Text = ""
    Me.txeTempoExp.Text = "" 'somente para fazer o mask do data para dados

    '********************
    '* CARREGA A TABELA *
    '********************
    p = oSauMpRsc

    '**primeiro campo , codEMpresa
    p.CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
    '**segundo campo , NroFilial
    p.NroFilial = O_SAU.S_mapNroFilial
    '**terceiro campo , CodLotacao
    p.CodLotacao = O_SAU.S_mapCodLotacao
    '**quarto campo , CodCargo
    p.CodCargo = O_SAU.S_mapCodCargo
    '**quinto campo , CodGrupoRisco
    p.CodGrupoRisco = O_SAU.S_mapCodGrupoRisco
    '**sexto campo , CodRisco
    p.CodRisco = O_SAU.S_mapCodRisco
    '**sétimo campo , DataRegistro
    p.DataRegistro = O_SAU.S_mapDtRegistro

    p.TotalSet = False

    p.ExclExRsc = 0 'precisa setar para considerar todos os riscos, consumindo menos pois não traz o CLOB.
    ' MontaSet gets the company codes used for lotações and for exams; the code below treats
    ' Retorno 0 as success.
    p.MontaSet(CR77Lib.P_EmpLotac, CR77Lib.P_EmpExMed)
    ' On any nonzero Retorno nothing is filled and control goes on to ExibirTela_Sair, so the form
    ' keeps whatever it showed before.
    If p.Retorno <> 0 Then

    Else

      '***********************************************
      'procuro na lista de filial
      '***********************************************
      If O_SAU.S_mapNroFilial <> 0 Then
        For i = 1 To cbFilial.ListCount - 1 'inicia com -1, não considerando o "Todas as filiais"
          If CShort(cbFilial.List(i)) = O_SAU.S_mapNroFilial Then
            cbFilial.ListIndex = i
            Exit For
          End If
        Next
      Else
        cbFilial.ListIndex = 0 '"Todas as filiais"
      End If

      opAbrangLotacao(0).Value = True
      txCodLotacao.Text = p.CodLotacao
      Me.lblNomeLotacao.Caption = p.LDenominacao
      lblGSELotacao.Caption = ""

      ' With TipoGHE 1, every link in oGSELotVinc is walked until one has this lotação code and
      ' its GHE exists in oGSELot. The first such pair wins, and a link whose GHE lookup fails is
      ' skipped.
      sGSELotacao = ""
      If O_SAU.O_Opcoes.TipoGHE = 1 Then

        With oGSELotVinc
          .CodEmpresa = CR77Lib.P_EmpLotac
          .TotalSet = True
          .MontaSet()
          ' The scan ends when Retorno becomes nonzero after LeProximo, or when a match leaves
          ' through Exit Do.
          Do Until .Retorno
            ' The comparison is against the text box just filled from p.CodLotacao.
            If .CodLotacao = txCodLotacao.Text Then
              oGSELot.CodEmpresa = CR77Lib.P_EmpLotac
              oGSELot.CodGSE = .CodGSE
              oGSELot.TotalSet = False
              oGSELot.MontaSet()
              If oGSELot.Retorno = 0 Then
                lblGSELotacao.Caption = "GHE: " & .CodGSE & " - " & oGSELot.Denominacao
                sGSELotacao = .CodGSE
                Exit Do
              End If
            End If
            Call .LeProximo()
          Loop
        End With
      End If

      ' Cargo code "0" marks a risk held at lotação level only. The second cargo option is chosen,
      ' and the new-cargo frame and both confirm buttons stay disabled.
      If p.CodCargo = "0" Then 'só está lá
        opAbrangCargo(1).Value = True
        txCodCargoNovo.Text = ""
        lblNomeCargoNovo.Caption = ""
        cmdConfirma.Enabled = False
        cmdConfirmaGeral.Enabled = False
        frCargoNovo.Enabled = False
      Else
        ' With a real cargo, its name is looked up and the new-cargo frame and confirm buttons are
        ' enabled. With TipoGHE 1, the cargo's GHE is then searched the same way as the lotação's,
        ' through oGSECrgVinc and oGSECrg.
        opAbrangCargo(0).Value = True
        txCodCargo.Text = p.CodCargo
        lblNomeCargo.Caption = CR77Lib.oModObj.CR_f76GetNomeCargo(CR77Lib.P_EmpCargo, p.CodCargo)
        txCodCargoNovo.Text = ""
        lblNomeCargoNovo.Caption = ""
        cmdConfirma.Enabled = True
        cmdConfirmaGeral.Enabled = True
        frCargoNovo.Enabled = True

        lblGSECargo.Caption = ""
        sGSECargo = ""

        If O_SAU.O_Opcoes.TipoGHE = 1 Then

          With oGSECrgVinc
            .CodEmpresa = CR77Lib.P_EmpLotac
            .TotalSet = True
            .MontaSet()
            Do Until .Retorno
              If .CodCargo = txCodCargo.Text Then
                oGSECrg.CodEmpresa = CR77Lib.P_EmpLotac
                oGSECrg.CodGSE = .CodGSE
                oGSECrg.TotalSet = False
                oGSECrg.MontaSet()
                If oGSECrg.Retorno = 0 Then
                  lblGSECargo.Caption = "GHE: " & .CodGSE & " - " & oGSECrg.Denominacao
                  sGSECargo = .CodGSE
                  Exit Do
                End If
              End If
              Call .LeProximo()
            Loop
          End With
        End If


      End If

      ' TipoGHE 2 ties one GHE to the lotação and cargo pair, so a single search fills both labels
      ' and both sGSE codes with the same GHE, whose name is read from oGSELot. With cargo "0" the
      ' search is skipped and none of these are set.
      If O_SAU.O_Opcoes.TipoGHE = 2 And oSauMpRsc.CodCargo <> "0" Then
        'nao pode ter cargo ZERO, porque não existe GHE para o cargo ZERO
        With oGHELotacaoCargo
          .CodEmpLotacao = CR77Lib.P_EmpLotac
          .CodEmpCargo = CR77Lib.P_EmpCargo
          .CodGHE = ""
          .CodLotacao = O_SAU.S_mapCodLotacao
          .CodCargo = O_SAU.S_mapCodCargo
          ' MontaSet(3) and LeProximo(3) use the same mode argument. Each row is still checked
          ' against both text boxes before its GHE is accepted.
          .MontaSet(3)

          Do Until .Retorno

            If .CodLotacao = txCodLotacao.Text And .CodCargo = txCodCargo.Text Then

              oGSELot.CodEmpresa = CR77Lib.P_EmpLotac
              oGSELot.CodGSE = .CodGHE
              oGSELot.TotalSet = False
              oGSELot.MontaSet()
              If oGSELot.Retorno = 0 Then
                lblGSELotacao.Caption = "GHE: " & .CodGHE & " - " & oGSELot.Denominacao
                sGSELotacao = .CodGHE

                lblGSECargo.Caption = "GHE: " & .CodGHE & " - " & oGSELot.Denominacao
                sGSECargo = .CodGHE

                Exit Do
              End If

            End If
            Call .LeProximo(3)
          Loop
        End With
      End If

      ' DataRegistro goes into the date box with no mask, since the mask was dropped before the
      ' read.
      txeData.Text = p.DataRegistro
      ' The group code is one-based and the list zero-based: group 1 selects item 0 and group 3
      ' item 2. A group of 0 would give -1, which means no selection.
      cbGrupoRisco.ListIndex = p.CodGrupoRisco - 1

      txCodRisco.Text = CStr(p.CodRisco)
      lblNomeRisco.Caption = p.DenomRisco

      'Verifica a Existencia da Tab
      If O_SAU.S_mapCodGrupoRisco = 1 Then '1=Grupo Bio 22/06/2022

        Me.SSTab1.TabEnabled(2) = False '2 = Grupo Fisico
        Me.SSTab3.TabEnabled(0) = False '0=Calor/Frio
        Me.SSTab3.TabEnabled(1) = False '1=Ruido
        Me.SSTab3.TabEnabled(2) = False '2=Radiações
        Me.SSTab3.TabEnabled(3) = False '3=umidade
        Me.SSTab3.TabEnabled(4) = False '4=vibração
        Me.SSTab3.TabEnabled(5) = False '5=pressões
        'busco e marco
        I2 = oSauRsc.fBuscaRscFisico(CR77Lib.P_EmpExMed, (1), (O_SAU.S_mapCodRisco), 1, 0)
        If I2 = 1 Then
          Me.SSTab1.TabEnabled(2) = True '2 = Grupo Fisico
          Me.SSTab3.TabEnabled(1) = True '1=Ruido
          Me.SSTab3.Tab = 1
          Me.SSTab1.Tab = 0
        End If

        ' After this call, lCalor 2 enables only the Frio frame and 1 only the Calor frame. Any
        ' other value, including the initial 0, disables both.
        I2 = oSauRsc.fBuscaRscFisico(CR77Lib.P_EmpExMed, (1), (O_SAU.S_mapCodRisco), 2, lCalor)
        If I2 = 1 Then
          Me.SSTab1.TabEnabled(2) = True '2 = Grupo Fisico
          'Verifica a existência da Tab Calor/Frio
          Me.SSTab3.TabEnabled(0) = True '0=Calor/Frio
          Me.SSTab3.Tab = 0
          Me.SSTab1.Tab = 0

          '31/01/2023
          If lCalor = 2 Then 'Frio
            Me.frFrio.Enabled = True
            Me.frCalor.Enabled = False
          ElseIf lCalor = 1 Then 'Calor
            Me.frCalor.Enabled = True
            Me.frFrio.Enabled = False
          Else
            Me.frCalor.Enabled = False
            Me.frFrio.Enabled = False
          End If
        End If

        I2 = oSauRsc.fBuscaRscFisico(CR77Lib.P_EmpExMed, (1), O_SAU.S_mapCodRisco, 3, 0)
        If I2 = 1 Then
          Me.SSTab1.TabEnabled(2) = True '2 = Grupo Fisico
          Me.SSTab3.TabEnabled(2) = True '2 = Radiações
          Me.SSTab3.Tab = 2
          Me.SSTab1.Tab = 0
        End If

        I2 = oSauRsc.fBuscaRscFisico(CR77Lib.P_EmpExMed, (1), O_SAU.S_mapCodRisco, 4, 0)
        If I2 = 1 Then
          Me.SSTab1.TabEnabled(2) = True '2 = Grupo Fisico
          Me.SSTab3.TabEnabled(3) = True '3=umidade
          Me.SSTab3.Tab = 3
          Me.SSTab1.Tab = 0
        End If

        I2 = oSauRsc.fBuscaRscFisico(CR77Lib.P_EmpExMed, (1), O_SAU.S_mapCodRisco, 5, 0)
        If I2 = 1 Then
          Me.SSTab1.TabEnabled(2) = True '2 = Grupo Fisico
          Me.SSTab3.TabEnabled(4) = True '4=vibração
          Me.SSTab3.Tab = 4
          Me.SSTab1.Tab = 0
        End If

        I2 = oSauRsc.fBuscaRscFisico(CR77Lib.P_EmpExMed, (1), O_SAU.S_mapCodRisco, 6, 0)
        If I2 = 1 Then
          Me.SSTab1.TabEnabled(2) = True '2 = Grupo Fisico
          Me.SSTab3.TabEnabled(5) = True '5=pressões
          Me.SSTab3.Tab = 5
          Me.SSTab1.Tab = 0
        End If
      End If

      ' GerTipoExposicao 0 or 1 is used directly as the option index, while 2 clears both options.
      If p.GerTipoExposicao = 2 Then '2=não se aplica ... não gravo isso
        opGerExp(0).Value = False
        opGerExp(1).Value = False
      Else
        opGerExp(p.GerTipoExposicao).Value = True
      End If

      Me.chkRiscoElim.Value = p.GerRiscoEliminado
      Me.chkInsal.Value = p.Insalubridade
      Me.chkPeric.Value = p.Periculosidade
      Me.chkAposEsp.Value = p.AposEspecial
      Me.chkHierarquiaMedProtColetiva.Value = p.HierarquiaMedProtColetiva

      'de uma vez
      Me.txDescrRisco.Text = p.GerDescricaoRisco & p.GerDescricaoRisco1 & p.GerDescricaoRisco2 & p.GerDescricaoRisco3 & p.GerDescricaoRisco4 & p.GerDescricaoRisco5

      ' The environment description has 24 pieces. The first four set the text and the other
      ' twenty are appended four at a time, which gives the same result as one concatenation.
      Me.txDescrAmbiente.Text = p.GerDescrAmbiente1 & p.GerDescrAmbiente2 & p.GerDescrAmbiente3 & p.GerDescrAmbiente4
      Call Me.txDescrAmbiente.AppendText(p.GerDescrAmbiente5 & p.GerDescrAmbiente6 & p.GerDescrAmbiente7 & p.GerDescrAmbiente8)
      Call Me.txDescrAmbiente.AppendText(p.GerDescrAmbiente9 & p.GerDescrAmbiente10 & p.GerDescrAmbiente11 & p.GerDescrAmbiente12)
      Call Me.txDescrAmbiente.AppendText(p.GerDescrAmbiente13 & p.GerDescrAmbiente14 & p.GerDescrAmbiente15 & p.GerDescrAmbiente16)
      Call Me.txDescrAmbiente.AppendText(p.GerDescrAmbiente17 & p.GerDescrAmbiente18 & p.GerDescrAmbiente19 & p.GerDescrAmbiente20)
      Call Me.txDescrAmbiente.AppendText(p.GerDescrAmbiente21 & p.GerDescrAmbiente22 & p.GerDescrAmbiente23 & p.GerDescrAmbiente24)

      Me.txNomeAmbiente.Text = p.GerNomeAmbiente
      Me.txeDataEliminacao.Text = p.GerDataEliminacaoRisco
      ' The elimination date can be edited only while the risk-eliminated box is checked.
      If Me.chkRiscoElim.Value = vbUnchecked Then
        Me.txeDataEliminacao.Enabled = False
      Else
        Me.txeDataEliminacao.Enabled = True
      End If
      ' GerProtecaoEpiEpc packs the four protection boxes into one code: 0 none, 1 ProtEficaz and
      ' EpiEficaz, 2 ProtEficaz, 3 EpiEficaz, 4 EPCNA, 5 EPCNA and EPINA, 6 EPINA, 7 EPCNA and
      ' EpiEficaz, 8 ProtEficaz and EPINA. Any other code leaves the boxes as they were.
      If p.GerProtecaoEpiEpc = 0 Then
        Me.chkProtEficaz.Value = vbUnchecked
        Me.chkEPCNA.Value = vbUnchecked
        Me.chkEpiEficaz.Value = vbUnchecked
        Me.chkEPINA.Value = vbUnchecked
      ElseIf p.GerProtecaoEpiEpc = 1 Then
        Me.chkProtEficaz.Value = vbChecked
        Me.chkEPCNA.Value = vbUnchecked
        Me.chkEpiEficaz.Value = vbChecked
        Me.chkEPINA.Value = vbUnchecked
      ElseIf p.GerProtecaoEpiEpc = 2 Then
        Me.chkProtEficaz.Value = vbChecked
        Me.chkEPCNA.Value = vbUnchecked
        Me.chkEpiEficaz.Value = vbUnchecked
        Me.chkEPINA.Value = vbUnchecked
      ElseIf p.GerProtecaoEpiEpc = 3 Then
        Me.chkProtEficaz.Value = vbUnchecked
        Me.chkEPCNA.Value = vbUnchecked
        Me.chkEpiEficaz.Value = vbChecked
        Me.chkEPINA.Value = vbUnchecked
      ElseIf p.GerProtecaoEpiEpc = 4 Then
        Me.chkProtEficaz.Value = vbUnchecked
        Me.chkEPCNA.Value = vbChecked
        Me.chkEpiEficaz.Value = vbUnchecked
        Me.chkEPINA.Value = vbUnchecked
      ElseIf p.GerProtecaoEpiEpc = 5 Then
        Me.chkProtEficaz.Value = vbUnchecked
        Me.chkEPCNA.Value = vbChecked
        Me.chkEpiEficaz.Value = vbUnchecked
        Me.chkEPINA.Value = vbChecked
      ElseIf p.GerProtecaoEpiEpc = 6 Then
        Me.chkProtEficaz.Value = vbUnchecked
        Me.chkEPCNA.Value = vbUnchecked
        Me.chkEpiEficaz.Value = vbUnchecked
        Me.chkEPINA.Value = vbChecked
      ElseIf p.GerProtecaoEpiEpc = 7 Then
        Me.chkProtEficaz.Value = vbUnchecked
        Me.chkEPCNA.Value = vbChecked
        Me.chkEpiEficaz.Value = vbChecked
        Me.chkEPINA.Value = vbUnchecked
      ElseIf p.GerProtecaoEpiEpc = 8 Then
        Me.chkProtEficaz.Value = vbChecked
        Me.chkEPCNA.Value = vbUnchecked
        Me.chkEpiEficaz.Value = vbUnchecked
        Me.chkEPINA.Value = vbChecked
      End If
      Me.chkRiscoIntPPP.Value = p.GerRiscoIntPPP
      Me.chkRiscoIntASO.Value = p.GerRiscoIntASO
      Me.txIntensConcentracao.Text = p.GerIntensConcentracao
      Me.txDenomTecnica.Text = p.GerTecnicaUtilizada
      ' A tolerance limit of 0 is shown as blank. Any other value gets four decimals and group
      ' separators, so 85 becomes 85.0000 and 1234.5 becomes 1,234.5000 under a comma-grouping
      ' locale.
      If p.GerLimiteTolerancia = 0 Then
        Me.txLimTol.Text = ""
      Else
        Me.txLimTol.Text = VB6Methods.Format6(p.GerLimiteTolerancia, "#,##0.0000", 0, 0)
      End If
      Me.chkRiscoIntEsocial.Value = p.GerRiscoIntESocial
      ' GerEpiNaoUsado 1 checks only the EPI box, 2 only the EPC box and 0 neither; every other
      ' value, 3 for example, checks both.
      If p.GerEpiNaoUsado = 0 Then 'esse começa com zero
        Me.chkEpiNaoUsado.Value = vbUnchecked
        Me.chkEpcNaoUsado.Value = vbUnchecked
      ElseIf p.GerEpiNaoUsado = 1 Then
        Me.chkEpiNaoUsado.Value = vbChecked
        Me.chkEpcNaoUsado.Value = vbUnchecked
      ElseIf p.GerEpiNaoUsado = 2 Then
        Me.chkEpiNaoUsado.Value = vbUnchecked
        Me.chkEpcNaoUsado.Value = vbChecked
      Else
        Me.chkEpiNaoUsado.Value = vbChecked
        Me.chkEpcNaoUsado.Value = vbChecked
      End If

      'titulo do grupo EPI/EPC
      Me.frEpi.Caption = " EPI Devido"
      Me.frEpc.Caption = " EPC Devido"
      Select Case p.GerProtecaoEpiEpc
        Case 4 'EPC não devido
          Me.frEpc.Caption = " EPC Não Devido"
        Case 5 'EPI e EPC não devido
          Me.frEpi.Caption = " EPI Não Devido"
          Me.frEpc.Caption = " EPC Não Devido"
        Case 6 'EPI não devido
          Me.frEpi.Caption = " EPI Não Devido"
        Case 7 'EPC não devido
          Me.frEpc.Caption = " EPC Não Devido"
        Case 8 'EPI não devido
          Me.frEpi.Caption = " EPI Não Devido"
      End Select

      ' Local 1 and 2 select options 0 and 1; any other value clears both.
      If p.GerLocalAmbiente = 1 Then
        Me.opLocalAmbiente(0).Value = True
      ElseIf p.GerLocalAmbiente = 2 Then
        Me.opLocalAmbiente(1).Value = True
      Else
        Me.opLocalAmbiente(0).Value = False
        Me.opLocalAmbiente(1).Value = False
      End If

      '04/02/2022
      If p.PrestServTercTpInscr = 1 Then
        'CNPJ
        Me.optESTpInsc(0).Value = True
        MskNrInsc.Mask = ""
        MskNrInsc.Format = CgcFormat
        Me.MskNrInsc.Text = p.PrestServTercNrInscr
      ElseIf p.PrestServTercTpInscr = 3 Then
        'CAEPF
        Me.optESTpInsc(1).Value = True
        MskNrInsc.Mask = ""
        MskNrInsc.Format = CAEPFFormat
        Me.MskNrInsc.Text = p.PrestServTercNrInscr
      ElseIf p.PrestServTercTpInscr = 4 Then
        'CPF
        Me.optESTpInsc(2).Value = True
        MskNrInsc.Mask = ""
        MskNrInsc.Format = CEIFormat
        Me.MskNrInsc.Text = p.PrestServTercNrInscr
      Else
        Me.optESTpInsc(0).Value = False
        Me.optESTpInsc(1).Value = False
        Me.optESTpInsc(2).Value = False
      End If

      '27/04/2024
      'preenche a GPS
      Me.txCodGpsVinculada.Text = If(p.GerCodGpsVinculada <> 0, p.GerCodGpsVinculada, "")
      Me.lblGPS.Caption = CR77Lib.oModObj.CR_fGetNomeGPS(CR77LibLogin.HSIS.CodEmpresa, Val(Me.txCodGpsVinculada.Text))

      '********
      'guia 1 **
      '********
      If SSTab3.TabEnabled(0) = True Then
        ' CalorDescanso 2 and CalorAtividade 3 mean no choice and clear their options; lower
        ' values are used directly as option indexes.
        If p.CalorDescanso = 2 Then
          opCalorDesc(0).Value = False
          opCalorDesc(1).Value = False
        Else
          opCalorDesc(p.CalorDescanso).Value = True
        End If

        If p.CalorAtividade = 3 Then
          opCalorAtiv(0).Value = False
          opCalorAtiv(1).Value = False
          opCalorAtiv(2).Value = False
        Else
          opCalorAtiv(p.CalorAtividade).Value = True
        End If

        Me.txTG.Text = VB6Methods.Format6(p.CalorTG, "#,##0.0000", 0, 0)
        Me.txTU.Text = VB6Methods.Format6(p.CalorTU, "#,##0.0000", 0, 0)
        Me.txIBUTG.Text = VB6Methods.Format6(p.CalorIBUTG, "#,##0.0000", 0, 0)
        ' GerNiveisMedidos and GerNiveisTolerados are single columns shared by every agent tab, so
        ' each enabled tab shows the same two values in its own boxes.
        Me.txFCNivMed.Text = VB6Methods.Format6(p.GerNiveisMedidos, "#,##0.0000", 0, 0)
        Me.txFCNivToler.Text = VB6Methods.Format6(p.GerNiveisTolerados, "#,##0.0000", 0, 0)

        'FRIO
        Me.chkFrioTrabCamFria.Value = p.FrioTrabCamFria
        Me.chkFrioMovMerc.Value = p.FrioMovMerc
        Me.txFrioTempMaxExp.Text = VB6Methods.Format6(p.FrioTempMaxExp, "#,##0.0000", 0, 0)
        Me.txFrioTempMinDesc.Text = VB6Methods.Format6(p.FrioTempMinDesc, "#,##0.0000", 0, 0)
      End If

      '**********
      ' guia 2 **
      '**********
      If SSTab3.TabEnabled(1) = True Then
        Me.txeTempoExp.Text = p.RuidoTempoMaxExp
        ' RuidoImpacto 2 clears both options; 0 or 1 selects that option.
        If p.RuidoImpacto = 2 Then
          opRuidoImpacto(0).Value = False
          opRuidoImpacto(1).Value = False
        Else
          opRuidoImpacto(p.RuidoImpacto).Value = True
        End If
        Me.txFRNivMed.Text = VB6Methods.Format6(p.GerNiveisMedidos, "#,##0.0000", 0, 0)
        Me.txFRNivMedMin.Text = VB6Methods.Format6(p.GerNiveisMedidosMin, "#,##0.0000", 0, 0)
        Me.txFRNivMedMax.Text = VB6Methods.Format6(p.GerNiveisMedidosMax, "#,##0.0000", 0, 0)
        Me.txFRNivToler.Text = VB6Methods.Format6(p.GerNiveisTolerados, "#,##0.0000", 0, 0)
      End If

      '**********
      ' guia 3 **
      '**********
      If SSTab3.TabEnabled(2) = True Then
        Me.txFRadDenominacao.Text = p.RadDenominacao
        Me.txFRadNivMed.Text = VB6Methods.Format6(p.GerNiveisMedidos, "#,##0.0000", 0, 0)
        Me.txFRadNivToler.Text = VB6Methods.Format6(p.GerNiveisTolerados, "#,##0.0000", 0, 0)
        ' RadTipo is one-based: 0 clears both options, 1 selects option 0 and 2 selects option 1.
        If p.RadTipo = 0 Then
          opRadTipo(0).Value = False
          opRadTipo(1).Value = False
        Else
          opRadTipo(p.RadTipo - 1).Value = True
        End If
      End If

      '**********
      ' guia 4 **
      '**********
      If SSTab3.TabEnabled(3) = True Then
        Me.txFUmiNivMed.Text = VB6Methods.Format6(p.GerNiveisMedidos, "#,##0.0000", 0, 0)
        Me.txFUmiNivToler.Text = VB6Methods.Format6(p.GerNiveisTolerados, "#,##0.0000", 0, 0)
      End If

      '**********
      ' guia 5 **
      '**********
      If SSTab3.TabEnabled(4) = True Then
        Me.txFVibNivMed.Text = VB6Methods.Format6(p.GerNiveisMedidos, "#,##0.0000", 0, 0)
        Me.txFVibNivToler.Text = VB6Methods.Format6(p.GerNiveisTolerados, "#,##0.0000", 0, 0)
      End If

      '**********
      ' guia 6 **
      '**********
      If SSTab3.TabEnabled(5) = True Then
        Me.txFPreNivMed.Text = VB6Methods.Format6(p.GerNiveisMedidos, "#,##0.0000", 0, 0)
        Me.txFPreNivToler.Text = VB6Methods.Format6(p.GerNiveisTolerados, "#,##0.0000", 0, 0)
        Me.txePreTempoExp.Text = p.PressaoTempoExp
      End If

      '*************************
      'Agentes químicos   ' guia 8 **
      '*************************
      If SSTab1.TabEnabled(7) = True Then
        Me.txPPM.Text = VB6Methods.Format6(p.QuimicoPPM, "#,##0.0000", 0, 0)
        Me.txMgm.Text = VB6Methods.Format6(p.QuimicoMgm, "#,##0.0000", 0, 0)
        Me.txQNivMed.Text = VB6Methods.Format6(p.GerNiveisMedidos, "#,##0.0000", 0, 0)
        Me.txQNivToler.Text = VB6Methods.Format6(p.GerNiveisTolerados, "#,##0.0000", 0, 0)
        Me.txSubsAtiva.Text = p.QuimicoSubsAtiva
      End If

      '*********************
      'Agente Biológico   ' guia 12 **
      '*********************
      If SSTab1.TabEnabled(8) = True Then
        ' GerAvaliado and GerGravidade are one-based: code n selects option n-1, and 0 or any
        ' unknown code clears the group.
        If p.GerAvaliado = 1 Then
          Me.opGerAvaliado(0).Value = True
        ElseIf p.GerAvaliado = 2 Then
          Me.opGerAvaliado(1).Value = True
        Else
          Me.opGerAvaliado(0).Value = False
          Me.opGerAvaliado(1).Value = False
        End If

        If p.GerGravidade = 1 Then
          Me.opBioGravidade(0).Value = True
        ElseIf p.GerGravidade = 2 Then
          Me.opBioGravidade(1).Value = True
        ElseIf p.GerGravidade = 3 Then
          Me.opBioGravidade(2).Value = True
        Else
          Me.opBioGravidade(0).Value = False
          Me.opBioGravidade(1).Value = False
          Me.opBioGravidade(2).Value = False
        End If
      End If

      '-*********************
      'Agente Psicossocial ' guia 13 **
      '*********************
      If SSTab1.TabEnabled(9) = True Then
        ' The four psychosocial fields use the same one-based coding: 1 selects option 0, 2 option
        ' 1, and anything else clears both.
        If p.GerCausaEstresse = 1 Then
          Me.opGerCausaEstresse(0).Value = True
        ElseIf p.GerCausaEstresse = 2 Then
          Me.opGerCausaEstresse(1).Value = True
        Else
          Me.opGerCausaEstresse(0).Value = False
          Me.opGerCausaEstresse(1).Value = False
        End If
        If p.GerCausaFadiga = 1 Then
          Me.opGerCausaFadiga(0).Value = True
        ElseIf p.GerCausaFadiga = 2 Then
          Me.opGerCausaFadiga(1).Value = True
        Else
          Me.opGerCausaFadiga(0).Value = False
          Me.opGerCausaFadiga(1).Value = False
        End If
        If p.GerNecessIntervencao = 1 Then
          Me.opGerNecessIntervencao(0).Value = True
        ElseIf p.GerNecessIntervencao = 2 Then
          Me.opGerNecessIntervencao(1).Value = True
        Else
          Me.opGerNecessIntervencao(0).Value = False
          Me.opGerNecessIntervencao(1).Value = False
        End If
        If p.GerNecessAfastamento = 1 Then
          Me.opGerNecessAfastamento(0).Value = True
        ElseIf p.GerNecessAfastamento = 2 Then
          Me.opGerNecessAfastamento(1).Value = True
        Else
          Me.opGerNecessAfastamento(0).Value = False
          Me.opGerNecessAfastamento(1).Value = False
        End If
      End If

      '*********************
      'Acidentes  ' guia 14 **
      '*********************
      If SSTab1.TabEnabled(10) = True Then
        ' AcidPotencial 3 means no choice; 0 to 2 are used directly as option indexes.
        If p.AcidPotencial = 3 Then
          Me.opPotAcid(0).Value = False
          Me.opPotAcid(1).Value = False
          Me.opPotAcid(2).Value = False
        Else
          Me.opPotAcid(p.AcidPotencial).Value = True
        End If
      End If

      '***********
      'cadastros *
      '***********
      Me.txCausaRisco.Text = p.GerCausa & p.GerCausa1 & p.GerCausa2 & p.GerCausa3 & p.GerCausa4 & p.GerCausa5
      Me.txObserv.Text = p.GerObservacao & p.GerObservacao1 & p.GerObservacao2 & p.GerObservacao3 & p.GerObservacao4 & p.GerObservacao5
      Me.chkMonitBiologica.Value = p.MonitBiologica
      ' The monitoring dates are shown only when the biological monitoring box is checked;
      ' otherwise both boxes are cleared even if dates are stored.
      If Me.chkMonitBiologica.Value = 1 Then
        Me.txedtIniMonitoracao.Text = p.DtIniMonitoracao
        Me.txedtFimMonitoracao.Text = p.DtFimMonitoracao
      Else

        Me.txedtIniMonitoracao.Text = ""
        Me.txedtFimMonitoracao.Text = ""
      End If
      ' The two grids are filled after all fields, while lfLoading is still True.
      Call sMostraGrid()
      Call smostragridExame()

      ' This clears only the local variable, not oSauMpRsc.
      p = Nothing

      ' A loaded record locks every key control again and enables the individual map button and
      ' tab 13, which the new and edit paths keep disabled.
      Me.cmdMapaRiscoIndiv.Enabled = True
      Me.cbFilial.Enabled = False
      Me.cmdPLst(0).Enabled = False
      Me.frAbrangencia.Enabled = False
      Me.frAbrangLotacao.Enabled = False
      Me.cmdPLst(3).Enabled = False
      Me.txCodCargo.Enabled = False
      Me.txeData.Enabled = False
      Me.cbGrupoRisco.Enabled = False '05/04/2023
      Me.cmdPLst(1).Enabled = False '05/04/2023

      Me.SSTab1.TabEnabled(13) = True

      ' Both flags are cleared only after a successful load, once the description texts have been
      ' written.
      bDescrAmbiente = False
      bDescrRisco = False

    End If

' Reached by case 2, by a failed read and by a successful load. It is the only place in the method
' that lowers lfLoading.
ExibirTela_Sair:
    lfLoading = False
    Me.MousePointer = vbDefault
    Exit Sub
Trata_Erro:
    ' CR_TrataErros gets the error number and message with the title Exibição da Tela. Only answer
    ' 5 resumes; any other answer leaves with the pointer reset but lfLoading still True.
    lResp = CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString, 0, "Exibição da Tela")
    If lResp = 5 Then
      Resume Next
    End If
    Me.MousePointer = vbDefault
    Exit Sub
    Resume
  End Sub

End Class
