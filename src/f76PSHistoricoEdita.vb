''' <summary>
''' Edits one stock-movement record (an entry "E" or an exit "S" of a medication on a given date for
''' the current branch and location) and keeps the medication's stock quantity in step with it.
''' Form_Load either loads the record named by the shared P_ globals through sMostraTela or clears
''' the screen for a new one. sSalva validates the fields, writes the movement through oSauMdMv,
''' then adjusts and writes the stock total through oSauMF inside one transaction. lfModoEdicao (0
''' idle, 1 new, 2 edited) decides what saving does, and the lfLoading/lfTbVz flags stop code-driven
''' text changes from marking the form as edited.
''' </summary>
Friend Class f76PSHistoricoEdita
	Inherits VBLibrary.VB6Form

    ' Names this screen uses unqualified: toolbar buttons Salva/Cancela and their states.
    Private Const crSALVA As Short = CRToolBar80.crEnumTBBotoes.CR_TB_SALVA
    Private Const crCANCELA As Short = CRToolBar80.crEnumTBBotoes.CANCELA
    Private Const crHABILITADA As Short = CRToolBar80.crEnumTBBotaoStatus.crTBHabilitado
    Private Const crDESABILITADA As Short = CRToolBar80.crEnumTBBotaoStatus.crTBDesabilitado
	''' <summary>
	''' Movement record: sMostraTela fills the screen from it and sSalva writes through it.
	''' </summary>
	Private oSauMdMv As New oSauMedMovim
	
	''' <summary>
	''' Per-medication stock total, raised or lowered by each saved movement.
	''' </summary>
	Private oSauMF As New oSauMedFarm
	
	'Tipo do Modo de Edição
	Private lfModoEdicao As Short
	
	'Tipo do flag de TBVazio
	Private lfTbVz As Short
	
	'Flag para não entrar em rotinas de Load/Click
	Private lfLoading As Short
	
	'Flag para não entrar nas rotinas de máscara populadas via código
	Private lfloadingMsk(1) As Short
	
	''' <summary>
	''' pOper 1 clears and unlocks the screen for a new record and returns without loading. 2 clears
	''' and locks it and sets lfTbVz. 3 (after a save) and 4 disable Salva/Cancela and then reload.
	''' Any other value, such as 0, matches no case and only reloads the record named by the P_
	''' globals.
	''' </summary>
	Private Sub sMostraTela(ByVal pOper As Short)
		On Error GoTo Trata_Erro
		MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
		
		Select Case pOper
			Case 1
				CRTBAR1.CR_SetBotao(crSALVA, crHABILITADA)
				CRTBAR1.CR_SetBotao(crCANCELA, crHABILITADA)
				lfModoEdicao = 1
				' lfLoading is left at -1 on this early exit; Form_Load resets it after the call.
				lfLoading = -1
				lfloadingMsk(0) = -1
				lfloadingMsk(1) = -1
				txCodMedicamento.Text = ""
				lblDenomMedicamento.Caption = ""
				txeDataRegistro.Text = ""
				opOper(0).Value = True
				txQtde.Text = ""
				txValorAquisicao.Text = ""
				cmdPlst(0).Enabled = True
				txeDataRegistro.Enabled = True
				frOper.Enabled = True
				cmdPlst(0).SetFocus()
				MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
				Exit Sub
			Case 2
				lfTbVz = -1
				lfLoading = -1
				lfloadingMsk(0) = -1
				lfloadingMsk(1) = -1
				txCodMedicamento.Text = ""
				lblDenomMedicamento.Caption = ""
				txeDataRegistro.Text = ""
				opOper(0).Value = True
				txQtde.Text = ""
				txValorAquisicao.Text = ""
				cmdPlst(0).Enabled = False
				txeDataRegistro.Enabled = False
				frOper.Enabled = False
				CRTBAR1.CR_SetBotao(crSALVA, crHABILITADA)
				CRTBAR1.CR_SetBotao(crCANCELA, crHABILITADA)
				lfModoEdicao = 0
				GoTo Trata_Fim
			Case 4
				CRTBAR1.CR_SetBotao(crSALVA, crDESABILITADA)
				CRTBAR1.CR_SetBotao(crCANCELA, crDESABILITADA)
				lfModoEdicao = 0
			Case 3
				lfTbVz = 0
				CRTBAR1.CR_SetBotao(crSALVA, crDESABILITADA)
				CRTBAR1.CR_SetBotao(crCANCELA, crDESABILITADA)
				lfModoEdicao = 0
		End Select
		
		' Raised before the controls are filled so txQtde_Change and txValorAquisicao_Change
		' ignore these assignments and lfModoEdicao stays as set above.
		lfLoading = -1
		lfloadingMsk(0) = -1
		lfloadingMsk(1) = -1
		
		With oSauMdMv
			.CodEmpresa = HSIS.CodEmpresa
			.NroFilial = P_slmNroFilial
			.CodLotacao = P_slmCodLotacao
			.CodMedicamento = P_smfCodMedicamento
			.DataRegistro = P_mmvDataRegistro
			.Operacao = P_mmvOperacao
			.TotalSet = False
			.MontaSet(P_EmpExMed)
			' When the record cannot be loaded, the controls are left as they were and the routine
			' ends.
			If .Retorno <> 0 Then GoTo Trata_Fim
			
			txCodMedicamento.Text = .CodMedicamento
			lblDenomMedicamento.Caption = .DenomMedicamento
			txeDataRegistro.Text = .DataRegistro
			' The pattern gives thousands grouping and two decimals, so 1234.5 shows as 1,234.50
			' in a dot-decimal locale.
			txQtde.Text = VBLibrary.VB6Methods.Format6(.QtdeMovimentada, "#,##0.00", 0, 0)
			If .Operacao = "E" Then
				opOper(0).Value = True
				lblValorAquisicao.Visible = True
				txValorAquisicao.Visible = True
				txValorAquisicao.Text = VBLibrary.VB6Methods.Format6(.ValorAquisicao, "#,##0.00", 0, 0)
			Else
				opOper(1).Value = True
				lblValorAquisicao.Visible = False
				txValorAquisicao.Visible = False
			End If
		End With
		
		' The key fields of a loaded record (medication, date, operation) are locked, so an edit
		' can change only the quantity and the value.
		cmdPlst(0).Enabled = False
		txeDataRegistro.Enabled = False
		frOper.Enabled = False
		
Trata_Fim: 
		lfLoading = 0
		MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
		Exit Sub
		
Trata_Erro: 
		Dim lsRetorno As Short
		' A return of 5 resumes at the statement after the failing one. Any other return leaves
		' the routine.
		lsRetorno = CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Exibição da Tela")
		If lsRetorno = 5 Then
			Resume Next
		End If
		MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
	End Sub
	
	''' <summary>
	''' Runs validate, movement write, stock adjustment and stock write in that order, all in one
	''' transaction. Any failure rolls back and triggers Cancela through the toolbar.
	''' </summary>
	Private Sub sSalva()
		Dim lfTransacao As Short
		Dim ldQtdeAnterior As Double
		Dim lfExiste As Short
		
		On Error GoTo Trata_Erro
		
		' Mode 0 means nothing is pending, so there is nothing to save.
		If lfModoEdicao = 0 Then Exit Sub
		
		' Rejects a code that is not numeric or is zero, such as "abc" or "0".
		If Not VBLibrary.VB6Methods.IsNumeric6(Trim(txCodMedicamento.Text)) Or Val(Trim(txCodMedicamento.Text)) = 0 Then
			CR77Lib.oErr.CR_Msg(13, 16, "Crítica")
			cmdPlst(0).SetFocus()
			Exit Sub
		End If
		
		If Not VBLibrary.VB6Methods.IsDate6(txeDataRegistro.FormattedText) Then
			CR77Lib.oErr.CR_Msg(22, 64, "Crítica")
			txeDataRegistro.SetFocus()
			Exit Sub
		End If
		
		' A blank quantity becomes 0 before the numeric check, and the same is done for the value
		' below.
		If Trim(txQtde.Text) = "" Then txQtde.Text = 0
		If Not VBLibrary.VB6Methods.IsNumeric6(Trim(txQtde.Text)) Then
			CR77Lib.oErr.CR_Msg(24, 64, "Crítica")
			txQtde.SetFocus()
			Exit Sub
		End If
		
		If Trim(txValorAquisicao.Text) = "" Then txValorAquisicao.Text = 0
		If Not VBLibrary.VB6Methods.IsNumeric6(Trim(txValorAquisicao.Text)) Then
			CR77Lib.oErr.CR_Msg(24, 64, "Crítica")
			txValorAquisicao.SetFocus()
			Exit Sub
		End If
		
		MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
		
		With oSauMdMv
			.CodEmpresa = HSIS.CodEmpresa
			.NroFilial = P_slmNroFilial
			.CodLotacao = P_slmCodLotacao
			.CodMedicamento = CInt(txCodMedicamento.Text)
			.DataRegistro = txeDataRegistro.FormattedText
			' Option 0 is the entry (Entrada) option, so it maps to "E"; otherwise the operation
			' is "S".
			.Operacao = If(opOper(0).Value, "E", "S")
			.BuscaChave()
		End With
		
		With oSauMF
			.CodEmpresa = HSIS.CodEmpresa
			.NroFilial = P_slmNroFilial
			.CodLotacao = P_slmCodLotacao
			.CodMedicamento = CInt(txCodMedicamento.Text)
			.TotalSet = False
			.MontaSet(P_EmpExMed)
			' Return codes 0 and 1 are accepted; any other code is shown and the save is abandoned
			' before the transaction opens.
			If .Retorno <> 0 And Not (.Retorno = 1) Then
				CR77Lib.oErr.CR_Msg(.Retorno, 16, "Salva")
				GoTo Trata_Erro
			End If
			' lfExiste = -1 means a stock row already exists; this later picks between Salva(2)
			' and Salva(1).
			lfExiste = .BuscaChave()
		End With
		
		' No transaction is opened when BDClasse is 2. lfTransacao is still raised so the error
		' path knows it may need to roll back.
		If HSIS.BDClasse <> 2 Then HSIS.BDConexao.BeginTrans()
		lfTransacao = -1
		
		With oSauMdMv
			.CodEmpresa = HSIS.CodEmpresa
			.NroFilial = P_slmNroFilial
			.CodLotacao = P_slmCodLotacao
			.CodMedicamento = CInt(txCodMedicamento.Text)
			' The globals are updated so that sMostraTela(3) reloads this record and the audit
			' text names it.
			P_smfCodMedicamento = CInt(txCodMedicamento.Text)
			.DataRegistro = txeDataRegistro.FormattedText
			P_mmvDataRegistro = txeDataRegistro.FormattedText
			If opOper(0).Value Then
				.Operacao = "E"
				.ValorAquisicao = CDbl(txValorAquisicao.Text)
			Else
				.Operacao = "S"
				.ValorAquisicao = 0
			End If
			' When editing, the quantity the object holds from the earlier lookup is kept so its
			' effect on stock can be reversed. A new movement has nothing to reverse.
			If lfModoEdicao <> 1 Then
				ldQtdeAnterior = .QtdeMovimentada
			Else
				ldQtdeAnterior = 0
			End If
			.QtdeMovimentada = CDbl(txQtde.Text)
			.Salva(lfModoEdicao)
			' Return codes up to 2 count as success.
			If .Retorno > 2 Then
				CR77Lib.oErr.CR_Msg(.Retorno, 16, "Salva")
				GoTo Trata_Erro
			End If
		End With
		
		With oSauMF
			.CodEmpresa = HSIS.CodEmpresa
			.NroFilial = P_slmNroFilial
			.CodLotacao = P_slmCodLotacao
			.CodMedicamento = CInt(txCodMedicamento.Text)
			' A new movement adds (entry) or subtracts (exit). With no stock row it starts from
			' zero: an exit of 3 gives -3, and stock of 10 less an exit of 3 gives 7.
			If lfModoEdicao = 1 Then
				If oSauMdMv.Operacao = "E" Then
					If lfExiste = -1 Then
						.Quantidade += oSauMdMv.QtdeMovimentada
					Else
						.Quantidade = oSauMdMv.QtdeMovimentada
					End If
				Else
					If lfExiste = -1 Then
						.Quantidade -= oSauMdMv.QtdeMovimentada
					Else
						.Quantidade = -1 * oSauMdMv.QtdeMovimentada
					End If
				End If
			Else
				' For an edit, the old quantity is swapped for the new one. With stock 20 and an
				' entry changed from 5 to 8, stock becomes 20 - 5 + 8 = 23. The same change on an
				' exit gives 20 + 5 - 8 = 17.
				If oSauMdMv.Operacao = "E" Then
					.Quantidade = .Quantidade - ldQtdeAnterior + oSauMdMv.QtdeMovimentada
				Else
					.Quantidade += ldQtdeAnterior - oSauMdMv.QtdeMovimentada
				End If
			End If
			' Salva(2) updates the existing stock row; Salva(1) inserts a new one.
			If lfExiste = -1 Then
				.Salva(2)
			Else
				.Salva(1)
			End If
			If .Retorno > 2 Then
				CR77Lib.oErr.CR_Msg(.Retorno, 16, "Salva")
				GoTo Trata_Erro
			End If
		End With
		
		If HSIS.BDClasse <> 2 Then HSIS.BDConexao.CommitTrans()
		
		' The audit entry is written only after the commit succeeds.
		CR77Lib.oAudit.CR_Registra("Localização Primeiros Socorros/Histórico/Manutenção/Filial: " & P_slmNroFilial & " Lotação: " & P_slmCodLotacao & " Medicam.:" & P_smfCodMedicamento & " Data: " & P_mmvDataRegistro)
		
		' Locks the screen again and reloads the saved record from the updated globals.
		Call sMostraTela(3)
		MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
		Exit Sub
		
Trata_Erro: 
		' Err.Number is 0 when control arrives here after a Retorno message has already been
		' shown, so only runtime errors are reported here.
		If Err.Number <> 0 Then Call CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString(), 16, "Salva")
		If lfTransacao <> 0 Then
			lfTransacao = 0
			If HSIS.BDClasse <> 2 Then HSIS.BDConexao.RollbackTrans()
		End If
		' Cancela closes the form for a new record and redisplays the stored record for an edit.
		CRTBAR1.CR_ClicaBotao(crCANCELA)
		MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
	End Sub
	
	'UPGRADE_NOTE: Event cmdPlst.Click não foi atualizado. Clique aqui para obter mais informações: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="69021A42-0131-4569-AEA3-3FE451188071"'
	Private Sub cmdPLst_Click(ByRef Index As Short)
		' The pointer is restored in PL1_Change or PL1_TrapError.
		MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
		
		With PL1
			.DBClasse = HSIS.BDClasse
			.DBConexao = HSIS.BDConexao
			.Indice = Index
			Select Case Index
				Case 0
					.Tipo = CType(0, CRPLst80.crEnumTipoPickList)
					.Titulo = "Material (Primeiros Socorros)"
					.Campo1 = "mdcCodMedicamento"
					.Campo2 = "mdcDenomMedicamento"
					' Single quotes are doubled for the SQL literal, so O'X becomes O''X.
					.Sql = "SAU_MEDICAMENTO WHERE mdcCodEmpresa='" & Replace(P_EmpExMed, "'", "''") & "'"
					.SqlOrdCod = "ORDER BY mdcCodMedicamento ASC"
					.SqlOrdAlfa = "ORDER BY mdcDenomMedicamento ASC"
			End Select
			.Ativa()
		End With
	End Sub
	
	Private Sub CRTBAR1_Clicado(ByVal Button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
		On Error GoTo Trata_Erro_Botao
		
		' Dispatches on the key of the toolbar button that was clicked.
		Select Case Button.Key
			Case "SAI"
				VBLibrary.VB6Methods.Unload6(Me)
				Exit Sub
			' These buttons do nothing on this screen.
			Case "INCLUI", "EDITA", "EXCLUI"
			Case "SALVA"
				Call sSalva()
			Case "CANCELA"
				' lfModoEdicao is zeroed before unloading so Form_QueryUnload does not ask to
				' save.
				If lfModoEdicao = 1 Then
					lfModoEdicao = 0
					VBLibrary.VB6Methods.Unload6(Me)
					Exit Sub
				Else
					CRTBAR1.CR_SetBotao(crSALVA, crDESABILITADA)
					CRTBAR1.CR_SetBotao(crCANCELA, crDESABILITADA)
					' Restores the stored values and discards the user's changes.
					Call sMostraTela(0)
					lfModoEdicao = 0
				End If
		End Select
		
Trata_Fim: 
		MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
		Exit Sub
		
Trata_Erro_Botao: 
		Dim lsRetorno As Short
		' The error is shown, then the routine ends through Trata_Fim.
		lsRetorno = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
		Resume Trata_Fim
	End Sub
	
	Private Sub Form_Load() Handles MyBase.Load
		Call CR77Lib.setaHelpContextID(Me)
		Me.Icon = CR77LibView.FMDI.Icon
		On Error GoTo Trata_Erro
		
		CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
		CRTBAR1.CR_SetBarra("0002200")
		
		Call CR77LibView.CR_s76CenterForm(Me)
		
		' Both record objects work on the same connection, so they join the same transaction in
		' sSalva.
		oSauMdMv.BD = HSIS.BDConexao
		oSauMdMv.TipoBanco = HSIS.BDClasse
		oSauMF.BD = HSIS.BDConexao
		oSauMF.TipoBanco = HSIS.BDClasse
		
		lblDenomMedicamento.Caption = ""
		
		'Indica que está em loading
		lfLoading = - 1
		lfloadingMsk(0) = - 1
		lfloadingMsk(1) = - 1
		
		If P_smfModoAbre Then  'Foi dado duploclick na grid
			'Monta a tela
			Call sMostraTela(0)
		Else 'Tem que incluir o registro primeiro
			' sMostraTela(1) returns before its own reset, so the reset that follows here is what
			' turns change tracking back on.
			Call sMostraTela(1)
		End If
		
		'Indica que não está mais em loading
		lfLoading = 0
		
Trata_Fim: 
		Exit Sub
		
Trata_Erro: 
		Dim lsRetorno As Short
		lsRetorno = CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Abertura")
		' If opening fails, the form is closed.
		VBLibrary.VB6Methods.Unload6(Me)
	End Sub
	
	Private Sub Form_QueryUnload(ByRef Cancel As Short, ByRef UnloadMode As Short) Handles MyBase.QueryUnload
		' Any pending mode (1 or 2) prompts before closing. Yes triggers Salva and cancels the
		' close, so the form stays open; No lets it close without saving.
		If lfModoEdicao Then
			If VBLibrary.VB6Methods.MsgBox6("Salva os dados?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Aviso") = MsgBoxResult.Yes Then
				CRTBAR1.CR_ClicaBotao(crSALVA)
				Cancel = - 1
			End If
		End If
	End Sub
	
	Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
		' Errors during unload are ignored.
		On Error Resume Next
		
		MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
		
		
		MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
	End Sub
	
	
	Private Sub opOper_Click(ByRef Index As Short)
		Select Case Index
			Case 0 'Entrada
				lblValorAquisicao.Visible = True
				txValorAquisicao.Visible = True
			Case Else 'OPERAÇÃO_SAIDA
				lblValorAquisicao.Visible = False
				txValorAquisicao.Visible = False
		End Select
	End Sub
	
	''' <summary>
	''' A Status of False means nothing was chosen, so only the pointer is restored.
	''' </summary>
	Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change
		If Status = False Then MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault : Exit Sub
		
		Select Case Indice
			Case 0 'Material
				' The chosen code and name are copied into the screen. No txCodMedicamento Change
				' handler is shown here, so this does not alter lfModoEdicao.
				txCodMedicamento.Text = PL1.Retorno1
				lblDenomMedicamento.Caption = PL1.Retorno2
				
		End Select
		
		MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
	End Sub
	
	Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError
		' Picklist errors are reported and the hourglass is cleared.
		Call CR77Lib.oErr.CR_TrataErros(CodErro, Descricao, 16, "Picklist")
		MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
	End Sub
	
	Private Sub txqtde_KeyPress(ByRef KeyAscii As Short) Handles txQtde.KeyPress
		' Tratando o caractere ponto que não existe na tabela ascii do teclado numérico
		If KeyAscii = 46 Then KeyAscii = 44
		
		' On Enter, non-numeric text becomes 0 and the text is then formatted with two decimals.
		If KeyAscii = 13 Then
			If Not VBLibrary.VB6Methods.IsNumeric6(txQtde.Text) Then
				txQtde.Text = 0
			End If
			txQtde.Text = VBLibrary.VB6Methods.Format6(txQtde.Text, "#,##0.00", 0, 0)
		End If
	End Sub
	
	''' <summary>
	''' The text is formatted again whenever the field loses focus.
	''' </summary>
	Private Sub txqtde_LostFocus() Handles txQtde.LostFocus
		txQtde.Text = VBLibrary.VB6Methods.Format6(txQtde.Text, "#,##0.00", 0, 0)
	End Sub
	
	Private Sub txQtde_Change() Handles txQtde.Change
		' The Or is bitwise, so both flags must be 0. A new record stays in mode 1; any other
		' state becomes mode 2 and enables Salva/Cancela.
		If (lfLoading Or lfTbVz) = 0 Then
			If lfModoEdicao <> 1 Then
				lfModoEdicao = 2
				CRTBAR1.CR_SetBotao(crSALVA, crHABILITADA)
				CRTBAR1.CR_SetBotao(crCANCELA, crHABILITADA)
			End If
		End If
	End Sub
	
	Private Sub txValorAquisicao_Change() Handles txValorAquisicao.Change
		' Same rule as txQtde_Change: user edits to the value mark the record as edited.
		If (lfLoading Or lfTbVz) = 0 Then
			If lfModoEdicao <> 1 Then
				lfModoEdicao = 2
				CRTBAR1.CR_SetBotao(crSALVA, crHABILITADA)
				CRTBAR1.CR_SetBotao(crCANCELA, crHABILITADA)
			End If
		End If
	End Sub
	
	Private Sub txValorAquisicao_KeyPress(ByRef KeyAscii As Short) Handles txValorAquisicao.KeyPress
		' Tratando o caractere ponto que não existe na tabela ascii do teclado numérico
		If KeyAscii = 46 Then KeyAscii = 44
		
		' Same handling as txqtde_KeyPress: a dot becomes a comma, and Enter replaces non-numeric
		' text with 0 and formats it.
		If KeyAscii = 13 Then
			If Not VBLibrary.VB6Methods.IsNumeric6(txValorAquisicao.Text) Then
				txValorAquisicao.Text = 0
			End If
			txValorAquisicao.Text = VBLibrary.VB6Methods.Format6(txValorAquisicao.Text, "#,##0.00", 0, 0)
		End If
	End Sub
	
	Private Sub txValorAquisicao_LostFocus() Handles txValorAquisicao.LostFocus
		txValorAquisicao.Text = VBLibrary.VB6Methods.Format6(txValorAquisicao.Text, "#,##0.00", 0, 0)
	End Sub
	
	<System.Diagnostics.DebuggerNonUserCode()> _
	Public Sub New()
		MyBase.New()
		InitializeComponents()
	End Sub
	
	<System.Diagnostics.DebuggerNonUserCode()> _
	Protected Overrides Sub InitializeComponents()
		MyBase.ObjectIsInitializing = True
		InitializeComponent()
		opOper = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {opOper_001, opOper_000})
		cmdPlst = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)(New VBLibrary.VB6CommandButton() {cmdPlst_000})
		MyBase.ObjectIsInitializing = False
	End Sub
End Class
