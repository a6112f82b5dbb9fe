' Fills, clears and reacts to the grids and edit areas of a brigade registration form. Each grid
' routine sets filter fields on a shared data object (oMembros or oCadastro), calls MontaSet, then
' reads records with LeProximo while Retorno stays 0, writing one grid row per record and growing
' the grid when it runs out of rows. A click on a bold row of the brigade grid loads that brigade
' through sMostraDados and refills the member grid; the clear routines reset each tab's controls
' and set the toolbar. The show and clear routines share one error path that reports through oErr
' and resumes at a cleanup label that restores the mouse pointer.
Imports VB = Microsoft.VisualBasic
Imports ADODB
Imports CRProg80.CRProgressBar

Partial Friend Class f77BRGDI_Cadastro
    Inherits VBLibrary.VB6Form

    '=========================================================================
    ' PRESENCAS
    '=========================================================================

    Private Sub sMostraGridgrdPresencaMembro()

        On Error GoTo Trata_Erro
        Dim j As Short
        Dim bGrdBrigadaEnabled As Boolean
        Dim bCodBrigadaEnabled As Boolean
        ' The current enabled state of the brigade grid and code box is saved so TrataFim can
        ' restore it as it was, on success or error. Both are disabled while filling because
        ' DoEvents6 inside the loop lets clicks through, and a brigade change mid-fill would alter
        ' txCodBrigada, which the presence lookup reads on every row.
        bGrdBrigadaEnabled = grdBrigada.Enabled
        bCodBrigadaEnabled = txCodBrigada.Enabled
        grdBrigada.Enabled = False
        txCodBrigada.Enabled = False
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        ' Repainting is suspended while cells are written one by one; TrataFim turns it back on on
        ' both the normal and the error path.
        grdPresencaMembro.Redraw = False

        ' Dropping to 1 row discards every old data row while keeping header row 0, then 30 gives
        ' fresh blank rows 1 to 29 to write into.
        grdPresencaMembro.Rows = 1
        grdPresencaMembro.Rows = 30

        With oMembros
            .CodEmpresa = HSIS.CodEmpresa
            .NroFilial = iNroFilial
            .CodBrigada = txCodBrigada.Text
            .TotalSet = True
            .MontaSet("x")

            ' Retorno 0 means a record is current; any other value on the first read leaves the
            ' grid with only blank rows.
            If .Retorno = 0 Then

                j = 1
                Do While .Retorno = 0

                    grdPresencaMembro.Row = j
                    grdPresencaMembro.Col = 0
                    grdPresencaMembro.ColAlignment(0) = 5
                    ' Column 0 gets the member's presence text, which CR_fGetPresencaBRGDI looks
                    ' up with the meeting date and number typed on this tab, so those controls
                    ' must be filled before this grid is built.
                    grdPresencaMembro.Text = CR_fGetPresencaBRGDI(.CodPessoa)

                    grdPresencaMembro.Col = 1
                    grdPresencaMembro.ColAlignment(1) = 5
                    grdPresencaMembro.Text = oModObj.CR_fGetMatrExterna(.CodPessoa)

                    grdPresencaMembro.Col = 2
                    grdPresencaMembro.ColAlignment(2) = 2
                    grdPresencaMembro.Text = oModObj.CR_fGetNomePessoa(.CodPessoa)

                    grdPresencaMembro.Col = 3
                    grdPresencaMembro.ColAlignment(3) = 5
                    grdPresencaMembro.Text = VBLibrary.VB6Methods.Format6(.dtEngajamento, "DD/MM/YYYY", 0, 0)

                    grdPresencaMembro.Col = 4
                    grdPresencaMembro.ColAlignment(4) = 2
                    ' The function name is read from the auxiliary table, limited to rows whose
                    ' TipoCad is the function/role type.
                    grdPresencaMembro.Text = oModObj.CR_fGetNomeGenerica("SAU_BRGDI_CADAUX", "DescCadAux", "CodDesc", .CodFuncao, " AND TipoCad = 'Função/Cargo do Brigadista'")

                    grdPresencaMembro.Col = 5
                    grdPresencaMembro.ColAlignment(5) = 2
                    ' The person code is kept in the last column of the row with the displayed
                    ' data.
                    grdPresencaMembro.Text = .CodPessoa

                    j = j + 1

                    ' Once j passes the last row index, one row is added so the next record has a
                    ' place. Example: with 30 rows (0 to 29), after writing row 29 j becomes 30,
                    ' 30 > 29, so Rows becomes 31.
                    If j > grdPresencaMembro.Rows - 1 Then
                        grdPresencaMembro.Rows = j + 1
                    End If

                    .LeProximo()
                    ' DoEvents6 lets the form process pending events between records, which is why
                    ' the brigade controls were disabled above.
                    VBLibrary.VB6Methods.DoEvents6()
                Loop

            End If

        End With

