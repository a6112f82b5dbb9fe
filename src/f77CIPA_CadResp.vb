' Keeps a list of responsible persons per branch, each keyed by company, branch number and start
' date, shown in a tree and edited in a small form. sCarregaResp reads every record through
' oSauCipaResp into the tree. Clicking a record node parses its tag back into vDataResp and
' iNroFilial, and sMostraTela then re-reads that one record into the fields. Toolbar clicks drive
' insert, save, delete and cancel, with lfModoEdicao holding 1 for a new record, 2 for an edited
' one and 0 otherwise. lfLoading is raised while code fills fields, so the Change handlers do not
' take those writes for user edits.
Partial Friend Class f77CIPA_CadResp
    Inherits VBLibrary.VB6Form

    ' Names this screen uses unqualified: toolbar button states, privileges, pick list kind, person selector settings.
    Private Const CRTBAR_BOTAO_HABILITADO As Short = CRToolBar80.crEnumTBBotaoStatus.crTBHabilitado
    Private Const CRTBAR_BOTAO_DESABILITADO As Short = CRToolBar80.crEnumTBBotaoStatus.crTBDesabilitado
    ''' <summary>
    ''' New and Confirm both map to the Incluir privilege, so saving an edit of an existing record
    ''' is also checked against the insert privilege.
    ''' </summary>
    Private Const P_BOTAO_NOVO As Integer = CRSegMgr80.crEnumPrivilegios.Incluir
    Private Const P_BOTAO_CONFIRMA As Integer = CRSegMgr80.crEnumPrivilegios.Incluir
    Private Const P_BOTAO_EXCLUI As Integer = CRSegMgr80.crEnumPrivilegios.Excluir
    Private Const PL_MENU_FIXO As CRPLst80.crEnumTipoPickList = CRPLst80.crEnumTipoPickList.crPListSQL
    Private Const CRCAD_PESSOAL As CRSelMat80.crEnumTipoCadastro = CRSelMat80.crEnumTipoCadastro.crTpCadMOdPessoal
    Private Const CRPES_TPFISICA As CRSelMat80.crEnumTipoPessoa = CRSelMat80.crEnumTipoPessoa.crFisica
    Private Const CRATUAL_TODAS As CRSelMat80.crEnumUltimaSituacao = CRSelMat80.crEnumUltimaSituacao.crTodas

