' Shows the operation history of one collective protection equipment item in grid grHsEpc and sums
' up in StatusBar1 whether each kind of check is still valid. The item is chosen through the
' shared S_lcpNroFilial, S_lcpCodLotacao and S_lcpCodEquipamento values. Form_Load connects
' oSauEpcHist to the database and calls sMostraGrid, which walks the record set, fills one row per
' record and asks fVerifVenc for each status. A grid click stores the chosen row's date and
' operation code in S_lcpDataRegistro and S_lcpOperacao, which the delete button uses as keys.
' Include and edit set S_lcpModoAbre, open f76MapaEpcHistoricoEdita modally and rebuild the grid
' afterwards.
Option Strict Off
Option Explicit On

Imports System.Windows.Forms
Imports VBLibrary
Imports CRSegMgr80
Imports CRCfgMgr80
Imports CRCnxMgr80
Imports CRLib80
Imports CRErro80
Imports VBLibrary.MSFlexGridLib.AlignmentSettings
Imports ADODB
Imports VBLibrary.VBRUN.MousePointerConstants
Imports VBLibrary.VBRUN.FormShowConstants
Imports CRToolBar80.crEnumTBBotoes
Imports CRToolBar80.crEnumTBBotaoStatus

Partial Friend Class f76MapaEpcHistorico
    Inherits VB6Form

    Private lfLoading As Short
    ''' <summary>
    ''' Record-set object created in Form_Load with the database class and connection. sMostraGrid
    ''' reads through it and the delete button reuses it, so its key properties are overwritten
    ''' before each use.
    ''' </summary>
    Private oSauEpcHist As o76SauLotEpcHist
    ''' <summary>
    ''' Status text per check slot, reset to "Ausente" on every refresh. Slot 0 is the cylinder;
    ''' slots 1 to 7 match operation codes 1 to 7 shown in column 1.
    ''' </summary>
    Private vtSitEquip(7) As String

    ''' <summary>
    ''' Returns 2 when dtOperEqp is not a date, 1 when the expiry date lies after the date in
    ''' txeDtVerif, and 0 otherwise. Expiry is dtOperEqp plus pValidadeEquip days when pPeriodic is
    ''' 1, or months for any other value. For example, a 6-month validity from the 10th of a month
    ''' expires on the 10th six months later, and on that exact check date the result is 0, because
    ''' equal dates do not count as valid.
    ''' </summary>
    Private Function fVerifVenc(ByVal dtOperEqp As String, ByVal pPeriodic As Short, ByVal pValidadeEquip As Short) As Short

        Dim vlVenc As String

        If Not IsDate6(dtOperEqp) Then
            fVerifVenc = 2
            Exit Function
        End If

        Select Case pPeriodic
            Case 1
                vlVenc = DateAdd6("d", pValidadeEquip, CDate(dtOperEqp))
            Case Else
                vlVenc = DateAdd6("m", pValidadeEquip, CDate(dtOperEqp))
        End Select

        ' Both dates are formatted as yyyy/mm/dd, so comparing the strings orders them the same
        ' way as calendar dates.
        If Format6(vlVenc, "yyyy/mm/dd") > Format6(txeDtVerif.Text, "yyyy/mm/dd") Then
            fVerifVenc = 1
        Else
            fVerifVenc = 0
        End If

    End Function


    ''' <summary>
    ''' Writes the column titles into fixed row 0. It must run again after every grid Clear, which
    ''' also wipes this row.
    ''' </summary>
    Private Sub sMontaCabec()

        grHsEpc.Row = 0

        grHsEpc.Col = 0
        grHsEpc.Text = "Data Registro"

        grHsEpc.Col = 1
        grHsEpc.Text = "Operação"

        grHsEpc.Col = 2
        grHsEpc.Text = "Data Saída"

        grHsEpc.Col = 3
        grHsEpc.Text = "Data Operação"

        grHsEpc.Col = 4
        grHsEpc.Text = "Data Retorno"

        grHsEpc.Col = 5
        grHsEpc.Text = "Responsável"

    End Sub

    ''' <summary>
    ''' Toolbar dispatcher. Each mode that changes data first checks the user's privilege for the
    ''' EPC map and stops if it is missing. Errors jump to Erro_Operacao, show a message and resume
    ''' at Sai_Operacao, so the mouse pointer is restored.
    ''' </summary>
    Private Sub CRTBAR1_Clicado(ByVal Button As VB6Button) Handles CRTBAR1.Clicado

        On Error GoTo Erro_Operacao

        Select Case Button.Key
            Case "SAI"
                Unload6(Me)
                Exit Sub
            Case "INCLUI"

                If Not CR_f76ChecaUsrPriv(O_Priv.MapaEpc, CRSegMgr80.crEnumPrivilegios.crPrivAltera, 0) Then
                    Exit Sub
                End If

                'Programa disparador
                S_lcpModoAbre = 0
                ' S_lcpModoAbre is 0 for include. Show(vbModal) blocks, so sMostraGrid only
                ' reloads after the edit form closes.
                MousePointer = vbHourglass
                f76MapaEpcHistoricoEdita.Show(vbModal)
                DoEvents6()
                Refresh()

                sMostraGrid()
                MousePointer = vbDefault

            Case "EDITA"


                ' An empty first column means the current row holds no record, so editing turns
                ' into pressing the New button instead.
                grHsEpc.Col = 0
                If Trim(grHsEpc.Text) = "" Then
                    CRTBAR1.CR_ClicaBotao(CRBTNovo)
                    Exit Sub
                End If

                If Not CR_f76ChecaUsrPriv(O_Priv.MapaEpc, CRSegMgr80.crEnumPrivilegios.crPrivAltera, 0) Then
                    Exit Sub
                End If


                CRTBAR1.CR_SetBotao(CRBTLimpa, CRButtonDisabled)
                CRTBAR1.CR_SetBotao(CRBTNovo, CRButtonDisabled)
                CRTBAR1.CR_SetBotao(CRBTProcura, CRButtonDisabled)
                CRTBAR1.CR_SetBotao(CRBTEdita, CRButtonEnabled)

                'Programa disparador
                S_lcpModoAbre = 1
                ' Same modal round trip as include, with S_lcpModoAbre set to 1.
                MousePointer = vbHourglass
                f76MapaEpcHistoricoEdita.Show(vbModal)
                DoEvents6()
                Refresh()

                sMostraGrid()
            Case "EXCLUI"

                If Not CR_f76ChecaUsrPriv(O_Priv.MapaEpc, CRSegMgr80.crEnumPrivilegios.crPrivExclui, 0) Then
                    Exit Sub
                End If
                CRTBAR1.CR_SetBotao(CRBTLimpa, CRButtonDisabled)
                CRTBAR1.CR_SetBotao(CRBTNovo, CRButtonDisabled)
                CRTBAR1.CR_SetBotao(CRBTProcura, CRButtonDisabled)
                CRTBAR1.CR_SetBotao(CRBTEdita, CRButtonEnabled)

                ' Only a return of 6, the standard Yes answer, goes on; any other answer leaves
                ' without deleting.
                If oErr.CR_Msg(12, 292, "Exclusão") <> 6 Then
                    Exit Sub
                End If

                MousePointer = vbHourglass
                ' The delete key is company, branch, CodLotacao and equipment, plus the
                ' registration date and operation code kept from the last grid click, whatever
                ' those shared values currently hold.
                With oSauEpcHist
                    .CodEmpresa = HSIS.CodEmpresa
                    .NroFilial = S_lcpNroFilial
                    .CodLotacao = S_lcpCodLotacao
                    .CodEquipamento = S_lcpCodEquipamento
                    .DataRegistro = S_lcpDataRegistro
                    .Operacao = S_lcpOperacao
                    .Exclui()
                End With
                ' The audit entry is written after Exclui returns and lists the same key values.
                oAudit.CR_Registra("Equip.Proteção Coletiva/Histórico/Exclui/Filial: " & S_lcpNroFilial & " Lotação: " & S_lcpCodLotacao & " Equip.:" & S_lcpCodEquipamento & " Data: " & S_lcpDataRegistro & " Operação: " & S_lcpOperacao)
                sMostraGrid()
            Case "CANCELA"
                CRTBAR1.CR_SetBotao(CRBTLimpa, CRButtonDisabled)
                CRTBAR1.CR_SetBotao(CRBTNovo, CRButtonDisabled)
                CRTBAR1.CR_SetBotao(CRBTProcura, CRButtonDisabled)
                CRTBAR1.CR_SetBotao(CRBTEdita, CRButtonEnabled)

        End Select

Sai_Operacao:
        MousePointer = vbDefault
        Exit Sub

Erro_Operacao:
        oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
        Resume Sai_Operacao


    End Sub

    Private Sub Form_Load() Handles MyBase.Load

        setaHelpContextID(Me)

        ' From here on any error is ignored, so a failing setup step does not stop the form from
        ' opening.
        On Error Resume Next

        Icon = FMDI.Icon
        CR_s76CenterForm(Me)

        CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
        CRTBAR1.CR_SetBarra("1222200")

        ' Branch 0 is shown as "Geral"; any other number is padded to four digits, so 7 becomes
        ' "0007".
        stBar.Panels(1).Text = "Filial: " & If(S_lcpNroFilial = 0, "Geral", Format6(S_lcpNroFilial, "0000"))
        stBar.Panels(2).Text = "Lotação: " & S_lcpCodLotacao
        stBar.Panels(3).Text = "Equip.: " & S_lcpCodEquipamento
        stBar.Panels(4).Text = S_lcpDenomEquip

        ' The verification date starts as today and is the reference date fVerifVenc compares
        ' against.
        txeDtVerif.Text = CStr(Today)

        oSauEpcHist = New o76SauLotEpcHist
        With oSauEpcHist
            .BDClasse = HSIS.BDClasse
            .BDConexao = HSIS.BDConexao
        End With

        grHsEpc.Cols = 6
        ' The row count comes from the grid height divided by 230. A height of 2300 gives 10 rows
        ' including the header, and sMostraGrid adds rows when the data needs more.
        grHsEpc.Rows = grHsEpc.Height / 230

        'Alinhamento cabecalhos

        grHsEpc.set_FixedAlignment(0, flexAlignCenterCenter)
        grHsEpc.set_FixedAlignment(1, flexAlignCenterCenter)
        grHsEpc.set_FixedAlignment(2, flexAlignCenterCenter)
        grHsEpc.set_FixedAlignment(3, flexAlignCenterCenter)
        grHsEpc.set_FixedAlignment(4, flexAlignCenterCenter)
        grHsEpc.set_FixedAlignment(5, flexAlignCenterCenter)


        grHsEpc.set_ColWidth(0, 1250)
        grHsEpc.set_ColWidth(1, 2000)
        grHsEpc.set_ColWidth(2, 1250)
        grHsEpc.set_ColWidth(3, 1350)
        grHsEpc.set_ColWidth(4, 1250)
        grHsEpc.set_ColWidth(5, 3650)

        sMontaCabec()

        lfLoading = True
        sMostraGrid()
        lfLoading = False

    End Sub

    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload

        On Error Resume Next
        
        MousePointer = vbHourglass

        MousePointer = vbDefault
    End Sub

    ''' <summary>
    ''' A blank row presses New instead. Otherwise the click enables Limpa, Novo and Procura,
    ''' disables Edita and stores the row's keys in the shared selection values.
    ''' </summary>
    Private Sub grHsEpc_Click() Handles grHsEpc.Click

        Dim vlPos As Short

        grHsEpc.Col = 0

        If Trim(grHsEpc.Text) = "" Then
            CRTBAR1.CR_ClicaBotao(CRBTNovo)
            Exit Sub
        End If


        CRTBAR1.CR_SetBotao(CRBTLimpa, CRButtonEnabled)
        CRTBAR1.CR_SetBotao(CRBTNovo, CRButtonEnabled)
        CRTBAR1.CR_SetBotao(CRBTProcura, CRButtonEnabled)
        CRTBAR1.CR_SetBotao(CRBTEdita, CRButtonDisabled)

        ' Column 0 holds the date as dd/mm/yyyy, so S_lcpDataRegistro receives that display text.
        S_lcpDataRegistro = grHsEpc.Text

        grHsEpc.Col = 1
        ' The operation code is the number before the first hyphen. For "3-Carga", vlPos is 2,
        ' Left takes "3" and Val yields 3.
        vlPos = InStr(grHsEpc.Text, "-")
        S_lcpOperacao = Val(Strings.Left(grHsEpc.Text, vlPos - 1))

        ' Extending ColSel to the last column highlights the whole selected row.
        grHsEpc.Col = 0
        grHsEpc.ColSel = grHsEpc.Cols - 1

    End Sub

    ''' <summary>
    ''' Opens the clicked record the same way as the Edita button, but a blank row just returns
    ''' without pressing New. Errors go to CR_TrataErros and reset the pointer.
    ''' </summary>
    Private Sub grHsEpc_DblClick() Handles grHsEpc.DblClick

        On Error GoTo Erro_grHsEpc_DblClick

        grHsEpc.Col = 0

        If Trim(grHsEpc.Text) = "" Then
            Exit Sub
        End If

        If Not CR_f76ChecaUsrPriv(O_Priv.MapaEpc, CRSegMgr80.crEnumPrivilegios.crPrivAltera, 0) Then
            Exit Sub
        End If

        CRTBAR1.CR_SetBotao(CRBTLimpa, CRButtonDisabled)
        CRTBAR1.CR_SetBotao(CRBTNovo, CRButtonDisabled)
        CRTBAR1.CR_SetBotao(CRBTProcura, CRButtonDisabled)
        CRTBAR1.CR_SetBotao(CRBTEdita, CRButtonEnabled)

        'Programa disparador
        S_lcpModoAbre = 1
        MousePointer = vbHourglass
        f76MapaEpcHistoricoEdita.Show(vbModal)
        DoEvents6()
        Refresh()

        sMostraGrid()
        MousePointer = vbDefault

        Exit Sub

Erro_grHsEpc_DblClick:

        oErr.CR_TrataErros(Err.Number, ErrorToString, 0, "Atualização")
        MousePointer = vbDefault

    End Sub


    ''' <summary>
    ''' Rebuilds the grid and status bar from scratch. It clears the grid, redraws the headers,
    ''' resets all eight statuses and then loads the records for the current equipment. The row
    ''' count is never reduced here; it only grows.
    ''' </summary>
    Private Sub sMostraGrid()

        Dim vlFormato As Short
        Dim vlSitEquip As Short
        Dim vlCont As Short
        Dim vlNome As String = ""
        Dim vlMatr As Integer

        On Error GoTo Erro_sMostraGrid

        MousePointer = vbHourglass
        grHsEpc.Clear()
        sMontaCabec()

        For vlCont = 0 To 7
            vtSitEquip(vlCont) = "Ausente"
        Next

        ' The filter comes from the shared selection values. Retorno is 0 while a current record
        ' is available, and the loop ends once LeProximo leaves it nonzero.
        With oSauEpcHist
            .CodEmpresa = HSIS.CodEmpresa
            .NroFilial = S_lcpNroFilial
            .CodLotacao = S_lcpCodLotacao
            .CodEquipamento = S_lcpCodEquipamento
            .TotalSet = True
            .MontaSet(P_EmpEquip)

            ' With an empty set the history is skipped and every status shown in StatusBar1 is
            ' "Ausente".
            If .Retorno <> 0 Then
                MousePointer = vbDefault
                GoTo Mostra_Situacao
            End If

            ' The cylinder status is taken once, from the fields of the first record, before the
            ' loop advances.
            If S_lcpTipoEquipamento = "EXT" Then
                vlSitEquip = fVerifVenc(.ExtDataFabricacao, .ExtTpValidadeCil, .ExtValidadeCil)
                If vlSitEquip = 1 Then
                    vtSitEquip(0) = "OK"
                ElseIf vlSitEquip = 0 Then
                    vtSitEquip(0) = "Vencido"
                End If
            End If

            ' Data rows start at 1 because row 0 holds the headers.
            vlCont = 1

            Do While .Retorno = 0

                grHsEpc.Row = vlCont

                grHsEpc.Col = 0
                grHsEpc.CellAlignment = flexAlignCenterBottom
                grHsEpc.Text = Format6(.DataRegistro, "dd/mm/yyyy")

                grHsEpc.Col = 1
                grHsEpc.CellAlignment = flexAlignLeftBottom

                Select Case .Operacao
                    Case 1
                        grHsEpc.Text = "1-Teste Hidrostático"

                        ' A slot is only evaluated while it is "Ausente" or "Vencido", so once any
                        ' record of that operation yields OK the slot stays OK. Records giving
                        ' Vencido then OK end as OK, and OK then Vencido also end as OK. A result
                        ' of 2 leaves the slot unchanged.
                        If vtSitEquip(1) = "Ausente" Or vtSitEquip(1) = "Vencido" Then
                            vlSitEquip = fVerifVenc(.DataOperacao, .ExtTpValidadeTH, .ExtValidadeTH)

                            If vlSitEquip = 1 Then
                                vtSitEquip(1) = "OK"
                            ElseIf vlSitEquip = 0 Then
                                vtSitEquip(1) = "Vencido"
                            End If
                        End If

                    Case 2
                        grHsEpc.Text = "2-Inspeção"

                        If vtSitEquip(2) = "Ausente" Or vtSitEquip(2) = "Vencido" Then
                            vlSitEquip = fVerifVenc(.DataOperacao, .ExtTpValidadeInspecao, .ExtValidadeInspecao)

                            If vlSitEquip = 1 Then
                                vtSitEquip(2) = "OK"
                            ElseIf vlSitEquip = 0 Then
                                vtSitEquip(2) = "Vencido"
                            End If
                        End If

                    Case 3
                        grHsEpc.Text = "3-Carga"

                        If vtSitEquip(3) = "Ausente" Or vtSitEquip(3) = "Vencido" Then
                            ' Operations 3, 5 and 7 use the general TpValidade and
                            ' ValidadeEquipamento, while 1, 2, 4 and 6 use the Ext- or
                            ' Mang-prefixed validity fields.
                            vlSitEquip = fVerifVenc(.DataOperacao, .TpValidade, .ValidadeEquipamento)

                            If vlSitEquip = 1 Then
                                vtSitEquip(3) = "OK"
                            ElseIf vlSitEquip = 0 Then
                                vtSitEquip(3) = "Vencido"
                            End If
                        End If
                    Case 4
                        grHsEpc.Text = "4-Teste Hidrostático"

                        If vtSitEquip(4) = "Ausente" Or vtSitEquip(4) = "Vencido" Then
                            vlSitEquip = fVerifVenc(.DataOperacao, .MangTpValidadeTH, .MangValidadeTH)

                            If vlSitEquip = 1 Then
                                vtSitEquip(4) = "OK"
                            ElseIf vlSitEquip = 0 Then
                                vtSitEquip(4) = "Vencido"
                            End If
                        End If

                    Case 5
                        grHsEpc.Text = "5-Teste de Empatação"

                        If vtSitEquip(5) = "Ausente" Or vtSitEquip(5) = "Vencido" Then
                            vlSitEquip = fVerifVenc(.DataOperacao, .TpValidade, .ValidadeEquipamento)

                            If vlSitEquip = 1 Then
                                vtSitEquip(5) = "OK"
                            ElseIf vlSitEquip = 0 Then
                                vtSitEquip(5) = "Vencido"
                            End If
                        End If

                    Case 6
                        grHsEpc.Text = "6-Inspeção"

                        If vtSitEquip(6) = "Ausente" Or vtSitEquip(6) = "Vencido" Then
                            vlSitEquip = fVerifVenc(.DataOperacao, .MangTpValidadeInspecao, .MangValidadeInspecao)

                            If vlSitEquip = 1 Then
                                vtSitEquip(6) = "OK"
                            ElseIf vlSitEquip = 0 Then
                                vtSitEquip(6) = "Vencido"
                            End If
                        End If

                    Case 7
                        grHsEpc.Text = "7-Validade"

                        If vtSitEquip(7) = "Ausente" Or vtSitEquip(7) = "Vencido" Then
                            vlSitEquip = fVerifVenc(.DataOperacao, .TpValidade, .ValidadeEquipamento)

                            If vlSitEquip = 1 Then
                                vtSitEquip(7) = "OK"
                            ElseIf vlSitEquip = 0 Then
                                vtSitEquip(7) = "Vencido"
                            End If
                        End If
                End Select

                grHsEpc.Col = 2
                grHsEpc.CellAlignment = flexAlignCenterBottom
                grHsEpc.Text = Format6(.DataSaida, "dd/mm/yyyy")

                grHsEpc.Col = 3
                grHsEpc.CellAlignment = flexAlignCenterBottom
                grHsEpc.Text = Format6(.DataOperacao, "dd/mm/yyyy")

                grHsEpc.Col = 4
                grHsEpc.CellAlignment = flexAlignCenterBottom
                grHsEpc.Text = Format6(.DataRetorno, "dd/mm/yyyy")

                grHsEpc.Col = 5
                grHsEpc.CellAlignment = flexAlignLeftBottom

                ' A responsible person is shown as external registration number, hyphen and name;
                ' code 0 leaves the cell blank.
                If .CodResponsavel <> 0 Then
                    vlNome = oModObj.CR_fGetNomePessoa(.CodResponsavel)
                    vlMatr = oModObj.CR_fGetMatrExterna(.CodResponsavel)
                    grHsEpc.Text = CStr(vlMatr) & "-" & vlNome
                Else
                    grHsEpc.Text = ""
                End If

                vlCont += 1
                ' The grid grows one row at a time once the data passes the last row. With 10
                ' rows, the 9th record makes vlCont 10, which exceeds 9, so Rows becomes 11.
                If vlCont > grHsEpc.Rows - 1 Then
                    grHsEpc.Rows = vlCont + 1
                End If

                .LeProximo()
            Loop

