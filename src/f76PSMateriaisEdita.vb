' Lets the user create or edit one medication record (code, denomination, medication type and
' quantity type), stored through the oSauMedicam object held by the form. Form_Load connects that
' object to the application database and calls sMostraTela. sMostraTela either prepares a blank
' record with the next code or loads the record whose code is in P_mdcCodMedicamento. Typing in a
' field switches the form to edit mode through the Change handlers, unless lfLoading or lfTbVz is
' set. The picklist buttons fill the type fields through PL1_Change, and the toolbar's SALVA
' checks the fields, saves and reloads the record.
Option Strict Off
Option Explicit On

Friend Class f76PSMateriaisEdita
	Inherits VBLibrary.VB6Form
	
	''' <summary>
	''' One instance serves the next-code lookup, record loads and saves; the wCR1 = Nothing lines
	''' release only their local reference, not this field.
	''' </summary>
	Private oSauMdcm As New oSauMedicam
	''' <summary>
	''' The Change handlers move 0 to 2 but leave 1 alone; SALVA ignores 0 and passes 1 or 2 to
	''' Salva; QueryUnload asks to save while it is nonzero.
	''' </summary>
	Private lfModoEdicao As Short 'Flag de Modo de Edição 0-nada 1-Inclusão 2-Edição
	''' <summary>
	''' While nonzero the Change handlers do nothing; sMostraTela(2) sets it to -1 and only
	''' sMostraTela(3) clears it.
	''' </summary>
	Private lfTbVz As Short 'Var. Usada para saber se é a 1 vez que entra
	
	Private lfLoading As Short 'Indica (-1) que o form está sendo carregado e que não é para disparar o change da máscara para o form
	Private lfloadingMsk(1) As Short 'Idem mas para as máscaras
	Private iTipoExameOcup As Short
	
	<System.Diagnostics.DebuggerNonUserCode()> _
	Public Sub New()
		MyBase.New()
		InitializeComponents()
	End Sub
	
	<System.Diagnostics.DebuggerNonUserCode()> _
	Protected Overrides Sub InitializeComponents()
		MyBase.ObjectIsInitializing = True
		InitializeComponent()
		cmdPlst = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)(New VBLibrary.VB6CommandButton() {cmdPlst_002, cmdPlst_001})
		MyBase.ObjectIsInitializing = False
	End Sub
	
	''' <summary>
	''' pOper 1 prepares an insert and returns early, and 2 blanks the screen without loading. Every
	''' other value, including 0, reloads the record from P_EmpExMed and P_mdcCodMedicamento, and 3
	''' and 4 also set the toolbar for editing. Fields are filled only when MontaSet leaves Retorno
	''' at 0, so a record that is not found leaves the previous contents on screen.
	''' </summary>
	Private Sub sMostraTela(ByVal pOper As Short)
		On Error GoTo L1
		'Coloca em Curso
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
		
		Select Case pOper
			Case 1
				'Coloca o Toolbar nos modo incluir
				CRTBAR1.CR_SetBotao(6, 1)
				CRTBAR1.CR_SetBotao(7, 1)
				
				lfModoEdicao = 1
				
				' Case 1 leaves through Exit Sub before L99, so Form_Load is the one that clears
				' lfLoading afterwards.
				lfLoading = -1
				lfloadingMsk(0) = -1
				lfloadingMsk(1) = -1
				
				Me.oSauMdcm.CodEmpresa = P_EmpExMed
				
				' ProximoRegistro is read only after CodEmpresa is set just above.
				Me.txCodMedicamento.Text = CStr(CInt(Me.oSauMdcm.ProximoRegistro))
				Me.txDenomMedicamento.Text = ""
				Me.txTipoMedicamento.Text = ""
				Me.lblTipoMedicamento.Caption = ""
				Me.txTipoQuantidade.Text = ""
				Me.lblTipoQuantidade.Caption = ""
				Me.txCodMedicamento.Enabled = True
				
				Me.txDenomMedicamento.SetFocus()
				
				Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
				Exit Sub
				
			Case 2
				
				' Keeps the Change handlers silent on this blank screen until sMostraTela(3) runs.
				lfTbVz = -1
				
				lfLoading = -1
				lfloadingMsk(0) = -1
				lfloadingMsk(1) = -1
				
				Me.txCodMedicamento.Text = ""
				Me.txDenomMedicamento.Text = ""
				Me.txTipoMedicamento.Text = ""
				Me.lblTipoMedicamento.Caption = ""
				Me.txTipoQuantidade.Text = ""
				Me.lblTipoQuantidade.Caption = ""
				
				Me.txCodMedicamento.Enabled = False
				
				CRTBAR1.CR_SetBotao(6, 1)
				CRTBAR1.CR_SetBotao(7, 1)
				
				lfModoEdicao = 0
				' Skips the reload so the screen stays blank while L99 still clears lfLoading.
				GoTo L99
				
			Case 4
				
				'Coloca o Toolbar nos modo editar
				CRTBAR1.CR_SetBotao(6, 2)
				CRTBAR1.CR_SetBotao(7, 2)
				
				lfModoEdicao = 0
				
			Case 3
				
				lfTbVz = 0
				
				'Coloca o Toolbar nos modo editar
				CRTBAR1.CR_SetBotao(6, 2)
				CRTBAR1.CR_SetBotao(7, 2)
				
				lfModoEdicao = 0
				
		End Select
		
		' Set again here because cases 3, 4 and 0 did not set the flags inside the Select.
		lfLoading = -1
		lfloadingMsk(0) = -1
		lfloadingMsk(1) = -1
		
		' Carrega e/ou exibe registro, caso não esteja vazio.
		
		Dim wCR1 As oSauMedicam
		wCR1 = Me.oSauMdcm
		
		wCR1.CodEmpresa = P_EmpExMed
		wCR1.CodMedicamento = P_mdcCodMedicamento
		wCR1.TotalSet = False
		wCR1.MontaSet()
		
		If wCR1.Retorno <> 0 Then
		Else
			Me.txCodMedicamento.Text = wCR1.CodMedicamento
			Me.txDenomMedicamento.Text = wCR1.DenomMedicamento
			Me.txTipoMedicamento.Text = wCR1.TipoMedicamento
			Me.lblTipoMedicamento.Caption = wCR1.NomeTipoMedicamento
			Me.txTipoQuantidade.Text = wCR1.TipoQuantidade
			Me.lblTipoQuantidade.Caption = wCR1.NomeQtdeMedicamento
			
			' Libera a memória
			wCR1 = Nothing
			
			' The key cannot be changed once a stored record is shown.
			Me.txCodMedicamento.Enabled = False
		End If
		