''' <summary>
''' Shared data object: its properties carry the key between calls, so each operation sets
''' CodEmpresa and the other key fields before calling MontaSet, Salva or Exclui.
''' </summary>
Dim oSauCipaResp As New o77SauCipaEmpregResp
''' <summary>
''' True while code writes to the fields, so txNomeResp, txCargoResp and txeDataInicio Change
''' handlers ignore those writes.
''' </summary>
Dim lfLoading As Boolean
''' <summary>
''' 0 = viewing or idle, 1 = new record, 2 = existing record changed; this value is passed to Salva.
''' </summary>
Dim lfModoEdicao As Short
''' <summary>
''' Branch of the current record; 0 stands for the company-wide entry ("TODAS" in the combo,
''' "Empresa (Geral)" in the tree).
''' </summary>
Dim iNroFilial As Short
Dim sTipoPessoa As String = ""
Dim sCodAgrupMatr As String = ""
Dim iTipoResp As Short
''' <summary>
''' Start date of the current record, used with iNroFilial as the key when sMostraTela re-reads it.
''' </summary>
Dim vDataResp As Object
''' <summary>
''' Branch of the previous record while the tree is built, used to detect where a new branch group
''' begins.
''' </summary>
Dim iFilialAnt As Short
''' <summary>
''' Person code from the person selector; becomes 0 when the name is cleared or typed by hand.
''' </summary>
Dim lCodPessoa As Integer
Dim lsUsrPrivInd As String = ""

''' <summary>
''' Rebuilds the tree as root, then one node per branch, then one node per record. A branch node is
''' added only when NroFilial differs from the previous record, so records must arrive grouped by
''' branch. Otherwise a branch would be added twice with the same key "F&lt;n&gt;" and raise an
''' error.
''' </summary>
Private Sub sCarregaResp()

    Dim pnFilial As Short
    Dim oNodeF As VBLibrary.VB6Node
    Dim sChave As String = ""
    Dim sChave2 As String = ""
    Dim sNome As String = ""

    On Error GoTo Resp_Trata_Erro

    sLimpaTela()

    Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

    With Me.TWResp

        .Nodes.Clear()
        .Style = VBLibrary.MSComctlLib.TreeStyleConstants.tvwTreelinesPlusMinusPictureText
        .Indentation = 2
        .LabelEdit = VBLibrary.MSComctlLib.LabelEditConstants.tvwManual
        .ImageList = MDISaude.ImageList1

        oNodeF = .Nodes.Add(Nothing, VBLibrary.MSComctlLib.TreeRelationshipConstants.tvwNext, "Root", "Filiais", 0, 0)
        oNodeF.Image = 14
        oNodeF.Expanded = True

    End With

    With Me.oSauCipaResp

        .CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
        .TotalSet = True
        .MontaSet()

        iFilialAnt = 0

        ' MontaSet with TotalSet = True opens the full set; each LeProximo moves to the next
        ' record, and a nonzero Retorno ends the loop.
        Do While .Retorno = 0

            If iFilialAnt <> .NroFilial Then
                sNome = "F" & CStr(.NroFilial)
                If .NroFilial = 0 Then
                    oNodeF = Me.TWResp.Nodes.Add("Root", VBLibrary.MSComctlLib.TreeRelationshipConstants.tvwChild, sNome, "Empresa  (Geral)", 0, 0)
                Else
                    oNodeF = Me.TWResp.Nodes.Add("Root", VBLibrary.MSComctlLib.TreeRelationshipConstants.tvwChild, sNome, CStr(.NroFilial) & " - " & CR77Lib.oModObj.CR_fGetNomeFilial(.NroFilial), 0, 0)
                End If
                oNodeF.Tag = "F" & CStr(.NroFilial)
                oNodeF.Image = 17
                oNodeF.Expanded = True
                iFilialAnt = .NroFilial
            End If

            ' The record hangs under the last branch node created, whose key is still in sNome.
            sChave = sNome

            ' Key is the branch key plus "@" and the start date, e.g. "F3@" followed by the date,
            ' so two records of one branch need different start dates.
            sChave2 = sChave & "@" & .DataInicio

            ' Relationship 4 is tvwChild, the same as in the branch Add above.
            oNodeF = Me.TWResp.Nodes.Add(sChave, 4, sChave2, VBLibrary.VB6Methods.Format6(.DataInicio, "dd/mm/yyyy", 0, 0) & " - " & CR77Lib.oModObj.CR_fGetMatrExterna(.CodPessoaResp) & "-" & .NomeResp, 0, 0)
            ' Tag format "%<date>@<branch>" is what TWResp_NodeClick parses. The leading "%" tells
            ' record nodes from branch nodes, whose tags start with "F".
            oNodeF.Tag = "%" & (.DataInicio) & "@" & .NroFilial
            oNodeF.Image = 12
            oNodeF.Expanded = True

            .LeProximo()

        Loop

    End With

    ' Nodes are 1-based, so item 1 is the root; it is selected only when at least one branch node
    ' exists.
    If Me.TWResp.Nodes.Count > 1 Then
        Me.TWResp.SelectedItem = Me.TWResp.Nodes.Item(1)
    End If

    If Not Me.lfLoading Then
        Me.TWResp.SetFocus()
    End If

    Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
    Exit Sub

Resp_Trata_Erro:
    ' A result of 5 from the error handler resumes at the next statement; any other result
    ' abandons the load with the cursor restored.
    pnFilial = CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Exibição da Tela")

    If pnFilial = 5 Then
        Resume Next
    End If

    Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

End Sub


Private Sub cbFilial_Click() Handles cbFilial.Click
    ' Any entry other than "TODAS" yields its leading number through Val, e.g. "12 - name" gives
    ' 12.
    If Me.cbFilial.Text = "TODAS" Then
        Me.iNroFilial = 0
    Else
        Me.iNroFilial = CShort(Val(Me.cbFilial.Text))
    End If
End Sub

''' <summary>
''' True enables Confirm and Cancel and disables New; False does the reverse.
''' </summary>
Private Sub sSetBotoesEdit(ByVal pModo As Boolean)
    If pModo Then
        Me.CRTBAR1.CR_SetBotao(CR77Lib.PRT_BOTAO_CONFIRMA_EDICAO, CRTBAR_BOTAO_HABILITADO)
        Me.CRTBAR1.CR_SetBotao(CR77Lib.PRT_BOTAO_CANCELA_EDICAO, CRTBAR_BOTAO_HABILITADO)
        Me.CRTBAR1.CR_SetBotao(CR77Lib.PRT_BOTAO_NOVO, CRTBAR_BOTAO_DESABILITADO)
    Else
        Me.CRTBAR1.CR_SetBotao(CR77Lib.PRT_BOTAO_CONFIRMA_EDICAO, CRTBAR_BOTAO_DESABILITADO)
        Me.CRTBAR1.CR_SetBotao(CR77Lib.PRT_BOTAO_CANCELA_EDICAO, CRTBAR_BOTAO_DESABILITADO)
        Me.CRTBAR1.CR_SetBotao(CR77Lib.PRT_BOTAO_NOVO, CRTBAR_BOTAO_HABILITADO)
    End If
