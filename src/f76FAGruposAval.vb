''' <summary>
''' Maintains evaluation groups and their items in a tree, and lets the user include, edit and
''' delete an item of the selected group. sMostraGrupos fills TWFatGraus by walking oSauQst's rows.
''' A node click decodes the node tag into lblCodGrpAval and txCodQuisito, then sMostraTela loads
''' and shows that item. Toolbar clicks validate the fields, pass them to oSauQst to save or delete,
''' and then rebuild the tree. lfModoEdicao is 0 when idle, 1 while including and 2 while editing;
''' while it is nonzero, the tree, the group picklist and closing the form are refused. lfLoading is
''' raised during programmatic fills so the Change handlers do not take them for user edits.
''' </summary>
Friend Class f76FAGruposAval
	Inherits VBLibrary.VB6Form

	''' <summary>
	''' Data object shared by every query and write on this form; its fields are loaded before each
	''' call and Retorno is read after, with 0 meaning success or a row available.
	''' </summary>
	Private oSauQst As New o76SauQuesitos
	Private lfCancela As Short
	''' <summary>
	''' Edit state: 0 idle, 1 including a new item (set by sMostraTela(1)), 2 editing the shown item
	''' (set by the Change handlers); Salva receives it to tell insert from update.
	''' </summary>
	Private lfModoEdicao As Short
	Private lfTbVz As Short
	''' <summary>
	''' True while code fills the text boxes, so the Change handlers leave lfModoEdicao alone.
	''' </summary>
	Private lfLoading As Boolean
	Private liNroGrupoAnt As Short

	''' <summary>
	''' Last question type code picked from the picklist, converted from PL1.Retorno1 to Short.
	''' </summary>
	Private iTipoQuestao As Short

	<System.Diagnostics.DebuggerNonUserCode()> _
	Public Sub New()
		MyBase.New()
		InitializeComponents()
	End Sub

	<System.Diagnostics.DebuggerNonUserCode()> _
	Protected Overrides Sub InitializeComponents()
		Me.ObjectIsInitializing = True
		InitializeComponent()
		cmdPLst = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)(New VBLibrary.VB6CommandButton() {cmdPLst_003, cmdPLst_001})
		Me.ObjectIsInitializing = False
	End Sub

	''' <summary>
	''' Opens the shared picklist PL1 for the pressed button. PL1.Indice carries the index back so
	''' PL1_Change knows which result to apply, and the hourglass set here is reset there or in
	''' PL1_TrapError.
	''' </summary>
	Private Sub cmdPLst_Click(ByRef Index As Short)
		
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
		
		PL1.DBClasse = HSIS.BDClasse
		PL1.DBConexao = HSIS.BDConexao
		PL1.Indice = Index
		
		Select Case Index
			Case 1
				' Picking a group rebuilds the tree, which would discard pending edits, so it is
				' refused while including or editing.
				If lfModoEdicao <> 0 Then
					oErr.CR_Msg(202, 16, "Crítica")
					Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
					Exit Sub
				End If
				PL1.Tipo = CRPLst80.crEnumTipoPickList.crPLstTipoPickList
				PL1.Titulo = "Grupos e Quesitos de Avaliação"
				PL1.Sql = "GRUPAVAL"
			Case 3
				' Table-style list of SAU_TPQUESTAO that returns the code in Retorno1 and the name
				' in Retorno2, with separate orderings for the code and alphabetical views.
				PL1.Tipo = CRPLst80.crEnumTipoPickList.crPLstTipoTabela
				PL1.Titulo = "Tipos de Questão"
				PL1.Campo1 = "stqTipoQuestao"
				PL1.Campo2 = "stqDenominacao"
				PL1.Sql = "SAU_TPQUESTAO"
				PL1.SqlOrdCod = "ORDER BY stqTipoQuestao ASC"
				PL1.SqlOrdAlfa = "ORDER BY stqDenominacao ASC"
		End Select
		
		PL1.Ativa()
		
	End Sub

	''' <summary>
	''' Dispatches toolbar buttons by key; any runtime error jumps to Trata_Erro, which reports it
	''' and resumes at Sai to restore the cursor.
	''' </summary>
	Private Sub CRTBAR1_Clicado(ByVal Button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        On Error GoTo Trata_Erro
        Dim lsSql As String = ""

		Select Case Button.Key
			Case "SAI" 'Sair
				VBLibrary.VB6Methods.Unload6(Me)
				Exit Sub
			Case "INCLUI" 'Incluir
				' Without the include privilege the click does nothing further.
				If Not CR_f76ChecaUsrPriv(O_Priv.CadFchAvl, CRSegMgr80.crEnumPrivilegios.crPrvIncluir, 0) Then Exit Sub
				
				Call sMostraTela(1)
			Case "EDITA" 'Editar
				
			Case "SALVA" 'Salvar
				
				' Both insert and update saves are checked against the include privilege; with
				' lfModoEdicao at 0 there is nothing to save.
				If Not CR_f76ChecaUsrPriv(O_Priv.CadFchAvl, CRSegMgr80.crEnumPrivilegios.crPrvIncluir, 0) Then Exit Sub
				If lfModoEdicao = 0 Then Exit Sub
                If Trim(Me.lblCodGrpAval.Caption) = "" Then
                    VBLibrary.VB6Methods.MsgBox6("Escolha um Grupo de Avaliação!", MsgBoxStyle.Critical, "Crítica")
                    Call sMostraTela(2)
                    Exit Sub
                End If
                ' Required fields are checked in screen order and focus goes to the first empty
                ' one; the type is filled only through the picklist, so focus goes to its button.
                If Trim(Me.txCodQuisito.Text) = "" Then
                    oErr.CR_Msg(24, 16, "Crítica")
                    Me.txCodQuisito.SetFocus()
                    Exit Sub
                End If
                If Trim(Me.txDenomQuisito.Text) = "" Then
                    oErr.CR_Msg(24, 16, "Crítica")
                    Me.txDenomQuisito.SetFocus()
                    Exit Sub
                End If
                If Trim(Me.txTipoQuestao.Text) = "" Then
                    oErr.CR_Msg(24, 16, "Crítica")
                    Me.cmdPLst(3).SetFocus()
                    Exit Sub
                End If
                Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
                With oSauQst
                    .CodGrupoAval = Me.lblCodGrpAval.Caption : .CodQuisito = Me.txCodQuisito.Text
                    .DenomQuisito = Me.txDenomQuisito.Text : .TipoQuestao = Me.txTipoQuestao.Text
                    ' BuscaChave runs on the loaded key before Salva, which receives the mode (1
                    ' insert, 2 update).
                    .BuscaChave()
                    .Salva(lfModoEdicao)
                    ' A Retorno above 2 is shown as a message code, while 1 and 2 show nothing and
                    ' leave the form in edit mode. On 0 the change is audited, then sMostraGrupos
                    ' rebuilds the tree and returns the screen to idle.
                    Select Case .Retorno
                        Case Is > 2 : oErr.CR_Msg(.Retorno, 16, "Salva")
                        Case 0
                            oAudit.CR_Registra("Grupos e Quesitos de Avaliação/" & If(lfModoEdicao = 1, "Inclui", "Edita") & _
                                                                "/Grupo/Quesito: " & Me.lblCodGrpAval.Caption & "/" & Me.txCodQuisito.Text)
                            sMostraTela(3)
                            sMostraGrupos()
                    End Select
                    ' The boxes are locked only after a successful save.
                    If .Retorno = 0 Then
                        Me.txCodQuisito.Enabled = False
                        Me.txDenomQuisito.Enabled = False
                        Me.cmdPLst(3).Enabled = False
                    End If
                End With
            Case "EXCLUI"
                If Not CR_f76ChecaUsrPriv(O_Priv.CadFchAvl, CRSegMgr80.crEnumPrivilegios.crPrvExcluir, 0) Then Exit Sub

                ' Delete is refused while SAU_ESTRUT_FICHA_AVAL still references this group/item
                ' pair; quotes are doubled, so a code such as A'B is sent as 'A''B'.
                lsSql = "SELECT sfaCodQuesito FROM  SAU_ESTRUT_FICHA_AVAL"
                lsSql = lsSql & " WHERE sfaCodAvaliacao='" & Replace(Me.lblCodGrpAval.Caption, "'", "''") & "'"
                lsSql = lsSql & " AND sfaCodQuesito='" & Replace(Me.txCodQuisito.Text, "'", "''") & "'"
                If oModObj.CR_fNaoPodeExcluir(lsSql, "Grupos e Quesitos de Avaliação") Then Exit Sub
                ' Style 292 is Yes/No with a question icon and No as default (4 + 32 + 256); only
                ' Yes proceeds.
                If oErr.CR_Msg(12, 292, "Confirmação") = MsgBoxResult.Yes Then

                    Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
                    With oSauQst
                        .CodGrupoAval = Me.lblCodGrpAval.Caption : .CodQuisito = Me.txCodQuisito.Text
                        .Exclui()

                        If .Retorno = 0 Then
                            oAudit.CR_Registra("Grupos e Quesitos de Avaliação/Exclui/Grupo/Quesito: " & Me.lblCodGrpAval.Caption & "/" & Me.txCodQuisito.Text)
                            sMostraGrupos()
                        End If
                        ' Delete is disabled whether or not Exclui succeeded, so a retry needs a
                        ' new node click.
                        Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBExcluir, CRToolBar80.crEnumTBBotaoStatus.crTBBotaoStatusDesabilitado)
                        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
                    End With
                End If
            ' While including there is no stored record, so the screen is cleared; otherwise
            ' sMostraTela(0) reloads the stored item, discarding the edits.
            Case "CANCELA"
                If lfModoEdicao <> 1 Then
                    Call sMostraTela(0)
                Else
                    Call sMostraTela(2)
                End If
        End Select

