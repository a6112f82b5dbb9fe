' Maintains the structure of evaluation forms: a tree of forms ("fichas"), their evaluation groups
' and the questions in each group, plus a panel for editing one question row. Form_Load points the
' shared oSauEFA object at the database and calls sCarregaEstrFicha, which reads the whole set and
' builds the tree. Clicking a question node parses its Tag into sCodFicha, sCodAvaliacao and
' sCodQuesito, and sMostraTela reads that one row into the panel. Edits in the panel set
' lfModoEdicao and the toolbar state, the PL1 picklist fills the group, question and type, and the
' toolbar saves or deletes through oSauEFA and then rebuilds the tree. lfLoading stays on while
' code fills controls, so the Click and Change handlers do not treat that as a user edit.
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports VB6 = VBLibrary
Imports VBLibrary

Friend Class f76FAEstrFichaAval
    Inherits VB6.VB6Form
    '-- Objeto de Controle
    Private oSauEFA As New oSauEstrFAval
    '*
    '* Declaração de Variáveis/Vetores/Controles
    '*
    '*** Flag indicando Carregando Form
    Private lfLoading As Boolean
    '-- Flag indicando Modo de Edicao do Form
    Private lfModoEdicao As Short
    '-- Guarda codigo do quesito selecionado na PL
    Private sCodQuesito As String = ""
    '-- Guarda codigo da avaliação selecionada na PL
    Private sCodAvaliacao As String = ""
    ''' <summary>
    ''' Holds the key of the row in the panel. It is set by a tree click, by txCodFicha losing
    ''' focus, or after a save, and is read by sMostraTela and EXCLUI.
    ''' </summary>
    Private sCodFicha As String = ""
    '-- guarda tipo de questao - sauquestao - selecionada na PL
    Private iTipoQuestao As Short

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        InitializeComponents()
        ' CRTBAR1_Clicado has no Handles clause, so toolbar clicks reach it only through this
        ' line.
        AddHandler CRTBAR1.Clicado, AddressOf CRTBAR1_Clicado
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        MyBase.ObjectIsInitializing = True
        InitializeComponent()
        cmdPLst = New VB6.VB6ControlArray(Of VB6.VB6CommandButton)(New VB6.VB6CommandButton() {cmdPLst_001, cmdPLst_002})
        MyBase.ObjectIsInitializing = False
    End Sub
    '*
    '* Declaração de Funções e Subrotinas
    '*
    Private Sub sCarregaEstrFicha()
        '-- Objetos do Form
        Dim NODFuncao As VB6.VB6Node

        '-- Variaveis Locais
        Dim sCodFichaAnt As String = ""
        Dim sCodAvaliacaoAnt As String = ""
        Dim sChaveNivel2 As String = ""
        Dim sChaveNivel3 As String = ""
        Dim sChaveNivel4 As String = ""
        ' Holds the key of the group node that the current question is added under.
        Dim sChaveAnt As String = ""
        On Error GoTo Trata_Erro

        MousePointer = VBRUN.MousePointerConstants.vbHourglass

        ' The tree is rebuilt from scratch on each call. Every node hangs under the "Root" key
        ' created here.
        With TWFuncao
            '-- Limpa TreeView
            .Nodes.Clear()
            .Style = MSComctlLib.TreeStyleConstants.tvwTreelinesPlusMinusPictureText
            .Indentation = 2
            .LabelEdit = MSComctlLib.LabelEditConstants.tvwManual
            .ImageList = MDISaude.ImageList1
            '-- Cria nó inicial
            NODFuncao = .Nodes.Add(Nothing, MSComctlLib.TreeRelationshipConstants.tvwNext, "Root", "Estrutura Ficha Avaliação", 0, 0)
            NODFuncao.Image = 20
            NODFuncao.Expanded = True
        End With
        ' Walks the full set until Retorno is nonzero, with a control break on ficha and then on
        ' group. A node is added only when a code differs from the previous row, so the rows must
        ' arrive grouped by ficha and then by group. Otherwise the same node key would be added
        ' twice.
        With oSauEFA
            .CodEmpresa = CR77Lib.P_EmpExMed
            .TotalSet = True
            .MontaSet()
            '- Inicializa chave anterior
            sCodFichaAnt = ""
            sCodAvaliacaoAnt = ""
            Do While .Retorno = 0
                ' A new ficha also gets the node for its first group. sCodAvaliacaoAnt is updated
                ' so the group check below does not add that node again. Example rows (F1,G1,Q1),
                ' (F1,G1,Q2), (F1,G2,Q3), (F2,G2,Q4): row 1 adds F1, F1@G1 and Q1; row 2 adds only
                ' Q2; row 3 adds F1@G2 and Q3; row 4 adds F2 and F2@G2 even though the group code
                ' did not change.
                If .CodFicha <> sCodFichaAnt Then
                    NODFuncao = TWFuncao.Nodes.Add("Root", MSComctlLib.TreeRelationshipConstants.tvwChild, "F" & .CodFicha, "Ficha: " & .CodFicha & " - " & Trim(.DenomFicha), 0, 0)
                    NODFuncao.Tag = "F" & .CodFicha
                    NODFuncao.Image = 20
                    NODFuncao.Expanded = True
                    sCodFichaAnt = .CodFicha
                    sChaveNivel2 = "F" & .CodFicha
                    sChaveNivel3 = sChaveNivel2 & "@" & .CodAvaliacao
                    NODFuncao = TWFuncao.Nodes.Add(sChaveNivel2, MSComctlLib.TreeRelationshipConstants.tvwChild, sChaveNivel3, "Grupo Aval.: " & .CodAvaliacao & " - " & Trim(.DenomGrupoAval), 0, 0)
                    ' Tags are "F<ficha>" for a ficha, "@<group>#<ficha>" for a group and
                    ' "&<question>@<group>#<ficha>" for a question. TWFuncao_NodeClick parses only
                    ' the tags that start with "&".
                    NODFuncao.Tag = "@" & .CodAvaliacao & "#" & .CodFicha
                    NODFuncao.Image = 19
                    NODFuncao.Expanded = True
                    sCodAvaliacaoAnt = .CodAvaliacao
                End If
                If .CodAvaliacao <> sCodAvaliacaoAnt Then
                    sChaveNivel2 = "F" & .CodFicha
                    sChaveNivel3 = sChaveNivel2 & "@" & .CodAvaliacao
                    NODFuncao = TWFuncao.Nodes.Add(sChaveNivel2, MSComctlLib.TreeRelationshipConstants.tvwChild, sChaveNivel3, "Grupo Aval.: " & .CodAvaliacao & " - " & Trim(.DenomGrupoAval), 0, 0)
                    NODFuncao.Tag = "@" & .CodAvaliacao & "#" & .CodFicha
                    NODFuncao.Image = 19
                    NODFuncao.Expanded = True
                    sCodAvaliacaoAnt = .CodAvaliacao
                End If
                ' A row with an empty question code yields only its ficha or group node, so groups
                ' without questions still appear in the tree.
                If .CodQuesito <> "" Then
                    sChaveAnt = sChaveNivel2 & "@" & .CodAvaliacao
                    sChaveNivel4 = sChaveAnt & "&" & .CodQuesito
                    NODFuncao = TWFuncao.Nodes.Add(sChaveAnt, MSComctlLib.TreeRelationshipConstants.tvwChild, sChaveNivel4, .CodQuesito & " - " & Trim(.DenomQuisito) & " (" & Trim(.DenomTpQuestao) & ")", 0, 0)
                    NODFuncao.Tag = "&" & .CodQuesito & "@" & .CodAvaliacao & "#" & .CodFicha
                    NODFuncao.Image = 13
                    NODFuncao.Expanded = True
                End If
                .LeProximo()
            Loop
        End With
        ' The Nodes collection is 1-based, and item 2 is the first ficha added after Root. It is
        ' selected only when the tree has more than the root.
        If TWFuncao.Nodes.Count > 1 Then
            TWFuncao.SelectedItem = TWFuncao.Nodes(2)
        End If
        ' Skipped during Form_Load, which runs before the form is shown.
        If Not lfLoading Then
            TWFuncao.SetFocus()
        End If

        MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub

Trata_Erro:
        ' When CR_TrataErros returns 5, execution resumes after the failing line, so one bad node
        ' does not stop the rest of the tree. Any other result falls through, restores the pointer
        ' and leaves.
        Select Case CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Exibição da Tela")
            Case 5
                Resume Next
        End Select

        MousePointer = VBRUN.MousePointerConstants.vbDefault
    End Sub
    ''' <summary>
    ''' Each checkbox and editable field follows this pattern. A change marks mode 2 unless a new
    ''' row is open (mode 1 stays, so Salva still inserts), and it enables Gravar and Desfazer.
    ''' </summary>
    Private Sub chkPartExmAdm_Click() Handles chkPartExmAdm.Click

        If lfLoading Then Exit Sub

        If lfModoEdicao <> 1 Then
            lfModoEdicao = 2
        End If
        Call sSetBotoesEdit(True)
    End Sub
    Private Sub chkPartExmDem_Click() Handles chkPartExmDem.Click

        If lfLoading Then Exit Sub

        If lfModoEdicao <> 1 Then
            lfModoEdicao = 2
        End If
        Call sSetBotoesEdit(True)
    End Sub
    Private Sub chkPartExmEve_Click() Handles chkPartExmEve.Click

        If lfLoading Then Exit Sub

        If lfModoEdicao <> 1 Then
            lfModoEdicao = 2
        End If
        Call sSetBotoesEdit(True)
    End Sub
    Private Sub chkPartExmPer_Click() Handles chkPartExmPer.Click

        If lfLoading Then Exit Sub

        If lfModoEdicao <> 1 Then
            lfModoEdicao = 2
        End If
        Call sSetBotoesEdit(True)
    End Sub
    Private Sub chkPartExmPosAdm_Click() Handles chkPartExmPosAdm.Click

        If lfLoading Then Exit Sub

        If lfModoEdicao <> 1 Then
            lfModoEdicao = 2
        End If
        Call sSetBotoesEdit(True)
    End Sub
    Private Sub chkPartExmRet_Click() Handles chkPartExmRet.Click

        If lfLoading Then Exit Sub

        If lfModoEdicao <> 1 Then
            lfModoEdicao = 2
        End If
        Call sSetBotoesEdit(True)
    End Sub
    Private Sub chkPartExmTrc_Click() Handles chkPartExmTrc.Click

        If lfLoading Then Exit Sub

        If lfModoEdicao <> 1 Then
            lfModoEdicao = 2
        End If
        Call sSetBotoesEdit(True)
    End Sub
    Private Sub chkSexoFem_Click() Handles chkSexoFem.Click

        If lfLoading Then Exit Sub

        If lfModoEdicao <> 1 Then
            lfModoEdicao = 2
        End If
        Call sSetBotoesEdit(True)
    End Sub
    Private Sub chkSexoMasc_Click() Handles chkSexoMasc.Click

        If lfLoading Then Exit Sub

        If lfModoEdicao <> 1 Then
            lfModoEdicao = 2
        End If
        Call sSetBotoesEdit(True)
    End Sub
    ''' <summary>
    ''' True makes Gravar and Desfazer available and Cancelar unavailable; False does the reverse.
    ''' </summary>
    Private Sub sSetBotoesEdit(ByVal pModo As Boolean)

        If pModo Then
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.Tb_Gravar, CRToolBar80.crEnumTBBotaoStatus.Disponivel)
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.Tb_Desfazer, CRToolBar80.crEnumTBBotaoStatus.Disponivel)
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.Tb_Cancelar, CRToolBar80.crEnumTBBotaoStatus.Indisponivel)
        Else
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.Tb_Gravar, CRToolBar80.crEnumTBBotaoStatus.Indisponivel)
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.Tb_Desfazer, CRToolBar80.crEnumTBBotaoStatus.Indisponivel)
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.Tb_Cancelar, CRToolBar80.crEnumTBBotaoStatus.Disponivel)
        End If
    End Sub
    ''' <summary>
    ''' Clears the panel with lfLoading set, so the checkbox and field handlers do not flag an edit.
    ''' It leaves the stored key variables and lfModoEdicao as they are. It disables the frame and
    ''' the Apagar button.
    ''' </summary>
    Private Sub sLimpaTela()

        lfLoading = True
        txCodFicha.Text = ""
        txDenomFicha.Text = ""
        ' The Change handler of txCodAvaliacao is not gated by lfLoading, so this line also clears
        ' the question and type fields once more.
        txCodAvaliacao.Text = ""
        lblCodAvaliacao.Caption = ""
        txCodQuesito.Text = ""
        lblCodQuesito.Caption = ""
        txTipoQuestao.Text = ""
        lblTipoQuestao.Caption = ""
        chkPartExmAdm.Value = VBRUN.CheckBoxConstants.vbUnchecked
        chkPartExmPosAdm.Value = VBRUN.CheckBoxConstants.vbUnchecked
        chkPartExmDem.Value = VBRUN.CheckBoxConstants.vbUnchecked
        chkPartExmPer.Value = VBRUN.CheckBoxConstants.vbUnchecked
        chkPartExmRet.Value = VBRUN.CheckBoxConstants.vbUnchecked
        chkPartExmTrc.Value = VBRUN.CheckBoxConstants.vbUnchecked
        chkPartExmEve.Value = VBRUN.CheckBoxConstants.vbUnchecked
        chkSexoMasc.Value = VBRUN.CheckBoxConstants.vbUnchecked
        chkSexoFem.Value = VBRUN.CheckBoxConstants.vbUnchecked
        frEstrFicha.Enabled = False
        CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.Tb_Apagar, CRToolBar80.crEnumTBBotaoStatus.Indisponivel)
        lfLoading = False
    End Sub
    ''' <summary>
    ''' Configures the shared PL1 picklist for the button clicked. PL1.Indice comes back in
    ''' PL1_Change, which uses it to route the chosen values.
    ''' </summary>
    Private Sub cmdPLst_Click(ByRef Index As Short)

        MousePointer = VBRUN.MousePointerConstants.vbHourglass
        '-- Preenche BD que está sendo usado
        PL1.DBClasse = CR77LibLogin.HSIS.BDClasse
        PL1.DBConexao = CR77LibLogin.HSIS.BDConexao
        '-- Seta Indice
        PL1.Indice = Index
        '-- Chama a Picklist conforme o indice clicado
        Select Case Index
            Case 1
                PL1.Tipo = 1 'sinBuildPL_Especial2
                PL1.Titulo = "Grupos e Quesitos de Avaliação"
                PL1.Sql = "GRUPAVAL"
            Case 2
                PL1.Tipo = 0 'sinBuildPL_Comum
                PL1.Titulo = "Quesitos de Avaliação"
                PL1.TituloCol3 = "Tipo Questão"
                PL1.Campo1 = "sqsCodQuisito"
                PL1.Campo2 = "sqsDenomQuisito"
                PL1.Campo3 = "sqsTipoQuestao"
                ' The question list is filtered by the group code in txCodAvaliacao. Single quotes
                ' are doubled so the code stays one SQL literal; for example A'B becomes 'A''B'.
                PL1.Sql = "SAU_QUESITOS WHERE  sqsCodGrupoAval='" & Replace(txCodAvaliacao.Text, "'", "''") & "'"
                PL1.SqlOrdCod = "ORDER BY sqsCodQuisito ASC"
                PL1.SqlOrdAlfa = "ORDER BY sqsDenomQuisito ASC"
            Case 3
                PL1.Tipo = 0 'sinBuildPL_Comum
                PL1.Titulo = "Tipos de Questão"
                PL1.Campo1 = "stqTipoQuestao"
                PL1.Campo2 = "stqDenominacao"
                PL1.Sql = "SAU_TPQUESTAO"
                PL1.SqlOrdCod = "ORDER BY stqTipoQuestao ASC"
                PL1.SqlOrdAlfa = "ORDER BY stqDenominacao ASC"
            Case Else
        End Select
        '-- Ativa PL
        PL1.Ativa()
    End Sub

    ''' <summary>
    ''' Toolbar of the screen, joined in New. INCLUI opens an empty question row, SALVA writes it
    ''' (mode 1 inserts, 2 updates), EXCLUI deletes the question shown, CANCELA drops the edits and
    ''' IMPRIME opens the print screen, which reads txCodFicha.
    ''' </summary>
    Private Sub CRTBAR1_Clicado(ByVal Button As VBLibrary.VB6Button)

        ' Any runtime error jumps to Trata_Erro, which shows the error and resumes at Sai so the
        ' mouse pointer is restored.
        On Error GoTo Trata_Erro

        Select Case Button.Key
            Case "SAI"
                VBLibrary.VB6Methods.Unload6(Me)
                Exit Sub

            Case "INCLUI"
                ' Needs the include privilege. The panel is cleared, the stored keys are emptied,
                ' and both sex boxes are checked, which SALVA turns into Sexo 0. lfLoading is set
                ' around these assignments so the checkbox clicks do not set mode 2 before mode 1
                ' is assigned.
                If Not CR77Lib.CR_f76ChecaUsrPriv(O_SAU.O_Priv.CadFchAvl, CRSegMgr80.crEnumPrivilegios.crPrvIncluir, 0) Then Exit Sub
                Call sLimpaTela()
                lfLoading = True
                sCodFicha = ""
                sCodAvaliacao = ""
                sCodQuesito = ""
                chkSexoMasc.Value = VBRUN.CheckBoxConstants.vbChecked
                chkSexoFem.Value = VBRUN.CheckBoxConstants.vbChecked
                frEstrFicha.Enabled = True
                txCodFicha.Enabled = True
                cmdPLst(1).Enabled = True
                cmdPLst(2).Enabled = True
                lfLoading = False
                lfModoEdicao = 1
                Call sSetBotoesEdit(True)
                txCodFicha.SetFocus()

            Case "SALVA"
                ' SALVA checks the include privilege for both inserts and updates.
                If Not CR77Lib.CR_f76ChecaUsrPriv(O_SAU.O_Priv.CadFchAvl, CRSegMgr80.crEnumPrivilegios.crPrvIncluir, 0) Then Exit Sub
                ' Mode 0 means nothing has changed since the last load or save.
                If lfModoEdicao = 0 Then Exit Sub
                If Trim(txCodFicha.Text) = "" Then
                    CR77Lib.oErr.CR_Msg(24, 16, "Crítica")
                    txCodFicha.SetFocus()
                    Exit Sub
                End If
                If Trim(txDenomFicha.Text) = "" Then
                    CR77Lib.oErr.CR_Msg(24, 16, "Crítica")
                    txDenomFicha.SetFocus()
                    Exit Sub
                End If
                ' A group and a question each need a code and a description label. The labels are
                ' filled only by the picklist or by sMostraTela.
                If Trim(txCodAvaliacao.Text) = "" Or lblCodAvaliacao.Caption = "" Then
                    CR77Lib.oErr.CR_Msg(24, 16, "Crítica")
                    cmdPLst(1).SetFocus()
                    Exit Sub
                End If
                ' Val returns 0 for an empty or non-numeric type, so either is rejected.
                If Trim(txCodQuesito.Text) = "" Or lblCodQuesito.Caption = "" Or Val(txTipoQuestao.Text) = 0 Then
                    CR77Lib.oErr.CR_Msg(24, 16, "Crítica")
                    cmdPLst(2).SetFocus()
                    Exit Sub
                End If

                MousePointer = VBRUN.MousePointerConstants.vbHourglass
                With oSauEFA
                    .CodEmpresa = CR77Lib.P_EmpExMed
                    .CodFicha = Trim(txCodFicha.Text)
                    .DenomFicha = txDenomFicha.Text
                    .CodAvaliacao = Trim(txCodAvaliacao.Text)
                    .CodQuesito = Trim(txCodQuesito.Text)
                    .TipoQuestao = CShort(Val(txTipoQuestao.Text))
                    ' The codes sMostraTela reads back: admission 1, post-admission 2, both 3; sex 1
                    ' male only, 2 female only, 0 both.
                    .PartExmAdm = chkPartExmAdm.Value + 2 * chkPartExmPosAdm.Value
                    ' The other exam flags are stored as the raw checkbox values, 0 or 1.
                    .PartExmDem = chkPartExmDem.Value
                    .PartExmPer = chkPartExmPer.Value
                    .PartExmRet = chkPartExmRet.Value
                    .PartExmTrc = chkPartExmTrc.Value
                    .PartExmEve = chkPartExmEve.Value
                    ' Both boxes checked, or both unchecked, store 0. sMostraTela shows 0 with
                    ' both boxes checked.
                    If chkSexoMasc.Value = VBRUN.CheckBoxConstants.vbChecked And chkSexoFem.Value = VBRUN.CheckBoxConstants.vbUnchecked Then
                        .Sexo = 1
                    ElseIf chkSexoFem.Value = VBRUN.CheckBoxConstants.vbChecked And chkSexoMasc.Value = VBRUN.CheckBoxConstants.vbUnchecked Then
                        .Sexo = 2
                    Else
                        .Sexo = 0
                    End If
                    .BuscaChave()
                    ' Salva receives lfModoEdicao, so mode 1 inserts and mode 2 updates.
                    .Salva(lfModoEdicao)
                    ' A Retorno above 2 shows a message. Values 1 and 2 show nothing and keep the
                    ' edit state. On 0 the keys are copied out before sCarregaEstrFicha, because
                    ' rebuilding the tree moves oSauEFA through every row and overwrites its
                    ' fields. The audit text reads lfModoEdicao before it is reset.
                    If .Retorno > 2 Then
                        CR77Lib.oErr.CR_Msg(.Retorno, 16, "Salva")
                    ElseIf .Retorno = 0 Then
                        CR77Lib.oAudit.CR_Registra("Estrutura Ficha de Avaliação/" & If(lfModoEdicao = 1, "Inclui", "Edita") & "/Ficha/Grupo/Quesito: " & .CodFicha & "/" & .CodAvaliacao & "/" & .CodQuesito)
                        sCodFicha = .CodFicha
                        sCodAvaliacao = .CodAvaliacao
                        sCodQuesito = .CodQuesito
                        lfModoEdicao = 0
                        Call sSetBotoesEdit(False)
                        Call sCarregaEstrFicha()
                        Call sMostraTela()
                    End If
                End With

            ' Deletes the row named by the stored key variables, not by the text boxes, after the
            ' user confirms with Yes. On success the tree is rebuilt and the panel cleared.
            Case "EXCLUI"
                If Not CR77Lib.CR_f76ChecaUsrPriv(O_SAU.O_Priv.CadFchAvl, CRSegMgr80.crEnumPrivilegios.crPrvExcluir, 0) Then Exit Sub
                If CR77Lib.oErr.CR_Msg(12, 292, "Confirmação") <> MsgBoxResult.Yes Then Exit Sub

                MousePointer = VBRUN.MousePointerConstants.vbHourglass
                With oSauEFA
                    .CodEmpresa = CR77Lib.P_EmpExMed
                    .CodFicha = sCodFicha
                    .CodAvaliacao = sCodAvaliacao
                    .CodQuesito = sCodQuesito
                    .TipoQuestao = CShort(Val(txTipoQuestao.Text))
                    .Exclui()
                    If .Retorno = 0 Then
                        CR77Lib.oAudit.CR_Registra("Estrutura Ficha de Avaliação/Exclui/Ficha/Grupo/Quesito: " & sCodFicha & "/" & sCodAvaliacao & "/" & sCodQuesito)
                        lfModoEdicao = 0
                        Call sCarregaEstrFicha()
                        Call sLimpaTela()
                        Call sSetBotoesEdit(False)
                    End If
                End With

            Case "CANCELA"
                ' An edited question is read again; a new one is cleared.
                If lfModoEdicao <> 1 Then
                    Call sMostraTela()
                Else
                    Call sLimpaTela()
                End If
                Call sSetBotoesEdit(False)
                lfModoEdicao = 0

            ' Opened modeless; DoEvents6 lets the new form paint before this form refreshes.
            Case "IMPRIME"
                If Not CR77Lib.CR_f76ChecaUsrPriv(O_SAU.O_Priv.CadFchAvl, CRSegMgr80.crEnumPrivilegios.crPrvExecutar, 0) Then Exit Sub
                MousePointer = VBRUN.MousePointerConstants.vbHourglass
                f76FAEstrFichaAvalImprime.Show(0, Nothing)
                VBLibrary.VB6Methods.DoEvents6()
                Me.Refresh()

        End Select

' Every path that completes, or that comes back from Trata_Erro, ends here to restore the pointer.
Sai:
        MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub
Trata_Erro:
        CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
        Resume Sai
    End Sub

    ''' <summary>
    ''' The database must be set on oSauEFA before the first MontaSet in sCarregaEstrFicha.
    ''' lfLoading stays set during the load so that method does not call SetFocus.
    ''' </summary>
    Private Sub Form_Load() Handles MyBase.Load

        Call CR77Lib.setaHelpContextID(Me)

        Me.Icon = CR77LibView.FMDI.Icon
        Me.Top = 45
        Me.Left = 45

        '-- Seta Toolbar
        CRTBAR1.CR_MostraTitulo(CR77LibLogin.HSIS.MostraTituloTBar)
        '-- Seta Barra
        CRTBAR1.CR_SetBarra("1222201")

        '-- Preenche BD que está sendo usado
        oSauEFA.BD = CR77LibLogin.HSIS.BDConexao
        oSauEFA.TipoBanco = CR77LibLogin.HSIS.BDClasse
        '-- Limpa labels descritivos
        lblCodAvaliacao.Caption = ""
        lblCodQuesito.Caption = ""
        lblTipoQuestao.Caption = ""
        '-- Indica carregando form
        lfLoading = True
        lfModoEdicao = 0

        '-- Carrega Estrutura inicial da ficha
        Call sCarregaEstrFicha()

        lfLoading = False
    End Sub

    ''' <summary>
    ''' With TotalSet False, MontaSet reads the one row that matches company, ficha, group and
    ''' question. On Error Resume Next means a failing line is skipped instead of stopping the
    ''' display. Key fields and picklist buttons are disabled, so a shown row can change only its
    ''' non-key data, and Apagar becomes available.
    ''' </summary>
    Private Sub sMostraTela()
        On Error Resume Next
        '-- Sql da pesquisa
        With oSauEFA
            .CodEmpresa = CR77Lib.P_EmpExMed
            .CodFicha = sCodFicha
            .CodAvaliacao = sCodAvaliacao
            .CodQuesito = sCodQuesito
            .TotalSet = False
            .MontaSet()
            '-- Testa retorno
            If .Retorno = 0 Then
                lfLoading = True
                frEstrFicha.Enabled = True
                txCodFicha.Text = .CodFicha
                txDenomFicha.Text = .DenomFicha
                ' Setting the group text fires txCodAvaliacao_Change, which clears the question
                ' fields. That is why the question and type are assigned after it.
                txCodAvaliacao.Text = .CodAvaliacao
                lblCodAvaliacao.Caption = .DenomGrupoAval
                txCodQuesito.Text = .CodQuesito
                lblCodQuesito.Caption = .DenomQuisito
                txTipoQuestao.Text = CStr(.TipoQuestao)
                lblTipoQuestao.Caption = .DenomTpQuestao
                ' Splits the stored code back into two boxes: 1 admission, 2 post-admission, 3
                ' both. A value outside 0 to 3 leaves both boxes as they were.
                If .PartExmAdm = 0 Then
                    chkPartExmAdm.Value = VBRUN.CheckBoxConstants.vbUnchecked
                    chkPartExmPosAdm.Value = VBRUN.CheckBoxConstants.vbUnchecked
                ElseIf .PartExmAdm = 1 Then
                    chkPartExmAdm.Value = VBRUN.CheckBoxConstants.vbChecked
                    chkPartExmPosAdm.Value = VBRUN.CheckBoxConstants.vbUnchecked
                ElseIf .PartExmAdm = 2 Then
                    chkPartExmAdm.Value = VBRUN.CheckBoxConstants.vbUnchecked
                    chkPartExmPosAdm.Value = VBRUN.CheckBoxConstants.vbChecked
                ElseIf .PartExmAdm = 3 Then
                    chkPartExmAdm.Value = VBRUN.CheckBoxConstants.vbChecked
                    chkPartExmPosAdm.Value = VBRUN.CheckBoxConstants.vbChecked
                End If
                chkPartExmDem.Value = CShort(.PartExmDem)
                chkPartExmPer.Value = CShort(.PartExmPer)
                chkPartExmRet.Value = CShort(.PartExmRet)
                chkPartExmTrc.Value = CShort(.PartExmTrc)
                chkPartExmEve.Value = CShort(.PartExmEve)
                ' Example: Sexo 1 gives Masc checked and Fem unchecked, Sexo 2 the reverse, and
                ' any other value checks both.
                chkSexoMasc.Value = If(.Sexo = 2, VBRUN.CheckBoxConstants.vbUnchecked, VBRUN.CheckBoxConstants.vbChecked)
                chkSexoFem.Value = If(.Sexo = 1, VBRUN.CheckBoxConstants.vbUnchecked, VBRUN.CheckBoxConstants.vbChecked)
                txCodFicha.Enabled = False
                cmdPLst(1).Enabled = False
                cmdPLst(2).Enabled = False
                CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.Tb_Apagar, CRToolBar80.crEnumTBBotaoStatus.Disponivel)
                lfLoading = False
                '-- Nao Achou
            Else
                '-- Limpa tela
                Call sLimpaTela()
            End If
        End With
    End Sub

    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        On Error Resume Next

        MousePointer = VBRUN.MousePointerConstants.vbHourglass

        MousePointer = VBRUN.MousePointerConstants.vbDefault
    End Sub

    ''' <summary>
    ''' Status False means the picklist closed without a choice, so only the pointer is reset.
    ''' </summary>
    Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change

        If Status = False Then
            MousePointer = VBRUN.MousePointerConstants.vbDefault
            Exit Sub
        End If

        Select Case Indice
            Case 1
                ' Setting the group text first fires txCodAvaliacao_Change, which clears any
                ' question picked for the previous group.
                txCodAvaliacao.Text = CStr(PL1.Retorno1)
                lblCodAvaliacao.Caption = CStr(PL1.Retorno2)
                sCodAvaliacao = CStr(PL1.Retorno1)
            Case 2
                ' Setting the question text fires txCodQuesito_Change, which clears the type, so
                ' the type from Retorno3 must be written after it. The type's own Change handler
                ' then marks the panel as edited.
                txCodQuesito.Text = CStr(PL1.Retorno1)
                lblCodQuesito.Caption = CStr(PL1.Retorno2)
                sCodQuesito = CStr(PL1.Retorno1)
                txTipoQuestao.Text = CStr(PL1.Retorno3)
                iTipoQuestao = CShort(PL1.Retorno3)
                lblTipoQuestao.Caption = CR77Lib.oModObj.CR_fGetNomeTpQuestao(iTipoQuestao)
            Case 3
                txTipoQuestao.Text = CStr(PL1.Retorno1)
                lblTipoQuestao.Caption = CStr(PL1.Retorno2)
                iTipoQuestao = CShort(PL1.Retorno1)
            Case Else
        End Select
        MousePointer = VBRUN.MousePointerConstants.vbDefault
    End Sub
    ''' <summary>
    ''' Picklist errors go to the shared error routine, and the pointer is restored because
    ''' PL1_Change will not run.
    ''' </summary>
    Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError
        Call CR77Lib.oErr.CR_TrataErros(CodErro, Descricao, 16, "Picklist")
        MousePointer = VBRUN.MousePointerConstants.vbDefault
    End Sub

    ''' <summary>
    ''' Every click first clears the panel and resets to mode 0, which discards any unsaved edit.
    ''' Only question tags ("&amp;...") load a row. Example tag "&amp;Q7@G2#F01": i=4, so the
    ''' question is Mid(tag,2,2)="Q7"; j=7, so the group is Mid(tag,5,2)="G2"; the ficha is
    ''' Mid(tag,8)="F01". The parse assumes question and group codes contain no "@" or "#".
    ''' </summary>
    Private Sub TWFuncao_NodeClick(ByVal Node As VB6.VB6Node) Handles TWFuncao.NodeClick
        On Error Resume Next

        '-- LimpaTela
        Call sLimpaTela()
        Call sSetBotoesEdit(False)
        lfModoEdicao = 0
        If VB.Left(CStr(Node.Tag), 1) <> "&" Then
            Call sLimpaTela()
            sSetBotoesEdit(False)
        ElseIf VB.Left(CStr(Node.Tag), 1) = "&" Then
            Dim i As Short
            Dim j As Short
            i = CShort(InStr(2, CStr(Node.Tag), "@", CompareMethod.Binary))
            sCodQuesito = Mid(CStr(Node.Tag), 2, i - 1 - 1)
            j = CShort(InStr(i + 1, CStr(Node.Tag), "#", CompareMethod.Binary))
            sCodAvaliacao = Mid(CStr(Node.Tag), i + 1, j - 1 - i)
            sCodFicha = Mid(CStr(Node.Tag), (j + 1))
            Call sMostraTela()
        End If
    End Sub

    ''' <summary>
    ''' Runs even while lfLoading is set, so any change to the group, by the user or by code,
    ''' empties the question and type that depended on it.
    ''' </summary>
    Private Sub txCodAvaliacao_Change() Handles txCodAvaliacao.Change
        '-- Limpa descritivo ao alterar codigo da Chave
        txCodQuesito.Text = ""
        lblCodQuesito.Caption = ""
        txTipoQuestao.Text = ""
        lblTipoQuestao.Caption = ""
    End Sub

    ''' <summary>
    ''' Keeps sCodFicha in step with a ficha code typed for a new row.
    ''' </summary>
    Private Sub txCodFicha_LostFocus() Handles txCodFicha.LostFocus
        sCodFicha = txCodFicha.Text
    End Sub
    ''' <summary>
    ''' A different question invalidates its type, so the type and its label are cleared.
    ''' </summary>
    Private Sub txCodQuesito_Change() Handles txCodQuesito.Change
        '-- Limpa descritivo ao alterar codigo da Chave
        txTipoQuestao.Text = ""
        lblTipoQuestao.Caption = ""
    End Sub
    Private Sub txDenomFicha_Change() Handles txDenomFicha.Change

        If lfLoading Then Exit Sub

        If lfModoEdicao <> 1 Then
            lfModoEdicao = 2
        End If
        Call sSetBotoesEdit(True)
    End Sub
    ''' <summary>
    ''' The type is also written by the picklist and by sMostraTela. Only the picklist path, with
    ''' lfLoading off, marks an edit.
    ''' </summary>
    Private Sub txTipoQuestao_Change() Handles txTipoQuestao.Change

        If lfLoading Then Exit Sub

        If lfModoEdicao <> 1 Then
            lfModoEdicao = 2
        End If
        Call sSetBotoesEdit(True)
    End Sub
End Class