End Sub

''' <summary>
''' Clears the fields and locks the frame, person selector and Delete. lfModoEdicao, iNroFilial and
''' vDataResp are left unchanged. The clears run under lfLoading so they do not switch the form into
''' edit mode.
''' </summary>
Private Sub sLimpaTela()

    Me.lfLoading = True
    Me.txNomeResp.Text = ""
    Me.txCargoResp.Text = ""
    Me.txeDataInicio.Text = ""
    Me.lCodPessoa = 0
    Me.frResponsaveis.Enabled = False
    Me.CRMATR1.CR_iBloqueado = True
    Me.CRMATR1.CR_Reset()
    Me.CRTBAR1.CR_SetBotao(CR77Lib.PRT_BOTAO_EXCLUI, CRTBAR_BOTAO_DESABILITADO)

    Me.lfLoading = False

End Sub

''' <summary>
''' Sets up picklist PL1 for index 0 (doctors) or 1 (positions) and opens it. The index goes into
''' PL1.Indice and comes back in PL1_Change. The hourglass set here is restored by PL1_Change or
''' PL1_TrapError.
''' </summary>
Private Sub cmdPLst_Click(ByRef Index As Short)
    Dim sSQL As String = ""

    Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
    Me.PL1.DBClasse = CR77LibLogin.HSIS.BDClasse
    Me.PL1.DBConexao = CR77LibLogin.HSIS.BDConexao
    Me.PL1.Indice = Index

    Select Case Index

        Case 0
            Me.PL1.Tipo = PL_MENU_FIXO
            Me.PL1.Titulo = "Médicos"
            Me.PL1.Campo1 = "smdCodMedico"
            Me.PL1.Campo2 = "smdNomeMedico"
            sSQL = "SAU_MEDICO WHERE smdCodEmpresa='" & CR77Lib.P_EmpExMed & "'"
            Me.PL1.Sql = sSQL
            Me.PL1.SqlOrdCod = "ORDER BY smdCodMedico ASC"
            Me.PL1.SqlOrdAlfa = "ORDER BY smdNomeMedico ASC"

        Case 1
            Me.PL1.Tipo = PL_MENU_FIXO
            Me.PL1.Titulo = "Cargos"
            Me.PL1.Campo1 = "CodCargo"
            Me.PL1.Campo2 = "Denominacao"
            sSQL = " CES_CARGO WHERE CodEmpresa='" & CR77Lib.P_EmpCargo & "'"
            Me.PL1.Sql = sSQL
            Me.PL1.SqlOrdCod = "ORDER BY Codcargo"
            Me.PL1.SqlOrdAlfa = "ORDER BY Denominacao"

    End Select


    Me.PL1.Ativa()

End Sub

Private Sub CRMATR1_Erro(ByVal CodErro As Integer, ByVal Descricao As String, ByVal Onde As String, ByVal Tipo As Short) Handles CRMATR1.Erro
    Dim Resp As Short
    Resp = CR77Lib.oErr.CR_ExibeErros(CodErro, Descricao, 16, Onde, Tipo)
End Sub

