' Fills grids and edit controls from data objects and clears them again. grdPiramide lists the
' master records, grdPiramideSeq lists the numbered entries of the record chosen there, the edit
' controls show one entry, and grdCadAux lists one of three auxiliary tables. A grid click stores
' its key (sCodPiramide or txNroControle) and only then calls the loader that reads that key,
' while a click on an empty row clears the fields and switches the toolbar through
' CRTBAR1.CR_SetBarra. Every loader drives its data object the same way: set keys and TotalSet,
' call MontaSet, then read fields and call LeProximo while Retorno equals CR_OK. The shared flag
' lfLoading stays True while code fills controls, so the mask Change handlers do not treat that as
' a user edit.
Imports System.Math
Partial Class F77Piram_Cadastro
    Inherits VBLibrary.VB6Form

    ''' <summary>
    ''' Returns CR_OK and the database server's date and time through the ByRef arguments. It
    ''' returns 1 when the query cannot be translated, leaving both outputs empty. It also returns 1
    ''' on any runtime error, and then both outputs hold the local clock instead.
    ''' </summary>
    Private Function BuscaDataHoraBanco(ByRef pDataRet As String, ByRef pHoraRet As String) As Short
        On Error GoTo L2

        Dim wretorno As String = ""

        Dim tRs As ADODB.Recordset

        Dim Comando As New ADODB.Command

        With Comando
            .ActiveConnection = HSIS.BDConexao
            .CommandType = ADODB.CommandTypeEnum.adCmdText
            .Prepared = True
        End With

        ' Both outputs start empty, so an early exit through L1 never passes back stale caller
        ' values.
        pDataRet = ""
        pHoraRet = ""

        ' Each BDClasse value selects its own SQL syntax for reading the server clock. Any value
        ' not listed falls back to the plain CURRENT_DATE/CURRENT_TIME form.
        Select Case HSIS.BDClasse
            Case 0
                wretorno = "SELECT DATE() AS DataBanco, TIME() AS HoraBanco"
            Case 2
                wretorno = "SELECT CONVERT (date, GETDATE()) as DataBanco, CONVERT(VARCHAR(11),GETDATE(),114) as HoraBanco"
            Case 1
                wretorno = "SELECT to_char(sysdate, 'dd/mm/yyyy') as DataBanco,  to_char(sysdate, 'hh24:mi:ss') as HoraBanco FROM DUAL"
            Case 3
                wretorno = "SELECT CURRENT_DATE as DataBanco, CURRENT_TIME as HoraBanco"
            Case 4
                wretorno = "SELECT CURRENT_DATE as DataBanco, CURRENT_TIME as HoraBanco FROM DUMMY"
            Case Else
                wretorno = "SELECT CURRENT_DATE as DataBanco, CURRENT_TIME as HoraBanco"
        End Select

        With oSQL
            ' The text only runs if oSQL.CR_Traduz accepts it, and what runs is the translated
            ' CR_SQLGerado, not wretorno itself.
            If .CR_Traduz(wretorno, True) Then

                tRs = HSIS.BDConexao.Execute(.CR_SQLGerado, , 0)

            Else
                BuscaDataHoraBanco = 1
                GoTo L1
            End If
        End With

        ' An empty result still returns CR_OK, but the outputs keep the empty strings set above.
        If Not tRs.EOF Then
            ' Concatenating with "" turns the field value into a String before it is assigned to
            ' the ByRef output.
            pDataRet = "" & tRs("DataBanco").Value
            pHoraRet = "" & tRs("HoraBanco").Value
        End If

        tRs.Close()

        BuscaDataHoraBanco = CR_OK

L1:
        Comando = Nothing

        Exit Function
L2:
        ' Fallback used only on error: today's date as dd/mm/yyyy, and the time cut to its first 8
        ' characters, such as "14:05:09".
        pDataRet = VBLibrary.VB6Methods.Format6(Today, "dd/mm/yyyy", 0, 0)
        pHoraRet = Strings.Left(VBLibrary.VB6Methods.Format6(TimeOfDay, "hh:mm:ss", 0, 0), 8)

        BuscaDataHoraBanco = 1
        Resume L1
        Resume
    End Function

    Private Sub Form_Unload(ByRef Cancel As Short) Handles Me.Unload
        ' Resume Next keeps a failure while releasing objects from blocking the form from
        ' unloading.
        On Error Resume Next

        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        oCadastro = Nothing

        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

    End Sub

    ''' <summary>
    ''' Lists the auxiliary table picked by the opTipo option buttons in grdCadAux: Codigo,
    ''' Descricao and an enabled/disabled label. Redraw is turned off while the rows are written and
    ''' turned back on at L0, on success and on error alike.
    ''' </summary>
    Private Sub sMostraGridgrdCadAux()
        On Error GoTo L1
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        Dim Linha As Short

        ' Cutting to 1 row drops the old data rows but keeps header row 0. The grid then regrows
        ' to Height / 230 rows, so a height of 2300 gives 10 rows.
        grdCadAux.Rows = 1
        grdCadAux.Rows = grdCadAux.Height / 230


        ' opTipo(0) lists oPiramLocal, opTipo(1) lists oPiramNatureza, and any other choice lists
        ' oPiramClas. All three branches write the same three columns.
        If opTipo(0).Value = True Then

            With oPiramLocal

                ' TotalSet True with Ativo False sets the filter for this read before MontaSet
                ' positions on the first record.
                .TotalSet = True
                .Ativo = False
                .MontaSet()

                If .Retorno = CR_OK Then
                    Linha = 1
                    grdCadAux.Redraw = False
                    Do While .Retorno = CR_OK
                        grdCadAux.Row = Linha
                        grdCadAux.Col = 0
                        grdCadAux.set_ColAlignment(0, VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom)
                        grdCadAux.Text = CShort(.Codigo)
                        grdCadAux.Col = 1
                        grdCadAux.set_ColAlignment(1, VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom)
                        grdCadAux.Text = .Descricao
                        grdCadAux.Col = 2
                        grdCadAux.set_ColAlignment(2, VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom)
                        ' The flag goes through CShort and Val, so 0 shows "Habilitado" and any
                        ' other number shows "Desabilitado". grdCadAux_Click relies on this exact
                        ' text.
                        grdCadAux.Text = If(Val(CShort(.Habilitado) & "") = 0, "Habilitado", "Desabilitado")

                        Linha = Linha + 1
                        ' The grid grows one row at a time, so a spare row always follows the last
                        ' record. With Rows = 10 (rows 0–9), writing row 9 makes Linha 10, which
                        ' is more than 9, so Rows becomes 11.
                        If Linha > grdCadAux.Rows - 1 Then
                            grdCadAux.Rows = Linha + 1
                        End If
                        .LeProximo()

                        ' DoEvents6 lets the form repaint and handle input between records during
                        ' a long read.
                        VBLibrary.VB6Methods.DoEvents6()

                    Loop
                End If

            End With

        ElseIf opTipo(1).Value = True Then

            With oPiramNatureza

                .TotalSet = True
                .Ativo = False
                .MontaSet()

                If .Retorno = CR_OK Then
                    Linha = 1
                    grdCadAux.Redraw = False
                    Do While .Retorno = CR_OK

                        grdCadAux.Row = Linha
                        grdCadAux.Col = 0
                        grdCadAux.set_ColAlignment(0, VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom)
                        grdCadAux.Text = CShort(.Codigo)
                        grdCadAux.Col = 1
                        grdCadAux.set_ColAlignment(1, VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom)
                        grdCadAux.Text = .Descricao
                        grdCadAux.Col = 2
                        grdCadAux.set_ColAlignment(2, VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom)
                        grdCadAux.Text = If(Val(CShort(.Habilitado) & "") = 0, "Habilitado", "Desabilitado")

                        Linha = Linha + 1
                        If Linha > grdCadAux.Rows - 1 Then
                            grdCadAux.Rows = Linha + 1
                        End If
                        .LeProximo()

                        VBLibrary.VB6Methods.DoEvents6()

                    Loop
                End If

            End With

        Else
            With oPiramClas

                .TotalSet = True
                .Ativo = False
                .MontaSet()

                If .Retorno = CR_OK Then
                    Linha = 1
                    grdCadAux.Redraw = False
                    Do While .Retorno = CR_OK
                        grdCadAux.Row = Linha
                        grdCadAux.Col = 0
                        grdCadAux.set_ColAlignment(0, VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom)
                        grdCadAux.Text = CShort(.Codigo)
                        grdCadAux.Col = 1
                        grdCadAux.set_ColAlignment(1, VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom)
                        grdCadAux.Text = .Descricao
                        grdCadAux.Col = 2
                        grdCadAux.set_ColAlignment(2, VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom)
                        grdCadAux.Text = If(Val(CShort(.Habilitado) & "") = 0, "Habilitado", "Desabilitado")

                        Linha = Linha + 1
                        If Linha > grdCadAux.Rows - 1 Then
                            grdCadAux.Rows = Linha + 1
                        End If
                        .LeProximo()

                        VBLibrary.VB6Methods.DoEvents6()

                    Loop
                End If

            End With

        End If

