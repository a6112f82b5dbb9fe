' Maintains the SIPAT activities of the CIPA currently selected in O_SAU for the logged-in
' company, using a grid, a small edit frame, a picklist and a toolbar. Form_Load wires the
' business object oCIPASipat and the report manager, builds the grid header and fills the grid
' through sCarregaGrid. Clicking a grid row sets lCodAtividade and sBuscaSIPAT loads that activity
' into the fields. The toolbar handler then includes, saves, deletes, cancels or prints. lfLoading
' is shared by every Change handler so that fields filled by code do not enable Save, and
' lfModoEdicao tells Salva whether the record is new (1) or edited (0).
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports VBLibrary

Partial Friend Class f77CIPA_Sipat
    Private lfCancela As Short
    ''' <summary>
    ''' Set to 1 only by the INCLUI button and back to 0 after a load, a successful save or delete,
    ''' or a cancel. Salva receives it, and the audit text picks "Inclui" or "Edita" from it.
    ''' </summary>
    Private lfModoEdicao As Short
    ''' <summary>
    ''' True while fields are filled by code (Form_Load, sBuscaSIPAT), so the Change handlers leave
    ''' the Save and Cancel buttons alone.
    ''' </summary>
    Private lfLoading As Boolean
    ''' <summary>
    ''' Created in Form_Load with the login connection. It carries key values between calls: the
    ''' delete step sets only company and CIPA, so its CodAtividade is whatever earlier calls left
    ''' on it, and the audit entry logs that value.
    ''' </summary>
    Private oCIPASipat As o77SauCipaSIPAT
    ''' <summary>
    ''' Activity code read from column 0 of the clicked grid row and consumed by sBuscaSIPAT as the
    ''' lookup key.
    ''' </summary>
    Private lCodAtividade As Integer

    ''' <summary>
    ''' Replaced by a fresh instance in Form_Load before the preview dimensions are applied.
    ''' </summary>
    Private Report1 As New CRRelMgr80.CRGerenciadorRelatorios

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

    ''' <summary>
    ''' Follows the same pattern as the field Change handlers: a user change while not loading
    ''' enables Save and Include/Cancel.
    ''' </summary>
    Private Sub cboResponsavel_Click()
        If Not lfLoading Then
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.CRTBSalva, CRToolBar80.crEnumTBBotaoStatus.EnableButton)
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.CRTBIncluiCancela, CRToolBar80.crEnumTBBotaoStatus.EnableButton)
        End If
    End Sub

    ''' <summary>
    ''' Opens the picklist on the activity catalogue of the company, listing only rows whose enabled
    ''' flag is null or 0. The choice comes back through PL1_Change, which also restores the mouse
    ''' pointer set here.
    ''' </summary>
    Private Sub cmdPlist_Click() Handles cmdPlist.Click
        Dim sSql As String = ""
        MousePointer = VBRUN.MousePointerConstants.vbHourglass
        PL1.DBClasse = CR77LibLogin.HSIS.BDClasse
        PL1.DBConexao = CR77LibLogin.HSIS.BDConexao
        PL1.Tipo = 0
        PL1.Titulo = "Atividades da SIPAT"
        PL1.Campo1 = "sasCodATIVIDADE"
        PL1.Campo2 = "sasNOMEATIVIDADE"

        ' PL1.Sql holds the table plus WHERE clause, and the two ORDER BY clauses are kept apart
        ' so the picklist can sort by name or by code. Quotes in the company code are doubled,
        ' e.g. O'X becomes O''X. The filter uses CR77Lib.P_EmpExMed, while the rest of the form
        ' uses HSIS.CodEmpresa.
        sSql = "SAU_CAD_ATIV_SIPAT WHERE sasCodEmpresa='" & VB.Replace(CR77Lib.P_EmpExMed, "'", "''") & "' " & _
                "and (sashabilitado IS NULL OR sashabilitado = 0)"

        PL1.Sql = sSql
        PL1.SqlOrdAlfa = "ORDER BY sasNOMEATIVIDADE ASC"
        PL1.SqlOrdCod = "ORDER BY sasCodATIVIDADE ASC"
        PL1.Ativa()

    End Sub

    '--------------------------------------------------------------------------------------
    ' Procedimento	: sCarregaGrid
    ' Objetivo		: Carrega a grade com as Atividades da SIPAT
    '--------------------------------------------------------------------------------------
    Private Sub sCarregaGrid()
        ' Any runtime error jumps to L1, which reports it and resumes at L0 so the pointer is
        ' restored.
        On Error GoTo L1
        Dim iItem As Short
        Dim dblTotCusto As Double = 0

        ' Dropping to 1 row discards every data row but keeps the header. Going back to 30 shows a
        ' block of blank rows even when few activities exist.
        grid.Rows = 1
        grid.Rows = 30

        With oCIPASipat
            .CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
            .CodCIPA = O_SAU.P_cipCodCIPA
            ' TotalSet = True asks MontaSet for every activity of the CIPA. sBuscaSIPAT uses False
            ' plus a CodAtividade to fetch one record.
            .TotalSet = True
            .MontaSet()
            iItem = 1
            ' Retorno 0 means a current record is available, and LeProximo advances to the next
            ' one. With no activities the loop is skipped and the total shows 0,00.
            Do While .Retorno = 0
                grid.Row = iItem

                grid.Col = 0
                grid.ColAlignment(0) = 3
                grid.Text = .CodAtividade

                grid.Col = 1
                grid.Text = .NomeAtividade

                grid.Col = 2
                grid.Text = .DataRealizacao
                grid.ColAlignment(2) = 3

                grid.Col = 3
                ' The hour is masked and then left-padded to five characters. A value of 930
                ' formats to "9:30" and becomes "09:30", while 1430 gives "14:30" and stays
                ' "14:30" after Right(…, 5).
                grid.Text = VB.Right("0" & VB6Methods.Format6(.HoraRealizacao, "##:##", 0, 0), 5)
                grid.ColAlignment(3) = 3

                grid.Col = 4
                grid.Text = VB6Methods.Format6(.CustoAtividade, "#,##0.00", 0, 0)
                grid.ColAlignment(4) = 7

                ' Summed from the raw numeric cost, not from the formatted text placed in the
                ' cell.
                dblTotCusto = dblTotCusto + .CustoAtividade

                iItem = iItem + 1
                ' Grows the grid one row at a time once the blank rows run out. With 30 rows
                ' (0–29), after the 29th record iItem is 30, so Rows becomes 31.
                If iItem > grid.Rows - 1 Then
                    grid.Rows = iItem + 1
                End If
                .LeProximo()
            Loop

            lblValor.Caption = "Custo total da SIPAT - R$ " & VB6Methods.Format6(dblTotCusto, "#,##0.00", 0, 0)
        End With

L0:
        MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub
L1:
        CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Montagem da Grade")
        Resume L0
    End Sub

    '--------------------------------------------------------------------------------------
    ' Procedimento	: sBuscaSIPAT
    ' Objetivo		: Busca Atividade da SIPAT
    '--------------------------------------------------------------------------------------
    Private Sub sBuscaSIPAT()
        ' Loads a single activity into the edit fields. If MontaSet finds nothing (Retorno not 0),
        ' the fields keep their previous contents and the mode is unchanged.
        On Error GoTo L1
        MousePointer = VBRUN.MousePointerConstants.vbHourglass
        ' Prevents the assignments below from firing the Change handlers that enable Save.
        lfLoading = True

        frMembro.Enabled = True

        With oCIPASipat
            .CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
            .CodCIPA = O_SAU.P_cipCodCIPA
            .CodAtividade = lCodAtividade
            .TotalSet = False
            .MontaSet()

            If .Retorno = 0 Then
                txtAtividade.Text = .NomeAtividade
                ' The Tag keeps the activity code that the SALVA branch converts and sends to the
                ' business object. The Text holds only the display name.
                txtAtividade.Tag = .CodAtividade
                txtDtPrevIni.Text = .DataRealizacao
                txtHrPrevIni.Text = .HoraRealizacao
                txtLocal.Text = .Local2
                txtCusto.Text = VB6Methods.Format6(.CustoAtividade, "#,##0.00", 0, 0)

                ' A loaded record is an edit, so a later save passes 0 to Salva.
                lfModoEdicao = 0
            End If

        End With

L0:
        ' Reached both on success and through the error path, so lfLoading is always cleared.
        lfLoading = False
        MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub
L1:
        CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Busca Dados")
        Resume L0
    End Sub

    ''' <summary>
    ''' Forwards registration-selection errors to the shared error display, with message style 16.
    ''' </summary>
    Private Sub CRMATR1_Erro(ByVal CodErro As Integer, ByVal Descricao As String, ByVal Onde As String, ByVal Tipo As Short)
        CR77Lib.oErr.CR_ExibeErros(CodErro, Descricao, 16, "Seleção de Matrícula", Tipo)
    End Sub

    ''' <summary>
    ''' Dispatches on the toolbar button key. SAI exits directly. Every other branch falls through
    ''' to L6, which resets the hourglass set inside the branches.
    ''' </summary>
    Private Sub CRTBAR1_Clicado(ByVal Button As VB6Button) Handles CRTBAR1.Clicado
        On Error GoTo L7

        Select Case Button.Key
            Case "SAI"
                VB6Methods.Unload6(Me)
                Exit Sub

            Case "INCLUI"

                ' Inclusion needs the insert privilege on CIPA registration. Without it the click
                ' is silently ignored.
                If Not (CR77Lib.CR_f76ChecaUsrPriv(O_SAU.O_Priv.CadCipas, CRSegMgr80.crEnumPrivilegios.crPrivInclui, 0)) Then
                    Exit Sub
                End If

                ' Simulates a click on the Include/Cancel button before switching to insert mode
                ' and disabling Delete.
                CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.CRTBIncluiCancela)
                lfModoEdicao = 1
                CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.CRTBExclui, CRToolBar80.crEnumTBBotaoStatus.DisableButton)

                frMembro.Enabled = True

            Case "SALVA"

                ' Both new and edited records are checked against the insert privilege, not a
                ' separate edit privilege.
                If Not (CR77Lib.CR_f76ChecaUsrPriv(O_SAU.O_Priv.CadCipas, CRSegMgr80.crEnumPrivilegios.crPrivInclui, 0)) Then
                    Exit Sub
                End If

                ' Validations run in order, and the first failure shows a message, moves focus to
                ' the offending field and stops the save.
                If txtAtividade.Text = "" Then
                    VB6Methods.MsgBox6("Informe a Atividade CIPA que está sendo cadastrada!", MsgBoxStyle.Information, Nothing)
                    cmdPlist.SetFocus()
                    Exit Sub
                End If

                If Not VB6Methods.IsDate6(txtDtPrevIni.FormattedText) Then
                    VB6Methods.MsgBox6("Informe a Data de previsão de inicio da Atividade!", MsgBoxStyle.Information, Nothing)
                    txtDtPrevIni.SetFocus()
                    Exit Sub
                End If

                If txtHrPrevIni.Text = "" Then
                    VB6Methods.MsgBox6("Informe a Hora de previsão de inicio da Atividade!", MsgBoxStyle.Information, Nothing)
                    txtHrPrevIni.SetFocus()
                    Exit Sub
                End If

                If txtLocal.Text = "" Then
                    VB6Methods.MsgBox6("Informe o Local onde será executada a Atividade!", MsgBoxStyle.Information, Nothing)
                    txtLocal.SetFocus()
                    Exit Sub
                End If

                ' An empty cost becomes 0 so the CDbl conversion below does not raise an error.
                If txtCusto.Text = "" Then
                    txtCusto.Text = 0
                End If

                MousePointer = VBRUN.MousePointerConstants.vbHourglass

                With oCIPASipat
                    .CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
                    .CodCIPA = O_SAU.P_cipCodCIPA
                    ' Uses the code stored in the Tag by the picklist or by sBuscaSIPAT, not the
                    ' displayed name.
                    .CodAtividade = CType(txtAtividade.Tag, Short)
                    .DataRealizacao = txtDtPrevIni.FormattedText
                    .HoraRealizacao = txtHrPrevIni.Text
                    .Local2 = txtLocal.Text
                    .CustoAtividade = CDbl(txtCusto.Text)

                    ' BuscaChave runs before Salva, which receives lfModoEdicao (1 insert, 0
                    ' update).
                    .BuscaChave()
                    .Salva(lfModoEdicao)

                    ' Retorno 0 reloads the grid and resets the toolbar and mode. Values 1 and 2
                    ' produce no message here. Anything above 2 is shown through CR_Msg.
                    If .Retorno = 0 Then
                        CR77Lib.oAudit.CR_Registra("Membros da CIPA/" & If(lfModoEdicao = 1, "Inclui", "Edita") & "/Matr.: ")
                        sCarregaGrid()
                        CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.CRTBIncluiCancela)
                        lfModoEdicao = 0
                    ElseIf .Retorno > 2 Then
                        CR77Lib.oErr.CR_Msg(.Retorno, 16, "Salva")
                    End If

                End With

            Case "EXCLUI"

                If Not (CR77Lib.CR_f76ChecaUsrPriv(O_SAU.O_Priv.CadCipas, CRSegMgr80.crEnumPrivilegios.crPrivExclui, 0)) Then
                    Exit Sub
                End If

                MousePointer = VBRUN.MousePointerConstants.vbHourglass

                ' Only a Yes answer to the confirmation proceeds with deletion.
                If CR77Lib.oErr.CR_Msg(12, 292, "Exclusão") = MsgBoxResult.Yes Then
                    With oCIPASipat
                        .CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
                        .CodCIPA = O_SAU.P_cipCodCIPA
                        .Exclui()
                        If .Retorno = 0 Then
                            CR77Lib.oAudit.CR_Registra("Atividades da CIPA/Exclui/Matr.: " & CStr(.CodAtividade))
                            sCarregaGrid()
                            CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.CRTBIncluiCancela)
                            lfModoEdicao = 0
                        End If
                    End With
                End If

            ' Clears and locks the edit frame, then disables every button except Search, returning
            ' the form to browse state.
            Case "CANCELA"
                'Limpa Tela
                sLimpaTela()

                frMembro.Enabled = False

                CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.CRTBExclui, CRToolBar80.crEnumTBBotaoStatus.DisableButton)
                CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.CRTBSalva, CRToolBar80.crEnumTBBotaoStatus.DisableButton)
                CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.CRTBIncluiCancela, CRToolBar80.crEnumTBBotaoStatus.DisableButton)
                CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.CRTBImprime, CRToolBar80.crEnumTBBotaoStatus.DisableButton)
                CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.CRTBPesquisa, CRToolBar80.crEnumTBBotaoStatus.EnableButton)

                lfModoEdicao = 0

            Case "IMPRIME"
                sImprime()
                VB6Methods.DoEvents6()

        End Select

