' Lists and edits the scheduled activities of the current CIPA's election process, using one
' shared oCIPAProcEle object for every database read, save and delete. Form_Load creates that
' object and fills the grid through sCarregaAtividades. A grid click copies the row's code into
' lCodAtividade, and sBuscaAtividade then loads that record into the edit fields. Toolbar buttons
' use the fields, lfModoEdicao and lCodAtividade to insert, update or delete, then reload the
' grid. lfLoading is raised during programmatic loads so that the Change handlers leave the
' toolbar state alone.
Imports VBLibrary

Partial Class f77CIPA_Cronograma
    Inherits VB6Form

    Private lfCancela As Short
    ''' <summary>
    ''' Passed to Salva: 1 after INCLUI marks an insert, and 0 (set after a load, save, delete or
    ''' cancel) marks an update.
    ''' </summary>
    Private lfModoEdicao As Short
    ''' <summary>
    ''' While True, the Change and Click handlers skip CR_SetBarra, so filling fields from code does
    ''' not look like a user edit.
    ''' </summary>
    Private lfLoading As Boolean
    ''' <summary>
    ''' Shared by the load, search, save and delete paths, each of which sets its key properties
    ''' before calling it. It must exist before sCarregaAtividades runs.
    ''' </summary>
    Private oCIPAProcEle As oSauCipaAtiProcEle
    ''' <summary>
    ''' Code of the last clicked grid row. sBuscaAtividade and EXCLUI read it, while SALVA takes its
    ''' code from txtAtividade.Tag instead.
    ''' </summary>
    Private lCodAtividade As Integer

    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        MyBase.New()
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> Protected Overrides Sub InitializeComponents()
        ObjectIsInitializing = True
        InitializeComponent()
        ObjectIsInitializing = False
    End Sub

    ''' <summary>
    ''' Like the text Change handlers, it switches the toolbar to its edited state only for user
    ''' actions.
    ''' </summary>
    Private Sub cboRealizado_Click() Handles cboRealizado.Click
        If Not lfLoading Then
            CRTBAR1.CR_SetBarra("2021102")
        End If
    End Sub
    ''' <summary>
    ''' The hourglass set here is reset in PL1_Change or PL1_TrapError, not in this method.
    ''' </summary>
    Private Sub cmdPlist_Click() Handles cmdPlist.Click
        Dim vWhere As String = ""

        MousePointer = VBRUN.MousePointerConstants.vbHourglass

        PL1.DBClasse = CR77LibLogin.HSIS.BDClasse
        PL1.DBConexao = CR77LibLogin.HSIS.BDConexao
        PL1.Tipo = CRPLst80.crEnumTipoPickList.crpOrdenadaCodigo
        PL1.Titulo = "Atividades do Processo Eleitoral"
        PL1.Campo1 = "sceCodATIVIDADE"
        PL1.Campo2 = "sceNOMEATIVIDADE"

        ' Single quotes in the company code are doubled so the value stays inside its SQL string
        ' literal.
        vWhere = "SAU_CAD_ATIV_ELEIT WHERE sceCodEmpresa='" & Replace(CR77Lib.P_EmpExMed, "'", "''") & "' and (scehabilitado IS NULL OR scehabilitado = 0)"
        PL1.Sql = vWhere
        PL1.SqlOrdAlfa = "ORDER BY sceNOMEATIVIDADE ASC"
        PL1.SqlOrdCod = "ORDER BY sceCodATIVIDADE ASC"

        PL1.Ativa()
    End Sub
    ''' <summary>
    ''' Rebuilds the grid from every activity of the current CIPA, with header row 0 untouched and
    ''' data from row 1.
    ''' </summary>
    Private Sub sCarregaAtividades()
        On Error GoTo L1

        Dim iCont As Short
        With oCIPAProcEle
            .CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
            .CodCIPA = O_SAU.P_cipCodCIPA
            .TotalSet = True
            .MontaSet()

            iCont = 1
            ' Cutting to 1 row drops all old data rows, and growing back to 20 adds blank rows, so
            ' no stale entries remain.
            grid.Rows = 1
            grid.Rows = 20
            ' Retorno 0 means a record is positioned. An empty set leaves only empty rows.
            Do While .Retorno = 0
                grid.Row = iCont
                grid.Col = 0
                grid.CellAlignment = MSFlexGridLib.AlignmentSettings.flexAlignRightCenter
                grid.Text = .CodAtividade

                grid.Col = 1
                grid.Text = .NomeAtividade

                grid.Col = 2
                grid.CellAlignment = MSFlexGridLib.AlignmentSettings.flexAlignCenterTop
                grid.Text = .DataPrevInicio

                grid.Col = 3
                grid.CellAlignment = MSFlexGridLib.AlignmentSettings.flexAlignCenterTop
                grid.Text = .DataPrevFinal

                grid.Col = 4
                grid.CellAlignment = MSFlexGridLib.AlignmentSettings.flexAlignCenterTop
                ' Any value other than 1 is shown as a red bold "Não", so unfinished activities
                ' stand out.
                If .AtivRealizada = 1 Then
                    grid.Text = "Sim"
                    grid.CellForeColor = grid.ForeColor
                    grid.CellFontBold = False
                Else
                    grid.Text = "Não"
                    grid.CellForeColor = Color.Red
                    grid.CellFontBold = True
                End If

                iCont = iCont + 1
                ' Keeps a blank row ready for the next record. With 20 rows, writing row 19 makes
                ' iCont 20, which is more than 19, so Rows becomes 21.
                If iCont > grid.Rows - 1 Then
                    grid.Rows = iCont + 1
                End If

                .LeProximo()
            Loop
        End With

L0:
        MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub
L1:
        ' The error is reported, then execution resumes at L0 so the cursor is still reset.
        CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Montagem da Grade")
        Resume L0

    End Sub
    ''' <summary>
    ''' Loads the single record keyed by lCodAtividade into the edit fields and enables the frame
    ''' for editing.
    ''' </summary>
    Private Sub sBuscaAtividade()
        On Error GoTo L1

        MousePointer = VBRUN.MousePointerConstants.vbHourglass
        lfLoading = True
        frm1.Enabled = True
        With oCIPAProcEle
            .CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
            .CodCIPA = O_SAU.P_cipCodCIPA
            .CodAtividade = lCodAtividade
            .TotalSet = False
            .MontaSet()

            ' When no record is found, the fields keep their earlier values and lfModoEdicao is
            ' not changed.
            If .Retorno = 0 Then
                ' The code goes into Tag, which SALVA reads back with Val.
                txtAtividade.Tag = .CodAtividade
                txtAtividade.Text = .NomeAtividade
                txtDataInicio.Text = .DataPrevInicio
                txtDataFim.Text = .DataPrevFinal
                If .AtivRealizada = 1 Then
                    cboRealizado.Text = "Sim"
                Else
                    cboRealizado.Text = "Não"
                End If

                lfModoEdicao = 0
            End If
        End With
L0:
        ' Reached on both success and error, so lfLoading never stays True.
        lfLoading = False
        MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub
L1:
        CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Busca Dados")
        Resume L0
    End Sub
    ''' <summary>
    ''' The return value of CR_ExibeErros is stored but not checked.
    ''' </summary>
    Private Sub CRMATR1_Erro(CodErro As Integer, Descricao As String, Onde As String, Tipo As Short)
        Dim iResp As Short
        iResp = CR77Lib.oErr.CR_ExibeErros(CodErro, Descricao, 16, "Seleção de Matrícula", Tipo)
    End Sub
    Private Sub CRTBAR1_Clicado(ByVal Button As VB6Button) Handles CRTBAR1.Clicado
        On Error GoTo L6
        Dim iResp As Short
        Select Case Button.Key

            Case "SAI"
                VB6Methods.Unload6(Me)
                Exit Sub

            Case "INCLUI"
                ' Inclusion privilege is required. The form then switches to insert mode, and the
                ' next SALVA passes 1 to Salva.
                If Not CR77Lib.CR_f76ChecaUsrPriv(O_SAU.O_Priv.CadCipas, CRSegMgr80.crEnumPrivilegios.crPrivInclusao, 0) Then Exit Sub
                CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBSalvaDetalhe)
                lfModoEdicao = 1
                CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBPrimReg, CRToolBar80.crEnumTBBotaoStatus.crTBDesabilitado)
                frm1.Enabled = True

            Case "SALVA"
                ' Both inserts and edits are gated by the inclusion privilege. Each validation
                ' failure shows message 24 and focuses the field that failed.
                If Not CR77Lib.CR_f76ChecaUsrPriv(O_SAU.O_Priv.CadCipas, CRSegMgr80.crEnumPrivilegios.crPrivInclusao, 0) Then Exit Sub

                If Trim(txtAtividade.Text) = "" Then
                    CR77Lib.oErr.CR_Msg(24, 16, "Crítica")
                    cmdPlist.SetFocus()
                    Exit Sub
                End If
                If Not VB6Methods.IsDate6(txtDataInicio.FormattedText) Then
                    CR77Lib.oErr.CR_Msg(24, 16, "Crítica")
                    txtDataInicio.SetFocus()
                    Exit Sub
                End If
                If Not VB6Methods.IsDate6(txtDataFim.FormattedText) Then
                    CR77Lib.oErr.CR_Msg(24, 16, "Crítica")
                    txtDataFim.SetFocus()
                    Exit Sub
                End If
                ' A typed text that matches no list item leaves ListIndex at -1, so only a real
                ' list choice gets through.
                If cboRealizado.ListIndex = -1 Or cboRealizado.Text = "" Then
                    CR77Lib.oErr.CR_Msg(24, 16, "Crítica")
                    cboRealizado.SetFocus()
                    Exit Sub
                End If

                MousePointer = VBRUN.MousePointerConstants.vbHourglass
                With oCIPAProcEle
                    .CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
                    .CodCIPA = O_SAU.P_cipCodCIPA
                    ' Tag comes from the picklist (Retorno1) or from sBuscaAtividade. Val of an
                    ' empty Tag gives 0.
                    .CodAtividade = Val(txtAtividade.Tag)
                    .DataPrevFinal = txtDataFim.FormattedText
                    .DataPrevInicio = txtDataInicio.FormattedText
                    If cboRealizado.Text = "Sim" Then
                        .AtivRealizada = 1
                    Else
                        ' A save writes 2 for "Não". Any value other than 1 is read back as "Não"
                        ' by both loaders.
                        .AtivRealizada = 2
                    End If
                    iResp = .BuscaChave()

                    .Salva(lfModoEdicao)
                    If .Retorno = 0 Then
                        ' The audit text ends in "Inclui" when lfModoEdicao is 1 and "Edita"
                        ' otherwise.
                        CR77Lib.oAudit.CR_Registra("Atividades da CIPA/" & If(lfModoEdicao = 1, "Inclui", "Edita"))
                        sCarregaAtividades()
                        CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBSalvaDetalhe)
                        lfModoEdicao = 0

                    ' A Retorno of 1 or 2 shows no message, and the form stays in its current
                    ' mode.
                    ElseIf .Retorno > 2 Then
                        CR77Lib.oErr.CR_Msg(.Retorno, 16, "Salva")

                    End If
                End With

            ' Deletes the row last clicked in the grid, not the activity shown in txtAtividade.
            Case "EXCLUI"
                If Not CR77Lib.CR_f76ChecaUsrPriv(O_SAU.O_Priv.CadCipas, CRSegMgr80.crEnumPrivilegios.crPrivExclusao, 0) Then Exit Sub
                MousePointer = VBRUN.MousePointerConstants.vbHourglass
                ' The delete goes ahead only when the confirmation call returns 6.
                If CR77Lib.oErr.CR_Msg(12, 292, "Exclusão") = 6 Then
                    With oCIPAProcEle
                        .CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
                        .CodCIPA = O_SAU.P_cipCodCIPA
                        .CodAtividade = lCodAtividade
                        .Exclui()
                        If .Retorno = 0 Then
                            CR77Lib.oAudit.CR_Registra("Atividades da CIPA/Exclui/Matr.: " & lCodAtividade)
                            sCarregaAtividades()
                            CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBSalvaDetalhe)
                            lfModoEdicao = 0
                        End If
                    End With
                End If

            ' Clears and locks the edit frame and resets the toolbar buttons, leaving printing
            ' enabled.
            Case "CANCELA"
                sLimpaTela()
                frm1.Enabled = False
                CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBPrimReg, CRToolBar80.crEnumTBBotaoStatus.crTBDesabilitado)
                CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBUltReg, CRToolBar80.crEnumTBBotaoStatus.crTBDesabilitado)
                CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBSalvaDetalhe, CRToolBar80.crEnumTBBotaoStatus.crTBDesabilitado)
                CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBVaParaObjeto, CRToolBar80.crEnumTBBotaoStatus.crTBDesabilitado)
                CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBImprimir, CRToolBar80.crEnumTBBotaoStatus.crTBHabilitado)
                lfModoEdicao = 0

        End Select
