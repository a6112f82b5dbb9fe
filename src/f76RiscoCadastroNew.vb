''' <summary>
''' Maintains a company's catalogue of occupational risks on one Windows form. A tree lists every
''' risk under its numbered group, and picking a risk loads its record into the edit fields. The
''' toolbar then inserts, saves, deletes, cancels or prints. Every database read and write goes
''' through the one oSauRsc object: the tree load walks all of the company's rows, the detail view
''' reads one row by group and risk, and save and delete act on the key held in iCodGrpRisco and
''' iCodRisco. The lfLoading flag stops change handlers from reacting while the code itself fills
''' controls. lfModoEdicao records whether the fields hold nothing to save (0), a new risk (1) or an
''' edited existing risk (2).
''' </summary>
Friend Class f76RiscoCadastroNew
	Inherits VBLibrary.VB6Form
	
	''' <summary>
	''' Shared by the tree load, the detail read, save and delete; each use sets its key fields
	''' again, because a previous call leaves the fields of the last row it read.
	''' </summary>
	Private oSauRsc As New oSauCadRiscoNew
	''' <summary>
	''' True while code is filling or clearing controls; change and click handlers test it so that
	''' this filling does not switch the form into edit mode or start cascades between check boxes.
	''' </summary>
	Private lfLoading As Boolean
	''' <summary>
	''' 0 = nothing to save, 1 = new risk (Salva inserts), 2 = existing risk changed (Salva
	''' updates); handlers never lower 1 to 2, so editing a new risk keeps it an insert.
	''' </summary>
	Private lfModoEdicao As Short
	''' <summary>
	''' Key of the group and risk last picked or saved; a group node sets iCodRisco to 0, and INCLUI
	''' preselects this group.
	''' </summary>
	Private iCodGrpRisco As Short
	Private iCodRisco As Short
	Private Report1 As New CRRelMgr80.CRGerenciadorRelatorios
	''' <summary>
	''' Number of the current pack, read in Form_Load; IMPRIME compares it with 24 to choose the
	''' report filter.
	''' </summary>
	Private iNrSP As Short
	
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponents()
		AddHandler CRTBAR1.Clicado, AddressOf CRTBAR1_Clicado
	End Sub
	
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overrides Sub InitializeComponents()
		MyBase.ObjectIsInitializing = True
		InitializeComponent()
		cmdPLst = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)(New VBLibrary.VB6CommandButton() {cmdPLst_001})
		opCritAval = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {opCritAval_000, opCritAval_001})
		MyBase.ObjectIsInitializing = False
	End Sub
	
	''' <summary>
	''' Maps group codes 1 to 9 to the same names that Form_Load puts in cbGrupoRisco, so the tree
	''' and the combo agree; any other value gives an empty string, and the tree label becomes "n -
	''' ".
	''' </summary>
	Private Function fDescrGrpRisco(ByVal pCodGrp As Object) As String
		fDescrGrpRisco = ""
		Select Case pCodGrp
			Case 1
				fDescrGrpRisco = "Riscos Físicos"
			Case 2
				fDescrGrpRisco = "Riscos Químicos"
			Case 3
				fDescrGrpRisco = "Riscos Biológicos"
			Case 4
				fDescrGrpRisco = "Riscos Ergonômicos"
			Case 5
				fDescrGrpRisco = "Riscos Mecânicos/Acidentes"
			Case 6
				fDescrGrpRisco = "Riscos Perigosos"
			Case 7
				fDescrGrpRisco = "Associação de Fatores de Risco"
			Case 8
				fDescrGrpRisco = "Outros Fatores de Risco"
			Case 9
				fDescrGrpRisco = "Ausência de Fatores de Risco"
		End Select
	End Function
	
	''' <summary>
	''' Rebuilds the tree from all risks of the company: Root, then one node per group and one child
	''' per risk. Group keys are "F&lt;group&gt;" and risk keys are "F&lt;group&gt;R&lt;risk&gt;";
	''' tags hold "G&lt;group&gt;" and "R&lt;risk&gt;" so that TWRisco_NodeClick can cut the code
	''' out with Mid. Example: group 2, risk 15 gives key "F2R15" and tag "R15".
	''' </summary>
	Private Sub sCarregaRiscos()
		
		Dim Node As VBLibrary.VB6Node
		Dim inCodGrp As String
		Dim inCodRisco As String
		Dim iGrp As Short
		Dim iRet As Short
		' Erros
		On Error GoTo TrataErro
		
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
		
		inCodGrp = ""
		inCodRisco = ""
		lblGrpRisco.Caption = ""
		lblRisco.Caption = ""
		
		' Clearing first matters because node keys must be unique; adding the same key twice would
		' raise an error and send control to TrataErro.
		With Me.TWRisco
			.Nodes.Clear()
			.Style = VBLibrary.MSComctlLib.TreeStyleConstants.tvwTreelinesPlusMinusPictureText
			.Indentation = 2
			.LabelEdit = VBLibrary.MSComctlLib.LabelEditConstants.tvwManual
			.ImageList = MDISaude.ImageList1
			
			' nodes standard
			Node = .Nodes.Add(Nothing, VBLibrary.MSComctlLib.TreeRelationshipConstants.tvwNext, "Root", "Cadastros de Riscos", 0, 0)
			Node.Image = 14
			Node.Expanded = True
		End With
		
		' nodes variaveis
		' carga repetitiva de fatores/riscos
		With Me.oSauRsc
			' TotalSet = True makes MontaSet open the whole set; the loop reads rows until Retorno
			' is no longer 0.
			.CodEmpresa = CR77Lib.P_EmpExMed
			.TotalSet = True
			.MontaSet()
			' Starting at 0 means the first row always creates its group node, since real group
			' codes run from 1.
			iGrp = 0
			While (.Retorno = 0)
				' load nodes apenas se mudar o CodGrupoRisco
				If .CodGrupoRisco <> iGrp Then
					Node = Me.TWRisco.Nodes.Add("Root", VBLibrary.MSComctlLib.TreeRelationshipConstants.tvwChild, "F" & CStr(.CodGrupoRisco), CStr(.CodGrupoRisco) & " - " & fDescrGrpRisco(.CodGrupoRisco), 0, 0)
					Node.Tag = "G" & CStr(.CodGrupoRisco)
					Node.Image = 23
					Node.Expanded = True
					iGrp = .CodGrupoRisco
				End If
				' carrego o risco deste grupo
				If .CodRisco <> 0 Then
					inCodGrp = "F" & CStr(.CodGrupoRisco)
					inCodRisco = inCodGrp & "R" & CStr(.CodRisco)
					Node = Me.TWRisco.Nodes.Add(inCodGrp, VBLibrary.MSComctlLib.TreeRelationshipConstants.tvwChild, inCodRisco, CStr(.CodRisco) & " - " & .Denominacao, 0, 0)
					Node.Tag = "R" & CStr(.CodRisco)
					Node.Image = 13
					Node.Expanded = True
				End If
				.LeProximo()
			End While
		End With
		
		' seleciona fator inicial para colocar foco na arvore, se existir
		If (Me.TWRisco.Nodes.Count > 1) Then
			Me.TWRisco.SelectedItem = Me.TWRisco.Nodes.Item(2)
		End If
		
		' Skipped during Form_Load, where the form cannot take focus yet.
		If Not lfLoading Then Me.TWRisco.SetFocus()
		
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
		Exit Sub
		
' When CR_TrataErros returns 5 the loop continues at the next line, so one bad row does not stop
' the load; any other answer ends the load with the tree as built so far.
TrataErro: 
		iRet = CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Exibição da Tela")
		If iRet = 5 Then
			Resume Next
		End If
		
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
	End Sub
	
	''' <summary>
	''' Runs even while lfLoading is set. The detail view depends on this, because it is what fills
	''' cbTipoAgente for groups 2 and 3. Group 2 (chemical) lists 8 agent types, group 3
	''' (biological) lists 6, and every other group shows the generic frame.
	''' </summary>
	Private Sub cbGrupoRisco_Click() Handles cbGrupoRisco.Click
		If cbGrupoRisco.ListIndex + 1 = 2 Then
			frQuimicoBiologico.Visible = True
			frGenerico.Visible = False
			frQuimicoBiologico.Enabled = True
			Me.lbTipoAgente.Caption = "Tipo de Agente Químico"
			Me.cbTipoAgente.Clear()
			' The order of these items is the position order that vtTipoQuimico in CRTBAR1_Clicado
			' translates into stored codes.
			Me.cbTipoAgente.AddItem("Poeiras")
			Me.cbTipoAgente.AddItem("Fumos")
			Me.cbTipoAgente.AddItem("Fumaças")
			Me.cbTipoAgente.AddItem("Névoa")
			Me.cbTipoAgente.AddItem("Neblina")
			Me.cbTipoAgente.AddItem("Gás")
			Me.cbTipoAgente.AddItem("Vapor")
			Me.cbTipoAgente.AddItem("Outros")
			Me.cbTipoAgente.ListIndex = 0
		ElseIf cbGrupoRisco.ListIndex + 1 = 3 Then 
			frQuimicoBiologico.Visible = True
			frGenerico.Visible = False
			frQuimicoBiologico.Enabled = True
			Me.lbTipoAgente.Caption = "Tipo de Agente Biológico"
			Me.cbTipoAgente.Clear()
			Me.cbTipoAgente.AddItem("Vírus")
			Me.cbTipoAgente.AddItem("Bactérias")
			Me.cbTipoAgente.AddItem("Protozoários")
			Me.cbTipoAgente.AddItem("Fungos")
			Me.cbTipoAgente.AddItem("Parasitas")
			Me.cbTipoAgente.AddItem("Bacilos")
			Me.cbTipoAgente.ListIndex = 0
		Else
			frQuimicoBiologico.Visible = False
			frGenerico.Visible = True
			frGenerico.BringToFront()
			frQuimicoBiologico.Enabled = False
		End If
		
		' Only group 1 keeps the noise/heat frame active; for any other group the six type boxes
		' are cleared, so a non-physical risk is never saved with one of them checked.
		If cbGrupoRisco.ListIndex + 1 = 1 Then
			frRuidoCalor.Enabled = True
		Else
			chkIdRuido.Value = VBLibrary.VBRUN.CheckBoxConstants.vbUnchecked
			chkIdCalor.Value = VBLibrary.VBRUN.CheckBoxConstants.vbUnchecked
			chkIdRadiacao.Value = VBLibrary.VBRUN.CheckBoxConstants.vbUnchecked
			chkIdUmidade.Value = VBLibrary.VBRUN.CheckBoxConstants.vbUnchecked
			chkIdVibracao.Value = VBLibrary.VBRUN.CheckBoxConstants.vbUnchecked
			chkIdPressao.Value = VBLibrary.VBRUN.CheckBoxConstants.vbUnchecked
			frRuidoCalor.Enabled = False
		End If
	End Sub
	
	Private Sub cbTipoAgente_Click() Handles cbTipoAgente.Click
		If Not lfLoading Then
			If lfModoEdicao <> 1 Then lfModoEdicao = 2
			Call sSetBotoesEdit(True)
		End If
	End Sub
	
	Private Sub cbUnidadeMedida_Click() Handles cbUnidadeMedida.Click
		If Not lfLoading Then
			If lfModoEdicao <> 1 Then lfModoEdicao = 2
			Call sSetBotoesEdit(True)
		End If
	End Sub
	
	''' <summary>
	''' chkCalor and chkFrio exclude each other: checking one clears the other, which SALVA encodes
	''' as IdCalorFrio 1 or 2.
	''' </summary>
	Private Sub chkCalor_Click() Handles chkCalor.Click
		If Not lfLoading Then
			If lfModoEdicao <> 1 Then lfModoEdicao = 2
			If chkCalor.Value = VBLibrary.VBRUN.CheckBoxConstants.vbChecked Then
				chkFrio.Value = VBLibrary.VBRUN.CheckBoxConstants.vbUnchecked
			End If
			Call sSetBotoesEdit(True)
		End If
	End Sub
	
	Private Sub chkFrio_Click() Handles chkFrio.Click
		If Not lfLoading Then
			If lfModoEdicao <> 1 Then lfModoEdicao = 2
			If chkFrio.Value = VBLibrary.VBRUN.CheckBoxConstants.vbChecked Then
				chkCalor.Value = VBLibrary.VBRUN.CheckBoxConstants.vbUnchecked
			End If
			Call sSetBotoesEdit(True)
		End If
	End Sub
	
	Private Sub chkHabilitado_Click() Handles chkHabilitado.Click
		If Not lfLoading Then
			If lfModoEdicao <> 1 Then lfModoEdicao = 2
			Call sSetBotoesEdit(True)
		End If
	End Sub
	
	''' <summary>
	''' The six type check boxes act as one choice: clicking any of them clears the other five.
	''' lfLoading is raised around the clearing so that their own Click handlers do nothing and do
	''' not clear boxes in a loop. Only the heat type enables the heat/cold pair.
	''' </summary>
	Private Sub chkIdCalor_Click() Handles chkIdCalor.Click
		If Not lfLoading Then
			If lfModoEdicao <> 1 Then lfModoEdicao = 2
			lfLoading = True
			chkIdRuido.Value = VBLibrary.VBRUN.CheckBoxConstants.vbUnchecked
			chkIdRadiacao.Value = VBLibrary.VBRUN.CheckBoxConstants.vbUnchecked
			chkIdUmidade.Value = VBLibrary.VBRUN.CheckBoxConstants.vbUnchecked
			chkIdVibracao.Value = VBLibrary.VBRUN.CheckBoxConstants.vbUnchecked
			chkIdPressao.Value = VBLibrary.VBRUN.CheckBoxConstants.vbUnchecked
			chkCalor.Enabled = True
			chkFrio.Enabled = True
			lfLoading = False
			Call sSetBotoesEdit(True)
		End If
	End Sub
	
	''' <summary>
	''' Same exclusive choice as chkIdCalor_Click, but for a non-heat type the heat/cold pair is
	''' cleared and disabled.
	''' </summary>
	Private Sub chkIdPressao_Click() Handles chkIdPressao.Click
		If Not lfLoading Then
			If lfModoEdicao <> 1 Then lfModoEdicao = 2
			lfLoading = True
			chkIdRuido.Value = VBLibrary.VBRUN.CheckBoxConstants.vbUnchecked
			chkIdCalor.Value = VBLibrary.VBRUN.CheckBoxConstants.vbUnchecked
			chkIdRadiacao.Value = VBLibrary.VBRUN.CheckBoxConstants.vbUnchecked
			chkIdUmidade.Value = VBLibrary.VBRUN.CheckBoxConstants.vbUnchecked
			chkIdVibracao.Value = VBLibrary.VBRUN.CheckBoxConstants.vbUnchecked
			chkCalor.Value = VBLibrary.VBRUN.CheckBoxConstants.vbUnchecked
			chkCalor.Enabled = False
			chkFrio.Value = VBLibrary.VBRUN.CheckBoxConstants.vbUnchecked
			chkFrio.Enabled = False
			lfLoading = False
			Call sSetBotoesEdit(True)
		End If
	End Sub
	
	Private Sub chkIdRadiacao_Click() Handles chkIdRadiacao.Click
		If Not lfLoading Then
			If lfModoEdicao <> 1 Then lfModoEdicao = 2
			lfLoading = True
			chkIdRuido.Value = VBLibrary.VBRUN.CheckBoxConstants.vbUnchecked
			chkIdCalor.Value = VBLibrary.VBRUN.CheckBoxConstants.vbUnchecked
			chkIdUmidade.Value = VBLibrary.VBRUN.CheckBoxConstants.vbUnchecked
			chkIdVibracao.Value = VBLibrary.VBRUN.CheckBoxConstants.vbUnchecked
			chkIdPressao.Value = VBLibrary.VBRUN.CheckBoxConstants.vbUnchecked
			chkCalor.Value = VBLibrary.VBRUN.CheckBoxConstants.vbUnchecked
			chkCalor.Enabled = False
			chkFrio.Value = VBLibrary.VBRUN.CheckBoxConstants.vbUnchecked
			chkFrio.Enabled = False
			lfLoading = False
			Call sSetBotoesEdit(True)
		End If
	End Sub
	
	Private Sub chkIdRuido_Click() Handles chkIdRuido.Click
		If Not lfLoading Then
			If lfModoEdicao <> 1 Then lfModoEdicao = 2
			lfLoading = True
			chkIdCalor.Value = VBLibrary.VBRUN.CheckBoxConstants.vbUnchecked
			chkIdRadiacao.Value = VBLibrary.VBRUN.CheckBoxConstants.vbUnchecked
			chkIdUmidade.Value = VBLibrary.VBRUN.CheckBoxConstants.vbUnchecked
			chkIdVibracao.Value = VBLibrary.VBRUN.CheckBoxConstants.vbUnchecked
			chkIdPressao.Value = VBLibrary.VBRUN.CheckBoxConstants.vbUnchecked
			chkCalor.Value = VBLibrary.VBRUN.CheckBoxConstants.vbUnchecked
			chkCalor.Enabled = False
			chkFrio.Value = VBLibrary.VBRUN.CheckBoxConstants.vbUnchecked
			chkFrio.Enabled = False
			lfLoading = False
			Call sSetBotoesEdit(True)
		End If
	End Sub
	
	''' <summary>
	''' True puts the toolbar into editing state (buttons 6 and 7 to state 1, button 3 to state 2);
	''' False reverses all three states.
	''' </summary>
	Private Sub sSetBotoesEdit(ByVal pModo As Boolean)
		If pModo Then
			Call Me.CRTBAR1.CR_SetBotao(6, 1)
			Call Me.CRTBAR1.CR_SetBotao(7, 1)
			Call Me.CRTBAR1.CR_SetBotao(3, 2)
		Else
			Call Me.CRTBAR1.CR_SetBotao(6, 2)
			Call Me.CRTBAR1.CR_SetBotao(7, 2)
			Call Me.CRTBAR1.CR_SetBotao(3, 1)
		End If
	End Sub
	
	''' <summary>
	''' Empties every detail field and disables frRisco under lfLoading, then clears lfLoading
	''' without checking its earlier value, so it also ends any loading section of its caller.
	''' cbGrupoRisco and cbTipoAgente are not reset here.
	''' </summary>
	Private Sub sLimpaTela()
		lfLoading = True
		Me.txCodRisco.Text = ""
		Me.txDenominacao.Text = ""
		Me.txGrandeza.Text = ""
		Me.txObserv.Text = ""
		Me.chkIdRuido.Value = VBLibrary.VBRUN.CheckBoxConstants.vbUnchecked
		Me.chkIdCalor.Value = VBLibrary.VBRUN.CheckBoxConstants.vbUnchecked
		Me.chkIdRadiacao.Value = VBLibrary.VBRUN.CheckBoxConstants.vbUnchecked
		Me.chkIdUmidade.Value = VBLibrary.VBRUN.CheckBoxConstants.vbUnchecked
		Me.chkIdVibracao.Value = VBLibrary.VBRUN.CheckBoxConstants.vbUnchecked
		Me.chkIdPressao.Value = VBLibrary.VBRUN.CheckBoxConstants.vbUnchecked
		Me.chkCalor.Value = VBLibrary.VBRUN.CheckBoxConstants.vbUnchecked
		Me.chkCalor.Enabled = False
		Me.chkFrio.Value = VBLibrary.VBRUN.CheckBoxConstants.vbUnchecked
		Me.chkFrio.Enabled = False
		Me.opCritAval(0).Value = False
		Me.opCritAval(1).Value = False
		Me.cbUnidadeMedida.ListIndex = -1
		Me.txCodAgente.Text = ""
		Me.lblDenomAgente.Caption = ""
		Me.frRisco.Enabled = False
		Me.chkHabilitado.Value = VBLibrary.VBRUN.CheckBoxConstants.vbUnchecked
		Call CRTBAR1.CR_SetBotao(5, 2)
		lfLoading = False
	End Sub
	
	Private Sub chkIdUmidade_Click() Handles chkIdUmidade.Click
		If Not lfLoading Then
			If lfModoEdicao <> 1 Then lfModoEdicao = 2
			lfLoading = True
			chkIdRuido.Value = VBLibrary.VBRUN.CheckBoxConstants.vbUnchecked
			chkIdCalor.Value = VBLibrary.VBRUN.CheckBoxConstants.vbUnchecked
			chkIdRadiacao.Value = VBLibrary.VBRUN.CheckBoxConstants.vbUnchecked
			chkIdVibracao.Value = VBLibrary.VBRUN.CheckBoxConstants.vbUnchecked
			chkIdPressao.Value = VBLibrary.VBRUN.CheckBoxConstants.vbUnchecked
			chkCalor.Value = VBLibrary.VBRUN.CheckBoxConstants.vbUnchecked
			chkCalor.Enabled = False
			chkFrio.Value = VBLibrary.VBRUN.CheckBoxConstants.vbUnchecked
			chkFrio.Enabled = False
			lfLoading = False
			Call sSetBotoesEdit(True)
		End If
	End Sub
	
	Private Sub chkIdVibracao_Click() Handles chkIdVibracao.Click
		If Not lfLoading Then
			If lfModoEdicao <> 1 Then lfModoEdicao = 2
			lfLoading = True
			chkIdRuido.Value = VBLibrary.VBRUN.CheckBoxConstants.vbUnchecked
			chkIdCalor.Value = VBLibrary.VBRUN.CheckBoxConstants.vbUnchecked
			chkIdRadiacao.Value = VBLibrary.VBRUN.CheckBoxConstants.vbUnchecked
			chkIdUmidade.Value = VBLibrary.VBRUN.CheckBoxConstants.vbUnchecked
			chkIdPressao.Value = VBLibrary.VBRUN.CheckBoxConstants.vbUnchecked
			chkCalor.Value = VBLibrary.VBRUN.CheckBoxConstants.vbUnchecked
			chkCalor.Enabled = False
			chkFrio.Value = VBLibrary.VBRUN.CheckBoxConstants.vbUnchecked
			chkFrio.Enabled = False
			lfLoading = False
			Call sSetBotoesEdit(True)
		End If
	End Sub
	
	''' <summary>
	''' Opens the pick list of special-retirement agents filtered by the chosen group number as
	''' text; for example group 2 gives "FTRSMATR WHERE cadCodRais = '2'", and with no group
	''' selected ListIndex -1 gives '0'. The choice comes back through PL1_Change with the same
	''' index.
	''' </summary>
	Private Sub cmdPLst_Click(ByRef Index As Short)
		
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
		PL1.DBClasse = CR77LibLogin.HSIS.BDClasse
		PL1.DBConexao = CR77LibLogin.HSIS.BDConexao
		PL1.Indice = Index
		Select Case Index
			Case 1
				' Agente aposentadoria especial
				PL1.Tipo = CRPLst80.crEnumTipoPickList.crTipoPickListCodigogeral
				PL1.Titulo = "Agentes Nocivos e Atividades - Aposentadoria Especial"
				PL1.Campo1 = "cadCodDetAssunto"
				PL1.Campo2 = "cadDenominacao"
				PL1.Sql = "FTRSMATR WHERE cadCodRais = '" & CStr(cbGrupoRisco.ListIndex + 1) & "'"
				PL1.SqlOrdCod = "ORDER BY cadCodDetAssunto ASC"
				PL1.SqlOrdAlfa = "ORDER BY cadDenominacao ASC"
		End Select
		Call PL1.Ativa()
	End Sub
	
	''' <summary>
	''' Toolbar of the screen, joined in New. INCLUI opens an empty risk (in the group picked in the
	''' tree), SALVA writes it (mode 1 inserts, 2 updates), EXCLUI deletes the risk shown, CANCELA
	''' drops the edits and IMPRIME prints the catalogue through Report1.
	''' </summary>
	Private Sub CRTBAR1_Clicado(ByVal Button As VBLibrary.VB6Button)
		
		' iGrp is the group code, i.e. the cbGrupoRisco position plus 1.
		Dim iGrp As Short
		' Chemical agent type code at each position of cbTipoAgente, as sMostraTela reads it back.
		Dim vtTipoQuimico() As Short = {1, 2, 7, 3, 4, 5, 6, 8}
		
		On Error GoTo TrataErro
		
		Select Case Button.Key
			Case "SAI"
				VBLibrary.VB6Methods.Unload6(Me)
				Exit Sub
				
			Case "INCLUI"
				If Not CR77Lib.CR_f76ChecaUsrPriv(O_SAU.O_Priv.CadRisco, CRSegMgr80.crEnumPrivilegios.crPrvIncluir, 0) Then Exit Sub
				Call sLimpaTela()
				Me.frRisco.Enabled = True
				Me.cbGrupoRisco.Enabled = True
				Me.txCodRisco.Enabled = True
				' Preselects the group last picked in the tree, so a new risk starts in that
				' group; with 0 the combo is left as it was.
				If Me.iCodGrpRisco > 0 Then Me.cbGrupoRisco.ListIndex = Me.iCodGrpRisco - 1
				Me.lfModoEdicao = 1
				Call sSetBotoesEdit(True)
				Me.cbGrupoRisco.SetFocus()
				
			Case "SALVA"
				' Each of the three checks below stops at the first empty field and puts focus on
				' it.
				If Not CR77Lib.CR_f76ChecaUsrPriv(O_SAU.O_Priv.CadRisco, CRSegMgr80.crEnumPrivilegios.crPrvIncluir, 0) Then Exit Sub
				If Me.lfModoEdicao = 0 Then Exit Sub
				If Me.cbGrupoRisco.ListIndex < 0 Then
					Call CR77Lib.oErr.CR_Msg(24, 16, "Crítica")
					Me.cbGrupoRisco.SetFocus()
					Exit Sub
				End If
				If Val(Me.txCodRisco.Text) <= 0 Then
					Call CR77Lib.oErr.CR_Msg(24, 16, "Crítica")
					Me.txCodRisco.SetFocus()
					Exit Sub
				End If
				If Trim(Me.txDenominacao.Text) = "" Then
					Call CR77Lib.oErr.CR_Msg(24, 16, "Crítica")
					Me.txDenominacao.SetFocus()
					Exit Sub
				End If
				
				Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
				' Every field of oSauRsc is assigned from the screen before BuscaChave and Salva,
				' because the object still holds whatever row it read last.
				iGrp = Me.cbGrupoRisco.ListIndex + 1
				With Me.oSauRsc
					.CodEmpresa = CR77Lib.P_EmpExMed
					.CodGrupoRisco = iGrp
					.CodRisco = CShort(Val(Me.txCodRisco.Text))
					.Denominacao = Me.txDenominacao.Text
					.CodAgenteInsPerPen = Me.txGrandeza.Text
					.Descricao = Me.txObserv.Text
					.codAgente = Me.txCodAgente.Text
					If Me.lfModoEdicao = 1 Then .CodAgenteAposEsp = ""
					' Biological positions are code - 1.
					If iGrp = 2 And Me.cbTipoAgente.ListIndex >= 0 Then
						' Chemical position 2 ("Fumaças") is stored as code 7, and positions 3 to
						' 6 keep their own numbers; e.g. position 2 -> 7, position 7 ("Outros") ->
						' 8.
						.TipoAgente = vtTipoQuimico(Me.cbTipoAgente.ListIndex)
					ElseIf iGrp = 3 And Me.cbTipoAgente.ListIndex >= 0 Then
						.TipoAgente = Me.cbTipoAgente.ListIndex + 1
					Else
						.TipoAgente = 0
					End If
					.IdRuido = Me.chkIdRuido.Value
					.IdCalor = Me.chkIdCalor.Value
					.IdRadiacao = Me.chkIdRadiacao.Value
					.IdUmidade = Me.chkIdUmidade.Value
					.IdVibracao = Me.chkIdVibracao.Value
					.IdPressao = Me.chkIdPressao.Value
					' chkCalor is tested first, so if both were checked the value would be 1.
					If Me.chkCalor.Value = VBLibrary.VBRUN.CheckBoxConstants.vbChecked Then
						.IdCalorFrio = 1
					ElseIf Me.chkFrio.Value = VBLibrary.VBRUN.CheckBoxConstants.vbChecked Then
						.IdCalorFrio = 2
					Else
						.IdCalorFrio = 0
					End If
					.Habilitado = Me.chkHabilitado.Value
					' Option 0 gives 1, option 1 gives 2, and no option selected gives 0.
					.TpAval = If(Me.opCritAval(0).Value, 1, If(Me.opCritAval(1).Value, 2, 0))
					' A unit goes only with the quantitative criterion; unit code n is list index n - 1.
					.UnMed = If(.TpAval = 1 And Me.cbUnidadeMedida.ListIndex >= 0, Me.cbUnidadeMedida.ListIndex + 1, 0)
					.BuscaChave()
					.Salva(Me.lfModoEdicao)
					' Retorno above 2 is shown as a message; 1 or 2 neither shows a message nor
					' leaves edit mode.
					If .Retorno > 2 Then
						Call CR77Lib.oErr.CR_Msg(.Retorno, 16, "Salva")
					ElseIf .Retorno = 0 Then
						Call CR77Lib.oAudit.CR_Registra("Cadastro de Riscos/" & If(Me.lfModoEdicao = 1, "Inclui", "Edita") & "/Grupo/Risco: " & .CodGrupoRisco & "/" & .CodRisco)
						' The key is copied before sCarregaRiscos, which moves oSauRsc across
						' every row; sMostraTela then reads the saved record again by this key.
						Me.iCodGrpRisco = .CodGrupoRisco
						Me.iCodRisco = .CodRisco
						Me.lfModoEdicao = 0
						Call sSetBotoesEdit(False)
						Call sCarregaRiscos()
						Call sMostraTela()
					End If
				End With
				
			Case "EXCLUI"
				If Not CR77Lib.CR_f76ChecaUsrPriv(O_SAU.O_Priv.CadRisco, CRSegMgr80.crEnumPrivilegios.crPrvExcluir, 0) Then Exit Sub
				If CR77Lib.oErr.CR_Msg(12, 292, "Confirmação") <> MsgBoxResult.Yes Then Exit Sub
				
				Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
				With Me.oSauRsc
					.CodEmpresa = CR77Lib.P_EmpExMed
					' Deletes the risk last selected or saved, whatever the fields now show.
					.CodGrupoRisco = Me.iCodGrpRisco
					.CodRisco = Me.iCodRisco
					.Exclui()
					If .Retorno = 0 Then
						Call CR77Lib.oAudit.CR_Registra("Cadastro de Riscos/Exclui/Grupo/Risco: " & Me.iCodGrpRisco & "/" & Me.iCodRisco)
						' The group is kept so that a following INCLUI still preselects it.
						Me.iCodRisco = 0
						Me.lfModoEdicao = 0
						Call sCarregaRiscos()
						Call sLimpaTela()
						Call sSetBotoesEdit(False)
					End If
				End With
				
			Case "CANCELA"
				' An edited risk is read again; a new one is cleared.
				If Me.lfModoEdicao <> 1 Then
					Call sMostraTela()
				Else
					Call sLimpaTela()
				End If
				Call sSetBotoesEdit(False)
				Me.lfModoEdicao = 0
				
			' Prints the catalogue report for the company in P_EmpExMed.
			Case "IMPRIME"
				If Not CR77Lib.CR_f76ChecaUsrPriv(O_SAU.O_Priv.CadRisco, CRSegMgr80.crEnumPrivilegios.crPrvExecutar, 0) Then Exit Sub
				Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
				Call Report1.LogOnServer(CR77Lib.CR_oRegConexao.FonteDados, CR77Lib.CR_oRegConexao.UserID, CR77Lib.CR_oRegConexao.UserPWD)
				Report1.SelectionFormula = "{SAU_CAD_RISCO.srsCodEmpresa} = '" & CR77Lib.P_EmpExMed & "'"
				' From pack 24 on the catalogue keeps disabled risks, which are left out here as in
				' the pick lists.
				If Me.iNrSP >= 24 Then
					Report1.SelectionFormula = Report1.SelectionFormula & " AND (IsNull({SAU_CAD_RISCO.srsHabilitado}) or {SAU_CAD_RISCO.srsHabilitado}=0)"
				End If
				' Single quotes in the company name are doubled so the formula string stays valid;
				' A'B becomes 'A''B'.
				Call Report1.SetFormula("NomEmpr= '" & Replace(CR77LibLogin.HSIS.NomeEmpresa, "'", "''") & "'", 0)
				Report1.ReportFileName = CR77Lib.CR_f76MontaNomeExterno("rocdri", False, 0)
				' Action(1) returns False on failure, and the report's own error code and message
				' are shown.
				If Not Report1.Action(1) Then
					Call CR77Lib.oErr.CR_ExibeErros(Report1.CodErro, Report1.MsgErro, 16, "Impressão", 0)
				End If
				
		End Select
		
' Every case that does not exit early ends here, so the hourglass set by SALVA, EXCLUI or IMPRIME
' is always reset.
Sai:
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
		Exit Sub
' Any runtime error in a toolbar action is shown, and then control resumes at Sai.
TrataErro:
		Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
		Resume Sai
	End Sub
	
	''' <summary>
	''' Order matters: the connection is given to oSauRsc before sCarregaRiscos uses it, and
	''' lfLoading stays True until the end, so filling the combos does not start edit mode and the
	''' tree load does not take focus.
	''' </summary>
	Private Sub Form_Load() Handles MyBase.Load
		Call CR77Lib.setaHelpContextID(Me)
		
		Me.Icon = CR77LibView.FMDI.Icon
		
		' Posiciona tela
		Me.Top = 45
		Me.Left = 45
		' CRTBAR na pr'opria tela
		Call CRTBAR1.CR_MostraTitulo(CR77LibLogin.HSIS.MostraTituloTBar)
		Call CRTBAR1.CR_SetBarra("1222201")
		Me.lblDenomAgente.Caption = ""
		With Me.oSauRsc
			.BD = CR77LibLogin.HSIS.BDConexao
			.TipoBanco = CR77LibLogin.HSIS.BDClasse
		End With
		Me.lfLoading = True
		Me.lfModoEdicao = 0
		Me.iNrSP = CR77Lib.oModObj.fGetNroPackAtual
		
		Me.chkHabilitado.Visible = True
		
		Me.cbGrupoRisco.AddItem("1 - Riscos Físicos")
		Me.cbGrupoRisco.AddItem("2 - Riscos Químicos")
		Me.cbGrupoRisco.AddItem("3 - Riscos Biológicos")
		Me.cbGrupoRisco.AddItem("4 - Riscos Ergonômicos")
		Me.cbGrupoRisco.AddItem("5 - Riscos Mecânicos/Acidentes")
		Me.cbGrupoRisco.AddItem("6 - Riscos Perigosos")
		Me.cbGrupoRisco.AddItem("7 - Associação de Fatores de Risco")
		Me.cbGrupoRisco.AddItem("8 - Outros Fatores de Risco")
		Me.cbGrupoRisco.AddItem("9 - Ausência de Fatores de Risco")
		Me.cbGrupoRisco.ListIndex = 0
		
		Me.cbUnidadeMedida.Clear()
		
		' Unit code n is always at position n - 1 with ItemData n; SALVA and sMostraTela both rely
		' on this fixed order, so new units must be appended, never inserted.
		cbUnidadeMedida.AddItem("01 - Dose diária de ruído")
		cbUnidadeMedida.ItemData(cbUnidadeMedida.NewIndex) = 1
		cbUnidadeMedida.AddItem("02 - Decibel linear (dB (linear))")
		cbUnidadeMedida.ItemData(cbUnidadeMedida.NewIndex) = 2
		cbUnidadeMedida.AddItem("03 - Decibel (C) (dB(C))")
		cbUnidadeMedida.ItemData(cbUnidadeMedida.NewIndex) = 3
		cbUnidadeMedida.AddItem("04 - Decibel (A) (dB(A))")
		cbUnidadeMedida.ItemData(cbUnidadeMedida.NewIndex) = 4
		cbUnidadeMedida.AddItem("05 - Desabilitado")
		cbUnidadeMedida.ItemData(cbUnidadeMedida.NewIndex) = 5
		cbUnidadeMedida.AddItem("06 - Desabilitado")
		cbUnidadeMedida.ItemData(cbUnidadeMedida.NewIndex) = 6
		cbUnidadeMedida.AddItem("07 - Desabilitado")
		cbUnidadeMedida.ItemData(cbUnidadeMedida.NewIndex) = 7
		cbUnidadeMedida.AddItem("08 - Desabilitado")
		cbUnidadeMedida.ItemData(cbUnidadeMedida.NewIndex) = 8
		cbUnidadeMedida.AddItem("09 - Metro por segundo ao quadrado (m/s2)")
		cbUnidadeMedida.ItemData(cbUnidadeMedida.NewIndex) = 9
		cbUnidadeMedida.AddItem("10 - Metro por segundo elevado a 1,75 (m/s1,75)")
		cbUnidadeMedida.ItemData(cbUnidadeMedida.NewIndex) = 10
		cbUnidadeMedida.AddItem("11 - Parte de vapor ou gás por milhão de partes de ar contaminado (ppm)")
		cbUnidadeMedida.ItemData(cbUnidadeMedida.NewIndex) = 11
		cbUnidadeMedida.AddItem("12 - Miligrama por metro cúbico de ar (mg/m3)")
		cbUnidadeMedida.ItemData(cbUnidadeMedida.NewIndex) = 12
		cbUnidadeMedida.AddItem("13 - Fibra por centímetro cúbico (f/cm3)")
		cbUnidadeMedida.ItemData(cbUnidadeMedida.NewIndex) = 13
		cbUnidadeMedida.AddItem("14 - Grau Celsius (ºC)")
		cbUnidadeMedida.ItemData(cbUnidadeMedida.NewIndex) = 14
		cbUnidadeMedida.AddItem("15 - Metro por segundo (m/s)")
		cbUnidadeMedida.ItemData(cbUnidadeMedida.NewIndex) = 15
		cbUnidadeMedida.AddItem("16 - Porcentual")
		cbUnidadeMedida.ItemData(cbUnidadeMedida.NewIndex) = 16
		cbUnidadeMedida.AddItem("17 - Lux (lx)")
		cbUnidadeMedida.ItemData(cbUnidadeMedida.NewIndex) = 17
		cbUnidadeMedida.AddItem("18 - Unidade formadora de colônias por metro cúbico (ufc/m3)")
		cbUnidadeMedida.ItemData(cbUnidadeMedida.NewIndex) = 18
		cbUnidadeMedida.AddItem("19 - Dose diaria")
		cbUnidadeMedida.ItemData(cbUnidadeMedida.NewIndex) = 19
		cbUnidadeMedida.AddItem("20 - Dose mensal")
		cbUnidadeMedida.ItemData(cbUnidadeMedida.NewIndex) = 20
		cbUnidadeMedida.AddItem("21 - Dose trimestral")
		cbUnidadeMedida.ItemData(cbUnidadeMedida.NewIndex) = 21
		cbUnidadeMedida.AddItem("22 - Dose anual")
		cbUnidadeMedida.ItemData(cbUnidadeMedida.NewIndex) = 22
		cbUnidadeMedida.AddItem("23 - Desabilitado")
		cbUnidadeMedida.ItemData(cbUnidadeMedida.NewIndex) = 23
		cbUnidadeMedida.AddItem("24 - Desabilitado")
		cbUnidadeMedida.ItemData(cbUnidadeMedida.NewIndex) = 24
		cbUnidadeMedida.AddItem("25 - Desabilitado")
		cbUnidadeMedida.ItemData(cbUnidadeMedida.NewIndex) = 25
		cbUnidadeMedida.AddItem("26 - Watt por metro quadrado (W/m2)")
		cbUnidadeMedida.ItemData(cbUnidadeMedida.NewIndex) = 26
		cbUnidadeMedida.AddItem("27 - Ampere por metro (A/m)")
		cbUnidadeMedida.ItemData(cbUnidadeMedida.NewIndex) = 27
		cbUnidadeMedida.AddItem("28 - Militesla(mT)")
		cbUnidadeMedida.ItemData(cbUnidadeMedida.NewIndex) = 28
		cbUnidadeMedida.AddItem("29 -  Microtesla (ƒÊT)")
		cbUnidadeMedida.ItemData(cbUnidadeMedida.NewIndex) = 29
		cbUnidadeMedida.AddItem("30 - Miliampere (mA)")
		cbUnidadeMedida.ItemData(cbUnidadeMedida.NewIndex) = 30
		cbUnidadeMedida.AddItem("31 - Quilovolts por metro (kV/m)")
		cbUnidadeMedida.ItemData(cbUnidadeMedida.NewIndex) = 31
		cbUnidadeMedida.AddItem("32 - Volts por metro (V/m)")
		cbUnidadeMedida.ItemData(cbUnidadeMedida.NewIndex) = 32
		cbUnidadeMedida.AddItem("33 - Desabilitado")
		cbUnidadeMedida.ItemData(cbUnidadeMedida.NewIndex) = 33
		cbUnidadeMedida.AddItem("34 - Desabilitado")
		cbUnidadeMedida.ItemData(cbUnidadeMedida.NewIndex) = 34
		cbUnidadeMedida.AddItem("35 - Joule por metro quadrado (J/m2)")
		cbUnidadeMedida.ItemData(cbUnidadeMedida.NewIndex) = 35
		cbUnidadeMedida.AddItem("36 - Milijoule por centímetro quadrado (mJ/cm2)")
		cbUnidadeMedida.ItemData(cbUnidadeMedida.NewIndex) = 36
		cbUnidadeMedida.AddItem("37 - Milisievert (mSv)")
		cbUnidadeMedida.ItemData(cbUnidadeMedida.NewIndex) = 37
		cbUnidadeMedida.AddItem("38 - Desabilitado")
		cbUnidadeMedida.ItemData(cbUnidadeMedida.NewIndex) = 38
		cbUnidadeMedida.AddItem("39 - Milhão de partículas por decímetro cúbico (mppdc)")
		cbUnidadeMedida.ItemData(cbUnidadeMedida.NewIndex) = 39
		cbUnidadeMedida.AddItem("40 - Desabilitado")
		cbUnidadeMedida.ItemData(cbUnidadeMedida.NewIndex) = 40
		cbUnidadeMedida.AddItem("41 - Desabilitado")
		cbUnidadeMedida.ItemData(cbUnidadeMedida.NewIndex) = 41
		cbUnidadeMedida.AddItem("42 - Desabilitado")
		cbUnidadeMedida.ItemData(cbUnidadeMedida.NewIndex) = 42
		cbUnidadeMedida.AddItem("43 - Umidade relativa do ar (UR (%))")
		cbUnidadeMedida.ItemData(cbUnidadeMedida.NewIndex) = 43
		cbUnidadeMedida.AddItem("44 - Desabilitado")
		cbUnidadeMedida.ItemData(cbUnidadeMedida.NewIndex) = 44
		cbUnidadeMedida.AddItem("45 - Desabilitado")
		cbUnidadeMedida.ItemData(cbUnidadeMedida.NewIndex) = 45
		cbUnidadeMedida.AddItem("46 - Desabilitado")
		cbUnidadeMedida.ItemData(cbUnidadeMedida.NewIndex) = 46
		cbUnidadeMedida.AddItem("47 - Desabilitado")
		cbUnidadeMedida.ItemData(cbUnidadeMedida.NewIndex) = 47
		
		Me.cbGrupoRisco.ListIndex = -1
		
		Call sCarregaRiscos()
		
		Report1 = New CRRelMgr80.CRGerenciadorRelatorios
		Call CR77LibRelats.CR_s77SetRPreviewDim(Report1, Me.Caption)
		Me.lfLoading = False
	End Sub
	
	''' <summary>
	''' Reads the single record keyed by iCodGrpRisco and iCodRisco (TotalSet = False) and fills the
	''' form under lfLoading. If the record is missing, the form is cleared instead. On Error Resume
	''' Next means a failing field assignment is skipped and the rest still loads.
	''' </summary>
	Private Sub sMostraTela()
		On Error Resume Next
		
		With Me.oSauRsc
			.CodEmpresa = CR77Lib.P_EmpExMed
			.CodGrupoRisco = Me.iCodGrpRisco
			.CodRisco = Me.iCodRisco
			.TotalSet = False
			.MontaSet()
			If .Retorno = 0 Then
				Me.lfLoading = True
				Me.frRisco.Enabled = True
				' The group is set before the agent type because cbGrupoRisco_Click fills
				' cbTipoAgente's items.
				Me.cbGrupoRisco.ListIndex = .CodGrupoRisco - 1
				Me.txCodRisco.Text = CStr(.CodRisco)
				Me.txDenominacao.Text = .Denominacao
				Me.txGrandeza.Text = .CodAgenteInsPerPen
				If .CodGrupoRisco = 2 Then
					' Reverses vtTipoQuimico: codes 1 and 2 -> positions 0 and 1, codes 3 to 6 ->
					' positions 3 to 6, 7 -> 2, 8 -> 7. Biological codes are stored as position +
					' 1.
					If .TipoAgente = 1 Or .TipoAgente = 2 Then
						cbTipoAgente.ListIndex = .TipoAgente - 1
					ElseIf .TipoAgente = 3 Or .TipoAgente = 4 Or .TipoAgente = 5 Or .TipoAgente = 6 Then
						cbTipoAgente.ListIndex = .TipoAgente
					ElseIf .TipoAgente = 7 Then
						cbTipoAgente.ListIndex = 2
					ElseIf .TipoAgente = 8 Then
						cbTipoAgente.ListIndex = .TipoAgente - 1
					End If
				ElseIf .CodGrupoRisco = 3 Then
					cbTipoAgente.ListIndex = .TipoAgente - 1
				End If
				chkCalor.Value = VBLibrary.VBRUN.CheckBoxConstants.vbUnchecked
				chkCalor.Enabled = False
				chkFrio.Value = VBLibrary.VBRUN.CheckBoxConstants.vbUnchecked
				chkFrio.Enabled = False
				Me.txObserv.Text = .Descricao
				Me.chkIdRuido.Value = .IdRuido
				Me.chkIdCalor.Value = .IdCalor
				Me.chkCalor.Value = VBLibrary.VBRUN.CheckBoxConstants.vbUnchecked
				Me.chkFrio.Value = VBLibrary.VBRUN.CheckBoxConstants.vbUnchecked
				Me.chkCalor.Enabled = False
				Me.chkFrio.Enabled = False
				' The heat/cold pair is enabled only for heat risks, and only then is IdCalorFrio
				' shown.
				If .IdCalor = 1 Then
					Me.chkCalor.Enabled = True
					Me.chkFrio.Enabled = True
					If .IdCalorFrio = 1 Then
						Me.chkCalor.Value = VBLibrary.VBRUN.CheckBoxConstants.vbChecked
						Me.chkFrio.Value = VBLibrary.VBRUN.CheckBoxConstants.vbUnchecked
					ElseIf .IdCalorFrio = 2 Then
						Me.chkFrio.Value = VBLibrary.VBRUN.CheckBoxConstants.vbChecked
						Me.chkCalor.Value = VBLibrary.VBRUN.CheckBoxConstants.vbUnchecked
					End If
				End If
				Me.chkIdRadiacao.Value = .IdRadiacao
				Me.chkIdUmidade.Value = .IdUmidade
				Me.chkIdVibracao.Value = .IdVibracao
				Me.chkIdPressao.Value = .IdPressao
				Me.txCodAgente.Text = .codAgente
				' The agent's description is looked up again from FTRSMATR rather than stored in
				' the risk record.
				Me.lblDenomAgente.Caption = CR77Lib.oModObj.CR_fGetDescrCarac("FTRSMATR", Me.txCodAgente.Text)
				Me.chkHabilitado.Value = .Habilitado
				If .TpAval = 1 Then
					Me.opCritAval(0).Value = True
				ElseIf .TpAval = 2 Then
					Me.opCritAval(1).Value = True
				Else
					Me.opCritAval(0).Value = False
					Me.opCritAval(1).Value = False
				End If
				If .TpAval = 1 Then
					cbUnidadeMedida.Enabled = True
					' Unit code n selects position n - 1 (e.g. 14 selects 13). Codes outside 1 to
					' 47 leave the current selection.
					Select Case .UnMed
						Case 1
							cbUnidadeMedida.ListIndex = 0
						Case 2
							cbUnidadeMedida.ListIndex = 1
						Case 3
							cbUnidadeMedida.ListIndex = 2
						Case 4
							cbUnidadeMedida.ListIndex = 3
						Case 5
							cbUnidadeMedida.ListIndex = 4
						Case 6
							cbUnidadeMedida.ListIndex = 5
						Case 7
							cbUnidadeMedida.ListIndex = 6
						Case 8
							cbUnidadeMedida.ListIndex = 7
						Case 9
							cbUnidadeMedida.ListIndex = 8
						Case 10
							cbUnidadeMedida.ListIndex = 9
						Case 11
							cbUnidadeMedida.ListIndex = 10
						Case 12
							cbUnidadeMedida.ListIndex = 11
						Case 13
							cbUnidadeMedida.ListIndex = 12
						Case 14
							cbUnidadeMedida.ListIndex = 13
						Case 15
							cbUnidadeMedida.ListIndex = 14
						Case 16
							cbUnidadeMedida.ListIndex = 15
						Case 17
							cbUnidadeMedida.ListIndex = 16
						Case 18
							cbUnidadeMedida.ListIndex = 17
						Case 19
							cbUnidadeMedida.ListIndex = 18
						Case 20
							cbUnidadeMedida.ListIndex = 19
						Case 21
							cbUnidadeMedida.ListIndex = 20
						Case 22
							cbUnidadeMedida.ListIndex = 21
						Case 23
							cbUnidadeMedida.ListIndex = 22
						Case 24
							cbUnidadeMedida.ListIndex = 23
						Case 25
							cbUnidadeMedida.ListIndex = 24
						Case 26
							cbUnidadeMedida.ListIndex = 25
						Case 27
							cbUnidadeMedida.ListIndex = 26
						Case 28
							cbUnidadeMedida.ListIndex = 27
						Case 29
							cbUnidadeMedida.ListIndex = 28
						Case 30
							cbUnidadeMedida.ListIndex = 29
						Case 31
							cbUnidadeMedida.ListIndex = 30
						Case 32
							cbUnidadeMedida.ListIndex = 31
						Case 33
							cbUnidadeMedida.ListIndex = 32
						Case 34
							cbUnidadeMedida.ListIndex = 33
						Case 35
							cbUnidadeMedida.ListIndex = 34
						Case 36
							cbUnidadeMedida.ListIndex = 35
						Case 37
							cbUnidadeMedida.ListIndex = 36
						Case 38
							cbUnidadeMedida.ListIndex = 37
						Case 39
							cbUnidadeMedida.ListIndex = 38
						Case 40
							cbUnidadeMedida.ListIndex = 39
						Case 41
							cbUnidadeMedida.ListIndex = 40
						Case 42
							cbUnidadeMedida.ListIndex = 41
						Case 43
							cbUnidadeMedida.ListIndex = 42
						Case 44
							cbUnidadeMedida.ListIndex = 43
						Case 45
							cbUnidadeMedida.ListIndex = 44
						Case 46
							cbUnidadeMedida.ListIndex = 45
						Case 47
							cbUnidadeMedida.ListIndex = 46
					End Select
				Else
					cbUnidadeMedida.ListIndex = -1
					cbUnidadeMedida.Enabled = False
				End If
				' Group and code form the key of a stored risk, so they are locked after a record
				' is shown; only INCLUI unlocks them.
				Me.cbGrupoRisco.Enabled = False
				Me.txCodRisco.Enabled = False
				Call Me.CRTBAR1.CR_SetBotao(5, 1)
				Me.lfLoading = False
			Else
				Call sLimpaTela()
			End If
		End With
	End Sub
	
	Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
		' Erros
		On Error Resume Next
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
	End Sub
	
	''' <summary>
	''' Option 0 (quantitative) is the only one that allows a unit; option 1 clears it. The enabling
	''' runs even while loading; only the switch to edit mode is suppressed.
	''' </summary>
	Private Sub opCritAval_Click(ByRef Index As Short)
		If Index = 0 Then
			Me.cbUnidadeMedida.Enabled = True
		Else
			Me.cbUnidadeMedida.ListIndex = -1
			Me.cbUnidadeMedida.Enabled = False
		End If
		If Not lfLoading Then
			If lfModoEdicao <> 1 Then lfModoEdicao = 2
			Call sSetBotoesEdit(True)
		End If
	End Sub
	
	''' <summary>
	''' Status False means the pick list was left without a choice, and the agent fields are then
	''' emptied. Otherwise Retorno1 and Retorno2 hold the chosen code and description.
	''' </summary>
	Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change
		If Not Status Then
			Select Case Indice
				Case 1
					Me.txCodAgente.Text = ""
					Me.lblDenomAgente.Caption = ""
			End Select
			Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
			Exit Sub
		End If
		Select Case Indice
			Case 1
				Me.txCodAgente.Text = PL1.Retorno1
				Me.lblDenomAgente.Caption = PL1.Retorno2
		End Select
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
	End Sub
	
	Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError
		Call CR77Lib.oErr.CR_TrataErros(CodErro, Descricao, 16, "Picklist")
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
	End Sub
	
	''' <summary>
	''' Any click drops pending edits without asking. Root clears the form; a risk node ("R" tag)
	''' loads that record, taking its group from the parent's "G" tag; a group node keeps only the
	''' group code, so INCLUI starts in that group.
	''' </summary>
	Private Sub TWRisco_NodeClick(ByVal Node As VBLibrary.VB6Node) Handles TWRisco.NodeClick
		On Error Resume Next
		
		sLimpaTela()
		sSetBotoesEdit(False)
		Me.lfModoEdicao = 0
		Me.lblGrpRisco.Caption = ""
		Me.lblRisco.Caption = ""
		
		If Node.Parent Is Nothing Then
			sLimpaTela()
			sSetBotoesEdit(False)
		ElseIf Microsoft.VisualBasic.Left(Node.Tag, 1) = "R" Then 
			Me.lblGrpRisco.Caption = Node.Parent.Text
			Me.lblRisco.Caption = Node.Text
			Me.iCodGrpRisco = CShort(Mid(Node.Parent.Tag, 2))
			Me.iCodRisco = CShort(Mid(Node.Tag, 2))
			Call sMostraTela()
		Else
			Me.lblGrpRisco.Caption = Node.Text
			Me.lblRisco.Caption = ""
			Me.iCodGrpRisco = CShort(Mid(Node.Tag, 2))
			Me.iCodRisco = 0
			Call sLimpaTela()
		End If
	End Sub
	
	Private Sub txCodAgente_Change() Handles txCodAgente.Change
		If Not lfLoading Then
			If lfModoEdicao <> 1 Then lfModoEdicao = 2
			Call sSetBotoesEdit(True)
		End If
	End Sub
	
	''' <summary>
	''' Enter checks the typed agent code against FTRSMATR: an unknown code shows a message and
	''' keeps focus, and a known one shows its description. A blank code is not checked.
	''' </summary>
	Private Sub txCodAgente_KeyPress(ByRef KeyAscii As Short) Handles txCodAgente.KeyPress
		On Error Resume Next
		
		Dim inDenominacao As String
		inDenominacao = ""
		
		If KeyAscii = 13 Then
			If Trim(Me.txCodAgente.Text) <> "" Then
				' consiste existencia do CodFatRisco informado
				inDenominacao = CR77Lib.oModObj.CR_fGetDescrCarac("FTRSMATR", Me.txCodAgente.Text)
				If inDenominacao = "" Then
					Call CR77Lib.oErr.CR_Msg(24, 16, "Crítica")
					Me.lblDenomAgente.Caption = ""
					Me.txCodAgente.SetFocus()
				Else
					Me.lblDenomAgente.Caption = inDenominacao
				End If
			End If
		End If
	End Sub
	
	Private Sub txDenominacao_Change() Handles txDenominacao.Change
		If Not lfLoading Then
			If lfModoEdicao <> 1 Then lfModoEdicao = 2
			Call sSetBotoesEdit(True)
		End If
	End Sub
	
	Private Sub txGrandeza_Change() Handles txGrandeza.Change
		If Not lfLoading Then
			If lfModoEdicao <> 1 Then lfModoEdicao = 2
			Call sSetBotoesEdit(True)
		End If
	End Sub
	
	Private Sub txObserv_Change() Handles txObserv.Change
		If Not lfLoading Then
			If lfModoEdicao <> 1 Then lfModoEdicao = 2
			Call sSetBotoesEdit(True)
		End If
	End Sub
End Class
