' Maintains unit records, each keyed by company, branch and lotação code, shown as a tree with
' branch nodes and unit nodes under them. sCarregaUnidades fills the tree from oSauLtLoc, a node
' click hands its key to sMostraTela, and the toolbar handler runs include, save, delete, cancel
' and print on that same key. The shared fields sCodLotacao, iNroFilial, iNivelHrq and lCodPessoa
' are filled by the picklist PL1, by keyboard lookups or by a loaded record, and the save step
' reads them back. lfModoEdicao tracks inclusion or editing. lfLoading keeps the Change handlers
' quiet while code fills the controls.
Option Explicit On

Imports VBLibrary

Friend Class f76UnidadesCadastro
    Inherits VB6Form
    ''' <summary>
    ''' One record object serves the tree listing, single-record reads, saves and deletes. Form_Load
    ''' gives it its connection before the first MontaSet.
    ''' </summary>
    Private oSauLtLoc As New oSauLotacLocal()
    ''' <summary>
    ''' True while code fills controls, so the Change handlers do not switch the form into editing
    ''' mode.
    ''' </summary>
    Private lfLoading As Boolean
    ''' <summary>
    ''' 0 means browsing, 1 means inclusion (set by INCLUI) and 2 means editing an existing unit
    ''' (set by the Change handlers). The value is passed to Salva and picks "Inclui" or "Edita" for
    ''' the audit entry.
    ''' </summary>
    Private lfModoEdicao As Short
    Private sCodLotacao As String = ""
    ''' <summary>
    ''' 0 stands for "TODAS" and for the company-wide branch node in the tree.
    ''' </summary>
    Private iNroFilial As Short
    ''' <summary>
    ''' Filled from the structure picklist's first return value or from a loaded record, and saved
    ''' as NivelHierarquico.
    ''' </summary>
    Private iNivelHrq As Short
    Private sTipoPessoa As String = ""
    Private sCodAgrupMatr As String = ""
    ''' <summary>
    ''' 0 means no responsible person. A negative value means the last matrícula lookup failed, and
    ''' SALVA stops on it.
    ''' </summary>
    Private lCodPessoa As Integer
    Private Sub cbFilial_Click() Handles cbFilial.Click
        If cbFilial.Text = "TODAS" Then
            iNroFilial = 0
        Else
            ' Val keeps only the leading numeric part of the text, so an entry with no leading
            ' digits also gives 0.
            iNroFilial = Val(cbFilial.Text)
        End If
    End Sub
    Private Sub cbFilialResp_Click() Handles cbFilialResp.Click
        ' The person lookup and picklist filter on the responsible branch, so a matrícula found
        ' under the previous branch is discarded.
        txMatr.Text = ""
        lblNomeCol.Caption = ""
    End Sub
    Private Sub cbTpPess_Click() Handles cbTpPess.Click
        Dim sConteudo As String
        Dim iAchou As Short

        sConteudo = cbTpPess.Text
        iAchou = InStr(sConteudo, "-")
        ' Entries are read as "code-description". The code before the first hyphen becomes
        ' sTipoPessoa, and its registration grouping filters the person picklist. The list's
        ' first entry, "TODOS", which sLimpaTela selects, has no code and no grouping.
        If iAchou > 0 Then
            sTipoPessoa = Strings.Left(sConteudo, iAchou - 1)
            iAchou = CR77Lib.oFAD.CR_fGetAgrupMatricula(sTipoPessoa, sCodAgrupMatr)
        Else
            sTipoPessoa = ""
            sCodAgrupMatr = ""
        End If

        ' A matrícula chosen under the previous type may not belong to the new grouping, so it is
        ' cleared.
        txMatr.Text = ""
        lblNomeCol.Caption = ""
    End Sub
    Private Sub cmdPLst_Click(ByRef Index As Short)
        ' The hourglass is reset by PL1_Change or PL1_TrapError once the picklist returns.
        MousePointer = VBRUN.MousePointerConstants.vbHourglass
        With PL1
            .DBClasse = HSIS.BDClasse
            .DBConexao = HSIS.BDConexao
            ' The same index comes back as Indice in PL1_Change, which uses it to decide which
            ' fields receive the selection.
            .Indice = Index
            Select Case Index
                Case 0
                    .Tipo = CRPLst80.crEnumTipoPickList.Pchave
                    .Titulo = "Lotação"
                    .Campo1 = "lotCodLotacao"
                    .Campo2 = "lotDenominacao"
                    ' Single quotes are doubled so the company value stays inside the SQL literal.
                    ' Only entries with lotHabilitado=0 are offered.
                    .Sql = "LOTACAO WHERE lotCodEmpresa='" & Replace(P_EmpLotac, "'", "''") & "' AND lotHabilitado=0"
                    .SqlOrdCod = "ORDER BY lotCodLotacao ASC"
                    .SqlOrdAlfa = "ORDER BY lotDenominacao ASC"
                Case 1
                    .Tipo = CRPLst80.crEnumTipoPickList.Pchave
                    .Titulo = "Estrutura Lotação"
                    .Campo1 = "eslLotacaoNroSeql"
                    .Campo2 = "eslLotacaoDenominacao"
                    .Sql = "ESTRUTURA_LOTACAO"
                    .SqlOrdCod = "ORDER BY eslLotacaoNroSeql ASC"
                    .SqlOrdAlfa = "ORDER BY eslLotacaoDenominacao ASC"
                Case 2                    ' pessoa
                    .Tipo = CRPLst80.crEnumTipoPickList.PPessoa
                    .Titulo = "Matrículas"
                    ' The list is limited to the company, the branch chosen in cbFilialResp and
                    ' the grouping set by cbTpPess_Click. An empty grouping is still sent as an
                    ' empty literal.
                    .Sql = "MATRICULA_EXTERNA WHERE mteCodEmpresa = '" & Replace(HSIS.CodEmpresa, "'", "''") _
                         & "' and mteNroFilial = " & Val(cbFilialResp.Text) _
                         & " and mteCodAgrupMatr = '" & Replace(sCodAgrupMatr, "'", "''") & "' and mteCandidato =0 AND mteUltSituacao<>'3'"
                    .SqlOrdCod = "ORDER BY mteNroMatrExterno ASC"
                    .SqlOrdAlfa = "ORDER BY mteNomeExtenso ASC"
            End Select
            .Ativa()
        End With
    End Sub
    Private Sub CRTBAR1_Clicado(ByVal Button As VB6Button) Handles CRTBAR1.Clicado
        '---------------------------------------------------------------
        On Error GoTo L7
        ' Any runtime error jumps to L7, which shows it and resumes at L6 to restore the mouse
        ' pointer.
        Select Case Button.Key
            '   Sai
            Case "SAI"
                VB6Methods.Unload6(Me)
                Exit Sub
                '   Inclui
            Case "INCLUI"
                If Not CR77Lib.CR_f76ChecaUsrPriv(O_SAU.O_Priv.CadUnidad, CRSegMgr80.crEnumPrivilegios.crIncluir, 0) Then Exit Sub
                sLimpaTela()
                ' The frame and key fields are enabled here because sLimpaTela disables the frame
                ' and sMostraTela locks the key fields for existing records.
                frUnidade.Enabled = True
                cbFilial.Enabled = True
                cmdPLst(0).Enabled = True
                txCodLotacao.Text = ""
                lblNomeLotacao.Caption = ""
                txDescrLocal.Text = ""
                txObserv.Text = ""
                txCodLotacao.Enabled = True
                cbFilial.SetFocus()
                ' Mode 1 keeps the Change handlers from downgrading to 2 and makes SALVA validate
                ' the key fields.
                lfModoEdicao = 1
                sSetBotoesEdit(True)
                '   Salva
            Case "SALVA"
                If Not CR77Lib.CR_f76ChecaUsrPriv(O_SAU.O_Priv.CadUnidad, CRSegMgr80.crEnumPrivilegios.crIncluir, 0) Then Exit Sub
                ' The key fields are checked only for a new unit. An edited unit keeps the key
                ' loaded by sMostraTela.
                If lfModoEdicao = 1 Then
                    If Trim(txSubDvLot.Text) = "" Then
                        CR77Lib.oErr.CR_Msg(24, 16, "Crítica")
                        txSubDvLot.SetFocus()
                        cmdPLst(1).SetFocus()
                        Exit Sub
                    End If
                    '      Valida unidade
                    If Trim(txCodLotacao.Text) = "" Then
                        CR77Lib.oErr.CR_Msg(24, 16, "Crítica")
                        cmdPLst(0).SetFocus()
                        Exit Sub
                    End If
                    ' The name is fetched again so that a code typed without pressing Enter is
                    ' still checked against the lotação table.
                    lblNomeLotacao.Caption = CR77Lib.oModObj.CR_fGetNomeLotacao(P_EmpLotac, txCodLotacao.Text)
                    If lblNomeLotacao.Caption = "" Then
                        CR77Lib.oErr.CR_Msg(24, 16, "Crítica")
                        cmdPLst(0).SetFocus()
                        Exit Sub
                    End If
                    ' The key is taken from the text box, overriding any value left by an earlier
                    ' picklist or node click.
                    sCodLotacao = txCodLotacao.Text
                End If

                ' A cleared registration number removes the responsible person instead of keeping
                ' the last one looked up.
                ' A number typed without pressing Enter has no name shown yet and is looked up here.
                If Trim(txMatr.Text) = "" Then
                    lCodPessoa = 0
                ElseIf lblNomeCol.Caption = "" Then
                    txMatr_KeyPress(vbKeyReturn)
                    ' A failed lookup has already shown its message inside txMatr_KeyPress.
                    If lCodPessoa < 0 Then Exit Sub
                End If

                MousePointer = VBRUN.MousePointerConstants.vbHourglass

                With oSauLtLoc
                    .CodEmpresa = HSIS.CodEmpresa
                    .NroFilial = iNroFilial
                    .CodLotacao = sCodLotacao
                    .NivelHierarquico = iNivelHrq
                    .CodPessoaResp = lCodPessoa
                    .Observacao = txObserv.Text
                    ' The description is stored in four segments: characters 1–250, 251–500,
                    ' 501–750 and 751 onward. For example, a 600-character text gives segments of
                    ' 250, 250 and 100 characters and an empty fourth one. sMostraTela joins them
                    ' back in the same order.
                    .DescricaoLocal = Strings.Left(txDescrLocal.Text, 250)
                    .DescricaoLocal1 = Mid(txDescrLocal.Text, 251, 250)
                    .DescricaoLocal2 = Mid(txDescrLocal.Text, 501, 250)
                    .DescricaoLocal3 = Mid(txDescrLocal.Text, 751)
                    .BuscaChave()
                    .Salva(lfModoEdicao)

                    ' A return above 2 is shown as a message code, and 0 means success. Returns of
                    ' 1 or 2 end without a message, audit entry or refresh.
                    If .Retorno > 2 Then
                        CR77Lib.oErr.CR_Msg(.Retorno, 16, "Inclusão")
                    Else
                        If .Retorno = 0 Then
                            '            Grava o complemento
                            If txtDescricao(1).Visible = True Then
                                Dim oSauLtLocDesc As New o77SauLotacaoLocalDesc
                                With oSauLtLocDesc
                                    .BDConexao = HSIS.BDConexao
                                    .BDClasse = HSIS.BDClasse
                                    .CodEmpresa = HSIS.CodEmpresa
                                    .NroFilial = iNroFilial
                                    .CodLotacao = sCodLotacao
                                    Dim i As Short
                                    ' For each non-blank box, the stored segment of that type is
                                    ' deleted and then re-inserted with the box's text. Blank
                                    ' boxes leave their stored segment as it was.
                                    For i = 1 To txtDescricao.Count
                                        If Trim(txtDescricao(i).Text) <> "" Then
                                            .TipoDescricao = i
                                            .Exclui()
                                            .TextoSegmento = txtDescricao(i).Text
                                            .Inclui()
                                        End If
                                    Next
                                End With
                            End If
                            CR77Lib.oAudit.CR_Registra("Cadastro de Unidades/" _
                                                 & If(lfModoEdicao = 1, "Inclui", "Edita") _
                                                 & "/Lotac.:" & sCodLotacao)
                            ' Only an inclusion rebuilds the tree, because it adds a node. The new
                            ' record is then shown again from the database using sCodLotacao and
                            ' iNroFilial.
                            If lfModoEdicao <> 2 Then
                                sCarregaUnidades()
                                sMostraTela()
                            End If
                            lfModoEdicao = 0
                        End If
                    End If
                End With

                sSetBotoesEdit(False)
                '   Exclui
            Case "EXCLUI"
                If Not CR77Lib.CR_f76ChecaUsrPriv(O_SAU.O_Priv.CadUnidad, CRSegMgr80.crEnumPrivilegios.crExcluir, 0) Then Exit Sub
                ' The delete button is switched off before the confirmation, so it stays off even
                ' if the user answers No.
                CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crBTNApaga, CRToolBar80.crEnumTBBotaoStatus.crBTNNaoCarrega)
                If CR77Lib.oErr.CR_Msg(12, 292, "Confirmação") <> MsgBoxResult.Yes Then Exit Sub
                MousePointer = VBRUN.MousePointerConstants.vbHourglass

                ' Deletes the unit whose key was last loaded by a node click or a save, not what
                ' is currently typed in the fields.
                With oSauLtLoc
                    .CodEmpresa = HSIS.CodEmpresa
                    .NroFilial = iNroFilial
                    .CodLotacao = sCodLotacao
                    .Exclui()
                    If .Retorno = 0 Then
                        If txtDescricao(1).Visible = True Then
                            Dim oSauLtLocDesc As New o77SauLotacaoLocalDesc
                            With oSauLtLocDesc
                                .BDConexao = HSIS.BDConexao
                                .BDClasse = HSIS.BDClasse
                                .CodEmpresa = HSIS.CodEmpresa
                                .NroFilial = iNroFilial
                                .CodLotacao = sCodLotacao
                                ' Unlike the save loop, which passes types 1 to Count, the delete
                                ' passes type 0.
                                .TipoDescricao = 0
                                .Exclui()
                            End With
                        End If
                        CR77Lib.oAudit.CR_Registra("Cadastro de Unidades/Exclui/Lotac.:" & sCodLotacao)
                        ' The tree is rebuilt so the deleted node disappears, and the fields are
                        ' cleared because no record is selected.
                        sCarregaUnidades()
                        sLimpaTela()
                    End If
                End With
                '   Cancela
            Case "CANCELA"
                ' Outside an inclusion, cancelling reloads the stored record and discards edits.
                ' In an inclusion there is nothing to reload, so the screen is cleared.
                If lfModoEdicao <> 1 Then
                    sMostraTela()
                Else
                    sLimpaTela()
                End If
                sSetBotoesEdit(False)
                lfModoEdicao = 0

                '   Imprime
            Case "IMPRIME"
                If Not CR77Lib.CR_f76ChecaUsrPriv(O_SAU.O_Priv.CadUnidad, CRSegMgr80.crEnumPrivilegios.crImprimir, 0) Then Exit Sub
                MousePointer = VBRUN.MousePointerConstants.vbHourglass
                ' Shown with style 0, so the print form opens without blocking this form.
                f76UnidadesImprime.Show(0, Nothing)
                VB6Methods.DoEvents6()
                Me.Refresh()
                MousePointer = VBRUN.MousePointerConstants.vbDefault

        End Select
