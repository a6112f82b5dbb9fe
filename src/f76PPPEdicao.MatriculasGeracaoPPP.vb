' Drives the PPP editing form's employee list and profile generation. Search criteria from the
' filter controls are set on oSauPPP, and its result set is walked with LeProximo to build the
' LWMatr tree, one node per person. cmdSalva_Click writes a profile header for each person chosen
' in the generation frame, then rebuilds the list. sRemoveRegistros takes the person held in
' oSauPPP and deletes or re-dates that person's CAT, position, description, history, exposure and
' exam records that fall before the cut-off in DtEspPPP. Button state is kept by sSetBotoesPPP and
' sSetBotoesEdit, while branch, person-type and matricula fields are shared between the event
' handlers and the search routines.
Imports VBLibrary.VB6Methods
Imports VBLibrary.VB6VariantMethods

Partial Friend Class f76PPPEdicao
    Inherits VBLibrary.VB6Form

    'quando está apenas posicionando os componentes
    Dim DtEspPPP As Object              '14/07/08 - Data de Emissao Especificada

    ''' <summary>
    ''' Needs oSauPPP positioned on a person and DtEspPPP holding the cut-off date. Each section
    ''' copies company, person and branch into its own table object before MontaSet. Dates are
    ''' compared as yyyy/mm/dd strings, which sort in the same order as the dates themselves, so
    ''' string &lt; and &lt;= work as date comparisons.
    ''' </summary>
    Private Sub sRemoveRegistros()
        On Error GoTo Trata_Erro

        Dim iRetorno As Short, iErrIns As Short

        '---------------------------------------------- Remove CAT Anteriores
        With oSauCat
            .CodEmpresa = oSauPPP.CodEmpresa
            .CodPessoa = oSauPPP.CodPessoa
            .NroFilial = oSauPPP.NroFilial
            ' With substitution option 2 the sets are built on records marked 9. IdGer is put back
            ' to 0 after each section, so later uses of the shared objects see the usual records.
            If (O_SAU.O_Opcoes.SubstituicaoPPP = 2) Then
                .IdGer = CStr(9) 'PPP a Substituir
            End If
            .TotalSet = True
            Call .MontaSet()
            Do Until .Retorno <> 0
                ' Only CATs issued strictly before the cut-off are removed; one issued on the
                ' cut-off day stays.
                If Format6(.EmissaoCAT, "yyyy/mm/dd") < Format6(DtEspPPP, "yyyy/mm/dd") Then
                    Call .Exclui()
                End If
                Call .LeProximo()
            Loop
            .IdGer = CStr(0)
        End With

        '---------------------------------------------- Remove Cargos/Ocup./Descr. Anteriores
        With oSauCargos
            .CodEmpresa = oSauPPP.CodEmpresa
            .CodPessoa = oSauPPP.CodPessoa
            .NroFilial = oSauPPP.NroFilial
            If (O_SAU.O_Opcoes.SubstituicaoPPP = 2) Then
                .IdGer = CStr(9) 'PPP a Substituir
            End If

            .TotalSet = True
            .OrdemSet = 9
            Call .MontaSet() 'Apaga de trás para frente por causa das descrições

            ' iErrIns records whether a qualifying position was already met. The first position
            ' read on or before the cut-off is kept and moved to the cut-off date, and every later
            ' one is deleted outright.
            iErrIns = 0

            Do Until .Retorno <> 0

                If Format6(.DataCargo, "yyyy/mm/dd") <= Format6(DtEspPPP, "yyyy/mm/dd") Then
                    If iErrIns = 1 Then
                        Call .Exclui()
                    Else
                        iErrIns = 1
                        ' The kept position is removed with ExcluiCargo and inserted again further
                        ' down under the new date.
                        Call .ExcluiCargo()

                        'Exclui as descrições, se houver
                        oSauDescr.CodEmpresa = oSauPPP.CodEmpresa
                        oSauDescr.CodPessoa = oSauPPP.CodPessoa
                        oSauDescr.NroFilial = oSauPPP.NroFilial
                        oSauDescr.DataInicial = oSauCargos.DataInicial
                        oSauDescr.DataCargo = oSauCargos.DataCargo
                        oSauDescr.CodCargo = oSauCargos.CodCargo

                        If (O_SAU.O_Opcoes.SubstituicaoPPP = 2) Then
                            oSauDescr.IdGer = CStr(9) 'PPP a Substituir
                        End If

                        oSauDescr.TotalSet = False
                        Call oSauDescr.MontaSet()

                        ' Each description of the kept position is deleted and saved again with
                        ' DataCargo = DtEspPPP, so its key matches the position once that is
                        ' re-dated below.
                        Do While oSauDescr.Retorno = 0
                            Call oSauDescr.Exclui()
                            ' 5/10/2017 - GLPI 25869 - muda data para data de início anterior
                            oSauDescr.DataCargo = DtEspPPP
                            oSauDescr.BuscaChave()
                            Call oSauDescr.Salva(1)
                            Call oSauDescr.LeProximo()
                        Loop

                        '5/10/2017 - GLPI 25869 - muda data para data de início anterior
                        .DataCargo = DtEspPPP
                        .BuscaChave()
                        ' Salva(1) inserts the position again under the changed DataCargo, after
                        ' BuscaChave runs on that key.
                        Call .Salva(1)
                    End If
                End If

                Call .LeProximo()

            Loop

            .IdGer = CStr(0)
            ' oSauDescr is reset as well, since its IdGer may have been set inside the loop.
            oSauDescr.IdGer = CStr(0)

        End With

        '---------------------------------------------- Remove Históricos anteriores
        With oSauHistProf

            .CodEmpresa = oSauPPP.CodEmpresa
            .CodPessoa = oSauPPP.CodPessoa
            .NroFilial = oSauPPP.NroFilial
            If (O_SAU.O_Opcoes.SubstituicaoPPP = 2) Then
                .IdGer = CStr(9) 'PPP a Substituir
            End If
            .TotalSet = True
            .OrdemSet = 0
            Call .MontaSet()
            Do Until .Retorno <> 0
                'Exclui os Históricos do PPP, excedentes
                '03/07/08 - Nao usa mais oSauHistProf.DataFinalTrabHist porque 
                '           ao mudar no PPP a carta Exc a data é atualizada, 
                '           porem o Hist nao e atualizado e causa erros 
                '           neste ponto. Ao usar Carta Exc verifica apenas a 
                '           oSauPPP.DataFinal, qdo esta apos oSauHistProf retorna 0
                ' 27/07/2011 - Resgata calculo original
                '13/05/2013 - inicio com termino de cargo
                If Format6(.DataFinalCargo, "yyyy/mm/dd") < Format6(DtEspPPP, "yyyy/mm/dd") Then
                    ' Histories that end before the cut-off are dropped. Those that start before
                    ' it but end on or after it are clipped: deleted and inserted again starting
                    ' on the cut-off day. For example, a history starting two years before the
                    ' cut-off and ending one year after it is saved again starting on the cut-off
                    ' day with the same end.
                    Call .Exclui()
                ElseIf Format6(.DataInicialCargo, "yyyy/mm/dd") < Format6(DtEspPPP, "yyyy/mm/dd") Then
                    Call .Exclui()
                    .DataInicialCargo = DtEspPPP
                    .BuscaChave()
                    Call .Salva(1)
                End If
                Call .LeProximo()
            Loop
            .IdGer = CStr(0)

        End With

        '---------------------------------------------- Remove as Exposicoes Anteriores
        With oSauExpos
            .CodEmpresa = oSauPPP.CodEmpresa
            .CodPessoa = oSauPPP.CodPessoa
            .NroFilial = oSauPPP.NroFilial
            If (O_SAU.O_Opcoes.SubstituicaoPPP = 2) Then
                .IdGer = CStr(9) 'PPP a Substituir
            End If
            .TotalSet = True
            .OrdemSet = 9
            Call .MontaSet()
            Do Until .Retorno <> 0
                'Exclui os Agentes Expositores Anteriores a data especificada
                If Format6(.DataFinalExpos, "yyyy/mm/dd") < Format6(DtEspPPP, "yyyy/mm/dd") Then
                    Call .Exclui()
                ElseIf Format6(.DataInicialExpos, "yyyy/mm/dd") < Format6(DtEspPPP, "yyyy/mm/dd") Then
                    ' Exposures follow the same rule as histories: removed when they end before
                    ' the cut-off, and re-inserted starting on the cut-off day when they only
                    ' start before it.
                    Call .Exclui()
                    .DataInicialExpos = DtEspPPP
                    .BuscaChave()
                    Call .Salva(1)
                End If
                Call .LeProximo()
            Loop
            .IdGer = CStr(0)
        End With

        '---------------------------------------------- Remove Exames Médicos
        With oSauExames
            .CodEmpresa = oSauPPP.CodEmpresa
            .CodPessoa = oSauPPP.CodPessoa
            .NroFilial = oSauPPP.NroFilial
            If (O_SAU.O_Opcoes.SubstituicaoPPP = 2) Then
                .IdGer = CStr(9) 'PPP a Substituir
            End If
            .TotalSet = True
            .OrdemSet = 9
            Call .MontaSet()
            Do Until .Retorno <> 0
                ' Unlike CATs, exams dated on the cut-off day are removed too, because the test is
                ' <=.
                If Format6(.DataExame, "yyyy/mm/dd") <= Format6(DtEspPPP, "yyyy/mm/dd") Then
                    Call .Exclui()
                End If
                Call .LeProximo()
            Loop
            .IdGer = CStr(0)
        End With
        Exit Sub

