' Shows a person's exam records in a nine-column grid and lets the user add, edit or delete them
' from a toolbar. Form_Load connects oSauExames to the database and fills the grid through
' sMostraGrid. Later reloads happen when the modal edit form leaves a nonzero
' O_SAU.O_spxCodRetorno, or when a delete returns 0. The selected row's date (column 0) and type
' (column 2) are copied into O_SAU fields, which pass the selection to the edit form and form the
' delete key. Toolbar button states are switched by number as a row is selected, cancelled or
' deleted.
Imports VB = Microsoft.VisualBasic
Imports VBLibrary

Partial Friend Class f76PPPExames


    ''' <summary>
    ''' Data object used for both listing and deleting; its key properties are reassigned before
    ''' each call, and BD and TipoBanco must be set in Form_Load before MontaSet or Exclui run.
    ''' </summary>
    Dim oSauExames As New oSauPPPExames

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        MyBase.ObjectIsInitializing = True
        InitializeComponent()
        MyBase.ObjectIsInitializing = False
    End Sub

    '=================================
    Private Sub sMontaCabec()
        '=================================

        grCot.Row = 0 : grCot.Col = 0 : grCot.Text = "Data"
        ' Row 0 is the fixed header; this column order must match what sMostraGrid writes and the
        ' indexes 0 and 2 that are read back as date and type.
        grCot.Col = 1 : grCot.Text = "Tipo"
        grCot.Col = 2 : grCot.Text = "Natureza"
        grCot.Col = 3 : grCot.Text = "Ref./Seq."
        grCot.Col = 4 : grCot.Text = "Nor./Alt."
        grCot.Col = 5 : grCot.Text = "Est./Agrav."
        grCot.Col = 6 : grCot.Text = "Ocupacional"
        grCot.Col = 7 : grCot.Text = "Análise"
        grCot.Col = 8 : grCot.Text = "Material Biológico"

    End Sub

    '=================================================================================
    Private Sub CRTBAR1_Clicado(ByVal Button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        '=================================================================================
        On Error GoTo L6

        ' Any error in these branches jumps to L6, which shows it and resumes at L5 so the default
        ' cursor is restored.
        Select Case Button.Key
            Case "SAI"
                VB6Methods.Unload6(Me)
                Exit Sub
            Case "INCLUI"
                ' Mode 1 opens the editor for a new record; this branch sets no date or type.
                O_SAU.O_spxModoOperacao = 1
                MousePointer = VBRUN.MousePointerConstants.vbHourglass
                ' Modal show: code waits here until the editor closes, then a zero
                ' O_SAU.O_spxCodRetorno skips straight to L5 without reloading.
                f76PPPExamesEdita.Show(1, Nothing)
                VB6Methods.DoEvents6()
                Me.Refresh()
                If O_SAU.O_spxCodRetorno = 0 Then GoTo L5
                sMostraGrid()
            Case "EDITA"
                MousePointer = VBRUN.MousePointerConstants.vbHourglass
                ' Reads the grid's current row, which grCot_Click selected.
                grCot.Col = 0
                O_SAU.O_spxDataExame = grCot.Text
                grCot.Col = 2
                O_SAU.O_spxTipoExame = grCot.Text
                O_SAU.O_spxModoOperacao = 0
                f76PPPExamesEdita.Show(1, Nothing)
                VB6Methods.DoEvents6()
                If O_SAU.O_spxCodRetorno = 0 Then
                Else
                    sMostraGrid()
                End If

                ' Button 7 is clicked programmatically whether or not data changed, as grCot_Click
                ' also does for a blank row.
                CRTBAR1.CR_ClicaBotao(7)
            Case "EXCLUI"
                ' Button states change before the confirmation, so they stay changed even if the
                ' user answers No.
                CRTBAR1.CR_SetBotao(5, 2)
                CRTBAR1.CR_SetBotao(4, 2)
                CRTBAR1.CR_SetBotao(7, 2)
                CRTBAR1.CR_SetBotao(3, 1)
                If oErr.CR_Msg(12, 292, "Exclusão") = vbYes Then
                    MousePointer = VBRUN.MousePointerConstants.vbDefault
                    grCot.Col = 0
                    O_SAU.O_spxDataExame = grCot.Text
                    grCot.Col = 2
                    O_SAU.O_spxTipoExame = grCot.Text
                    ' The delete key combines company, person, branch, initial date, exam date and
                    ' exam type; only a Retorno of 0 writes the audit entry and reloads, so a
                    ' failed delete leaves the grid as it was.
                    With oSauExames
                        .CodEmpresa = HSIS.CodEmpresa
                        .CodPessoa = O_SAU.O_sppCodPessoa
                        .NroFilial = O_SAU.O_sppNroFilial
                        .DataInicial = O_SAU.O_sppDataInicial
                        .DataExame = O_SAU.O_spxDataExame
                        .TipoExame = O_SAU.O_spxTipoExame
                        .Exclui()
                        If .Retorno = 0 Then
                            oAudit.CR_Registra("PPP/Exames/Exclui/Matr.: " & CStr(O_SAU.O_sppMatricula))
                            sMostraGrid() 'Atualiza Grid
                        End If
                    End With
                    MousePointer = VBRUN.MousePointerConstants.vbDefault
                End If
            Case "CANCELA"
                ' Same states as the delete branch, the reverse of what grCot_Click sets for a
                ' selected row.
                CRTBAR1.CR_SetBotao(5, 2)
                CRTBAR1.CR_SetBotao(7, 2)
                CRTBAR1.CR_SetBotao(4, 2)
                CRTBAR1.CR_SetBotao(3, 1)
        End Select
L5:

        MousePointer = VBRUN.MousePointerConstants.vbDefault

        Exit Sub
L6:
        oErr.CR_ExibeErros(VB.Err.Number, VB.Err.Description, 16, "Operação", 0)
        ' Resume L5 clears the error and still restores the cursor.
        Resume L5
    End Sub

    '==========================================
    Private Sub Form_Load() Handles MyBase.Load
        '==========================================

        setaHelpContextID(Me)
        CR_s76CenterForm(Me)

        Call CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
        CRTBAR1.CR_SetBarra("1222200")

        With stBar
            .Panels.Item(1).Text = CStr(O_SAU.O_sppMatricula)
            .Panels.Item(2).Text = O_SAU.O_sppNomeColaborador

        End With


        With oSauExames
            ' Must be set before sMostraGrid below queries through this object.
            .BD = HSIS.BDConexao
            .TipoBanco = HSIS.BDClasse
        End With


        grCot.Cols = 9
        ' Starts with as many rows as fit the control height at 230 twips each, e.g. a height of
        ' 2300 gives 10 rows; sMostraGrid adds rows when there is more data.
        grCot.Rows = grCot.Height / 230
        grCot.set_FixedAlignment(0, VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter)
        grCot.set_FixedAlignment(1, VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter)
        grCot.set_FixedAlignment(2, VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter)
        grCot.set_FixedAlignment(3, VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter)
        grCot.set_FixedAlignment(4, VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter)
        grCot.set_FixedAlignment(5, VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter)
        grCot.set_FixedAlignment(6, VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter)
        grCot.set_FixedAlignment(7, VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter)
        grCot.set_FixedAlignment(8, VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter)

        ' Widths are in twips; columns 2, 7 and 8 are wide because they hold free text.
        grCot.set_ColWidth(0, 1250)
        grCot.set_ColWidth(1, 1500)
        grCot.set_ColWidth(2, 4000)
        grCot.set_ColWidth(3, 1125)
        grCot.set_ColWidth(4, 1125)
        grCot.set_ColWidth(5, 1125)
        grCot.set_ColWidth(6, 1125)
        grCot.set_ColWidth(7, 3000)
        grCot.set_ColWidth(8, 3000)

        ' The header is written only after Cols is set to 9, so columns 1 to 8 exist.
        sMontaCabec()
        sMostraGrid()

    End Sub

    Private Sub Form_Paint() Handles MyBase.Paint

    End Sub

    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        On Error Resume Next

        ' Errors are ignored here so the unload goes on.
        MousePointer = VBRUN.MousePointerConstants.vbHourglass
        MousePointer = VBRUN.MousePointerConstants.vbDefault

    End Sub

    Private Sub grCot_Click() Handles grCot.Click

        grCot.Col = 0
        ' An empty date cell marks a blank row below the data, so no record is selected and the
        ' O_SAU fields are left untouched.
        If Trim(grCot.Text) = "" Then
            CRTBAR1.CR_ClicaBotao(7)
            Exit Sub
        End If
        grCot.Col = 0
        O_SAU.O_spxDataExame = grCot.Text
        grCot.Col = 2
        O_SAU.O_spxTipoExame = grCot.Text

        ' A real row sets buttons 5, 7 and 4 to state 1 and button 3 to state 2.
        CRTBAR1.CR_SetBotao(5, 1)
        CRTBAR1.CR_SetBotao(7, 1)
        CRTBAR1.CR_SetBotao(4, 1)
        CRTBAR1.CR_SetBotao(3, 2)
        grCot.Col = 0
        ' Selecting from column 0 to the last column highlights the whole row.
        grCot.ColSel = grCot.Cols - 1
    End Sub

    Private Sub grCot_DblClick() Handles grCot.DblClick

        grCot.Col = 0
        ' Blank rows return before the error handler is armed.
        If Trim(grCot.Text) = "" Then Exit Sub
        On Error GoTo L0
        MousePointer = VBRUN.MousePointerConstants.vbHourglass
        grCot.Col = 0
        O_SAU.O_spxDataExame = grCot.Text
        grCot.Col = 2
        O_SAU.O_spxTipoExame = grCot.Text
        O_SAU.O_spxModoOperacao = 0
        ' Opens the editor in mode 0 for the double-clicked row, the same path as the EDITA
        ' button.
        f76PPPExamesEdita.Show(1, Nothing)
        VB6Methods.DoEvents6()
        If O_SAU.O_spxCodRetorno = 0 Then
        Else
            sMostraGrid() 'Atualiza Grid
        End If

        CRTBAR1.CR_ClicaBotao(7)

L5:
        MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub

L0:
        ' The value returned by CR_TrataErros picks the recovery: 4 retries the failing statement,
        ' 5 skips it, and any other value abandons the edit and restores the cursor.
        Select Case oErr.CR_TrataErros(VB.Err.Number, ErrorToString, 0, "Atualização")
            Case 4
                Resume
            Case 5
                Resume Next
        End Select
        GoTo L5

    End Sub

    '==============================
    Private Sub sMostraGrid()
        '==============================
        On Error GoTo L0
        Dim ind As Short


        MousePointer = VBRUN.MousePointerConstants.vbHourglass
        ' Clears old rows first, so a shorter result leaves no stale lines.
        Call CR_sLimpaGrid(grCot)
        With oSauExames
            .CodEmpresa = HSIS.CodEmpresa
            .CodPessoa = O_SAU.O_sppCodPessoa
            ' Only company and person are set as filters here, while the delete also uses branch
            ' and initial date.
            .TotalSet = True
            .MontaSet()

            ' A nonzero Retorno right after MontaSet leaves the grid cleared.
            If .Retorno <> 0 Then
                MousePointer = VBRUN.MousePointerConstants.vbDefault
                Exit Sub
            End If

            ' Row 0 is the header, so data starts at row 1; each LeProximo moves to the next
            ' record and sets Retorno, ending the loop when it becomes nonzero.
            ind = 1
            Do While .Retorno = 0
                grCot.Row = ind
                grCot.Col = 0
                grCot.CellAlignment = MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
                ' This text is later copied back into O_SAU.O_spxDataExame, so the dd/mm/yyyy
                ' format goes with it.
                grCot.Text = VB6Methods.Format6(.DataExame, "dd/mm/yyyy", 0, 0)

                grCot.Col = 1
                grCot.CellAlignment = MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
                grCot.Text = O_SAU.T_fTipoExameOcup(.TipoExameOcup)

                grCot.Col = 2
                grCot.CellAlignment = MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
                grCot.Text = .TipoExame

                grCot.Col = 3
                grCot.CellAlignment = MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
                ' Codes 1 and 2 get labels; any other value shows NA here but a blank in the next
                ' three columns.
                If .ExameRefSeq = 1 Then
                    grCot.Text = "Ref"
                ElseIf .ExameRefSeq = 2 Then
                    grCot.Text = "Seq"
                Else
                    grCot.Text = "NA"
                End If

                grCot.Col = 4
                grCot.CellAlignment = MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
                If .ResNorAlt = 1 Then
                    grCot.Text = "Nor"
                ElseIf .ResNorAlt = 2 Then
                    grCot.Text = "Alt"
                Else
                    grCot.Text = ""
                End If

                grCot.Col = 5
                grCot.CellAlignment = MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
                If .ResEstAgr = 1 Then
                    grCot.Text = "Est"
                ElseIf .ResEstAgr = 2 Then
                    grCot.Text = "Agrav"
                Else
                    grCot.Text = ""
                End If

                grCot.Col = 6
                grCot.CellAlignment = MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
                If .ResOcupNaoOcup = 1 Then
                    grCot.Text = "Sim"
                ElseIf .ResOcupNaoOcup = 2 Then
                    grCot.Text = "Não"
                Else
                    grCot.Text = ""
                End If

                grCot.Col = 7
                grCot.CellAlignment = MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
                grCot.Text = .Analise

                grCot.Col = 8
                grCot.CellAlignment = MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
                grCot.Text = .MatBiologico

                ind = ind + 1
                ' Keeps one spare row past the last filled one: with 10 rows, after row 9 is
                ' written ind becomes 10, which exceeds 9, so Rows grows to 11.
                If ind > grCot.Rows - 1 Then
                    grCot.Rows = ind + 1
                End If

                .LeProximo()

            Loop
        End With
        MousePointer = VBRUN.MousePointerConstants.vbDefault

        Exit Sub
L0:
        ' Only result 5 resumes at the next statement; any other value restores the cursor and
        ' leaves the grid partly filled.
        Select Case oErr.CR_TrataErros(VB.Err.Number, ErrorToString, 0, "Exibição da Tela")
            Case 5
                Resume Next
        End Select
        MousePointer = VBRUN.MousePointerConstants.vbDefault
    End Sub
End Class