Sai:
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub
Trata_Erro:
        oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
        Resume Sai
    End Sub

    ''' <summary>
    ''' The connection must be handed to oSauQst before sMostraGrupos queries through it; the labels
    ''' start empty, so no group is selected and the mode starts idle.
    ''' </summary>
    Private Sub Form_Load() Handles MyBase.Load
        setaHelpContextID(Me)
        Me.Icon = FMDI.Icon
        Me.Top = 100
        Me.Left = 100
        CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
        CRTBAR1.CR_SetBarra("1222200")
        With oSauQst
            .BD = HSIS.BDConexao
            .TipoBanco = HSIS.BDClasse
        End With
        lblCodGrpAval.Caption = ""
        lblNomeGrpAval.Caption = ""
        lblTipoQuestao.Caption = ""
        lfTbVz = -1
        lfModoEdicao = 0
        sMostraGrupos()
    End Sub

    ''' <summary>
    ''' Rebuilds the tree with root key "Grupo", one child per group keyed F+group and tagged
    ''' $+group, and under it one child per item keyed F+group+G+item and tagged #+group%+item.
    ''' sMostraTela(2) runs first to clear the item fields and leave edit mode.
    ''' </summary>
    Private Sub sMostraGrupos()
        Dim lsNodeIndex, lsNomePai As String
        Dim lsGrpAtu As String = ""
        Dim loNode As VBLibrary.VB6Node
        On Error GoTo Trata_Erro
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        Call sMostraTela(2)
        TWFatGraus.Nodes.Clear()
        With TWFatGraus
            .Style = VBLibrary.MSComctlLib.TreeStyleConstants.tvwTreelinesPlusMinusPictureText
            .Indentation = 2
            .ImageList = My.Forms.MDISaude.ImageList1
            .LabelEdit = VBLibrary.MSComctlLib.LabelEditConstants.tvwManual
            lsNomePai = "Grupo"
            With .Nodes.Add(Nothing, VBLibrary.MSComctlLib.TreeRelationshipConstants.tvwNext, lsNomePai, "Grupos de Avaliação", 0, 0)
                .Image = 14
                .Expanded = True
            End With
        End With
        With oSauQst
            .MontaSet()
            ' When MontaSet returns no row, the tree keeps only the root node.
            If .Retorno <> 0 Then
                Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
                Exit Sub
            End If
            lsGrpAtu = ""
            ' Rows of one group must arrive together, because a group node is added only when the
            ' code differs from the previous row's, so a group seen again later would add key
            ' F+code a second time. Example: rows (01,A), (01,B), (02,"") give F01 with F01GA and
            ' F01GB, then F02 with no children, since an empty item code marks a group without
            ' items.
            Do While .Retorno = 0
                If .CodDetAssunto <> lsGrpAtu Then
                    lsNomePai = "Grupo"
                    lsNodeIndex = "F" & .CodDetAssunto
                    loNode = TWFatGraus.Nodes.Add(lsNomePai, VBLibrary.MSComctlLib.TreeRelationshipConstants.tvwChild, lsNodeIndex, .CodDetAssunto & " - " & .Denominacao, 0, 0)
                    loNode.Tag = "$" & .CodDetAssunto
                    loNode.Image = 19
                    loNode.Expanded = True
                    lsGrpAtu = .CodDetAssunto
                End If
                If .CodQuisito <> "" Then
                    lsNomePai = "F" & .CodDetAssunto
                    lsNodeIndex = "F" & .CodDetAssunto & "G" & .CodQuisito
                    loNode = TWFatGraus.Nodes.Add(lsNomePai, VBLibrary.MSComctlLib.TreeRelationshipConstants.tvwChild, lsNodeIndex, .CodQuisito & " - " & .DenomQuisito, 0, 0)
                    loNode.Tag = "#" & .CodDetAssunto & "%" & .CodQuisito
                    loNode.Image = 13
                End If
                .LeProximo()
            Loop
        End With
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub
Trata_Erro:
        oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
    End Sub

    ''' <summary>
    ''' While including or editing, the form refuses to close; True converts to a nonzero Cancel.
    ''' </summary>
    Private Sub Form_QueryUnload(ByRef Cancel As Short, ByRef UnloadMode As Short) Handles MyBase.QueryUnload
        If lfModoEdicao <> 0 Then
            oErr.CR_Msg(202, 16, "Crítica")
            Cancel = True
        End If
    End Sub

    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        On Error Resume Next
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
    End Sub

    ''' <summary>
    ''' Sets the screen state: 1 include, 2 idle with fields cleared, 4 idle buttons only, each
    ''' exiting early. Value 3 and any other value, such as 0, fall through to load the item named
    ''' by lblCodGrpAval and txCodQuisito, showing it with Delete enabled and the denomination
    ''' editable.
    ''' </summary>
    Private Sub sMostraTela(ByVal pOper As Short)
        Dim liRecClic As Short
        On Error GoTo Trata_Erro
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        Select Case pOper
            Case 1 'Estado da tela para o INCLUI
                lfLoading = True : Me.txCodQuisito.Text = "" : Me.txCodQuisito.Enabled = True
                Me.txDenomQuisito.Text = "" : Me.txDenomQuisito.Enabled = True
                Me.txTipoQuestao.Text = "" : Me.lblTipoQuestao.Caption = "" : Me.cmdPLst(3).Enabled = True
                Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBIncluir, CRToolBar80.crEnumTBBotaoStatus.crTBBotaoStatusDesabilitado)
                Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBSalve, CRToolBar80.crEnumTBBotaoStatus.crTBBotaoStatusHabilitado)
                Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBExcluir, CRToolBar80.crEnumTBBotaoStatus.crTBBotaoStatusDesabilitado)
                Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBCancele, CRToolBar80.crEnumTBBotaoStatus.crTBBotaoStatusHabilitado)

                lfModoEdicao = 1
                Me.txCodQuisito.SetFocus()
                lfLoading = False
                Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
                Exit Sub
            Case 2  'Estado da tela normal
                lfTbVz = -1
                lfLoading = True : Me.txCodQuisito.Text = "" : Me.txDenomQuisito.Text = "" : Me.txCodQuisito.Enabled = False
                Me.txDenomQuisito.Enabled = False
                Me.txTipoQuestao.Text = "" : Me.lblTipoQuestao.Caption = "" : Me.cmdPLst(3).Enabled = False
                Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBIncluir, CRToolBar80.crEnumTBBotaoStatus.crTBBotaoStatusHabilitado)
                Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBSalve, CRToolBar80.crEnumTBBotaoStatus.crTBBotaoStatusDesabilitado)
                Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBExcluir, CRToolBar80.crEnumTBBotaoStatus.crTBBotaoStatusDesabilitado)
                Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBCancele, CRToolBar80.crEnumTBBotaoStatus.crTBBotaoStatusDesabilitado)
                lfModoEdicao = 0
                lfLoading = False
                Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
                Exit Sub
            Case 4
                Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBIncluir, CRToolBar80.crEnumTBBotaoStatus.crTBBotaoStatusHabilitado)
                Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBSalve, CRToolBar80.crEnumTBBotaoStatus.crTBBotaoStatusDesabilitado)
                Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBExcluir, CRToolBar80.crEnumTBBotaoStatus.crTBBotaoStatusDesabilitado)
                Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBCancele, CRToolBar80.crEnumTBBotaoStatus.crTBBotaoStatusDesabilitado)
                lfModoEdicao = 0
                Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
                Exit Sub
            ' After its toolbar update this case falls through to the record load below.
            Case 3 'Estado da tela após o registro ter sido salvo
                lfTbVz = 0
                Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBIncluir, CRToolBar80.crEnumTBBotaoStatus.crTBBotaoStatusHabilitado)
                Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBSalve, CRToolBar80.crEnumTBBotaoStatus.crTBBotaoStatusDesabilitado)
                Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBExcluir, CRToolBar80.crEnumTBBotaoStatus.crTBBotaoStatusDesabilitado)
                Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBCancele, CRToolBar80.crEnumTBBotaoStatus.crTBBotaoStatusDesabilitado)
                lfModoEdicao = 0
        End Select
        ' Raised so that filling the denomination and type does not fire the edit logic in the
        ' Change handlers.
        lfLoading = True

        With oSauQst
            .CodGrupoAval = Me.lblCodGrpAval.Caption
            .CodQuisito = Me.txCodQuisito.Text
            .MontaSetEspecif()

            ' On a failed lookup the boxes keep whatever they held before.
            If .Retorno = 0 Then
                Me.txDenomQuisito.Text = .DenomQuisito
                Me.txTipoQuestao.Text = .TipoQuestao
                Me.lblTipoQuestao.Caption = oModObj.CR_fGetNomeTpQuestao(oSauQst.TipoQuestao)
            End If

        End With
        Me.txCodQuisito.Enabled = False
        Me.txDenomQuisito.Enabled = True
        Me.cmdPLst(3).Enabled = True

        lfTbVz = 0
        Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBIncluir, CRToolBar80.crEnumTBBotaoStatus.crTBBotaoStatusHabilitado)
        Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBSalve, CRToolBar80.crEnumTBBotaoStatus.crTBBotaoStatusDesabilitado)
        Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBExcluir, CRToolBar80.crEnumTBBotaoStatus.crTBBotaoStatusHabilitado)
        Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBCancele, CRToolBar80.crEnumTBBotaoStatus.crTBBotaoStatusDesabilitado)
        lfModoEdicao = 0
        lfLoading = False
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub
Trata_Erro:
        ' A return of 5 resumes at the statement after the failing one; otherwise the method ends
        ' with lfLoading and the mode as they were at the error.
        liRecClic = oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Exibição da tela")
        If liRecClic = 5 Then
            Resume Next
        End If
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
    End Sub

    ''' <summary>
    ''' Status False means the picklist closed without a choice. Index 1 rebuilds the tree; index 3
    ''' fills the type, which fires txTipoQuestao_Change and so marks an existing item as edited.
    ''' </summary>
    Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change
        If Status = False Then
            Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault : Exit Sub
        End If

        Select Case Indice
            Case 1 : Call sMostraGrupos()
            Case 3
                Me.txTipoQuestao.Text = PL1.Retorno1
                Me.lblTipoQuestao.Caption = PL1.Retorno2
                Me.iTipoQuestao = PL1.Retorno1
        End Select

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
    End Sub

    Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError
        oErr.CR_TrataErros(CodErro, Descricao, 16, "Picklist")
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
    End Sub

    ''' <summary>
    ''' Decodes the clicked node's tag into the group and item fields; while editing, clicks are
    ''' refused with a message.
    ''' </summary>
    Private Sub TWFatGraus_NodeClick(ByVal Node As VBLibrary.VB6Node) Handles TWFatGraus.NodeClick
        Dim iPos As Short
        If lfModoEdicao <> 0 Then
            oErr.CR_Msg(202, 16, "Crítica")
            Exit Sub
        End If

        ' Root and untagged nodes select no group, so Include is disabled after the idle reset.
        If Node.Parent Is Nothing Then
            sMostraTela(2)
            Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBIncluir, CRToolBar80.crEnumTBBotaoStatus.crTBBotaoStatusDesabilitado)
            Me.lblCodGrpAval.Caption = ""
            Me.lblNomeGrpAval.Caption = ""
            Exit Sub
        End If

        If Strings.Left(Node.Tag, 1) = "$" Then
            Me.lblCodGrpAval.Caption = Mid(Node.Tag, 2)
            ' The name is the text after the first hyphen, so "01 - Geral" gives " Geral" with its
            ' leading space.
            Me.lblNomeGrpAval.Caption = Mid(Node.Text, InStr(Node.Text, "-") + 1)
            Call sMostraTela(2)
        ElseIf Strings.Left(Node.Tag, 1) = "#" Then
            ' Example: tag "#01%A" gives iPos 4, group Mid(tag,2,2) = "01" and item Mid(tag,5) =
            ' "A"; the split takes the first % after the marker, so it relies on the group code
            ' holding none.
            iPos = InStr(2, Node.Tag, "%")
            Me.lblCodGrpAval.Caption = Mid(Node.Tag, 2, iPos - 2)
            Me.txCodQuisito.Text = Mid(Node.Tag, iPos + 1)
            Me.lblNomeGrpAval.Caption = Mid(Node.Parent.Text, InStr(Node.Parent.Text, "-") + 1)
            Call sMostraTela(0)
        Else
            sMostraTela(2)
            Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBIncluir, CRToolBar80.crEnumTBBotaoStatus.crTBBotaoStatusDesabilitado)
            Me.lblCodGrpAval.Caption = ""
            Me.lblNomeGrpAval.Caption = ""
            Exit Sub
        End If

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
    End Sub

    ''' <summary>
    ''' A user change to an existing item's denomination enters edit mode (2) and enables Save and
    ''' Cancel; it is skipped while loading, in include mode, or with no group selected.
    ''' </summary>
    Private Sub txDenomQuisito_Change() Handles txDenomQuisito.Change
        If Not lfLoading AndAlso lfModoEdicao <> 1 Then
            If Me.lblCodGrpAval.Caption <> "" Then
                lfModoEdicao = 2
                Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBCancele, CRToolBar80.crEnumTBBotaoStatus.crTBBotaoStatusHabilitado)
                Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBSalve, CRToolBar80.crEnumTBBotaoStatus.crTBBotaoStatusHabilitado)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same rule as for the denomination; this box is filled by the type picklist.
    ''' </summary>
    Private Sub txTipoQuestao_Change() Handles txTipoQuestao.Change
        If Not lfLoading AndAlso lfModoEdicao <> 1 Then
            If Me.lblCodGrpAval.Caption <> "" Then
                lfModoEdicao = 2
                Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBCancele, CRToolBar80.crEnumTBBotaoStatus.crTBBotaoStatusHabilitado)
                Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBSalve, CRToolBar80.crEnumTBBotaoStatus.crTBBotaoStatusHabilitado)
            End If
        End If
    End Sub
End Class