L6:
        MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub
L7:
        CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
        Resume L6
    End Sub
    Private Sub Form_Load() Handles MyBase.Load
        '-------------------------------------------------
        CR77Lib.setaHelpContextID(Me)
        Me.Icon = FMDI.Icon 'ALX6510
        Top = 45
        Left = 45

        CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
        CRTBAR1.CR_SetBarra("1222201") 'Inclui/Salva/Exclui/Cancela/Pesquisa/Imprime/SAI
        ' The connection must be set before sCarregaUnidades calls MontaSet.
        With oSauLtLoc
            .BD = HSIS.BDConexao
            .TipoBanco = HSIS.BDClasse
        End With
        lblNomeLotacao.Caption = ""
        lblNomeCol.Caption = ""
        ' Stays True through the combo fills and tree build, so no Change handler marks the form
        ' as edited. sCarregaUnidades also skips SetFocus while this is True.
        lfLoading = True
        lfModoEdicao = 0
        CR77Lib.oModObj.CR_sCarregaFiliais(cbFilial, 1)
        CR77Lib.oModObj.CR_sCarregaFiliais(cbFilialResp, 0)
        CR77Lib.oModObj.CR_sCarregaTpPess(cbTpPess, 4)
        'monta arvore
        sCarregaUnidades()
        ' Without the column, the form shrinks and the description box is hidden. Save, delete and
        ' sMostraTela all test that box's visibility before touching the complement table.
        If Not CR77Lib.f77ExisteColunaTabela("SAU_LOTACAO_LOCAL_DESCRICAO", "CodEmpresa") Then
            Me.Height = 7300
            TWUnidade.Height = 5315
            frUnidade.Height = 5465
            Label11.Visible = False
            txtDescricao(1).Visible = False
        End If
        lfLoading = False
    End Sub
    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        '------------------------------------------------
        On Error Resume Next
        MousePointer = VBRUN.MousePointerConstants.vbHourglass
        MousePointer = VBRUN.MousePointerConstants.vbDefault
    End Sub
    Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change
        ' False means the picklist closed without a selection, so only the pointer is restored.
        If Not Status Then
            MousePointer = VBRUN.MousePointerConstants.vbDefault
            Exit Sub
        End If
        '| Seleciona opção
        Select Case Indice
            Case 0
                txCodLotacao.Text = PL1.Retorno1
                lblNomeLotacao.Caption = PL1.Retorno2
                sCodLotacao = PL1.Retorno1
            Case 2
                ' The text is set before the caption because txMatr_Change blanks lblNomeCol. It
                ' also switches the form to editing mode.
                txMatr.Text = PL1.Retorno1
                lblNomeCol.Caption = PL1.Retorno2
                ' When P_InsNumMatr is 1, branch 0 is passed instead of the responsible branch.
                lCodPessoa = CR77Lib.oModObj.CR_fGetMatrOuPessoa(HSIS.CodEmpresa, If(P_InsNumMatr = 1, 0, Val(cbFilialResp.Text)), sCodAgrupMatr, 0, CLng(txMatr.Text), 3, 2)
            Case 1
                ' Setting txSubDvLot below fires its Change handler, which switches the form to
                ' editing mode.
                iNivelHrq = PL1.Retorno1
                txSubDvLot.Text = PL1.Retorno2
        End Select
        MousePointer = VBRUN.MousePointerConstants.vbDefault
    End Sub
    Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError
        '------------------------------------------------------------------------------------
        CR77Lib.oErr.CR_TrataErros(CodErro, Descricao, 16, "Picklist")
        MousePointer = VBRUN.MousePointerConstants.vbDefault
    End Sub
    ''' <summary>
    ''' Only unit nodes, whose tags start with "@", load a record. The root and branch nodes just
    ''' leave the screen cleared.
    ''' </summary>
    Private Sub TWUnidade_NodeClick(ByVal Node As VB6Node) Handles TWUnidade.NodeClick
        '--------------------------------------------------------
        On Error Resume Next
        sLimpaTela()
        sSetBotoesEdit(False)
        lfModoEdicao = 0
        If Strings.Left(Node.Tag, 1) <> "@" Then
            sLimpaTela()
            sSetBotoesEdit(False)
        Else
            If Strings.Left(Node.Tag, 1) = "@" Then
                Dim iAchou As Short
                ' The tag is "@code#branch". For example, "@0101#3" has "#" at position 6, so the
                ' code is Mid(tag, 2, 4) = "0101" and the branch is 3.
                iAchou = InStr(2, Node.Tag, "#")
                sCodLotacao = Mid(Node.Tag, 2, iAchou - 2)
                iNroFilial = Mid(Node.Tag, iAchou + 1)
                sMostraTela()
            End If
        End If
    End Sub
    Private Sub txCodLotacao_Change() Handles txCodLotacao.Change
        '-------------------------------------------------------
        If Trim(txCodLotacao.Text) = "" Then lblNomeLotacao.Caption = ""
    End Sub
    Private Sub txCodLotacao_KeyPress(ByRef KeyAscii As Short) Handles txCodLotacao.KeyPress
        '---------------------------------------------------------------------------------
        If KeyAscii = 13 Then
            If Trim(txCodLotacao.Text) = "" Then Exit Sub
            lblNomeLotacao.Caption = CR77Lib.oModObj.CR_fGetNomeLotacao(P_EmpLotac, txCodLotacao.Text)
            If lblNomeLotacao.Caption = "" Then
                CR77Lib.oErr.CR_Msg(45, 16, "Crítica")
            Else
                sCodLotacao = txCodLotacao.Text
            End If
        End If
    End Sub
    Private Sub txDescrLocal_Change() Handles txDescrLocal.Change
        If lfLoading Then Exit Sub
        ' An inclusion stays in mode 1. Any other state becomes mode 2, and Save is made available
        ' through sSetBotoesEdit.
        If lfModoEdicao <> 1 Then lfModoEdicao = 2
        sSetBotoesEdit(True)
    End Sub
    Private Sub txMatr_Change() Handles txMatr.Change
        '-------------------------------------------
        If lfLoading Then Exit Sub
        If lfModoEdicao <> 1 Then lfModoEdicao = 2
        sSetBotoesEdit(True)
        ' Blanking the name tells SALVA that the typed matrícula has not been looked up yet.
        lblNomeCol.Caption = ""
    End Sub
    Private Sub txMatr_KeyPress(ByRef KeyAscii As Short) Handles txMatr.KeyPress
        '--------------------------------------------------------------------
        If KeyAscii = 13 Then
            If Trim(txMatr.Text) = "" Then Exit Sub
            '3 - Contrato
            lCodPessoa = If(IsNumeric(txMatr.Text), CR77Lib.oModObj.CR_fGetMatrOuPessoa(HSIS.CodEmpresa, If(P_InsNumMatr = 1, 0, Val(cbFilialResp.Text)), sCodAgrupMatr, 0, CLng(txMatr.Text), 3, 2), -1)

            If lCodPessoa < 0 Then
                CR77Lib.oErr.CR_Msg(128, 16, "Matrícula")
                txMatr.SetFocus()
                Exit Sub
            End If

            ' The name is filled only after a successful lookup, so an empty caption means there
            ' is no verified person.
            lblNomeCol.Caption = CR77Lib.oModObj.CR_fGetNomePessoa(lCodPessoa)
        End If
    End Sub
    Private Sub txObserv_Change() Handles txObserv.Change
        '----------------------------------------------------
        If lfLoading Then Exit Sub
        If lfModoEdicao <> 1 Then lfModoEdicao = 2
        sSetBotoesEdit(True)
    End Sub
    Private Sub txSubDvLot_Change() Handles txSubDvLot.Change
        '---------------------------------------------------------
        If lfLoading Then Exit Sub
        If lfModoEdicao <> 1 Then lfModoEdicao = 2
        sSetBotoesEdit(True)
    End Sub
    Private Sub txtDescricao_Change(ByRef Index As Short)
        '------------------------------------------------------------------------------
        If lfLoading Then Exit Sub
        If lfModoEdicao <> 1 Then lfModoEdicao = 2
        sSetBotoesEdit(True)
    End Sub
    ''' <summary>
    ''' Rebuilds the whole tree: a root node, one child per branch keyed "F" plus the branch number,
    ''' and one grandchild per unit keyed "F&lt;branch&gt;L&lt;code&gt;". Each unit's tag feeds
    ''' TWUnidade_NodeClick.
    ''' </summary>
    Private Sub sCarregaUnidades()
        '-------------------------
        Dim iRetorno As Short
        Dim oNoTrab As VB6Node

        On Error GoTo L0
        Dim sNoTmpFilial As String = ""
        Dim sNoTmpUnidade As String = ""
        MousePointer = VBRUN.MousePointerConstants.vbHourglass
        With TWUnidade
            .Nodes.Clear()
            .Style = MSComctlLib.TreeStyleConstants.tvwTreelinesPlusMinusPictureText
            .Indentation = 2
            .LabelEdit = MSComctlLib.LabelEditConstants.tvwManual
            .ImageList = MDISaude.ImageList1
            oNoTrab = .Nodes.Add(Nothing, MSComctlLib.TreeRelationshipConstants.tvwNext, "Root", "Cadastro de Unidades", 0, 0)
            oNoTrab.Image = 14
            oNoTrab.Expanded = True
        End With

        With oSauLtLoc
            .CodEmpresa = HSIS.CodEmpresa
            .TotalSet = True
            .MontaSet(P_EmpLotac)
            ' The starting value 10000 differs from any branch number read, so the first record
            ' always creates a branch node. After that, a branch node is added only when NroFilial
            ' changes, so the set must deliver each branch's records together.
            Dim iNroFilialQuebra As Short = 10000
            While .Retorno = 0
                If .NroFilial <> iNroFilialQuebra Then
                    If .NroFilial = 0 Then
                        oNoTrab = TWUnidade.Nodes.Add("Root", MSComctlLib.TreeRelationshipConstants.tvwChild, "F" & (.NroFilial), "Empresa  (Geral)", 0, 0)
                    Else
                        oNoTrab = TWUnidade.Nodes.Add("Root", MSComctlLib.TreeRelationshipConstants.tvwChild, "F" & (.NroFilial), .NroFilial & " - " & CR77Lib.oModObj.CR_fGetNomeFilial(.NroFilial), 0, 0)
                    End If
                    oNoTrab.Tag = "F" & (.NroFilial)
                    oNoTrab.Image = 17
                    oNoTrab.Expanded = True
                    iNroFilialQuebra = .NroFilial
                End If
                ' A record with an empty lotação code produces only its branch node.
                If .CodLotacao <> "" Then
                    sNoTmpFilial = "F" & (.NroFilial)
                    sNoTmpUnidade = sNoTmpFilial & "L" & (.CodLotacao)
                    oNoTrab = TWUnidade.Nodes.Add(sNoTmpFilial, MSComctlLib.TreeRelationshipConstants.tvwChild, sNoTmpUnidade, .CodLotacao & " - " & Trim(.LDenominacao) & "   (" & CR77Lib.oModObj.CR_f76LotacaoNomePosicao(.NivelHierarquico) & ")", 0, 0)

                    oNoTrab.Tag = "@" & (.CodLotacao) & "#" & (.NroFilial)
                    oNoTrab.Image = 7
                    oNoTrab.Expanded = True
                End If
                .LeProximo()
            End While
        End With
        ' Nodes.Item(1) is the root, which is selected whenever at least one branch or unit was
        ' added.
        If TWUnidade.Nodes.Count > 1 Then TWUnidade.SelectedItem = TWUnidade.Nodes.Item(1)
        If Not lfLoading Then
            TWUnidade.SetFocus()
        End If
        MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub
        '----------------------------------
L0:
        iRetorno = CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Exibição da Tela")
        ' A return of 5 continues after the failing statement. Any other return ends the tree
        ' build early.
        If iRetorno = 5 Then Resume Next
        MousePointer = VBRUN.MousePointerConstants.vbDefault
    End Sub

    Private Sub sLimpaTela()
        '--------------------------------------------------
        Dim iTam As Short
        Dim i As Short
        'T E X T O S
        lCodPessoa = 0
        cbTpPess.ListIndex = 0
        cbFilialResp.ListIndex = 0
        ' Set only after the combos are reset, so their Click handlers still run. The text clears
        ' that follow do not switch the form into editing mode.
        lfLoading = True
        txSubDvLot.Text = ""
        txCodLotacao.Text = ""
        lblNomeLotacao.Caption = ""
        txDescrLocal.Text = ""
        txObserv.Text = ""
        lblNomeCol.Caption = ""
        txMatr.Text = ""
        iTam = txtDescricao.Count()
        For i = 1 To iTam
            txtDescricao.Item(i).Text = ""
        Next

        frUnidade.Enabled = False
        ' With no record shown, the delete button is turned off. sMostraTela turns it back on.
        CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crBTNApaga, CRToolBar80.crEnumTBBotaoStatus.crBTNNaoCarrega)
        lfLoading = False
    End Sub
    Private Sub sMostraTela()
        '------------------------------------------------------
        Dim oTxt As o77SauLotacaoLocalDesc
        Dim i As Short
        Dim j As Short
        Dim k As Short
        Dim l As Short

        On Error Resume Next
        With oSauLtLoc
            .CodEmpresa = HSIS.CodEmpresa
            .NroFilial = iNroFilial
            .CodLotacao = sCodLotacao
            ' False makes MontaSet read only the record with this company, branch and code,
            ' instead of the full list used by the tree.
            .TotalSet = False
            .MontaSet(P_EmpLotac)
            If .Retorno = 0 Then
                lfLoading = True
                frUnidade.Enabled = True
                'Filial
                If iNroFilial <> 0 Then
                    ' The "TODAS" entry is skipped because CShort cannot convert it.
                    If cbFilial.List(0) = "TODAS" Then
                        k = 1
                    Else
                        k = 0
                    End If
                    For i = k To (cbFilial.ListCount - 1)
                        If CShort(cbFilial.List(i)) = iNroFilial Then
                            cbFilial.ListIndex = i
                            Exit For
                        End If
                    Next
                Else
                    cbFilial.ListIndex = 0
                End If

                '       Nivel
                iNivelHrq = .NivelHierarquico
                txSubDvLot.Text = CR77Lib.oModObj.CR_f76LotacaoNomePosicao(iNivelHrq)
                'Lotacao
                txCodLotacao.Text = sCodLotacao
                lblNomeLotacao.Caption = .LDenominacao
                'Descricao
                txDescrLocal.Text = .DescricaoLocal & .DescricaoLocal1 & .DescricaoLocal2 & .DescricaoLocal3
                'Observacao
                txObserv.Text = .Observacao
                sTipoPessoa = CR77Lib.oModObj.CR_fGetTipoPessoa(CInt(.CodPessoaResp))
                'Tipo Pessoa
                For i = 0 To cbTpPess.ListCount - 1
                    j = InStr(cbTpPess.List(i), "-")
                    If Strings.Left(cbTpPess.List(i), j) = sTipoPessoa & "-" Then
                        cbTpPess.ListIndex = i
                        Exit For
                    End If
                Next
                'Filial Responsável
                l = CR77Lib.oModObj.CR_fGetFilialPessoa(.CodPessoaResp)
                ' When the lookup returns -1, cbFilialResp keeps its current entry.
                If l <> -1 Then
                    For i = 0 To (cbFilialResp.ListCount - 1)
                        If Val(cbFilialResp.List(i)) = l Then
                            cbFilialResp.ListIndex = i
                            Exit For
                        End If
                    Next
                End If
                'Matrícula
                lblNomeCol.Caption = CR77Lib.oModObj.CR_fGetNomePessoa(.CodPessoaResp)
                If .CodPessoaResp <> 0 Then
                    txMatr.Text = CR77Lib.oModObj.CR_fGetMatrExterna(.CodPessoaResp)
                Else
                    txMatr.Text = ""
                End If
                ' Loaded last, so SALVA without changes writes back the same responsible person.
                lCodPessoa = .CodPessoaResp
                ' The key fields are locked for an existing record. Only INCLUI unlocks them.
                cbFilial.Enabled = False
                cmdPLst(0).Enabled = False
                txCodLotacao.Enabled = False
                'ALX4656
                CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crBTNApaga, CRToolBar80.crEnumTBBotaoStatus.crBTNCarrega)
                If txtDescricao.Item(1).Visible Then
                    txtDescricao.Item(1).Text = ""
                    oTxt = New o77SauLotacaoLocalDesc()
                    With oTxt
                        .BDConexao = HSIS.BDConexao
                        .BDClasse = HSIS.BDClasse
                        .CodEmpresa = HSIS.CodEmpresa
                        .NroFilial = iNroFilial
                        .CodLotacao = sCodLotacao
                        .MontaSet()
                        ' Segments are appended in the order the set returns them, so all stored
                        ' types end up in the single visible box.
                        While .Retorno = 0
                            txtDescricao.Item(1).AppendText(.TextoSegmento)
                            .LeProximo()
                        End While
                    End With
                    oTxt = Nothing
                End If
                lfLoading = False
            Else
                ' An unknown key clears the screen instead of showing stale values.
                sLimpaTela()
            End If

        End With
    End Sub
    ''' <summary>
    ''' True is passed when inclusion starts or a field changes, and False after save, cancel or a
    ''' node click. The two branches give the same three buttons opposite statuses.
    ''' </summary>
    Private Sub sSetBotoesEdit(ByVal pModo As Boolean)
        If pModo Then
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crBTNFotos, CRToolBar80.crEnumTBBotaoStatus.crBTNCarrega)
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crBTNhelp, CRToolBar80.crEnumTBBotaoStatus.crBTNCarrega)
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crBTNSalvar, CRToolBar80.crEnumTBBotaoStatus.crBTNNaoCarrega)
        Else
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crBTNFotos, CRToolBar80.crEnumTBBotaoStatus.crBTNNaoCarrega)
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crBTNhelp, CRToolBar80.crEnumTBBotaoStatus.crBTNNaoCarrega)
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crBTNSalvar, CRToolBar80.crEnumTBBotaoStatus.crBTNCarrega)
        End If
    End Sub

End Class
