' Maintains the list of candidates and members for the committee record held in
' O_SAU.P_cipCodCIPA, within the current company. Form_Load creates the member store oCIPAM and
' the person lookup oMat on the shared connection, starts the person selector CRMATR1 and fills
' the grid. Clicking a row loads that member into the edit fields. The toolbar handler then
' includes, saves, deletes or prints through oCIPAM and the report manager, reloading the grid
' after each change. The form-level lCodPessoa, lMatricula, lfModoEdicao and lfLoading carry the
' selection, the insert-or-edit mode and the loading state between these handlers, so the order in
' which handlers set them matters.
#Region " Option Statements "

Option Explicit On

#End Region

#Region " Imports Statements "

Imports ADODB
Imports VBLibrary

#End Region

''' <summary>
''' Edit form for committee members; every data access goes through oCIPAM and oMat, except
''' SequenciaNumerica, which queries the connection directly.
''' </summary>
Friend Class f77CIPA_Candidatos
	Inherits VB6Form
    '=================================================================
    Private lfCancela As Short
    ''' <summary>
    ''' Holds 1 while a new member is being included and 0 otherwise; it is passed to Salva and
    ''' picks "Inclui" or "Edita" in the audit text.
    ''' </summary>
    Private lfModoEdicao As Short
    ''' <summary>
    ''' True while Form_Load or sBuscaMembro fill controls from code, so the change and click
    ''' handlers do not enable Save and Cancel for changes the user did not make.
    ''' </summary>
    Private lfLoading As Boolean
    ''' <summary>
    ''' Created in Form_Load on the shared connection and set to Nothing in Form_Unload.
    ''' </summary>
    Private oCIPAM As o76CIPAMembros
    Private oMat As oMatrExterna

    ''' <summary>
    ''' Holds -1 when no person is selected, and is then logged in the audit text as "-1".
    ''' </summary>
    Private lMatricula As Integer
    ''' <summary>
    ''' Holds -1 when no person is selected; SALVA and EXCLUI refuse to run with message 190 in that
    ''' case.
    ''' </summary>
    Private lCodPessoa As Integer
    ''' <summary>
    ''' Output of sBuscaPessoa, read by sCarregaMatriculas for the Nome column.
    ''' </summary>
    Private sNomePessoa As String = ""

    ''' <summary>
    ''' Replaced by a fresh instance in Form_Load before the preview settings are applied.
    ''' </summary>
    Dim Report1 As New CRRelMgr80.CRGerenciadorRelatorios
    '=================================================================
    Private Sub cmdPlist_Click()
        ' Shows the hourglass; PL1_TrapError restores the default pointer if the picklist reports
        ' an error.
        Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass

        PL1.DBClasse = HSIS.BDClasse
        PL1.DBConexao = HSIS.BDConexao
        PL1.Tipo = CRPLst80.crEnumTipoPickList.crPLCadastral
        PL1.Titulo = "Cargos CIPA"
        PL1.Sql = "CARGOCIP"
        PL1.Ativa()
    End Sub
    ''' <summary>
    ''' Rebuilds the grid from every member of the current committee, resolving each person's name
    ''' through sBuscaPessoa and storing the person code in column 5 for grid_Click.
    ''' </summary>
    Private Sub sCarregaMatriculas()
        On Error GoTo L1
        ' Dropping to one row clears the old data while keeping header row 0; going back to 8
        ' gives seven blank data rows.
        grid.Rows = 1
        grid.Rows = 8

        With oCIPAM
            .CodEmpresa = HSIS.CodEmpresa
            .CodCIPA = O_SAU.P_cipCodCIPA
            .TotalSet = True
            .MontaSet(False)

            Dim lLinha As Short
            lLinha = 1

            While .Retorno = 0
                grid.Row = lLinha

                grid.Col = 0
                ' This call overwrites lCodPessoa and lMatricula, so after a reload they hold the
                ' values of the last member read, or -1 if that lookup failed.
                sBuscaPessoa(.CodPessoa)

                grid.ColAlignment(0) = MSFlexGridLib.AlignmentSettings.flexAlignCenterTop
                grid.CellFontBold = True
                grid.Text = CStr(.NroSeq)

                grid.Col = 1
                grid.Text = sNomePessoa

                grid.Col = 2
                grid.Text = CStr(.ESDataIniEstabilidade)
                grid.ColAlignment(2) = MSFlexGridLib.AlignmentSettings.flexAlignCenterTop

                grid.Col = 3
                grid.Text = CStr(.DataFimEstabilidade)
                grid.ColAlignment(3) = MSFlexGridLib.AlignmentSettings.flexAlignCenterTop

                grid.Col = 4
                grid.Text = CStr(.Votos)
                grid.ColAlignment(4) = MSFlexGridLib.AlignmentSettings.flexAlignCenterTop

                grid.Col = 5
                ' Column 5 has no header or width in Form_Load, but grid_Click reads the person
                ' code from it.
                grid.Text = CStr(.CodPessoa)

                lLinha = CShort(lLinha + 1)
                ' Keeps one empty row after the last member; for example, after writing row 7
                ' lLinha becomes 8 and Rows grows to 9, and clicking that empty row cancels the
                ' edit.
                If lLinha > grid.Rows - 1 Then grid.Rows = lLinha + 1
                .LeProximo()
            End While

        End With
