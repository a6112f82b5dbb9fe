' Maintains question types and, for type-0 questions, their ordered column titles. Types are shown
' in the TWTipos tree under a "Root" node; clicking a type fills the edit frame, and the toolbar
' handler (CRTBAR1_Clicado) then includes, saves, deletes or cancels through oTpQ. The column
' titles of the selected type are listed in List1 and kept through oTit by the three title
' buttons, and each title change writes the new column count back to oTpQ. Both objects share the
' connection set in Form_Load, which must run before any load. lfLoading and lfLoadTit stop the
' Change/Click handlers from enabling save buttons while the code itself is filling controls.
Imports CR77Lib.CR77Lib
Imports CR77LibView.CR77LibView
Imports CR77LibLogin.CR77LibLogin
Imports CR77Sql
Imports CRToolBar80
Imports CRSegMgr80
Imports VBLibrary

''' <summary>
''' Each successful write is also logged through oAudit with the type code, and for titles with the
''' order number.
''' </summary>
Friend Class f76FATipoQuestao
	Inherits VBLibrary.VB6Form

	''' <summary>
	''' Question-type record; its TipoQuestao, TipoResposta and NroColunas are read and written by
	''' the tree and toolbar code.
	''' </summary>
	Private oTpQ As New oSauTpQuestao
	''' <summary>
	''' Column-title record, keyed by TipoQuestao plus NroOrdem.
	''' </summary>
	Private oTit As New oSauTitColuna
	''' <summary>
	''' Passed straight to oTpQ.Salva: 1 after INCLUI, 2 after a tree node is picked, 0 after
	''' CANCELA.
	''' </summary>
	Private lfModoEdicao As Short
	''' <summary>
	''' While True, control changes made by code do not enable the Salva/Cancela toolbar buttons.
	''' </summary>
	Private lfLoading As Boolean
	''' <summary>
	''' While True, txTitulo_Change leaves cmdSalvaTit untouched, so reloading titles does not look
	''' like an edit.
	''' </summary>
	Private lfLoadTit As Boolean

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        MyBase.ObjectIsInitializing = True
        InitializeComponent()
        optResp = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {optResp_003, optResp_002, optResp_001, optResp_000})
        MyBase.ObjectIsInitializing = False
    End Sub

    Private Sub chkNrDecimal_Click() Handles chkNrDecimal.Click
        ' Only a user click counts as an edit; fills from the tree run with lfLoading set.
        If Not lfLoading Then
            'habilita o botão de salva
            CRTBAR1.CR_SetBotao(crEnumTBBotoes.crTBSalva, crEnumTBBotaoStatus.crTBDisponivel)
            CRTBAR1.CR_SetBotao(crEnumTBBotoes.crTBCancela, crEnumTBBotaoStatus.crTBDisponivel)
        End If
    End Sub

    Private Sub chkTxLongo_Click() Handles chkTxLongo.Click
        ' Same rule as chkNrDecimal_Click: only user clicks enable saving.
        If Not lfLoading Then
            'habilita o botão de salva
            CRTBAR1.CR_SetBotao(crEnumTBBotoes.crTBSalva, crEnumTBBotaoStatus.crTBDisponivel)
            CRTBAR1.CR_SetBotao(crEnumTBBotoes.crTBCancela, crEnumTBBotaoStatus.crTBDisponivel)
        End If
    End Sub


    Private Sub sSetTelaEdit()

        ' Set first so that clearing the fields and options below does not re-enable the save
        ' buttons.
        lfLoading = True

        txTipo.Text = ""
        txDenom.Text = ""

        optResp(0).Value = False
        optResp(1).Value = False
        optResp(2).Value = False
        optResp(3).Value = False
        chkTxLongo.Value = vbUnchecked
        chkNrDecimal.Value = vbUnchecked

        sLimpaTitulo()

        ' The frame stays disabled until a type is picked in the tree or INCLUI is clicked.
        frEdicao.Enabled = False
        frEdicao.Caption = "<<não selecionado>>"

        lfLoading = False

    End Sub


    Private Sub cmdExcTit_Click() Handles cmdExcTit.Click

        Dim stSQL As String

        stSQL = ""

        ' Deleting a title needs the delete privilege, not the include one.
        If Not CR_f76ChecaUsrPriv(O_Priv.CadFchAvl, crEnumPrivilegios.crPrivEXC, 0) Then Exit Sub

        ' The reference check looks for the question type in SAU_ESTRUT_FICHA_AVAL, so titles of a
        ' type already used there cannot be removed; a result of 0 means deletion may go on.
        stSQL = "SELECT sfaTipoQuestao FROM  SAU_ESTRUT_FICHA_AVAL"
        ' CShort raises an error if txTipo is empty or not numeric.
        stSQL = stSQL & " WHERE sfaTipoQuestao=" & CShort(txTipo.Text)

        If oModObj.CR_fNaoPodeExcluir(stSQL, "Tipos de Questões") = 0 Then

            If oErr.CR_Msg(12, 292, "Confirmação") = vbYes Then

                With oTit

                    .TipoQuestao = CShort(txTipo.Text)

                    .NroOrdem = List1.ItemData(List1.ListIndex)

                    'deleta o registro
                    .Exclui(1)

                    ' The count and the audit entry are taken before the reload, because
                    ' sCarregaTitulos clears List1. Until then the deleted title is still listed,
                    ' hence ListCount - 1 (e.g. 4 listed -> NroColunas 3).
                    If .Retorno = 0 Then
                        oTpQ.AtualizaNroColunas(CShort(txTipo.Text), List1.ListCount - 1)
                        oAudit.CR_Registra("Tipos de Questoes/Respostas/Exclui/: " & txTipo.Text & "/" & List1.ItemData(List1.ListIndex))
                        Call sCarregaTitulos()
                    End If

                    cmdExcTit.Enabled = False

                End With

            End If

        End If

    End Sub

    Private Sub cmdIncTit_Click() Handles cmdIncTit.Click

        ' Only proposes a new order number and clears the inputs; the record is written by
        ' cmdSalvaTit_Click.
        If Not CR_f76ChecaUsrPriv(O_Priv.CadFchAvl, crEnumPrivilegios.crPrivINC, 0) Then Exit Sub

        With oTit
            txOrdem.Text = .ProximoRegistro()

            txTitulo.Text = ""
            txDenomColuna.Text = ""
            txTitulo.SetFocus()

        End With
    End Sub

    Private Sub sCarregaTitulos()

        ' Raised for the whole reload, so the txTitulo clear below does not enable cmdSalvaTit.
        lfLoadTit = True

        List1.Clear()

        txOrdem.Text = ""
        txTitulo.Text = ""
        txDenomColuna.Text = ""

        With oTit
            ' Needs a numeric txTipo, so it is only called once a type is loaded or saved.
            .TipoQuestao = CShort(txTipo.Text)
            .OrdemSet = 0
            .TotalSet = True
            .MontaSet()

            ' Reads every title of the type. Each list entry shows TituloColuna and keeps NroOrdem
            ' in ItemData, which the delete and click handlers read back.
            While .Retorno = 0
                List1.AddItem(.TituloColuna)
                List1.ItemData(List1.NewIndex) = .NroOrdem
                .LeProximo()
            End While

        End With

        lfLoadTit = False

    End Sub

    Private Sub sCarregaTipos()

        On Error GoTo Trata_Erro

        ' The hourglass is reset on both the normal path and the error path below.
        MousePointer = VBRUN.MousePointerConstants.vbHourglass

        With TWTipos
            .Nodes.Clear()
            .Style = MSComctlLib.TreeStyleConstants.tvwTreelinesPlusMinusPictureText
            .Indentation = 2
            .LabelEdit = MSComctlLib.LabelEditConstants.tvwManual
            .ImageList = MDISaude.ImageList1

            ' Fixed key "Root" is the parent of every type node; TWTipos_NodeClick tells the root
            ' from a type by its missing Parent.
            Dim liNodo As VBLibrary.VB6Node = .Nodes.Add(Nothing, MSComctlLib.TreeRelationshipConstants.tvwNext, "Root", "Tipos Existentes", 0, 0)
            liNodo.Image = 14
            liNodo.Expanded = True
        End With

        With oTpQ
            .OrdemSet = 0
            .TotalSet = True
            .MontaSet()

            Do While .Retorno = 0
                Dim lHnode As VBLibrary.VB6Node
                ' Node text is "code - denomination" (e.g. "12 - Dor"), which TWTipos_NodeClick
                ' splits at the first "-" to refill txTipo and txDenom.
                lHnode = TWTipos.Nodes.Add("Root", MSComctlLib.TreeRelationshipConstants.tvwChild, "F" & .TipoQuestao, .TipoQuestao & " - " & .Denominacao, 0, 0)
                ' Tag is "TipoResposta@TipoQuestao" (e.g. "3@12"); TWTipos_NodeClick reads the
                ' answer type from the part before "@".
                lHnode.Tag = .TipoResposta & "@" & .TipoQuestao
                lHnode.Image = 13
                lHnode.Expanded = True
                .LeProximo()
            Loop

        End With

        ' Node 1 is the root, so node 2 is the first type when any exist.
        If TWTipos.Nodes.Count > 1 Then
            TWTipos.SelectedItem = TWTipos.Nodes(2)
        End If

        TWTipos.SetFocus()

        MousePointer = VBRUN.MousePointerConstants.vbDefault

        Exit Sub