Mostra_Situacao:

            ' The slots shown depend on S_lcpTipoEquipamento. "EXT" shows slots 1, 2 and 3 plus
            ' cylinder slot 0, "MANG" shows 4 to 6, and any other type shows only slot 7.
            If S_lcpTipoEquipamento = "EXT" Then

                StatusBar1.Panels(1).Text = "Teste Hidrostático: " & vtSitEquip(1)
                StatusBar1.Panels(2).Text = "Inspeção: " & vtSitEquip(2)
                StatusBar1.Panels(3).Text = "Carga: " & vtSitEquip(3)
                StatusBar1.Panels(4).Text = "Cilindro: " & vtSitEquip(0)

            ElseIf S_lcpTipoEquipamento = "MANG" Then

                StatusBar1.Panels(1).Text = "Teste Hidrostático: " & vtSitEquip(4)
                StatusBar1.Panels(2).Text = "Emptatação: " & vtSitEquip(5)
                StatusBar1.Panels(3).Text = "Inspeção: " & vtSitEquip(6)

            Else

                StatusBar1.Panels(1).Text = "Validade: " & vtSitEquip(7)

            End If
        End With

        MousePointer = vbDefault
        Exit Sub

Erro_sMostraGrid:

        ' When CR_TrataErros returns 5, the failing statement is skipped and the refresh
        ' continues. Any other result stops the refresh and only restores the pointer.
        vlFormato = oErr.CR_TrataErros(Err.Number, ErrorToString, 0, "Exibição da Tela")
        If vlFormato = 5 Then
            Resume Next
        End If

        MousePointer = vbDefault

    End Sub

End Class