L0:
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub
' Any error is reported with the "Montagem da Grade" caption, then L0 restores the pointer.
L1:
        CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString(), 0S, "Montagem da Grade")
        Resume L0
    End Sub
    ''' <summary>
    ''' Looks up a person code through oMat and leaves the result in the form fields; all three are
    ''' reset first, so a failed or erroring lookup leaves -1 and an empty name.
    ''' </summary>
    Private Sub sBuscaPessoa(ByVal pCodPessoa As Integer)
        ' Errors raised by BuscaPessoa are skipped, and the Retorno test then decides whether the
        ' reset values are replaced.
        On Error Resume Next

        lMatricula = -1
        sNomePessoa = ""
        lCodPessoa = -1

        With oMat
            .CodPessoa = pCodPessoa
            .BuscaPessoa()

            If .Retorno = 0 Then
                lMatricula = .NroMatrExterno
                sNomePessoa = .NomeExtenso
                lCodPessoa = pCodPessoa
            End If
        End With
    End Sub
    ''' <summary>
    ''' Loads the member whose person code is in lCodPessoa (set by grid_Click) into the edit
    ''' controls and switches to edit mode.
    ''' </summary>
    Private Sub sBuscaMembro()
        On Error GoTo L1
        Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass
        ' Set before CR_SetPessoa and the option buttons change, so CRMATR1_Resposta and the click
        ' handlers do not enable Save for this programmatic fill.
        lfLoading = True

        Me.frMembro.Enabled = True
        ' Locks the selector so an existing member's person cannot be swapped; INCLUI unlocks it.
        CRMATR1.CR_iBloqueado = True

        With oCIPAM
            .CodEmpresa = HSIS.CodEmpresa
            .CodCIPA = O_SAU.P_cipCodCIPA
            .CodPessoa = lCodPessoa
            ' False asks MontaSet for this one person's record instead of the whole committee.
            .TotalSet = False
            .MontaSet(False)

            If .Retorno = 0 Then
                Dim iRet As Short
                iRet = CShort(CRMATR1.CR_SetPessoa(lCodPessoa))

                Me.txtVotos.Text = CStr(.Votos)
                Me.txtDataIniEstab.Text = CStr(.ESDataIniEstabilidade)
                Me.txtDataFimEstab.Text = CStr(.DataFimEstabilidade)

                ' Situacao 1 means inscribed; any other value shows the elected option.
                If .Situacao = 1 Then
                    Me.optInscrito.Value = True
                Else
                    ' Runs with lfLoading still True, so optEleito_Click does not replace the end
                    ' date just loaded with its one-year default.
                    Me.optEleito.Value = True
                End If

                Me.txtNumero.Text = CStr(.NroSeq)
                Me.txObserv.Text = .Observacao

                ' A later SALVA then edits this record instead of inserting one.
                lfModoEdicao = 0
            End If
        End With