''' <summary>
''' Status True means a person was chosen. The name is written under lfLoading so txNomeResp_Change
''' does not reset the selector and zero the code just stored.
''' </summary>
Private Sub CRMATR1_Resposta(ByVal Status As Boolean) Handles CRMATR1.Resposta

    If Status Then
        Me.lfLoading = True
        Me.txNomeResp.Text = Me.CRMATR1.CR_oNomePessoa
        Me.lCodPessoa = Me.CRMATR1.CR_oCodPessoa
        Me.lfLoading = False
    Else
        Me.lfLoading = True
        Me.txNomeResp.Text = ""
        Me.lCodPessoa = 0
        Me.lfLoading = False
    End If

End Sub

''' <summary>
''' Dispatches on the button key. Any runtime error jumps to L8, which shows it and resumes at L5 to
''' restore the cursor.
''' </summary>
Private Sub CRTBAR1_Clicado(ByVal Button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado

    On Error GoTo L8

    Select Case Button.Key

        Case "SAI"

            VBLibrary.VB6Methods.Unload6(Me)
            Exit Sub

            ' -----------------------------------------------------------------------
        Case "INCLUI"

            If Not CR77Lib.CR_f76ChecaUsrPriv(Me.lsUsrPrivInd, P_BOTAO_NOVO, 0) Then
                Exit Sub
            End If

            Me.frResponsaveis.Enabled = True
            Me.CRMATR1.CR_iBloqueado = False
            Me.CRMATR1.CR_Reset()
            Me.cbFilial.Enabled = True
            Me.txeDataInicio.Enabled = True
            Me.txNomeResp.Text = ""
            Me.txCargoResp.Text = ""
            Me.txeDataInicio.Text = ""
            Me.cbFilial.SetFocus()
            ' Set after the clears above, because their Change events, running with lfLoading
            ' false, would otherwise leave the mode at 2.
            Me.lfModoEdicao = 1
            Call sSetBotoesEdit(True)

        Case "SALVA"

            If Not CR77Lib.CR_f76ChecaUsrPriv(Me.lsUsrPrivInd, P_BOTAO_CONFIRMA, 0) Then
                Exit Sub
            End If

            ' A missing name and an unparseable start date both show message 24 and return focus
            ' to the offending field.
            If Trim(Me.txNomeResp.Text) = "" Then
                Call CR77Lib.oErr.CR_Msg(24, 16, "Crítica")
                Me.txNomeResp.SetFocus()
                Exit Sub
            End If

            If Not VBLibrary.VB6Methods.IsDate6(Trim(Me.txeDataInicio.FormattedText)) Then
                Call CR77Lib.oErr.CR_Msg(24, 16, "Crítica")
                Me.txeDataInicio.SetFocus()
                Exit Sub
            End If

            Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

            With Me.oSauCipaResp

                .CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
                .DataInicio = Me.txeDataInicio.FormattedText
                ' Kept so that sMostraTela, after the tree reload, re-reads the record just saved.
                Me.vDataResp = Me.txeDataInicio.FormattedText
                .CodPessoaResp = Me.lCodPessoa
                .NomeResp = txNomeResp.Text
                .CargoResp = txCargoResp.Text
                .NroFilial = Me.iNroFilial
                ' BuscaChave runs on the key just set (company, branch, start date) before Salva
                ' receives the mode 1 or 2.
                .BuscaChave()

                .Salva(Me.lfModoEdicao)

                ' Codes above 2 are shown to the user. Codes 1 and 2 show nothing and leave the
                ' form in edit mode. 0 reloads the tree, redisplays the record and leaves edit
                ' mode.
                If .Retorno > 2 Then
                    Call CR77Lib.oErr.CR_Msg(.Retorno, 16, "Inclusão")
                ElseIf .Retorno = 0 Then
                    CR77Lib.oAudit.CR_Registra("Responsáveis PPP/Manutenção/Filial: " & CStr(Me.iNroFilial) & " Tipo Responsável: " & CStr(Me.iTipoResp))
                    Call sCarregaResp()
                    Call sMostraTela()
                    Call sSetBotoesEdit(False)
                    Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
                    Me.lfModoEdicao = 0
                End If

            End With

            ' -----------------------------------------------------------------------
        Case "EXCLUI"

            If Not CR77Lib.CR_f76ChecaUsrPriv(Me.lsUsrPrivInd, P_BOTAO_EXCLUI, 0) Then
                Exit Sub
            End If

            ' Buttons are reset before the confirmation, so declining still leaves Delete
            ' disabled.
            Call Me.CRTBAR1.CR_SetBotao(CR77Lib.PRT_BOTAO_EXCLUI, CRTBAR_BOTAO_DESABILITADO)
            Call Me.CRTBAR1.CR_SetBotao(CR77Lib.PRT_BOTAO_EDITA, CRTBAR_BOTAO_DESABILITADO)
            Call Me.CRTBAR1.CR_SetBotao(CR77Lib.PRT_BOTAO_CANCELA_EDICAO, CRTBAR_BOTAO_DESABILITADO)
            Call Me.CRTBAR1.CR_SetBotao(CR77Lib.PRT_BOTAO_NOVO, CRTBAR_BOTAO_HABILITADO)

            ' Only a return of 6 continues with the deletion.
            If CR77Lib.oErr.CR_Msg(12, 292, "Confirmação") <> 6 Then
                Exit Sub
            End If

            Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

            With Me.oSauCipaResp

                .CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
                ' DataInicio is not assigned here, so the record removed depends on the DataInicio
                ' left on oSauCipaResp by the last display or save.
                .NroFilial = Me.iNroFilial
                .Exclui()

                If .Retorno = 0 Then
                    CR77Lib.oAudit.CR_Registra("Responsáveis PPP/Exclui/Filial: " & CStr(Me.iNroFilial) & " Tipo Responsável: " & CStr(Me.iTipoResp))
                    Call sCarregaResp()
                    Call sLimpaTela()
                End If

            End With

            Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

            ' -----------------------------------------------------------------------
        Case "CANCELA"

            ' A new record has nothing stored to return to, so it is cleared; an edited one is
            ' re-read from the store.
            If Me.lfModoEdicao = 1 Then
                Call sLimpaTela()
            Else
                Call sMostraTela()
            End If

            Call sSetBotoesEdit(False)
            Me.lfModoEdicao = 0

            ' -----------------------------------------------------------------------

    End Select

' Common exit for every branch of the Select and for the error path.
L5:
    Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
    Exit Sub

L8:
    Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
    Resume L5
End Sub


''' <summary>
''' The data object gets its connection before sCarregaResp's first read. The person selector is
''' configured after the tree, and if CR_fStartMATRIC fails the form unloads.
''' </summary>
Private Sub Form_Load() Handles MyBase.Load

    Call CR77Lib.setaHelpContextID(Me)

    Me.Top = 50
    Me.Left = 50

    Call Me.CRTBAR1.CR_MostraTitulo(CR77LibLogin.HSIS.MostraTituloTBar)
    Call Me.CRTBAR1.CR_SetBarra("1222200")

    Me.lsUsrPrivInd = O_SAU.O_Priv.CadCipas


    With Me.oSauCipaResp
        .BDConexao = CR77LibLogin.HSIS.BDConexao
        .BDClasse = CR77LibLogin.HSIS.BDClasse
    End With

    Me.lfLoading = True
    Me.lfModoEdicao = 0

    Call CR77Lib.oModObj.CR_sCarregaFiliais(Me.cbFilial, 0)

    Call Me.sCarregaResp()

    With CRLibMatric.MATRIC
        .Cadastro = CRCAD_PESSOAL
        .Pessoa = CRPES_TPFISICA
        .Situacao = CRATUAL_TODAS
        .PermiteSelecao = True
    End With

    If CRLibMatric.CR_fStartMATRIC(Me.CRMATR1) Then
        Me.CRMATR1.CR_iBloqueado = True
        Me.lfLoading = False
        Exit Sub
    End If

    VBLibrary.VB6Methods.Unload6(Me)

End Sub


''' <summary>
''' Reads one record with TotalSet = False, keyed by company, iNroFilial and vDataResp. It fills the
''' fields and locks branch and date, since they identify the record. If not found, it clears the
''' screen. On Error Resume Next skips any failing step, and the selector always ends reset and
''' locked.
''' </summary>
Private Sub sMostraTela()

    On Error Resume Next

    Dim iInd As Short

    With Me.oSauCipaResp

        .CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
        .NroFilial = Me.iNroFilial
        .DataInicio = Me.vDataResp
        .TotalSet = False
        .MontaSet()

        If .Retorno = 0 Then

            Me.lfLoading = True
            Me.frResponsaveis.Enabled = True

            ' Picks the combo entry whose leading number equals the branch. Val("TODAS") is 0, so
            ' branch 0 matches the "TODAS" entry if it comes first.
            For iInd = 0 To Me.cbFilial.ListCount - 1
                If CShort(Val(Me.cbFilial.List(iInd))) = Me.iNroFilial Then
                    Me.cbFilial.ListIndex = iInd
                    Exit For
                End If
            Next

            Me.txNomeResp.Text = .NomeResp
            Me.lCodPessoa = .CodPessoaResp
            Me.txeDataInicio.Text = CStr(.DataInicio)
            Me.txCargoResp.Text = .CargoResp

            Me.cbFilial.Enabled = False
            Me.txeDataInicio.Enabled = False

            Me.CRTBAR1.CR_SetBotao(CR77Lib.PRT_BOTAO_EXCLUI, CRTBAR_BOTAO_HABILITADO)

            Me.lfLoading = False

        Else
            Call sLimpaTela()
        End If

    End With

    CRMATR1.CR_Reset()
    Me.CRMATR1.CR_iBloqueado = True

End Sub


''' <summary>
''' Sets and immediately restores the cursor; no other work is done on unload.
''' </summary>
Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload

    On Error Resume Next
    Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

    Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

End Sub


''' <summary>
''' Only index 1 (positions) writes a result, Retorno2, into the position field. That write fires
''' txCargoResp_Change and puts the form in edit mode. The cursor is restored whether or not a
''' choice was made.
''' </summary>
Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change

    If Status Then

        Select Case Indice

            Case 1
                Me.txCargoResp.Text = CStr(Me.PL1.Retorno2)

        End Select

    End If

    Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

End Sub

''' <summary>
''' Reports a picklist error and restores the cursor left as hourglass by cmdPLst_Click.
''' </summary>
Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError

    Dim iErro As Short

    iErro = CR77Lib.oErr.CR_TrataErros(CodErro, Descricao, 16, "Picklist")
    Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

End Sub


Private Sub TWResp_NodeClick(ByVal Node As VBLibrary.VB6Node) Handles TWResp.NodeClick

    On Error Resume Next

    Call Me.sLimpaTela()
    Call Me.sSetBotoesEdit(False)
    Me.lfModoEdicao = 0

    Dim iInicio As Short
    Dim iFim As Short

    If Strings.Left(CStr(Node.Tag), 1) <> "%" Then

        Call Me.sLimpaTela()
        Call Me.sSetBotoesEdit(False)


    Else

        If Strings.Left(CStr(Node.Tag), 1) = "%" Then

            iInicio = 1
            iFim = InStr(2, CStr(Node.Tag), "@")

            Me.vDataResp = VBLibrary.VB6Methods.Format6(Mid(CStr(Node.Tag), iInicio + 1, iFim - 1 - iInicio), "dd/mm/yyyy", 0, 0)
            iInicio = iFim
            Me.iNroFilial = CShort(Mid(CStr(Node.Tag), iInicio + 1))

            Call sMostraTela()

        End If

    End If


End Sub

''' <summary>
''' A user edit turns mode 0 into 2 but keeps 1 while inserting, and enables Confirm and Cancel.
''' </summary>
Private Sub txCargoResp_Change() Handles txCargoResp.Change

    If Not Me.lfLoading Then
        If lfModoEdicao <> 1 Then
            Me.lfModoEdicao = 2
        End If
        Call sSetBotoesEdit(True)
    End If

End Sub

Private Sub txeDataInicio_Change() Handles txeDataInicio.Change

    If Not Me.lfLoading Then
        If lfModoEdicao <> 1 Then
            Me.lfModoEdicao = 2
        End If
        Call sSetBotoesEdit(True)
    End If

End Sub

''' <summary>
''' Typing a name detaches it from any selected person: the selector is reset and lCodPessoa becomes
''' 0, so a save sends the typed name with code 0.
''' </summary>
Private Sub txNomeResp_Change() Handles txNomeResp.Change

    If Not Me.lfLoading Then
        If lfModoEdicao <> 1 Then
            Me.lfModoEdicao = 2
        End If
        Me.CRMATR1.CR_Reset()
        Me.lCodPessoa = 0 'Passamos esta tratativa para evitar problema ao alterar nomes dos medicos atraves do CR11 (externos/internos)
        Call sSetBotoesEdit(True)
    End If

End Sub

End Class
