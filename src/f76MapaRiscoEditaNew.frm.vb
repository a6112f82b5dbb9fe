' Deletes and adds risk-map records for one exam or one piece of equipment, fans each action out
' over the lotações and cargos of a GHE, and prepares the screen for the next entry.
' cmdExcluiExame_Click and cmdInclui_Click first gather GHE members into form arrays (vtCodLotacao
' and vtCodCargo as separate lists, or vtGHE as lotação/cargo pairs). They then loop, overwriting
' the shared O_SAU.S_mapCodLotacao and S_mapCodCargo for each member and calling oExame.Exclui or
' oEquip.Salva with them. Afterwards they restore both values and redraw the grid. cmdInclui_Click
' sets iInclGSELotacao when it propagates by pairs, and cmdIncProx_Click reads that flag to
' pre-fill the next new entry with the GHE code.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports VBLibrary

Partial Friend Class f76MapaRiscoEditaNew
    Inherits VB6Form
#Region " VB6 Code"


    ''' <summary>
    ''' Deletes the exam in the current grExame row for the current lotação and cargo. If the user
    ''' agrees, it also deletes it for every lotação and every cargo of the GHE, one deletion per
    ''' lotação × cargo combination.
    ''' </summary>
    Private Sub cmdExcluiExame_Click() Handles cmdExcluiExame.Click
        Dim Liminar As Boolean
        Dim iCont1, iCont2 As Short
        Dim lAux As Boolean
        Dim sMsg, sCodLotacao, sCodCargo As String
        Dim N As Short

        ' From here on, a failing statement is skipped and execution continues with the next
        ' statement, so one failed call does not stop the loop.
        On Error Resume Next

        cmdExcluiExame.Enabled = False

        ' The loops below overwrite these shared O_SAU values for each GHE member, so the
        ' originals are kept here and written back before the grid is redrawn.
        sCodLotacao = O_SAU.S_mapCodLotacao
        sCodCargo = O_SAU.S_mapCodCargo

        ' Nothing is deleted unless CR_Msg returns 6, the value of MsgBoxResult.Yes.
        If CR77Lib.oErr.CR_Msg(12, 292, "Exclusão") = 6 Then
            MousePointer = VBRUN.MousePointerConstants.vbHourglass
            '----------------
            '---Verifica se Grupo Homogêneo de Exposição(GHE) já possui outras lotações ----
            '---se sim ver se as outras existem(filial) e assim montar um vetor com as mesmas---
            'Nos Dados do Exame escrevemos Lotação, mas obrigatoriamente não é o codigo do campo,
            'isto quer dizer que para o Grupo Homogêneo de Exposição(GHE) = Lotação, existem dois
            '______________________________________________________________________________
            '                 Campo do(a)                                              Código
            '                 Unidade Lotação
            '
            '                  Lotação do Exame (Departamento)                          Código

            grExame.Col = 0
            ' Column 0 of the selected grid row gives the exam code, which is used for every
            ' deletion in the loop below.
            sCodExameVinc = grExame.Text


            ' Resetting to a single unused slot 0 clears members gathered on an earlier click. If
            ' no propagation is chosen, the loop makes exactly one pass with the current lotação.
            ReDim vtCodLotacao(0)
            '-----------------------------------------------------------------------------------------
            If (sGSELotacao <> "" And lfModoEdicao <> 1) Then
                ' Propagation is offered only when the current lotação belongs to a GHE and
                ' lfModoEdicao is not 1.
                If (MsgBoxResult.Yes = MsgBox6("Exclui o registro das outras lotações do GHE?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Aviso")) Then
                    With oGSELotVinc
                        iCont1 = 0 'aqui o iCont1 está armazenando o total de lotações
                        'do Grupo Homogêneo de Exposição(GHE)
                        .CodEmpresa = CR77Lib.P_EmpLotac
                        'TotalSet e MontaSet convertem o emp no lotaçao de departamento
                        .TotalSet = True
                        .MontaSet()


                        ' MontaSet positions on the first record and LeProximo advances; a nonzero
                        ' Retorno ends the scan. A lotação is kept only if its code matches this
                        ' GHE and CR_f77LotacaoUnidade accepts it for the current filial. Kept
                        ' codes fill slots 1 and up, so slot 0 stays empty.
                        Do While .Retorno = 0
                            If (.CodGSE = sGSELotacao) Then
                                If CR77Lib.oModObj.CR_f77LotacaoUnidade(CR77LibLogin.HSIS.CodEmpresa, O_SAU.S_mapNroFilial, CR77Lib.P_EmpLotac, .CodLotacao) Then
                                    iCont1 = iCont1 + 1
                                    ReDim Preserve vtCodLotacao(iCont1)
                                    vtCodLotacao(iCont1) = .CodLotacao
                                End If
                            End If
                            .LeProximo()
                        Loop
                        ' When the user asked to propagate but no lotação qualified, the click
                        ' ends here and nothing is deleted.
                        If iCont1 = 0 Then
                            '----- O Grupo Homogêneo de Exposição (GHE) - Lotação não possui lotações
                            '----- vinculadas ou as lotaçoes não estão vinculadas à unidades!
                            sMsg = "O Grupo Homogêneo de Exposição (GHE) - Lotação não possui lotações vinculadas ou as lotações"
                            sMsg = sMsg & " não estão vinculadas à unidades!"
                            MsgBox6(sMsg, MsgBoxStyle.Critical, "Crítica")
                            Exit Sub
                        End If

                    End With
                End If
            End If
            '-----------------------------------------------------------------------------------------
            ReDim vtCodCargo(0)
            '-----------------------------------------------------------------------------------------
            If (sGSECargo <> "" And lfModoEdicao <> 1) Then
                If (MsgBoxResult.Yes = MsgBox6("Exclui o registro dos outros cargos do GHE?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Aviso")) Then
                    With oGSECrgVinc
                        iCont1 = 0 'aqui o iCont1 está armazenando o total de cargos do 
                        '          Grupo Homogêneo de Exposição(GHE)
                        .CodEmpresa = CR77Lib.P_EmpCargo
                        'TotalSet e MontaSet convertem o emp no lotaçao de departamento
                        .TotalSet = True
                        .MontaSet()

                        ' Same scan as for lotações, except that a cargo is kept only when
                        ' CR_f77CargoHabilitado accepts it. The filial is not consulted.
                        Do While .Retorno = 0
                            If (.CodGSE = sGSECargo) Then
                                If CR77Lib.oModObj.CR_f77CargoHabilitado(CR77Lib.P_EmpCargo, .CodCargo) Then
                                    iCont1 = iCont1 + 1
                                    ReDim Preserve vtCodCargo(iCont1)
                                    vtCodCargo(iCont1) = .CodCargo
                                End If
                            End If
                            .LeProximo()
                        Loop
                        If iCont1 = 0 Then
                            '----- O Grupo Homogêneo de Exposição (GHE) - Cargo não possui cargos
                            '----- vinculados!
                            MsgBox6("O Grupo Homogêneo de Exposição (GHE) - Cargo não possui cargos vinculados!", MsgBoxStyle.Critical, "Crítica")
                            Exit Sub
                        End If

                    End With
                End If
            End If
            '-----------------------------------------------------------------------------------------

            iCont1 = 1

            Do While Not (Liminar)
                ' When the upper bound reported by UBound6 is zero, no lotação list exists.
                ' Liminar ends the outer loop after this single pass, and O_SAU keeps the current
                ' lotação.
                If UBound6(vtCodLotacao) Then
                    ' The For only picks slot iCont1 and leaves at once through Exit For. Liminar
                    ' is set when that slot is the last one, so the outer loop stops after it.
                    For N = iCont1 To UBound6(vtCodLotacao)
                        O_SAU.S_mapCodLotacao = vtCodLotacao(N)
                        iCont1 = iCont1 + 1
                        If N = UBound6(vtCodLotacao) Then
                            Liminar = True
                        End If
                        Exit For
                    Next
                Else
                    Liminar = True
                End If
                ' The cargo position and the inner-loop flag are reset on each lotação, so every
                ' lotação is paired with the whole cargo list.
                iCont2 = 1
                lAux = False
                Do While Not (lAux)
                    If UBound6(vtCodCargo) Then
                        For N = iCont2 To UBound6(vtCodCargo)
                            O_SAU.S_mapCodCargo = vtCodCargo(N)
                            iCont2 = iCont2 + 1

                            If N = UBound6(vtCodCargo) Then
                                lAux = True
                            End If
                            Exit For
                        Next
                    Else
                        lAux = True
                    End If

                    ' One deletion per combination. Empresa, filial, grupo de risco, risco and
                    ' data de registro stay fixed; only lotação and cargo change between passes.
                    With oExame
                        .CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
                        .NroFilial = O_SAU.S_mapNroFilial
                        .CodLotacao = O_SAU.S_mapCodLotacao
                        .CodCargo = O_SAU.S_mapCodCargo
                        .CodGrupoRisco = O_SAU.S_mapCodGrupoRisco
                        .CodRisco = O_SAU.S_mapCodRisco
                        .DataRegistro = O_SAU.S_mapDtRegistro

                        .CodExame = sCodExameVinc
                        .Exclui()
                        ' The audit entry is written only when the deletion returns 0. Other
                        ' results are not reported, and the loop moves on to the next combination.
                        If .Retorno = 0 Then
                            CR77Lib.oAudit.CR_Registra("Mapa de Riscos/Inclui/Empresa/Filial/Lotação/Cargo/GrupoRisco/CodRisco/DataRegistro: " & CR77LibLogin.HSIS.CodEmpresa & "/" & O_SAU.S_mapNroFilial & "/" & O_SAU.S_mapCodLotacao & "/" & O_SAU.S_mapCodCargo & "/" & O_SAU.S_mapCodGrupoRisco & "/" & O_SAU.S_mapCodRisco & "/" & O_SAU.S_mapDtRegistro & " Exame: " & sCodExameVinc)
                        End If
                    End With
                Loop
            Loop
        End If

        ' The original lotação and cargo are put back before smostragridExame, so the grid shows
        ' the record the user started from.
        O_SAU.S_mapCodLotacao = sCodLotacao
        O_SAU.S_mapCodCargo = sCodCargo
        smostragridExame()

        MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub
ErrTrata:
        CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString(), False, "Exclusão Exame")
        MousePointer = VBRUN.MousePointerConstants.vbDefault
    End Sub



    ''' <summary>
    ''' Saves one equipment record for the current lotação and cargo, and optionally for all
    ''' lotações and cargos of the GHE. O_O_Opcoes.TipoGHE chooses between separate lotação and
    ''' cargo lists (value 1) and lotação/cargo pairs (any other value).
    ''' </summary>
    Private Sub cmdInclui_Click() Handles cmdInclui.Click
        Dim icont1 As Short
        Dim iCont2 As Short
        Dim Liminar As Boolean
        Dim lAux As Boolean
        Dim N As Short
        Dim sMsg As String
        Dim sCodLotacao, sCodCargo As String
        ' Any runtime error jumps to ErrTrata, which reports through CR_TrataErros and resets the
        ' mouse pointer.
        On Error GoTo ErrTrata
        ' Equipment types must already be classified as Epi, Epc or Outros before any equipment
        ' can be added; otherwise the click stops here.
        If Not CR77Lib.oModObj.CR_f77VerifEquipamentoEpiEpc() Then
            MsgBox6("Identifique os tipos de equipamentos (TPEQUIP-Tipos de Equipamentos) em Características Auxiliares" & " no módulo de Cadastros Gerais quanto ao tipo ser 1-Epi, 2-Epc ou 9-Outros.", MsgBoxStyle.Critical, "Crítica")
            Exit Sub
        End If
        sCodLotacao = O_SAU.S_mapCodLotacao
        sCodCargo = O_SAU.S_mapCodCargo
        ' Mode 1 is set before f76MapaRiscoEquip is opened. Show with 1 opens it modally, so
        ' execution continues only after it closes. A false O_sreCodRetorno then ends the click
        ' without saving.
        O_SAU.O_sreModoOperacao = 1
        MousePointer = VBRUN.MousePointerConstants.vbHourglass
        f76MapaRiscoEquip.Show(1, Nothing)
        DoEvents6()
        Refresh()
        If Not O_SAU.O_sreCodRetorno Then
            MousePointer = VBRUN.MousePointerConstants.vbDefault
            Exit Sub
        End If
        '-----------------------------------------------------------------------------------------

        If (O_SAU.O_Opcoes.TipoGHE = 1) Then
            ReDim vtCodLotacao(0)
            If (sGSELotacao <> "" And lfModoEdicao <> 1) Then
                If (MsgBoxResult.Yes = MsgBox6("Propaga o registro para as outras lotações do GHE?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Aviso")) Then
                    With oGSELotVinc
                        icont1 = 0 'aqui o icont1 está armazenando o total de lotações
                        'do Grupo Homogêneo de Exposição(GHE)
                        .CodEmpresa = CR77Lib.P_EmpLotac
                        'TotalSet e MontaSet convertem o emp no lotaçao de departamento
                        .TotalSet = True
                        .MontaSet()


                        Do While .Retorno = 0
                            If (.CodGSE = sGSELotacao) Then
                                If CR77Lib.oModObj.CR_f77LotacaoUnidade(CR77LibLogin.HSIS.CodEmpresa, O_SAU.S_mapNroFilial, CR77Lib.P_EmpLotac, .CodLotacao) Then
                                    icont1 = icont1 + 1
                                    ReDim Preserve vtCodLotacao(icont1)
                                    vtCodLotacao(CShort(icont1)) = .CodLotacao
                                End If
                            End If
                            .LeProximo()
                        Loop
                        If icont1 = 0 Then
                            '----- O Grupo Homogêneo de Exposição (GHE) - Lotação não possui lotações
                            '----- vinculadas ou as lotaçoes não estão vinculadas à unidades!
                            sMsg = "O Grupo Homogêneo de Exposição (GHE) - Lotação não possui lotações vinculadas ou as lotações"
                            sMsg = sMsg & " não estão vinculadas à unidades!"
                            MsgBox6(sMsg, MsgBoxStyle.Critical, "Crítica")
                            Exit Sub
                        End If

                    End With
                End If
            End If
            '-----------------------------------------------------------------------------------------
            ReDim vtCodCargo(0)
            '-----------------------------------------------------------------------------------------
            If (sGSECargo <> "" And lfModoEdicao <> 1) Then
                If (MsgBoxResult.Yes = MsgBox6("Propaga o registro para os outros cargos do GHE?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Aviso")) Then
                    With oGSECrgVinc
                        icont1 = 0 'aqui o icont1 está armazenando o total de cargos do 
                        '          Grupo Homogêneo de Exposição(GHE)
                        .CodEmpresa = CR77Lib.P_EmpCargo
                        'TotalSet e MontaSet convertem o emp no lotaçao de departamento
                        .TotalSet = True
                        .MontaSet()

                        Do While .Retorno = 0
                            If (.CodGSE = sGSECargo) Then
                                If CR77Lib.oModObj.CR_f77CargoHabilitado(CR77Lib.P_EmpCargo, .CodCargo) Then
                                    icont1 = icont1 + 1
                                    ReDim Preserve vtCodCargo(icont1)
                                    vtCodCargo(CShort(icont1)) = .CodCargo
                                End If
                            End If
                            .LeProximo()
                        Loop
                        If (icont1 = 0) Then
                            '----- O Grupo Homogêneo de Exposição (GHE) - Cargo não possui cargos
                            '----- vinculados !
                            MsgBox6("O Grupo Homogêneo de Exposição (GHE) - Cargo não possui cargos vinculados !", MsgBoxStyle.Critical, "Crítica")
                            Exit Sub
                        End If

                    End With
                End If
            End If
        Else
            ' In pair mode, MontaSet(3) with empty lotação and cargo and CodGHE set to sGSELotacao
            ' lists the pairs of this GHE. A pair is kept only if its lotação is tied to the
            ' current filial's unit and its cargo is enabled.
            ReDim vtGHE(0)
            If (sGSELotacao <> "" And lfModoEdicao <> 1) Then
                If (MsgBoxResult.Yes = MsgBox6("Propaga o registro para as outras lotações/Cargos do GHE?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Aviso")) Then
                    With oGHELotacaoCargo
                        icont1 = 0 'aqui o icont1 está armazenando o total de lotações
                        'do Grupo Homogêneo de Exposição(GHE)
                        .CodEmpLotacao = CR77Lib.P_EmpLotac
                        .CodEmpCargo = CR77Lib.P_EmpCargo
                        .CodLotacao = ""
                        .CodCargo = ""
                        .CodGHE = sGSELotacao
                        .MontaSet(3)

                        Do While .Retorno = 0
                            If CR77Lib.oModObj.CR_f77LotacaoUnidade(CR77LibLogin.HSIS.CodEmpresa, O_SAU.S_mapNroFilial, CR77Lib.P_EmpLotac, .CodLotacao) Then
                                If CR77Lib.oModObj.CR_f77CargoHabilitado(CR77Lib.P_EmpCargo, .CodCargo) Then
                                    icont1 = icont1 + 1
                                    ReDim Preserve vtGHE(icont1)
                                    vtGHE(CShort(icont1)).CodLot = .CodLotacao
                                    vtGHE(CShort(icont1)).CodCrg = .CodCargo
                                End If
                            End If
                            .LeProximo(3)
                        Loop
                        If icont1 = 0 Then
                            '----- O Grupo Homogêneo de Exposição (GHE) - Lotação não possui lotações
                            '----- vinculadas ou as lotaçoes não estão vinculadas à unidades!
                            sMsg = "O Grupo Homogêneo de Exposição (GHE) - não possui lotações e cargos vinculados!"
                            MsgBox6(sMsg, MsgBoxStyle.Critical, "Crítica")
                            Exit Sub
                        End If
                        ' This flag tells cmdIncProx_Click to start the next entry with the GHE
                        ' code as the lotação.
                        iInclGSELotacao = True

                    End With
                End If
            End If
        End If
        '-----------------------------------------------------------------------------------------
        Dim iContAux As Short
        ' iContAux is the next slot to use, in vtCodLotacao for TipoGHE 1 and in vtGHE otherwise.
        ' Slot 0 is skipped in both cases.
        iContAux = 1

        ' For TipoGHE 1 the outer loop picks a lotação and resets the cargo walk. In pair mode
        ' this block is skipped, and each outer pass runs the inner loop just once.
        Do While Not (Liminar)
            If O_SAU.O_Opcoes.TipoGHE = 1 Then
                If UBound6(vtCodLotacao) Then
                    For N = iContAux To UBound6(vtCodLotacao)
                        O_SAU.S_mapCodLotacao = vtCodLotacao(N)
                        iContAux = iContAux + 1
                        If N = UBound6(vtCodLotacao) Then
                            Liminar = True
                        End If
                        Exit For
                    Next
                Else
                    Liminar = True
                End If
                iCont2 = 1
                lAux = False
            End If
            Do While Not (lAux)
                If O_SAU.O_Opcoes.TipoGHE = 1 Then
                    If UBound6(vtCodCargo) Then
                        For N = iCont2 To UBound6(vtCodCargo)
                            O_SAU.S_mapCodCargo = vtCodCargo(N)
                            iCont2 = iCont2 + 1

                            If N = UBound6(vtCodCargo) Then
                                lAux = True
                            End If
                            Exit For
                        Next
                    Else
                        lAux = True
                    End If
                Else
                    ' Example: with pairs in slots 1–3, the three outer passes set lotação and
                    ' cargo from slots 1, 2 and 3. The third pass sets Liminar and lAux, so both
                    ' loops end after its save.
                    If UBound6(vtGHE) Then
                        For N = iContAux To UBound6(vtGHE)
                            O_SAU.S_mapCodLotacao = vtGHE(CShort(N)).CodLot
                            O_SAU.S_mapCodCargo = vtGHE(CShort(N)).CodCrg
                            iContAux = iContAux + 1

                            If N = UBound6(vtGHE) Then
                                Liminar = True
                                lAux = True
                            End If
                            Exit For
                        Next
                    Else
                        ' With no pairs gathered, a single save is made with the current lotação
                        ' and cargo.
                        Liminar = True
                    End If
                End If

                With oEquip
                    .CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
                    .NroFilial = O_SAU.S_mapNroFilial
                    .CodLotacao = O_SAU.S_mapCodLotacao
                    .CodCargo = O_SAU.S_mapCodCargo
                    .CodGrupoRisco = O_SAU.S_mapCodGrupoRisco
                    .CodRisco = O_SAU.S_mapCodRisco
                    .DataRegistro = CStr(O_SAU.S_mapDtRegistro)
                    .codEquipamento = O_SAU.O_sreCodEquipamento
                    'ANEXO II
                    .NroCaEpi = O_SAU.O_sreNroCaEpi
                    .ESReqEPIMedProtecao = O_SAU.O_sreMedProt
                    .ESReqEPICodFuncionamento = O_SAU.O_sreCondFunc
                    .ESReqEPIPrazoValidade = O_SAU.O_srePrzValid
                    .ESReqEPIPeriodoTroca = O_SAU.O_srePerTroca
                    .ESReqEPIHigienizacao = O_SAU.O_sreHigien
                    .ESReqEPIUsoIninterrupto = O_SAU.O_sreUsoInit
                    .ESEficaciaEpiEpc = O_SAU.O_sreESEficacia

                    ' If BuscaChavePrinc is false, nothing is saved for this or any later
                    ' combination. Liminar plus Exit Do end both loops and go straight to the
                    ' restore below.
                    If .BuscaChavePrinc Then
                        .BuscaChave()
                        ' The audit entry is written only when Salva returns 0.
                        .Salva(1)
                        If .Retorno = 0 Then
                            CR77Lib.oAudit.CR_Registra("Mapa de Riscos/Inclui/Empresa/Filial/Lotação/Cargo/GrupoRisco/CodRisco/DataRegistro: " & CR77LibLogin.HSIS.CodEmpresa & "/" & O_SAU.S_mapNroFilial & "/" & O_SAU.S_mapCodLotacao & "/" & O_SAU.S_mapCodCargo & "/" & O_SAU.S_mapCodGrupoRisco & "/" & O_SAU.S_mapCodRisco & "/" & O_SAU.S_mapDtRegistro & " Equip.: " & O_SAU.O_sreCodEquipamento)
                        ' Retorno above 2 shows a message and stops. Retorno 1 or 2 stops
                        ' silently. Pairs saved earlier in this run remain saved, and the
                        ' lotação and cargo are put back as after the loops.
                        ElseIf .Retorno > 2 Then
                            CR77Lib.oErr.CR_Msg(.Retorno, 16, "Salva")
                            GoTo Restaura
                        ElseIf .Retorno Then
                            GoTo Restaura
                        End If
                    Else
                        Liminar = True
                        Exit Do
                    End If
                End With
                ' In pair mode lAux stays false when vtGHE is empty. Without this exit the inner
                ' loop would repeat the same save, because nothing else would end it.
                If O_SAU.O_Opcoes.TipoGHE <> 1 Then 'esta linha deve estar aqui pq tem que sair do laco interno
                    Exit Do
                End If
            Loop
        Loop