L0:
        lfLoading = False
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub

L1:
        CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString(), 0S, "Busca Dados")
        Resume L0
    End Sub
    Private Sub CRMATR1_Erro(ByVal CodErro As Integer, ByVal Descricao As String, ByVal Onde As String, ByVal Tipo As Short) Handles CRMATR1.Erro
        Dim iRet As Short
        iRet = CR77Lib.oErr.CR_ExibeErros(CodErro, Descricao, 16S, "Seleção de Matrícula", Tipo)
    End Sub
    ''' <summary>
    ''' Receives the selector's result and records the chosen person; a negative Status clears the
    ''' selection to -1, which blocks SALVA and EXCLUI.
    ''' </summary>
    Private Sub CRMATR1_Resposta(ByVal Status As Boolean) Handles CRMATR1.Resposta
        ' Lets pending window messages run before the selection is read.
        VB6Methods.DoEvents6()

        If Status Then
            lCodPessoa = Me.CRMATR1.CR_oCodPessoa
            lMatricula = Me.CRMATR1.CR_oMatricula

            ' Save and Cancel are enabled only when the user picked the person, not when
            ' sBuscaMembro set it.
            If Not lfLoading Then
                CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.tbbSALVA, CRToolBar80.crEnumTBBotaoStatus.tbnHabilitado)
                CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.tbbCANCELA, CRToolBar80.crEnumTBBotaoStatus.tbnHabilitado)
            End If

        Else
            lCodPessoa = -1
            lMatricula = -1
        End If
    End Sub
    ''' <summary>
    ''' Dispatches toolbar buttons by key; errors are shown with the "Operação" caption and L6
    ''' restores the pointer.
    ''' </summary>
    Private Sub CRTBAR1_Clicado(ByVal Button As VB6Button) Handles CRTBAR1.Clicado
        Dim iRet As Short
        On Error GoTo L7

        Select Case Button.Key
            Case "SAI"
                VB6Methods.Unload6(Me)
                Exit Sub

            Case "INCLUI"
                If Not CR77Lib.CR_f76ChecaUsrPriv(O_SAU.O_Priv.CadCipas, CRSegMgr80.crEnumPrivilegios.priGRAVA, 0) Then Exit Sub

                ' Clicking Cancel first clears the screen and sets lfModoEdicao to 0, so insert
                ' mode has to be set after this call.
                CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.tbbCANCELA)
                lfModoEdicao = 1

                CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.tbbALTERA, CRToolBar80.crEnumTBBotaoStatus.tbnDesabilitado)

                Me.frMembro.Enabled = True

                With CRLibMatric.MATRIC
                    .Cadastro = CRSelMat80.crEnumTipoCadastro.Todos
                    .Pessoa = CRSelMat80.crEnumTipoPessoa.crPFisica
                    ' Unlike Form_Load, which accepts every situation, new candidates are limited
                    ' to active people.
                    .Situacao = CRSelMat80.crEnumUltimaSituacao.crSituacaoAtiva
                    .PermiteSelecao = True

                    CRLibMatric.CR_fStartMATRIC(Me.CRMATR1)
                End With

                ' Proposes the next sequence number for this company and committee, for example 8
                ' when the highest stored number is 7.
                Me.txtNumero.Text = CStr(Me.SequenciaNumerica(HSIS.CodEmpresa, O_SAU.P_cipCodCIPA))

                CRMATR1.CR_iBloqueado = False

                CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.tbbCANCELA, CRToolBar80.crEnumTBBotaoStatus.tbnHabilitado)

            Case "SALVA"
                If Not CR77Lib.CR_f76ChecaUsrPriv(O_SAU.O_Priv.CadCipas, CRSegMgr80.crEnumPrivilegios.priGRAVA, 0) Then Exit Sub

                If lCodPessoa = -1 Then
                    CR77Lib.oErr.CR_Msg(190S, 16S, "Crítica")
                    Exit Sub
                End If

                ' txtVotos_Change keeps the text numeric, so the conversion does not fail; an
                ' elected member with zero votes is rejected.
                If Me.optEleito.Value And CDbl(Me.txtVotos.Text) = 0 Then
                    VB6Methods.MsgBox6("Número de votos inválido para candidato eleito!", MsgBoxStyle.Information, "Crítica")
                    Me.txtVotos.SetFocus()
                    Exit Sub
                End If

                Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass

                With oCIPAM
                    .CodEmpresa = HSIS.CodEmpresa
                    .CodCIPA = O_SAU.P_cipCodCIPA
                    .CodPessoa = lCodPessoa

                    .Votos = CInt(Me.txtVotos.Text)

                    ' An empty or invalid start date is replaced by today's date before the
                    ' formatted text is stored.
                    If Not VB6Methods.IsDate6(txtDataIniEstab.FormattedText) Then Me.txtDataIniEstab.Text = CStr(Today)
                    .ESDataIniEstabilidade = txtDataIniEstab.FormattedText
                    ' Inscribed members keep the committee start date as their stability end; only
                    ' elected members (Situacao 0) take the typed end date.
                    .DataFimEstabilidade = O_SAU.P_cipDataInicio

                    If optInscrito.Value Then
                        .Situacao = 1S
                    Else
                        .Situacao = 0S
                        .DataFimEstabilidade = txtDataFimEstab.FormattedText
                    End If

                    .NroSeq = CInt(txtNumero.Text)
                    .Observacao = txObserv.Text

                    Dim iRet2 As Short
                    iRet2 = CShort(.BuscaChave())
                    ' Inserts or updates according to lfModoEdicao.
                    .Salva(lfModoEdicao)

                    ' The receipt prompt runs before the reload and Cancel below, so txtNumero
                    ' still holds the number sImprime filters on.
                    If .Retorno = 0 AndAlso optInscrito.Value Then
                        If VB6Methods.MsgBox6("Deseja imprimir o comprovante de inscrição do candidato?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Atenção") = MsgBoxResult.Yes Then
                            sImprime()
                        End If
                    End If

                    If .Retorno = 0 Then
                        ' Written before lfModoEdicao is reset, so it records the right action,
                        ' for example "Membros da CIPA/Inclui/Matr.: 57".
                        CR77Lib.oAudit.CR_Registra("Membros da CIPA/" & If(lfModoEdicao = 1, "Inclui", "Edita") & "/Matr.: " & CStr(lMatricula))
                        sCarregaMatriculas()

                        CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.tbbCANCELA)
                        lfModoEdicao = 0

                    ' Retorno values above 2 are passed to CR_Msg as a message number; 1 and 2
                    ' show no message here.
                    ElseIf .Retorno > 2 Then
                        CR77Lib.oErr.CR_Msg(.Retorno, 16S, "Salva")
                    End If
                End With

            Case "EXCLUI"
                ' Deletion needs the delete privilege rather than the write privilege used by
                ' INCLUI and SALVA.
                If Not CR77Lib.CR_f76ChecaUsrPriv(O_SAU.O_Priv.CadCipas, CRSegMgr80.crEnumPrivilegios.priEXCLUI, 0) Then Exit Sub

                If lCodPessoa = -1 Then
                    CR77Lib.oErr.CR_Msg(190S, 16S, "Crítica")
                    Exit Sub
                End If

                Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass

                ' Any answer other than Yes leaves through Exit Select to L6, which restores the
                ' pointer.
                If CR77Lib.oErr.CR_Msg(12S, 292S, "Exclusão") <> vbYes Then Exit Select

                With oCIPAM
                    .CodEmpresa = HSIS.CodEmpresa
                    .CodCIPA = O_SAU.P_cipCodCIPA
                    .CodPessoa = lCodPessoa
                    .Exclui()

                    If .Retorno = 0 Then
                        CR77Lib.oAudit.CR_Registra("Membros da CIPA/" & "Exclui" & "/Matr.: " & CStr(lMatricula))
                        sCarregaMatriculas()

                        CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.tbbCANCELA)
                        lfModoEdicao = 0

                    End If
                End With

            ' Clears the edit area and leaves only Include enabled; sLimpaTela runs first, so any
            ' Save enabled by its text changes is disabled again below.
            Case "CANCELA"
                sLimpaTela()

                Me.frMembro.Enabled = False

                CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.tbbALTERA, CRToolBar80.crEnumTBBotaoStatus.tbnDesabilitado)
                CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.tbbSALVA, CRToolBar80.crEnumTBBotaoStatus.tbnDesabilitado)
                CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.tbbCANCELA, CRToolBar80.crEnumTBBotaoStatus.tbnDesabilitado)
                CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.tbbEXCLUI, CRToolBar80.crEnumTBBotaoStatus.tbnDesabilitado)

                CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.tbbINCLUI, CRToolBar80.crEnumTBBotaoStatus.tbnHabilitado)
                lfModoEdicao = 0

            Case "IMPRIME"
                sImprime()
                VB6Methods.DoEvents6()
        End Select

