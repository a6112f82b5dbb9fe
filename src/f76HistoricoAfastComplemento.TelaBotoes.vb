' Shows and edits the CAT complement of a leave-history entry: the registrant, the accident or
' disease, where it happened, the affected parts and agents, the witnesses, medical care,
' post-accident texts and a grid of costs. sMostraTela copies the record held in oHstADO into the
' controls, and cmdSalva_Click copies the controls back and saves them. The two share lfLoading
' and lfModoEdicao. While lfLoading is set, the change handlers ignore events. Otherwise they
' switch mode 0 to 2 and enable Save and Cancel. Code lookups go through the picklist PL1, whose
' Indice tells its caller which request it is answering.
Imports VBLibrary
Imports VBLibrary.VBRUN
Imports CRPLst80
Imports CRSegMgr80

Partial Friend Class f76HistoricoAfastComplemento
    Inherits VBLibrary.VB6Form

    Private Sub sMostraTela()
        ' i, j and k are Short, which is enough for the 1000-character scans below. vMens receives
        ' the error handler's answer.
        Dim vMens, i As Short, j As Short, k As Short
        Dim hadMovDOcOC As oHistAcDoeOc

        '-- teste erro
        On Error GoTo ErrorHandler

        ' The hourglass is put back at Saida on both the normal path and the error path.
        Me.MousePointer = MousePointerConstants.vbHourglass

        ' While this flag is set, the click handlers return at once, so filling the controls does
        ' not put the form into edit mode.
        lfLoading = True

        ' The With block works through this variable. The agent-list defaults built further down
        ' are assigned to its fields.
        hadMovDOcOC = oHstADO
        With hadMovDOcOC

            '------------------------------------------------------------
            '30/01/2014
            Select Case .ESTpRegistrador
                ' Stored codes 1 to 9 map to combo positions 0 to 8 (code n goes to ListIndex
                ' n-1). Any other value, 0 included, clears the selection.
                Case 1 'PRODUTOR RURAL PESSOA FÍSICA (EVENTOS S-2210 / S-2220 / S-2240)
                    cbTpRegistrador.ListIndex = 0
                Case 2 'SINDICATO RESPONSÁVEL PELO REGISTRO DA CAT DE TRABALHADOR AVULSO (S-2210 / S-2220 / S-2240)
                    cbTpRegistrador.ListIndex = 1
                Case 3 'MICROEMPREENDEDOR INDIVIDUAL - MEI / MICROEMPRESA OU EMPRESA DE PEQUENO PORTE (S-2210 / S-2220 / S-2240)
                    cbTpRegistrador.ListIndex = 2
                Case 4 'EMPREGADOR (S-2210 / S-2220 / S-2240)
                    cbTpRegistrador.ListIndex = 3
                Case 5 'CONTRATANTE DO SERVIÇO TOMADO MEDIANTE CESSÃO DE MÃO DE OBRA (S-2210 / S-2220 / S-2240)
                    cbTpRegistrador.ListIndex = 4
                Case 6 'CONTRATANTE DO SERVIÇO TOMADO, POR ÓRGÃO PÚBLICO, POR INTERMÉDIO DE ÓRGÃO GESTOR (S-2210 / S-2220 / S-2240)
                    cbTpRegistrador.ListIndex = 5
                Case 7 'ÓRGÃO PÚBLICO CEDENTE (S-2210 / S-2220 / S-2240)
                    cbTpRegistrador.ListIndex = 6
                Case 8 'OPERADOR PORTUÁRIO (S-2210) - Somente para S-2210
                    cbTpRegistrador.ListIndex = 7
                Case 9 'ÓRGÃO GESTOR DE MÃO DE OBRA (OGMO) (S-2210 / S-2220 / S-2240)
                    cbTpRegistrador.ListIndex = 8
                Case Else
                    cbTpRegistrador.ListIndex = -1
            End Select

            ' Type 1 selects the first option and shows the number in the CNPJ mask. Type 2
            ' selects the second option and uses the CPF mask. Any other type clears both options,
            ' puts the number into both boxes and disables them.
            If .ESTpInscricaoRgCat = 1 Then
                opTpRegistrador(0).Value = True            'Produtor Rural
                txeNrRegistradorCNPJ.Text = .ESNrInscricaoRgCat
            ElseIf .ESTpInscricaoRgCat = 2 Then
                opTpRegistrador(1).Value = True            'Pessoa Física
                txeNrRegistradorCPF.Text = .ESNrInscricaoRgCat
            Else
                opTpRegistrador(0).Value = False
                opTpRegistrador(1).Value = False
                txeNrRegistradorCNPJ.Text = .ESNrInscricaoRgCat
                txeNrRegistradorCPF.Text = .ESNrInscricaoRgCat
                txeNrRegistradorCNPJ.Enabled = False
                txeNrRegistradorCPF.Enabled = False
            End If

            '------------------------------------------------------------
            '27/01/2014
            Select Case .ESIniciativaCAT
                ' Codes 1 to 3 map to positions 0 to 2, and anything else leaves the combo
                ' unselected.
                Case 1 'EMPREGADOR (S-2210 / S-2220)
                    cbIniciativaCAT.ListIndex = 0
                Case 2 'INSTITUTO NACIONAL DO SEGURO SOCIAL (S-2210)
                    cbIniciativaCAT.ListIndex = 1
                Case 3 'SINDICATO DA CLASSE (S-2220)
                    cbIniciativaCAT.ListIndex = 2
                Case Else
                    cbIniciativaCAT.ListIndex = -1
            End Select

            txeHora.Text = .HoraAcidente

            'CST
            If .TipoCAT = 0 Then
                ' A TipoCAT of 0 means no CAT type is stored yet. The screen then defaults to
                ' accident, initial CAT and the second (not partial) ESIndCatParcial option.
                opAcidDoenca(0).Value = True       'ACIDENTADO
                opTpCAT(0).Value = True            'INICIAL
                opESIndCatParcial(1).Value = True
            Else
                ' Stored values are 1-based positions, as fOpcao produces them when saving. For
                ' example, TipoCAT 3 selects opTpCAT(2).
                opAcidDoenca(.AcidDoenca - 1).Value = True       'ACIDENTADO / DOENCA
                opTpCAT(.TipoCAT - 1).Value = True
            End If
            ' This reads the options just set. TipoCAT 2 fills the origin CAT number and date,
            ' TipoCAT 3 fills the death date, and an initial CAT fills neither.
            If opTpCAT(1).Value = True Then
                txESNrCatOrigem.Text = .ESNrCatOrigem
                txeESDtCatOrigem.Text = .ESDtCatOrigem
            End If
            If opTpCAT(2).Value = True Then
                txeDtObito.Text = .DtObito
            End If
            '21/02/2012
            'Tipo de Previdencia Social
            If .FilPrevSocial = 1 Then
                ' Stored codes 1, 2, 7 and 8 map to options 0 to 3, and cmdSalva maps them back
                ' the same way. Any other code leaves the options as they were.
                opTpPrev(0).Value = True
            ElseIf .FilPrevSocial = 2 Then
                opTpPrev(1).Value = True
            ElseIf .FilPrevSocial = 7 Then
                opTpPrev(2).Value = True
            ElseIf .FilPrevSocial = 8 Then
                opTpPrev(3).Value = True
            End If
            '29/11/2019
            If .ESIndCatParcial = 1 Then
                ' The stored value decides here, overriding the default chosen for TipoCAT 0.
                opESIndCatParcial(0).Value = True
            Else
                opESIndCatParcial(1).Value = True
            End If
            '22/09/2010
            If .Aposentado = 0 Then
                ' Yes/no pairs keep "yes" in option 0. A stored 0 selects option 1, and any
                ' non-zero value selects option 0.
                opAposentado(1).Value = True
            Else
                opAposentado(0).Value = True
            End If
            If .Area = 1 Then
                ' Only Area 1 selects option 0, and every other value selects option 1.
                opArea(0).Value = True
            Else
                opArea(1).Value = True
            End If
            ' Hours are shown with two decimals and group separators.
            txHrTrab.Text = VB6Methods.Format6(.NroHorasTrab, "#,##0.00", 0, 0)
            If .Afastamento = 1 Then
                opAfast(0).Value = True
            Else
                opAfast(1).Value = True
            End If
            '02/01/2008
            txeUltDiaTrab.Text = .DtUltDiaTrab
            txeDataEmissaoCAT.Text = .DataEmissaoCAT
            txNroCAT.Text = .NroCAT
            txLocAcid.Text = .CodLocalAcid
            ' Each code box is followed by a description taken from the code table named in the
            ' first argument. The same table names are used by the cmdPLst_Click pickers.
            lblLocalAcidente.Caption = oModObj.CR_fGetDescrCarac("LOCACID", txLocAcid.Text)
            txeCGCLocal.Enabled = True
            txeCGCLocal.Text = .CGCAcid
            txESTpLogradouro.Text = .ESTpLogradouro
            txESDenLogradouro.Text = oModObj.CR_fGetDescrCarac("TPLOGRAD", txESTpLogradouro.Text)
            txESDescLogradouro.Text = .ESDescLogradouro
            txESNrLogradouro.Text = .ESNrLogradouro
            txESComplemento.Text = .ESComplemento
            txESBairro.Text = .ESBairro
            txeESCEP.Text = .ESCEP
            txeCodMunicipio.Text = .CodMunicipio
            txMunicLocal.Text = .MunicipioAcid
            txUFLocal.Text = .EstadoAcid
            txEspecifLocal.Text = .CodEspLocAcid
            lblEspecifLocal.Caption = oModObj.CR_fGetDescrCarac("ESLCACID", txEspecifLocal.Text)
            txDetalhamLocal.Text = .EspLocAcid
            txtpESInscLocal.Text = If(.TpESInscLocal = 0, "", .TpESInscLocal)    'Assinala o tipo de Inscrição do Estabelecimento
            txnrESInscLocal.Text = .NrESInscLocal            'Nro da Inscrição do Estabelecimento
            ' Val turns a blank or non-numeric answer into 0, so only an answer of exactly 3
            ' disables the establishment picker.
            iTpLocal = Val(oModObj.CR_fGetCodPteCarac("LOCACID", txLocAcid.Text, 0)) ' Retorna o Tipo do Local (até 3 tipos)
            If iTpLocal = 3 Then ' Estabelecimentos de Saúde
                cmdPlst(21).Enabled = False
            Else
                cmdPlst(21).Enabled = True ' Estabelecimentos do TP<>3
            End If
            '19/02/2002 - Ticket #50699
            '29/10/2002
            If Not opAcidDoenca(1).Value Then
                ' When the first part of the accident-agent list is empty, one entry
                ' "code-description&" is built from the stored agent code, so the list below shows
                ' at least that agent. For example, code 0101 with description Ferramenta gives
                ' "0101-Ferramenta&".
                If Trim(.AgCauAcid) = "" Then
                    .AgCauAcid = .CodAgCauAcid & "-" & oModObj.CR_fGetDescrCarac("AGCAUAC", VB6SpecialMethods.ByVal6(Of String)(.CodAgCauAcid)) & "&"
                End If
            Else
                ' This is the disease counterpart. It runs only when the disease option is
                ' selected, and its description comes from the AGCAUDC table.
                If Trim(.AgCauDoe) = "" Then
                    .AgCauDoe = .CodAgCauDoe & "-" & oModObj.CR_fGetDescrCarac("AGCAUDC", VB6SpecialMethods.ByVal6(Of String)(.CodAgCauDoe)) & "&"
                End If
            End If
            txESCodSitGeradora.Text = .ESCodSitGeradora
            ' The generating-situation code is described from AGCAUDC for a disease and from
            ' SITGRCAT for an accident, matching cmdPLst_Click case 3.
            If opAcidDoenca(1).Value Then
                lblESCodSitGeradora.Caption = oModObj.CR_fGetDescrCarac("AGCAUDC", txESCodSitGeradora.Text)
            Else
                lblESCodSitGeradora.Caption = oModObj.CR_fGetDescrCarac("SITGRCAT", txESCodSitGeradora.Text)
            End If
            txSitGeradora.Text = .DescrSitGeradora
            ' A stored 0 selects option 1 ("no"), and any other value selects option 0.
            If .RegPolicial = 0 Then opRegPol(1).Value = True Else opRegPol(0).Value = True
            If .Morte = 0 Then opMorte(1).Value = True Else opMorte(0).Value = True
            txGravidade.Text = oHstADO.Gravidade
            lblGrav.Caption = oModObj.CR_fGetDescrCarac("GRAVIDAD", txGravidade.Text)

            ' Only the box for the selected kind is filled. The other keeps whatever text it
            ' already had.
            If Not opAcidDoenca(1).Value Then
                txCodAcid.Text = oHstADO.CodAcidTrabalho
                lblAcid.Caption = oModObj.CR_fGetDescrCarac("CDACTRAB", txCodAcid.Text)
            Else
                txCodDoencaOcup.Text = oHstADO.CodDoencaOcupac
                lblDoenca.Caption = oModObj.CR_fGetDescrCarac("CDDOEOCP", txCodDoencaOcup.Text)
            End If

            ' The four stored parts are concatenated and split on "&". Each "&" ends an item that
            ' runs from k, the character after the previous "&", up to just before it. For
            ' example, "A&BC&" gives "A" (k=1, i=2) and "BC" (k=3, i=5).
            lstPartAtg.Clear()
            j = 0
            k = 1
            ' Text after the last "&" is dropped, and positions past 1000 are never scanned. Mid
            ' returns "" past the end of the string, so short or empty strings give fewer items or
            ' none, and "&&" gives an empty item.
            For i = 1 To 1000
                If Mid(.LocalAtingido & .LocalAtingido1 & .LocalAtingido2 & .LocalAtingido3, i, 1) = "&" Then
                    lstPartAtg.AddItem(Mid(.LocalAtingido & .LocalAtingido1 & .LocalAtingido2 & .LocalAtingido3, k, (i - k)), -1)
                    k = i + 1
                End If
            Next i

            ' The accident-agent list is split in the same way, including the entry built above
            ' when the stored list was blank.
            lstAgCauAcid.Clear()
            j = 0
            k = 1
            For i = 1 To 1000
                If Mid(.AgCauAcid & .AgCauAcid1 & .AgCauAcid2 & .AgCauAcid3, i, 1) = "&" Then
                    lstAgCauAcid.AddItem(Mid(.AgCauAcid & .AgCauAcid1 & .AgCauAcid2 & .AgCauAcid3, k, (i - k)), -1)
                    k = i + 1
                End If
            Next i

            ' The disease-agent list is split in the same way.
            lstAgCauDoe.Clear()
            j = 0
            k = 1
            For i = 1 To 1000
                If Mid(.AgCauDoe & .AgCauDoe1 & .AgCauDoe2 & .AgCauDoe3, i, 1) = "&" Then
                    lstAgCauDoe.AddItem(Mid(.AgCauDoe & .AgCauDoe1 & .AgCauDoe2 & .AgCauDoe3, k, (i - k)), -1)
                    k = i + 1
                End If
            Next i

            ' The code is also kept in the form field sCodLotac, and its name is looked up within
            ' the company P_EmpLotac.
            sCodLotac = .LotacaoAcidTrabalho
            txCodLotac.Text = sCodLotac
            lblLotac.Caption = oModObj.CR_fGetNomeLotacao(P_EmpLotac, sCodLotac)

            txNomeTe1.Text = .Testem1Nome
            txESTestem1TpLogradouro.Text = .ESTestem1TpLogradouro
            ' Street-type descriptions come from TPLOGRAD, as they do for the accident place
            ' above.
            txESTestem1DenLogradouro.Text = oModObj.CR_fGetDescrCarac("TPLOGRAD", VB6SpecialMethods.ByVal6(Of String)(.ESTestem1TpLogradouro))
            txeTestem1CodMunicipio.Text = .ESTestem1CodMunicipio      ' 14/03/2016
            txRuaTe1.Text = .Testem1Rua
            txNroTe1.Text = .Testem1Nro
            txCplTe1.Text = .Testem1Compl
            txBairroTe1.Text = .Testem1Bairro
            txMunicTe1.Text = .Testem1Municipio
            txUFTe1.Text = .Testem1UF
            txeCepTe1.Text = .Testem1CEP
            txTelTe1.Text = .Testem1Telef

            txNomeTe2.Text = .Testem2Nome
            txESTestem2TpLogradouro.Text = .ESTestem2TpLogradouro
            txESTestem2DenLogradouro.Text = oModObj.CR_fGetDescrCarac("TPLOGRAD", VB6SpecialMethods.ByVal6(Of String)(.ESTestem2TpLogradouro))
            txeTestem2CodMunicipio.Text = .ESTestem2CodMunicipio     ' 14/03/2016
            txRuaTe2.Text = .Testem2Rua
            txNroTe2.Text = .Testem2Nro
            txCplTe2.Text = .Testem2Compl
            txBairroTe2.Text = .Testem2Bairro
            txMunicTe2.Text = .Testem2Municipio
            txUFTe2.Text = .Testem2UF
            txeCepTe2.Text = .Testem2CEP
            txTelTe2.Text = .Testem2Telef
            txeESDtAtendimento.Text = .ESDtAtendimento
            txeESHrAtendimento.Text = .ESHrAtendimento
            ' The stored indicators go straight into the check boxes' Value, and cmdSalva stores
            ' Value back unchanged.
            chkIndInternacao.Value = .ESIndInternacao
            ' A duration of 0 is shown blank. cmdSalva's Val turns a blank box back into 0.
            txESDurTratamento.Text = If(.ESDurTratamento = 0, "", .ESDurTratamento)
            chkIndAfastamento.Value = .ESIndAfastamento
            ' Long texts are stored in four parts and shown joined. cmdSalva splits them again at
            ' 250 characters.
            txESDescLesao.Text = .ESDescLesao1 & .ESDescLesao2 & .ESDescLesao3 & .ESDescLesao4
            txESDiagProvavel.Text = .ESDiagProvavel1 & .ESDiagProvavel2 & .ESDiagProvavel3 & .ESDiagProvavel4
            txESObservacao.Text = .ESObservacao1 & .ESObservacao2 & .ESObservacao3 & .ESObservacao4
            txESCodCNES.Text = .ESCodCNES
            txCodPais.Text = .CodPaisAcidente
            lblPais.Caption = oModObj.CR_fGetDescrCarac("TBPAISES", txCodPais.Text)
            txCodPostal.Text = .CodPostalAcidente

        End With

        '
        ' 08/06/2020
        '
        If SSTab1.TabVisible(6) Then
            ' The post-accident texts are read under the same person, date and leave-type key as
            ' the main record.
            With o77SAU_POS_ACIDENTE_TRAB
                .CodPessoa = P_hafCodPessoa
                .DataInicioAfast = P_hafData
                .TipoAfastamento = P_hafCodStr1

                '
                ' Tipos de Textos
                '
                Dim nTipoTexto As Short = txtTipoTexto.Count()
                ' Text boxes are indexed from 1, and each index is also the TipoTexto read for
                ' that box.
                For i = 1 To nTipoTexto
                    txtTipoTexto(i).Text = ""

                    ' MontaSet opens the rows of one text type. The loop then appends each row's
                    ' TextoSequencia in the order read, until Retorno is non-zero.
                    .TipoTexto = i
                    .MontaSet()

                    While .Retorno = 0
                        txtTipoTexto(i).AppendText(.TextoSequencia)

                        .LeProximo()

                    End While
                Next
            End With
        End If

        ' The cost grid is loaded here only for this CustomID.
        Select Case HSIS.CustomID
            Case "CST0068"

                sCarregaGrade()

        End Select

        ' After a load the form is never in edit mode. cmdCancel_Click also relies on this when it
        ' reloads the screen.
        lfModoEdicao = 0

        lfLoading = False

