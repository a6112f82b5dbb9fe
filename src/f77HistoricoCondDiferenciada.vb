' Maintains a person's history of differentiated working-condition records, each keyed by person,
' start date and condition type code. Form_Load connects the shared oHstCdDif data object and the
' PL1 picklist to the login database, fills the type combo, builds the grid header and starts the
' CRMATR1 person selector. Its Resposta event stores the chosen person's keys and calls
' sMostraGrid, which walks every record with MontaSet/LeProximo into grCot. A grid click captures
' the start date and type of one row, and CRTBAR1_Clicado uses those keys to include, edit,
' delete, save, cancel or print. The fLoading flag stops control Change handlers from switching
' the toolbar while code fills fields.
Option Strict Off
Option Explicit On

Friend Class f77HistoricoCondDiferenciada
    Inherits VBLibrary.VB6Form

    ''' <summary>
    ''' Shared by the grid load, edit, delete and save paths; each path reassigns the key properties
    ''' it needs before calling a method, so values left over from the previous call do not leak
    ''' into the next one.
    ''' </summary>
    Private oHstCdDif As New o77HstCondDifer
    ''' <summary>
    ''' True while code is filling controls, either in Form_Load before the selector starts or while
    ''' EDITA copies a record into the panel; the Change handlers test it so programmatic fills do
    ''' not look like user edits.
    ''' </summary>
    Private fLoading As Boolean
    ''' <summary>
    ''' Privilege set read in Form_Load and passed to every CR_f76ChecaUsrPriv check in the toolbar
    ''' handler.
    ''' </summary>
    Private lsUsrPrivInd As String = ""
    ''' <summary>
    ''' Passed straight to Salva: 1 after INCLUI, 0 after EDITA or CANCELA; the save audit text also
    ''' picks "Inclui" or "Edita" from it.
    ''' </summary>
    Private iModoEdicao As Short
    ''' <summary>
    ''' Set to 0 in Form_Load, to the selector's values on a confirmed selection, and to -1 when
    ''' selection is cancelled; this is the person key sent to every oHstCdDif call.
    ''' </summary>
    Private lCodPessoa As Integer
    Private sCodAgrupMatr As String = ""
    Private lNroMatrExterno As Integer
    Private lNroFilial As Short
    ''' <summary>
    ''' Type code of the grid row last clicked, read from column 1; reset to 0 when an empty row is
    ''' clicked. Together with lCodPessoa and the start date it forms the key for EDITA and EXCLUI.
    ''' </summary>
    Private iTpCondicao As Short

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        Me.ObjectIsInitializing = True
        InitializeComponent()
        cmdPlst1 = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)(New VBLibrary.VB6CommandButton() {cmdPlst1_006, cmdPlst1_005})
        Me.ObjectIsInitializing = False
    End Sub

    '*****************************************************************
    Private Sub cbTpCondicao_Change() Handles cbTpCondicao.Change
        ' Only user typing or selection switches the toolbar to the editing layout; fills made
        ' while fLoading is True leave it alone. The other Change handlers below follow the same
        ' rule.
        If Not fLoading Then
            CRTBAR1.CR_SetBarra("2221102")
        End If
    End Sub

    Private Sub cmdPLst1_Click(ByRef Index As Short)
        PL1.Indice = Index
        ' Default type; each Case below replaces it with crPickTable, so it only survives for an
        ' index not listed.
        PL1.Tipo = CRPLst80.crEnumTipoPickList.crLotacao

        Select Case Index
            Case 0
                PL1.Tipo = CRPLst80.crEnumTipoPickList.crPickTable
                PL1.Titulo = "Lotação"
                PL1.Campo1 = "lotCodLotacao"
                PL1.Campo2 = "lotDenominacao"
                ' Quotes in the company code are doubled so the value stays inside the SQL string
                ' literal.
                PL1.Sql = "LOTACAO WHERE lotCodEmpresa='" & Replace(CR77Lib.P_EmpLotac, "'", "''") & "' AND lotTipoLotacao = 0"
                PL1.SqlOrdCod = "ORDER BY lotCodLotacao ASC"
                PL1.SqlOrdAlfa = "ORDER BY lotDenominacao ASC"
            Case 5 'Cod. Empresa
                PL1.Tipo = CRPLst80.crEnumTipoPickList.crPickTable
                PL1.Titulo = "Empresas"
                PL1.Campo1 = "empCodEmpresa"
                PL1.Campo2 = "empRazaoSocial"
                PL1.Sql = "EMPRESA"
                PL1.SqlOrdCod = "ORDER BY empCodEmpresa ASC"
                PL1.SqlOrdAlfa = "ORDER BY empRazaoSocial ASC"
            Case 6 'Cod. Filial
                PL1.Tipo = CRPLst80.crEnumTipoPickList.crPickTable
                PL1.Titulo = "Filiais"
                PL1.Campo1 = "filNroFilial"
                PL1.Campo2 = "filNomeFilial"
                ' Branches are filtered by whatever is in txCodEmpresa at that moment, so the
                ' company must be filled first; only rows with filHabilitado null or 0 are
                ' offered.
                PL1.Sql = "FILIAL WHERE filCodEmpresa='" & Replace(txCodEmpresa.Text, "'", "''") & "' AND (filHabilitado Is Null OR filHabilitado = 0)"
                PL1.SqlOrdCod = "ORDER BY filNroFilial ASC"
                PL1.SqlOrdAlfa = "ORDER BY filNomeFilial ASC"
        End Select
        ' The chosen value comes back through PL1_Change with the same Indice set here.
        PL1.Ativa()
    End Sub

    Private Sub CRMATR1_Erro(ByVal CodErro As Integer, ByVal Descricao As String, ByVal Onde As String, ByVal Tipo As Short) Handles CRMATR1.Erro
        Dim iResult As Short
        iResult = CR77Lib.oErr.CR_ExibeErros(CodErro, Descricao, vbCritical, Onde, Tipo)
    End Sub

    Private Sub CRMATR1_Resposta(ByVal Status As Boolean) Handles CRMATR1.Resposta
        ' Lets pending window messages run before the grid is reloaded or the selector restarted.
        VBLibrary.VB6Methods.DoEvents6()

        If Status Then '--- Parametros de retorno -----
            lCodPessoa = CRMATR1.CR_oCodPessoa
            sCodAgrupMatr = CRMATR1.CR_oCodAgrupMatr
            lNroMatrExterno = CRMATR1.CR_oMatricula
            lNroFilial = CRMATR1.CR_oNroFilial

            ' Reloads the grid for the newly chosen person.
            sMostraGrid()
        Else 'cancelado nas telas de Selecao
            Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

            ' Dropping to one row keeps only the header and discards old data; the next line
            ' re-creates empty rows to fill the visible height.
            grCot.Rows = 1

            grCot.Rows = grCot.Height / 230

            ' Sentinel values mark that no person is selected.
            lCodPessoa = -1
            lNroMatrExterno = -1
            lNroFilial = 0

            CRTBAR1.CR_SetBarra("2222201")

            '--- Inicializacoes dos parametros de chamada ------------------
            CRLibMatric.MATRIC.Candidato = 0
            ' Reopens the selector, so a cancelled selection leads straight back to choosing a
            ' person.
            Call CRLibMatric.CR_fStartMATRIC(CRMATR1)

            Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        End If
    End Sub

    Private Sub CRTBAR1_Clicado(ByVal Button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado

        ' Any runtime error in a branch shows a message and resumes at SaidaFunction, which
        ' restores the mouse pointer.
        On Error GoTo TrataErro

        Select Case Button.Key
            Case "SAI"
                VBLibrary.VB6Methods.Unload6(Me)
                Exit Sub
            Case "INCLUI"
                ' A failed privilege check leaves the form unchanged.
                If CR77Lib.CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.Inclusao, 0) = False Then Exit Sub

                Call sLimpaTela()

                ' Insert mode: Salva receives 1, and the start date and type are enabled because a
                ' new record needs a new key.
                iModoEdicao = 1
                frEdicao.Caption = "Inclusão"
                frEdicao.Visible = True
                frEdicao.ZOrder(0)
                grCot.Enabled = False
                txeDataInicio.Enabled = True
                cbTpCondicao.Enabled = True
                cbTpCondicao.ListIndex = -1
                ' Company defaults to the login company; branch and registration number come from
                ' the selected person, and the number is looked up from lCodPessoa.
                txCodEmpresa.Text = CR77LibLogin.HSIS.CodEmpresa
                txNroFilial.Text = lNroFilial
                txNroMatric.Text = lNroMatrExterno
                txNroRegistro.Text = CR77Lib.oModObj.CR_fGetNroRegistro(lCodPessoa)

                txeDataInicio.SetFocus()

                CRTBAR1.CR_SetBarra("2222102")
                ' Set while the edit panel is open and cleared again in CANCELA.
                CRMATR1.CR_iBloqueado = True
            Case "EDITA"
                ' Editing checks the same Inclusao privilege as inserting and saving.
                If CR77Lib.CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.Inclusao, 0) = False Then Exit Sub
                iModoEdicao = 0
                CRTBAR1.CR_SetBarra("2222102")
                With oHstCdDif
                    .CodPessoa = lCodPessoa
                    .DataInicio = txeDataInicio.FormattedText
                    .TpCondicao = iTpCondicao

                    ' Only the three key values are set here, with TotalSet False; sMostraGrid
                    ' instead sets only the person with TotalSet True and walks results with
                    ' LeProximo.
                    .TotalSet = False
                    Call .MontaSet()

                    If .Retorno = 0 Then
                        frEdicao.Caption = "Edição"
                        frEdicao.Visible = True
                        frEdicao.ZOrder(0)
                        ' Suppresses the Change handlers while the record is copied into the
                        ' panel, so the toolbar stays in the layout set above.
                        fLoading = True
                        grCot.Enabled = False
                        ' Start date and type are locked, so SALVA sends the same key that was
                        ' read.
                        txeDataInicio.Enabled = False
                        ' Codes map to ListIndex in the order items are added in Form_Load (1→0,
                        ' 2→1, 4→2 … 9→7). A code with no combo entry leaves ListIndex at -1.
                        cbTpCondicao.ListIndex = -1
                        If iTpCondicao = 1 Then
                            cbTpCondicao.ListIndex = 0
                        ElseIf iTpCondicao = 2 Then
                            cbTpCondicao.ListIndex = 1
                        ElseIf iTpCondicao = 4 Then
                            cbTpCondicao.ListIndex = 2
                        ElseIf iTpCondicao = 5 Then
                            cbTpCondicao.ListIndex = 3
                        ElseIf iTpCondicao = 6 Then
                            cbTpCondicao.ListIndex = 4
                        ElseIf iTpCondicao = 7 Then
                            cbTpCondicao.ListIndex = 5
                        ElseIf iTpCondicao = 8 Then
                            cbTpCondicao.ListIndex = 6
                        ElseIf iTpCondicao = 9 Then
                            cbTpCondicao.ListIndex = 7
                        End If
                        ' A type code without a combo entry, such as 3 which the grid can display,
                        ' leaves ListIndex at -1, and SALVA then stops at its type check.
                        cbTpCondicao.Enabled = False
                        txeDataTermino.Text = .DataTermino
                        txCodEmpresa.Text = .CodEmpresa
                        txNroFilial.Text = .NroFilial
                        txNroMatric.Text = .NroMatrExterno
                        txNroRegistro.Text = .NroRegistro
                        fLoading = False
                        CRMATR1.CR_iBloqueado = True
                    End If
                End With 'oHstCdDif
            Case "EXCLUI"
                If CR77Lib.CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.Exclusao, 0) = False Then Exit Sub
                ' The No button is the default; any answer but Yes leaves the Select and goes to
                ' SaidaFunction without deleting.
                If CR77Lib.oErr.CR_Msg(12, vbYesNo + vbQuestion + vbDefaultButton2, "Exclusão") <> vbYes Then Exit Select

                Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

                With oHstCdDif
                    .CodPessoa = lCodPessoa
                    .DataInicio = txeDataInicio.FormattedText
                    ' Deletion uses the key captured by the last grid click: person, the start
                    ' date now in txeDataInicio, and iTpCondicao.
                    .TpCondicao = iTpCondicao

                    Call .Exclui()
                    If .Retorno = 0 Then
                        CR77Lib.oAudit.CR_Registra("Hist. Cond.Diferenciada/Exclui/Matr.: " & CStr(lNroMatrExterno))

                        ' Pressing Cancel hides the panel and reloads the grid, so the deleted row
                        ' disappears.
                        Call CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBCancela)
                    End If
                End With 'oHstCdDif
            Case "SALVA"
                If CR77Lib.CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.Inclusao, 0) = False Then Exit Sub
                ' Checks run in panel order; the first failure shows a message, moves focus to the
                ' offending control and stops before anything is written.
                If Not VBLibrary.VB6Methods.IsDate6(Trim(txeDataInicio.FormattedText)) Then
                    Call CR77Lib.oErr.CR_Msg(22, vbInformation, "Crítica")
                    txeDataInicio.SetFocus()
                    Exit Sub
                End If
                If cbTpCondicao.ListIndex = -1 Then
                    VBLibrary.VB6Methods.MsgBox6("Selecione o tipo de condição!", MsgBoxStyle.Information, "Crítica")
                    Exit Sub
                End If
                ' End date is optional: an empty field skips validation, and below it is stored as
                ' "" unless it parses as a date.
                If Trim(CRLib80.CRBiblioteca.GetTextBoxValue(Me.txeDataTermino)) <> "" Then
                    If Not VBLibrary.VB6Methods.IsDate6(Trim(txeDataTermino.FormattedText)) Then
                        Call CR77Lib.oErr.CR_Msg(22, vbInformation, "Crítica")
                        txeDataTermino.SetFocus()
                        Exit Sub
                    End If
                End If
                If Trim(txCodEmpresa.Text) = "" Then
                    Call CR77Lib.oErr.CR_Msg(24, vbInformation, "Crítica")
                    ' Empty company or branch sends focus to its picklist button rather than to
                    ' the text box.
                    cmdPlst1(5).SetFocus()
                    Exit Sub
                End If
                If Trim(txNroFilial.Text) = "" Then
                    Call CR77Lib.oErr.CR_Msg(24, vbInformation, "Crítica")
                    cmdPlst1(6).SetFocus()
                    Exit Sub
                End If
                If Trim(txNroMatric.Text) = "" Then
                    Call CR77Lib.oErr.CR_Msg(24, vbInformation, "Crítica")
                    txNroMatric.SetFocus()
                    Exit Sub
                End If
                If Trim(txNroRegistro.Text) = "" Then
                    Call CR77Lib.oErr.CR_Msg(24, vbInformation, "Crítica")
                    txNroRegistro.SetFocus()
                    Exit Sub
                End If

                With oHstCdDif
                    .CodPessoa = lCodPessoa
                    .DataInicio = txeDataInicio.FormattedText
                    ' The stored code comes from ItemData, not the list position, because codes
                    ' skip 3; for example ListIndex 2 gives ItemData 4.
                    .TpCondicao = CShort(cbTpCondicao.ItemData(cbTpCondicao.ListIndex))
                    If VBLibrary.VB6Methods.IsDate6(Trim(txeDataTermino.FormattedText)) Then
                        .DataTermino = txeDataTermino.FormattedText
                    Else
                        .DataTermino = ""
                    End If
                    .CodEmpresa = txCodEmpresa.Text
                    .NroFilial = txNroFilial.Text
                    .NroMatrExterno = txNroMatric.Text
                    .NroRegistro = txNroRegistro.Text
                    .Reserva = ""
                    ' BuscaChave runs after all fields are set and before Salva, which receives
                    ' the current insert/edit mode.
                    Call .BuscaChave()
                    Call .Salva(iModoEdicao)
                    If .Retorno = 0 Then
                        CR77Lib.oAudit.CR_Registra("Hist. Cond.Diferenciada/" & If(iModoEdicao = 1, "Inclui", "Edita") & "/Matricula:" & txNroMatric.Text)

                        ' On success, Cancel closes the panel, reloads the grid and resets
                        ' iModoEdicao to 0.
                        Call CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBCancela)
                    End If
                End With 'oHstCdDif
            Case "CANCELA"
                frEdicao.Visible = False
                grCot.Enabled = True
                ' Reloads from the database so the grid reflects any save or delete.
                Call sMostraGrid()
                CRMATR1.CR_iBloqueado = False
                iModoEdicao = 0
            Case "IMPRIME"
                If CR77Lib.CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.LiberaImpressoes, 0) = False Then Exit Sub
                ' The print form receives the current selection before it is shown modeless, since
                ' Show with 0 does not block this form.
                f77HistoricoCondDiferenciadaImp.CR_NroFilial = lNroFilial
                f77HistoricoCondDiferenciadaImp.CR_CodPessoa = lCodPessoa
                f77HistoricoCondDiferenciadaImp.CR_NroMatrExterno = lNroMatrExterno
                f77HistoricoCondDiferenciadaImp.CR_CodAgrupMatr = sCodAgrupMatr
                f77HistoricoCondDiferenciadaImp.Show(0, Nothing)
                VBLibrary.VB6Methods.DoEvents6()
                Me.Refresh()
        End Select

