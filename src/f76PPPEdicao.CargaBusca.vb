' Lets the user browse employee registrations, pick lotações, matrículas or rescission selection
' ids from one shared pick list, and act on a chosen record from a toolbar. Form_Load gives each
' data-access object the session connection and database class, sets the screen defaults, reads
' the search block size from the registry and runs an initial search. cmdPLst_Click configures PL1
' for an index and stores it in PL1.Indice; PL1_Change then uses that index to decide which
' controls receive the returned code and description. Clicking a tree node whose Tag starts with
' "%" parses its text and tag into O_SAU and enables the print button. Toolbar inclusion, deletion
' and printing each check a privilege first, and deletion goes through oSauPPP and then reloads
' the list.
Imports VBLibrary

Partial Friend Class f76PPPEdicao
    Inherits VBLibrary.VB6Form

    ' Names this screen uses unqualified: pick list kinds (both read Sql), privileges, the print button and its states, the Enter key.
    Private Const PLST_TABELA As CRPLst80.crEnumTipoPickList = CRPLst80.crEnumTipoPickList.crPLTabela
    Private Const PLST_MATRICULA As CRPLst80.crEnumTipoPickList = CRPLst80.crEnumTipoPickList.crPLListaMatricula
    Private Const SEG_INCLUSAO As Integer = CRSegMgr80.crEnumPrivilegios.Incluir
    Private Const SEG_EXCLUSAO As Integer = CRSegMgr80.crEnumPrivilegios.Excluir
    Private Const SEG_IMPRESSAO As Integer = CRSegMgr80.crEnumPrivilegios.Imprimir
    Private Const TBB_IMPRIME As Short = CRToolBar80.crEnumTBBotoes.crTBImprime
    Private Const TBB_BOT_HABILITADO As Short = CRToolBar80.crEnumTBBotaoStatus.crTBHabilitado
    Private Const TBB_BOT_DESABILITADO As Short = CRToolBar80.crEnumTBBotaoStatus.crTBDesabilitado
    Private Const KEY_RETURN As Short = VBLibrary.VBRUN.KeyCodeConstants.vbKeyReturn

    ''' <summary>
    ''' Used for deletion; its SubstituicaoPPP is forced to 1 only for the Exclui call and then
    ''' restored from O_SAU options.
    ''' </summary>
    Private oSauPPP As New oSauPPP
    Private sTipoPessoa As String = ""
    ''' <summary>
    ''' Filled in Form_Load from CR_fUnicoAgrupMatr and passed to CR_fGetMatrInicial by the reset
    ''' button.
    ''' </summary>
    Private sCodAgrupMatr As String = ""
    ''' <summary>
    ''' Stays empty unless Form_Load finds a non-empty grouping; it filters the matrícula pick list
    ''' query and every CR_fGetMatrOuPessoa lookup on this screen.
    ''' </summary>
    Private sCodAgrupMatrE As String = ""
    ''' <summary>
    ''' Must initialise successfully in Form_Load, otherwise the form unloads before the other
    ''' objects are wired.
    ''' </summary>
    Private oHistSal As New CRHstSal80.CRHistoricoSalarial

    'LAUDO DE EXPOSIÇÃO AGENTES NOCIVOS
    'Atividade principal - histórica da rescisão
    Private sDescrAtiv As String = ""
    Private sDescrFuncao As String = ""
    Private sExmRel As String = ""
    Private sGratFuncao As String = ""
    ''' <summary>
    ''' Each of these objects gets HSIS.BDConexao and HSIS.BDClasse in Form_Load through BD and
    ''' TipoBanco, except oSauExAud, which takes them through BDConexao and BDClasse.
    ''' </summary>
    Private oExMdPes As New oSauExmPess
    Private oSauExAud As New o76ExameAudiometrico
    Private oSauMdRsp As New oSauMedResp
    Private oHstADO As New oHistAcDoeOc
    Private oSauCat As New oSauPPPCAT
    Private oHstLot As New o76HistoricoLotacao
    Private oHstGfip As New o76HistoricoCodGfip
    Private oSauHistProf As New oSauPPPHistProf
    Private oSauCargos As New oSauPPPCargos
    Private oSauDescr As New oSauPPPDescr
    Private oSauMpRsc As New o76SauMapaRisco
    Private oEquip As New oSauMpRsEqp
    Private oSauExpos As New oSauPPPExpos
    Private oSauExames As New oSauPPPExames

    <DebuggerNonUserCode()>
    Public Sub New()
        InitializeComponents()
    End Sub