Saida:
        '-- sai fora
        Me.MousePointer = MousePointerConstants.vbDefault

        Exit Sub

        '-- teste erro
ErrorHandler:

        ' If the error handler returns 5, execution continues with the next statement. Any other
        ' result clears the loading flag and leaves through Saida, which restores the cursor.
        vMens = oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Exibição da Tela")
        If vMens = 5 Then Resume Next
        lfLoading = False
        GoTo Saida

        Resume
    End Sub

    ''' <summary>
    ''' Fills grGrid with the costs returned by oCadCAcidente. It is called by sMostraTela for one
    ''' CustomID and after the cost form closes in cmdCustos_Click.
    ''' </summary>
    Private Sub sCarregaGrade()
        Dim i As Short

        On Error GoTo ErrorHandler

        Me.MousePointer = MousePointerConstants.vbHourglass

        With grGrid
            ' Setting Rows to 1 discards earlier data rows. The grid is then padded with blank
            ' rows to fill its height, for example a height of 2300 gives 10 rows.
            .Rows = 1
            .Rows = .Height / 230
        End With

        i = 0

        With oCadCAcidente

            ' Carrega is called with two empty arguments. When it leaves CustoAcidentes as
            ' Nothing, the grid keeps only its blank rows.
            .Carrega("", "")

            If .CustoAcidentes IsNot Nothing Then

                For Each oElement As o77CustoAcidente In .CustoAcidentes

                    ' Each element is assigned to the form field oCAcidente before its columns are
                    ' written, so after the loop that field holds the last cost.
                    oCAcidente = oElement

                    i = i + 1

                    With grGrid
                        ' The grid grows one row at a time once the blank rows are used up. Row 0
                        ' stays the header.
                        If i > (.Rows - 1) Then .Rows = i + 1
                        .Row = i
                        .Col = 0
                        .Text = VB6Methods.Format6(oCAcidente.DataOcorrencia, "dd/mm/yyyy", 0, 0)
                        .Col = 1
                        .Text = oCAcidente.CodigoCusto
                        .Col = 2
                        .Text = oCAcidente.DescrCusto
                        .Col = 3
                        .Text = VB6Methods.Format6(oCAcidente.ValorCusto, "#,##0.00", 0, 0)
                    End With

                    ' The UI gets a chance to repaint and respond after each row.
                    VB6Methods.DoEvents6()

                Next

            End If

        End With

