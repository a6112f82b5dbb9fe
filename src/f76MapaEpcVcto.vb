' Builds a report of expired or missing equipment. sImprime checks the form's inputs and empties
' the result table through oSauEpcVenc. It then counts and opens the equipment rows from
' oSauMpEpc. For each row it reads that equipment's operation history from oSauEpcHist, works out
' the status of each operation with fVerifVenc, and saves one result row per selected operation
' before running the report. The picklist and option handlers fill the P_eqv fields that filter
' the query, and Form_Load must set the database connections before any print.
#Region "Imports"
Imports VB = Microsoft.VisualBasic
Imports VBLibrary
Imports VBLibrary.VBRUN
Imports VBLibrary.MSMask
#End Region

Friend Class f76MapaEpcVcto
    Inherits VB6Form

    ''' <summary>
    ''' Filled from the picklist's first return value in PL1_Change and cleared when opVerif(0) is
    ''' clicked; passed as CodEquipamento to the equipment query.
    ''' </summary>
    Private P_eqvCodEquip As String = "" '' variável p/ selecionar equipamento	
    ''' <summary>
    ''' Picklist's third return value; compared in upper case with "EXT" and "MANG" to decide which
    ''' check box groups are required and enabled.
    ''' </summary>
    Private P_eqvTpEquip As String = "" '' Tipo de equipamento
    ''' <summary>
    ''' Set by optOpc_Click to 1, 2 or 3 according to which optOpc button is selected; passed as
    ''' Opcao to the equipment query.
    ''' </summary>
    Private P_eqvOpcao As Short '' Armazena a opção(lotação, filial, empresa)

    ''' <summary>
    ''' Source of the equipment rows that sImprime walks with MontaSet and LeProximo.
    ''' </summary>
    Private oSauMpEpc As New oSauLotEpc
    ''' <summary>
    ''' Operation history of the current equipment, reopened for each equipment row.
    ''' </summary>
    Private oSauEpcHist As New o76SauLotEpcHist
    ''' <summary>
    ''' Result rows: emptied by Exclui at the start of each print and filled by Salva for each
    ''' equipment and operation.
    ''' </summary>
    Private oSauEpcVenc As New o76SauLotEpcVenc

    ''' <summary>
    ''' Created again in Form_Load before its preview is configured.
    ''' </summary>
    Private Report1 As New CRRelMgr80.CRGerenciadorRelatorios
    ''' <summary>
    ''' Status per operation code for the current equipment: 0 expired, 1 valid, 2 no valid
    ''' operation date found. Slots 1 to 7 match the CodOperacao values saved in sImprime.
    ''' </summary>
    Private vtSitEquip(7) As Short
    ''' <summary>
    ''' Operation date per slot, paired with vtSitEquip and reset to empty for each equipment.
    ''' </summary>
    Private vtDtOper(7)
    ''' <summary>
    ''' Expiry date per slot as returned by fVerifVenc, empty when the operation date was not a
    ''' date.
    ''' </summary>
    Private vtDtVcto(7)

    ''' <summary>
    ''' Returns 2 and blanks both ByRef dates when dtOperEqp is not a date. Otherwise it adds the
    ''' validity to the operation date (days when pPeriodic is 1, months for any other value) and
    ''' returns 1 only if that expiry is strictly later than txeDtVerif, else 0. Example: pPeriodic
    ''' 2 with pValidadeEquip 12 gives the operation date plus 12 months; if that equals the
    ''' verification date the result is 0.
    ''' </summary>
    Private Function fVerifVenc(ByRef dtOperEqp As Object, ByVal pPeriodic As Object, ByVal pValidadeEquip As Object, ByRef pDtVcto As Object) As Object
        Dim vbSituacao As Object = Nothing '' configura a situação do equipamento
        Dim vDtVencimento As Object = Nothing

        ' Blanking dtOperEqp changes the caller's variable only when an actual variable is passed;
        ' callers in sImprime pass a parenthesized or ByVal6 copy, so history fields stay
        ' untouched.
        If Not VB6Methods.IsDate6(dtOperEqp) Then
            vbSituacao = 2
            pDtVcto = ""
            dtOperEqp = ""
            fVerifVenc = (vbSituacao)
            Exit Function
        End If

        ' Any value other than 1, including empty, is treated as months.
        If pPeriodic = 1 Then
            vDtVencimento = VB6VariantMethods.DateAdd6("d", pValidadeEquip, dtOperEqp)
        Else
            vDtVencimento = VB6VariantMethods.DateAdd6("m", pValidadeEquip, dtOperEqp)
        End If

        ' Both sides are formatted as year/month/day strings of fixed width, so string order
        ' follows date order; an expiry equal to the verification date counts as expired.
        If VB6Methods.Format6((vDtVencimento), "yyyy/mm/dd", 0, 0) > VB6Methods.Format6(txeDtVerif.FormattedText, "yyyy/mm/dd", 0, 0) Then
            vbSituacao = 1 'Em perfeito estado
        Else
            vbSituacao = 0 'Vencido equipamento.
        End If

        ' Handed back so the caller can store the expiry next to the status.
        pDtVcto = vDtVencimento
        fVerifVenc = (vbSituacao)
    End Function

    ''' <summary>
    ''' Validates the options, rebuilds the result table row by row for every selected equipment and
    ''' then prints it. The early validation exits happen before the hourglass cursor is set, so
    ''' they need no cursor reset.
    ''' </summary>
    Private Sub sImprime()
        Dim fSelect As String = ""
        Dim vDtVencimento As Object = Nothing
        Dim iCont, iCont1 As Integer
        Dim fProgrBarStep As Single
        Dim iAux As Short
        Dim i As Short

        ' Any runtime error jumps to Trata_Erro, which reports it and resumes at EXIT_PROC so the
        ' progress bar and cursor are always reset.
        On Error GoTo Trata_Erro

        'Verificação equip específico
        If opVerif(1).Value = True And Trim(txEquipEspecifico.Text) = "" Then
            oErr.CR_Msg(24, 64, "Crítica")
            Call cmdPlist(0).SetFocus()
            Exit Sub
        End If

        'Verifica data de verificação
        If Not oLib.CR_fIsDate(txeDtVerif.FormattedText) Then
            oErr.CR_Msg(22, 64, "Crítica")
            Call txeDtVerif.SetFocus()
            Exit Sub
        End If

        'Verifica flags do E.P.C extintores
        If (opVerif(0).Value = True Or (opVerif(1).Value = True And UCase(P_eqvTpEquip) = "EXT")) AndAlso (chkExtCil.Value = CheckBoxConstants.vbUnchecked And chkExtTH.Value = CheckBoxConstants.vbUnchecked And chkExtInspecao.Value = CheckBoxConstants.vbUnchecked And chkExtCarga.Value = CheckBoxConstants.vbUnchecked) Then
            oErr.CR_Msg(734, 64, "Crítica")
            Exit Sub
        End If

        'Verifica flags de E.P.Cs  de Mangueiras
        If (opVerif(0).Value = True Or (opVerif(1).Value = True And UCase(P_eqvTpEquip) = "MANG")) AndAlso (chkMangTH.Value = CheckBoxConstants.vbUnchecked And chkMangInspecao.Value = CheckBoxConstants.vbUnchecked And chkMangEmpatacao.Value = CheckBoxConstants.vbUnchecked) Then
            oErr.CR_Msg(735, 64, "Crítica")
            Exit Sub
        End If

        MousePointer = MousePointerConstants.vbHourglass
        oAudit.CR_Registra("EPC Vencidos/Ausentes")

        ' Exclui runs with only CodEmpresa set and before any Salva, so the rows this run writes
        ' do not mix with those of an earlier run for the company.
        With oSauEpcVenc
            .CodEmpresa = HSIS.CodEmpresa
            Call .Exclui()
        End With

        'Faz select nas linhas de cada equipamento//
        With oSauMpEpc
            .CodEmpresa = HSIS.CodEmpresa
            .NroFilial = S_lcpNroFilial
            .CodLotacao = S_lcpCodLotacao
            .CodEquipamento = P_eqvCodEquip
            ' 0 selects all equipment in the chosen scope, 1 restricts the query to P_eqvCodEquip.
            .EquipEspecif = If(opVerif(0).Value = True, 0, 1)
            .Opcao = P_eqvOpcao
            .TotalSet = True
            ' The count only sizes the progress bar; zero rows shows message 16 and stops after
            ' restoring the cursor.
            iCont = .NroRegistros()

            If iCont = 0 Then
                oErr.CR_Msg(16, 64, "Crítica")
                MousePointer = MousePointerConstants.vbDefault
                Exit Sub
            End If

            ' Percentage per equipment row, e.g. 8 rows give 12.5, so after the third row
            ' CShort(37.5) reports 38.
            fProgrBarStep = 100.0 / iCont
            iCont1 = 0

            ' The same filters are set again before MontaSet so the opened set matches the rows
            ' just counted.
            .CodEmpresa = HSIS.CodEmpresa
            .NroFilial = S_lcpNroFilial
            .CodLotacao = S_lcpCodLotacao
            .CodEquipamento = P_eqvCodEquip
            .EquipEspecif = If(opVerif(0).Value = True, 0, 1)
            .Opcao = P_eqvOpcao
            .TotalSet = True
            .MontaSet()

            ' A non-zero Retorno from MontaSet stops the print silently, leaving the result table
            ' empty.
            If .Retorno <> 0 Then
                MousePointer = MousePointerConstants.vbDefault
                Exit Sub
            End If

            ' iAux is reused here for the progress return value and again as the loop index below.
            iAux = CR77LibView.CR_fSetProgresso("EPC Vencidos/Ausentes", 0, "Inicializando...", "", 0)
            ' Retorno turns non-zero once LeProximo at the end of the loop passes the last
            ' equipment row.
            Do While (oSauMpEpc.Retorno = 0)
                With oSauEpcHist
                    .CodEmpresa = HSIS.CodEmpresa
                    .NroFilial = oSauMpEpc.NroFilial
                    .CodLotacao = oSauMpEpc.CodLotacao
                    .CodEquipamento = oSauMpEpc.CodEquipamento
                    .TotalSet = True
                    ' History is opened for the current equipment's filial, lotacao and code; the
                    ' argument is the same P_EmpEquip used by the picklist query.
                    .MontaSet(CR77Lib.P_EmpEquip)
                    '' inicializa array vtSitEquip e vtDtOper
                    For iAux = 0 To 7
                        vtSitEquip(iAux) = 2
                        vtDtOper(iAux) = ""
                        vtDtVcto(iAux) = ""
                    Next iAux

                    With oSauEpcVenc
                        .CodEmpresa = oSauMpEpc.CodEmpresa
                        .NroFilial = oSauMpEpc.NroFilial
                        .CodLotacao = oSauMpEpc.CodLotacao
                        .CodEquipamento = oSauMpEpc.CodEquipamento
                        '' Pesquisa validade do cilindro p/ Equipamento tipo EXT
                        If UCase(oSauMpEpc.TipoEquip) = "EXT" AndAlso chkExtCil.Value = CheckBoxConstants.vbChecked Then
                            .CodOperacao = 0
                            i = fVerifVenc((oSauMpEpc.ExtDataFabricacao), oSauMpEpc.ExtTpValidadeCil, oSauMpEpc.ExtValidadeCil, vDtVencimento)
                            If i = 1 Then
                                .CodSituacao = 1
                            ElseIf i = 0 Then
                                .CodSituacao = 0
                            ElseIf i = 2 Then
                                .CodSituacao = 2
                            End If
                            .DataOperacao = oSauMpEpc.ExtDataFabricacao
                            .DataVecto = vDtVencimento
                            Call .Salva(1)
                        End If

                        ' Each history row is matched to a slot by its Operacao code (1 to 3 for
                        ' EXT, 4 to 6 for MANG, 7 for any other type), and only when that
                        ' operation's check box is ticked.
                        Do While (oSauEpcHist.Retorno = 0)
                            If UCase(oSauMpEpc.TipoEquip) = "EXT" Then
                                If chkExtTH.Value = CheckBoxConstants.vbChecked And oSauEpcHist.Operacao = 1 Then
                                    ' Once a slot reaches 1 (valid), later rows of that operation
                                    ' are skipped. While it is 2 or 0 each new row replaces the
                                    ' dates, so the status stays that of the last row checked
                                    ' unless some row was valid. A result of 2 leaves the status
                                    ' unchanged but still overwrites the dates.
                                    If vtSitEquip(1) = 2 Or vtSitEquip(1) = 0 Then '' 0:eqp sem vencimento;2:Data operação<> estes
                                        i = fVerifVenc(VB6SpecialMethods.ByVal6(Of String)(oSauEpcHist.DataOperacao), oSauEpcHist.ExtTpValidadeTH, oSauEpcHist.ExtValidadeTH, vDtVencimento)
                                        If i = 1 Then
                                            vtSitEquip(1) = 1
                                        ElseIf i = 0 Then
                                            vtSitEquip(1) = 0
                                        End If
                                        vtDtOper(1) = oSauEpcHist.DataOperacao
                                        vtDtVcto(1) = vDtVencimento
                                    End If
                                End If

                                If chkExtInspecao.Value = CheckBoxConstants.vbChecked And oSauEpcHist.Operacao = 2 Then
                                    If vtSitEquip(2) = 2 Or vtSitEquip(2) = 0 Then
                                        i = fVerifVenc(VB6SpecialMethods.ByVal6(Of String)(oSauEpcHist.DataOperacao), oSauEpcHist.ExtTpValidadeInspecao, oSauEpcHist.ExtValidadeInspecao, vDtVencimento)
                                        If i = 1 Then
                                            vtSitEquip(2) = 1
                                        ElseIf i = 0 Then
                                            vtSitEquip(2) = 0
                                        End If
                                        vtDtOper(2) = oSauEpcHist.DataOperacao
                                        vtDtVcto(2) = vDtVencimento
                                    End If
                                End If

                                ' Carga uses the generic TpValidade and ValidadeEquipamento fields
                                ' instead of extinguisher-specific ones.
                                If chkExtCarga.Value = CheckBoxConstants.vbChecked And oSauEpcHist.Operacao = 3 Then
                                    If vtSitEquip(3) = 2 Or vtSitEquip(3) = 0 Then
                                        i = fVerifVenc(VB6SpecialMethods.ByVal6(Of String)(oSauEpcHist.DataOperacao), oSauEpcHist.TpValidade, oSauEpcHist.ValidadeEquipamento, vDtVencimento)
                                        If i = 1 Then
                                            vtSitEquip(3) = 1
                                        ElseIf i = 0 Then
                                            vtSitEquip(3) = 0
                                        End If
                                        vtDtOper(3) = oSauEpcHist.DataOperacao
                                        vtDtVcto(3) = vDtVencimento
                                    End If
                                End If
                                '' obteve mangueira
                            ElseIf UCase(oSauMpEpc.TipoEquip) = "MANG" Then
                                If chkMangTH.Value = CheckBoxConstants.vbChecked And oSauEpcHist.Operacao = 4 Then
                                    If vtSitEquip(4) = 2 Or vtSitEquip(4) = 0 Then
                                        i = fVerifVenc(VB6SpecialMethods.ByVal6(Of String)(oSauEpcHist.DataOperacao), oSauEpcHist.MangTpValidadeTH, oSauEpcHist.MangValidadeTH, vDtVencimento)
                                        If i = 1 Then
                                            vtSitEquip(4) = 1
                                        ElseIf i = 0 Then
                                            vtSitEquip(4) = 0
                                        End If
                                        vtDtOper(4) = oSauEpcHist.DataOperacao
                                        vtDtVcto(4) = vDtVencimento
                                    End If
                                End If

                                ' Empatacao also reads the generic validity fields.
                                If chkMangEmpatacao.Value = CheckBoxConstants.vbChecked And oSauEpcHist.Operacao = 5 Then
                                    If vtSitEquip(5) = 2 Or vtSitEquip(5) = 0 Then
                                        i = fVerifVenc(VB6SpecialMethods.ByVal6(Of String)(oSauEpcHist.DataOperacao), oSauEpcHist.TpValidade, oSauEpcHist.ValidadeEquipamento, vDtVencimento)
                                        If i = 1 Then
                                            vtSitEquip(5) = 1
                                        ElseIf i = 0 Then
                                            vtSitEquip(5) = 0
                                        End If
                                        vtDtOper(5) = oSauEpcHist.DataOperacao
                                        vtDtVcto(5) = vDtVencimento
                                    End If
                                End If

                                If chkMangInspecao.Value = CheckBoxConstants.vbChecked And oSauEpcHist.Operacao = 6 Then
                                    If vtSitEquip(6) = 2 Or vtSitEquip(6) = 0 Then
                                        i = fVerifVenc(VB6SpecialMethods.ByVal6(Of String)(oSauEpcHist.DataOperacao), oSauEpcHist.MangTpValidadeInspecao, oSauEpcHist.MangValidadeInspecao, vDtVencimento)
                                        If i = 1 Then
                                            vtSitEquip(6) = 1
                                        ElseIf i = 0 Then
                                            vtSitEquip(6) = 0
                                        End If
                                        vtDtOper(6) = oSauEpcHist.DataOperacao
                                        vtDtVcto(6) = vDtVencimento
                                    End If
                                End If
                            Else
                                ' Equipment that is neither EXT nor MANG is checked only against
                                ' operation 7, with no check box involved.
                                If oSauEpcHist.Operacao = 7 Then
                                    If vtSitEquip(7) = 2 Or vtSitEquip(7) = 0 Then
                                        i = fVerifVenc(VB6SpecialMethods.ByVal6(Of String)(oSauEpcHist.DataOperacao), oSauEpcHist.TpValidade, oSauEpcHist.ValidadeEquipamento, vDtVencimento)
                                        If i = 1 Then
                                            vtSitEquip(7) = 1
                                        ElseIf i = 0 Then
                                            vtSitEquip(7) = 0
                                        End If
                                        vtDtOper(7) = oSauEpcHist.DataOperacao
                                        vtDtVcto(7) = vDtVencimento
                                    End If
                                End If
                            End If
                            ' Advances the history set; the loop ends when Retorno becomes
                            ' non-zero.
                            Call oSauEpcHist.LeProximo()
                        Loop

                        '' GRAVAÇÕES em SAU_LOT_EPC_VENC
                        If UCase(oSauMpEpc.TipoEquip) = "EXT" Then
                            If chkExtTH.Value = CheckBoxConstants.vbChecked Then '' TH
                                .CodOperacao = 1
                                .DataOperacao = vtDtOper(1)
                                .DataVecto = vtDtVcto(1)
                                .CodSituacao = vtSitEquip(1)
                                .Salva(1)
                            End If

                            If chkExtInspecao.Value = CheckBoxConstants.vbChecked Then '' Inspeção
                                .CodOperacao = 2
                                .DataOperacao = vtDtOper(2)
                                .DataVecto = vtDtVcto(2)
                                .CodSituacao = vtSitEquip(2)
                                .Salva(1)
                            End If

                            If chkExtCarga.Value = CheckBoxConstants.vbChecked Then  '' Carga
                                .CodOperacao = 3
                                .DataOperacao = vtDtOper(3)
                                .DataVecto = vtDtVcto(3)
                                .CodSituacao = vtSitEquip(3)
                                .Salva(1)
                            End If

                        ElseIf UCase(oSauMpEpc.TipoEquip) = "MANG" Then
                            If chkMangTH.Value = CheckBoxConstants.vbChecked Then  '' TH
                                .CodOperacao = 4
                                .DataOperacao = vtDtOper(4)
                                .DataVecto = vtDtVcto(4)
                                .CodSituacao = vtSitEquip(4)
                                .Salva(1)
                            End If

                            If chkMangEmpatacao.Value = CheckBoxConstants.vbChecked Then  '' Empatação
                                .CodOperacao = 5
                                .DataOperacao = vtDtOper(5)
                                .DataVecto = vtDtVcto(5)
                                .CodSituacao = vtSitEquip(5)
                                .Salva(1)
                            End If

                            If chkMangInspecao.Value = CheckBoxConstants.vbChecked Then  '' Inspeção
                                .CodOperacao = 6
                                .DataOperacao = vtDtOper(6)
                                .DataVecto = vtDtVcto(6)
                                .CodSituacao = vtSitEquip(6)
                                .Salva(1)
                            End If
                        Else
                            ' Any other equipment type always gets exactly one row, operation 7.
                            .CodOperacao = 7
                            .DataOperacao = vtDtOper(7)
                            .DataVecto = vtDtVcto(7)
                            .CodSituacao = vtSitEquip(7)
                            .Salva(1)
                        End If
                    End With

                    ' Counted after the rows are saved, so the bar reaches about 100 on the last
                    ' equipment.
                    iCont1 = iCont1 + 1
                    iAux = CR77LibView.CR_fSetProgresso("EPC Vencidos/Ausentes", 1, "EPC Vencidos/Ausentes...", "", CShort(iCont1 * fProgrBarStep))
                End With
                Call oSauMpEpc.LeProximo()
            Loop

            ' The report reads the saved rows through the selection formula: always the company,
            ' plus filial for optOpc(1), plus filial and lotacao for optOpc(2). Text values are
            ' quoted and the filial is written as a number.
            With Report1
                .LogOnServer(CR77Lib.CR_oRegConexao.FonteDados, CR77Lib.CR_oRegConexao.UserID, CR77Lib.CR_oRegConexao.UserPWD)
                fSelect = "{SAU_LOT_EPC.lcpCodEmpresa} = '" & HSIS.CodEmpresa & "'"
                If optOpc(1).Value = True Then
                    fSelect = fSelect & " AND {SAU_LOT_EPC.lcpNroFilial} = " & S_lcpNroFilial
                End If
                If optOpc(2).Value = True Then
                    fSelect = fSelect & " AND {SAU_LOT_EPC.lcpNroFilial} = " & S_lcpNroFilial
                    fSelect = fSelect & " AND {SAU_LOT_EPC.lcpCodLotacao} = '" & S_lcpCodLotacao & "'"
                End If
                .SelectionFormula = fSelect

                ' Single quotes in the company name are doubled so the formula string stays well
                ' formed.
                .SetFormula("NomEmpr= '" & Replace(HSIS.NomeEmpresa, "'", "''") & "'", 0)
                .SetFormula("DataRefer= '" & txeDtVerif.FormattedText & "'", 1)

                ' A false return from Action(1) shows the report's own error code and message.
                .ReportFileName = CR_f76MontaNomeExterno("roeqcv", False, 0)
                If Not .Action(1) Then
                    iAux = oErr.CR_ExibeErros(.CodErro, .MsgErro, 16, "Impressão", 0)
                End If
            End With
        End With