L0:
        grdCadAux.Redraw = True

        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

        Exit Sub
L1:
        oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Exibição da Tela", 0)
        Resume L0

    End Sub

    ''' <summary>
    ''' Lists every master record of the current company (code and Nome) in grdPiramide. It uses the
    ''' same row reset and row growth as sMostraGridgrdCadAux, but leaves Redraw untouched.
    ''' </summary>
    Private Sub sMostraGridPiram()
        On Error GoTo L1

        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        Dim Linha As Short

        grdPiramide.Rows = 1
        grdPiramide.Rows = grdPiramide.Height / 230

        With oCadastro

            .CodEmpresa = HSIS.CodEmpresa
            .TotalSet = True
            .MontaSet()

            If .Retorno = CR_OK Then

                Linha = 1
                Do While .Retorno = CR_OK
                    grdPiramide.Row = Linha
                    grdPiramide.Col = 0
                    grdPiramide.set_ColAlignment(0, VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom)
                    grdPiramide.Text = .CodPiramide
                    grdPiramide.Col = 1
                    grdPiramide.set_ColAlignment(1, VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom)
                    grdPiramide.Text = .Nome

                    Linha = Linha + 1
                    If Linha > grdPiramide.Rows - 1 Then
                        grdPiramide.Rows = Linha + 1
                    End If
                    .LeProximo()

                    VBLibrary.VB6Methods.DoEvents6()

                Loop

            End If

        End With