Saida:

        Me.MousePointer = MousePointerConstants.vbDefault

        Exit Sub

ErrorHandler:

        ' The handler's answer is not used here. Every error leaves through Saida, which restores
        ' the cursor.
        oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Exibição da Tela")

        Resume Saida

        Resume
    End Sub
    ''' <summary>
    ''' Every change handler below follows the same pattern. It does nothing while loading, while
    ''' lfTbVz is set or in mode 1, and otherwise enters mode 2 and enables Save and Cancel.
    ''' </summary>
    Private Sub chkIndAfastamento_Click() Handles chkIndAfastamento.Click
        ' In mode 1 the record is new and cmdSalva_Click will insert it. Switching to 2 would turn
        ' that insert into an update.
        If (lfLoading Or lfTbVz) Or lfModoEdicao = 1 Then Exit Sub
        lfModoEdicao = 2
        cmdSalva.Enabled = True
        cmdCancel.Enabled = True
        ' This is the same toolbar pattern the other edit handlers set. Save and Cancel put back
        ' "0002200".
        CRTBAR1.CR_SetBarra("0001100")
    End Sub
    Private Sub chkIndInternacao_Click() Handles chkIndInternacao.Click
        If (lfLoading Or lfTbVz) Or lfModoEdicao = 1 Then Exit Sub
        lfModoEdicao = 2
        cmdSalva.Enabled = True
        cmdCancel.Enabled = True

        CRTBAR1.CR_SetBarra(("0001100"))
    End Sub

    'UPGRADE_WARNING: Evento cbIniciativaCAT.Click tem um novo comportamento. Clique aqui para obter mais informações: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="A9E4979A-37FA-4718-9994-97DD76ED70A7"'
    Private Sub cbIniciativaCAT_Click() Handles cbIniciativaCAT.Click
        If (lfLoading Or lfTbVz) Or lfModoEdicao = 1 Then Exit Sub
        lfModoEdicao = 2
        cmdSalva.Enabled = True
        cmdCancel.Enabled = True

        CRTBAR1.CR_SetBarra(("0001100"))
    End Sub
    'UPGRADE_WARNING: Evento cbTpRegistrador.Click tem um novo comportamento. Clique aqui para obter mais informações: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="A9E4979A-37FA-4718-9994-97DD76ED70A7"'
    Private Sub cbTpRegistrador_Click() Handles cbTpRegistrador.Click
        If (lfLoading Or lfTbVz) Or lfModoEdicao = 1 Then Exit Sub
        lfModoEdicao = 2
        cmdSalva.Enabled = True
        cmdCancel.Enabled = True

        CRTBAR1.CR_SetBarra(("0001100"))
    End Sub
    'UPGRADE_WARNING: Evento cmdCancel.Click tem um novo comportamento. Clique aqui para obter mais informações: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="A9E4979A-37FA-4718-9994-97DD76ED70A7"'
    Private Sub cmdCancel_Click() Handles cmdCancel.Click
        ' In mode 1 the new record is discarded by closing the form.
        If lfModoEdicao = 1 Then
            lfModoEdicao = 0
            VB6Methods.Unload6(Me)
        Else
            ' Otherwise Save and Cancel are disabled and the screen is rebuilt from oHstADO. That
            ' throws away unsaved edits, and sMostraTela also sets the mode to 0.
            cmdSalva.Enabled = False
            cmdCancel.Enabled = False
            CRTBAR1.CR_SetBarra(("0002200"))
            sMostraTela()
            lfModoEdicao = 0
        End If
    End Sub

    'UPGRADE_WARNING: Evento cmdCustos.Click tem um novo comportamento. Clique aqui para obter mais informações: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="A9E4979A-37FA-4718-9994-97DD76ED70A7"'
    Private Sub cmdCustos_Click() Handles cmdCustos.Click
        '-- Custos Envolvidos
        VB6Methods.Load6(f77CadCustoAcidente)
        ' The cost form is opened for the same person, date and leave-type key as this record, and
        ' the grid is rebuilt afterwards.
        f77CadCustoAcidente.Exibe(False, P_hafCodPessoa, P_hafData, P_hafCodStr1)
        sCarregaGrade()
    End Sub
    'UPGRADE_WARNING: Evento cmdExclAgCAcid.Click tem um novo comportamento. Clique aqui para obter mais informações: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="A9E4979A-37FA-4718-9994-97DD76ED70A7"'
    Private Sub cmdExclAgCAcid_Click() Handles cmdExclAgCAcid.Click
        ' Removing an item needs the change privilege. The remove button is disabled again until
        ' something re-enables it.
        If CR_f76ChecaUsrPriv(lsUsrPrivInd, crEnumPrivilegios.crAltera, 0) Then
            cmdExclAgCAcid.Enabled = False
            ' The selected item is removed even in mode 1. Only the mode switch below is skipped
            ' in that case.
            lstAgCauAcid.RemoveItem(lstAgCauAcid.ListIndex)
            If (lfLoading Or lfTbVz) Or lfModoEdicao = 1 Then Exit Sub
            lfModoEdicao = 2
            cmdSalva.Enabled = True
            cmdCancel.Enabled = True

            CRTBAR1.CR_SetBarra(("0001100"))
        End If
    End Sub
    'UPGRADE_WARNING: Evento cmdExclAgCDoe.Click tem um novo comportamento. Clique aqui para obter mais informações: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="A9E4979A-37FA-4718-9994-97DD76ED70A7"'
    Private Sub cmdExclAgCDoe_Click() Handles cmdExclAgCDoe.Click
        ' This works like cmdExclAgCAcid_Click, for the disease-agent list.
        If CR_f76ChecaUsrPriv(lsUsrPrivInd, crEnumPrivilegios.crAltera, 0) Then
            cmdExclAgCDoe.Enabled = False
            lstAgCauDoe.RemoveItem(lstAgCauDoe.ListIndex)
            If (lfLoading Or lfTbVz) Or lfModoEdicao = 1 Then Exit Sub
            lfModoEdicao = 2
            cmdSalva.Enabled = True
            cmdCancel.Enabled = True

            CRTBAR1.CR_SetBarra(("0001100"))
        End If
    End Sub
    'UPGRADE_WARNING: Evento cmdExclPAtg.Click tem um novo comportamento. Clique aqui para obter mais informações: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="A9E4979A-37FA-4718-9994-97DD76ED70A7"'
    Private Sub cmdExclPAtg_Click() Handles cmdExclPAtg.Click
        ' This works like cmdExclAgCAcid_Click, for the affected-parts list.
        If CR_f76ChecaUsrPriv(lsUsrPrivInd, crEnumPrivilegios.crAltera, 0) Then
            cmdExclPAtg.Enabled = False
            lstPartAtg.RemoveItem(lstPartAtg.ListIndex)
            If (lfLoading Or lfTbVz) Or lfModoEdicao = 1 Then Exit Sub

            lfModoEdicao = 2
            cmdSalva.Enabled = True
            cmdCancel.Enabled = True

            CRTBAR1.CR_SetBarra(("0001100"))
        End If
    End Sub
    'UPGRADE_WARNING: Evento cmdImprime.Click tem um novo comportamento. Clique aqui para obter mais informações: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="A9E4979A-37FA-4718-9994-97DD76ED70A7"'
    Private Sub cmdImprime_Click() Handles cmdImprime.Click
        ' Printing needs the print privilege. The print form is shown modeless (argument 0), then
        ' events are processed and this form is repainted before the cursor is restored.
        If CR_f76ChecaUsrPriv(lsUsrPrivInd, crEnumPrivilegios.crImprime, 0) Then
            Me.MousePointer = MousePointerConstants.vbHourglass
            fCatImp.Show(0, Nothing)
            VB6Methods.DoEvents6()
            Me.Refresh()
            Me.MousePointer = MousePointerConstants.vbDefault
        End If
    End Sub
    'UPGRADE_WARNING: Evento cmdIncAgCAcid.Click tem um novo comportamento. Clique aqui para obter mais informações: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="A9E4979A-37FA-4718-9994-97DD76ED70A7"'
    Private Sub cmdIncAgCAcid_Click() Handles cmdIncAgCAcid.Click
        ' Adding an item opens the picklist over a code table. Indice 14 identifies this request
        ' and does not collide with any case in cmdPLst_Click.
        If CR_f76ChecaUsrPriv(lsUsrPrivInd, crEnumPrivilegios.crAltera, 0) Then
            Me.MousePointer = MousePointerConstants.vbHourglass
            PL1.DBClasse = HSIS.BDClasse
            PL1.DBConexao = HSIS.BDConexao
            PL1.Indice = 14
            PL1.Tipo = crEnumTipoPickList.crPkTabela
            PL1.Titulo = "Partes Atingidas"
            PL1.Sql = "AGCAUAC"
            PL1.Ativa()
        End If
    End Sub
    'UPGRADE_WARNING: Evento cmdIncAgCDoe.Click tem um novo comportamento. Clique aqui para obter mais informações: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="A9E4979A-37FA-4718-9994-97DD76ED70A7"'
    Private Sub cmdIncAgCDoe_Click() Handles cmdIncAgCDoe.Click
        ' Indice 15 marks the disease-agent request, and the table is AGCAUDC.
        If CR_f76ChecaUsrPriv(lsUsrPrivInd, crEnumPrivilegios.crAltera, 0) Then
            Me.MousePointer = MousePointerConstants.vbHourglass
            PL1.DBClasse = HSIS.BDClasse
            PL1.DBConexao = HSIS.BDConexao
            PL1.Indice = 15
            PL1.Tipo = crEnumTipoPickList.crPkTabela
            PL1.Titulo = "Partes Atingidas"
            PL1.Sql = "AGCAUDC"
            PL1.Ativa()
        End If
    End Sub
    'UPGRADE_WARNING: Evento cmdIncPAtg.Click tem um novo comportamento. Clique aqui para obter mais informações: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="A9E4979A-37FA-4718-9994-97DD76ED70A7"'
    Private Sub cmdIncPAtg_Click() Handles cmdIncPAtg.Click
        ' Indice 10 marks the affected-parts request, and the table is LOCALATG.
        If CR_f76ChecaUsrPriv(lsUsrPrivInd, crEnumPrivilegios.crAltera, 0) Then
            Me.MousePointer = MousePointerConstants.vbHourglass
            PL1.DBClasse = HSIS.BDClasse
            PL1.DBConexao = HSIS.BDConexao
            PL1.Indice = 10
            PL1.Tipo = crEnumTipoPickList.crPkTabela
            PL1.Titulo = "Partes Atingidas"
            PL1.Sql = "LOCALATG"
            PL1.Ativa()
        End If
    End Sub
    ''' <summary>
    ''' Opens PL1 for the code box identified by Index, which is also passed on as PL1.Indice. Every
    ''' case defaults to a plain table lookup in which Sql names the code table.
    ''' </summary>
    Private Sub cmdPLst_Click(ByRef Index As Short)

        Dim vSqlFiltro As String = ""

        '--
        PL1.DBClasse = HSIS.BDClasse
        PL1.DBConexao = HSIS.BDConexao
        Me.MousePointer = MousePointerConstants.vbHourglass
        ' Set before the Select, so cases that do not override it get a plain table pick.
        PL1.Tipo = crEnumTipoPickList.crPkTabela
        PL1.Indice = Index
        '--
        Select Case Index
            ' An Index with no case here sets only the connection, Tipo and Indice. Titulo and Sql
            ' are not set for it in this method.
            Case 0
                ' Lotações are picked by code and name from LOTACAO. Only rows of company
                ' P_EmpLotac with lotHabilitado 0 are offered, and single quotes in the company
                ' code are doubled.
                PL1.Tipo = crEnumTipoPickList.crPkTabCod
                PL1.Titulo = "Lotações"
                PL1.Campo1 = "lotCodLotacao"
                PL1.Campo2 = "lotDenominacao"
                PL1.Sql = "LOTACAO WHERE lotCodEmpresa='" & Replace(P_EmpLotac, "'", "''") & "' AND lotHabilitado=0"
                PL1.SqlOrdCod = "ORDER BY  lotCodLotacao ASC"
                PL1.SqlOrdAlfa = "ORDER BY lotDenominacao ASC"
            Case 1
                PL1.Titulo = "Tipos Acidentes de Trabalho"
                PL1.Sql = "CDACTRAB"
            Case 2
                PL1.Titulo = "Tipos Doenças Ocupacionais"
                PL1.Sql = "CDDOEOCP"
            Case 3
                ' The table follows the accident/disease choice, matching how sMostraTela
                ' describes txESCodSitGeradora.
                If opAcidDoenca(1).Value = True Then
                    PL1.Sql = "AGCAUDC"
                    PL1.Titulo = "Ag. Causador Doença"
                Else
                    PL1.Sql = "SITGRCAT"
                    PL1.Titulo = "Situação Geradora"
                End If
            Case 4
                PL1.Sql = "GRAVIDAD"
                PL1.Titulo = "Tipos de Gravidade"
            Case 5
                PL1.Sql = "LOCACID"
                PL1.Titulo = "Local Acidente"
            Case 6
                PL1.Sql = "ESLCACID"
                PL1.Titulo = "Especificação Local Acidente"
            Case 7
                PL1.Sql = "AGCAUAC"
                PL1.Titulo = "Ag. Causador Acidente"
            Case 8
                PL1.Sql = "AGCAUDC"
                PL1.Titulo = "Ag. Causador Doença"
            Case 9, 16, 17
                PL1.Sql = "ESTADO"
                PL1.Titulo = "Estados"
            Case 11, 12, 13
                PL1.Titulo = "Tipos de Logradouros"
                PL1.Sql = "TPLOGRAD"
            Case 19
                PL1.Sql = "TBPAISES"
                PL1.Titulo = "Tabela de Países"
            Case 20
                PL1.Sql = "TPACTRAB "
                PL1.Titulo = "Tipos de Acidentes de Trabalho"

                '03/08/2019
            Case 21
                ' Establishments come from the S-1005 table, keeping only rows of the current
                ' company. Those rows must be exported ('S'), belong to the current environment
                ' and have an operation other than 'E'.
                PL1.Tipo = crEnumTipoPickList.crPkTabCod

                PL1.Titulo = "Estabelecimentos (Eventos S-1005)"
                PL1.TituloCol1 = "Nro. Filial"
                PL1.TituloCol2 = "Tp.Inscrição"
                PL1.TituloCol3 = "Nr.Inscrição"
                PL1.TituloCol4 = "Denominação GPS"

                PL1.Campo1 = "Distinct NroFilial"
                PL1.Campo2 = "tpInscEstab"
                PL1.Campo3 = "nrInscEstab"
                PL1.Campo4 = "DenominacaoGPS"

                vSqlFiltro = "ESO_S1005_TAB_ESTABELECIMENTO WHERE CodEmpresa='" & Replace(HSIS.CodEmpresa, "'", "''") & "'"
                '04/11/2019
                vSqlFiltro = vSqlFiltro & " And Exportado = 'S'"
                ' The environment number is concatenated without quotes.
                vSqlFiltro = vSqlFiltro & " And tpAmb = " & O_SAU.gTipoAmbAtualeSocial
                vSqlFiltro = vSqlFiltro & " And Operacao <> 'E'"

                PL1.Sql = vSqlFiltro

                ' The code order sorts by filial, inscription type and number, and the alphabetic
                ' order sorts by filial, inscription type and name.
                PL1.SqlOrdCod = "ORDER BY  NroFilial, tpInscEstab, nrInscEstab ASC"
                PL1.SqlOrdAlfa = "ORDER BY NroFilial, tpInscEstab, DenominacaoGPS ASC"

            Case 22
                ' Work environments come from the S-1060 table, filtered the same way as case 21.
                PL1.Tipo = crEnumTipoPickList.crPkTabCod

                PL1.Titulo = "Ambientes de Trabalho (Eventos S-1060)"
                PL1.TituloCol1 = "Nro. Filial"
                PL1.TituloCol2 = "Cód.Ambiente"
                PL1.TituloCol3 = "Tp.Inscrição"
                PL1.TituloCol4 = "Nr.Inscrição"

                PL1.Campo1 = "Distinct NroFilial"
                PL1.Campo2 = "CodAmbiente"
                PL1.Campo3 = "tpInscAmbiente"
                PL1.Campo4 = "nrInscAmbiente"

                vSqlFiltro = "ESO_S1060_TAB_AMB_TRABALHO WHERE CodEmpresa='" & Replace(HSIS.CodEmpresa, "'", "''") & "'"
                '04/11/2019
                vSqlFiltro = vSqlFiltro & " And Exportado = 'S'"
                vSqlFiltro = vSqlFiltro & " And tpAmb = " & O_SAU.gTipoAmbAtualeSocial 'Tipo de Ambiente: 1-Produção / 2-Homologação
                vSqlFiltro = vSqlFiltro & " And Operacao <> 'E'"

                PL1.Sql = vSqlFiltro

                PL1.SqlOrdCod = "ORDER BY  NroFilial, tpInscAmbiente, nrInscAmbiente, CodAmbiente ASC"
                PL1.SqlOrdAlfa = "ORDER BY NroFilial, CodAmbiente, tpInscAmbiente, nrInscAmbiente ASC"

        End Select

        '--
        PL1.Ativa()

    End Sub

    ' Saves the screen into oHstADO (insert in mode 1, update in mode 2) and the post-accident
    ' texts of tab 6, the inverse of sMostraTela. The toolbar SALVA and QueryUnload run it too.
    Private Sub cmdSalva_Click() Handles cmdSalva.Click
        Dim vMens As Short
        Dim i As Short
        Dim sLista As String

        On Error GoTo ErrorHandler

        ' In mode 0 there are no edits to save.
        If lfModoEdicao = 0 Then Exit Sub
        ' Without the change privilege nothing is written and the form stays in its current mode.
        If Not CR_f76ChecaUsrPriv(lsUsrPrivInd, crEnumPrivilegios.crAltera, 0) Then Exit Sub

        Me.MousePointer = MousePointerConstants.vbHourglass

        With oHstADO
            ' The key comes from O_SAU, the same person, date and leave type used by sMostraTela
            ' and cmdCustos_Click.
            .CodPessoa = O_SAU.P_hafCodPessoa
            .DataInicioAfast = CStr(O_SAU.P_hafData)
            .TipoAfastamento = O_SAU.P_hafCodStr1

            ' The combos' ItemData holds the stored code; no selection is 0.
            .ESTpRegistrador = If(cbTpRegistrador.ListIndex < 0, 0, cbTpRegistrador.ItemData(cbTpRegistrador.ListIndex))
            .ESIniciativaCAT = If(cbIniciativaCAT.ListIndex < 0, 0, cbIniciativaCAT.ItemData(cbIniciativaCAT.ListIndex))
            ' Registrant: option 0 is a CNPJ (1), option 1 a CPF (2).
            .ESTpInscricaoRgCat = fOpcao(opTpRegistrador, 2)
            ' Only type 2 reads the CPF box. Type 1 and no choice both read the CNPJ box.
            .ESNrInscricaoRgCat = If(.ESTpInscricaoRgCat = 2, txeNrRegistradorCPF.Text, txeNrRegistradorCNPJ.Text)

            .HoraAcidente = txeHora.Text
            ' Option groups are stored as the 1-based position of the chosen option.
            .AcidDoenca = fOpcao(opAcidDoenca, 3)
            .TipoCAT = fOpcao(opTpCAT, 3)
            .ESNrCatOrigem = txESNrCatOrigem.Text
            .ESDtCatOrigem = fDataMsk(txeESDtCatOrigem)
            .DtObito = fDataMsk(txeDtObito)
            ' This is the inverse of sMostraTela's mapping. For example, the third option
            ' (position 3) is stored as 7, and no choice is stored as 0.
            Select Case fOpcao(opTpPrev, 4)
                Case 1 : .FilPrevSocial = 1
                Case 2 : .FilPrevSocial = 2
                Case 3 : .FilPrevSocial = 7
                Case 4 : .FilPrevSocial = 8
                Case Else : .FilPrevSocial = 0
            End Select
            ' Yes/no pairs: option 0 is stored as 1, option 1 as 0.
            .ESIndCatParcial = If(opESIndCatParcial(0).Value, 1, 0)
            .Aposentado = If(opAposentado(0).Value, 1, 0)
            .Area = If(opArea(0).Value, 1, 0)
            .Afastamento = If(opAfast(0).Value, 1, 0)
            .RegPolicial = If(opRegPol(0).Value, 1, 0)
            .Morte = If(opMorte(0).Value, 1, 0)
            ' Text that is not numeric is stored as 0 hours.
            .NroHorasTrab = If(IsNumeric(txHrTrab.Text), CSng(txHrTrab.Text), 0)
            .DtUltDiaTrab = fDataMsk(txeUltDiaTrab)
            .DataEmissaoCAT = fDataMsk(txeDataEmissaoCAT)
            .NroCAT = txNroCAT.Text

            ' Place of the accident.
            .CodLocalAcid = txLocAcid.Text
            .CGCAcid = txeCGCLocal.Text
            .ESTpLogradouro = txESTpLogradouro.Text
            .ESDescLogradouro = txESDescLogradouro.Text
            .ESNrLogradouro = txESNrLogradouro.Text
            .ESComplemento = txESComplemento.Text
            .ESBairro = txESBairro.Text
            .ESCEP = txeESCEP.Text
            .CodMunicipio = txeCodMunicipio.Text
            .MunicipioAcid = txMunicLocal.Text
            .EstadoAcid = txUFLocal.Text
            .CodEspLocAcid = txEspecifLocal.Text
            .EspLocAcid = txDetalhamLocal.Text
            ' Val turns a blank box into 0, which sMostraTela shows blank again.
            .TpESInscLocal = Val(txtpESInscLocal.Text)
            .NrESInscLocal = txnrESInscLocal.Text
            .CodPaisAcidente = txCodPais.Text
            .CodPostalAcidente = txCodPostal.Text

            .ESCodSitGeradora = txESCodSitGeradora.Text
            .DescrSitGeradora = txSitGeradora.Text
            .Gravidade = txGravidade.Text
            .CodAcidTrabalho = txCodAcid.Text
            .CodDoencaOcupac = txCodDoencaOcup.Text
            ' The agent boxes hold the last code picked; blank keeps the stored code.
            If Trim(txAgCauAcid.Text) <> "" Then .CodAgCauAcid = txAgCauAcid.Text
            If Trim(txAgCauDoenca.Text) <> "" Then .CodAgCauDoe = txAgCauDoenca.Text
            .LotacaoAcidTrabalho = txCodLotac.Text

            ' The three lists are stored as their items each followed by "&", in four parts of
            ' 250 characters, as sMostraTela splits them.
            sLista = fJuntaLista(lstPartAtg)
            ' For example, items "A" and "B" give "A&B&", which fits entirely in the first part.
            ' Anything after 1000 characters is not stored.
            .LocalAtingido = Mid(sLista, 1, 250) : .LocalAtingido1 = Mid(sLista, 251, 250)
            .LocalAtingido2 = Mid(sLista, 501, 250) : .LocalAtingido3 = Mid(sLista, 751, 250)
            sLista = fJuntaLista(lstAgCauAcid)
            .AgCauAcid = Mid(sLista, 1, 250) : .AgCauAcid1 = Mid(sLista, 251, 250)
            .AgCauAcid2 = Mid(sLista, 501, 250) : .AgCauAcid3 = Mid(sLista, 751, 250)
            sLista = fJuntaLista(lstAgCauDoe)
            .AgCauDoe = Mid(sLista, 1, 250) : .AgCauDoe1 = Mid(sLista, 251, 250)
            .AgCauDoe2 = Mid(sLista, 501, 250) : .AgCauDoe3 = Mid(sLista, 751, 250)

            ' Witnesses.
            .Testem1Nome = txNomeTe1.Text
            .ESTestem1TpLogradouro = txESTestem1TpLogradouro.Text
            .ESTestem1CodMunicipio = txeTestem1CodMunicipio.Text
            .Testem1Rua = txRuaTe1.Text
            .Testem1Nro = txNroTe1.Text
            .Testem1Compl = txCplTe1.Text
            .Testem1Bairro = txBairroTe1.Text
            .Testem1Municipio = txMunicTe1.Text
            .Testem1UF = txUFTe1.Text
            .Testem1CEP = txeCepTe1.Text
            .Testem1Telef = txTelTe1.Text
            .Testem2Nome = txNomeTe2.Text
            .ESTestem2TpLogradouro = txESTestem2TpLogradouro.Text
            .ESTestem2CodMunicipio = txeTestem2CodMunicipio.Text
            .Testem2Rua = txRuaTe2.Text
            .Testem2Nro = txNroTe2.Text
            .Testem2Compl = txCplTe2.Text
            .Testem2Bairro = txBairroTe2.Text
            .Testem2Municipio = txMunicTe2.Text
            .Testem2UF = txUFTe2.Text
            .Testem2CEP = txeCepTe2.Text
            .Testem2Telef = txTelTe2.Text

            ' Medical care.
            .ESDtAtendimento = fDataMsk(txeESDtAtendimento)
            .ESHrAtendimento = txeESHrAtendimento.Text
            .ESIndInternacao = chkIndInternacao.Value
            .ESDurTratamento = Val(txESDurTratamento.Text)
            .ESIndAfastamento = chkIndAfastamento.Value
            .ESCodCNES = txESCodCNES.Text
            ' Long texts in four parts of 250 characters, joined by sMostraTela.
            .ESDescLesao1 = Mid(txESDescLesao.Text, 1, 250) : .ESDescLesao2 = Mid(txESDescLesao.Text, 251, 250)
            .ESDescLesao3 = Mid(txESDescLesao.Text, 501, 250) : .ESDescLesao4 = Mid(txESDescLesao.Text, 751, 250)
            .ESDiagProvavel1 = Mid(txESDiagProvavel.Text, 1, 250) : .ESDiagProvavel2 = Mid(txESDiagProvavel.Text, 251, 250)
            .ESDiagProvavel3 = Mid(txESDiagProvavel.Text, 501, 250) : .ESDiagProvavel4 = Mid(txESDiagProvavel.Text, 751, 250)
            .ESObservacao1 = Mid(txESObservacao.Text, 1, 250) : .ESObservacao2 = Mid(txESObservacao.Text, 251, 250)
            .ESObservacao3 = Mid(txESObservacao.Text, 501, 250) : .ESObservacao4 = Mid(txESObservacao.Text, 751, 250)

            .BuscaChave()
            ' Mode 1 (no stored complement yet) inserts, mode 2 updates.
            .Salva(If(lfModoEdicao = 1, 1, 2))
            ' Retorno 1 or 2 leaves without a message. The texts, the audit entry and the mode
            ' reset are all skipped, so the form stays in edit mode and can be saved again.
            If .Retorno <> 0 Then
                If .Retorno > 2 Then oErr.CR_Msg(.Retorno, 16, "Salva")
                GoTo Saida
            End If
        End With

        ' The post-accident texts are kept per text type: the stored rows of each type are
        ' replaced by the text on screen.
        If SSTab1.TabVisible(6) Then
            With o77SAU_POS_ACIDENTE_TRAB
                .CodPessoa = O_SAU.P_hafCodPessoa
                .DataInicioAfast = CStr(O_SAU.P_hafData)
                .TipoAfastamento = O_SAU.P_hafCodStr1
                ' Each text type's rows are deleted and the whole box is inserted as one
                ' TextoSequencia. Reading them back appends all rows of the type in order.
                For i = 1 To txtTipoTexto.Count()
                    .TipoTexto = i
                    .Exclui()
                    .TextoSequencia = txtTipoTexto(i).Text
                    .Inclui()
                Next
            End With
        End If

        ' The audit entry is written before the mode is reset, because it reads lfModoEdicao to
        ' choose between "Inclui" and "Edita".
        oAudit.CR_Registra("Hist.Afast/Complemento/" & If(lfModoEdicao = 1, "Inclui", "Edita") & "/Matr:" & O_SAU.P_hafMatricula)
        lfModoEdicao = 0
        cmdSalva.Enabled = False
        cmdCancel.Enabled = False
        ' The costs button is enabled only after a successful save.
        cmdCustos.Enabled = True
        CRTBAR1.CR_SetBarra("0002200")