SaidaFunction:
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub

TrataErro:
        Dim iResult As Short
        iResult = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, vbCritical, "Operação", 0)
        Resume SaidaFunction
    End Sub

    Private Sub Form_Load() Handles MyBase.Load
        Call setaHelpContextID(Me)
        Me.Icon = FMDI.Icon

        ' Privilege set used by every check in CRTBAR1_Clicado.
        lsUsrPrivInd = O_SAU.O_Priv.CondDifer

        CRTBAR1.CR_SetBarra("2222202")

        lCodPessoa = 0

        ' Both the data object and the picklist use the login connection; calls made before this
        ' point would have none.
        With oHstCdDif
            .BDConexao = CR77LibLogin.HSIS.BDConexao
            .BDClasse = CR77LibLogin.HSIS.BDClasse
        End With
        With PL1
            .DBClasse = CR77LibLogin.HSIS.BDClasse
            .DBConexao = CR77LibLogin.HSIS.BDConexao
        End With
        Me.Left = 0
        Me.Top = 0

        '--- Carrega combo de Tipos de Condições Diferenciadas
        cbTpCondicao.Clear()
        ' Each entry's ItemData holds the type code; list order defines the code-to-ListIndex
        ' mapping that EDITA relies on. Code 3 has no entry.
        cbTpCondicao.AddItem("01-Insalubridade", -1) : cbTpCondicao.ItemData(cbTpCondicao.NewIndex) = 1
        cbTpCondicao.AddItem("02-Periculosidade", -1) : cbTpCondicao.ItemData(cbTpCondicao.NewIndex) = 2
        cbTpCondicao.AddItem("04-Membro SESMT", -1) : cbTpCondicao.ItemData(cbTpCondicao.NewIndex) = 4
        cbTpCondicao.AddItem("05-Designado da CIPA", -1) : cbTpCondicao.ItemData(cbTpCondicao.NewIndex) = 5
        cbTpCondicao.AddItem("06-Trabalhador treinado para utilização de material de primeiros socorros", -1) : cbTpCondicao.ItemData(cbTpCondicao.NewIndex) = 6
        cbTpCondicao.AddItem("07-Autorizado a trabalhar em instalações elétricas", -1) : cbTpCondicao.ItemData(cbTpCondicao.NewIndex) = 7
        cbTpCondicao.AddItem("08-Autorizado a operar e intervir em máquinas", -1) : cbTpCondicao.ItemData(cbTpCondicao.NewIndex) = 8
        cbTpCondicao.AddItem("09-Responsável técnico pela segurança em espaço confinado", -1) : cbTpCondicao.ItemData(cbTpCondicao.NewIndex) = 9

        'Configurando o Grid
        grCot.Cols = 8
        ' Row count derived from the control height fills the visible area, for example a height
        ' of 4800 gives 20 rows.
        grCot.Rows = grCot.Height / 240
        grCot.FixedAlignment(0) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
        grCot.FixedAlignment(1) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
        grCot.FixedAlignment(2) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
        grCot.FixedAlignment(3) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
        grCot.FixedAlignment(4) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
        grCot.FixedAlignment(5) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
        grCot.FixedAlignment(6) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
        grCot.FixedAlignment(7) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
        grCot.ColWidth(0) = 1100
        grCot.ColWidth(1) = 700
        grCot.ColWidth(2) = 6800
        grCot.ColWidth(3) = 1100
        grCot.ColWidth(4) = 800
        grCot.ColWidth(5) = 800
        grCot.ColWidth(6) = 1400
        grCot.ColWidth(7) = 1400

        ' Row 0 is the header row; sMostraGrid writes data from row 1 down.
        grCot.Row = 0
        grCot.Col = 0
        grCot.Text = "Dt.Início"
        grCot.Col = 1
        grCot.Text = "Código"
        grCot.Col = 2
        grCot.Text = "Denominação"
        grCot.Col = 3
        grCot.Text = "Dt.Término"
        grCot.Col = 4
        grCot.Text = "Empresa"
        grCot.Col = 5
        grCot.Text = "Filial"
        grCot.Col = 6
        grCot.Text = "Matrícula"
        grCot.Col = 7
        grCot.Text = "Nro. Registro"

        '--- Inicializacoes dos parametros de chamada ------------------
        fLoading = True

        With CRLibMatric.MATRIC
            .Cadastro = CRSelMat80.crEnumTipoCadastro.crTpCadMOdPessoal
            .Pessoa = CRSelMat80.crEnumTipoPessoa.crTpPesFisica
            .Situacao = CRSelMat80.crEnumUltimaSituacao.crSitAtiva
            .PermiteSelecao = True
        End With
        ' fLoading stays True until the selector starts; if it fails to start, the form unloads.
        If CRLibMatric.CR_fStartMATRIC(CRMATR1) Then
            fLoading = False
        Else
            VBLibrary.VB6Methods.Unload6(Me)
        End If
    End Sub

    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        On Error Resume Next
    End Sub

    Private Sub grCot_Click() Handles grCot.Click
        With grCot
            .Col = 0

            ' An empty first cell means a blank filler row: the type key is cleared and the
            ' toolbar is not changed.
            If Trim(.Text) = "" Then
                iTpCondicao = 0
                Exit Sub
            End If
            txeDataInicio.Text = .Text
            .Col = 1
            ' Column 1 holds CStr of the type code written by sMostraGrid, so it converts back to
            ' the stored code.
            iTpCondicao = CShort(.Text)
            .Col = 0
            ' Extending the selection to the last column highlights the whole row.
            .ColSel = .Cols - 1
        End With

        CRTBAR1.CR_SetBarra("1112101")
        CRMATR1.CR_iBloqueado = True
    End Sub

    Private Sub grCot_DblClick() Handles grCot.DblClick
        With grCot
            .Col = 0
            If Trim(.Text) = "" Then
                iTpCondicao = 0
                Exit Sub
            End If
            txeDataInicio.Text = .Text
            .Col = 1
            iTpCondicao = CShort(.Text)
            .Col = 0
            .ColSel = .Cols - 1
        End With

        ' Same row capture as grCot_Click, then presses the toolbar's edit button, so the key used
        ' by EDITA is the one just read.
        CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBEdita)
        CRMATR1.CR_iBloqueado = True
    End Sub

    Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change
        ' Status False leaves the text boxes unchanged and only restores the pointer.
        If Not Status Then
            Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
            Exit Sub
        End If
        ' Only the company and branch pickers write back; the Lotação picker (index 0) has no
        ' target field here.
        Select Case Indice
            Case 5
                ' Writing the text fires txCodEmpresa_Change, which switches the toolbar unless
                ' fLoading is set.
                txCodEmpresa.Text = PL1.Retorno1
            Case 6
                txNroFilial.Text = PL1.Retorno1
        End Select
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
    End Sub

    Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError
        Dim iResult As Short
        iResult = CR77Lib.oErr.CR_ExibeErros(CodErro, Descricao, vbCritical, "Picklist", Tipo)
    End Sub

    Private Sub txCodEmpresa_Change() Handles txCodEmpresa.Change
        If Not fLoading Then
            CRTBAR1.CR_SetBarra("2221102")
        End If
    End Sub

    Private Sub txeDataInicio_Change() Handles txeDataInicio.Change
        If Not fLoading Then
            CRTBAR1.CR_SetBarra("2221102")
        End If
    End Sub

    Private Sub txeDataTermino_Change() Handles txeDataTermino.Change
        If Not fLoading Then
            CRTBAR1.CR_SetBarra("2221102")
        End If
    End Sub

    Private Sub txNroFilial_Change() Handles txNroFilial.Change
        If Not fLoading Then
            CRTBAR1.CR_SetBarra("2221102")
        End If
    End Sub

    Private Sub txNroMatric_Change() Handles txNroMatric.Change
        If Not fLoading Then
            CRTBAR1.CR_SetBarra("2221102")
        End If
    End Sub

    Private Sub txNroRegistro_Change() Handles txNroRegistro.Change
        If Not fLoading Then
            CRTBAR1.CR_SetBarra("2221102")
        End If
    End Sub

    Private Sub sLimpaTela()
        txeDataInicio.Text = ""
        txeDataTermino.Text = ""
        ' No type is selected afterwards, so SALVA requires the user to pick one.
        cbTpCondicao.ListIndex = -1
        txCodEmpresa.Text = ""
        txNroFilial.Text = ""
        txNroMatric.Text = ""
        txNroRegistro.Text = ""
    End Sub

    Private Sub sMostraGrid()
        Dim iLinha As Short

        On Error GoTo TrataErro

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        With grCot
            ' Setting one row clears old data but keeps the header; rows are then re-created to
            ' fill the visible height, for example 4700 / 235 gives 20.
            .Rows = 1
            .Rows = .Height / 235
            With oHstCdDif
                .CodPessoa = lCodPessoa
                ' Asks for every record of the person; an immediate nonzero Retorno means none,
                ' and the grid stays empty.
                .TotalSet = True
                Call .MontaSet()
                If .Retorno <> 0 Then
                    CRTBAR1.CR_SetBarra("1222201") 'Deixa eneabled os botões inclui, sai e impressão
                    GoTo SaidaFunction
                End If

                ' Row 0 is the header, so data starts at row 1.
                iLinha = 1
                Do While .Retorno = 0
                    grCot.Row = iLinha

                    grCot.Col = 0 'Data Inicio
                    grCot.ColAlignment(0) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
                    grCot.Text = VBLibrary.VB6Methods.Format6(.DataInicio, "dd/mm/yyyy", 0, 0)

                    grCot.Col = 1 'Código
                    grCot.ColAlignment(1) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
                    grCot.Text = CStr(.TpCondicao)

                    grCot.Col = 2 'Denominação
                    grCot.ColAlignment(2) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
                    ' The names include code 3, which has no combo entry, so records of that type
                    ' are still displayed; unknown codes show an empty name.
                    Select Case .TpCondicao
                        Case 1
                            grCot.Text = "Insalubridade"
                        Case 2
                            grCot.Text = "Periculosidade"
                        Case 3
                            grCot.Text = "Fator de Risco"
                        Case 4
                            grCot.Text = "Membro SESMT"
                        Case 5
                            grCot.Text = "Designado da CIPA"
                        Case 6
                            grCot.Text = "Trabalhador treinado para utilização de material de primeiros socorros"
                        Case 7
                            grCot.Text = "Autorizado a trabalhar em instalações elétricas"
                        Case 8
                            grCot.Text = "Autorizado a operar e intervir em máquinas"
                        Case 9
                            grCot.Text = "Responsável técnico pela segurança em espaço confinado"
                        Case Else
                            grCot.Text = ""
                    End Select

                    grCot.Col = 3 'Data Termino
                    grCot.ColAlignment(3) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
                    grCot.Text = VBLibrary.VB6Methods.Format6(.DataTermino, "dd/mm/yyyy", 0, 0)

                    grCot.Col = 4 'Empresa
                    grCot.ColAlignment(4) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
                    grCot.Text = .CodEmpresa

                    grCot.Col = 5 'Filial
                    grCot.ColAlignment(5) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
                    grCot.Text = CStr(.NroFilial)

                    grCot.Col = 6 'Matricula
                    grCot.ColAlignment(6) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
                    grCot.Text = CStr(.NroMatrExterno)

                    grCot.Col = 7 'Nro Registro
                    grCot.ColAlignment(7) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
                    grCot.Text = CStr(.NroRegistro)

                    iLinha = iLinha + 1
                    ' Grows the grid one row ahead of the writes: with 20 rows (0 to 19), writing
                    ' row 19 makes iLinha 20, so Rows becomes 21.
                    If iLinha > grCot.Rows - 1 Then grCot.Rows = iLinha + 1

                    ' Advances to the next record; the loop ends when Retorno becomes nonzero.
                    Call .LeProximo()

                    ' Keeps the form responsive while many records are loaded.
                    VBLibrary.VB6Methods.DoEvents6()
                Loop 'enquanto houver SETS disponíveis

            End With 'oHstCdDif
            CRTBAR1.CR_SetBarra("1222201") 'Deixa eneabled os botões inclui, sai e impressão
        End With 'GrCot
SaidaFunction:
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub

TrataErro:
        Dim iResult As Short
        ' Errors during loading are reported as "Exibição da Tela" and the pointer is restored at
        ' SaidaFunction.
        iResult = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, vbCritical, "Exibição da Tela", 0)
        Resume SaidaFunction
    End Sub
End Class