' Every case except SAI ends here, so the hourglass set by SALVA or EXCLUI is cleared.
L5:
        MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub
L6:
        iResp = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
        Resume L5
    End Sub
    Private Sub Form_Load() Handles MyBase.Load
        CR77Lib.setaHelpContextID(Me)
        CR77LibView.CR_s76CenterForm(Me)
        CRTBAR1.CR_MostraTitulo(CR77LibLogin.HSIS.MostraTituloTBar)
        CRTBAR1.CR_SetBarra("1222200")

        ' The status bar shows the current CIPA's code, name and dates, taken from O_SAU.
        With stBar
            .Panels.Item(1).Text = O_SAU.P_cipCodCIPA
            .Panels.Item(2).Text = O_SAU.P_cipDenominacao
            .Panels.Item(3).Text = O_SAU.P_cipDataInicio
            .Panels.Item(4).Text = O_SAU.P_cipDataFim
        End With

        ' Created and connected before the sCarregaAtividades call, which relies on it.
        oCIPAProcEle = New oSauCipaAtiProcEle
        With oCIPAProcEle
            .BDConexao = CR77LibLogin.HSIS.BDConexao
            .BDClasse = CR77LibLogin.HSIS.BDClasse
        End With

        lfModoEdicao = 0
        ' Held True until the first grid load finishes, so startup does not mark the form as
        ' edited.
        lfLoading = True
        lfCancela = 0

        ' Row 0 gets the headers, column widths and alignments, and sCarregaAtividades then fills
        ' rows from 1 down.
        With grid
            .Rows = 20
            .Cols = 5
            .Row = 0
            .Col = 0
            .CellAlignment = MSFlexGridLib.AlignmentSettings.flexAlignRightCenter
            .ColWidth(0) = 800
            .Text = "Cód."
            .Col = 1
            .ColWidth(1) = 3300
            .Text = "Atividade"
            .Col = 2
            .ColWidth(2) = 1200
            .CellAlignment = MSFlexGridLib.AlignmentSettings.flexAlignCenterTop
            .Text = "Prev. Inicio"
            .Col = 3
            .ColWidth(3) = 1200
            .CellAlignment = MSFlexGridLib.AlignmentSettings.flexAlignCenterTop
            .Text = "Prev. Fim"
            .Col = 4
            .ColWidth(4) = 1080
            .CellAlignment = MSFlexGridLib.AlignmentSettings.flexAlignCenterTop
            .Text = "Realizada"
        End With

        'Parametros de Seleção de Matricula
        With CRLibMatric.MATRIC
            .Cadastro = CRSelMat80.crEnumTipoCadastro.crCadFolha
            .Pessoa = CRSelMat80.crEnumTipoPessoa.crFisica
            .Situacao = CRSelMat80.crEnumUltimaSituacao.crTodas
            .PermiteSelecao = True
        End With

        ' Filled once at startup, and again after each successful save or delete.
        sCarregaAtividades()

        lfLoading = False
    End Sub
    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        On Error Resume Next
        ' Releases the shared data object. Errors during unload are ignored by Resume Next.
        oCIPAProcEle = Nothing
        MousePointer = VBRUN.MousePointerConstants.vbDefault
    End Sub
    Private Sub sLimpaTela()
        txtAtividade.Text = ""
        txtAtividade.Tag = ""

        txtDataInicio.Text = ""
        txtDataFim.Text = ""
        cboRealizado.ListIndex = -1

    End Sub
    ''' <summary>
    ''' Column 0 holds the activity code. A blank code means an empty row was clicked, so the detail
    ''' button is triggered instead of a load.
    ''' </summary>
    Private Sub grid_Click() Handles grid.Click
        With grid
            .Col = 0
            If .Text = "" Then
                CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBSalvaDetalhe)
                Exit Sub
            End If
            .Col = 0
            ' The cell text is converted implicitly to Integer.
            lCodAtividade = .Text
            sBuscaAtividade()

            ' Once a record is loaded, navigation, detail and go-to are enabled, and printing is
            ' disabled.
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBPrimReg, CRToolBar80.crEnumTBBotaoStatus.crTBHabilitado)
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBSalvaDetalhe, CRToolBar80.crEnumTBBotaoStatus.crTBHabilitado)
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBVaParaObjeto, CRToolBar80.crEnumTBBotaoStatus.crTBHabilitado)
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBImprimir, CRToolBar80.crEnumTBBotaoStatus.crTBDesabilitado)
        End With
    End Sub
    Private Sub PL1_Change(Indice As Short, Status As Boolean) Handles PL1.Change
        ' The fields are filled only when Status is True. The name goes to the text and the code
        ' to Tag, where SALVA reads it.
        If Status Then
            txtAtividade.Text = PL1.Retorno2
            txtAtividade.Tag = PL1.Retorno1
        End If
        ' Ends the hourglass started in cmdPlist_Click.
        MousePointer = VBRUN.MousePointerConstants.vbDefault
    End Sub
    Private Sub PL1_TrapError(Tipo As Short, CodErro As Integer, Descricao As String, OndeOcorreu As String) Handles PL1.TrapError
        ' Ends the hourglass started in cmdPlist_Click if the picklist fails.
        CR77Lib.oErr.CR_TrataErros(CodErro, Descricao, 16, "Picklist")
        MousePointer = VBRUN.MousePointerConstants.vbDefault
    End Sub
    ''' <summary>
    ''' The date Change handlers below follow the same rule. Only edits made while lfLoading is
    ''' False change the toolbar.
    ''' </summary>
    Private Sub txtAtividade_Change() Handles txtAtividade.Change
        If Not lfLoading Then
            CRTBAR1.CR_SetBarra("2021102")
        End If
    End Sub
    Private Sub txtDataFim_Change() Handles txtDataFim.Change
        If Not lfLoading Then
            CRTBAR1.CR_SetBarra("2021102")
        End If

    End Sub
    Private Sub txtDataInicio_Change() Handles txtDataInicio.Change
        If Not lfLoading Then
            CRTBAR1.CR_SetBarra("2021102")
        End If

    End Sub
End Class