Saida:
        Me.MousePointer = MousePointerConstants.vbDefault
        Exit Sub

ErrorHandler:
        ' On an error the message is shown and the form stays in edit mode, so the user can try
        ' again.
        vMens = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Salva", 0)
        Resume Saida
    End Sub

    ' A list's items, each followed by "&".
    Private Function fJuntaLista(ByVal pLista As VB6ListBox) As String
        ' An empty list gives "", which stores as four empty parts and reads back as no items.
        Dim s As String = ""
        For i As Integer = 0 To pLista.ListCount - 1
            s = s & pLista.List(i) & "&"
        Next
        Return s
    End Function

    ' The date in a masked box, or "" when it holds none.
    Private Function fDataMsk(ByVal pCampo As VB6MaskEdBox) As String
        ' A mask that holds no complete, valid date, such as an empty one, gives "".
        Return If(VB6Methods.IsDate6(pCampo.FormattedText), pCampo.FormattedText, "")
    End Function

    ' The 1-based position of the chosen option of a group, or 0 when none is chosen.
    Private Function fOpcao(ByVal pGrupo As VB6ControlArray(Of VB6OptionButton), ByVal pQtde As Short) As Short
        ' pQtde is the number of options to check, starting at index 0. For example, selecting
        ' opTpCAT(2) returns 3.
        For i As Short = 0 To pQtde - 1
            If pGrupo(i).Value Then Return i + 1
        Next
        ' Returning 0 when nothing is selected lets cmdSalva_Click store 0, which sMostraTela
        ' treats as no value.
        Return 0
    End Function
End Class
