' Lists the records that oSauCargos returns for the current person in a three-column grid (date,
' code, denomination), and shows a description joined from five oSauDescr fields for a row. The
' selected row travels through the shared O_sfp* variables. The insert and edit actions set
' O_sfpModoOperacao and open f76PPPCargosEdita modally, then reload the grid only when that form
' leaves a nonzero O_sfpCodRetorno. Delete asks for confirmation, calls oSauCargos.Exclui with the
' full key and records an audit entry when it succeeds. Form_Load must give both data objects
' their connection before sMostraGrid first runs.
Partial Friend Class f76PPPCargos
    Inherits VBLibrary.VB6Form

    ''' <summary>
    ''' Used by sMostraGrid to walk the list and by the delete branch, and each caller sets the key
    ''' properties it needs before calling.
    ''' </summary>
    Dim oSauCargos As New oSauPPPCargos
    Dim oSauDescr As New oSauPPPDescr
    Private Sub sMontaCabec()
        ' Row 0 holds the headers, which is why sMostraGrid starts filling data at row 1.
        grCot.Row = 0
        grCot.Col = 0
        grCot.Text = "Data"
        grCot.Col = 1
        grCot.Text = "Código"
        grCot.Col = 2
        grCot.Text = "Denominação"
    End Sub
    Private Sub CRTBAR1_Clicado(ByVal Button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        ' Any error jumps to L6, which shows the message and resumes at L5 to restore the default
        ' pointer.
        On Error GoTo L6

        Select Case Button.Key
            Case "SAI"
                VBLibrary.VB6Methods.Unload6(Me)
                Exit Sub
            Case "INCLUI"
                ' Mode 1 here and 0 in the edit paths tell f76PPPCargosEdita which operation to
                ' run; Show(1) is modal, so the following lines run only after it closes.
                O_sfpModoOperacao = 1
                Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
                f76PPPCargosEdita.Show(1)
                Call VBLibrary.VB6Methods.DoEvents6()
                Me.Refresh()
                If O_sfpCodRetorno <> 0 Then
                    Call sMostraGrid()
                End If
            Case "EDITA"
                ' A blank date cell means an empty row, so edit falls back to the insert button.
                grCot.Col = 0
                If Trim(grCot.Text) = "" Then
                    Call CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.tbInclui)
                    Exit Sub
                End If
                Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
                grCot.Col = 0
                ' The row's date and code are the values the edit form receives to identify the
                ' record.
                O_sfpDataCargo = grCot.Text
                grCot.Col = 1
                O_sfpCodCargo = grCot.Text
                O_sfpModoOperacao = 0
                f76PPPCargosEdita.Show(1)
                Call VBLibrary.VB6Methods.DoEvents6()
                If O_sfpCodRetorno <> 0 Then
                    Call sMostraGrid()
                End If
                Call CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.tbInclui)
            Case "EXCLUI"
                ' These toolbar states are set before the confirmation, so they stay even when the
                ' user declines.
                Call CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.tbExclui, CRToolBar80.crEnumTBBotaoStatus.tbDesabilitado)
                Call CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.tbEdita, CRToolBar80.crEnumTBBotaoStatus.tbDesabilitado)
                Call CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.tbInclui, CRToolBar80.crEnumTBBotaoStatus.tbDesabilitado)
                Call CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.tbSalva, CRToolBar80.crEnumTBBotaoStatus.tbHabilitado)
                ' Deletion continues only when the confirmation call returns 6; any other answer
                ' leaves the Select.
                If (oErr.CR_Msg(12, 292, "Exclusão") <> 6) Then
                    Exit Select
                End If

                Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
                grCot.Col = 0
                O_sfpDataCargo = grCot.Text
                grCot.Col = 1
                O_sfpCodCargo = grCot.Text
                ' Delete uses the full key (company, person, branch, initial date, record date and
                ' code), while the list query in sMostraGrid sets only company and person.
                With oSauCargos
                    .CodEmpresa = HSIS.CodEmpresa
                    .CodPessoa = O_sppCodPessoa
                    .NroFilial = O_sppNroFilial
                    .DataInicial = O_sppDataInicial
                    .DataCargo = O_sfpDataCargo
                    .CodCargo = O_sfpCodCargo
                    Call .Exclui()
                    ' A Retorno of 0 means success, and only then is the audit entry with the
                    ' registration number written and the grid rebuilt.
                    If .Retorno = 0 Then
                        Call oAudit.CR_Registra("PPP/Cargos/Exclui/Matr.: " & CStr(O_sppMatricula))
                        Call sMostraGrid()
                    End If
                End With
                Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
            Case "CANCELA"
                ' Cancel only resets the toolbar, to the same states delete sets before it asks.
                Call CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.tbExclui, CRToolBar80.crEnumTBBotaoStatus.tbDesabilitado)
                Call CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.tbInclui, CRToolBar80.crEnumTBBotaoStatus.tbDesabilitado)
                Call CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.tbEdita, CRToolBar80.crEnumTBBotaoStatus.tbDesabilitado)
                Call CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.tbSalva, CRToolBar80.crEnumTBBotaoStatus.tbHabilitado)

        End Select