L0:
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

        Exit Sub

L1:
        oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Exibição da Tela", 0)
        Resume L0

    End Sub

    ''' <summary>
    ''' Fills the edit controls for entry txNroControle of record sCodPiramide in three steps: the
    ''' header from oCadastro, the detail from oPiramDet, and the action from oPiramAcao. Any step
    ''' whose Retorno is not CR_OK jumps to L1, so the fields from earlier steps stay filled while
    ''' later ones keep their old contents.
    ''' </summary>
    Private Sub sMostraDados()
        On Error GoTo L2

        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        ' Stays True until L1, so Change events raised by the assignments below do not switch the
        ' toolbar to edit mode.
        lfLoading = True

        With oCadastro
            .CodEmpresa = HSIS.CodEmpresa
            .CodPiramide = sCodPiramide
            .TotalSet = False
            .MontaSet()

            If .Retorno <> CR_OK Then
                GoTo L1
            End If

            txNomePiram.Text = .Nome
            ' NroFilial 0 or less means no branch is set, so the combo is cleared with ListIndex
            ' -1 rather than matched.
            If .NroFilial > 0 Then
                CR_sSetCbFilial(.NroFilial, cbFilial)
            Else
                cbFilial.ListIndex = -1
            End If

            txCodPiram.Text = sCodPiramide
            txCodLotac.Text = .CodLotacao
            lblLotacao.Caption = oModObj.CR_fGetNomeLotacao(P_EmpLotac, txCodLotac.Text)
            txCodTime.Text = .CodTime
            lblTime.Caption = oModObj.CR_fGetNomeProjetoTime(txCodTime.Text)
        End With

        With oPiramDet

            .CodEmpresa = HSIS.CodEmpresa
            .CodPiramide = txCodPiram.Text
            ' CInt raises an error when txNroControle is empty or not numeric; control then goes
            ' to L2, which shows the error and resumes at L1.
            .NroControle = CInt(txNroControle.Text)
            .TotalSet = False
            .MontaSet()

            If .Retorno <> CR_OK Then
                GoTo L1
            End If

            ' Turno and Prioridade are used directly as combo positions, so each stored value must
            ' be a valid ListIndex for its combo.
            mskData.Text = .Data
            cbTurno.ListIndex = .Turno
            cbPrioridade.ListIndex = .Prioridade

            sSetaCombo(cbLocal, .CodLocal)
            sSetaCombo(cbNatureza, .CodNatureza)
            sSetaCombo(cbNatureza1, .CodNatureza)
            sSetaCombo(cbClassificacao, .CodClassificacao)

            CRMATR1.CR_SetPessoa(.CodPesEmitente)
            CRMATR2.CR_SetPessoa(.CodPesResponsavel)

            mskHora.Text = .Horario
            txTimeEmitente.Text = .CodTime
            lblTimeEmitente.Caption = oModObj.CR_fGetNomeProjetoTime(.CodTime)

            ' The description and the implemented action are each stored in two parts and joined
            ' for display. The same joined description fills both txDescricao and txDescricao1.
            txDescricao.Text = .Descricao1 & .Descricao2
            txDescricao1.Text = .Descricao1 & .Descricao2
            txAcao.Text = .AcaoImplementada1 & .AcaoImplementada2
            txRecomendacao.Text = .Recomendacao

        End With

        With oPiramAcao

            .CodEmpresa = HSIS.CodEmpresa
            .CodPiramide = txCodPiram.Text
            .NroControle = CInt(txNroControle.Text)
            .TotalSet = False
            .MontaSet()

            If .Retorno <> CR_OK Then
                GoTo L1
            End If

            txNroControle1.Text = .NroControle
            mskPrazo.Text = .Prazo
            mskExecucao.Text = .DataExec
            cbStatus.ListIndex = .Status
            txObs.Text = .Obs1 & .Obs2

            CRMATR3.CR_SetPessoa(.CodPesResp)

        End With

