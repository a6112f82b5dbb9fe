Imports VB = Microsoft.VisualBasic
Imports VBRUN = VBLibrary.VBRUN
Imports CR77LibLogin

Partial Friend Class f76MapaRiscoEditaNew
    Inherits VBLibrary.VB6Form

#Region "Métodos de Tela"

#Region "Métodos de Entrada de Dados"

    '*************************************************************************
    '* Nome.........: sIncluiExame() - MP0010
    '*
    '* O que faz....: Inclui um exame no Mapa para o GHE selecionado (Estiver selecionado um Registro 
    '* existente no grid de dados do Mapa de Risco Lotação com
    '* GHE carregado. A Inclusão é feita no Lotação e em todos os
    '* seus respectivos cargos associados).

    Private Sub sIncluiExame()

        '**=== Declaração de Variáveis
        Dim fLoopLotCrg As Boolean = False

        Dim vlvMIndLot, vlvMIndCrg, vlvIndVetLot, vlvIndVetCrg As Short
        Dim fLoopCrg As Boolean
        Dim S_CodLotacaoAtual As String = ""
        Dim S_CodCargoAtual As String = ""

        '** Armazena a lotação e Cargo posicionados atualmente
        On Error GoTo L1
        ' The loops below overwrite O_SAU.S_mapCodLotacao and S_mapCodCargo, so the current pair
        ' is kept here and restored before the list is shown.
        S_CodLotacaoAtual = O_SAU.S_mapCodLotacao
        S_CodCargoAtual = O_SAU.S_mapCodCargo

        '**** Dimensiona Arrays para inclui nas outras Lotações do GHE ****
        ReDim vtCodLotacao(0)

        '*** Carrega array com todas lotações que tenham vinculo com o GHE da lotação armazena
        If sGSELotacao <> "" And Not lfModoEdicao = 1 Then
            ' Only asked when a GHE is set. Answering No leaves the array at its single unused
            ' slot, so only the current lotação is used.
            Select Case VBLibrary.VB6Methods.MsgBox6("Propaga o registro para as outras lotações do GHE?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Aviso")
                Case MsgBoxResult.Yes
                    With oGSELotVinc
                        vlvMIndLot = 0
                        .CodEmpresa = P_EmpLotac       '** Empresa de Lotação **
                        .TotalSet = True
                        .MontaSet()
                        ' Scans every link of the company and filters by GHE here. The scan ends
                        ' at the first nonzero Retorno.
                        Do While .Retorno = 0
                            If .CodGSE = sGSELotacao Then
                                ' Only lotações tied to a unit of the current branch are
                                ' collected.
                                If oModObj.CR_f77LotacaoUnidade(CR77LibLogin.HSIS.CodEmpresa, O_SAU.S_mapNroFilial, _
                                                                P_EmpLotac, .CodLotacao) Then
                                    vlvMIndLot = vlvMIndLot + 1
                                    ReDim Preserve vtCodLotacao(vlvMIndLot)
                                    vtCodLotacao(vlvMIndLot) = .CodLotacao
                                End If
                            End If
                            .LeProximo()
                        Loop
                        '** Se Não existir lotações no GHE interrompe processo **
                        If vlvMIndLot = 0 Then
                            ' If the user chose Yes but no lotação qualifies, the whole inclusion
                            ' stops before anything is saved.
                            VBLibrary.VB6Methods.MsgBox6("O Grupo Homogêneo de Exposição (GHE) - Lotação não possui lotações vinculadas ou as lotações" & " não estão vinculadas à unidades!", MsgBoxStyle.Critical, "Crítica")
                            Exit Sub
                        End If
                    End With
            End Select
        End If
        '********************

        ReDim vtCodCargo(0)

        '*** Carrega array com todos cargos que tenham vinculo com o GHE do cargo armazena
        If sGSECargo <> "" And Not lfModoEdicao = 1 Then
            Select Case VBLibrary.VB6Methods.MsgBox6("Propaga o registro para os outros cargos do GHE?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Aviso")
                Case MsgBoxResult.Yes
                    With oGSECrgVinc
                        vlvMIndCrg = 0
                        .CodEmpresa = P_EmpCargo      '** Empresa do Cargo **
                        .TotalSet = True
                        .MontaSet()
                        Do While .Retorno = 0
                            If .CodGSE = sGSECargo Then
                                ' Only enabled cargos are collected.
                                If oModObj.CR_f77CargoHabilitado(P_EmpCargo, _
                                                                 .CodCargo) Then
                                    vlvMIndCrg = vlvMIndCrg + 1
                                    ReDim Preserve vtCodCargo(vlvMIndCrg)
                                    vtCodCargo(vlvMIndCrg) = .CodCargo
                                End If
                            End If
                            .LeProximo()
                        Loop
                        '** Se Não existir cargos no GHE interrompe processo **
                        If vlvMIndCrg = 0 Then
                            ' If the user chose Yes but no cargo qualifies, nothing is saved.
                            VBLibrary.VB6Methods.MsgBox6("O Grupo Homogêneo de Exposição (GHE) - Cargo não possui cargos vinculados !", MsgBoxStyle.Critical, "Crítica")
                            Exit Sub
                        End If
                    End With
            End Select
        End If
        '*** Fim dimensiona Arrays demais Lotações e Cargos vinculados ao GHE

        '** Processa loop de Lotações
        vlvIndVetLot = 1
        ' Each pass handles one lotação. The For runs once and exits, and vlvIndVetLot remembers
        ' the next index. With 3 lotações the passes use indexes 1, 2 and 3, and the flag is set
        ' on 3.
        Do While Not fLoopLotCrg
            If VBLibrary.VB6ArrayMethods.UBound6(vtCodLotacao, 1) <> 0 Then
                For vlvMIndLot = vlvIndVetLot To VBLibrary.VB6ArrayMethods.UBound6(vtCodLotacao, 1)
                    O_SAU.S_mapCodLotacao = vtCodLotacao(vlvMIndLot)
                    vlvIndVetLot = vlvIndVetLot + 1
                    If vlvMIndLot <> VBLibrary.VB6ArrayMethods.UBound6(vtCodLotacao, 1) Then
                        Exit For
                    Else
                        fLoopLotCrg = True
                        Exit For
                    End If
                Next
            Else
                ' Without propagation the loop runs once, using the lotação already in O_SAU.
                fLoopLotCrg = True
            End If

            '** Processa Loop de Cargos
            vlvIndVetCrg = 1
            ' The cargo index restarts for each lotação, so every cargo is paired with every
            ' lotação. For example, 2 lotações and 3 cargos give 6 attempts.
            fLoopCrg = False
            Do While Not fLoopCrg
                If VBLibrary.VB6ArrayMethods.UBound6(vtCodCargo, 1) <> 0 Then
                    For vlvMIndCrg = vlvIndVetCrg To VBLibrary.VB6ArrayMethods.UBound6(vtCodCargo, 1)
                        O_SAU.S_mapCodCargo = vtCodCargo(vlvMIndCrg)
                        vlvIndVetCrg = vlvIndVetCrg + 1
                        If vlvMIndCrg <> VBLibrary.VB6ArrayMethods.UBound6(vtCodCargo, 1) Then
                            Exit For
                        Else
                            fLoopCrg = True
                            Exit For
                        End If
                    Next
                Else
                    ' Without propagation the current cargo in O_SAU is used once.
                    fLoopCrg = True
                End If

                '** Processa inclusão de Exame            
                With oExame
                    .CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
                    .NroFilial = O_SAU.S_mapNroFilial
                    .CodLotacao = O_SAU.S_mapCodLotacao
                    .CodCargo = O_SAU.S_mapCodCargo
                    .CodGrupoRisco = O_SAU.S_mapCodGrupoRisco
                    .CodRisco = O_SAU.S_mapCodRisco
                    .DataRegistro = O_SAU.S_mapDtRegistro
                    .CodExame = sCodExameVinc
                    ' Only a combination that has this risk record gets the exam, as the
                    ' equipment inclusion does.
                    If .BuscaChavePrinc() Then
                        .BuscaChave()

                        .Salva(1)
                        If .Retorno = 0 Then
                            '*** Grava Auditoria de Inclusão ***
                            oAudit.CR_Registra("Mapa de Riscos/Inclui/Empresa/Filial/Lotação/Cargo/GrupoRisco/CodRisco/DataRegistro: " & _
                                               CR77LibLogin.HSIS.CodEmpresa & "/" & _
                                               O_SAU.S_mapNroFilial & "/" & _
                                               O_SAU.S_mapCodLotacao & "/" & _
                                               O_SAU.S_mapCodCargo & "/" & _
                                               O_SAU.S_mapCodGrupoRisco & "/" & _
                                               O_SAU.S_mapCodRisco & "/" & _
                                               O_SAU.S_mapDtRegistro & _
                                               " Equip.: " & _
                                               sCodExameVinc)
                        Else
                            ' Retorno above 2 shows an error message, while 1 or 2 stop silently.
                            ' Either way the remaining combinations are not processed, and the
                            ' ones already saved stay saved.
                            If .Retorno > 2 Then
                                oErr.CR_Msg(.Retorno, 16, "Salva")
                                MousePointer = VBRUN.MousePointerConstants.vbDefault
                                GoTo L2
                            ElseIf .Retorno <> 0 Then
                                MousePointer = VBRUN.MousePointerConstants.vbDefault
                                GoTo L2
                            End If
                        End If
                    End If
                End With

            Loop
        Loop