Trata_Erro:

        ' When the handler returns 5 the failing line is skipped and loading goes on; any other
        ' answer ends the load with the cursor restored.
        Select Case oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Exibição da Tela")
            Case 5
                Resume Next
        End Select

        MousePointer = VBRUN.MousePointerConstants.vbDefault

    End Sub

    Private Sub cmdSalvaTit_Click() Handles cmdSalvaTit.Click

        Dim lfExiste As Boolean

        If Not CR_f76ChecaUsrPriv(O_Priv.CadFchAvl, crEnumPrivilegios.crPrivINC, 0) Then Exit Sub

        ' Order, title and denomination must all be filled before anything is written.
        If Not IsNumeric6(txOrdem.Text) Then
            Call oErr.CR_Msg(168, 16, "Inclusão de Título")
            txOrdem.SetFocus()
            Exit Sub
        End If
        If Trim(txTitulo.Text) = "" Then
            Call oErr.CR_Msg(24, 16, "Inclusão de Título")
            txTitulo.SetFocus()
            Exit Sub
        End If
        If Trim(txDenomColuna.Text) = "" Then
            Call oErr.CR_Msg(24, 16, "Inclusão de Título")
            txDenomColuna.SetFocus()
            Exit Sub
        End If

        With oTit
            .TipoQuestao = CShort(txTipo.Text)
            .NroOrdem = CShort(txOrdem.Text)
            .TituloColuna = txTitulo.Text
            .DenomColuna = txDenomColuna.Text
            'verifica se já existe com essa ordem
            lfExiste = .BuscaChave()

            If lfExiste Then
                .Salva(2)
            Else
                .Salva(1)
            End If

            ' Results above 2 are error codes shown as messages; 0 to 2 are treated as success.
            If .Retorno > 2 Then
                oErr.CR_Msg(.Retorno, 16, "Salva")
            Else
                oAudit.CR_Registra("Tipos de Questoes/Respostas/" & If(lfExiste, "Edita", "Inclui") & "/: " & txTipo.Text & "/" & txOrdem.Text)
                ' The count is taken after the reload so it includes a new title: 3 titles plus
                ' order 4 gives 4, while editing an existing one keeps 3.
                Call sCarregaTitulos()
                'atualiza o campo numero de colunas
                oTpQ.AtualizaNroColunas(CShort(txTipo.Text), List1.ListCount)
            End If

        End With

        ' Stays disabled until txTitulo is edited again.
        cmdSalvaTit.Enabled = False

    End Sub

    Private Sub CRTBAR1_Clicado(ByVal Button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado

        ' Any runtime error is shown and control resumes at Sai, which restores the cursor.
        On Error GoTo Trata_Erro

        Dim stSQL As String
        stSQL = ""

        Select Case Button.Key

            Case "SAI"
                Unload6(Me)
                Exit Sub

            Case "INCLUI"

                If Not CR_f76ChecaUsrPriv(O_Priv.CadFchAvl, crEnumPrivilegios.crPrivINC, 0) Then Exit Sub

                frEdicao.Enabled = True
                frEdicao.Caption = "Inclusão"
                ' Proposes the next free type code; txTipo is editable only in inclusion, since
                ' NodeClick locks it.
                txTipo.Text = oTpQ.ProximoRegistro()
                txTipo.Enabled = True
                txTitulo.Text = ""
                txDenom.Text = ""
                chkTxLongo.Value = vbUnchecked
                chkNrDecimal.Value = vbUnchecked

                optResp(0).Value = True
                ' optResp_Click has no Handles clause, so it is called directly to set the check
                ' boxes for the chosen option.
                optResp_Click(0)
                sLimpaTitulo()
                ' Titles stay locked for a type that is not saved yet; they become available after
                ' it is saved and picked in the tree.
                frTitulo.Enabled = False

                lfModoEdicao = 1

            Case "EDITA"

            Case "SALVA"
                If Not CR_f76ChecaUsrPriv(O_Priv.CadFchAvl, crEnumPrivilegios.crPrivINC, 0) Then Exit Sub

                If Not IsNumeric6(txTipo.Text) Then
                    Call oErr.CR_Msg(168, 16, "Crítica")
                    txTipo.SetFocus()
                    Exit Sub
                End If
                If Trim(txDenom.Text) = "" Then
                    Call oErr.CR_Msg(14, 16, "Crítica")
                    txDenom.SetFocus()
                    Exit Sub
                End If

                With oTpQ
                    .TipoQuestao = CShort(txTipo.Text)
                    .Denominacao = txDenom.Text
                    ' Maps the options to TipoResposta: option 0 -> 0, option 1 -> 1 or 2 (long
                    ' text), option 2 -> 3 or 4 (decimal), option 3 -> 5. E.g. option 2 with
                    ' chkNrDecimal checked saves 4.
                    If optResp(0).Value Then
                        .TipoResposta = 0
                    ElseIf optResp(1).Value Then
                        If chkTxLongo.Value = vbUnchecked Then
                            .TipoResposta = 1
                        Else
                            .TipoResposta = 2
                        End If
                    ElseIf optResp(2).Value Then
                        If chkNrDecimal.Value = vbUnchecked Then
                            .TipoResposta = 3
                        Else
                            .TipoResposta = 4
                        End If
                    Else
                        .TipoResposta = 5
                    End If
                    ' Only type 0 keeps a column count; other answer types save 0.
                    .NroColunas = If(optResp(0).Value, List1.ListCount, 0)

                    .BuscaChave()
                    ' The BuscaChave result is ignored; insert or update is chosen by
                    ' lfModoEdicao.
                    .Salva(lfModoEdicao)

                    ' Only Retorno 0 reloads the screen; 1 or 2 leave it unchanged without a
                    ' message.
                    If .Retorno > 2 Then
                        oErr.CR_Msg(.Retorno, 16, "Salva")
                        Exit Sub
                    ElseIf .Retorno = 0 Then
                        oAudit.CR_Registra("Tipo de Questão/" & If(lfModoEdicao = 1, "Inclui", "Edita") & "/Cód.: " & txTipo.Text)

                        ' For answer types other than 0, oTit.Exclui(0) is called with just
                        ' TipoQuestao set, after the type is saved.
                        If Not optResp(0).Value Then
                            With oTit
                                .TipoQuestao = CShort(txTipo.Text)
                                .Exclui(0)
                            End With
                        End If

                        Call sCarregaTipos()
                        ' Clicking Cancela locks the toolbar again and clears the edit frame after
                        ' the tree reload.
                        CRTBAR1.CR_ClicaBotao(crEnumTBBotoes.crTBCancela)
                    End If
                End With

            Case "EXCLUI"

                If Not CR_f76ChecaUsrPriv(O_Priv.CadFchAvl, crEnumPrivilegios.crPrivEXC, 0) Then Exit Sub

                MousePointer = VBRUN.MousePointerConstants.vbHourglass

                stSQL = "SELECT sfaTipoQuestao FROM SAU_ESTRUT_FICHA_AVAL"
                ' Uses Val here where the title path uses CShort, so a non-numeric code gives 0 in
                ' the query instead of an error.
                stSQL = stSQL & " WHERE sfaTipoQuestao=" & Val(txTipo.Text)

                If oModObj.CR_fNaoPodeExcluir(stSQL, "Cad. de Questões") = 0 Then

                    If oErr.CR_Msg(12, 292, "Confirmação") = vbYes Then

                        With oTpQ
                            .TipoQuestao = CShort(txTipo.Text)

                            'deleta o registro
                            .Exclui()

                            If .Retorno = 0 Then
                                oAudit.CR_Registra("Tipo de Questão/Exclui/Cód.: " & txTipo.Text)
                                Call sCarregaTipos()
                                CRTBAR1.CR_ClicaBotao(crEnumTBBotoes.crTBCancela)
                            End If

                        End With
                    End If

                End If

            Case "CANCELA"

                ' Leaves only Primeiro available until a type is picked in the tree again.
                CRTBAR1.CR_SetBotao(crEnumTBBotoes.crTBInclui, crEnumTBBotaoStatus.crTBBloqueado)
                CRTBAR1.CR_SetBotao(crEnumTBBotoes.crTBSalva, crEnumTBBotaoStatus.crTBBloqueado)
                CRTBAR1.CR_SetBotao(crEnumTBBotoes.crTBCancela, crEnumTBBotaoStatus.crTBBloqueado)
                CRTBAR1.CR_SetBotao(crEnumTBBotoes.crTBPesquisa, crEnumTBBotaoStatus.crTBBloqueado)
                CRTBAR1.CR_SetBotao(crEnumTBBotoes.crTBPrimeiro, crEnumTBBotaoStatus.crTBDisponivel)

                Call sSetTelaEdit()

                ' No save mode is pending after a cancel.
                lfModoEdicao = 0

        End Select

Sai:

        MousePointer = VBRUN.MousePointerConstants.vbDefault

        Exit Sub

Trata_Erro:

        oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)

        Resume Sai

    End Sub

    Private Sub Form_Load() Handles MyBase.Load

        Call setaHelpContextID(Me)

        Me.Icon = FMDI.Icon
        Top = (45)
        Left = (45)

        CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)

        'menu Editar liberado para que o botão salva possa ser acionado no caso de Tipos de Questões
        CRTBAR1.CR_SetBarra("1222200")

        With oTpQ
            ' Both objects must get the connection before sCarregaTipos or any title access.
            .BD = HSIS.BDConexao()
            .TipoBanco = HSIS.BDClasse
        End With

        With oTit
            .BD = HSIS.BDConexao()
            .TipoBanco = HSIS.BDClasse
        End With

        Call sCarregaTipos()

    End Sub

    Private Sub Form_QueryUnload(ByRef Cancel As Short, ByRef UnloadMode As Short) Handles MyBase.QueryUnload

        'de acordo com o menu editar

        If CRTBAR1.CR_BotaoAtivo(crEnumTBBotoes.crTBSalva) Then
            If MsgBox6("Salva os dados?", vbYesNo + vbQuestion, "Aviso") = vbYes Then
                CRTBAR1.CR_ClicaBotao(crEnumTBBotoes.crTBSalva)
                Cancel = -1
                Exit Sub
            End If
        End If

    End Sub

    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload

        On Error Resume Next

        MousePointer = VBRUN.MousePointerConstants.vbHourglass

        MousePointer = VBRUN.MousePointerConstants.vbDefault

    End Sub

    Private Sub List1_Click() Handles List1.Click

        ' Guards the ItemData read below against an empty list.
        If List1.ListCount > 0 Then

            cmdExcTit.Enabled = True

            txOrdem.Text = List1.ItemData(List1.ListIndex)
            lfLoading = True
            ' txTitulo_Change checks lfLoadTit, not lfLoading, so picking a title also enables
            ' cmdSalvaTit.
            txTitulo.Text = List1.Text

            With oTit
                .TipoQuestao = CShort(txTipo.Text)
                .NroOrdem = Int(txOrdem.Text)
                .OrdemSet = 0
                ' Looks up the single title by type and order, unlike the full read in
                ' sCarregaTitulos; if none is found the denomination is cleared.
                .TotalSet = False
                .MontaSet()
                If .Retorno = 0 Then
                    txDenomColuna.Text = .DenomColuna
                Else
                    txDenomColuna.Text = ""
                End If
            End With

            lfLoading = False

        End If

    End Sub

    Private Sub optResp_Click(ByRef Index As Short)

        On Error Resume Next

        ' Each check box is enabled only for its own option; on any other option it is unchecked
        ' as well, so SALVA cannot pick the long-text or decimal variant by mistake.
        Select Case Index
            Case 1
                chkTxLongo.Enabled = True
            Case Else
                chkTxLongo.Value = vbUnchecked
                chkTxLongo.Enabled = False
        End Select

        Select Case Index
            Case 2
                chkNrDecimal.Enabled = True
            Case Else
                chkNrDecimal.Value = vbUnchecked
                chkNrDecimal.Enabled = False
        End Select

        ' Called from code during inclusion and tree fills, where lfLoading decides whether this
        ' counts as an edit.
        If Not lfLoading Then
            'habilita o botão de salva
            CRTBAR1.CR_SetBotao(crEnumTBBotoes.crTBSalva, crEnumTBBotaoStatus.crTBDisponivel)
            CRTBAR1.CR_SetBotao(crEnumTBBotoes.crTBCancela, crEnumTBBotaoStatus.crTBDisponivel)
        End If

    End Sub

    Private Sub sLimpaTitulo()

        txOrdem.Text = ""
        txTitulo.Text = ""
        List1.Clear()
        txDenomColuna.Text = ""
        ' The title buttons stay off until NodeClick or List1_Click turns them back on.
        cmdIncTit.Enabled = False
        cmdSalvaTit.Enabled = False
        cmdExcTit.Enabled = False

    End Sub

    Private Sub TWTipos_NodeClick(ByVal Node As VBLibrary.VB6Node) Handles TWTipos.NodeClick

        ' The root has no Parent: it clears the form and locks the toolbar the same way CANCELA
        ' does.
        If Node.Parent Is Nothing Then
            Call sSetTelaEdit()

            CRTBAR1.CR_SetBotao(crEnumTBBotoes.crTBInclui, crEnumTBBotaoStatus.crTBBloqueado)
            CRTBAR1.CR_SetBotao(crEnumTBBotoes.crTBSalva, crEnumTBBotaoStatus.crTBBloqueado)
            CRTBAR1.CR_SetBotao(crEnumTBBotoes.crTBCancela, crEnumTBBotaoStatus.crTBBloqueado)
            CRTBAR1.CR_SetBotao(crEnumTBBotoes.crTBPesquisa, crEnumTBBotaoStatus.crTBBloqueado)
            CRTBAR1.CR_SetBotao(crEnumTBBotoes.crTBPrimeiro, crEnumTBBotaoStatus.crTBDisponivel)

            Exit Sub
        End If


        ' lfLoading is held for the whole fill, so none of the field changes below enable saving;
        ' a later save will be an update.
        lfLoading = True
        lfModoEdicao = 2

        CRTBAR1.CR_SetBotao(crEnumTBBotoes.crTBSalva, crEnumTBBotaoStatus.crTBBloqueado)

        ' Splits at the first "-": "12 - Dor" gives code "12" and denomination "Dor"; any later
        ' "-" stays in the denomination.
        txTipo.Text = Trim(Strings.Left(Node.Text, InStr(Node.Text, "-") - 1))
        txDenom.Text = Trim(Mid(Node.Text, InStr(Node.Text, "-") + 1))
        txTipo.Enabled = False

        Dim liPos As Short
        ' The search starts at character 2, so the "@" right after a one-character TipoResposta is
        ' found: "3@12" gives liPos 2 and liTipo 3.
        liPos = InStr(2, CStr(Node.Tag), "@")

        Dim liTipo As Short

        liTipo = Strings.Left(CStr(Node.Tag), liPos - 1)

        ' Only type 0 uses column titles, so the title frame and include button are enabled just
        ' for it.
        If liTipo = 0 Then
            frTitulo.Enabled = True
            cmdIncTit.Enabled = True
        Else
            frTitulo.Enabled = False
            cmdIncTit.Enabled = False

        End If

        'tipos de resposta

        'assinalada
        If liTipo = 0 Then

            optResp(0).Value = True
            ' The option handler runs before the check box is set because it unchecks the box;
            ' e.g. type 2 enables chkTxLongo and then checks it.
            optResp_Click(0)
            cmdIncTit.Enabled = True

            'texto
        ElseIf liTipo = 1 Then
            optResp(1).Value = True
            optResp_Click(1)

            chkTxLongo.Value = vbUnchecked

        ElseIf liTipo = 2 Then
            optResp(1).Value = True
            optResp_Click(1)
            chkTxLongo.Value = vbChecked

            'numerico
        ElseIf liTipo = 3 Then
            optResp(2).Value = True
            optResp_Click(2)

            chkNrDecimal.Value = vbUnchecked
        ElseIf liTipo = 4 Then
            optResp(2).Value = True
            optResp_Click(2)
            chkNrDecimal.Value = vbChecked

        ElseIf liTipo = 5 Then
            optResp(3).Value = True
            optResp_Click(3)
        End If

        ' Titles are reloaded for every type; for types other than 0 the frame stays disabled
        ' whatever the list holds.
        sCarregaTitulos()

        frEdicao.Enabled = True
        frEdicao.Caption = "Edita"

        'Habilita os bootões
        CRTBAR1.CR_SetBotao(crEnumTBBotoes.crTBInclui, crEnumTBBotaoStatus.crTBDisponivel)


        lfLoading = False

    End Sub

    Private Sub txDenom_Change() Handles txDenom.Change

        ' The toolbar Salva button is enabled only by user typing in the denomination.
        If Not lfLoading Then
            'habilita o botão de salva
            CRTBAR1.CR_SetBotao(crEnumTBBotoes.crTBSalva, crEnumTBBotaoStatus.crTBDisponivel)
            CRTBAR1.CR_SetBotao(crEnumTBBotoes.crTBCancela, crEnumTBBotaoStatus.crTBDisponivel)
        End If

    End Sub

    Private Sub txTitulo_Change() Handles txTitulo.Change

        ' Set during sCarregaTitulos so a reload does not enable the title save button.
        If lfLoadTit Then Exit Sub

        cmdSalvaTit.Enabled = True

    End Sub
End Class