L1:
        lfLoading = False

        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

        Exit Sub

L2:
        oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Exibição da Tela", 0)
        Resume L1
        Resume

    End Sub

    ''' <summary>
    ''' Rebuilds grdPiramideSeq for sCodPiramide: it rewrites the headers, refreshes the record's
    ''' header fields, then lists each oPiramDet entry with its number and nature name. When
    ''' sCodPiramide is empty, or the record is not found, only the header row is left.
    ''' </summary>
    Private Sub sMostraGridSeq()
        On Error GoTo L1

        lfLoading = True

        ' Clear also wipes the header text, which is why row 0 is rewritten just below.
        grdPiramideSeq.Clear()

        grdPiramideSeq.Rows = grdPiramideSeq.Height / 230
        grdPiramideSeq.Row = 0
        grdPiramideSeq.Col = 0
        grdPiramideSeq.set_ColWidth(0, 1000)
        grdPiramideSeq.set_FixedAlignment(0, VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter)
        grdPiramideSeq.Text = "Código"
        grdPiramideSeq.Col = 1
        grdPiramideSeq.set_ColWidth(1, 3700)
        grdPiramideSeq.Text = "Natureza"

        If sCodPiramide = "" Then GoTo L0

        Dim Linha As Short

        With oCadastro
            .CodEmpresa = HSIS.CodEmpresa
            .CodPiramide = sCodPiramide
            .TotalSet = False
            .MontaSet()
            If .Retorno = CR_OK Then

                txCodPiram.Text = sCodPiramide
                txNomePiram.Text = .Nome
                If .NroFilial > 0 Then
                    CR_sSetCbFilial(.NroFilial, cbFilial)
                Else
                    cbFilial.ListIndex = -1
                End If

                txCodLotac.Text = .CodLotacao
                lblLotacao.Caption = oModObj.CR_fGetNomeLotacao(P_EmpLotac, txCodLotac.Text)
                txCodTime.Text = .CodTime
                lblTime.Caption = oModObj.CR_fGetNomeProjetoTime(txCodTime.Text)
            Else
                GoTo L0
            End If
        End With

        With oPiramDet
            .CodEmpresa = HSIS.CodEmpresa
            .CodPiramide = sCodPiramide
            ' TotalSet True here walks every entry of the record, whereas sMostraDados reads a
            ' single entry with TotalSet False.
            .TotalSet = True
            .MontaSet()
            Linha = 1
            Do While .Retorno = CR_OK
                grdPiramideSeq.Row = Linha
                grdPiramideSeq.Col = 0
                grdPiramideSeq.set_ColAlignment(0, VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom)
                grdPiramideSeq.Text = .NroControle
                grdPiramideSeq.Col = 1
                grdPiramideSeq.set_ColAlignment(1, VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom)
                ' CodNatureza is converted to Short before the lookup that returns the name shown
                ' in column 1.
                grdPiramideSeq.Text = fBuscaNomeNatureza(VBLibrary.VB6SpecialMethods.ByVal6(Of Short)(.CodNatureza))
                Linha = Linha + 1
                If Linha > grdPiramideSeq.Rows - 1 Then
                    grdPiramideSeq.Rows = Linha + 1
                End If
                .LeProximo()
                VBLibrary.VB6Methods.DoEvents6()
            Loop
        End With

L0:
        lfLoading = False

        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

        Exit Sub

L1:
        oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Exibição da Tela", 0)
        Resume L0

    End Sub

    ''' <summary>
    ''' Clears only the record header fields (code, name, branch, lotação and time). The entry
    ''' fields are cleared by sLimpaTela2.
    ''' </summary>
    Private Sub sLimpaTela()
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        On Error GoTo L1

        lfLoading = True


        txCodPiram.Text = ""
        txNomePiram.Text = ""
        cbFilial.ListIndex = -1
        txCodLotac.Text = ""
        lblLotacao.Caption = ""
        txCodTime.Text = ""
        lblTime.Caption = ""

L0:
        lfLoading = False

        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

        Exit Sub

L1:
        oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Exibição da Tela", 0)
        Resume L0
    End Sub

    ''' <summary>
    ''' Resets every entry and action field. Combos go to their first item (ListIndex 0) rather than
    ''' to none, the three person pickers are reset, the attachment list is emptied, and tab 2 is
    ''' disabled until grdPiramideSeq_Click enables it again.
    ''' </summary>
    Private Sub sLimpaTela2()

        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        On Error GoTo L1

        lfLoading = True

        txNroControle.Text = ""
        txNroControle1.Text = ""
        mskData.Text = ""
        mskHora.Text = ""
        mskPrazo.Text = ""
        mskExecucao.Text = ""
        cbClassificacao.ListIndex = 0
        cbLocal.ListIndex = 0
        cbNatureza.ListIndex = 0
        cbNatureza1.ListIndex = 0
        cbPrioridade.ListIndex = 0
        cbStatus.ListIndex = 0
        cbTurno.ListIndex = 0
        txAcao.Text = ""
        txDescricao.Text = ""
        txDescricao1.Text = ""
        txRecomendacao.Text = ""
        txObs.Text = ""
        CRMATR1.CR_Reset()
        CRMATR2.CR_Reset()
        CRMATR3.CR_Reset()
        txTimeEmitente.Text = ""
        lblTimeEmitente.Caption = ""
        lstReuAnexos.Clear()
        SSTab2.set_TabEnabled(2, False)