L2:
        '**** Posiciona na Lotação original para exibição dos exames ****
        O_SAU.S_mapCodLotacao = S_CodLotacaoAtual
        O_SAU.S_mapCodCargo = S_CodCargoAtual

        ' The list reads its keys from O_SAU, so it must run after the restore above.
        smostragridExame()
        MousePointer = VBRUN.MousePointerConstants.vbDefault

        Exit Sub

L1:
        ' Any runtime error, including a Short index passing 32767, ends the whole inclusion.
        oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Inclusão Exame")
        O_SAU.S_mapCodLotacao = S_CodLotacaoAtual
        O_SAU.S_mapCodCargo = S_CodCargoAtual
        MousePointer = VBRUN.MousePointerConstants.vbDefault

    End Sub
#End Region

#Region "Métodos de Saída de Dados"

    '*************************************************************************
    '* Nome.........: sMontaCabecExame() - MP0030
    '*
    '* O que faz....: Monta cabeçalho o Grid de exames associados

    Private Sub sMontaCabecExame()

        '*** Carrega títulos do Grid de Exames
        grExame.Row = 0
        grExame.Col = 0
        grExame.Text = "Código"
        grExame.Col = 1
        grExame.Text = "Denominação"

    End Sub

    '*************************************************************************
    '* Nome.........: smostragridExame() - MP0030
    '*
    '* O que faz....: Monta cabeçalho e seta as colunas dos exames associados
    '* ao Mapa da Lotação posicionada

    Private Sub smostragridExame()

        '**------------------- Declaração das Variáveis
        Dim vlvNLnGrid As Short
        Dim vlvRetErro As Short


        On Error GoTo L0

        '***** Fim Modos de Saída
        MousePointer = VBRUN.MousePointerConstants.vbHourglass

        '*** Inicializa Grid para troca de diversas exibições
        grExame.Clear()

        '**** Mostra Exames para o Mapa Posicionado ****
        sMontaCabecExame()

        ' oExame is shared with the inclusion, so every key is set again before the set is built.
        With oExame
            .CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
            .NroFilial = O_SAU.S_mapNroFilial
            .CodLotacao = O_SAU.S_mapCodLotacao
            .CodCargo = O_SAU.S_mapCodCargo
            .CodGrupoRisco = O_SAU.S_mapCodGrupoRisco
            .CodRisco = O_SAU.S_mapCodRisco
            .DataRegistro = O_SAU.S_mapDtRegistro

            .TotalSet = True

            .MontaSet()
            ' When no exam is linked, the grid keeps only the header. This method never lowers
            ' Rows.
            If .Retorno <> 0 Then
                MousePointer = VBRUN.MousePointerConstants.vbDefault
                Exit Sub
            End If
        End With

        ' Row 0 holds the header.
        vlvNLnGrid = 1
        Do While True
            grExame.Row = vlvNLnGrid
            grExame.Col = 0
            grExame.CellAlignment = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom : grExame.Text = oExame.CodExame

            grExame.Col = 1
            grExame.CellAlignment = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom : grExame.Text = oExame.Denominacao

            '*** Verifica se chegou ao final do Grid para dimensionar a parte descrita
            vlvNLnGrid = vlvNLnGrid + 1

            ' The grid grows one row ahead of the data. With Rows = 2, after the first exam
            ' vlvNLnGrid = 2 > 1, so Rows becomes 3, and a blank row always trails the list.
            If vlvNLnGrid > grExame.Rows - 1 Then
                grExame.Rows = vlvNLnGrid + 1
            End If

            oExame.LeProximo()
            If oExame.Retorno <> 0 Then
                Exit Do
            End If
        Loop

        MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub

L0:
        vlvRetErro = oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Exibição da Tela Exames")
        ' A result of 5 resumes at the statement after the failing one. Any other result stops the
        ' listing.
        If vlvRetErro = 5 Then
            Resume Next
        End If

        MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub

    End Sub

#End Region
#End Region

End Class
