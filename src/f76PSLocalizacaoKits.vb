' Maintains records that tie a branch and a lotação to a description, an observation and a
' responsible person, all read and written through one oSauLocMedicam object. sCarregaLocMedicam
' lists every record in a tree of root, branch and lotação nodes. Clicking a lotação node copies
' its key into sCodLotacao and iNroFilial, and sMostraTela then reloads and shows that record.
' Toolbar actions include, save, delete, cancel and print. lfModoEdicao holds the edit mode (0
' idle, 1 inclusion, 2 alteration), and lfLoading stops the Change handlers from altering it while
' fields are filled by code.
Option Strict Off
Option Explicit On

Partial Friend Class f76PSLocalizacaoKits
    Inherits VBLibrary.VB6Form
    '
    Private oSauLcMd As New oSauLocMedicam
    ''' <summary>
    ''' True while fields are filled or cleared by code, so the Change handlers leave lfModoEdicao
    ''' and the buttons alone; sCarregaLocMedicam also skips SetFocus while it is set, which it is
    ''' during Form_Load.
    ''' </summary>
    Private lfLoading As Boolean
    ''' <summary>
    ''' 0 = idle, 1 = inclusion (set by INCLUI), 2 = alteration (set by any Change handler unless
    ''' already 1); passed as is to Salva and reset to 0 after save, cancel or a node click.
    ''' </summary>
    Private lfModoEdicao As Short
    '
    Private sCodLotacao As String = ""
    ''' <summary>
    ''' Branch of the current record, taken from the clicked node's tag or from cbFilial ("TODAS"
    ''' gives 0, otherwise the leading number of the entry).
    ''' </summary>
    Private iNroFilial As Short
    Private iNivelHrq As Short
    ''' <summary>
    ''' Prefix before the first hyphen of the cbTpPess entry; it is passed to CR_fGetAgrupMatricula
    ''' together with sCodAgrupMatr.
    ''' </summary>
    Private sTipoPessoa As String = ""
    ''' <summary>
    ''' Used as a filter by the matrícula picklist and by every matrícula-to-person lookup, so it
    ''' must match the chosen person type.
    ''' </summary>
    Private sCodAgrupMatr As String = ""
    ''' <summary>
    ''' Set only by the matrícula picklist, by Enter in txMatr or from the shown record; typing
    ''' in txMatr clears it.
    ''' </summary>
    Private lCodPessoa As Integer

    '
    Private Sub sCarregaLocMedicam()
        ' Errors go to ErrPcpl, where CR_TrataErros decides whether to resume at the next
        ' statement.
        On Error GoTo ErrPcpl
        '
        Dim iTipo As Short
        Dim iNroFilialAux As Short
        Dim sCodLotac As String = ""
        Dim sIndice As String = ""
        Dim oNode As VBLibrary.VB6Node
        '
        '
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        With TWUnidade
            ' The tree is rebuilt from nothing on each call, so it always mirrors the records read
            ' below.
            .Nodes.Clear()
            .Style = VBLibrary.MSComctlLib.TreeStyleConstants.tvwTreeLinesPlusMinusPictureText
            .Indentation = 2
            .LabelEdit = VBLibrary.MSComctlLib.LabelEditConstants.tvwManual

            .ImageList = MDISaude.ImageList1
            oNode = .Nodes.Add(Nothing, VBLibrary.MSComctlLib.TreeRelationshipConstants.tvwNext, "Root", "Localizações Primeiros Socorros", 0, 0)
            oNode.Image = 14

            oNode.Expanded = True
        End With
        '
        '
        With oSauLcMd
            .CodEmpresa = HSIS.CodEmpresa
            .TotalSet = True
            ' With TotalSet True, MontaSet opens the whole set for the company; the loop then
            ' walks it with LeProximo until Retorno becomes nonzero.
            .MontaSet(P_EmpLotac)
            '
            iNroFilialAux = 0

            Do While .Retorno = 0
                ' A branch node is added only when NroFilial differs from the previous row, so
                ' rows of one branch must arrive together; if a branch appeared again later, its
                ' key "F<n>" would be added a second time.
                If .NroFilial <> iNroFilialAux Then
                    oNode = TWUnidade.Nodes.Add("Root", VBLibrary.MSComctlLib.TreeRelationshipConstants.tvwChild, "F" & .NroFilial, CStr(.NroFilial) & " - " & oModObj.CR_fGetNomeFilial(.NroFilial), 0, 0)
                    oNode.Tag = "F" & CStr(.NroFilial)
                    oNode.Image = 17
                    oNode.Expanded = True

                    iNroFilialAux = .NroFilial
                End If
                '
                If .CodLotacao <> "" Then
                    sCodLotac = "F" & CStr(.NroFilial)
                    ' Example: branch 3, lotação L01 gives node key "F3@L01" under parent "F3",
                    ' and the tag "@L01#3" that TWUnidade_NodeClick parses.
                    sIndice = sCodLotac & "@" & .CodLotacao
                    oNode = TWUnidade.Nodes.Add(sCodLotac, VBLibrary.MSComctlLib.TreeRelationshipConstants.tvwChild, sIndice, .CodLotacao & " - " & Trim(.LDenominacao), 0, 0)
                    oNode.Tag = "@" & .CodLotacao & "#" & CStr(.NroFilial)
                    oNode.Image = 7
                    oNode.Expanded = True
                End If
                .LeProximo()
            Loop
            '
        End With
        With TWUnidade
            ' Selects the first node, the root, only when the tree holds more than the root.
            If .Nodes.Count > 1 Then
                .SelectedItem = .Nodes(1)
            End If
            If Not lfLoading Then
                .SetFocus()
            End If
        End With
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub
ErrPcpl:
        iTipo = oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Exibição da Tela")
        ' A result of 5 from the error routine resumes after the failing line; any other result
        ' leaves the routine with the cursor reset.
        If iTipo = 5 Then
            Resume Next
        End If
        '
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
    End Sub
    '
    Private Sub cbFilial_Click() Handles cbFilial.Click
        If cbFilial.Text = "TODAS" Then
            iNroFilial = 0
        Else
            ' Val reads only the leading number of an entry such as "3 - Name".
            iNroFilial = CShort(Val(cbFilial.Text))
        End If
    End Sub
    '
    Private Sub cbFilialResp_Click() Handles cbFilialResp.Click
        ' A new branch for the responsible person makes the typed matrícula meaningless; clearing
        ' txMatr also zeroes lCodPessoa through txMatr_Change.
        txMatr.Text = ""
        lblNomeCol.Caption = ""
    End Sub
    '
    Private Sub cbTpPess_Click() Handles cbTpPess.Click
        Dim sTpPess As String
        Dim iPos As Short
        '
        sTpPess = cbTpPess.Text
        ' Each entry must contain a hyphen: with none, iPos is 0 and Left receives -1, which
        ' raises an error. For "F-Something", sTipoPessoa becomes "F".
        iPos = InStr(sTpPess, "-")
        sTipoPessoa = Strings.Left(sTpPess, iPos - 1)
        '
        iPos = CShort(oFAD.CR_fGetAgrupMatricula(sTipoPessoa, sCodAgrupMatr))
        '
        txMatr.Text = ""
        lblNomeCol.Caption = ""
    End Sub
    '
    Private Sub cmdComposicao_Click() Handles cmdComposicao.Click
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        '
        O_SAU.P_slmNroFilial = iNroFilial
        O_SAU.P_slmCodLotacao = sCodLotacao
        f76PSComposicao.Show(1, Nothing)
        '
        VBLibrary.VB6Methods.DoEvents6()
        Me.Refresh()
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
    End Sub
    '
    Private Sub cmdHistMov_Click() Handles cmdHistMov.Click
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        '
        O_SAU.P_slmNroFilial = iNroFilial
        O_SAU.P_slmCodLotacao = sCodLotacao
        f76PSHistorico.Show(1, Nothing)
        '
        VBLibrary.VB6Methods.DoEvents6()
        Me.Refresh()
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
    End Sub
    '
    '
    Private Sub sSetBotoesEdit(ByVal pModo As Boolean)
        ' Save and Cancel are enabled only while editing, and Include only while not editing, so
        ' the two states never overlap.
        If pModo Then
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBSalva, CRToolBar80.crEnumTBBotaoStatus.crTBBotHabilit)
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBCancela, CRToolBar80.crEnumTBBotaoStatus.crTBBotHabilit)
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBIncluiConv, CRToolBar80.crEnumTBBotaoStatus.crTBBotDesabilit)
        Else
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBSalva, CRToolBar80.crEnumTBBotaoStatus.crTBBotDesabilit)
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBCancela, CRToolBar80.crEnumTBBotaoStatus.crTBBotDesabilit)
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBIncluiConv, CRToolBar80.crEnumTBBotaoStatus.crTBBotHabilit)
        End If
    End Sub
    '
    Private Sub sLimpaTela()
        ' Guarding with lfLoading keeps these clears from firing the Change handlers, which would
        ' set mode 2 and enable Save.
        lfLoading = True
        txCodLotacao.Text = ""
        lblNomeLotacao.Caption = ""
        txDenominacao.Text = ""
        txDescrLocal.Text = ""
        txObserv.Text = ""
        lblNomeCol.Caption = ""
        txMatr.Text = ""
        ' The frame stays disabled until INCLUI or sMostraTela enables it.
        frLocMedicam.Enabled = False
        CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBExclui, CRToolBar80.crEnumTBBotaoStatus.crTBBotDesabilit)
        cmdComposicao.Enabled = False
        cmdHistMov.Enabled = False
        lfLoading = False
    End Sub
    '
    '
    Private Sub cmdPLst_Click(ByRef Index As Short)
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        PL1.DBClasse = HSIS.BDClasse
        PL1.DBConexao = HSIS.BDConexao
        PL1.Indice = Index
        Select Case Index
            Case 0
                PL1.Tipo = CRPLst80.crEnumTipoPickList.crPLListaCodNome
                PL1.Titulo = "Lotação"
                PL1.Campo1 = "lotCodLotacao"
                PL1.Campo2 = "lotDenominacao"
                PL1.Sql = "LOTACAO WHERE lotCodEmpresa='" & Replace(P_EmpLotac, "'", "''") & "' AND lotHabilitado=0"
                PL1.SqlOrdCod = "ORDER BY lotCodLotacao ASC"
                PL1.SqlOrdAlfa = "ORDER BY lotDenominacao ASC"
            Case 2
                PL1.Tipo = CRPLst80.crEnumTipoPickList.crPLListaMatricula
                PL1.Titulo = "Matrículas"
                ' Matrículas are filtered by company, by the leading number of cbFilialResp and by
                ' sCodAgrupMatr, and exclude candidates and rows whose last situation is '3'.
                PL1.Sql = "MATRICULA_EXTERNA WHERE mteCodEmpresa = '" & Replace(HSIS.CodEmpresa, "'", "''") & "' and mteNroFilial = " & CStr(Val(cbFilialResp.Text)) & " and mteCodAgrupMatr = '" & Replace(sCodAgrupMatr, "'", "''") & "' and mteCandidato =0 AND mteUltSituacao<>'3'"
                PL1.SqlOrdCod = "ORDER BY mteNroMatrExterno ASC"
                PL1.SqlOrdAlfa = "ORDER BY mteNomeExtenso ASC"
        End Select

        PL1.Ativa()
    End Sub
    '
    Private Sub CRTBAR1_Clicado(ByVal Button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        Dim iAux As Short
        Dim lConfirma As Integer

        On Error GoTo ErrPrc
        '
        Select Case Button.Key
            Case "SAI"
                VBLibrary.VB6Methods.Unload6(Me)
                Exit Sub

            Case "INCLUI"

                ' Each action checks its own privilege first and does nothing if the check fails.
                If Not CR77Lib.CR_f76ChecaUsrPriv(O_SAU.O_Priv.PrimSocor, CRSegMgr80.crEnumPrivilegios.crPrivInclui, 0) Then
                    Exit Sub
                End If

                '
                frLocMedicam.Enabled = True
                cbFilial.Enabled = True
                '
                cmdPLst(0).Enabled = True
                '
                txCodLotacao.Text = ""
                lblNomeLotacao.Caption = ""
                txDenominacao.Text = ""
                txDescrLocal.Text = ""
                txObserv.Text = ""
                txMatr.Text = ""
                lblNomeCol.Caption = ""
                cbFilial.SetFocus()
                lfModoEdicao = 1
                '
                sSetBotoesEdit(True)
                '
            Case "EDITA"

            Case "SALVA"
                ' Saving checks the include privilege in both modes.
                If Not CR77Lib.CR_f76ChecaUsrPriv(O_SAU.O_Priv.PrimSocor, CRSegMgr80.crEnumPrivilegios.crPrivInclui, 0) Then
                    Exit Sub
                End If

                ' Only an inclusion needs a lotação code, because an existing record keeps its key
                ' in sCodLotacao.
                If lfModoEdicao = 1 Then
                    If Trim(txCodLotacao.Text) = "" Then
                        oErr.CR_Msg(24, 16, "Crítica")
                        txCodLotacao.SetFocus()
                        Exit Sub
                    End If
                End If

                ' A responsible person is required in both modes. lCodPessoa, not this text,
                ' is what gets saved, so a matrícula that Enter or the picklist has not resolved
                ' to a person is refused.
                If Trim(txMatr.Text) = "" Or lCodPessoa <= 0 Then
                    oErr.CR_Msg(24, 16, "Crítica")
                    txMatr.SetFocus()
                    Exit Sub
                End If

                Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
                ' The key and fields are loaded, NivelHierarquico is fixed at 0, BuscaChave runs,
                ' and Salva receives the current mode.
                With oSauLcMd
                    '
                    .CodEmpresa = HSIS.CodEmpresa
                    .NroFilial = iNroFilial
                    .CodLotacao = sCodLotacao
                    .Denominacao = txDenominacao.Text
                    .DescricaoLocal = txDescrLocal.Text
                    .NivelHierarquico = 0
                    .CodPessoaResp = lCodPessoa
                    .Observacao = txObserv.Text
                    .BuscaChave()
                    .Salva(lfModoEdicao)

                    ' A Retorno above 2 is shown as a message code; 0 logs to the audit trail,
                    ' rebuilds the tree and shows the saved record again; 1 or 2 produce no
                    ' message.
                    If .Retorno > 2 Then
                        oErr.CR_Msg(.Retorno, 16, "Inclusão")
                    ElseIf .Retorno = 0 Then
                        oAudit.CR_Registra("Localização Primeiros Socorros/Manutenção/Filial: " & iNroFilial & " Lotação: " & sCodLotacao)
                        sCarregaLocMedicam()
                        sMostraTela()
                    End If
                End With
                ' Buttons and mode are reset whatever Retorno was.
                sSetBotoesEdit(False)
                Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
                lfModoEdicao = 0
                '
            Case "EXCLUI"
                If Not CR77Lib.CR_f76ChecaUsrPriv(O_SAU.O_Priv.PrimSocor, CRSegMgr80.crEnumPrivilegios.crPrivExclui, 0) Then
                    Exit Sub
                End If

                ' The buttons are disabled before confirming; if the user declines, they stay
                ' disabled until a record is shown again.
                CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBExclui, CRToolBar80.crEnumTBBotaoStatus.crTBBotDesabilit)
                cmdComposicao.Enabled = False
                cmdHistMov.Enabled = False
                lConfirma = oErr.CR_Msg(12, 292, "Confirmação")
                ' 6 is the Yes answer in the standard message box results.
                If lConfirma <> 6 Then
                    Exit Sub
                End If
                Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
                With oSauLcMd
                    .CodEmpresa = HSIS.CodEmpresa
                    ' The branch comes from cbFilial, which sMostraTela aligns with iNroFilial.
                    .NroFilial = CShort(Val(cbFilial.Text))
                    .CodLotacao = sCodLotacao
                    .Exclui()
                    If .Retorno = 0 Then
                        oAudit.CR_Registra("Localização Primeiros Socorros/Exclui/" & "Filial: " & Val(cbFilial.Text) & " Lotação: " & sCodLotacao)
                        sCarregaLocMedicam()
                        sLimpaTela()
                    End If
                End With
                '
            Case "CANCELA"
                ' In inclusion there is no stored record, so cancel clears the screen; in any
                ' other mode it reloads the stored record.
                If lfModoEdicao <> 1 Then
                    sMostraTela()
                Else
                    sLimpaTela()
                End If
                sSetBotoesEdit(False)
                lfModoEdicao = 0
            Case "IMPRIME"
                '
                If Not CR77Lib.CR_f76ChecaUsrPriv(O_SAU.O_Priv.PrimSocor, CRSegMgr80.crEnumPrivilegios.crPrivImprime, 0) Then
                    Exit Sub
                End If

                Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
                ' The print form opens non-modally, unlike the composition and history forms.
                f76PSImprime.Show(0, Nothing)
                VBLibrary.VB6Methods.DoEvents6()
                Me.Refresh()
                Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

        End Select
FimPrc:
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub
        '
ErrPrc:
        ' Any error is shown, then FimPrc restores the cursor.
        iAux = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
        Resume FimPrc
        '
    End Sub
    '

    Private Sub Form_Load() Handles MyBase.Load
        CR77Lib.setaHelpContextID(Me)
        '
        Me.Icon = FMDI.Icon
        Me.Top = 45
        Me.Left = 45
        '
        CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
        CRTBAR1.CR_SetBarra("1222201")
        '
        With oSauLcMd
            ' Connection and database type must be set before the first MontaSet, which
            ' sCarregaLocMedicam issues below.
            .BD = HSIS.BDConexao
            .TipoBanco = HSIS.BDClasse
        End With
        lblNomeLotacao.Caption = ""
        lblNomeCol.Caption = ""
        ' Kept true until the tree is loaded, so no Change handler reacts to the combo fills and
        ' sCarregaLocMedicam does not move focus.
        lfLoading = True
        Dim vc As Object
        lfModoEdicao = 0
        ' Each combo is passed through an Object variable and assigned back afterwards.
        vc = cbFilial
        oModObj.CR_sCarregaFiliais(vc, 0)
        cbFilial = vc
        '
        vc = cbFilialResp
        oModObj.CR_sCarregaFiliais(vc, 0)
        cbFilialResp = vc
        '
        oModObj.CR_sCarregaTpPess(cbTpPess, 4)
        '
        sCarregaLocMedicam()
        lfLoading = False
    End Sub
    '
    Private Sub sMostraTela()
        ' On error, the failing lookup leaves its field as is and filling continues.
        On Error Resume Next
        Dim iAux As Short
        Dim iAux1 As Short
        Dim iFilialPessResp As Short
        '
        With oSauLcMd
            .CodEmpresa = HSIS.CodEmpresa
            .NroFilial = iNroFilial
            .CodLotacao = sCodLotacao
            .TotalSet = False
            ' With TotalSet False, MontaSet reads the single record for company, branch and
            ' lotação; Retorno 0 means it was found.
            .MontaSet(P_EmpLotac)
        End With
        '
        If oSauLcMd.Retorno = 0 Then
            '
            lfLoading = True
            '
            frLocMedicam.Enabled = True
            '
            'Setando Combobox Filial
            For iAux = 0 To cbFilial.ListCount - 1
                ' Combo entries are matched by their leading number.
                If Val(cbFilial.List(iAux)) = iNroFilial Then
                    cbFilial.ListIndex = iAux
                    Exit For
                End If
            Next
            '
            txCodLotacao.Text = sCodLotacao
            lblNomeLotacao.Caption = oSauLcMd.LDenominacao
            txDenominacao.Text = oSauLcMd.Denominacao
            '
            txDescrLocal.Text = oSauLcMd.DescricaoLocal
            txObserv.Text = oSauLcMd.Observacao

            '
            sTipoPessoa = oModObj.CR_fGetTipoPessoa(VBLibrary.VB6SpecialMethods.ByVal6(oSauLcMd.CodPessoaResp))
            For iAux = 0 To cbTpPess.ListCount - 1
                iAux1 = InStr(cbTpPess.List(iAux), "-")
                If Strings.Left(cbTpPess.List(iAux), iAux1) = sTipoPessoa & "-" Then
                    cbTpPess.ListIndex = iAux
                    Exit For
                End If
            Next

            iFilialPessResp = oModObj.CR_fGetFilialPessoa(oSauLcMd.CodPessoaResp)
            ' -1 from the lookup means no branch was found, and cbFilialResp is left unchanged.
            If iFilialPessResp <> -1 Then
                For iAux = 0 To cbFilialResp.ListCount - 1
                    If Val(cbFilialResp.List(iAux)) = iFilialPessResp Then
                        cbFilialResp.ListIndex = iAux
                        Exit For
                    End If
                Next
            End If

            ' Name, lCodPessoa and txMatr are filled after both combos are positioned, because the
            ' Click handlers of those combos clear them.
            lblNomeCol.Caption = oModObj.CR_fGetNomePessoa(oSauLcMd.CodPessoaResp)
            ' Keeping the stored person here lets the record be saved again without resolving the
            ' matrícula anew.
            lCodPessoa = oSauLcMd.CodPessoaResp

            ' A nonzero person code is read as True, so a record without a responsible person
            ' shows an empty matrícula.
            If oSauLcMd.CodPessoaResp Then
                txMatr.Text = oModObj.CR_fGetMatrExterna(oSauLcMd.CodPessoaResp)
            Else
                txMatr.Text = ""
            End If

            '
            cbFilial.Enabled = False
            cmdPLst(0).Enabled = False
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBExclui, CRToolBar80.crEnumTBBotaoStatus.crTBBotHabilit)
            cmdComposicao.Enabled = True
            cmdHistMov.Enabled = True
            '
            lfLoading = False
            '
        Else
            ' If the record is not found, the screen is cleared rather than left with stale data.
            sLimpaTela()
            '

        End If
    End Sub
    '
    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        On Error Resume Next
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        '
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        '
    End Sub

    '
    Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change
        ' False means the picklist closed without a choice; only the cursor is restored.
        If Status = False Then
            Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
            Exit Sub
        End If
        '
        Select Case Indice
            Case 0 'Lotacao
                txCodLotacao.Text = PL1.Retorno1
                lblNomeLotacao.Caption = PL1.Retorno2
                ' sCodLotacao, not the text box, is what SALVA stores.
                sCodLotacao = PL1.Retorno1


            Case 2 'Codigo de Matriculaa DDL
                ' Setting this text fires txMatr_Change, which clears the label and lCodPessoa, so
                ' both are assigned only after it.
                txMatr.Text = CStr(PL1.Retorno1)
                lblNomeCol.Caption = PL1.Retorno2
                ' When P_InsNumMatr is 1, branch 0 is passed; otherwise the leading number of
                ' cbFilialResp is passed.
                lCodPessoa = oModObj.CR_fGetMatrOuPessoa(HSIS.CodEmpresa, CShort(If(P_InsNumMatr = 1, 0, Val(cbFilialResp.Text))), sCodAgrupMatr, 0, txMatr.Text, 3, 2)
                '
        End Select
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
    End Sub

    Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError
        ' Picklist errors go through the common error routine with the same caption every time.
        oErr.CR_TrataErros(CodErro, Descricao, 16, "Picklist")
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
    End Sub

    Private Sub TWUnidade_NodeClick(ByVal Node As VBLibrary.VB6Node) Handles TWUnidade.NodeClick
        On Error Resume Next
        Dim iAux As Short
        ' The screen and mode are reset before the tag is read, so a click on the root or a branch
        ' node leaves an empty, idle form.
        sLimpaTela()

        sSetBotoesEdit(False)
        lfModoEdicao = 0

        If Strings.Left(CStr(Node.Tag), 1) <> "@" Then
            sLimpaTela()
            sSetBotoesEdit(False)
        ElseIf Strings.Left(CStr(Node.Tag), 1) = "@" Then
            ' Example: tag "@L01#3" gives iAux 5, Mid(tag, 2, 3) = "L01" and Mid(tag, 6) = "3".
            iAux = InStr(2, CStr(Node.Tag), "#")
            sCodLotacao = Mid(CStr(Node.Tag), 2, iAux - 2)
            iNroFilial = CShort(Mid(CStr(Node.Tag), iAux + 1))
            sMostraTela()
        End If
    End Sub

    '
    Private Sub txDenominacao_Change() Handles txDenominacao.Change
        If lfLoading Then
            Exit Sub
        End If
        ' An inclusion stays in mode 1; any other edit becomes an alteration.
        If lfModoEdicao <> 1 Then
            lfModoEdicao = 2
        End If
        sSetBotoesEdit(True)
    End Sub
    '
    Private Sub txDescrLocal_Change() Handles txDescrLocal.Change
        If lfLoading Then Exit Sub
        If lfModoEdicao <> 1 Then
            lfModoEdicao = 2
        End If
        sSetBotoesEdit(True)
    End Sub
    '
    Private Sub txMatr_Change() Handles txMatr.Change
        If lfLoading Then Exit Sub
        If lfModoEdicao <> 1 Then
            lfModoEdicao = 2
        End If
        sSetBotoesEdit(True)
        ' Any typing drops the resolved person, so a matrícula typed but not resolved cannot be
        ' saved, because SALVA refuses lCodPessoa <= 0.
        lblNomeCol.Caption = ""
        lCodPessoa = 0

    End Sub
    '
    Private Sub txMatr_KeyPress(ByRef KeyAscii As Short) Handles txMatr.KeyPress
        '
        If KeyAscii = 13 Then
            ' Enter resolves the typed matrícula with the same filters as the picklist; a negative
            ' result shows message 128, while 0 passes here and is refused only at save.
            lCodPessoa = oModObj.CR_fGetMatrOuPessoa(HSIS.CodEmpresa, CShort(If(P_InsNumMatr = 1, 0, Val(cbFilialResp.Text))), sCodAgrupMatr, 0, txMatr.Text, 3, 2)
            If lCodPessoa < 0 Then
                oErr.CR_Msg(128, 16, "Matrícula")
                txMatr.SetFocus()
                Exit Sub
            End If
            '
            lblNomeCol.Caption = oModObj.CR_fGetNomePessoa(lCodPessoa)

        End If
    End Sub
    '
    Private Sub txObserv_Change() Handles txObserv.Change
        ' Same rule as the other Change handlers: ignored while loading, otherwise the form enters
        ' alteration unless an inclusion is in progress.
        If lfLoading Then Exit Sub
        If lfModoEdicao <> 1 Then
            lfModoEdicao = 2
        End If
        sSetBotoesEdit(True)
    End Sub
    '
End Class