L0:
        lfLoading = False

        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

        Exit Sub

L1:
        oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "sLimpaTela2", 0)
        Resume L0

    End Sub

    ''' <summary>
    ''' Clears the auxiliary edit fields that grdCadAux_Click fills from a selected row.
    ''' </summary>
    Private Sub sLimpaTelaCadAux()

        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        On Error GoTo L1

        lfLoading = True

        txtCodDescAux.Text = ""
        txtDescAux.Text = ""
        chkHabilitado.Value = VBLibrary.VBRUN.CheckBoxConstants.vbUnchecked

L0:
        lfLoading = False

        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

        Exit Sub

L1:
        oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Exibição da Tela", 0)
        Resume L0

    End Sub

    ''' <summary>
    ''' Sets up grdCadAux with three columns and writes their titles into header row 0. The Rows = 1
    ''' reset in sMostraGridgrdCadAux keeps this row.
    ''' </summary>
    Private Sub pMontagrdCadAux()
        With grdCadAux
            .Cols = 3
            .Rows = .Height / 230

            .Row = 0
            .Col = 0
            .set_ColWidth(0, 1500)
            .set_FixedAlignment(0, VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter)
            .Text = "Cód.Desc."
            .Col = 1
            .set_ColWidth(1, 7500)
            .set_FixedAlignment(1, VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter)
            .Text = "Descrição"
            .Col = 2
            .set_ColWidth(2, 1500)
            .set_FixedAlignment(2, VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter)
            .Text = "Habilitado"
        End With
    End Sub

    ''' <summary>
    ''' Copies the clicked auxiliary row into the edit fields. The buttons are enabled first, so a
    ''' click on header row 0 leaves them enabled, while a click on a row with no code clears the
    ''' fields and disables both buttons.
    ''' </summary>
    Private Sub grdCadAux_Click() Handles grdCadAux.Click
        On Error GoTo L1

        cmdAdicionarAux.Enabled = True
        cmdRemoverAux.Enabled = True

        With grdCadAux
            If .Row > 0 Then
                If .get_TextMatrix(.Row, 0) <> "" Then
                    txtCodDescAux.Text = .get_TextMatrix(.Row, 0)
                    txtDescAux.Text = .get_TextMatrix(.Row, 1)
                    ' The checkbox is unchecked when the row reads "Habilitado", the label
                    ' sMostraGridgrdCadAux writes for a flag of 0, and checked for any other
                    ' label.
                    chkHabilitado.Value = If(.get_TextMatrix(.Row, 2) = "Habilitado", VBLibrary.VBRUN.CheckBoxConstants.vbUnchecked, VBLibrary.VBRUN.CheckBoxConstants.vbChecked)
                    CR_77SelecionaLinhaGrid(grdCadAux, VBLibrary.VB6SpecialMethods.ByVal6(Of Integer)(.Row), True)
                Else
                    .Col = 0
                    sLimpaTelaCadAux()
                    cmdAdicionarAux.Enabled = False
                    cmdRemoverAux.Enabled = False
                End If

            End If
        End With