' Reached both after a normal print and via Resume after an error.
EXIT_PROC:
        Call CR_sResetProgresso()
        MousePointer = MousePointerConstants.vbDefault
        Exit Sub

Trata_Erro:
        Call oErr.CR_TrataErros(VB.Err.Number, ErrorToString(), 0, "Impressão")
        Resume EXIT_PROC
    End Sub

    ''' <summary>
    ''' Sets up the shared picklist for the equipment table of company P_EmpEquip and shows it. The
    ''' choice arrives in PL1_Change with the same Indice, where the hourglass set here is cleared.
    ''' </summary>
    Private Sub cmdPlist_Click(ByRef Index As Short)
        MousePointer = MousePointerConstants.vbHourglass
        With PL1
            .DBClasse = HSIS.BDClasse
            .DBConexao = HSIS.BDConexao
            .Indice = Index
            Select Case Index
                Case 0
                    .Tipo = CRPLst80.crEnumTipoPickList.crTabela
                    .Titulo = "Equipamentos"
                    .Campo1 = "eqiCodEquipamento"
                    .Campo2 = "eqiDenominacao"
                    .Campo3 = "eqiTipoEquipamento"
                    .TituloCol3 = "Tipo Equipamento"
                    .Sql = "EQUIPAMENTO WHERE eqiCodEmpresa='" & P_EmpEquip & "'"
                    .SqlOrdCod = "ORDER BY eqiCodEquipamento ASC"
            End Select
            .Ativa()
        End With
    End Sub

    ''' <summary>
    ''' Dispatches the toolbar keys; an error raised during printing that escapes sImprime is shown
    ''' here.
    ''' </summary>
    Private Sub CRTBAR1_Clicado(ByVal Button As VB6Button) Handles CRTBAR1.Clicado
        On Error GoTo Trata_Erro

        Select Case Button.Key
            Case "SAI"
                Call VB6Methods.Unload6(Me)
            Case "IMPRIME"
                Call sImprime()
        End Select
        Exit Sub