TrataFim:
        grdPresencaMembro.Redraw = True
        grdBrigada.Enabled = bGrdBrigadaEnabled
        txCodBrigada.Enabled = bCodBrigadaEnabled
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub

Trata_Erro:
        ' Any error is shown through oErr and control resumes at TrataFim so redraw, enabled
        ' states and the pointer are still restored.
        Call oErr.CR_ExibeErros(Err().Number, Err().Description, 16, "Exibição da Tela", 0)
        Resume TrataFim

    End Sub

    ''' <summary>
    ''' Returns "Presente" when the matching row has Presenca 1, "Ausente" for 2, and an empty
    ''' string when no row matches, for any other value, or on any error. Besides the person code it
    ''' takes company, branch, brigade code, meeting date and meeting number from form state.
    ''' </summary>
    Public Function CR_fGetPresencaBRGDI(ByVal pCodPessoa As Integer) As String

        Dim sSql As String
        Dim rdsRs As ADODB.Recordset

        sSql = ""

        On Error GoTo Trata_Erro

        sSql = "SELECT * FROM SAU_BRGDI_PRESENCA"
        sSql = sSql & " WHERE CodPessoa = " & pCodPessoa
        ' Single quotes are doubled so text cannot end the SQL literal early; for example A'B is
        ' sent as 'A''B'.
        sSql = sSql & " AND CodEmpresa = '" & Replace(HSIS.CodEmpresa, "'", "''") & "'"
        sSql = sSql & " AND NroFilial = " & iNroFilial
        sSql = sSql & " AND CodBrigada = '" & Replace(txCodBrigada.Text, "'", "''") & "'"
        ' The typed meeting date is converted by oLib.CR_fFormatData according to HSIS.BDClasse
        ' before being placed in the query.
        sSql = sSql & " AND DataReuniao = " & oLib.CR_fFormatData(mskDtReuPresenca.FormattedText, HSIS.BDClasse)
        ' Val gives 0 for empty or non-numeric text, so a blank meeting number queries NroReuniao
        ' = 0.
        sSql = sSql & " AND NroReuniao = " & Val(txtNrReuPres.Text)

        rdsRs = HSIS.BDConexao.Execute(sSql)

        ' Only the first returned row is examined if several match.
        If rdsRs.EOF Then

            CR_fGetPresencaBRGDI = ""

        Else

            If rdsRs.Fields("Presenca").Value = 1 Then

                CR_fGetPresencaBRGDI = "Presente"
            ElseIf rdsRs.Fields("Presenca").Value = 2 Then

                CR_fGetPresencaBRGDI = "Ausente"
            Else

                CR_fGetPresencaBRGDI = ""
            End If

        End If

TrataFim:
        ' The recordset is closed on both paths; the Nothing check covers an error raised before
        ' Execute assigned it.
        If Not rdsRs Is Nothing Then rdsRs.Close()
        rdsRs = Nothing
        Exit Function

Trata_Erro:
        CR_fGetPresencaBRGDI = ""
        Resume TrataFim

    End Function

    '=========================================================================
    ' MEMBROS
    '=========================================================================

    Private Sub sMostraGridgrdMembro()

        ' Same record walk as the presence grid, but without the presence column and without
        ' locking the brigade controls during the fill.
        On Error GoTo Trata_Erro
        Dim j As Short
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        grdMembros.Redraw = False

        grdMembros.Rows = 1
        grdMembros.Rows = 30

        With oMembros
            .CodEmpresa = HSIS.CodEmpresa
            .NroFilial = iNroFilial
            .CodBrigada = txCodBrigada.Text
            .TotalSet = True
            ' The filter is the same as for the presence grid; only the argument passed to
            ' MontaSet differs.
            .MontaSet("")

            If .Retorno = 0 Then

                j = 1
                Do While .Retorno = 0

                    grdMembros.Row = j
                    grdMembros.Col = 0
                    grdMembros.ColAlignment(0) = 5
                    grdMembros.Text = oModObj.CR_fGetMatrExterna(.CodPessoa)

                    grdMembros.Col = 1
                    grdMembros.ColAlignment(1) = 2
                    grdMembros.Text = oModObj.CR_fGetNomePessoa(.CodPessoa)

                    grdMembros.Col = 2
                    grdMembros.ColAlignment(2) = 5
                    grdMembros.Text = VBLibrary.VB6Methods.Format6(.dtEngajamento, "DD/MM/YYYY", 0, 0)

                    grdMembros.Col = 3
                    grdMembros.ColAlignment(3) = 2
                    ' Column 3 receives the fixed text "Ativo" for every listed member.
                    grdMembros.Text = "Ativo"

                    grdMembros.Col = 4
                    grdMembros.ColAlignment(4) = 2
                    grdMembros.Text = .CodPessoa

                    grdMembros.Col = 5
                    grdMembros.ColAlignment(5) = 2
                    ' Column 5 keeps the engagement date as returned, unformatted, beside the
                    ' DD/MM/YYYY text in column 2.
                    grdMembros.Text = .dtEngajamento

                    j = j + 1

                    If j > grdMembros.Rows - 1 Then
                        grdMembros.Rows = j + 1
                    End If

                    .LeProximo()
                    VBLibrary.VB6Methods.DoEvents6()
                Loop

            End If

        End With

TrataFim:
        grdMembros.Redraw = True
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub

Trata_Erro:
        Call oErr.CR_ExibeErros(Err().Number, Err().Description, 16, "Exibição da Tela", 0)
        Resume TrataFim

    End Sub


    '--------------------------------------------------------------------------------------------------------------------
    '--------------------------------------------------------------------------------------------------------------------

    Private Sub sMostraGrid()

        ' Lists the company's brigades in grdBrigada, code in column 0 and description in column
        ' 1, using the same reset and row-growth pattern as the member grids but without
        ' suspending redraw.
        On Error GoTo Trata_Erro

        Dim iRow As Short

        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        grdBrigada.Rows = 1
        grdBrigada.Rows = 30

        With oCadastro
            .CodEmpresa = HSIS.CodEmpresa
            .TotalSet = True
            .MontaSet()

            If .Retorno = 0 Then
                iRow = 1
                Do While .Retorno = 0
                    grdBrigada.Row = iRow
                    grdBrigada.Col = 0
                    grdBrigada.ColAlignment(0) = 5
                    grdBrigada.Text = .CodBrigada
                    grdBrigada.Col = 1
                    grdBrigada.ColAlignment(1) = 2
                    grdBrigada.Text = .DescBrigada

                    iRow = iRow + 1

                    ' Example: after filling row 29 iRow is 30, which exceeds Rows - 1 = 29, so
                    ' the grid grows to 31 rows.
                    If iRow > grdBrigada.Rows - 1 Then
                        grdBrigada.Rows = iRow + 1
                    End If

                    .LeProximo()
                    VBLibrary.VB6Methods.DoEvents6()
                Loop
            End If
        End With

TrataFim:
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub

Trata_Erro:
        Call oErr.CR_ExibeErros(Err().Number, Err().Description, 16, "Exibição da Tela", 0)
        Resume TrataFim

    End Sub

    Private Sub sMostraDados()

        On Error GoTo Trata_Erro

        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        ' lfLoading stays True while the edit fields are filled and is set back to False in
        ' TrataFim on every exit path.
        lfLoading = True

        With oCadastro
            .CodEmpresa = HSIS.CodEmpresa
            .CodBrigada = txCodBrigada.Text
            ' One brigade is read by company and code; if it is not found the edit fields keep
            ' whatever they held and the edit mode is not changed.
            .TotalSet = False
            .MontaSet()

            If .Retorno = 0 Then
                txDescricao.Text = .DescBrigada
                ' A branch number of 0 or less clears the branch combo selection instead of
                ' searching for it.
                If .NroFilial > 0 Then
                    Call CRObsoletas.CR_sSetCbFilial(.NroFilial, cbFilial)
                Else
                    cbFilial.ListIndex = -1
                End If

                txCodLotac.Text = .CodLotacao
                ' Each code box is followed by a lookup that fills its label with the matching
                ' name.
                lblLotacao.Caption = oModObj.CR_fGetNomeLotacao(P_EmpLotac, txCodLotac.Text)

                txCodTime.Text = .CodTime
                lblTime.Caption = oModObj.CR_fGetNomeProjetoTime(txCodTime.Text)

                txeDataInicio.Text = .dtVigIni
                txeDataFim.Text = .dtVigFim
                txtDataFormacao.Text = .dtFormacao

                ' Switching to edit mode locks the brigade code and branch, so an existing
                ' record's key cannot be changed from this screen.
                frEdicao.Caption = "Edição"
                frEdicao.Enabled = True
                liModoEdicao = 2
                txCodBrigada.Enabled = False
                cbFilial.Enabled = False
                CRTBAR1.CR_SetBarra("2012202")

            End If

        End With

TrataFim:
        lfLoading = False
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub

Trata_Erro:
        Call oErr.CR_ExibeErros(Err().Number, Err().Description, 16, "Exibição da Tela", 0)
        Resume TrataFim

    End Sub

    Private Sub sLimpaTela()

        ' Empties every brigade header field and disables the edit frame; it does not clear the
        ' grids.
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        On Error GoTo Trata_Erro
        frEdicao.Caption = "<>"
        frEdicao.Enabled = False

        txCodBrigada.Text = ""
        txDescricao.Text = ""
        cbFilial.ListIndex = -1
        txCodLotac.Text = ""
        lblLotacao.Caption = ""
        txCodTime.Text = ""
        lblTime.Caption = ""
        txeDataInicio.Text = ""
        txeDataFim.Text = ""
        txtDataFormacao.Text = ""


TrataFim:
        ' lfLoading is cleared here too, so the flag ends False whether or not an error occurred.
        lfLoading = False
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

        Exit Sub

Trata_Erro:
        Call oErr.CR_ExibeErros(Err().Number, Err().Description, 16, "Exibição da Tela", 0)
        Resume TrataFim

    End Sub


    Private Sub sLimpaTelaCadAux()

        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        On Error GoTo Trata_Erro

        txtCodDescAux.Text = ""
        txtDescAux.Text = ""
        txtDesSumAux.Text = ""
        lstTpCad.ListIndex = -1

TrataFim:
        lfLoading = False
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        ' The toolbar state is set in TrataFim, so it is applied even after an error.
        CRTBAR1.CR_SetBarra("2022202")
        Exit Sub

Trata_Erro:
        Call oErr.CR_ExibeErros(Err().Number, Err().Description, 16, "Exibição da Tela", 0)
        Resume TrataFim

    End Sub


    '----------------------------------------------------------------------------------------
    '----------------------------------------------------------------------------------------

    Private Sub sLimpaTelaReunioes()

        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        On Error GoTo Trata_Erro

        cmdPlst(6).Enabled = True
        ' Resets the meeting type to its first option and empties the attachment list and picture.
        optTpReu(0).Value = True
        lblReuOrd.Caption = ""
        lblReuOrd.Tag = ""
        mskDtReuOrd.Text = ""
        frm(14).Enabled = False
        lstReuAnexos(0).Clear()
        picBoxReunioes.Image = Nothing

TrataFim:
        lfLoading = False
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        CRTBAR1.CR_SetBarra("2022202")
        Exit Sub

Trata_Erro:
        Call oErr.CR_ExibeErros(Err().Number, Err().Description, 16, "Exibição da Tela", 0)
        Resume TrataFim

    End Sub

    Private Sub sLimpaTelaPresenca()

        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        On Error GoTo Trata_Erro

        chkMarcaTodos.Value = 0
        ' Clearing the meeting number and date means a later presence grid fill queries NroReuniao
        ' = 0 with an empty date until they are typed again.
        txtNrReuPres.Text = ""
        txtNrReuPres.Tag = ""
        txtDescPresenca.Text = ""
        mskDtReuPresenca.Text = ""
        txtMembroPresenca.Text = ""
        txtMembroPresenca.Tag = ""
        txtFuncPresenca.Text = ""
        optPresenteSim.Value = False
        optPresenteNao.Value = False
        frmOptPrese(0).Enabled = False

TrataFim:
        lfLoading = False
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        CRTBAR1.CR_SetBarra("2022202")
        Exit Sub

Trata_Erro:
        Call oErr.CR_ExibeErros(Err().Number, Err().Description, 16, "Exibição da Tela", 0)
        Resume TrataFim

    End Sub

    Private Sub sLimpaTelaAtividades()

        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        On Error GoTo Trata_Erro

        txtAtividade.Text = ""
        txtAtividade.Tag = ""
        txtLocAtividade.Text = ""
        ' Clearing the combo index leaves the responsible-person list loaded but with nothing
        ' selected.
        cboRespAtividade.ListIndex = -1
        txtCusto.Text = ""
        mskDtRegistroAtiv.Text = ""
        mskDtPrivIni.Text = ""
        mskHrPrevIni.Text = ""
        mskDtPrivFim.Text = ""
        mskHrPrevFim.Text = ""
        optAtivconcluida(0).Value = False
        optAtivconcluida(1).Value = False
        txtObsAtiv.Text = ""

TrataFim:
        lfLoading = False
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        CRTBAR1.CR_SetBarra("2022202")
        Exit Sub

Trata_Erro:
        Call oErr.CR_ExibeErros(Err().Number, Err().Description, 16, "Exibição da Tela", 0)
        Resume TrataFim

    End Sub

    '-------------------------------------------------------------------------------------------------------

    Private Sub sLimpaTelaMembros()

        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        On Error GoTo Trata_Erro

        Call CRMATR1.CR_Reset()
        txtCodFuncao.Text = ""
        txtCodMotivo.Text = ""
        lblDescFuncao.Caption = ""
        lblDescMotivo.Caption = ""
        txtObsMembro.Text = ""
        mskSaida.Text = ""
        mskEngaj.Text = ""

TrataFim:
        lfLoading = False
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        CRTBAR1.CR_SetBarra("2022202")
        Exit Sub

Trata_Erro:
        Call oErr.CR_ExibeErros(Err().Number, Err().Description, 16, "Exibição da Tela", 0)
        Resume TrataFim

    End Sub

    ' ------------------------------------------------------------------------------------------------------

    Private Sub sLimpaTelaRelatorios()

        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        On Error GoTo Trata_Erro

        Dim iCt As Short

        frm(17).Enabled = False
        txtDescRel.Text = ""
        txtDescRel.Tag = ""
        mskDataRel.Text = ""

        ' Resets the four report options, indexes 0 to 3.
        For iCt = 0 To 3
            optRelatorios(iCt).Value = False
        Next

TrataFim:
        lfLoading = False
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        CRTBAR1.CR_SetBarra("2022202")
        Exit Sub

Trata_Erro:
        ' The value returned by the error display is stored in iCt and not used.
        iCt = oErr.CR_ExibeErros(Err().Number, Err().Description, 16, "Exibição da Tela", 0)
        Resume TrataFim

    End Sub

    '--------------------------------------------------------------------------------------------------------------

    Private Sub sLimpaTelaSimulado()

        Dim iCt As Short
        Dim iLoop As Short
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        On Error GoTo Trata_Erro
        P_DescricaoSimulado = ""
        chkMarcaParticipantes.Value = 0
        txtNroSimulado.Text = ""
        txtDescSimulado.Tag = ""
        txtDescSimulado.Text = ""
        mskDtSimulado.Text = ""

        lstSimuladoAnexos(0).Clear()

        ' Every participant is deselected, then the current item moves to the first entry only
        ' when the list is not empty.
        For iLoop = 0 To lstSimuladoPart.ListCount - 1
            lstSimuladoPart.Selected(iLoop) = False
        Next

        If lstSimuladoPart.ListCount > 0 Then
            lstSimuladoPart.ListIndex = 0
        End If

        picBoxSimulado.Image = Nothing

TrataFim:
        lfLoading = False
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        CRTBAR1.CR_SetBarra("2022202")
        Exit Sub

Trata_Erro:
        iCt = oErr.CR_ExibeErros(Err().Number, Err().Description, 16, "Exibição da Tela", 0)
        Resume TrataFim

    End Sub

    Private Sub sLimpaTelaCalendario()

        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        On Error GoTo Trata_Erro

        txtNro.Text = ""
        txtDescricao.Text = ""
        txtLocal.Text = ""
        txtObserv.Text = ""
        txtDtPrevReu.Text = ""
        txtHrPrevReu.Text = ""
        ' The "not realized" option is selected as the default instead of leaving both options
        ' off.
        optRealizadaNao.Value = True
        txtDtReuRealizada.Text = ""


TrataFim:
        lfLoading = False
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        CRTBAR1.CR_SetBarra("2022202")
        Exit Sub

Trata_Erro:
        Call oErr.CR_ExibeErros(Err().Number, Err().Description, 16, "Exibição da Tela", 0)
        Resume TrataFim

    End Sub


    Private Sub grdAtividades_Click() Handles grdAtividades.Click

        On Error GoTo Trata_Erro

        Dim iLoop As Integer
        ' vAbaAtiva records which tab area was last clicked; this grid sets 3.
        vAbaAtiva = 3

        With grdAtividades

            ' Row 0 is the header, so clicks on it skip both the selection and the loading below.
            If .Row > 0 Then
                Call CR_77SelecionaLinhaGrid(grdAtividades, VBLibrary.VB6SpecialMethods.ByVal6(.Row), True)
            End If

            If .Row > 0 Then
                ' The branch depends on the bold state of the clicked cell after
                ' CR_77SelecionaLinhaGrid has run: bold with a code in column 0 loads the
                ' activity, bold with an empty code clears and exits, not bold clears.
                If .CellFontBold Then
                    If .TextMatrix(.Row, 0) <> "" Then

                        oAtividade.CodEmpresa = HSIS.CodEmpresa
                        oAtividade.NroFilial = iNroFilial
                        oAtividade.CodBrigada = txCodBrigada.Text
                        oAtividade.CodAtividade = .TextMatrix(.Row, 0)
                        ' The start date from column 3 is reformatted to DD/MM/YYYY and cut to 10
                        ' characters; together with the code it selects the single activity to
                        ' read.
                        oAtividade.dtInicio = VB.Left(VBLibrary.VB6Methods.Format6(.TextMatrix(.Row, 3), "DD/MM/YYYY", 0, 0), 10)
                        oAtividade.TotalSet = False
                        oAtividade.MontaSet()

                        If oAtividade.Retorno = 0 Then

                            txtAtividade.Text = oModObj.CR_fGetNomeGenerica("SAU_BRGDI_CADAUX", "DescCadAux", "CodDesc", oAtividade.CodAtividade, " AND TipoCad = 'Descrição da Atividade'")
                            txtAtividade.Tag = oAtividade.CodAtividade
                            txtLocAtividade.Text = oAtividade.lLocal

                            For iLoop = 0 To cboRespAtividade.ListCount - 1

                                ' The responsible person's code is read from character 100 onward
                                ' of each combo item and trimmed; on a match the index is set and
                                ' the click handler is called so dependent fields update as if the
                                ' user had chosen it.
                                If VB.Trim(VB.Mid(cboRespAtividade.List(iLoop), 100)) = oAtividade.CodPessoaResp Then

                                    cboRespAtividade.ListIndex = iLoop
                                    Call cboRespAtividade_Click()
                                    Exit For
                                End If
                            Next

                            ' Cost is shown with a thousands separator and two decimals; for
                            ' example 1234.5 becomes 1,234.50 where comma and point are the
                            ' separators.
                            txtCusto.Text = VBLibrary.VB6Methods.Format6(oAtividade.Custo, "###,##0.00", 0, 0)
                            mskDtRegistroAtiv.Text = oAtividade.dtRegistro
                            mskDtPrivIni.Text = oAtividade.dtInicio
                            mskHrPrevIni.Text = oAtividade.hrInicio
                            mskDtPrivFim.Text = oAtividade.dtFim
                            mskHrPrevFim.Text = oAtividade.hrFim

                            ' An AtivConcluida of 0 selects option 1; any other value selects
                            ' option 0.
                            If oAtividade.AtivConcluida = 0 Then
                                optAtivconcluida(1).Value = True
                            Else
                                optAtivconcluida(0).Value = True
                            End If
                            ' The observation is stored in four parts and rejoined with no
                            ' separator between them.
                            txtObsAtiv.Text = oAtividade.Obs1 & oAtividade.Obs2 & oAtividade.Obs3 & oAtividade.Obs4
                        End If
                    Else
                        .Col = 0

                        Call sLimpaTelaAtividades()
                        Exit Sub

                    End If
                Else
                    Call sLimpaTelaAtividades()
                End If

            End If
        End With

        ' Reached only when the handler did not exit early through the empty-code branch.
        CRTBAR1.CR_SetBarra("2012202")

TrataFim:
        Exit Sub

Trata_Erro:
        ' Errors here end the handler without any message.
        Resume TrataFim

    End Sub

    '-----------------------------------------------------------------------------
    'PROCEDURES DO GRID DE BRIGADAS
    '-----------------------------------------------------------------------------
    Private Sub grdBrigada_Click() Handles grdBrigada.Click

        On Error GoTo Trata_Erro

        ' This grid sets the clicked tab area to 0.
        vAbaAtiva = 0

        With grdBrigada

            If .Row > 0 Then
                Call CR_77SelecionaLinhaGrid(grdBrigada, VBLibrary.VB6SpecialMethods.ByVal6(.Row), True)
            End If

            If .Row > 0 Then

                If .CellFontBold = True Then
                    If Not (.TextMatrix(.Row, 0) = "") Then
                        ' The brigade code is taken from the grid's current cell text and must be
                        ' set before sMostraDados and sMostraGridgrdMembro, since both read
                        ' txCodBrigada.
                        txCodBrigada.Text = .Text
                        Call sLimpaTelaRelatorios()
                        SSTab1.Tab = 0

                        Call sMostraDados()
                        ' With a brigade loaded, every sub-area frame and the second tab strip are
                        ' enabled and the member grid is refilled for this brigade.
                        frmMembros.Enabled = True
                        frmAtividades.Enabled = True
                        frmCalendario.Enabled = True
                        frmReunioes.Enabled = True
                        frmPresencas.Enabled = True
                        frmSimulado.Enabled = True
                        frmCadAux.Enabled = True

                        SSTab2.Enabled = True
                        SSTab2.Tab = 0

                        Call sMostraGridgrdMembro()
                        CRMATR1.SetFocus()
                    Else
                        ' A bold row with no code clears the header, reports and member entry,
                        ' refills the member grid, disables the second tab strip and triggers the
                        ' toolbar's list button.
                        .Col = 0
                        SSTab1.Tab = 0
                        Call sLimpaTelaRelatorios()
                        Call sLimpaTela()
                        Call sLimpaTelaMembros()
                        Call sMostraGridgrdMembro()
                        SSTab2.Enabled = False
                        CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.BarListar)
                        Exit Sub
                    End If
                Else
                    ' A non-bold row disables every sub-area, clears the screen and refills the
                    ' member grid; because sLimpaTela empties txCodBrigada first, that fill
                    ' filters on an empty brigade code.
                    frmMembros.Enabled = False
                    frmAtividades.Enabled = False
                    frmCalendario.Enabled = False
                    frmReunioes.Enabled = False
                    frmPresencas.Enabled = False
                    frmSimulado.Enabled = False
                    frmCadAux.Enabled = False
                    SSTab2.Enabled = False
                    Call sLimpaTela()
                    Call sLimpaTelaRelatorios()
                    Call sLimpaTelaMembros()
                    Call sMostraGridgrdMembro()
                    CRTBAR1.CR_SetBarra("2022202")
                End If

            End If
        End With

        '--------------------------------------------------------------------
TrataFim:

        ' vMudouBrigada is reset on every exit, including the error path.
        vMudouBrigada = False
        Exit Sub

Trata_Erro:
        Resume TrataFim

    End Sub

    '----------------------------------------------------------------------------------------------------------
    Private Function BuscaNroColaboradores(ByVal pCodEmpresa As String, ByVal pNroFilial As Short, ByVal pCodLotacao As String) As Integer
        ' Objetivo...: Buscar o número de colaboradores lotados na academia escolhida
        ' Parâmetros.: Código da Empresa
        '              Código da Filial
        '              Código da Lotação

        Dim sSql As String
        Dim rdsRs As ADODB.Recordset

        On Error GoTo Trata_Erro

        BuscaNroColaboradores = 0
        sSql = ""

        ' Counts people in matricula_externa joined to their person, person type and function
        ' rows, excluding situation '3' and keeping only person types whose tppESTpRegimeTrab is
        ' 1, within the given company and branch.
        sSql = sSql & " SELECT count(MTE.mteCodPessoa)  as registros "
        sSql = sSql & " FROM matricula_externa MTE, PESSOA_PESS PP, TIPO_PESSOA TP, PESSOA_FUNC PF "
        sSql = sSql & " WHERE mte.mteUltSituacao <> '3'"
        sSql = sSql & " AND mte.mteCodEmpresa = '" & Replace(pCodEmpresa, "'", "''") & "'"
        sSql = sSql & " AND mte.mteNroFilial = " & pNroFilial

        sSql = sSql & " AND PP.pesCodPessoa = MTE.mteCodPessoa "
        sSql = sSql & " AND TP.tppCodTipoPessoa = PP.pesTipoPessoa "
        sSql = sSql & " AND PF.pfuCodPessoa = MTE.mteCodPessoa "
        sSql = sSql & " AND TP.tppESTpRegimeTrab = 1 "

        ' An empty lotação code counts across every lotação; otherwise the trimmed code is matched
        ' with its quotes doubled.
        If pCodLotacao <> "" Then
            sSql = sSql & " AND pfuCodLotacao = '" & Replace(Trim(pCodLotacao), "'", "''") & "' "
        End If

        rdsRs = HSIS.BDConexao.Execute(sSql)

        If rdsRs.EOF Then
            BuscaNroColaboradores = 0
        Else
            ' A null count is turned into 0, so the function always returns a number when the
            ' query succeeds.
            BuscaNroColaboradores = IIf(IsDBNull(rdsRs.Fields("registros").Value), 0, rdsRs.Fields("registros").Value)
        End If

        If Not rdsRs Is Nothing Then rdsRs.Close()
        rdsRs = Nothing
        Exit Function

' On error the message is passed to oErr and the function returns 0, the value assigned at the
' start.
Trata_Erro:
        Call oErr.CR_TrataErros(Err().Number, Err().Description, 0, "Método: BuscaChave")
    End Function


End Class