L0:
        Exit Sub
L1:
        Resume L0
    End Sub

    ''' <summary>
    ''' A row with a code enters edit mode 2 and loads that record's entries. An empty row sets mode
    ''' 0, clears the header and rebuilds grdPiramideSeq with an empty key, which leaves only its
    ''' headers, then disables SSTab2. Any error is ignored through Resume L0.
    ''' </summary>
    Private Sub grdPiramide_Click() Handles grdPiramide.Click

        On Error GoTo L1

        With grdPiramide
            If .get_TextMatrix(.Row, 0) <> "" Then
                .Col = 0
                liModoEdicao = 2
                ' sCodPiramide must be set before sMostraGridSeq, because that method reads it as
                ' the key.
                sCodPiramide = .Text
                sMostraGridSeq()
                SSTab2.Enabled = True
                SSTab2.Tab = 0
                CRTBAR1.CR_SetBarra("1012101")
                ' The row-selection call runs only when the clicked cell's font is not bold.
                If .CellFontBold = False Then
                    CR_77SelecionaLinhaGrid(grdPiramide, VBLibrary.VB6SpecialMethods.ByVal6(Of Integer)(.Row), True)
                End If
            Else
                .Col = 0
                sCodPiramide = ""
                liModoEdicao = 0
                sLimpaTela()
                sMostraGridSeq()
                SSTab2.Enabled = False
                CR_77SelecionaLinhaGrid(grdPiramide, VBLibrary.VB6SpecialMethods.ByVal6(Of Integer)(.Row), True)
                CRTBAR1.CR_SetBarra("1022202")
                Exit Sub
            End If
        End With

L0:
        Exit Sub
L1:
        Resume L0
    End Sub

    ''' <summary>
    ''' Loads the clicked entry and its attachments and enables tab 2. A click on an empty row
    ''' clears both field groups and disables the tabs instead.
    ''' </summary>
    Private Sub grdPiramideSeq_Click() Handles grdPiramideSeq.Click

        On Error GoTo L1

        With grdPiramideSeq
            If .get_TextMatrix(.Row, 0) <> "" Then

                ' The number goes into both boxes before sMostraDados runs, because sMostraDados
                ' takes its key from txNroControle.
                txNroControle.Text = .get_TextMatrix(.Row, 0)
                txNroControle1.Text = .get_TextMatrix(.Row, 0)
                sMostraDados()
                pCarregaLstAnexo()
                SSTab2.Enabled = True
                SSTab2.set_TabEnabled(2, True)
                SSTab2.Tab = 0
                CRMATR1.SetFocus()

                If .CellFontBold = False Then
                    CR_77SelecionaLinhaGrid(grdPiramideSeq, VBLibrary.VB6SpecialMethods.ByVal6(Of Integer)(.Row), True)
                End If
            Else
                .Col = 0
                sLimpaTela()
                sLimpaTela2()
                SSTab2.Enabled = False
                SSTab2.set_TabEnabled(2, False)
                CRTBAR1.CR_SetBarra("1022202")
                CR_77SelecionaLinhaGrid(grdPiramideSeq, VBLibrary.VB6SpecialMethods.ByVal6(Of Integer)(.Row), True)
                Exit Sub
            End If
        End With

L0:
        Exit Sub
L1:
        Resume L0
    End Sub

    ''' <summary>
    ''' Shows the stored file of the selected attachment in picBoxReunioes. The file is found by the
    ''' attachment's sequence number, the company, txCodPiram and txNroControle. An empty list or no
    ''' matching row leaves the picture unchanged, and errors are ignored.
    ''' </summary>
    Private Sub lstReuAnexos_Click() Handles lstReuAnexos.Click
        Dim lsStr As String = ""
        Dim lrReg As ADODB.Recordset
        Dim bAux As Object = Nothing

        On Error GoTo L1

        If lstReuAnexos.ListCount <= 0 Then Exit Sub


        lsStr = ""
        lsStr = lsStr & " SELECT ARQ.arquivo FROM sau_piram_anexo ANEXO "
        lsStr = lsStr & " INNER JOIN SAU_piram_ARQUIVO ARQ ON ARQ.ChavePrincipal = ANEXO.ChavePrincipal"
        ' Val reads the leading digits of the first two characters of the list text, so "12 foto"
        ' gives 12 and "7 - x" gives 7.
        lsStr = lsStr & " WHERE ANEXO.sequencial = " & Val(Strings.Left(lstReuAnexos.Text, 2))
        ' Single quotes are doubled before the string values are placed inside the quoted SQL
        ' literals.
        lsStr = lsStr & " AND ANEXO.CodEmpresa = '" & Replace(HSIS.CodEmpresa, "'", "''") & "'"
        lsStr = lsStr & " AND ANEXO.CodPiram = '" & Replace(txCodPiram.Text, "'", "''") & "'"
        lsStr = lsStr & " AND ANEXO.NroControle = " & Val(txNroControle.Text)

        lrReg = HSIS.BDConexao.Execute(lsStr, , ADODB.CommandTypeEnum.adCmdText)

        If lrReg.EOF Then
            lrReg.Close()
            Exit Sub
        Else
            ' Only the first field of the first row is used. The value is read into bAux before
            ' the recordset is closed.
            bAux = lrReg.Fields(0).Value
            lrReg.Close()

            Dim imgaux As Byte() = VBLibrary.VB6Support.CloneArray6(bAux)

            picBoxReunioes.Image = setaImagePictureBox(bAux)

        End If