Trata_Erro:
        Dim iRet As Short = oErr.CR_ExibeErros(VB.Err.Number, VB.Err.Description, 16, "Operação", 0)
    End Sub

    ''' <summary>
    ''' Disables the scope options that lack context, connects the three data objects, and sets the
    ''' default options and the verification date before any print.
    ''' </summary>
    Private Sub Form_Load() Handles MyBase.Load
        Call setaHelpContextID(CType(Me, VBLibrary.VB6Form))
        Call CR_s76CenterForm(CType(Me, VBLibrary.VB6Form))
        With CRTBAR1
            .CR_MostraTitulo(HSIS.MostraTituloTBar)
            .CR_SetBarra("0000001")
        End With

        ' Filial 0 means no filial context, so filial scope cannot be chosen.
        If (S_lcpNroFilial = 0) Then
            optOpc(1).Enabled = False
        End If

        ' An empty lotacao likewise disables the lotacao scope.
        If (S_lcpCodLotacao = "") Then
            optOpc(2).Enabled = False
        End If

        '' Saude
        With oSauMpEpc
            .BD = HSIS.BDConexao
            .TipoBanco = HSIS.BDClasse
        End With

        With oSauEpcHist
            .BDClasse = HSIS.BDClasse
            .BDConexao = HSIS.BDConexao
        End With

        With oSauEpcVenc
            .BDClasse = HSIS.BDClasse
            .BDConexao = HSIS.BDConexao
        End With

        opVerif(0).Value = True
        optOpc(0).Value = True

        ' Defaults the verification date to today.
        txeDtVerif.Text = Today

        ' Replaces the instance created at field initialization before the preview settings are
        ' applied.
        Report1 = New CRRelMgr80.CRGerenciadorRelatorios
        Call CR_s77SetRPreviewDim(Report1, "EPC Vencidos/Ausentes")
    End Sub

    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        On Error Resume Next
        MousePointer = MousePointerConstants.vbHourglass
        MousePointer = MousePointerConstants.vbDefault
        Exit Sub
    End Sub

    ''' <summary>
    ''' Keeps P_eqvOpcao in step with the three scope buttons; the selection formula reads the
    ''' buttons directly.
    ''' </summary>
    Private Sub optOpc_Click(ByRef Index As Short)
        If optOpc(0).Value = True Then
            P_eqvOpcao = 1
        ElseIf optOpc(1).Value = True Then
            P_eqvOpcao = 2
        Else
            P_eqvOpcao = 3
        End If
    End Sub

    ''' <summary>
    ''' Choosing all equipment clears the picked equipment so its code and type no longer filter the
    ''' query or the flag checks. Choosing opVerif(1) here does nothing; a pick in PL1_Change
    ''' selects it.
    ''' </summary>
    Private Sub opVerif_Click(ByRef Index As Short)
        If Index = 0 Then
            txEquipEspecifico.Text = ""
            P_eqvCodEquip = "" '' variável p/ selecionar equipamento	
            P_eqvTpEquip = "" '' Tipo de equipamento
        End If
    End Sub

    ''' <summary>
    ''' Status False means the picklist was closed without a choice, so only the cursor is restored.
    ''' </summary>
    Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change
        If Status = False Then
            MousePointer = MousePointerConstants.vbDefault
            Exit Sub
        End If

        Select Case Indice
            Case 0
                'Equipamento específico
                txEquipEspecifico.Text = PL1.Retorno1 & " - " & PL1.Retorno2
                P_eqvCodEquip = PL1.Retorno1
                P_eqvTpEquip = PL1.Retorno3
                ' For types other than EXT and MANG both check box groups are cleared and
                ' disabled; the flag checks in sImprime then pass and only operation 7 is
                ' evaluated.
                If UCase(P_eqvTpEquip) <> "EXT" And UCase(P_eqvTpEquip) <> "MANG" Then
                    chkExtCil.Value = CheckBoxConstants.vbUnchecked
                    chkExtTH.Value = CheckBoxConstants.vbUnchecked
                    chkExtInspecao.Value = CheckBoxConstants.vbUnchecked
                    chkExtCarga.Value = CheckBoxConstants.vbUnchecked
                    frEXT.Enabled = False
                    frMang.Enabled = False
                    chkMangTH.Value = CheckBoxConstants.vbUnchecked
                    chkMangInspecao.Value = CheckBoxConstants.vbUnchecked
                    chkMangEmpatacao.Value = CheckBoxConstants.vbUnchecked
                Else
                    frEXT.Enabled = True
                    frMang.Enabled = True
                End If
                ' Picking an equipment switches the form to the specific-equipment option.
                opVerif(1).Value = True
        End Select

        MousePointer = MousePointerConstants.vbDefault
    End Sub

    ''' <summary>
    ''' Errors raised inside the picklist are reported here, and the cursor set by cmdPlist_Click is
    ''' restored.
    ''' </summary>
    Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError
        Call oErr.CR_TrataErros(CodErro, Descricao, 16, "Picklist")
        MousePointer = MousePointerConstants.vbDefault
    End Sub

    ''' <summary>
    ''' InitializeComponents wraps the designer buttons into the opVerif, cmdPlist and optOpc
    ''' control arrays, which the handlers index by Index.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        MyBase.ObjectIsInitializing = True
        InitializeComponent()
        opVerif = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {opVerif_000, opVerif_001})
        cmdPlist = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)(New VBLibrary.VB6CommandButton() {cmdPlist_000})
        optOpc = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {optOpc_000, optOpc_001, optOpc_002})
        MyBase.ObjectIsInitializing = False
    End Sub
End Class
