' Maintains yearly plan records grouped by NroFilial: all records load into a tree, clicking a
' year node shows that plan's text, and a toolbar adds, edits, deletes or prints. A single
' oSauPlanoAnual object serves every read, save and delete; CodEmpresa, NroFilial and AnoCompet
' are set on it before each call, and its Retorno value is checked afterwards. The fields
' iNroFilial and AnoCompet carry the selected key from a node click to save, delete and redisplay.
' lfModoEdicao records insert (1), edit (2) or idle (0), and lfLoading keeps change events quiet
' while code fills the controls.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports VBLibrary
Imports VBLibrary.Compatibility.VisualBasic6
Imports CRToolBar80
Partial Friend Class f76PCMSOPlanoAnual
	Inherits VB6Form
	
	''' <summary>
	''' Reused for every database call, so its key properties must be reassigned before each
	''' MontaSet, Salva or Exclui.
	''' </summary>
	Private oSauPlAn As oSauPlanoAnual = New oSauPlanoAnual()
	Private lfLoading As Boolean
	''' <summary>
	''' 0 when idle, 1 after INCLUI, 2 after the text is typed into; the value is passed straight to
	''' Salva.
	''' </summary>
	Private lfModoEdicao As Short
	Private iNroFilial As Short
	''' <summary>
	''' Year of the plan last clicked or saved; EXCLUI and sMostraTela read the key from here, not
	''' from txAnoCompet.
	''' </summary>
	Private AnoCompet As Integer

	
	
	''' <summary>
	''' Rebuilds the whole tree from every record. A NroFilial node is added each time NroFilial
	''' changes from the previous record, so each NroFilial gets a single node only if records
	''' arrive grouped by it.
	''' </summary>
	Private Sub sCarregaPlAnual()
		On Error GoTo L0
		
		
		Dim iNivel As Short
		Dim NodX As VB6Node
		Dim cPai As String = ""
		Dim cChave As String = ""
		
		MousePointer = VBRUN.MousePointerConstants.vbHourglass
		
		With TWPlAnual
			.Nodes.Clear()
			.Style = MSComctlLib.TreeStyleConstants.tvwTreelinesPlusMinusPictureText
			.Indentation = 2
			.LabelEdit = MSComctlLib.LabelEditConstants.tvwManual
			.ImageList = MDISaude.ImageList1
			NodX = .Nodes.Add(Nothing, MSComctlLib.TreeRelationshipConstants.tvwNext, "Root", "Descrição Plano Anual", 0, 0)
			NodX.Image = 14
			NodX.Expanded = True
		End With
		
		
		With oSauPlAn
			.CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
			.TotalSet = True
			.MontaSet()
			' Starting value that differs from the first record's NroFilial, provided none equals
			' 10000, so the first record always opens a group.
			iNivel = 10000
			Do While (.Retorno = 0)
				
				If .NroFilial <> iNivel Then
					
					If .NroFilial = 0 Then 
						
						NodX = TWPlAnual.Nodes.Add("Root", MSComctlLib.TreeRelationshipConstants.tvwChild, "F" & CStr(.NroFilial), "Empresa  (Geral)", 0, 0)
						
					Else
						
						NodX = TWPlAnual.Nodes.Add("Root", MSComctlLib.TreeRelationshipConstants.tvwChild, "F" & CStr(.NroFilial), CStr(.NroFilial) & " - " & CR77Lib.oModObj.CR_fGetNomeFilial(.NroFilial), 0, 0)
						
					End If
					NodX.Tag = "F" & CStr(.NroFilial)
					NodX.Image = 17
					NodX.Expanded = True
					
					iNivel = .NroFilial
					
				End If
				
				
				' A record with AnoCompet 0 adds only its NroFilial node. Otherwise, for NroFilial
				' 3 and year 2024 the key is "F32024" and the tag "@2024#3", which
				' TWPlAnual_NodeClick parses back.
				If .AnoCompet <> 0 Then 
					cPai = "F" & CStr(.NroFilial)
					cChave = cPai & .AnoCompet
					NodX = TWPlAnual.Nodes.Add(cPai, MSComctlLib.TreeRelationshipConstants.tvwChild, cChave, .AnoCompet, 0, 0)
					NodX.Tag = "@" & .AnoCompet & "#" & .NroFilial
					NodX.Image = 13
					NodX.Expanded = True
				End If
				
				
				.LeProximo()
				
			Loop 
			
		End With 
		
		' Selects the first node only when some NroFilial node was added after the root.
		If TWPlAnual.Nodes.Count > 1 Then 
			TWPlAnual.SelectedItem = TWPlAnual.Nodes.Item(1)
		End If 
		
		' Skipped during Form_Load because the form is not yet shown and cannot take focus.
		If Not lfLoading Then 
			TWPlAnual.SetFocus()
		End If 
		
		MousePointer = VBRUN.MousePointerConstants.vbDefault
		Exit Sub
		
L0: 
		Dim tmpErr As Short = CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Exibição da Tela")
		
		' A handler result of 5 resumes after the failing statement; any other result abandons the
		' reload.
		If tmpErr = 5 Then 
			Resume Next
		End If 
		
		MousePointer = VBRUN.MousePointerConstants.vbDefault
		Exit Sub
		
	End Sub
	
	Private Sub cbFilial_Click() Handles cbFilial.Click
		
		If cbFilial.Text = "TODAS" Then 
			iNroFilial = 0
		Else 
			' "TODAS" maps to 0, the same NroFilial the tree labels "Empresa  (Geral)".
			iNroFilial = CShort(Val(cbFilial.Text))
		End If 
		
	End Sub
	
	''' <summary>
	''' True enables Save and Cancel and blocks Exit while an edit is pending; False reverses all
	''' three.
	''' </summary>
	Private Sub sSetBotoesEdit(ByVal pModo As Boolean)
		
		If pModo Then 
			CRTBAR1.CR_SetBotao(crEnumTBBotoes.CR_TBB_SALVA, crEnumTBBotaoStatus.CR_TBB_DISPONIVEL)
			CRTBAR1.CR_SetBotao(crEnumTBBotoes.CR_TBB_CANCELA, crEnumTBBotaoStatus.CR_TBB_DISPONIVEL)
			CRTBAR1.CR_SetBotao(crEnumTBBotoes.CR_TBB_SAIR, crEnumTBBotaoStatus.CR_TBB_INDISPONIVEL)
		Else 
			CRTBAR1.CR_SetBotao(crEnumTBBotoes.CR_TBB_SALVA, crEnumTBBotaoStatus.CR_TBB_INDISPONIVEL)
			CRTBAR1.CR_SetBotao(crEnumTBBotoes.CR_TBB_CANCELA, crEnumTBBotaoStatus.CR_TBB_INDISPONIVEL)
			CRTBAR1.CR_SetBotao(crEnumTBBotoes.CR_TBB_SAIR, crEnumTBBotaoStatus.CR_TBB_DISPONIVEL)
		End If 
		
	End Sub
	
	Private Sub sLimpaTela()
		
		' Raised so that clearing txObserv does not fire txObserv_Change and switch the form into
		' edit mode.
		lfLoading = True
		
		txAnoCompet.Text = ""
		txObserv.Text = ""
		
		frPlnAnual.Enabled = False
		CRTBAR1.CR_SetBotao(crEnumTBBotoes.CR_TBB_EXCLUI, crEnumTBBotaoStatus.CR_TBB_INDISPONIVEL)
		
		lfLoading = False
		
	End Sub
	
	Private Sub CRTBAR1_Clicado(ByVal Button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
		On Error GoTo L7
		
		Select Case Button.Key
			Case "SAI"
				Unload6(Me)
				Exit Sub
				
			Case "INCLUI"
				
				If Not CR77Lib.CR_f76ChecaUsrPriv(O_SAU.O_Priv.PCMSO, CRSegMgr80.crEnumPrivilegios.CR_PRIV_ADD, 0) Then 
					Exit Sub
				End If 
				
				frPlnAnual.Enabled = True
				cbFilial.Enabled = True
				txAnoCompet.Enabled = True
				
				txAnoCompet.Text = ""
				txObserv.Text = ""
				cbFilial.SetFocus()
				lfModoEdicao = 1
				sSetBotoesEdit(True)
				
			Case "SALVA"
				
				If Not CR77Lib.CR_f76ChecaUsrPriv(O_SAU.O_Priv.PCMSO, CRSegMgr80.crEnumPrivilegios.CR_PRIV_ADD, 0) Then 
					Exit Sub
				End If 
				
				' The year is checked only on insert; on edit it comes from the plan already
				' loaded. Or evaluates both sides, so Val also runs on non-numeric text.
				If lfModoEdicao = 1 AndAlso (Not IsNumeric6(txAnoCompet.Text) Or Val(txAnoCompet.Text) = 0) Then 
					CR77Lib.oErr.CR_Msg(MSG0024, vbCritical, "Crítica")
					txAnoCompet.SetFocus()
					Exit Sub
				End If 
				
				MousePointer = VBRUN.MousePointerConstants.vbHourglass
				
				With oSauPlAn
					.CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
					.NroFilial = iNroFilial
					.AnoCompet = CInt(txAnoCompet.Text)
					AnoCompet = CInt(txAnoCompet.Text)
					' Splits the text into five columns of up to 1000 characters, with the last
					' taking any remainder. A 2500-character text fills 1000, 1000 and 500,
					' leaving the last two empty. sMostraTela concatenates them back.
					.DescrPlano1 = VB.Left(txObserv.Text, 1000)
					.DescrPlano2 = VB.Mid(txObserv.Text, 1001, 1000)
					.DescrPlano3 = VB.Mid(txObserv.Text, 2001, 1000)
					.DescrPlano4 = VB.Mid(txObserv.Text, 3001, 1000)
					.DescrPlano5 = VB.Mid(txObserv.Text, 4001)
					
					.BuscaChave()
					
					.Salva(lfModoEdicao)
					
					' A Retorno of 1 or 2 shows no message and does not reload.
					If .Retorno > 2 Then 
						CR77Lib.oErr.CR_Msg(.Retorno, vbCritical, "Inclusão")
					ElseIf .Retorno = 0 Then 
						CR77Lib.oAudit.CR_Registra("PCMSO Plano Anual/" & If(lfModoEdicao = 1, "Inclui", "Edita") & "/Filial: " & CStr(iNroFilial) & "  Ano Compet.:" & CStr(AnoCompet))
						
						' Reloads the tree, then redisplays the saved plan using the iNroFilial
						' and AnoCompet just assigned.
						sCarregaPlAnual()
						sMostraTela()
					End If 
					
				End With 
				
				' Runs whatever Salva returned, so the mode is cleared even after a failed save.
				sSetBotoesEdit(False)
				
				MousePointer = VBRUN.MousePointerConstants.vbDefault
				
				lfModoEdicao = 0
				
			Case "EXCLUI"
				
				If Not CR77Lib.CR_f76ChecaUsrPriv(O_SAU.O_Priv.PCMSO, CRSegMgr80.crEnumPrivilegios.CR_PRIV_DEL, 0) Then 
					Exit Sub
				End If 
				
				' Disabled before asking, so answering No leaves Delete unavailable until another
				' plan is shown.
				CRTBAR1.CR_SetBotao(crEnumTBBotoes.CR_TBB_EXCLUI, crEnumTBBotaoStatus.CR_TBB_INDISPONIVEL)
				
				If CR77Lib.oErr.CR_Msg(12, vbYesNo + vbQuestion + vbDefaultButton2, "Confirmação") <> vbYes Then 
					Exit Sub
				End If 
				
				MousePointer = VBRUN.MousePointerConstants.vbHourglass
				
				With oSauPlAn
					.CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
					.NroFilial = iNroFilial
					.AnoCompet = AnoCompet
					.Exclui()
					If .Retorno = 0 Then 
						CR77Lib.oAudit.CR_Registra("PCMSO Plano Anual/Exclui/Filial: " & CStr(iNroFilial) & "  Ano Compet.:" & CStr(AnoCompet))
						
						sCarregaPlAnual()
						sLimpaTela()
					End If 
					
				End With 
				
			Case "CANCELA"
				
				' Cancelling an edit reloads the stored text; cancelling an insert clears the
				' fields.
				If lfModoEdicao <> 1 Then 
					sMostraTela()
				Else 
					sLimpaTela()
				End If 
				sSetBotoesEdit(False)
				lfModoEdicao = 0
				
			Case "IMPRIME"
				
				If Not CR77Lib.CR_f76ChecaUsrPriv(O_SAU.O_Priv.PCMSO, CRSegMgr80.crEnumPrivilegios.CR_PRIV_PRINT, 0) Then 
					Exit Sub
				End If 
				
				MousePointer = VBRUN.MousePointerConstants.vbHourglass
				f76PCMSOPlanoAnualImp.Show(0, Nothing)
				DoEvents6()
				Refresh()
				MousePointer = VBRUN.MousePointerConstants.vbDefault
				
		End Select 
		
L6: 
		MousePointer = VBRUN.MousePointerConstants.vbDefault
		
		Exit Sub
L7: 
		Dim tmpErr As Short = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, vbCritical, "Operação", 0)
		Resume L6
		
	End Sub
	
	Private Sub Form_Load() Handles MyBase.Load
		
		CR77Lib.setaHelpContextID(Me)
		Icon = CR77LibView.FMDI.Icon
		Top = 200
		Left = 800
		
		CRTBAR1.CR_MostraTitulo(CR77LibLogin.HSIS.MostraTituloTBar)
		CRTBAR1.CR_SetBarra("1222201")
		
		oSauPlAn.BD = CR77LibLogin.HSIS.BDConexao
		oSauPlAn.TipoBanco = CR77LibLogin.HSIS.BDClasse
		
		' Held while the NroFilial list and tree load, so sCarregaPlAnual skips SetFocus.
		lfLoading = True
		
		lfModoEdicao = 0
		
		CR77Lib.oModObj.CR_sCarregaFiliais(cbFilial, 1)
		sCarregaPlAnual()
		
		lfLoading = False
		
	End Sub
	
	''' <summary>
	''' Reads the single plan for iNroFilial and AnoCompet (TotalSet False). On success it fills the
	''' fields, locks the key controls and enables Delete; otherwise it clears the screen.
	''' </summary>
	Private Sub sMostraTela()
		On Error Resume Next
		Dim i As Short
		
		With oSauPlAn
			.CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
			.NroFilial = iNroFilial
			.AnoCompet = AnoCompet
			.TotalSet = False
			.MontaSet()
			
			If .Retorno = 0 Then 
				lfLoading = True
				frPlnAnual.Enabled = True
				
				If iNroFilial <> 0 Then 
					' Index 0 is skipped here; NroFilial 0 selects index 0 directly below.
					For i = 1 To cbFilial.ListCount - 1
						If CShort(cbFilial.List(i)) = iNroFilial Then 
							cbFilial.ListIndex = i
							Exit For
						End If 
					Next 
				Else 
					cbFilial.ListIndex = 0
				End If 
				
				
				txAnoCompet.Text = CStr(.AnoCompet)
				txObserv.Text = .DescrPlano1 & .DescrPlano2 & .DescrPlano3 & .DescrPlano4 & .DescrPlano5
				
				cbFilial.Enabled = False
				txAnoCompet.Enabled = False
				
				CRTBAR1.CR_SetBotao(crEnumTBBotoes.CR_TBB_EXCLUI, crEnumTBBotaoStatus.CR_TBB_DISPONIVEL)
				
				lfLoading = False
			Else 
				sLimpaTela()
			End If 
		End With 
	End Sub
	
	Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
		On Error Resume Next
		MousePointer = VBRUN.MousePointerConstants.vbHourglass
		MousePointer = VBRUN.MousePointerConstants.vbDefault
		Exit Sub
	End Sub
	
	
	Private Sub TWPlAnual_NodeClick(ByVal Node As VBLibrary.VB6Node) Handles TWPlAnual.NodeClick
		On Error Resume Next
		
		' Any pending insert or edit is dropped before the clicked node is handled.
		sLimpaTela()
		sSetBotoesEdit(False)
		lfModoEdicao = 0
		
		If VB.Left(CStr(Node.Tag), 1) <> "@" Then 
			sLimpaTela()
			sSetBotoesEdit(False)
		Else 
			If VB.Left(CStr(Node.Tag), 1) = "@" Then 
				' For the tag "@2024#3", i is 6, so AnoCompet is Mid(tag, 2, 4) = 2024 and
				' iNroFilial is Mid(tag, 7) = 3.
				Dim i As Short = InStr(2, CStr(Node.Tag), "#")
				AnoCompet = CInt(Mid(CStr(Node.Tag), 2, i - 2))
				iNroFilial = CShort(Mid(CStr(Node.Tag), i + 1))
				sMostraTela()
			End If 
		End If 
		
	End Sub
	
	Private Sub txObserv_Change() Handles txObserv.Change
		
		If Not lfLoading Then 
			' An insert stays in mode 1 while its text is typed; otherwise typing marks an edit of
			' the shown plan.
			If lfModoEdicao <> 1 Then 
				lfModoEdicao = 2
			End If 
			sSetBotoesEdit(True)
		End If 
		
	End Sub
End Class