L99: 
		lfLoading = 0
		'Coloca em Default
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
		
		Exit Sub
L1: 
		Dim lErro As Short
		' A result of 5 resumes at the statement after the failing one; any other result abandons
		' the display and resets the flag and cursor.
		lErro = CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Exibição da Tela")
		
		If lErro = 5 Then
			Resume Next
		End If
		lfLoading = 0
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
	End Sub
	
	''' <summary>
	''' Index is copied to PL1.Indice so PL1_Change knows which field gets the choice: 1 reads table
	''' TPQTDE, 2 reads TPMEDICA. The hourglass set here is cleared by PL1_Change or PL1_TrapError.
	''' </summary>
	Private Sub cmdPLst_Click(ByRef Index As Short)
		
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
		
		Me.PL1.DBClasse = HSIS.BDClasse
		Me.PL1.DBConexao = HSIS.BDConexao
		Me.PL1.Indice = Index
		
		Select Case Index
			Case 1 'Tipo Quantidade
				Me.PL1.Tipo = CRPLst80.crEnumTipoPickList.crPListabela
				Me.PL1.Titulo = "Tipos de Quantidade"
				Me.PL1.Sql = "TPQTDE"
				
			Case 2 'Tipo Medicamento
				Me.PL1.Tipo = CRPLst80.crEnumTipoPickList.crPListabela
				Me.PL1.Titulo = "Tipos de Medicamento"
				Me.PL1.Sql = "TPMEDICA"
				
		End Select
		
		Me.PL1.Ativa()
		
	End Sub
	
	
	
	Private Sub CRTBAR1_Clicado(ByVal Button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
		
		On Error GoTo L4
		
		Select Case Button.Key
			
			Case "SAI"
				VBLibrary.VB6Methods.Unload6(Me)
				Exit Sub
				
			Case "INCLUI", "EDITA", "EXCLUI"
				'não faz nada, só pra evitar que caia o default
				
			Case "SALVA"
				
				' With no insert or edit pending, save does nothing.
				If lfModoEdicao = 0 Then
					Exit Sub 'Qdo entra no campo e não faz nada...
				End If
				
				With Me
					
					' " 15 " passes as 15, while "abc" or "0" stop the save and return focus to
					' the code box.
					If Not VBLibrary.VB6Methods.IsNumeric6(Trim(.txCodMedicamento.Text)) Or Val(Trim(.txCodMedicamento.Text)) = 0 Then
						oErr.CR_Msg(13, 16, "Crítica")
						.txCodMedicamento.SetFocus()
						Exit Sub
					End If
					
					If Trim(.txDenomMedicamento.Text) = "" Then
						oErr.CR_Msg(14, 64, "Crítica")
						.txDenomMedicamento.SetFocus()
						Exit Sub
					End If
					
					If Trim(.txTipoMedicamento.Text) = "" Then
						oErr.CR_Msg(24, 64, "Crítica")
						.cmdPlst.Item(2).SetFocus()
						Exit Sub
					End If
					
					If Trim(.txTipoQuantidade.Text) = "" Then
						oErr.CR_Msg(24, 64, "Crítica")
						.cmdPlst.Item(1).SetFocus()
						Exit Sub
					End If
					
					Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
					
					Dim wCR1 As oSauMedicam
					wCR1 = Me.oSauMdcm
					
					wCR1.CodEmpresa = P_EmpExMed
					wCR1.CodMedicamento = CInt(Me.txCodMedicamento.Text)
					' Copied to the global so the sMostraTela(3) reload after a successful save
					' finds this code.
					P_mdcCodMedicamento = CInt(Me.txCodMedicamento.Text)
					
					wCR1.DenomMedicamento = Me.txDenomMedicamento.Text
					wCR1.TipoMedicamento = Me.txTipoMedicamento.Text
					wCR1.TipoQuantidade = Me.txTipoQuantidade.Text
					
					wCR1.BuscaChave()
					wCR1.Salva(lfModoEdicao)
					
					' Retorno above 2 is shown as a message code, and only 0 counts as success; 1
					' or 2 end silently with the mode unchanged.
					If wCR1.Retorno > 2 Then
						oErr.CR_Msg(wCR1.Retorno, 16, "Salva")
					End If
					
					If wCR1.Retorno = 0 Then
						' Example: inserting code 15 logs "Medicamentos/Inclui/Cód.: 15"; the
						' reload with 3 returns to mode 0 and clears lfTbVz.
						CR77Lib.oAudit.CR_Registra("Medicamentos/" & If(lfModoEdicao = 1, "Inclui", "Edita") & "/Cód.: " & P_mdcCodMedicamento)
						sMostraTela(3)
					End If
					
					' Libera a memória
					wCR1 = Nothing
					
					Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
				End With
				
			Case "CANCELA"
				
				' The mode is zeroed before unloading so QueryUnload does not ask to save.
				If lfModoEdicao = 1 Then
					lfModoEdicao = 0
					VBLibrary.VB6Methods.Unload6(Me)
					Exit Sub
				Else
					CRTBAR1.CR_SetBotao(6, 2)
					CRTBAR1.CR_SetBotao(7, 2)
					
					' Reloads the stored record, discarding edits; pOper 0 leaves lfModoEdicao as
					' it was, hence the reset after it.
					sMostraTela(0)
					lfModoEdicao = 0
				End If
				
		End Select
L3: 
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
		
		Exit Sub
L4: 
		Dim iRetorno As Short
		iRetorno = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
		
		' Any toolbar error is shown, then control returns to L3 to restore the cursor.
		Resume L3
	End Sub
	
	Private Sub Form_Load() Handles MyBase.Load
		setaHelpContextID(Me)
		
		
		Me.Icon = FMDI.Icon
		
		On Error GoTo L0
		
		'Centraliza o Form
		CR77LibView.CR_s76CenterForm(Me)
		
		Me.CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
		Me.CRTBAR1.CR_SetBarra("0002200")
		
		' Must come before sMostraTela, which queries the database through this object.
		With Me.oSauMdcm
			.BD = HSIS.BDConexao
			.TipoBanco = HSIS.BDClasse
		End With

        Me.lblTipoMedicamento.Caption = ""
		Me.lblTipoQuantidade.Caption = ""
		
		lfLoading = -1
		lfloadingMsk(0) = -1
		lfloadingMsk(1) = -1
		
		' 0 opens a new record; any other value loads P_mdcCodMedicamento.
		If P_mdcModoAbre = 0 Then
			sMostraTela(1)
		Else
			sMostraTela(0)
		End If
		
		lfLoading = 0
		Exit Sub
		
L0: 
		CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Abertura")
		VBLibrary.VB6Methods.Unload6(Me)
	End Sub
	
	Private Sub Form_QueryUnload(ByRef Cancel As Short, ByRef UnloadMode As Short) Handles MyBase.QueryUnload
		' Yes presses the toolbar save button from code and cancels this unload so the form stays
		' open; No lets it close without saving.
		If lfModoEdicao Then 'Mudança de registro só com repositório assumido
			If VBLibrary.VB6Methods.MsgBox6("Salva os dados?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Aviso") = MsgBoxResult.Yes Then
				Me.CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crtbs)
				Cancel = -1
			End If
			Exit Sub
		End If
	End Sub
	
	Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
		On Error Resume Next
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
	End Sub
	
	Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change
		
		' False means the picklist closed without a choice, so the fields are left as they were.
		If Status = False Then
			Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
			Exit Sub
		End If
		
		' Setting the text raises that box's Change handler, so a picklist choice on a loaded
		' record switches it to edit mode.
		Select Case Indice
			Case 1 'Tipo Quantidade
				Me.txTipoQuantidade.Text = Me.PL1.Retorno1
				Me.lblTipoQuantidade.Caption = Me.PL1.Retorno2
				
			Case 2 'Tipo Medicamento
				Me.txTipoMedicamento.Text = Me.PL1.Retorno1
				Me.lblTipoMedicamento.Caption = Me.PL1.Retorno2
				
		End Select
		
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
		
	End Sub
	
	Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError
		
		CR77Lib.oErr.CR_TrataErros(CodErro, Descricao, 16, "Picklist")
		
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
		
	End Sub
	
	Private Sub txDenomMedicamento_Change() Handles txDenomMedicamento.Change
		' Or on two Short flags is bitwise, so -1 in either one is nonzero and exits.
		If lfLoading Or lfTbVz Then Exit Sub
		If lfModoEdicao = 1 Then Exit Sub
		
		' A user change to a loaded record moves mode 0 to 2 and gives buttons 6 and 7 the same
		' state that insert uses.
		lfModoEdicao = 2
		
		CRTBAR1.CR_SetBotao(6, 1)
		CRTBAR1.CR_SetBotao(7, 1)
	End Sub
	
	Private Sub txTipoMedicamento_Change() Handles txTipoMedicamento.Change
		If lfLoading Or lfTbVz Then Exit Sub
		If lfModoEdicao = 1 Then Exit Sub
		
		lfModoEdicao = 2
		
		CRTBAR1.CR_SetBotao(6, 1)
		CRTBAR1.CR_SetBotao(7, 1)
	End Sub
	
	Private Sub txTipoQuantidade_Change() Handles txTipoQuantidade.Change
		If lfLoading Or lfTbVz Then Exit Sub
		If lfModoEdicao = 1 Then Exit Sub
		
		lfModoEdicao = 2
		
		CRTBAR1.CR_SetBotao(6, 1)
		CRTBAR1.CR_SetBotao(7, 1)
	End Sub
End Class
