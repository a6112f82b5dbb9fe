' Handles the input boxes of an edit form. Each box's Change handler marks the form as edited by
' setting lfModoEdicao to 2 and enables the toolbar's FieldClear and FieldUndo buttons. Pressing
' Enter checks code boxes against a description lookup, and pressing Enter in txeCEP fills the
' address boxes from a lookup. Plain text boxes skip change tracking while lfLoading or lfTbVz is
' True or lfModoEdicao is 1, while masked boxes check only their own lfloadingMsk slot. PL1_Change
' writes picklist results into a box picked by index, which in turn runs that box's Change
' handler.
Option Strict Off
Option Explicit On
Partial Friend Class f76MedicosEdita
	Inherits VBLibrary.VB6Form
	Dim oMed As New oSauMedico
	
	Dim CPFFormat As String = ""
	''' <summary>
	''' Mask applied to txeCPFNumeroDigito each time it gains focus; the box's LostFocus removes it
	''' again when no value was entered.
	''' </summary>
	Dim CPFmask As String = ""
	Dim DocIdentFormat As String = ""
	''' <summary>
	''' Mask applied to txeDINumero on focus, following the same apply-on-focus, drop-when-empty
	''' cycle as the other masked boxes.
	''' </summary>
	Dim DocIdentmask As String = ""
	''' <summary>
	''' One suppression flag per masked box: 0 txeDtNascimento, 1 txeDIDtEmissao, 2 txeDINumero, 3
	''' txeCPFNumeroDigito, 4 txeCEP, 5 txeNIS; the upper bound 5 gives six slots. While a slot is
	''' nonzero, that box's Change handler ignores edits, and the box's GotFocus sets it back to 0
	''' so the user's typing counts. A new masked box needs its own slot and a larger bound.
	''' </summary>
	Dim lfloadingMsk(5) As Short
	Dim sSenha As String = ""
	Dim NroPisFormat As String = ""
	''' <summary>
	''' Mask applied to txeNIS on focus, alongside clearing its Format.
	''' </summary>
	Dim NroPismask As String = ""
	
	<System.Diagnostics.DebuggerNonUserCode()> _
	Public Sub New()
		InitializeComponents()
	End Sub
	
	''' <summary>
	''' Picklist callback: Indice decides which box receives the chosen code, and Status says
	''' whether anything is to be written at all.
	''' </summary>
	Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change
		
		' With Status False no box is touched and only the mouse pointer is restored.
		If Status = False Then
			MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
			
			Exit Sub
		End If
		
		' Retorno1 is uppercased into the code box for every index, and Retorno2 goes into a label
		' for indices 1 and 5 only; an Indice outside 1 to 5 writes nothing.
		Select Case Indice
			Case 1 'Nacionalidade
				' Writing txNacionalidade.Text runs txNacionalidade_Change, which clears lblNacion
				' while tracking is active, so the caption must be assigned after the text or it
				' would be wiped.
				txNacionalidade.Text = UCase(PL1.Retorno1)
				lblNacion.Caption = CStr(PL1.Retorno2)
			Case 2 'Estado Doc ident
				txDIEstado.Text = UCase(PL1.Retorno1)
			Case 3 'Estado residencia
				txUF.Text = UCase(PL1.Retorno1)
			Case 4 'Estado CRM
				txUFCRM.Text = UCase(PL1.Retorno1)
			Case 5 'Especialid Medica
				txEspecMedica.Text = UCase(PL1.Retorno1)
				lbEspecMedica.Caption = CStr(PL1.Retorno2)
		End Select
		
		' Reached on every chosen index, so the pointer is always reset after a picklist result.
		MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
	End Sub
	
	''' <summary>
	''' Picklist failures go to the shared error handler with "Picklist" as the origin label, and
	''' the pointer is reset so it is not left in a busy state.
	''' </summary>
	Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError
		CR77Lib.oErr.CR_TrataErros(CodErro, Descricao, 16, "Picklist")
		MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
	End Sub
	
	
	''' <summary>
	''' Plain text box rule, repeated in every non-masked Change handler below: track the edit only
	''' when not loading, lfTbVz is False and lfModoEdicao is not 1. Because the last test is part
	''' of the same condition, no buttons are enabled while lfModoEdicao is 1; keep all these
	''' handlers in step when changing the rule.
	''' </summary>
	Private Sub txBairro_Change() Handles txBairro.Change
		If lfLoading = False And lfTbVz = False And lfModoEdicao <> 1 Then
			lfModoEdicao = 2
			CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.FieldClear, CRToolBar80.crEnumTBBotaoStatus.enabled)
			CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.FieldUndo, CRToolBar80.crEnumTBBotaoStatus.enabled)
		End If
	End Sub


	Private Sub txCompl_Change() Handles txCompl.Change
		If lfLoading = False And lfTbVz = False And lfModoEdicao <> 1 Then
			lfModoEdicao = 2
			CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.FieldClear, CRToolBar80.crEnumTBBotaoStatus.enabled)
			CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.FieldUndo, CRToolBar80.crEnumTBBotaoStatus.enabled)
		End If
	End Sub
	
	Private Sub txDIEstado_Change() Handles txDIEstado.Change
		If lfLoading = False And lfTbVz = False And lfModoEdicao <> 1 Then
			lfModoEdicao = 2
			CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.FieldClear, CRToolBar80.crEnumTBBotaoStatus.enabled)
			CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.FieldUndo, CRToolBar80.crEnumTBBotaoStatus.enabled)
		End If
	End Sub
	
	Private Sub txDIEstado_KeyPress(ByRef KeyAscii As Short) Handles txDIEstado.KeyPress
		' KeyAscii 13 is Enter; other keys pass through unvalidated.
		If KeyAscii = 13 Then
			' A blank box is accepted without a lookup, so the field may be left empty.
			If Trim(txDIEstado.Text) <> "" Then
				' Uppercasing before the lookup means "sp" and "SP" resolve the same key; the
				' assignment also runs txDIEstado_Change.
				txDIEstado.Text = UCase(txDIEstado.Text)
				' An empty description means the code is unknown under "ESTADO": message 24 is
				' shown and focus stays in the box.
				If CR77Lib.oModObj.CR_fGetDescrCarac("ESTADO", txDIEstado.Text) = "" Then
					CR77Lib.oErr.CR_Msg(24, 16, "Crítica")
					txDIEstado.SetFocus()
					Exit Sub
				End If
			End If
		End If
	End Sub

	''' <summary>
	''' Leaving the box by Tab or mouse only uppercases the text; no lookup is done, so an unknown
	''' code can remain here.
	''' </summary>
	Private Sub txDIEstado_LostFocus() Handles txDIEstado.LostFocus
		txDIEstado.Text = UCase(txDIEstado.Text)
	End Sub

	Private Sub txDIOrgaoEmissor_Change() Handles txDIOrgaoEmissor.Change
		If lfLoading = False And lfTbVz = False And lfModoEdicao <> 1 Then
			lfModoEdicao = 2
			CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.FieldClear, CRToolBar80.crEnumTBBotaoStatus.enabled)
			CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.FieldUndo, CRToolBar80.crEnumTBBotaoStatus.enabled)
		End If
	End Sub


	''' <summary>
	''' Masked box rule, shared by every txe box: only the box's lfloadingMsk slot gates tracking.
	''' lfLoading and lfTbVz are not consulted. lfModoEdicao becomes 2 unless it is 1, but unlike
	''' the plain boxes the buttons are enabled even when it is 1.
	''' </summary>
	Private Sub txeCEP_Change() Handles txeCEP.Change
		If lfloadingMsk(4) = 0 Then
			If lfModoEdicao <> 1 Then lfModoEdicao = 2
			CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.FieldClear, CRToolBar80.crEnumTBBotaoStatus.enabled)
			CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.FieldUndo, CRToolBar80.crEnumTBBotaoStatus.enabled)
		End If
	End Sub
	
	'UPGRADE_WARNING: Event txeCEP.GotFocus has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="E1EFC83D-BA75-476A-94EF-49725B4659AE"'
	Private Sub txeCEP_GotFocus() Handles txeCEP.GotFocus
		' Clearing slot 4 before setting the mask lets the Change fired by the mask assignment,
		' and any typing after it, count as edits.
		lfloadingMsk(4) = 0
		' Fixed layout of five digits, a hyphen and three digits.
		txeCEP.Mask = "#####-###"
		
	End Sub
	
	'UPGRADE_WARNING: Event txeCEP.KeyDown has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="2EED02CB-5C0E-4DC1-AE94-4FAA3A30F51A"'
	Private Sub txeCEP_KeyDown(ByRef KeyCode As Short, ByRef Shift As Short) Handles txeCEP.KeyDown
		' Enter starts an address search using the current txRua text and the value read from
		' txeCEP; the search fills I_LogrCep.
		If KeyCode = 13 Then
			If CR77Lib.CR_f77BuscaLogradouro(txRua.Text, CRLib80.CRBiblioteca.GetTextBoxValue(txeCEP), CR77Lib.I_LogrCep) = True Then
				' Each of these four assignments runs that box's Change handler, so a successful
				' search marks the form edited when tracking is active.
				txRua.Text = CR77Lib.I_LogrCep.NoLogr
				txBairro.Text = CR77Lib.I_LogrCep.Bairro
				txMunic.Text = CR77Lib.I_LogrCep.Cidade
				txUF.Text = CR77Lib.I_LogrCep.UnidFed
			End If
		End If
	End Sub
	
	'UPGRADE_WARNING: Event txeCEP.LostFocus has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="E1EFC83D-BA75-476A-94EF-49725B4659AE"'
	Private Sub txeCEP_LostFocus() Handles txeCEP.LostFocus
		
		' When no value was entered, mask and text are both cleared so the box shows blank instead
		' of an empty mask; the next GotFocus puts the mask back.
		If CRLib80.CRBiblioteca.GetTextBoxValue(txeCEP) = "" Then
			txeCEP.Mask = ""
			txeCEP.Text = ""
		End If
		
	End Sub
	
	Private Sub txeCPFNumeroDigito_Change() Handles txeCPFNumeroDigito.Change
		If lfloadingMsk(3) = 0 Then
			If lfModoEdicao <> 1 Then lfModoEdicao = 2
			CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.FieldClear, CRToolBar80.crEnumTBBotaoStatus.enabled)
			CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.FieldUndo, CRToolBar80.crEnumTBBotaoStatus.enabled)
		End If
	End Sub
	
	'UPGRADE_WARNING: Event txeCPFNumeroDigito.GotFocus has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="E1EFC83D-BA75-476A-94EF-49725B4659AE"'
	Private Sub txeCPFNumeroDigito_GotFocus() Handles txeCPFNumeroDigito.GotFocus
		' Same reset-then-mask step as txeCEP, using slot 3.
		lfloadingMsk(3) = 0
		txeCPFNumeroDigito.Mask = CPFmask
	End Sub
	
	'UPGRADE_WARNING: Event txeCPFNumeroDigito.LostFocus has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="E1EFC83D-BA75-476A-94EF-49725B4659AE"'
	Private Sub txeCPFNumeroDigito_LostFocus() Handles txeCPFNumeroDigito.LostFocus
		
		' Same drop-when-empty step as txeCEP.
		If CRLib80.CRBiblioteca.GetTextBoxValue(txeCPFNumeroDigito) = "" Then
			txeCPFNumeroDigito.Mask = ""
			txeCPFNumeroDigito.Text = ""
		End If
		
	End Sub
	
	Private Sub txeDIDtEmissao_Change() Handles txeDIDtEmissao.Change
		If lfloadingMsk(1) = 0 Then
			If lfModoEdicao <> 1 Then lfModoEdicao = 2
			CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.FieldClear, CRToolBar80.crEnumTBBotaoStatus.enabled)
			CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.FieldUndo, CRToolBar80.crEnumTBBotaoStatus.enabled)
		End If
	End Sub
	
	'UPGRADE_WARNING: Event txeDIDtEmissao.GotFocus has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="E1EFC83D-BA75-476A-94EF-49725B4659AE"'
	Private Sub txeDIDtEmissao_GotFocus() Handles txeDIDtEmissao.GotFocus
		' Slot 1 reset before applying the date layout of two, two and four digits.
		lfloadingMsk(1) = 0
		txeDIDtEmissao.Mask = "##/##/####"
		
	End Sub
	
	'UPGRADE_WARNING: Event txeDIDtEmissao.LostFocus has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="E1EFC83D-BA75-476A-94EF-49725B4659AE"'
	Private Sub txeDIDtEmissao_LostFocus() Handles txeDIDtEmissao.LostFocus
		
		If CRLib80.CRBiblioteca.GetTextBoxValue(txeDIDtEmissao) = "" Then
			txeDIDtEmissao.Mask = ""
			txeDIDtEmissao.Text = ""
		End If
		
	End Sub
	
	Private Sub txeDINumero_Change() Handles txeDINumero.Change
		If lfloadingMsk(2) = 0 Then
			If lfModoEdicao <> 1 Then lfModoEdicao = 2
			CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.FieldClear, CRToolBar80.crEnumTBBotaoStatus.enabled)
			CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.FieldUndo, CRToolBar80.crEnumTBBotaoStatus.enabled)
		End If
	End Sub
	
	'UPGRADE_WARNING: Event txeDINumero.GotFocus has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="E1EFC83D-BA75-476A-94EF-49725B4659AE"'
	Private Sub txeDINumero_GotFocus() Handles txeDINumero.GotFocus
		' Slot 2 reset before applying DocIdentmask.
		lfloadingMsk(2) = 0
		txeDINumero.Mask = DocIdentmask
	End Sub
	
	'UPGRADE_WARNING: Event txeDINumero.LostFocus has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="E1EFC83D-BA75-476A-94EF-49725B4659AE"'
	Private Sub txeDINumero_LostFocus() Handles txeDINumero.LostFocus
		
		If CRLib80.CRBiblioteca.GetTextBoxValue(txeDINumero) = "" Then
			txeDINumero.Mask = ""
			txeDINumero.Text = ""
		End If
		
	End Sub
	
	Private Sub txeDtNascimento_Change() Handles txeDtNascimento.Change
		If lfloadingMsk(0) = 0 Then
			If lfModoEdicao <> 1 Then lfModoEdicao = 2
			CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.FieldClear, CRToolBar80.crEnumTBBotaoStatus.enabled)
			CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.FieldUndo, CRToolBar80.crEnumTBBotaoStatus.enabled)
		End If
	End Sub
	
	'UPGRADE_WARNING: Event txeDtNascimento.GotFocus has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="E1EFC83D-BA75-476A-94EF-49725B4659AE"'
	Private Sub txeDtNascimento_GotFocus() Handles txeDtNascimento.GotFocus
		' Slot 0 reset before applying the date layout of two, two and four digits.
		lfloadingMsk(0) = 0
		txeDtNascimento.Mask = "##/##/####"
		
	End Sub
	
	'UPGRADE_WARNING: Event txeDtNascimento.LostFocus has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="E1EFC83D-BA75-476A-94EF-49725B4659AE"'
	Private Sub txeDtNascimento_LostFocus() Handles txeDtNascimento.LostFocus
		
		If CRLib80.CRBiblioteca.GetTextBoxValue(txeDtNascimento) = "" Then
			txeDtNascimento.Mask = ""
			txeDtNascimento.Text = ""
		End If
		
	End Sub
	
	Private Sub txeNIS_Change() Handles txeNIS.Change
		If lfloadingMsk(5) = 0 Then
			If lfModoEdicao <> 1 Then lfModoEdicao = 2
			CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.FieldClear, CRToolBar80.crEnumTBBotaoStatus.enabled)
			CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.FieldUndo, CRToolBar80.crEnumTBBotaoStatus.enabled)
		End If
	End Sub
	
	'UPGRADE_WARNING: Event txeNIS.GotFocus has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="E1EFC83D-BA75-476A-94EF-49725B4659AE"'
	Private Sub txeNIS_GotFocus() Handles txeNIS.GotFocus
		' Slot 5 reset before the mask and format change, so the Change events these fire are
		' tracked.
		lfloadingMsk(5) = 0
		' NIS uses its own NroPismask. Format is cleared so editing works on the
		' masked text only.
		txeNIS.Mask = NroPismask
		txeNIS.Format = ""
	End Sub
	
	'UPGRADE_WARNING: Event txeNIS.LostFocus has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="E1EFC83D-BA75-476A-94EF-49725B4659AE"'
	Private Sub txeNIS_LostFocus() Handles txeNIS.LostFocus
		
		' Same drop-when-empty step as the other masked boxes.
		If CRLib80.CRBiblioteca.GetTextBoxValue(txeNIS) = "" Then
			txeNIS.Mask = ""
			txeNIS.Text = ""
		End If
		
	End Sub
	
	Private Sub txFax_Change() Handles txFax.Change
		If lfLoading = False And lfTbVz = False And lfModoEdicao <> 1 Then
			lfModoEdicao = 2
			CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.FieldClear, CRToolBar80.crEnumTBBotaoStatus.enabled)
			CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.FieldUndo, CRToolBar80.crEnumTBBotaoStatus.enabled)
		End If
	End Sub
	
	Private Sub txMatricMT_Change() Handles txMatricMT.Change
		If lfLoading = False And lfTbVz = False And lfModoEdicao <> 1 Then
			lfModoEdicao = 2
			CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.FieldClear, CRToolBar80.crEnumTBBotaoStatus.enabled)
			CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.FieldUndo, CRToolBar80.crEnumTBBotaoStatus.enabled)
		End If
	End Sub
	
	
	Private Sub txMunic_Change() Handles txMunic.Change
		If lfLoading = False And lfTbVz = False And lfModoEdicao <> 1 Then
			lfModoEdicao = 2
			CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.FieldClear, CRToolBar80.crEnumTBBotaoStatus.enabled)
			CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.FieldUndo, CRToolBar80.crEnumTBBotaoStatus.enabled)
		End If
	End Sub
	
	Private Sub txNacionalidade_Change() Handles txNacionalidade.Change
		If lfLoading = False And lfTbVz = False And lfModoEdicao <> 1 Then
			lfModoEdicao = 2
			CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.FieldClear, CRToolBar80.crEnumTBBotaoStatus.enabled)
			CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.FieldUndo, CRToolBar80.crEnumTBBotaoStatus.enabled)
			' The description belongs to the previous code, so it is cleared on any tracked edit;
			' the Enter lookup or PL1_Change fills it again. During loading the caption is left
			' intact because the condition fails.
			lblNacion.Caption = ""
		End If
	End Sub
	
	Private Sub txNacionalidade_KeyPress(ByRef KeyAscii As Short) Handles txNacionalidade.KeyPress
		Dim desc As String = ""
		If KeyAscii = 13 Then
			If Trim(txNacionalidade.Text) <> "" Then
				txNacionalidade.Text = UCase(txNacionalidade.Text)
				' The lookup uses the "NACIONAL" category; a non-empty result is both the validity
				' test and the text shown in lblNacion.
				desc = CR77Lib.oModObj.CR_fGetDescrCarac("NACIONAL", txNacionalidade.Text)
				If desc = "" Then
					CR77Lib.oErr.CR_Msg(24, 16, "Crítica")
					txNacionalidade.SetFocus()
					Exit Sub
				Else
					lblNacion.Caption = desc
				End If
			End If
		End If
	End Sub
	
	Private Sub txNro_Change() Handles txNro.Change
		If lfLoading = False And lfTbVz = False And lfModoEdicao <> 1 Then
			lfModoEdicao = 2
			CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.FieldClear, CRToolBar80.crEnumTBBotaoStatus.enabled)
			CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.FieldUndo, CRToolBar80.crEnumTBBotaoStatus.enabled)
		End If
	End Sub
	
	Private Sub txNroCRM_Change() Handles txNroCRM.Change
		If lfLoading = False And lfTbVz = False And lfModoEdicao <> 1 Then
			lfModoEdicao = 2
			CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.FieldClear, CRToolBar80.crEnumTBBotaoStatus.enabled)
			CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.FieldUndo, CRToolBar80.crEnumTBBotaoStatus.enabled)
		End If
	End Sub
	
	Private Sub txObservacao_Change() Handles txObservacao.Change
		If lfLoading = False And lfTbVz = False And lfModoEdicao <> 1 Then
			lfModoEdicao = 2
			CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.FieldClear, CRToolBar80.crEnumTBBotaoStatus.enabled)
			CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.FieldUndo, CRToolBar80.crEnumTBBotaoStatus.enabled)
		End If
	End Sub
	
	Private Sub txEmail_Change() Handles txEMail.Change
		If lfLoading = False And lfTbVz = False And lfModoEdicao <> 1 Then
			lfModoEdicao = 2
			CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.FieldClear, CRToolBar80.crEnumTBBotaoStatus.enabled)
			CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.FieldUndo, CRToolBar80.crEnumTBBotaoStatus.enabled)
		End If
	End Sub
	
	Private Sub txInternet_Change() Handles txInternet.Change
		If lfLoading = False And lfTbVz = False And lfModoEdicao <> 1 Then
			lfModoEdicao = 2
			CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.FieldClear, CRToolBar80.crEnumTBBotaoStatus.enabled)
			CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.FieldUndo, CRToolBar80.crEnumTBBotaoStatus.enabled)
		End If
	End Sub
	
	Private Sub txEspecMedica_Change() Handles txEspecMedica.Change
		If lfLoading = False And lfTbVz = False And lfModoEdicao <> 1 Then
			lfModoEdicao = 2
			CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.FieldClear, CRToolBar80.crEnumTBBotaoStatus.enabled)
			CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.FieldUndo, CRToolBar80.crEnumTBBotaoStatus.enabled)
		End If
	End Sub
	Private Sub txNome_Change() Handles txNome.Change
		If lfLoading = False And lfTbVz = False And lfModoEdicao <> 1 Then
			lfModoEdicao = 2
			CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.FieldClear, CRToolBar80.crEnumTBBotaoStatus.enabled)
			CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.FieldUndo, CRToolBar80.crEnumTBBotaoStatus.enabled)
		End If
	End Sub
	
	Private Sub txRua_Change() Handles txRua.Change
		If lfLoading = False And lfTbVz = False And lfModoEdicao <> 1 Then
			lfModoEdicao = 2
			CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.FieldClear, CRToolBar80.crEnumTBBotaoStatus.enabled)
			CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.FieldUndo, CRToolBar80.crEnumTBBotaoStatus.enabled)
		End If
	End Sub
	
	Private Sub txSenha_Change() Handles txSenha.Change
		If lfLoading = False And lfTbVz = False And lfModoEdicao <> 1 Then
			lfModoEdicao = 2
			CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.FieldClear, CRToolBar80.crEnumTBBotaoStatus.enabled)
			CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.FieldUndo, CRToolBar80.crEnumTBBotaoStatus.enabled)
		End If
	End Sub
	
	Private Sub txTel_Change() Handles txTel.Change
		If lfLoading = False And lfTbVz = False And lfModoEdicao <> 1 Then
			lfModoEdicao = 2
			CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.FieldClear, CRToolBar80.crEnumTBBotaoStatus.enabled)
			CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.FieldUndo, CRToolBar80.crEnumTBBotaoStatus.enabled)
		End If
	End Sub
	
	Private Sub txUF_Change() Handles txUF.Change
		If lfLoading = False And lfTbVz = False And lfModoEdicao <> 1 Then
			lfModoEdicao = 2
			CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.FieldClear, CRToolBar80.crEnumTBBotaoStatus.enabled)
			CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.FieldUndo, CRToolBar80.crEnumTBBotaoStatus.enabled)
		End If
	End Sub
	
	''' <summary>
	''' Same Enter validation as txDIEstado against "ESTADO": blank is allowed, and an unknown code
	''' gives message 24 and keeps focus.
	''' </summary>
	Private Sub txUF_KeyPress(ByRef KeyAscii As Short) Handles txUF.KeyPress
		If KeyAscii = 13 Then
			If Trim(txUF.Text) <> "" Then
				txUF.Text = UCase(txUF.Text)
				If CR77Lib.oModObj.CR_fGetDescrCarac("ESTADO", txUF.Text) = "" Then
					CR77Lib.oErr.CR_Msg(24, 16, "Crítica")
					txUF.SetFocus()
					Exit Sub
				End If
			End If
		End If
	End Sub
	
	''' <summary>
	''' Uppercases on leave without a lookup, like txDIEstado_LostFocus.
	''' </summary>
	Private Sub txUF_LostFocus() Handles txUF.LostFocus
		txUF.Text = UCase(txUF.Text)
	End Sub
	
	Private Sub txUFCRM_Change() Handles txUFCRM.Change
		If lfLoading = False And lfTbVz = False And lfModoEdicao <> 1 Then
			lfModoEdicao = 2
			CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.FieldClear, CRToolBar80.crEnumTBBotaoStatus.enabled)
			CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.FieldUndo, CRToolBar80.crEnumTBBotaoStatus.enabled)
		End If
	End Sub
	
	''' <summary>
	''' Same Enter validation against "ESTADO". There is no Exit Sub here, but nothing follows the
	''' check, so the outcome matches the other two state boxes.
	''' </summary>
	Private Sub txUFCRM_KeyPress(ByRef KeyAscii As Short) Handles txUFCRM.KeyPress
		If KeyAscii = 13 Then
			If Trim(txUFCRM.Text) <> "" Then
				txUFCRM.Text = UCase(txUFCRM.Text)
				If CR77Lib.oModObj.CR_fGetDescrCarac("ESTADO", txUFCRM.Text) = "" Then
					CR77Lib.oErr.CR_Msg(24, 16, "Crítica")
					txUFCRM.SetFocus()
				End If
			End If
		End If
	End Sub
	
	''' <summary>
	''' Uppercases on leave without a lookup, matching the other state boxes.
	''' </summary>
	Private Sub txUFCRM_LostFocus() Handles txUFCRM.LostFocus
		txUFCRM.Text = UCase(txUFCRM.Text)
	End Sub
End Class