L0:
        Exit Sub
L1:

        Resume L0

    End Sub

    ''' <summary>
    ''' Typing in any of the four masked fields switches the toolbar to its edit state. While
    ''' lfLoading is True, as during loading and clearing, the change is ignored.
    ''' </summary>
    Private Sub mskData_Change() Handles mskData.Change
        If Not lfLoading Then
            CRTBAR1.CR_SetBarra("2021102")
        End If
    End Sub

    Private Sub mskExecucao_Change() Handles mskExecucao.Change
        If Not lfLoading Then
            CRTBAR1.CR_SetBarra("2021102")
        End If
    End Sub

    Private Sub mskHora_Change() Handles mskHora.Change
        If Not lfLoading Then
            CRTBAR1.CR_SetBarra("2021102")
        End If
    End Sub

    Private Sub mskPrazo_Change() Handles mskPrazo.Change
        If Not lfLoading Then
            CRTBAR1.CR_SetBarra("2021102")
        End If
    End Sub

    Private Sub opTipo_Click(ByRef Index As Short)
        sListaAux()
    End Sub

    ''' <summary>
    ''' Handles the picklist result: Indice 0 sets the lotação code and name, and Indice 1 sets the
    ''' time code and name. When Status is False the matching pair is cleared instead. Any other
    ''' Indice only resets the mouse pointer.
    ''' </summary>
    Private Sub PL1_Change(Indice As Short, Status As Boolean) Handles PL1.Change
        If Not Status Then
            Select Case Indice
                Case 0
                    txCodLotac.Text = ""
                    lblLotacao.Caption = ""
                Case 1
                    txCodTime.Text = ""
                    lblTime.Caption = ""
            End Select
            MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
            Exit Sub
        End If
        Select Case Indice
            Case 0
                txCodLotac.Text = PL1.Retorno1
                lblLotacao.Caption = PL1.Retorno2
            Case 1
                txCodTime.Text = PL1.Retorno1
                lblTime.Caption = PL1.Retorno2
        End Select
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
    End Sub

    ''' <summary>
    ''' Passes picklist errors to oErr.CR_TrataErros with the caption "Picklist" and resets the
    ''' pointer, in case it was left busy.
    ''' </summary>
    Private Sub PL1_TrapError(Tipo As Short, CodErro As Integer, Descricao As String, OndeOcorreu As String) Handles PL1.TrapError
        oErr.CR_TrataErros(CodErro, Descricao, 16, "Picklist")
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
    End Sub


End Class