L5:
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub
L6:
        Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
        Resume L5
    End Sub
    Private Sub Form_Load() Handles MyBase.Load
        'LOAD DOS PARÂMETROS
        Call setaHelpContextID(Me)
        Call CR_s76CenterForm(Me)
        Call CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
        Call CRTBAR1.CR_SetBarra("1222200")

        With stBar
            .Panels(1).Text = CStr(O_sppMatricula)
            .Panels(2).Text = O_sppNomeColaborador
        End With

        ' Both objects need a connection and database class before any MontaSet, and these are set
        ' here before sMostraGrid runs.
        With oSauCargos
            .BD = HSIS.BDConexao
            .TipoBanco = HSIS.BDClasse
        End With

        With oSauDescr
            .BD = HSIS.BDConexao
            .TipoBanco = HSIS.BDClasse
        End With

        'Inicializar Grid
        grCot.Cols = 3
        ' The row count fits the visible height; for example, a height of 2300 gives 10 rows (the
        ' header plus 9 blank ones).
        grCot.Rows = CInt(grCot.Height / 230)

        grCot.FixedAlignment(0) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
        grCot.FixedAlignment(1) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
        grCot.FixedAlignment(2) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter

        grCot.ColWidth(0) = 1125
        grCot.ColWidth(1) = 1000
        grCot.ColWidth(2) = 5000

        Call sMontaCabec()
        Call sMostraGrid()

    End Sub
    Private Sub Form_Paint() Handles MyBase.Paint
    End Sub
    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        'Nulifica objetos
        On Error Resume Next
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        ' Drops the reference to the edit form, and any error here is ignored by On Error Resume
        ' Next.
        f76PPPCargosEdita = Nothing
        'Libera o Mouse
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
    End Sub
    Private Sub grCot_Click() Handles grCot.Click
        grCot.Col = 0
        ' Clicking a blank row acts like pressing insert.
        If Trim(grCot.Text) = "" Then
            Call CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.tbInclui)
            Exit Sub
        End If
        grCot.Col = 0
        ' Stores the row's date, code and denomination in the shared variables read by other
        ' forms.
        O_sfpDataCargo = grCot.Text
        grCot.Col = 1
        O_sfpCodCargo = grCot.Text
        grCot.Col = 2
        O_sfpDenomCargo = grCot.Text

        ' Cleared first so a failed lookup leaves the box empty instead of showing the previous
        ' row's text.
        txDescr.Text = ""
        With oSauDescr
            .CodEmpresa = HSIS.CodEmpresa
            .CodPessoa = O_sppCodPessoa
            .NroFilial = O_sppNroFilial
            .DataInicial = O_sppDataInicial
            .DataCargo = O_sfpDataCargo
            .CodCargo = O_sfpCodCargo
            ' TotalSet False is used for this single-record lookup, while the list query in
            ' sMostraGrid uses True.
            .TotalSet = False
            Call .MontaSet()
            If .Retorno = 0 Then
                ' The five parts are joined with no separator.
                txDescr.Text = .DescrAtividade1 & .DescrAtividade2 & .DescrAtividade3
                txDescr.AppendText(.DescrAtividade4 & .DescrAtividade5)
            End If
        End With
        ' With a row selected, delete, insert and edit are enabled and save is disabled.
        Call CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.tbExclui, CRToolBar80.crEnumTBBotaoStatus.tbHabilitado)
        Call CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.tbInclui, CRToolBar80.crEnumTBBotaoStatus.tbHabilitado)
        Call CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.tbEdita, CRToolBar80.crEnumTBBotaoStatus.tbHabilitado)
        Call CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.tbSalva, CRToolBar80.crEnumTBBotaoStatus.tbDesabilitado)

        ' Setting Col to 0 and ColSel to the last column highlights the whole row.
        grCot.Col = 0
        grCot.ColSel = grCot.Cols - 1
    End Sub
    Private Sub grCot_DblClick() Handles grCot.DblClick
        ' Não edita se cabeçalho.
        grCot.Col = 0
        ' The header row or a blank row skips editing, but insert is still clicked below.
        If Trim(grCot.Text) <> "" Then

            On Error GoTo L0

            Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

            grCot.Col = 0
            O_sfpDataCargo = grCot.Text
            grCot.Col = 1
            O_sfpCodCargo = grCot.Text
            O_sfpModoOperacao = 0
            f76PPPCargosEdita.Show(1)
            Call VBLibrary.VB6Methods.DoEvents6()
            If O_sfpCodRetorno <> 0 Then
                Call sMostraGrid()
            End If
        End If

        Call CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.tbInclui)
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub
L0:
        ' A result of 4 retries the failing statement and 5 continues after it; any other result
        ' restores the pointer and leaves.
        Select Case oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Atualização")
            Case 4
                Resume
            Case 5
                Resume Next
        End Select
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
    End Sub
    Private Sub sMostraGrid()

        On Error GoTo L0
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        ' Clears the grid so a reload never leaves stale rows below the new ones.
        Call CRObsoletas.CR_sLimpaGrid(grCot)

        With oSauCargos
            .CodEmpresa = HSIS.CodEmpresa
            .CodPessoa = O_sppCodPessoa
            .TotalSet = True
            Call .MontaSet()
            ' If the first read fails, the grid stays empty.
            If .Retorno <> 0 Then
                Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
                Exit Sub
            End If
            Dim iLinha As Short
            iLinha = 1
            While .Retorno = 0
                grCot.Row = iLinha
                grCot.Col = 0
                grCot.CellAlignment = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
                ' The date is shown as dd/mm/yyyy, and the edit and delete paths read this
                ' formatted text back.
                grCot.Text = VBLibrary.VB6Methods.Format6(.DataCargo, "dd/mm/yyyy", 0, 0)

                grCot.Col = 1
                grCot.CellAlignment = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
                grCot.Text = .CodCargo

                grCot.Col = 2
                grCot.CellAlignment = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
                grCot.Text = .DenomCargo

                ' Each successful lookup overwrites txDescr, so after the loop it shows the text
                ' of the last row whose lookup succeeded.
                With oSauDescr
                    .CodEmpresa = HSIS.CodEmpresa
                    .CodPessoa = O_sppCodPessoa
                    .NroFilial = O_sppNroFilial
                    .DataInicial = O_sppDataInicial
                    ' The keys come from the current oSauCargos record, not from the grid cells.
                    .DataCargo = oSauCargos.DataCargo
                    .CodCargo = oSauCargos.CodCargo
                    .TotalSet = False
                    Call .MontaSet()
                    If .Retorno = 0 Then
                        txDescr.Text = .DescrAtividade1 & .DescrAtividade2 & .DescrAtividade3
                        txDescr.AppendText(.DescrAtividade4 & .DescrAtividade5)
                    End If
                End With

                iLinha = iLinha + 1
                ' Keeps a blank row after the last filled one; with 10 rows (0 to 9), filling row
                ' 9 makes iLinha 10, so Rows becomes 11.
                If iLinha > grCot.Rows - 1 Then grCot.Rows = iLinha + 1

                ' Advances to the next record; the loop ends once Retorno becomes nonzero.
                Call .LeProximo()
            End While
        End With
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub
L0:
        ' Only result 5 resumes at the next statement; otherwise the pointer is restored and the
        ' method exits.
        Select Case oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Exibição da Tela")
            Case 5
                Resume Next
        End Select
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
    End Sub
End Class