Trata_Erro:
        ' A result of 5 from the handler resumes at the statement after the failing one. Any other
        ' result leaves the routine, so the remaining sections are skipped.
        iRetorno = CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Atualiza históricos")

        If iRetorno = 5 Then
            Resume Next
        End If


    End Sub

    ''' <summary>
    ''' Every call also clears the screen through sLimpaTela, whatever the value of pModo.
    ''' </summary>
    Private Sub sSetBotoesEdit(pModo As Boolean)
        '--------------------------------------------------------------------------
        'Histórico de Alterações
        '08/12/2004  Incluido Comando para Bloqueio da Inclusão de nova Matrícula
        '--------------------------------------------------------------------------
        '
        'Ativa ou desativa os botões conforme a necessidade
        '
        If pModo Then
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crsbIncluir, CRToolBar80.crEnumTBBotaoStatus.Ativar)
        Else
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crsbIncluir, CRToolBar80.crEnumTBBotaoStatus.desativar)
        End If

        ' Generation (cmdSalva and its frame) is available only while the Incluir toolbar button
        ' is active.
        cmdSalva.Enabled = pModo
        frGeraPPP.Enabled = pModo
        sLimpaTela()
    End Sub

    Private Sub o_CarregaMatriculas()
        Dim iRetorno As Short
        Dim lPessoaBusca As Integer
        Dim sLetraId As String = ""
        Dim sChave As String = ""

        On Error GoTo Trata_Erro

        ' Both button groups are disabled before the list is rebuilt, and only Sair is re-enabled
        ' here.
        sSetBotoesPPP(False) 'Como criada a lista, antes precisa de Busca
        sSetBotoesEdit(False)

        CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crsbSair, CRToolBar80.crEnumTBBotaoStatus.Ativar)

        ' Both search dates must be given or both left empty. When only one is given, it is
        ' rejected and focus goes to the missing one.
        If Not (IsDate6(txeDataInicio.FormattedText)) And IsDate6(txeDataFinal.FormattedText) Then
            iRetorno = CR77Lib.oErr.CR_Msg(22, 64, "Crítica")
            txeDataInicio.SetFocus()
            Exit Sub
        ElseIf IsDate6(txeDataInicio.FormattedText) And Not (IsDate6(txeDataFinal.FormattedText)) Then
            iRetorno = CR77Lib.oErr.CR_Msg(22, 64, "Crítica")
            txeDataFinal.SetFocus()
            Exit Sub
        End If

        If IsDate6(txeDataInicio.FormattedText) Then
            ' A start date after the end date gives a negative day count and is rejected.
            If DateDiff6("d", txeDataInicio.FormattedText, txeDataFinal.FormattedText) < 0 Then
                iRetorno = CR77Lib.oErr.CR_Msg(238, 16, "Crítica")
                txeDataInicio.SetFocus()
                Exit Sub
            End If
        End If

        ' Filtering by lotação needs a specific branch; branch 0 stands for TODAS.
        If Trim(txCodLotacao.Text) <> "" And liNroFilial = 0 Then
            iRetorno = CR77Lib.oErr.CR_Msg(134, 64, "Crítica")
            Exit Sub
        End If

        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass


        With LWMatr
            .Nodes.Clear()

            .Style = VBLibrary.MSComctlLib.TreeStyleConstants.tvwTreelinesPlusMinusPictureText
            .Indentation = 2
            .LabelEdit = VBLibrary.MSComctlLib.LabelEditConstants.tvwManual

            .ImageList = MDISaude.ImageList1
            ' The root node has key "R" and is labelled with the person type; each person is added
            ' below it.
            LWMatrItem = .Nodes.Add(Nothing, 2, "R", cbTpPess.Text, 0, 0)
            LWMatrItem.Image = 8 'MDISaude.ImgTree.ListImages(8): (Abrir)
            LWMatrItem.Expanded = True
        End With

        lblArgIni.Caption = ""
        lblFxMatr.Caption = ""
        ' llMatrF tracks the highest matricula listed. fSetMatriculas mode 1 uses it to start the
        ' next page.
        llMatrF = 0

        With oSauPPP

            .CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
            .NroFilial = liNroFilial
            .CodAgrupMatr = sCodAgrupMatr
            ' OrdemSet is 1 when the first ordering option is chosen and 2 otherwise.
            .OrdemSet = CShort(If(opOrdem(0).Value, 1, 2))
            .CodLotacao = Trim(txCodLotacao.Text)

            ' An empty date box gives an empty search date, so the search has no bound on that
            ' side.
            .DataIBusca = If(CRLib80.CRBiblioteca.GetTextBoxValue(txeDataInicio) = "", "", txeDataInicio.FormattedText)
            .DataFBusca = If(CRLib80.CRBiblioteca.GetTextBoxValue(txeDataFinal) = "", "", txeDataFinal.FormattedText)

            ' iTipoBusca 0 searches by matricula starting at txMatrInicial; any other value
            ' searches by the name argument with iModoNome.
            If iTipoBusca = 0 Then
                .NroMatrExterno = CInt(txMatrInicial.Text)
                Call .MontaSetEsp(CShort(txQuantos.Text), liModoBusca)
            Else
                Call .MontaSetAlfa(CShort(txQuantos.Text), txArgumento.Text, iModoNome)
            End If

            If .Retorno <> 0 Then
                MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
                Exit Sub
            End If

            ' The range label starts with the first 10 characters of the first name read, and the
            ' last name listed is appended after the loop.
            lblArgIni.Caption = Strings.Left(.NomeExtenso, 10) & " --> "

            sLetraId = ""
            ' This counter counts records read, not distinct persons, so a person with several
            ' records uses up several places of txQuantos.
            Dim llMatriculasListadas As Short = 1

            lPessoaBusca = 0
            Do
                ' A node is added only when CodPessoa differs from the previous record, so
                ' consecutive records of one person give a single node.
                If .CodPessoa <> lPessoaBusca Then
                    sChave = "P" & CStr(.CodPessoa)
                    LWMatrItem = LWMatr.Nodes.Add("R", 4, sChave, CStr(.NroMatrExterno) & " - " & .NomeExtenso, 0, 0)

                    ' Tag packs person code, branch and start date behind the markers %, @ and &.
                    ' For example, person 15 in branch 2 gives "%15@2&" followed by the start
                    ' date.
                    LWMatrItem.Tag = "%" & .CodPessoa & "@" & CStr(.NroFilial) & "&" & .DataInicial

                    LWMatrItem.Image = 6 'MDISaude.ImgTree.ListImages(6): (Servidor)
                    LWMatrItem.Expanded = True

                    sLetraId = Strings.Left(.NomeExtenso, 10)

                    If .NroMatrExterno > llMatrF Then
                        llMatrF = .NroMatrExterno
                    End If
                    lPessoaBusca = .CodPessoa

                End If

                Call .LeProximo()
                llMatriculasListadas = llMatriculasListadas + 1
                ' With txQuantos 3: record 1 is processed and the count becomes 2, then record 2
                ' (count 3), then record 3. After that the count becomes 4, which is above 3, so
                ' the loop stops with three records processed.
                If llMatriculasListadas > Val(txQuantos.Text) Then
                    Exit Do
                End If
                If .Retorno <> 0 Then
                    Exit Do
                End If
            Loop


            lblArgIni.Caption = lblArgIni.Caption & sLetraId
            ' The "000000000#" mask pads to ten digits, so 123 becomes 0000000123.
            lblFxMatr.Caption = Format6(txMatrInicial.Text, "000000000#") & " --> " & Format6(llMatrF, "000000000#")

            If LWMatr.Nodes.Count > 1 Then
                ' Node 1 is the root, so node 2 is the first person listed.
                LWMatr.SelectedItem = LWMatr.Nodes.Item(2)
            End If
        End With

        ' Focus moves to the list only outside form loading.
        If Not (lfLoading) Then
            LWMatr.SetFocus()
        End If

        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub

Trata_Erro:
        iRetorno = CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Monta Lista Matrículas")

        If iRetorno = 5 Then
            Resume Next
        End If
        ' The pointer is restored only when the handler does not resume.
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault


    End Sub

    ''' <summary>
    ''' Prepares txMatrInicial before a search and returns False when the search must not run. pModo
    ''' 0 fetches the first free matricula, 1 continues after the last listed one, and any other
    ''' value keeps the typed matricula.
    ''' </summary>
    Private Function fSetMatriculas(pModo As Short) As Boolean
        Dim llMatrVazio As Integer

        If Not IsNumeric6(txQuantos.Text) Then
            ' A non-numeric quantity falls back to 100 records.
            txQuantos.Text = "100"
        End If

        If txMatrInicial.Text = "" Then
            ' The branch argument is 0 when P_InsNumMatr is 1, and otherwise the selected branch.
            ' A negative result is treated as failure and stops the search.
            llMatrVazio = CR77Lib.oModObj.CR_fGetMatrInicial(CR77LibLogin.HSIS.CodEmpresa, CShort(If(CR77Lib.P_InsNumMatr <> 1, liNroFilial, 0)), liNroFilial, sCodAgrupMatr, 0, True)

            If llMatrVazio < 0 Then
                fSetMatriculas = False
                Exit Function
            End If
            txMatrInicial.Text = CStr(llMatrVazio)
        End If

        If Not (IsNumeric6(txMatrInicial.Text)) Then
            Call CR77Lib.oErr.CR_Msg(168, 16, "Crítica")
            fSetMatriculas = False
        ElseIf Val(txMatrInicial.Text) > 2147483640 Then
            Call CR77Lib.oErr.CR_Msg(466, 16, "Crítica")
            fSetMatriculas = False
        Else
            If pModo = 0 Then
                'vbTrue (modo == 0) = Próxima Matricula Disponível
                llMatrVazio = CR77Lib.oModObj.CR_fGetMatrInicial(CR77LibLogin.HSIS.CodEmpresa, CShort(If(CR77Lib.P_InsNumMatr <> 1, liNroFilial, 0)), liNroFilial, sCodAgrupMatr, 0, True)

                If llMatrVazio < 0 Then
                    fSetMatriculas = False
                    Exit Function
                End If
                txMatrInicial.Text = CStr(llMatrVazio)
            ElseIf pModo = 1 Then
                ' Pages forward: if 250 was the highest matricula listed, the next search starts
                ' at 251.
                txMatrInicial.Text = CStr(llMatrF + 1)
            End If

            fSetMatriculas = True
        End If

    End Function

    ''' <summary>
    ''' Enables or disables the six buttons that open the editors for the parts of the selected
    ''' profile.
    ''' </summary>
    Private Sub sSetBotoesPPP(pModo As Boolean)
        '
        'Ativa ou desativa os botões conforme a necessidade
        '
        cmdCAT.Enabled = pModo
        cmdCargosOcup.Enabled = pModo
        cmdHistFunc.Enabled = pModo
        cmdExpAgNoc.Enabled = pModo
        cmdExmMed.Enabled = pModo
        cmdResp.Enabled = pModo
    End Sub

    Private Sub cbFilial_Click() Handles cbFilial.Click
        '
        'Se a filial está modificada. Pode necessitar de nova Matr. Branco
        '
        If cbFilial.Text = "TODAS" Then
            ' "TODAS" is stored as branch 0, meaning every branch. Any other entry is read by Val
            ' from its leading number.
            liNroFilial = 0
        Else
            liNroFilial = CShort(Val(cbFilial.Text))
        End If

        If Not (lfLoading) Then
            ' Outside form loading, a branch change resets the screen and runs the search again.
            cmdReset_Click()
            cmdBusca_Click()
        End If

    End Sub

    Private Sub cbFilialE_Click() Handles cbFilialE.Click
        '
        'Se a filial está modificada. Pode necessitar de nova Matrícula
        '   
        If cbFilialE.Text = "TODAS" Then
            ' This is the generation frame's branch. 0 (TODAS) is refused by cmdSalva for the
            ' lotação option.
            iNroFilial = 0
        Else
            iNroFilial = CShort(Val(cbFilialE.Text))
        End If

        ' The chosen person is cleared, so it has to be picked again under the new branch.
        txMatr.Text = ""
        lblNomeCol.Caption = ""

    End Sub

    Private Sub cbTpPess_Click() Handles cbTpPess.Click
        Dim iRetorno As Short
        Dim liPos As Short
        Dim lsTipoPessoa As String

        ' The type code is the text before the first "-", so "01-XYZ" gives "01".
        liPos = CShort(InStr(cbTpPess.Text, "-"))
        lsTipoPessoa = Strings.Left(cbTpPess.Text, liPos - 1)

        On Error GoTo Trata_Erro
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        ' sCodAgrupMatr is passed along with the code; the search later hands it to oSauPPP as
        ' CodAgrupMatr.
        iRetorno = CShort(CR77Lib.oFAD.CR_fGetAgrupMatricula(lsTipoPessoa, sCodAgrupMatr))

        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

        If Not (lfLoading) Then
            ' As with a branch change, outside loading the list is reset and searched again.
            cmdReset_Click()
            cmdBusca_Click()
        End If
        Exit Sub