L6:
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub

L7:
        iRet = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16S, "Operação", 0S)
        Resume L6
    End Sub
    ''' <summary>
    ''' Prints the inscription receipt for the member number in txtNumero, filtered by company,
    ''' committee and sequence.
    ''' </summary>
    Private Sub sImprime()
        Dim wOrdem As String = ""
        Dim wNomeRptIndividual As String = ""

        On Error GoTo L1
        Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass

        If Me.txtNumero.Text = "" Then
            VB6Methods.MsgBox6("Selecione um candidato para imprimir o recibo!", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' Logs the report on with the data source, user and password held in CR_oRegConexao.
        Report1.LogOnServer(CR77Lib.CR_oRegConexao.FonteDados, CR77Lib.CR_oRegConexao.UserID, CR77Lib.CR_oRegConexao.UserPWD)

        wNomeRptIndividual = "cipa_Recibo_Candidato"

        ' With company "01", committee "A" and number 3 this yields {SAU_CIPA.cipCodEmpresa} =
        ' '01' AND {SAU_CIPA.cipCodCipa} = 'A' and {SAU_CIPA_MEMBRO.cipNroSeq} = 3.
        wOrdem = "{SAU_CIPA.cipCodEmpresa} = '" & HSIS.CodEmpresa & "'" & _
                  " AND {SAU_CIPA.cipCodCipa} = '" & O_SAU.P_cipCodCIPA & "'" & _
                  " and {SAU_CIPA_MEMBRO.cipNroSeq} = " & Me.txtNumero.Text

        ' Formula 0 gets the company name with single quotes doubled so the formula string stays
        ' valid; formula 1 gets today's date in long format.
        Report1.SetFormula("NomEmpr= '" & Replace(CR77LibLogin.HSIS.NomeEmpresa, "'", "''") & "'", 0S)
        Report1.SetFormula("DataFicha= '" & VB6Methods.Format6(Today, "long date") & "'", 1S)


        Report1.SelectionFormula = wOrdem

        Report1.ReportFileName = CR77Lib.CR_f76MontaNomeExterno(wNomeRptIndividual, False, 0)
        ' A False result is reported with the report manager's own error code and message.
        If Report1.Action(1S) = False Then
            CR77Lib.oErr.CR_ExibeErros(Report1.CodErro, Report1.MsgErro, 16S, "Impressão", 0S)
        End If

L0:
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub

L1:
        CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16S, "Impressão", 0S)
        Resume L0
    End Sub
    ''' <summary>
    ''' Returns the highest cipNroSeq for the company and committee plus one, 1 when no member
    ''' exists yet (MAX gives NULL), and 0 if the query fails.
    ''' </summary>
    Public Function SequenciaNumerica(ByRef vCodEmp As String, ByRef vCodCipa As String) As Integer
        ' função que retorna qual o próximo numero da aplicação
        ' neste caso, na empresa
        Dim sCmd As String = ""
        Dim rRs As ADODB.Recordset

        On Error GoTo L1
        SequenciaNumerica = 0
        sCmd = ""
        sCmd = sCmd & " SELECT MAX(cipNroSeq) as MaxCod "
        sCmd = sCmd & " FROM SAU_CIPA_MEMBRO "
        ' Single quotes are doubled so the codes stay inside their SQL string literals.
        sCmd = sCmd & " WHERE cipCodEmpresa = '" & Replace(vCodEmp, "'", "''") & "' "
        sCmd = sCmd & " AND cipCodCIPA = '" & Replace(vCodCipa, "'", "''") & "' "
        rRs = HSIS.BDConexao.Execute(sCmd)

        ' For a stored maximum of 12 this returns 13.
        SequenciaNumerica = CInt(If(Not IsDBNull(rRs.Fields("MaxCod").Value), rRs.Fields("MaxCod").Value + 1, 1))