' Common exit for the normal path and for the L7 error handler.
L6:
        MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub
L7:
        CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
        Resume L6

    End Sub

    ''' <summary>
    ''' The order of steps matters: oCIPASipat must exist before sCarregaGrid uses it, and lfLoading
    ''' stays True until the grid is filled.
    ''' </summary>
    Private Sub Form_Load() Handles MyBase.Load
        CR77Lib.setaHelpContextID(Me)
        CR77LibView.CR_s76CenterForm(Me)

        CRTBAR1.CR_MostraTitulo(CR77LibLogin.HSIS.MostraTituloTBar)
        CRTBAR1.CR_SetBarra("1222201")

        With stBar.Panels
            ' The status bar panels show the code, name, start and end dates of the current CIPA.
            .Item(1).Text = O_SAU.P_cipCodCIPA
            .Item(2).Text = O_SAU.P_cipDenominacao
            .Item(3).Text = O_SAU.P_cipDataInicio
            .Item(4).Text = O_SAU.P_cipDataFim
        End With

        Report1 = New CRRelMgr80.CRGerenciadorRelatorios
        CR77LibRelats.CR_s77SetRPreviewDim(Report1, "CIPA's")

        oCIPASipat = New o77SauCipaSIPAT

        With oCIPASipat
            .BDConexao = CR77LibLogin.HSIS.BDConexao
            .BDClasse = CR77LibLogin.HSIS.BDClasse
        End With

        lfModoEdicao = 0
        lfLoading = True
        lfCancela = 0

        ' Row 0 is the header. Widths are a factor times 60, e.g. column 1 gets 3600 and column 4
        ' gets 1200.
        With grid
            .Cols = 5

            .Row = 0
            .Col = 0
            .ColWidth(0) = 13.67 * 60
            .CellAlignment = MSFlexGridLib.AlignmentSettings.flexAlignCenterTop
            .Text = "Código"

            .Col = 1
            .ColWidth(1) = 60 * 60
            .Text = "Atividade"

            .Col = 2
            .ColWidth(2) = 18.33 * 60
            .CellAlignment = MSFlexGridLib.AlignmentSettings.flexAlignCenterTop
            .Text = "Data"

            .Col = 3
            .ColWidth(3) = 18.33 * 60
            .CellAlignment = MSFlexGridLib.AlignmentSettings.flexAlignCenterTop
            .Text = "Hora"

            .Col = 4
            .ColWidth(4) = 20 * 60
            .CellAlignment = MSFlexGridLib.AlignmentSettings.flexAlignCenterTop
            .Text = "Custo"

        End With

        sCarregaGrid()

        lfLoading = False

    End Sub

    ''' <summary>
    ''' Releases the business object. Errors during unload are ignored.
    ''' </summary>
    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        On Error Resume Next

        oCIPASipat = Nothing
        MousePointer = VBRUN.MousePointerConstants.vbDefault
    End Sub

    ''' <summary>
    ''' Also clears the Tag, so a following save cannot reuse a previously chosen activity code.
    ''' </summary>
    Private Sub sLimpaTela()

        txtAtividade.Text = ""
        txtAtividade.Tag = ""
        txtDtPrevIni.Text = ""
        txtHrPrevIni.Text = ""
        txtLocal.Text = ""
        txtCusto.Text = ""

    End Sub

    ''' <summary>
    ''' An empty code cell (one of the blank padding rows) acts as an Include/Cancel click instead
    ''' of loading a record.
    ''' </summary>
    Private Sub grid_Click() Handles grid.Click

        With grid
            .Col = 0
            If .Text = "" Then
                CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.CRTBIncluiCancela)
                Exit Sub
            End If
            .Col = 0
            lCodAtividade = CInt(.Text)
            sBuscaSIPAT()
        End With

        ' After a row is loaded, Delete, Include/Cancel and Print are enabled and Search is
        ' disabled until Cancel.
        CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.CRTBExclui, CRToolBar80.crEnumTBBotaoStatus.EnableButton)
        CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.CRTBIncluiCancela, CRToolBar80.crEnumTBBotaoStatus.EnableButton)
        CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.CRTBImprime, CRToolBar80.crEnumTBBotaoStatus.EnableButton)
        CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.CRTBPesquisa, CRToolBar80.crEnumTBBotaoStatus.DisableButton)

    End Sub

    ''' <summary>
    ''' Status is True when the user picked an item. Retorno2 is the name shown to the user and
    ''' Retorno1 the code kept in the Tag. The pointer is reset either way.
    ''' </summary>
    Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change
        If Status Then
            txtAtividade.Text = CStr(PL1.Retorno2)
            txtAtividade.Tag = PL1.Retorno1
        End If
        MousePointer = VBRUN.MousePointerConstants.vbDefault
    End Sub

    ''' <summary>
    ''' Picklist failures are reported with style 16, and the pointer set in cmdPlist_Click is
    ''' restored.
    ''' </summary>
    Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError
        CR77Lib.oErr.CR_TrataErros(CodErro, Descricao, 16, "Picklist")
        MousePointer = VBRUN.MousePointerConstants.vbDefault
    End Sub

    Private Sub txObserv_Change()
        If Not lfLoading Then
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.CRTBSalva, CRToolBar80.crEnumTBBotaoStatus.EnableButton)
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.CRTBIncluiCancela, CRToolBar80.crEnumTBBotaoStatus.EnableButton)
        End If
    End Sub

    ''' <summary>
    ''' Any user edit enables Save and Include/Cancel. lfLoading keeps code-driven changes from
    ''' doing the same.
    ''' </summary>
    Private Sub txtAtividade_Change() Handles txtAtividade.Change
        If Not lfLoading Then
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.CRTBSalva, CRToolBar80.crEnumTBBotaoStatus.EnableButton)
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.CRTBIncluiCancela, CRToolBar80.crEnumTBBotaoStatus.EnableButton)
        End If
    End Sub

    Private Sub txtCusto_Change() Handles txtCusto.Change
        If Not lfLoading Then
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.CRTBSalva, CRToolBar80.crEnumTBBotaoStatus.EnableButton)
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.CRTBIncluiCancela, CRToolBar80.crEnumTBBotaoStatus.EnableButton)
        End If
    End Sub

    ''' <summary>
    ''' Reformats the typed cost with thousands separators and two decimals, e.g. 1234.5. The text
    ''' is parsed back with CDbl on save.
    ''' </summary>
    Private Sub txtCusto_LostFocus() Handles txtCusto.LostFocus
        txtCusto.Text = VB6Methods.Format6(txtCusto.Text, "#,##0.00", 0, 0)
    End Sub

    Private Sub txtDtConc_Change()
        If Not lfLoading Then
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.CRTBSalva, CRToolBar80.crEnumTBBotaoStatus.EnableButton)
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.CRTBIncluiCancela, CRToolBar80.crEnumTBBotaoStatus.EnableButton)
        End If
    End Sub

    Private Sub txtDtPrevIni_Change() Handles txtDtPrevIni.Change
        If Not lfLoading Then
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.CRTBSalva, CRToolBar80.crEnumTBBotaoStatus.EnableButton)
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.CRTBIncluiCancela, CRToolBar80.crEnumTBBotaoStatus.EnableButton)
        End If
    End Sub

    Private Sub txtHrConc_Change()
        If Not lfLoading Then
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.CRTBSalva, CRToolBar80.crEnumTBBotaoStatus.EnableButton)
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.CRTBIncluiCancela, CRToolBar80.crEnumTBBotaoStatus.EnableButton)
        End If
    End Sub

    Private Sub txtHrPrevIni_Change() Handles txtHrPrevIni.Change
        If Not lfLoading Then
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.CRTBSalva, CRToolBar80.crEnumTBBotaoStatus.EnableButton)
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.CRTBIncluiCancela, CRToolBar80.crEnumTBBotaoStatus.EnableButton)
        End If
    End Sub

    Private Sub txtLocal_Change() Handles txtLocal.Change
        If Not lfLoading Then
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.CRTBSalva, CRToolBar80.crEnumTBBotaoStatus.EnableButton)
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.CRTBIncluiCancela, CRToolBar80.crEnumTBBotaoStatus.EnableButton)
        End If
    End Sub

    ''' <summary>
    ''' Prints the SIPAT report for the current company and CIPA. It logs on with the registered
    ''' connection, sets the company-name and long-date formulas and limits records through the
    ''' selection formula.
    ''' </summary>
    Private Sub sImprime()
        Dim sFormula As String = ""
        Dim sArqRelatorio As String = ""

        On Error GoTo L1

        MousePointer = VBRUN.MousePointerConstants.vbHourglass

        Report1.LogOnServer(CR77Lib.CR_oRegConexao.FonteDados, CR77Lib.CR_oRegConexao.UserID, CR77Lib.CR_oRegConexao.UserPWD)

        sArqRelatorio = "cipa_Sipat"
        sFormula = "{SAU_CIPA.cipCodEmpresa} = '" & CR77LibLogin.HSIS.CodEmpresa & "'"
        sFormula = sFormula & " AND {SAU_CIPA.cipCodCipa} = '" & O_SAU.P_cipCodCIPA & "'"

        ' Quotes in the company name are doubled so the formula string literal stays closed.
        Report1.SetFormula("NomEmpr= '" & Replace(CR77LibLogin.HSIS.NomeEmpresa, "'", "''") & "'", 0)
        Report1.SetFormula("DataFicha= '" & VB6Methods.Format6(VB.Today(), "long date", 0, 0) & "'", 1)

        Report1.SelectionFormula = sFormula
        Report1.ReportFileName = CR77Lib.CR_f76MontaNomeExterno(sArqRelatorio, False, 0)

        ' Action(1) returns False on failure, and the report manager's own error code and message
        ' are then shown.
        If Not Report1.Action(1) Then
            CR77Lib.oErr.CR_ExibeErros(Report1.CodErro, Report1.MsgErro, 16, "Impressão", 0)
        End If

L0:
        MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub
L1:
        CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Impressão", 0)
        Resume L0
    End Sub
End Class