Trata_Erro:
        iRetorno = CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Busca")
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault


    End Sub

    Private Sub cbTpPessE_Click() Handles cbTpPessE.Click
        Dim liPos As Short
        Dim iRetorno As Short
        Dim lsTpPess As String          'Armazena a String que Contém o Cod + Descr.

        'Separa da String o código da Descrição
        lsTpPess = cbTpPessE.Text
        liPos = CShort(InStr(lsTpPess, "-"))
        ' Fills sTipoPessoa and sCodAgrupMatrE for the generation side, kept separate from the
        ' search filter's values.
        sTipoPessoa = Strings.Left(lsTpPess, liPos - 1)

        'Carrega tabelas em Agrupamento de Matrículas para pegar o nome da
        'Tabela associada a Pessoa (Ex: Vendedor - Cliente, Veículo, .. etc)
        iRetorno = CShort(CR77Lib.oFAD.CR_fGetAgrupMatricula(sTipoPessoa, sCodAgrupMatrE))

        'Limpa campos para nova inclusão do usuário
        txMatr.Text = ""
        lblNomeCol.Caption = ""

    End Sub

    Private Sub chkPPPResc_Click() Handles chkPPPResc.Click
        ' The rescission frames are usable only when checked. Unchecking clears their dates and
        ' process id, so generation sends empty values.
        If chkPPPResc.Value = VBLibrary.VBRUN.CheckBoxConstants.vbChecked Then
            frDatasResc.Enabled = True
            frSelecResc.Enabled = True
        Else
            txeDataInicioE.Text = ""
            txeDataFinalE.Text = ""
            txIdProc.Text = ""
            frDatasResc.Enabled = False
            frSelecResc.Enabled = False
        End If

    End Sub

    Private Sub cmdAtendNR_Click() Handles cmdAtendNR.Click

        ' Shows the frame that cmdFrAtendNR_Click hides again.
        frAtendNR.Visible = True

    End Sub

    Private Sub cmdBusca_Click() Handles cmdBusca.Click

        ' liModoBusca decides how fSetMatriculas sets the starting matricula; the list is loaded
        ' only if that succeeds.
        If fSetMatriculas(liModoBusca) Then
            o_CarregaMatriculas()
        End If
    End Sub


    Private Sub cmdBuscaNome_Click() Handles cmdBuscaNome.Click
        Dim iRetorno As Short

        ' A name search needs a non-blank argument.
        If Trim(txArgumento.Text) = "" Then
            iRetorno = CR77Lib.oErr.CR_Msg(429, 64, "Crítica")
            txArgumento.SetFocus()
            Exit Sub
        End If

        o_CarregaMatriculas()

    End Sub

    Private Sub cmdBuscaPPP_Click() Handles cmdBuscaPPP.Click
        ' Reloads with the current criteria without adjusting the starting matricula.
        Call o_CarregaMatriculas()

    End Sub
    Private Sub cmdCAT_Click() Handles cmdCAT.Click
        ' Needs the include privilege on PPP editing. Show(1) opens the dialog modally, so the
        ' pointer is restored only after it closes.
        If CR77Lib.CR_f76ChecaUsrPriv(O_SAU.O_Priv.PPPEdicao, CRSegMgr80.crEnumPrivilegios.CR_PODE_INCLUIR, 0) Then
            MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

            f76PPPCat.Show(1)
            DoEvents6()

            MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        End If
    End Sub

    Private Sub cmdExmMed_Click() Handles cmdExmMed.Click
        ' The exam editor uses the same privilege check and modal pattern as the CAT button.
        If CR77Lib.CR_f76ChecaUsrPriv(O_SAU.O_Priv.PPPEdicao, CRSegMgr80.crEnumPrivilegios.CR_PODE_INCLUIR, 0) Then
            MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

            f76PPPExames.Show(1)
            DoEvents6()

            MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        End If
    End Sub

    Private Sub cmdExpAgNoc_Click() Handles cmdExpAgNoc.Click
        ' The exposure editor uses the same privilege check and modal pattern.
        If CR77Lib.CR_f76ChecaUsrPriv(O_SAU.O_Priv.PPPEdicao, CRSegMgr80.crEnumPrivilegios.CR_PODE_INCLUIR, 0) Then
            MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

            f76PPPExposicao.Show(1)
            DoEvents6()

            MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        End If
    End Sub

    Private Sub cmdFrAtendNR_Click() Handles cmdFrAtendNR.Click
        frAtendNR.Visible = False
    End Sub

    Private Sub cmdHistFunc_Click() Handles cmdHistFunc.Click
        ' The professional history editor uses the same privilege check and modal pattern.
        If CR77Lib.CR_f76ChecaUsrPriv(O_SAU.O_Priv.PPPEdicao, CRSegMgr80.crEnumPrivilegios.CR_PODE_INCLUIR, 0) Then
            MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

            f76PPPHistProfissional.Show(1)
            DoEvents6()

            MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        End If
    End Sub

    ' "Geração PPP": writes a profile header (SAU_PERFIL_PROF) for each person that oSauPPP.MontaSet
    ' selects with the frame's options: option 0 a branch, 1 a lotação, 2 and 3 the person typed
    ' in txMatr; with "PPP para rescisões" only people dismissed in the date interval (and
    ' selection process). The parts of each profile are then edited with the buttons beside.
    Private Sub cmdSalva_Click() Handles cmdSalva.Click
        Dim iRetorno As Short
        Dim iOpcao As Short
        Dim iGerados As Short
        Dim bGrava As Boolean

        On Error GoTo Trata_Erro

        ' Generation needs the include privilege and a valid emission date, which also gives the
        ' profile's year.
        If Not CR77Lib.CR_f76ChecaUsrPriv(O_SAU.O_Priv.PPPEdicao, CRSegMgr80.crEnumPrivilegios.CR_PODE_INCLUIR, 0) Then Exit Sub

        If Not IsDate6(txeData.FormattedText) Then
            iRetorno = CR77Lib.oErr.CR_Msg(22, 64, "Crítica")
            txeData.SetFocus()
            Exit Sub
        End If

        ' The generation option is oSauPPP's filter: 1 branch, 2 lotação, 3 and 4 one person.
        iOpcao = 0
        ' The last checked option wins, and i + 1 maps the four options to filter values 1 to 4.
        For i As Short = 0 To 3
            If optOpc(i).Value Then iOpcao = i + 1
        Next
        If iOpcao = 0 Then
            iRetorno = CR77Lib.oErr.CR_Msg(24, 64, "Crítica")
            Exit Sub
        End If
        If iOpcao = 2 Then
            ' A lotação needs a specific branch, as in the search.
            If Trim(txCodLotacaoE.Text) = "" Or iNroFilial = 0 Then
                iRetorno = CR77Lib.oErr.CR_Msg(134, 64, "Crítica")
                Exit Sub
            End If
        ElseIf iOpcao >= 3 Then
            ' The single-person options need a person already picked in txMatr, held in
            ' lCodPessoaE.
            If lCodPessoaE <= 0 Then
                iRetorno = CR77Lib.oErr.CR_Msg(190, 64, "Crítica")
                txMatr.SetFocus()
                Exit Sub
            End If
        End If
        ' Rescission generation needs both dates, with the start not after the end.
        If chkPPPResc.Value = VBLibrary.VBRUN.CheckBoxConstants.vbChecked Then
            If Not IsDate6(txeDataInicioE.FormattedText) Then
                iRetorno = CR77Lib.oErr.CR_Msg(22, 64, "Crítica")
                txeDataInicioE.SetFocus()
                Exit Sub
            End If
            If Not IsDate6(txeDataFinalE.FormattedText) Then
                iRetorno = CR77Lib.oErr.CR_Msg(22, 64, "Crítica")
                txeDataFinalE.SetFocus()
                Exit Sub
            End If
            If DateDiff6("d", txeDataInicioE.FormattedText, txeDataFinalE.FormattedText) < 0 Then
                iRetorno = CR77Lib.oErr.CR_Msg(238, 16, "Crítica")
                txeDataInicioE.SetFocus()
                Exit Sub
            End If
        End If

        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        iGerados = 0
        With oSauPPP
            .CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
            .OpcFiltro = iOpcao
            .NroFilial = iNroFilial
            .CodLotacao = Trim(txCodLotacaoE.Text)
            .CodPessoa = lCodPessoaE
            ' PppResc 1 limits the set to rescissions, using the date interval and IdProc.
            .PppResc = If(chkPPPResc.Value = VBLibrary.VBRUN.CheckBoxConstants.vbChecked, 1, 0)
            .DataIBusca = txeDataInicioE.FormattedText
            .DataFBusca = txeDataFinalE.FormattedText
            .IdProc = Trim(txIdProc.Text)
            .MontaSet()
            ' An empty set shows a message and leaves through Fim, which restores the pointer.
            If .Retorno <> 0 Then
                iRetorno = CR77Lib.oErr.CR_Msg(16, 64, "Geração PPP")
                GoTo Fim
            End If

            Do While .Retorno = 0
                .DataEmissao = txeData.FormattedText
                .Ano = Year(CDate(txeData.FormattedText))
                ' A profile already kept for the person is left alone when "Preserva perfis
                ' pré-existentes" is checked, and updated otherwise.
                bGrava = True
                ' When BuscaChave(0) finds a header for the person, Salva(2) updates it; otherwise
                ' Salva(1) inserts a new one.
                If .BuscaChave(0) Then
                    If chkPerfilPre.Value = VBLibrary.VBRUN.CheckBoxConstants.vbChecked Then
                        bGrava = False
                    Else
                        .Salva(2)
                    End If
                Else
                    .Salva(1)
                End If
                ' Only headers actually written with Retorno 0 are counted and audited; preserved
                ' ones are skipped.
                If bGrava AndAlso .Retorno = 0 Then
                    iGerados = iGerados + 1
                    oAudit.CR_Registra("PPP/Gera/Matr.: " & .NroMatrExterno)
                End If
                ' Advances to the next person with LeProximoIncl, which the loop uses in place of
                ' LeProximo.
                .LeProximoIncl()
            Loop
        End With

        MsgBox6(iGerados & " PPP gerado(s).", MsgBoxStyle.Information, "Geração PPP")
        Call sSetBotoesEdit(False)
        ' Disables editing and rebuilds the list, so the new profiles show up.
        Call o_CarregaMatriculas()

Fim:
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub

Trata_Erro:
        iRetorno = CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Geração PPP")
        ' Any error is reported and execution resumes at Fim, skipping the count message but
        ' restoring the pointer.
        Resume Fim
    End Sub


End Class