L0:
        rRs = Nothing
        Exit Function
L1:
        CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16S, "Carga das Empresas", 0S)
        Resume L0
    End Function
    ''' <summary>
    ''' Initialises the status bar, report manager, data helpers and grid, then starts the person
    ''' selector; the grid is filled only if the selector starts, otherwise the form unloads.
    ''' </summary>
    Private Sub Form_Load() Handles MyBase.Load
        CR77Lib.setaHelpContextID(Me)
        CR77LibView.CR_s76CenterForm(Me)

        CRTBAR1.CR_MostraTitulo(CR77LibLogin.HSIS.MostraTituloTBar)
        CRTBAR1.CR_SetBarra("1022201")
        'Inicialização do Status Bar da Janela
        With stBar
            ' The panels show the committee code, its denomination, and its start and end dates.
            .Panels(1).Text = O_SAU.P_cipCodCIPA
            .Panels(2).Text = O_SAU.P_cipDenominacao
            .Panels(3).Text = CStr(O_SAU.P_cipDataInicio)
            .Panels(4).Text = CStr(O_SAU.P_cipDataFim)
        End With

        Report1 = New CRRelMgr80.CRGerenciadorRelatorios
        CR77LibRelats.CR_s77SetRPreviewDim(Report1, "CIPA's")

        oMat = New oMatrExterna
        With oMat
            .BD = CR77LibLogin.HSIS.BDConexao
            .TipoBanco = CR77LibLogin.HSIS.BDClasse
        End With

        oCIPAM = New o76CIPAMembros
        With oCIPAM
            .BD = CR77LibLogin.HSIS.BDConexao
            .TipoBanco = CR77LibLogin.HSIS.BDClasse
        End With

        lfModoEdicao = 0
        ' Stays True until the grid is filled, so controls set during load do not enable Save.
        lfLoading = True
        lfCancela = 0

        'Inicializa o grid
        With grid
            .Rows = 8
            ' Six columns, but only five get headers; the sixth holds the person code for
            ' grid_Click.
            .Cols = 6

            .Row = 0
            .Col = 0

            .ColWidth(0) = 1095
            .CellAlignment = MSFlexGridLib.AlignmentSettings.flexAlignCenterTop
            .Text = "Número"

            .Col = 1
            .ColWidth(1) = 3000
            .Text = "Nome"

            .Col = 2
            .ColWidth(2) = 1200
            .CellAlignment = MSFlexGridLib.AlignmentSettings.flexAlignCenterTop
            .Text = "Ini.Estab."

            .Col = 3
            .ColWidth(3) = 1200
            .CellAlignment = MSFlexGridLib.AlignmentSettings.flexAlignCenterTop
            .Text = "Fim Estab."

            .Col = 4
            .ColWidth(4) = 1100
            .CellAlignment = MSFlexGridLib.AlignmentSettings.flexAlignCenterTop
            .Text = "Votos"

        End With

        With CRLibMatric.MATRIC
            .Cadastro = CRSelMat80.crEnumTipoCadastro.Todos
            .Pessoa = CRSelMat80.crEnumTipoPessoa.crPFisica
            ' On load every situation is accepted, so existing members are found whatever their
            ' current situation.
            .Situacao = CRSelMat80.crEnumUltimaSituacao.crSituacaoTodos
            .PermiteSelecao = True

            If CRLibMatric.CR_fStartMATRIC(Me.CRMATR1) Then
                sCarregaMatriculas()
                lfLoading = False
            Else
                VB6Methods.Unload6(Me)
            End If
        End With
    End Sub
    ''' <summary>
    ''' Releases both helpers and clears the form's default instance, so the next opening builds a
    ''' fresh form.
    ''' </summary>
    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        On Error Resume Next

        oMat = Nothing
        oCIPAM = Nothing
        My.Forms.f77CIPA_Candidatos = Nothing

        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
    End Sub
    Private Sub sLimpaTela()
        Me.CRMATR1.CR_Reset()
        ' Votes reset to "0" rather than empty, which txtVotos_Change would force anyway.
        Me.txtVotos.Text = CStr(0)
        Me.txtDataIniEstab.Text = ""
        Me.txtDataFimEstab.Text = ""
        Me.txtNumero.Text = ""
        Me.txObserv.Text = ""
    End Sub
    ''' <summary>
    ''' Loads the clicked member and switches the toolbar to edit mode; a row with an empty first
    ''' column acts as Cancel.
    ''' </summary>
    Private Sub grid_Click() Handles grid.Click
        With grid
            .Col = 0
            If .Text = "" Then
                CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.tbbCANCELA)
                Exit Sub
            End If

            .Col = 5
            ' The person code comes from hidden column 5, filled by sCarregaMatriculas.
            lCodPessoa = CInt(.Text)

            sBuscaMembro()

            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.tbbALTERA, CRToolBar80.crEnumTBBotaoStatus.tbnHabilitado)
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.tbbCANCELA, CRToolBar80.crEnumTBBotaoStatus.tbnHabilitado)
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.tbbEXCLUI, CRToolBar80.crEnumTBBotaoStatus.tbnHabilitado)
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.tbbINCLUI, CRToolBar80.crEnumTBBotaoStatus.tbnDesabilitado)
        End With


    End Sub
    ''' <summary>
    ''' Like the other change handlers here, it enables Save and Cancel only for user edits, not
    ''' while lfLoading is True.
    ''' </summary>
    Private Sub Option1_Click()
        If lfLoading Then Exit Sub
        CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.tbbSALVA, CRToolBar80.crEnumTBBotaoStatus.tbnHabilitado)
        CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.tbbCANCELA, CRToolBar80.crEnumTBBotaoStatus.tbnHabilitado)

    End Sub
    Private Sub opESTipoMembro_Click(ByRef Index As Short)
        If lfLoading Then Exit Sub
        CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.tbbSALVA, CRToolBar80.crEnumTBBotaoStatus.tbnHabilitado)
        CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.tbbCANCELA, CRToolBar80.crEnumTBBotaoStatus.tbnHabilitado)
    End Sub
    Private Sub optEleito_Click() Handles optEleito.Click
        If lfLoading Then Exit Sub
        CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.tbbSALVA, CRToolBar80.crEnumTBBotaoStatus.tbnHabilitado)
        CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.tbbCANCELA, CRToolBar80.crEnumTBBotaoStatus.tbnHabilitado)

        ' Choosing Elected proposes a stability end one year after the committee end date.
        Me.txtDataFimEstab.Text = CStr(VB6VariantMethods.DateAdd6("yyyy", 1, O_SAU.P_cipDataFim))
    End Sub
    Private Sub optInscrito_Click() Handles optInscrito.Click
        If lfLoading Then Exit Sub
        CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.tbbSALVA, CRToolBar80.crEnumTBBotaoStatus.tbnHabilitado)
        CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.tbbCANCELA, CRToolBar80.crEnumTBBotaoStatus.tbnHabilitado)
    End Sub
    Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change


    End Sub
    ''' <summary>
    ''' Reports picklist errors and restores the pointer set by cmdPlist_Click.
    ''' </summary>
    Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError
        CR77Lib.oErr.CR_TrataErros(CodErro, Descricao, 16S, "Picklist")
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
    End Sub
    Private Sub txCodCargoCIPA_Change()
        If lfLoading Then Exit Sub
        CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.tbbSALVA, CRToolBar80.crEnumTBBotaoStatus.tbnHabilitado)
        CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.tbbCANCELA, CRToolBar80.crEnumTBBotaoStatus.tbnHabilitado)
    End Sub
    Private Sub txeDataFimEstabil_Change()
        If lfLoading Then Exit Sub
        CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.tbbSALVA, CRToolBar80.crEnumTBBotaoStatus.tbnHabilitado)
        CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.tbbCANCELA, CRToolBar80.crEnumTBBotaoStatus.tbnHabilitado)
    End Sub
    Private Sub txeDataFimMandato_Change()
        If lfLoading Then Exit Sub
        CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.tbbSALVA, CRToolBar80.crEnumTBBotaoStatus.tbnHabilitado)
        CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.tbbCANCELA, CRToolBar80.crEnumTBBotaoStatus.tbnHabilitado)
    End Sub
    Private Sub txObserv_Change() Handles txObserv.Change
        If lfLoading Then Exit Sub
        CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.tbbSALVA, CRToolBar80.crEnumTBBotaoStatus.tbnHabilitado)
        CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.tbbCANCELA, CRToolBar80.crEnumTBBotaoStatus.tbnHabilitado)

    End Sub
    Private Sub txtDataFimEstab_Change() Handles txtDataFimEstab.Change
        If lfLoading Then Exit Sub

        CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.tbbSALVA, CRToolBar80.crEnumTBBotaoStatus.tbnHabilitado)
        CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.tbbCANCELA, CRToolBar80.crEnumTBBotaoStatus.tbnHabilitado)
    End Sub
    Private Sub txtDataFimEstab_GotFocus() Handles txtDataFimEstab.GotFocus
        ' An empty end date defaults to the committee start date, which matches what SALVA stores
        ' for inscribed members.
        If txtDataFimEstab.Text = "" Then txtDataFimEstab.Text = CStr(O_SAU.P_cipDataInicio)
        ' Selecting the whole text lets typing replace the proposed date.
        txtDataFimEstab.SelStart = 0
        txtDataFimEstab.SelLength = VB6Methods.Len6(txtDataFimEstab.Text)
    End Sub
    Private Sub txtDataIniEstab_Change() Handles txtDataIniEstab.Change
        If lfLoading Then Exit Sub

        CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.tbbSALVA, CRToolBar80.crEnumTBBotaoStatus.tbnHabilitado)
        CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.tbbCANCELA, CRToolBar80.crEnumTBBotaoStatus.tbnHabilitado)

    End Sub
    Private Sub txtDataIniEstab_GotFocus() Handles txtDataIniEstab.GotFocus
        ' An empty start date defaults to today, matching the default SALVA applies to invalid
        ' dates.
        If txtDataIniEstab.Text = "" Then txtDataIniEstab.Text = CStr(Today)
        txtDataIniEstab.SelStart = 0
        txtDataIniEstab.SelLength = VB6Methods.Len6(txtDataIniEstab.Text)
    End Sub
    Private Sub txtVotos_Change() Handles txtVotos.Change
        ' Any non-numeric text, including empty, becomes "0" and is selected; the check runs even
        ' while loading, which keeps CDbl and CInt in SALVA from failing.
        If Not VB6Methods.IsNumeric6(txtVotos.Text) Then
            txtVotos.Text = CStr(0)
            txtVotos.SelStart = 0
            txtVotos.SelLength = VB6Methods.Len6(txtVotos.Text)
        End If

        If lfLoading Then Exit Sub
        CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.tbbSALVA, CRToolBar80.crEnumTBBotaoStatus.tbnHabilitado)
        CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.tbbCANCELA, CRToolBar80.crEnumTBBotaoStatus.tbnHabilitado)
    End Sub
    Private Sub txtVotos_GotFocus() Handles txtVotos.GotFocus
        ' Selects the whole value so typing replaces it.
        txtVotos.SelStart = 0
        txtVotos.SelLength = VB6Methods.Len6(txtVotos.Text)
    End Sub
End Class