#Region "Picklist"
    ''' <summary>
    ''' Index selects the query and is copied into PL1.Indice, so PL1_Change can route the result
    ''' back to the matching controls. Each Sql string starts at the table name and carries its own
    ''' WHERE clause, while ordering is supplied separately.
    ''' </summary>
    Private Sub cmdPLst_Click(ByRef Index As Short)
        Dim sSql As String = ""
        Dim iVal As Integer

        ' The hourglass set here is restored by each early exit below, by PL1_Change, or by
        ' PL1_TrapError.
        MousePointer = vbHourglass
        PL1.DBClasse = HSIS.BDClasse
        PL1.DBConexao = HSIS.BDConexao
        PL1.Indice = Index
        Select Case Index
            ' Indices 0 and 1 run the same lotação query and differ only in which text box
            ' PL1_Change fills.
            Case 0, 1
                With PL1
                    .Tipo = PLST_TABELA
                    .Titulo = "Lotação"
                    .Campo1 = "lotCodLotacao"
                    .Campo2 = "lotDenominacao"
                    sSql = "LOTACAO " &
                           "WHERE lotCodEmpresa='" & P_EmpLotac & "' " &
                           "AND lotHabilitado=0"
                    .Sql = sSql
                    .SqlOrdCod = "ORDER BY lotCodLotacao ASC"
                    .SqlOrdAlfa = "ORDER BY lotDenominacao ASC"
                End With
            Case 2
                With PL1
                    .Tipo = PLST_MATRICULA
                    .Titulo = "Matrículas"
                    sSql = "MATRICULA_EXTERNA " &
                           "WHERE mteCodEmpresa = '" & HSIS.CodEmpresa & "' " &
                           "and mteCodAgrupMatr = '" & sCodAgrupMatrE & "' " &
                           "and mteCandidato =0"
                    ' "TODAS" means no branch filter. Otherwise Val keeps the leading number of
                    ' the combo text, so a text starting with "12" adds mteNroFilial = 12.
                    If cbFilialE.Text <> "TODAS" Then
                        sSql = sSql & " and mteNroFilial = " & CInt(Val(cbFilialE.Text))
                    End If
                    .Sql = sSql
                    .SqlOrdCod = "ORDER BY mteNroMatrExterno ASC"
                    .SqlOrdAlfa = "ORDER BY mteNomeExtenso ASC"
                End With
            Case 3
                'Picklist com identificações de seleção de rescisão (sauSelecaoRescisao)
                If Not (VB6Methods.IsDate6(txeDataInicioE.FormattedText)) Then
                    iVal = oErr.CR_Msg(22, vbInformation, "Crítica")
                    txeDataInicioE.SetFocus()
                    MousePointer = vbDefault
                    Exit Sub
                End If
                If Not (VB6Methods.IsDate6(txeDataFinalE.FormattedText)) Then
                    iVal = oErr.CR_Msg(22, vbInformation, "Crítica")
                    txeDataFinalE.SetFocus()
                    MousePointer = vbDefault
                    Exit Sub
                End If
                ' A negative day difference means the final date precedes the start; equal dates
                ' give 0 and are accepted.
                If VB6VariantMethods.DateDiff6("d", txeDataInicioE.FormattedText, txeDataFinalE.FormattedText) < 0 Then
                    iVal = oErr.CR_Msg(238, vbCritical, "Crítica")
                    txeDataInicioE.SetFocus()
                    MousePointer = vbDefault
                    Exit Sub
                End If
                With PL1
                    .Tipo = PLST_TABELA
                    .Titulo = "Identificação de Seleção"
                    .TituloCol2 = "Cód. Empresa"
                    ' Database class 0 gets the column name in brackets; every other class uses it
                    ' bare.
                    If HSIS.BDClasse = 0 Then
                        .Campo1 = "DISTINCT [rscIdSelecao]"
                    Else
                        .Campo1 = "DISTINCT rscIdSelecao"
                    End If
                    .Campo2 = "mteCodEmpresa"
                    sSql = "SELECAO_RESCISAO, MATRICULA_EXTERNA "
                    sSql = sSql & " WHERE mteCodEmpresa='" & HSIS.CodEmpresa & "'"
                    sSql = sSql & " AND mteCandidato=0"
                    ' Joins each rescission row to its matrícula through the person code, so only
                    ' this company's non-candidate records qualify.
                    sSql = sSql & " AND mteCodPessoa=rscCodPessoa"
                    ' BETWEEN includes both end dates; CR_FormatData renders each date for the
                    ' current database class.
                    sSql = sSql & " AND rscDataRescisao BETWEEN " & oLib.CR_FormatData(txeDataInicioE.FormattedText, HSIS.BDClasse)
                    sSql = sSql & " AND " & oLib.CR_FormatData(txeDataFinalE.FormattedText, HSIS.BDClasse)

                    .Sql = sSql
                    .SqlOrdCod = "ORDER BY rscIdSelecao ASC"
                End With
        End Select
        PL1.Ativa()
    End Sub

    ''' <summary>
    ''' Status False means nothing was chosen. Indices 0 and 1 then clear their code and name, while
    ''' indices 2 and 3 keep whatever the controls already held.
    ''' </summary>
    Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change
        If Not (Status) Then
            Select Case Indice
                Case 0
                    txCodLotacao.Text = ""
                    lblNomeLotacao.Caption = ""
                Case 1
                    txCodLotacaoE.Text = ""
                    lblNomeLotacaoE.Caption = ""
            End Select
            MousePointer = vbDefault
            Exit Sub
        End If

        Select Case Indice
            Case 0
                txCodLotacao.Text = PL1.Retorno1
                lblNomeLotacao.Caption = PL1.Retorno2
            Case 1
                txCodLotacaoE.Text = PL1.Retorno1
                lblNomeLotacaoE.Caption = PL1.Retorno2
                ' Choosing a lotação for the second group also selects option 1, just as a
                ' matrícula selects option 2 below.
                optOpc(1).Value = True
            Case 2
                ' Assigning txMatr.Text raises txMatr_Change, which zeroes lCodPessoaE and clears
                ' lblNomeCol, so the name and person code must be set after this line, as they
                ' are.
                txMatr.Text = PL1.Retorno1
                lblNomeCol.Caption = PL1.Retorno2
                ' The branch argument is 0 when P_InsNumMatr is 1. Otherwise Val reads the combo,
                ' so "TODAS" also yields 0.
                lCodPessoaE = oModObj.CR_fGetMatrOuPessoa(HSIS.CodEmpresa, If(P_InsNumMatr = 1, 0, Val(cbFilialE.Text)), sCodAgrupMatrE, 0, txMatr.Text, 1, 2)
                optOpc(2).Value = True
            Case 3
                'Identificação de Seleções de Rescisão
                txIdProc.Text = PL1.Retorno1
        End Select

        MousePointer = vbDefault
    End Sub

    ''' <summary>
    ''' Reports the pick list failure and restores the cursor that cmdPLst_Click left as an
    ''' hourglass.
    ''' </summary>
    Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError
        Call oErr.CR_TrataErros(CodErro, Descricao, vbCritical, "Picklist")

        MousePointer = vbDefault
    End Sub
#End Region

    Private Sub cmdCargosOcup_Click() Handles cmdCargosOcup.Click
        If Not CR_f76ChecaUsrPriv(O_SAU.O_Priv.PPPEdicao, SEG_INCLUSAO, 0) Then Exit Sub

        MousePointer = vbHourglass
        ' Modal, so the hourglass is only reset after the dialog closes.
        f76PPPCargos.Show(vbModal)
        VB6Methods.DoEvents6()
        MousePointer = vbDefault
    End Sub

    Private Sub Form_Load() Handles MyBase.Load
        Dim sRetAux As String

        Call setaHelpContextID(Me)

        Me.Icon = FMDI.Icon
        sRetAux = ""
        Me.Top = 45
        Me.Left = 45

        ' Balanced by the decrement in Form_Unload, which also runs when initialisation below
        ' unloads the form.
        I_ProcGeracaoAtivo = I_ProcGeracaoAtivo + 1

        CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
        CRTBAR1.CR_SetBarra("1222201")

        frAtendNR.Location = New System.Drawing.Point(9, frAtendNR.Location.Y)

        'Seta conexões para DAOs
        oSauPPP.BD = HSIS.BDConexao
        oSauPPP.TipoBanco = HSIS.BDClasse
        oExMdPes.BD = HSIS.BDConexao
        oExMdPes.TipoBanco = HSIS.BDClasse

        oSauExAud.BDConexao = HSIS.BDConexao
        oSauExAud.BDClasse = HSIS.BDClasse

        oSauMdRsp.BD = HSIS.BDConexao
        oSauMdRsp.TipoBanco = HSIS.BDClasse

        oEquip.BD = HSIS.BDConexao
        oEquip.TipoBanco = HSIS.BDClasse

        oHstADO.BD = HSIS.BDConexao
        oHstADO.TipoBanco = HSIS.BDClasse

        oSauCat.BD = HSIS.BDConexao
        oSauCat.TipoBanco = HSIS.BDClasse

        oHstLot.BD = HSIS.BDConexao
        oHstLot.TipoBanco = HSIS.BDClasse

        With oHistSal 'CRHstSal80.CRHistoricoSalarial
            .CR_iBDClasse = HSIS.BDClasse
            .CR_iBDConexao = HSIS.BDConexao
            ' A failed initialisation unloads the form at once, skipping the remaining wiring and
            ' the initial search.
            If Not .CR_Inicializa() Then
                VB6Methods.Unload6(Me)
                Exit Sub
            End If
        End With

        oSauHistProf.BD = HSIS.BDConexao
        oSauHistProf.TipoBanco = HSIS.BDClasse

        oHstGfip.BD = HSIS.BDConexao
        oHstGfip.TipoBanco = HSIS.BDClasse

        oSauCargos.BD = HSIS.BDConexao
        oSauCargos.TipoBanco = HSIS.BDClasse

        oSauDescr.BD = HSIS.BDConexao
        oSauDescr.TipoBanco = HSIS.BDClasse

        oSauMpRsc.BD = HSIS.BDConexao
        oSauMpRsc.TipoBanco = HSIS.BDClasse

        oSauExpos.BD = HSIS.BDConexao
        oSauExpos.TipoBanco = HSIS.BDClasse

        oSauExames.BD = HSIS.BDConexao
        oSauExames.TipoBanco = HSIS.BDClasse

        ' While lfLoading is True, opOrdem_Click skips its reload, so the default options below
        ' can be set without triggering searches.
        lfLoading = True
        optBusca(0).Value = True
        optArgNome(0).Value = True
        opOrdem(1).Value = True
        iTipoBusca = 0
        lblFxMatr.Caption = ""
        lblArgIni.Caption = ""
        lblNomeLotacao.Caption = ""
        lblNomeLotacaoE.Caption = ""
        lblNomeCol.Caption = ""

        With oRegistry 'CRRegistry
            .CR_HKEY = HKEY_LOCAL_MACHINE
            .CR_PermanentKey = "SOFTWARE"
            .CR_SubKey = "Mitadex\" & HSIS.VERSAO
            sRetAux = .CR_LeValor("Opcoes", "TamBlocoBusca")
            ' A missing or non-numeric stored value falls back to a block size of 100.
            If Not VB6Methods.IsNumeric6(sRetAux) Then sRetAux = "100"
        End With

        ' This assignment raises txQuantos_Change, which writes the value straight back to the
        ' same registry entry.
        txQuantos.Text = Val(sRetAux)
        If P_InsNumMatr = 1 Then
            Call oModObj.CR_sCarregaFiliais(cbFilial, 1)
            Call oModObj.CR_sCarregaFiliais(cbFilialE, 1)
        Else
            Call oModObj.CR_sCarregaFiliais(cbFilial, 0)
            Call oModObj.CR_sCarregaFiliais(cbFilialE, 0)
        End If

        sCodAgrupMatr = oModObj.CR_fUnicoAgrupMatr()
        ' A non-empty result from CR_fUnicoAgrupMatr leaves the person-type combos disabled with
        ' no selection and serves both groupings; otherwise both combos are loaded.
        If sCodAgrupMatr <> "" Then
            ' The generation's person picker and matrícula lookup read sCodAgrupMatrE.
            sCodAgrupMatrE = sCodAgrupMatr
            cbTpPess.ListIndex = -1
            cbTpPess.Enabled = False
            cbTpPessE.ListIndex = -1
            cbTpPessE.Enabled = False
        Else
            Call oModObj.CR_sCarregaTpPess(cbTpPess, 4)
            Call oModObj.CR_sCarregaTpPess(cbTpPessE, 4)
        End If

        'Inicializando os DTPicker
        txeDataInicio.Text = VB6Methods.Format6("01/" & Month(DateAdd("m", -1, Today())) & "/" & Year(DateAdd("m", -1, Today())), "dd/mm/yyyy")
        txeDataFinal.Text = Today()

        ' Shown before the search so the form is visible while cmdBusca_Click runs.
        Me.Show()

        Call cmdBusca_Click()

        ' Cleared only after the initial search, so option clicks from then on reload the list.
        lfLoading = False

        VB6Methods.DoEvents6()

    End Sub

    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        On Error Resume Next

        MousePointer = vbHourglass

        MousePointer = vbDefault

        I_ProcGeracaoAtivo = I_ProcGeracaoAtivo - 1
    End Sub

    Private Sub LWMatr_NodeClick(ByVal Node As VBLibrary.VB6Node) Handles LWMatr.NodeClick
        On Error Resume Next
        Dim iPos As Short
        Dim iPos2 As Short

        ' Only nodes tagged with "%" are record nodes; clicks on any other node leave O_SAU
        ' unchanged.
        If Strings.Left(Node.Tag, 1) <> "%" Then Exit Sub

        If Strings.Left(Node.Tag, 1) = "%" Then
            ' Text is "matrícula - name". For "123 - ANA" the dash is at 5, Left(…, 3) gives
            ' "123", and Mid from 7 gives "ANA".
            iPos = InStr(Node.Text, "-")
            O_SAU.O_sppMatricula = Strings.Left(Node.Text, iPos - 2)
            O_SAU.O_sppNomeColaborador = Mid(Node.Text, iPos + 2)

            'Pessoa
            iPos = 1
            ' Tag is "%person@branch&startdate". For "%45@2&X", "@" is at 4 so the person is
            ' Mid(2, 2) = "45"; "&" is at 6 so the branch is Mid(5, 1) = "2"; and the start date
            ' is everything from 7.
            iPos2 = InStr(2, Node.Tag, "@")
            O_SAU.O_sppCodPessoa = Mid(Node.Tag, iPos + 1, iPos2 - 1 - iPos)
            'Filial
            iPos = iPos2
            iPos2 = InStr(2, Node.Tag, "&")
            O_SAU.O_sppNroFilial = Mid(Node.Tag, iPos + 1, iPos2 - 1 - iPos)
            'DataInicial
            iPos = iPos2
            O_SAU.O_sppDataInicial = Mid(Node.Tag, iPos + 1)

            'Bloqueia e desbloqueia botões
            Call sSetBotoesPPP(True)
            CRTBAR1.CR_SetBotao(TBB_IMPRIME, TBB_BOT_HABILITADO)
        End If
    End Sub

#Region "FUNÇÕES PARA SORTIMENTO"
    Private Sub opOrdem_Click(ByRef Index As Short)
        ' Ordering option 0 disables search mode 1, and any other ordering enables it again.
        If opOrdem(0).Value Then
            optBusca(1).Enabled = False
        Else
            optBusca(1).Enabled = True
        End If

        If lfLoading Then Exit Sub

        'Verificando se modo de busca foi alterado
        If fSetMatriculas(liModoBusca) Then
            Call o_CarregaMatriculas()
        End If

    End Sub

    Private Sub optArgNome_Click(ByRef Index As Short)
        If optArgNome(0).Value Then
            iModoNome = 0   'Nome inicial
        Else
            iModoNome = 1   'Qualquer parte
        End If
    End Sub


    Private Sub optBusca_Click(ByRef Index As Short)
        If optBusca(0).Value Then
            liModoBusca = 0
        ElseIf optBusca(1).Value Then
            liModoBusca = 1
        Else
            ' Any option other than 0 or 1 maps to mode 2.
            liModoBusca = 2
        End If
    End Sub

#End Region

    Private Sub cmdReset_Click() Handles cmdReset.Click
        Dim lMatrIni As Integer = 0
        With oModObj 'o77CRLib
            ' The second argument is liNroFilial unless P_InsNumMatr is 1, in which case it is 0.
            lMatrIni = .CR_fGetMatrInicial(HSIS.CodEmpresa, (If(P_InsNumMatr <> 1, liNroFilial, 0)), liNroFilial, sCodAgrupMatr, 0, True)
        End With
        ' Only a positive result is applied; 0 or a negative value leaves the field and the
        ' options untouched.
        If lMatrIni > 0 Then
            txMatrInicial.Text = lMatrIni
            optBusca(0).Value = True
        End If
    End Sub


    Private Sub SSTab1_Click(ByRef PreviousTab As Short) Handles SSTab1.Click
        ' Tab 1 maps to search type 0 and tab 2 to type 1; other tabs keep the previous value.
        If SSTab1.Tab = 1 Then
            iTipoBusca = 0
        ElseIf SSTab1.Tab = 2 Then
            iTipoBusca = 1
        End If
    End Sub

    Private Sub txArgumento_KeyPress(ByRef KeyAscii As Short) Handles txArgumento.KeyPress
        ' The listed characters fall through to the beeps and are cancelled by KeyAscii = 0; every
        ' other key returns unchanged.
        Select Case Chr(KeyAscii)
            Case ","
            Case ";"
            Case "*"
            Case "%"
            Case "\"
            Case "|"
            Case "#"
            Case "_"
            Case "&"
            Case Else
                Exit Sub
        End Select

        Beep()
        Beep()
        KeyAscii = 0
    End Sub

    Private Sub txMatr_Change() Handles txMatr.Change
        ' Any edit discards the resolved person until Enter or the pick list resolves the
        ' matrícula again.
        lCodPessoaE = 0
        lblNomeCol.Caption = ""
        optOpc(2).Value = True
    End Sub

    Private Sub txMatr_KeyPress(ByRef KeyAscii As Short) Handles txMatr.KeyPress
        Dim iVal As Integer

        If KeyAscii = KEY_RETURN Then
            lCodPessoaE = oModObj.CR_fGetMatrOuPessoa(HSIS.CodEmpresa, If(P_InsNumMatr = 1, 0, Val(cbFilialE.Text)), sCodAgrupMatrE, 0, txMatr.Text, 1, 2)

            ' A negative code means the matrícula was not found. Zero or any positive code is
            ' treated as found and fills the name.
            If lCodPessoaE < 0 Then
                iVal = oErr.CR_Msg(128, vbCritical, "Matrícula")
                txMatr.SetFocus()
                Exit Sub
            Else
                lblNomeCol.Caption = oModObj.CR_fGetNomePessoa(lCodPessoaE)
                optOpc(2).Value = True
            End If
        End If
    End Sub

    Private Sub txQuantos_Change() Handles txQuantos.Change
        Dim sRetAux As String = ""

        ' Errors are ignored, and the text is stored as typed on every change; Form_Load
        ' substitutes 100 on the next load if the stored value is not numeric.
        On Error Resume Next
        sRetAux = txQuantos.Text

        With oRegistry 'CRRegistry
            .CR_HKEY = HKEY_LOCAL_MACHINE
            .CR_PermanentKey = "SOFTWARE"
            .CR_SubKey = "Mitadex\" & HSIS.VERSAO
            Call .CR_GravaValor("Opcoes", "TamBlocoBusca", sRetAux)
        End With
    End Sub

    Private Sub cmdResp_Click() Handles cmdResp.Click
        ' Opening the elaboration screen requires the inclusion privilege, like the cargos button.
        If Not CR_f76ChecaUsrPriv(O_SAU.O_Priv.PPPEdicao, SEG_INCLUSAO, 0) Then Exit Sub

        MousePointer = vbHourglass
        f76PPPElaboracao.Show(vbModal)
        VB6Methods.DoEvents6()
        MousePointer = vbDefault
    End Sub

    Private Sub CRTBAR1_Clicado(ByVal Button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        ' Any error is reported by Trata_Erro, which then resumes at Fim so the cursor is always
        ' restored.
        On Error GoTo Trata_Erro

        Select Case Button.Key

            Case "SAI"
                VB6Methods.Unload6(Me)
                Exit Sub

            Case "INCLUI"
                ' Inclusion only checks the privilege and calls sSetBotoesEdit(True); CANCELA
                ' calls it with False.
                If Not (CR_f76ChecaUsrPriv(O_SAU.O_Priv.PPPEdicao, SEG_INCLUSAO, 0)) Then Exit Sub
                'Verifica e configura botões e frame de respostas
                Call sSetBotoesEdit(True)
            Case "EDITA"

            Case "EXCLUI"
                If Not CR_f76ChecaUsrPriv(O_SAU.O_Priv.PPPEdicao, SEG_EXCLUSAO, 0) Then Exit Sub

                ' Print is disabled before the confirmation and stays disabled whether or not the
                ' user confirms, until another record node click enables it.
                CRTBAR1.CR_SetBotao(TBB_IMPRIME, TBB_BOT_DESABILITADO)
                If oErr.CR_Msg(12, vbYesNo + vbQuestion + vbDefaultButton2, "Confirmação") <> vbYes Then Exit Sub

                MousePointer = vbHourglass
                With oSauPPP
                    .CodEmpresa = HSIS.CodEmpresa
                    .CodPessoa = O_SAU.O_sppCodPessoa
                    .SubstituicaoPPP = 1
                    .Exclui()

                    ' Retorno 0 marks success; only then is the deletion audited and the list
                    ' reloaded.
                    If .Retorno = 0 Then
                        oAudit.CR_Registra("PPP/Exclui/Matr.: " & O_SAU.O_sppMatricula)
                        Call o_CarregaMatriculas()
                    End If
                    ' Restored after every Exclui call, whatever its result.
                    .SubstituicaoPPP = O_SAU.O_Opcoes.SubstituicaoPPP
                End With
                MousePointer = vbDefault

            Case "CANCELA"
                Call sSetBotoesEdit(False)

            Case "IMPRIME"
                If Not (CR_f76ChecaUsrPriv(O_SAU.O_Priv.PPPEdicao, SEG_IMPRESSAO, 0)) Then Exit Sub
                MousePointer = vbHourglass
                ' Opened modeless, so this form stays usable while printing is set up.
                Call f76PPPImprime.Show(vbModeless)
                VB6Methods.DoEvents6()
                Me.Refresh()
                MousePointer = vbDefault
        End Select

Fim:
        MousePointer = vbDefault
        Exit Sub

Trata_Erro:
        Call oErr.CR_ExibeErros(Err().Number, Err().Description, vbCritical, "Operação", 0)
        Resume Fim
    End Sub

    Private Sub f76PPPEdicao_HandleCreated(sender As Object, e As EventArgs) Handles Me.HandleCreated
        ' Fixes the width at 734 and the left edge at 8, keeping the current height and vertical
        ' position.
        Me.Size = New System.Drawing.Size(734, Me.Size.Height)
        Me.Location = New System.Drawing.Point(8, Me.Location.Y)
    End Sub

End Class