' Reached after the loops finish or through GoTo when Salva fails. In both cases the original
' lotação and cargo are restored before sMostraGrid redraws the list.
Restaura:
        O_SAU.S_mapCodLotacao = sCodLotacao
        O_SAU.S_mapCodCargo = sCodCargo
        sMostraGrid()

        MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub
ErrTrata:
        CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString(), False, "Inclusão Equipamento")
        MousePointer = VBRUN.MousePointerConstants.vbDefault
    End Sub


    ''' <summary>
    ''' Sets up the exam list lookup and calls Ativa on it. The connection values come from the
    ''' login session.
    ''' </summary>
    Private Sub cmdIncluiExame_Click() Handles cmdIncluiExame.Click

        On Error GoTo ErrTrata

        MousePointer = VBRUN.MousePointerConstants.vbHourglass
        PL1.DBClasse = CR77LibLogin.HSIS.BDClasse
        PL1.DBConexao = CR77LibLogin.HSIS.BDConexao


        PL1.Indice = 5

        PL1.Tipo = 0
        PL1.Titulo = "Exames Médicos"
        ' Campo1 and Campo2 name the code column and the description column of EXAME_MEDICO that
        ' the list shows.
        PL1.Campo1 = "exmCodExameMedico"
        PL1.Campo2 = "exmDenominacao"
        PL1.TituloCol3 = "Tipo Exame"
        ' From pack number 24 on, exams are also filtered to exmHabilitado 0 or null. Earlier
        ' packs list every exam of the CR77Lib.P_EmpExMed company.
        If CR77Lib.oModObj.fGetNroPackAtual >= 24 Then
            PL1.Sql = "EXAME_MEDICO WHERE exmCodEmpresa='" & CR77Lib.P_EmpExMed & "' AND (exmHabilitado = 0 OR exmHabilitado Is Null)"
        Else
            PL1.Sql = "EXAME_MEDICO WHERE exmCodEmpresa='" & CR77Lib.P_EmpExMed & "'"
        End If
        PL1.SqlOrdCod = "ORDER BY exmCodExameMedico ASC"
        PL1.SqlOrdCod = "ORDER BY exmDenominacao ASC"

        PL1.Ativa()

        MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub
ErrTrata:
        CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString(), False, "Lista Exames")
        MousePointer = VBRUN.MousePointerConstants.vbDefault
    End Sub

    ''' <summary>
    ''' Starts a new risk-map entry. If the previous save propagated by GHE pairs, the new entry is
    ''' pre-filled with the GHE code as its lotação.
    ''' </summary>
    Private Sub cmdIncProx_Click() Handles cmdIncProx.Click

        ' Without the INCLUIR privilege on MapRisco, nothing happens.
        If CR77Lib.CR_f76ChecaUsrPriv(O_SAU.O_Priv.MapRisco, CRSegMgr80.crEnumPrivilegios.INCLUIR, 0) = False Then Exit Sub


        ' While editing, answering Yes saves through the toolbar's save button and ends the click
        ' without starting a new entry. Answering No discards the edit and continues.
        If lfModoEdicao Then
            If (MsgBoxResult.Yes = MsgBox6("Salva os dados?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Aviso")) Then
                CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.pSalva)
                Exit Sub
            End If
        End If

        O_SAU.S_mapModoAbre = 0
        ' The GHE codes and label captions are copied before sMostraTela(1), so they are still
        ' available for the pre-fill below.
        sBkGSELotacao = sGSELotacao
        sBkGSECargo = sGSECargo
        sDesBkGSELotacao = lblGSELotacao.Caption
        sDescBkGSECargo = lblGSECargo.Caption

        sMostraTela(1)

        ' Set by cmdInclui_Click after propagating by pairs. The GHE code becomes the lotação, the
        ' GHE label is cleared, and the flag is reset so only the next entry is affected.
        If iInclGSELotacao Then
            opAbrangLotacao(1).Value = True
            Me.txCodLotacao.Text = sBkGSELotacao
            O_SAU.S_mapCodLotacao = sBkGSELotacao 'CARREGA CONTEÚDO NA VAR GLOBAL PARA NÃO FIQUAR C Label
            Me.lblNomeLotacao.Caption = sDesBkGSELotacao
            lblGSELotacao.Caption = ""
            iInclGSELotacao = 0
        End If
        ' Same pre-fill for the cargo side, selecting opAbrangCargo(2) and clearing the flag
        ' afterwards.
        If iInclGSECargo Then
            opAbrangCargo(2).Value = True
            Me.txCodCargo.Text = sBkGSECargo
            O_SAU.S_mapCodCargo = sBkGSECargo 'CARREGA CONTEÚDO NA VAR GLOBAL PARA NÃO FIQUAR C Label
            Me.lblNomeCargo.Caption = sDescBkGSECargo
            lblGSECargo.Caption = ""
            iInclGSECargo = 0
        End If

        ' The first tab is shown and focus goes to cbFilial, so the new entry starts at the filial
        ' choice.
        SSTab1.Tab = 0
        cbFilial.SetFocus()
    End Sub
#End Region

End Class
