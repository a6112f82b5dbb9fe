''' <summary>
''' Edit form for a single PCMSO program record: it loads one record into the screen, tracks whether
''' the user is browsing, inserting or changing it, and saves it back. Form_Load links the
''' oSauCrnAtv data object to the session database, fills the branch list and calls sMostraTela.
''' When P_scaModoAbre is 0 the screen opens in insert mode; any other value loads the record keyed
''' by P_scaNroFilial and P_scaCodPrograma. The Change handlers move lfModoEdicao from 0 to 2 unless
''' lfLoading or lfTbVz is set. The toolbar's SALVA validates the fields, passes that mode to Salva
''' and reloads the record.
''' </summary>
Friend Class f76PCMSOProgramaEdita
	Inherits VBLibrary.VB6Form
	
	''' <summary>
	''' One data object serves the whole form: sMostraTela reads from it, SALVA writes to it, and
	''' Form_Load sets its database connection before either runs.
	''' </summary>
	Private oSauCrnAtv As New oSauCrngAtivid
	''' <summary>
	''' Edit state: 0 browsing, 1 inserting a new record, 2 changing a loaded one. SALVA passes it
	''' to Salva and ignores the save at 0; QueryUnload asks to save whenever it is nonzero.
	''' </summary>
	Private lfModoEdicao As Short
	''' <summary>
	''' Set to -1 by sMostraTela(2) and back to 0 by sMostraTela(3); while nonzero, the Change
	''' handlers do not mark the record as edited.
	''' </summary>
	Private lfTbVz As Short
	''' <summary>
	''' Held at -1 while code fills the fields, so the Change events those assignments raise are not
	''' taken as user edits.
	''' </summary>
	Private lfLoading As Short
	Private lfloadingMsk(1) As Short
	''' <summary>
	''' Branch number for the record being edited; 0 is the value cbFilial_Click gives for "TODAS".
	''' </summary>
	Private iNroFilial As Short
	
	''' <summary>
	''' pOper 1 clears the fields for insert; 2 clears them and skips the load; 3 and 4 set the
	''' toolbar and fall through to the load. Any other value, such as 0 from Form_Load and CANCELA,
	''' matches no case and goes straight to the load.
	''' </summary>
	Private Sub sMostraTela(ByVal pOper As Short)
		
		On Error GoTo Erro_Mostra_Tela
		
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
		
		Select Case pOper
			Case 1 'Inclusão
				
				Call CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBGravar, CRToolBar80.crEnumTBBotaoStatus.crTBBotaoAtivo)
				Call CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBInfo, CRToolBar80.crEnumTBBotaoStatus.crTBBotaoAtivo)
				
				lfModoEdicao = 1
				
				lfLoading = -1
				lfloadingMsk(0) = -1
				lfloadingMsk(1) = -1
				
				With oSauCrnAtv
					
					.CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
					.NroFilial = iNroFilial
					' ProximoRegistro is read after the company and branch are set, so the
					' proposed code depends on the branch chosen at that moment.
					txCodPrograma.Text = CStr(.ProximoRegistro)
				End With 
					
				txDenomPrograma.Text = ""
				txeDataRegistro.Text = ""
				txeDtPrevInicio.Text = ""
				txeDtPrevFinal.Text = ""
				txCustoEstimado.Text = ""
				txObservacao.Text = ""
				
				cbFilial.Enabled = True
				txCodPrograma.Enabled = True
				
				Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
				
				' Leaves with lfLoading still -1; Form_Load clears it after this call returns.
				Exit Sub
				
			Case 2 'Modo BHROWSEAR
				
				lfTbVz = -1
				lfLoading = -1
				lfloadingMsk(0) = -1
				lfloadingMsk(1) = -1
				
				txCodPrograma.Text = ""
				txDenomPrograma.Text = ""
				txeDataRegistro.Text = ""
				txeDtPrevInicio.Text = ""
				txeDtPrevFinal.Text = ""
				txCustoEstimado.Text = ""
				txObservacao.Text = ""
				
				cbFilial.Enabled = False
				
				txCodPrograma.Enabled = False
				
				Call CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBGravar, CRToolBar80.crEnumTBBotaoStatus.crTBBotaoAtivo)
				Call CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBInfo, CRToolBar80.crEnumTBBotaoStatus.crTBBotaoAtivo)
				
				lfModoEdicao = 0
				
				' Jumps past the record load, so the browse screen stays empty.
				GoTo L1
				
			' Case 4 leaves lfTbVz unchanged, unlike case 3.
			Case 4 'Browse com registros
				
				Call CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBGravar, CRToolBar80.crEnumTBBotaoStatus.crTBBotaoPermitido)
				Call CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBInfo, CRToolBar80.crEnumTBBotaoStatus.crTBBotaoPermitido)
				
				lfModoEdicao = 0
				
			Case 3
				
				lfTbVz = 0
				
				Call CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBGravar, CRToolBar80.crEnumTBBotaoStatus.crTBBotaoPermitido)
				Call CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBInfo, CRToolBar80.crEnumTBBotaoStatus.crTBBotaoPermitido)
				
				lfModoEdicao = 0
				
		End Select
		
		lfLoading = -1
		lfloadingMsk(0) = -1
		lfloadingMsk(1) = -1
		
		With oSauCrnAtv
			
			.CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
			' The key comes from the shared P_sca values and not from the screen, which is why
			' SALVA writes them before it calls sMostraTela(3).
			.NroFilial = P_scaNroFilial
			iNroFilial = P_scaNroFilial
			.CodPrograma = P_scaCodPrograma 
			
			.TotalSet = False
			.MontaSet()
			' A nonzero Retorno means no record was loaded: the fields keep their earlier contents
			' and the branch and code stay editable.
			If .Retorno Then
			Else
				' The search starts at entry 1 because entry 0 is chosen only when the branch is
				' 0. If no entry matches, the list selection is left as it was.
				If iNroFilial Then
					Dim Ind As Short
					For Ind = 1 To cbFilial.ListCount - 1
						If CShort(cbFilial.List(Ind)) = iNroFilial Then
							cbFilial.ListIndex = Ind
							Exit For
						End If
					Next 
				Else
					cbFilial.ListIndex = 0
				End If
				
				txCodPrograma.Text = CStr(.CodPrograma)
				txDenomPrograma.Text = .DenomPrograma
				txeDataRegistro.Text = CStr(.DataRegistro)
				txeDtPrevInicio.Text = CStr(.DtPrevInicio)
				txeDtPrevFinal.Text = CStr(.DtPrevFinal)
				txCustoEstimado.Text = VBLibrary.VB6Methods.Format6(.CustoEstimado, "#,##0.00", 0, 0)
				' The observation is stored in two parts (see SALVA) and is joined back into one
				' text here.
				txObservacao.Text = .Observacao1 & .Observacao2
				
				cbFilial.Enabled = False
				
				txCodPrograma.Enabled = False
			End If
		End With 
		
L1: 
		lfLoading = 0
		
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
		
		Exit Sub
		
Erro_Mostra_Tela: 
		
		' When the handler returns 5, execution goes on at the statement after the failing one;
		' any other result ends the routine with the pointer restored.
		Select Case CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Exibição da Tela")
			Case 5
				Resume Next
		End Select
		
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
		
	End Sub
	
	Private Sub cbFilial_Click() Handles cbFilial.Click
		' "TODAS" becomes branch 0; any other entry is read with Val, so only its leading number
		' counts.
		If cbFilial.Text = "TODAS" Then
			iNroFilial = 0
		Else
			iNroFilial = CShort(Val(cbFilial.Text))
		End If
	End Sub
	
	Private Sub CRTBAR1_Clicado(ByVal Button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
		
		On Error GoTo Erro_Click_Botao
		
		Select Case Button.Key
			Case "SAI"
				Call VBLibrary.VB6Methods.Unload6(Me)
				Exit Sub
			Case "INCLUI", "EDITA", "EXCLUI"
			Case "SALVA"
				
				' Ao salvar, se estiver no modo 0(operação inexistente)
				' a operação é ignorada ! Isto corrige o erro que acontecia
				' caso alguém chamasse o comando salvar (tecla f9) com a tela
				' em modo de Browse.
				
				If lfModoEdicao = 0 Then Exit Sub
				
				'Críticas
				
				If Not VBLibrary.VB6Methods.IsNumeric6(txCodPrograma.Text) Or Val(txCodPrograma.Text) = 0 Then
					' Reached when the code is not numeric or is 0.
					Call CR77Lib.oErr.CR_Msg(23, 16, "Crítica")
					txCodPrograma.SetFocus()
					Exit Sub
				End If
				
				If Trim(txDenomPrograma.Text) = "" Then
					Call CR77Lib.oErr.CR_Msg(24, 64, "Crítica")
					txDenomPrograma.SetFocus()
					Exit Sub
				End If
				
				If Not VBLibrary.VB6Methods.IsDate6(Trim(txeDataRegistro.FormattedText)) Then
					Call CR77Lib.oErr.CR_Msg(22, 64, "Crítica")
					txeDataRegistro.SetFocus()
					Exit Sub
				End If
				
				' The forecast dates are optional: an empty field skips the check and is saved as
				' "".
				If txeDtPrevInicio.Text <> "" Then
					If Not VBLibrary.VB6Methods.IsDate6(Trim(txeDtPrevInicio.FormattedText)) Then
						Call CR77Lib.oErr.CR_Msg(22, 64, "Crítica")
						txeDtPrevInicio.SetFocus()
						Exit Sub
					End If
				End If
				
				If txeDtPrevFinal.Text <> "" Then
					If Not VBLibrary.VB6Methods.IsDate6(Trim(txeDtPrevFinal.FormattedText)) Then
						Call CR77Lib.oErr.CR_Msg(22, 64, "Crítica")
						txeDtPrevFinal.SetFocus()
						Exit Sub
					End If
				End If
				
				' An empty cost is saved as 0 instead of failing the numeric check below.
				If VBLibrary.VB6Methods.Len6(txCustoEstimado.Text) = 0 Then
					txCustoEstimado.Text = CStr(0)
				End If
				
				If Not VBLibrary.VB6Methods.IsNumeric6(txCustoEstimado.Text) Then
					Call CR77Lib.oErr.CR_Msg(24, 16, "Crítica")
					txCustoEstimado.SetFocus()
					Exit Sub
				End If
				
				Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
				
				With oSauCrnAtv
					.CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
					.NroFilial = iNroFilial
					' These globals are updated before Salva so that sMostraTela(3) reloads the
					' record just saved.
					P_scaNroFilial = iNroFilial
					.CodPrograma = CInt(txCodPrograma.Text)
					P_scaCodPrograma = CInt(txCodPrograma.Text)
					.DenomPrograma = txDenomPrograma.Text
					.DataRegistro = txeDataRegistro.FormattedText
					If Trim(txeDtPrevInicio.Text) = "" Then
						.DtPrevInicio = ""
					Else
						.DtPrevInicio = txeDtPrevInicio.FormattedText
					End If
					If Trim(txeDtPrevFinal.Text) = "" Then
						.DtPrevFinal = ""
					Else
						.DtPrevFinal = txeDtPrevFinal.FormattedText
					End If
					.CustoEstimado = CDbl(txCustoEstimado.Text)
					' The observation is split into 250-character parts: a 300-character text
					' gives 250 characters in Observacao1 and the last 50 in Observacao2.
					.Observacao1 = Microsoft.VisualBasic.Left(txObservacao.Text, 250)
					.Observacao2 = Mid(txObservacao.Text, 251)
					
					Call .BuscaChave()
					
					' Mode 1 or 2 tells Salva whether to insert or update.
					Call .Salva(lfModoEdicao)
					
					' A Retorno above 2 is shown as a message code. Only 0 counts as success: it
					' writes the audit entry and reloads the screen in browse mode, which sets
					' lfModoEdicao back to 0.
					If .Retorno > 2 Then
						Call CR77Lib.oErr.CR_Msg(.Retorno, 16, "Salva")
					End If
					
					If .Retorno = 0 Then
						Call CR77Lib.oAudit.CR_Registra("PCMSO Programa/Manutenção/Cód.: " & CStr(P_scaCodPrograma))
						Call sMostraTela(3)
					End If
				End With 
				
				Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
			Case "CANCELA"
				' Cancelling an insert closes the form. Cancelling an edit reloads the stored
				' record, throwing away the changes on screen.
				If lfModoEdicao = 1 Then
					lfModoEdicao = 0
					Call VBLibrary.VB6Methods.Unload6(Me)
					Exit Sub
				Else
					Call CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBGravar, CRToolBar80.crEnumTBBotaoStatus.crTBBotaoPermitido)
					Call CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBInfo, CRToolBar80.crEnumTBBotaoStatus.crTBBotaoPermitido)
					Call sMostraTela(0)
					' sMostraTela(0) does not change the mode, so it is reset here.
					lfModoEdicao = 0
				End If
		End Select
		
Sai_Click_Botao: 
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
		
		Exit Sub
		
Erro_Click_Botao: 
		Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
		
		Resume Sai_Click_Botao
	End Sub
	
	Private Sub Form_Activate() Handles MyBase.Activate
		
		' Only insert mode gives the name field focus on activation.
		If P_scaModoAbre = 0 Then
			txDenomPrograma.SetFocus()
		End If
		
	End Sub
	
	
	Private Sub Form_Load() Handles MyBase.Load
		Call CR77Lib.setaHelpContextID(Me)
		Me.Icon = CR77LibView.FMDI.Icon
		
		On Error GoTo Erro_Abertura
		
		Call CR77LibView.CR_s76CenterForm(Me)
		
		Call CRTBAR1.CR_MostraTitulo(CR77LibLogin.HSIS.MostraTituloTBar)
		
		' Passes a fixed layout string to the toolbar's CR_SetBarra.
		Call CRTBAR1.CR_SetBarra("0002200")
		
		With oSauCrnAtv
			.BD = CR77LibLogin.HSIS.BDConexao
			.TipoBanco = CR77LibLogin.HSIS.BDClasse
		End With 
		
		lfLoading = -1
		lfloadingMsk(0) = -1
		lfloadingMsk(1) = -1
		
		Call CR77Lib.oModObj.CR_sCarregaFiliais(cbFilial, 1)
		
		' Mode 0 preselects the branch in the list from P_scaNroFilial and opens for insert. Any
		' other mode loads the existing record, and sMostraTela selects its branch.
		If P_scaModoAbre = 0 Then
			
			iNroFilial = P_scaNroFilial
			
			
			If iNroFilial Then
				Dim Ind As Short
				For Ind = 1 To cbFilial.ListCount - 1
					If CShort(cbFilial.List(Ind)) = iNroFilial Then
						cbFilial.ListIndex = Ind
						Exit For
					End If
				Next 
			Else
				cbFilial.ListIndex = 0
			End If
			
			Call sMostraTela(1)
		Else
			Call sMostraTela(0)
			
		End If
		
		lfLoading = 0
		
		Exit Sub
		
Erro_Abertura: 
		
		' Any error while opening is reported and the form is closed.
		Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Abertura")
		
		Call VBLibrary.VB6Methods.Unload6(Me)
		
	End Sub
	
	Private Sub Form_QueryUnload(ByRef Cancel As Short, ByRef UnloadMode As Short) Handles MyBase.QueryUnload
		' Answering Yes triggers the save button and cancels this close, so the form stays open
		' with the result on screen; answering No lets the close go ahead without saving.
		If lfModoEdicao Then
			If VBLibrary.VB6Methods.MsgBox6("Salva os dados?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Aviso") = MsgBoxResult.Yes Then
				Call CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBGravar)
				Cancel = -1
			End If
		End If
	End Sub
	
	Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
		
		On Error Resume Next
		
		' Simplesmente muda o Ponteiro para indicar
		' que uma transação de término ocorrera. Poderiamos
		' tirar este aqui, porem não vejo mal algum deixá-lo.
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
		
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
		
	End Sub
	
	Private Sub txCustoEstimado_Change() Handles txCustoEstimado.Change
		
		' lfLoading and lfTbVz are combined with bitwise Or, so either one being nonzero blocks
		' the handler.
		If CBool(lfLoading Or lfTbVz) Then Exit Sub
		
		' In insert mode the state stays 1, so a later save still inserts; otherwise the first
		' edit moves it to 2 and turns on the save buttons.
		If lfModoEdicao = 1 Then
		Else
			lfModoEdicao = 2
			
			Call CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBGravar, CRToolBar80.crEnumTBBotaoStatus.crTBBotaoAtivo)
			Call CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBInfo, CRToolBar80.crEnumTBBotaoStatus.crTBBotaoAtivo)
		End If
	End Sub
	
	Private Sub txCustoEstimado_KeyPress(ByRef KeyAscii As Short) Handles txCustoEstimado.KeyPress
		
		' Ajustado para aceitar "." como virgula, e também
		' formatar o número quando a tecla enter for pressionada.
		
		If KeyAscii = Asc(".") Then KeyAscii = Asc(",")
		
		' On Enter, text that is not numeric becomes 0 and is then formatted as "#,##0.00". With a
		' comma as the decimal mark, typing 1234,5 gives 1.234,50.
		If KeyAscii = System.Windows.Forms.Keys.Return Then
			If Not VBLibrary.VB6Methods.IsNumeric6(txCustoEstimado.Text) Then txCustoEstimado.Text = CStr(0)
			txCustoEstimado.Text = VBLibrary.VB6Methods.Format6(txCustoEstimado.Text, "#,##0.00", 0, 0)
		End If
	End Sub
	
	Private Sub txCustoEstimado_LostFocus() Handles txCustoEstimado.LostFocus
		' Formats the cost the same way Enter does, but without first replacing non-numeric text
		' with 0.
		txCustoEstimado.Text = VBLibrary.VB6Methods.Format6(txCustoEstimado.Text, "#,##0.00", 0, 0)
	End Sub
	
	Private Sub txDenomPrograma_Change() Handles txDenomPrograma.Change
		' Same edit tracking as txCustoEstimado_Change.
		If CBool(lfLoading Or lfTbVz) Then Exit Sub
		
		If lfModoEdicao = 1 Then
		Else
			lfModoEdicao = 2
			
			Call CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBGravar, CRToolBar80.crEnumTBBotaoStatus.crTBBotaoAtivo)
			Call CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBInfo, CRToolBar80.crEnumTBBotaoStatus.crTBBotaoAtivo)
		End If
	End Sub
	
	Private Sub txeDataRegistro_Change() Handles txeDataRegistro.Change
		If CBool(lfLoading Or lfTbVz) Then Exit Sub
		
		If lfModoEdicao = 1 Then
		Else
			lfModoEdicao = 2
			
			Call CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBGravar, CRToolBar80.crEnumTBBotaoStatus.crTBBotaoAtivo)
			Call CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBInfo, CRToolBar80.crEnumTBBotaoStatus.crTBBotaoAtivo)
		End If
	End Sub
	
	Private Sub txeDtPrevFinal_Change() Handles txeDtPrevFinal.Change
		If CBool(lfLoading Or lfTbVz) Then Exit Sub
		
		If lfModoEdicao = 1 Then
		Else
			lfModoEdicao = 2
			
			Call CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBGravar, CRToolBar80.crEnumTBBotaoStatus.crTBBotaoAtivo)
			Call CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBInfo, CRToolBar80.crEnumTBBotaoStatus.crTBBotaoAtivo)
		End If
	End Sub
	
	Private Sub txeDtPrevInicio_Change() Handles txeDtPrevInicio.Change
		If CBool(lfLoading Or lfTbVz) Then Exit Sub
		
		If lfModoEdicao = 1 Then
		Else
			lfModoEdicao = 2
			
			Call CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBGravar, CRToolBar80.crEnumTBBotaoStatus.crTBBotaoAtivo)
			Call CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBInfo, CRToolBar80.crEnumTBBotaoStatus.crTBBotaoAtivo)
		End If
	End Sub
	
	Private Sub txObservacao_Change() Handles txObservacao.Change
		If CBool(lfLoading Or lfTbVz) Then Exit Sub
		
		If lfModoEdicao = 1 Then
		Else
			lfModoEdicao = 2
			
			Call CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBGravar, CRToolBar80.crEnumTBBotaoStatus.crTBBotaoAtivo)
			Call CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBInfo, CRToolBar80.crEnumTBBotaoStatus.crTBBotaoAtivo)
		End If
	End Sub
	
	<System.Diagnostics.DebuggerNonUserCode()> _
	Public Sub New()
		' ObjectIsInitializing is set only while InitializeComponent runs.
		MyBase.New()
		InitializeComponents()
	End Sub
	
	<System.Diagnostics.DebuggerNonUserCode()> _
	Protected Overrides Sub InitializeComponents()
		MyBase.ObjectIsInitializing = True
		InitializeComponent()
		MyBase.ObjectIsInitializing = False
	End Sub
End Class
