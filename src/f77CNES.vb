Imports VB = Microsoft.VisualBasic
Friend Class f77CNES
	Inherits VBLibrary.VB6Form
	
	'Variáveis de Classes utilizadas no formulário
	Private oCadCNES As New o77CadCNES
	
	'Variáveis da Máscara de Edição
	Private CodMnIBGEmask As String = ""
	
	Private lsUsrPrivInd As String = ""
	Private CodMnIBGEformat As String = ""
	
	Private sql As String = ""
	
	Private lfModoEdicao As Short
	Private lfLoading As Boolean
	Private lfBuscando As Boolean
	
	Private Sub sBuscaCNES()
		On Error GoTo Trata_Erro
		
		Dim iLine As Short
		
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
		
		With grCNES
			' Dropping to the header row first clears the rows from a previous load.
			.Rows = 1
			' Pre-sizes the grid to fill its visible height, so it shows blank rows when there are
			' fewer records; the loop adds rows once they are used up.
			.Rows = CInt(.Height / 230)
		End With 
		
		With oCadCNES
			lfBuscando = True
			.TotalSet = True
			Call .MontaSet()
			' Row 0 holds the column headings, so data starts at row 1.
			iLine = 1
			Do While .Retorno = 0 
				With grCNES
					.Row = iLine
					.Col = 0
					'UPGRADE_WARNING: Orientação de {7F2AFFE1-50FD-4662-BCE8-CC8795302E2F}5 foi atualizada. Clique aqui para obter mais informações: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="ED6BD969-0E6C-487D-81D4-1FBB29FC4242"'
					.set_ColAlignment(0, 5)
					.Text = oCadCNES.codCNES
					.Col = 1
					'UPGRADE_WARNING: Orientação de {7F2AFFE1-50FD-4662-BCE8-CC8795302E2F}2 foi atualizada. Clique aqui para obter mais informações: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="ED6BD969-0E6C-487D-81D4-1FBB29FC4242"'
					.set_ColAlignment(1, 2)
					.Text = oCadCNES.NomeUnidade
					.Col = 2
					'UPGRADE_WARNING: Orientação de {7F2AFFE1-50FD-4662-BCE8-CC8795302E2F}5 foi atualizada. Clique aqui para obter mais informações: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="ED6BD969-0E6C-487D-81D4-1FBB29FC4242"'
					.set_ColAlignment(2, 5)
					' The check box is labelled "Desabilitada", so a stored 1 means disabled and
					' the "Habilitada" column shows the inverse.
					.Text = If(oCadCNES.Habilitado = 1, "Não", "Sim")
					iLine = iLine + 1
					If iLine > .Rows - 1 Then
						.Rows = iLine + 1
					End If
				End With 
				Call .LeProximo()
				' Lets the form repaint while a long result set is read.
				VBLibrary.VB6Methods.DoEvents6()
			Loop 
		End With 
		
Sai:
		lfBuscando = False
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
		Exit Sub
		
Trata_Erro: 
		' iLine is reused only to receive the error dialog's result.
		iLine = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Exibição da Tela", 0)
		Resume Sai
	End Sub
	
	Private Sub chkHabilitado_Click() Handles chkHabilitado.Click
		If Not lfLoading Then
			CRTBAR1.CR_SetBarra("2221100") 'Seta Barra Button()
		End If
	End Sub
	
	Private Sub cmdPlist_Click(ByRef Index As Short)
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
		
		PL1.DBConexao = HSIS.BDConexao 'passagem de conexão para picklist
		PL1.DBClasse = HSIS.BDClasse 'passagem de objeto de BD
		
		' PL1_Change gets this index back and uses it to pick which fields to fill: 1 for state, 4
		' for street type.
		PL1.Indice = Index 'seleciona index a ser atualizado pelo retorno do picklist
		
		Select Case Index 'Tabela
			Case 1
				PL1.Tipo = CType(1, CRPLst80.crEnumTipoPickList)
				PL1.Titulo = "Estados" 'título da janela do picklist
				PL1.Sql = "ESTADO" 'sql que define o picklist
			Case 4
				PL1.Tipo = CType(1, CRPLst80.crEnumTipoPickList)
				PL1.Titulo = "Tipos de Logradouros" 'título da janela do picklist
				PL1.Sql = "TPLOGRAD" 'sql que define o picklist
		End Select 
		
		PL1.Ativa()
		
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
	End Sub
	
	''' <summary>
	''' Toolbar of the screen, joined in New. INCLUI opens an empty unit, EDITA (also reached by
	''' double-clicking a row) opens the unit picked in the grid for editing, SALVA writes it (mode 1
	''' inserts, 2 updates), EXCLUI deletes the picked unit and CANCELA drops the edits.
	''' </summary>
	Private Sub CRTBAR1_Clicado(ByVal Button As VBLibrary.VB6Button)
		
		Dim iRet As Short
		
		On Error GoTo Trata_Erro
		
		Select Case Button.Key
			Case "SAI"
				VBLibrary.VB6Methods.Unload6(Me)
				Exit Sub
				
			Case "INCLUI"
				If Not CR77Lib.CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crPrvIncluir, 0) Then Exit Sub
				Call sLimpaTela()
				txCodCNES.Text = ""
				txCodCNES.Enabled = True
				frEdicao.Enabled = True
				lfModoEdicao = 1
				Call CRTBAR1.CR_SetBarra("2222100")
				txCodCNES.SetFocus()
				
			Case "EDITA"
				If Not CR77Lib.CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crAltera, 0) Then Exit Sub
				If Trim(txCodCNES.Text) = "" Then Exit Sub
				Call sMostraCNES()
				frEdicao.Enabled = True
				txCodCNES.Enabled = False
				lfModoEdicao = 2
				Call CRTBAR1.CR_SetBarra("2222100")
				txNomeCNES.SetFocus()
				
			Case "SALVA"
				' Saving an edit is also checked against the insert privilege.
				If Not CR77Lib.CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crPrvIncluir, 0) Then Exit Sub
				If lfModoEdicao = 0 Then Exit Sub
				If Trim(txCodCNES.Text) = "" Then
					Call oErr.CR_Msg(24, 16, "Crítica")
					txCodCNES.SetFocus()
					Exit Sub
				End If
				If Trim(txNomeCNES.Text) = "" Then
					Call oErr.CR_Msg(24, 16, "Crítica")
					txNomeCNES.SetFocus()
					Exit Sub
				End If
				Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
				With oCadCNES
					.codCNES = Trim(txCodCNES.Text)
					.NomeUnidade = txNomeCNES.Text
					.CodTipoLogradouro = txESCodTpLograd.Text
					.TipoLogradouro = txESDenTpLograd.Text
					.EndRua = txEndRua.Text
					.EndNumero = txEndNumero.Text
					.EndComplem = txEndComplem.Text
					.EndBairro = txEndBairro.Text
					.EndCidade = txEndCidade.Text
					.EndEstado = txEndEstado.Text
					.EndCEP = txeEndCep.Text
					.Telefone = txTelefone.Text
					.Ramal = txRamal.Text
					.CodMunIBGE = txeCodMunIBGE.Text
					.Email = txEMail.Text
					.Habilitado = chkHabilitado.Value
					.BuscaChave()
					.Salva(lfModoEdicao)
					If .Retorno > 2 Then
						Call oErr.CR_Msg(.Retorno, 16, "Salva")
					ElseIf .Retorno = 0 Then
						Call CR77Lib.oAudit.CR_Registra("Cadastro CNES/" & If(lfModoEdicao = 1, "Inclui", "Edita") & "/Código: " & .codCNES)
						' The saved unit stays on screen, read-only, as after a click on its row.
						lfModoEdicao = 0
						txCodCNES.Text = .codCNES
						Call sBuscaCNES()
						Call sMostraCNES()
						frEdicao.Enabled = False
						Call CRTBAR1.CR_SetBarra("2112100")
					End If
				End With
				
			Case "EXCLUI"
				If Not CR77Lib.CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crPrvExcluir, 0) Then Exit Sub
				If Trim(txCodCNES.Text) = "" Then Exit Sub
				If oErr.CR_Msg(12, 292, "Confirmação") <> vbYes Then Exit Sub
				Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
				With oCadCNES
					.codCNES = Trim(txCodCNES.Text)
					.Exclui()
					If .Retorno = 0 Then
						Call CR77Lib.oAudit.CR_Registra("Cadastro CNES/Exclui/Código: " & .codCNES)
						Call sLimpaTela()
						txCodCNES.Text = ""
						frEdicao.Enabled = False
						Call sBuscaCNES()
						Call CRTBAR1.CR_SetBarra("1222200")
					End If
				End With
				
			Case "CANCELA"
				Call sLimpaTela()
				txCodCNES.Text = ""
				frEdicao.Enabled = False
				lfModoEdicao = 0
				Call CRTBAR1.CR_SetBarra("1222200")
				
		End Select
		
Sai:
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
		Exit Sub
		
Trata_Erro: 
		iRet = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
		Resume Sai
	End Sub
	
	Private Sub Form_Load() Handles MyBase.Load
		
		Call setaHelpContextID(Me)
		
		On Error GoTo Trata_Erro
		
		Me.Left = 45
		Me.Top = 45
		
		'UPGRADE_WARNING: O valor padrão para o argumento Visible de CRTBAR1.CR_MostraTitulo foi alterado de False para True Clique para obter mais informações.
		CRTBAR1.CR_MostraTitulo((HSIS.MostraTituloTBar))
		CRTBAR1.CR_SetBarra("1222200") 'Seta Barra Buttons()
		
		lsUsrPrivInd = O_Priv.CadCNES
		
		lfModoEdicao = 0
		
		With grCNES
			.Cols = 3
			.Rows = CInt(.Height / 230)
			.Row = 0
			'UPGRADE_WARNING: Orientação de {7F2AFFE1-50FD-4662-BCE8-CC8795302E2F}4 foi atualizada. Clique aqui para obter mais informações: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="ED6BD969-0E6C-487D-81D4-1FBB29FC4242"'
			.set_FixedAlignment(0, 4)
			'UPGRADE_WARNING: Orientação de {7F2AFFE1-50FD-4662-BCE8-CC8795302E2F}4 foi atualizada. Clique aqui para obter mais informações: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="ED6BD969-0E6C-487D-81D4-1FBB29FC4242"'
			.set_FixedAlignment(1, 4)
			'UPGRADE_WARNING: Orientação de {7F2AFFE1-50FD-4662-BCE8-CC8795302E2F}4 foi atualizada. Clique aqui para obter mais informações: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="ED6BD969-0E6C-487D-81D4-1FBB29FC4242"'
			.set_FixedAlignment(2, 4)
			.set_ColWidth(0, 1800)
			.set_ColWidth(1, 6000)
			.set_ColWidth(2, 1210)
			.Col = 0
			.Text = "Código"
			.Col = 1
			.Text = "Denominação"
			.Col = 2
			.Text = "Habilitada"
		End With 
		
		' Shows the form before the grid is filled, so it is visible during the load.
		Call Me.Show(0, Nothing) 'Form por cima dos outros
		
		With PL1
			.DBClasse = HSIS.BDClasse
			.DBConexao = HSIS.BDConexao
		End With 
		
		With oCadCNES
			.BDConexao = HSIS.BDConexao
			.BDClasse = HSIS.BDClasse
		End With 
		
		' Change and Click handlers skip the toolbar update while this is True; only sMostraCNES
		' sets it back to False, after a record is found.
		lfLoading = True
		
		' A result above zero means no edit mask was found, so the grid is never loaded and
		' lfLoading stays True.
		If CR77Lib.oModObj.CR_fGetMascEdicao(12, "global", CodMnIBGEmask, CodMnIBGEformat) > 0 Then
			Call VBLibrary.VB6Methods.MsgBox6("Não há máscara de edição para o código do município (IBGE)!", MsgBoxStyle.Critical, "Crítica")
			Exit Sub
		End If
		txeCodMunIBGE.Mask = CodMnIBGEmask
		
		Call sBuscaCNES()
		
		
		Exit Sub
		
Trata_Erro: 
		Dim iRet As Short
		iRet = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Carga Tela", 0)
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
	End Sub
	
	
	Private Sub Form_QueryUnload(ByRef Cancel As Short, ByRef UnloadMode As Short) Handles MyBase.QueryUnload
		' If toolbar button 6 is active and the user confirms, the button is clicked and the close
		' is cancelled, so the form stays open.
		If CRTBAR1.CR_BotaoAtivo(CType(6, CRToolBar80.crEnumTBBotoes)) = True Then
			If oErr.CR_Msg(1, vbYesNo + vbQuestion, "Aviso") = vbYes Then
				Call CRTBAR1.CR_ClicaBotao(CType(6, CRToolBar80.crEnumTBBotoes))
				Cancel = -1
			End If
		End If
	End Sub
	
	Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
		On Error Resume Next
		
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
		
		oCadCNES = Nothing
		
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
	End Sub
	
	''' <summary>
	''' Reads one record by the code in txCodCNES, so callers must fill that box first. If nothing
	''' is found, the fields and lfLoading are left as they were.
	''' </summary>
	Private Sub sMostraCNES()
		On Error GoTo Trata_Erro
		
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
		
		With oCadCNES
			.codCNES = txCodCNES.Text
			.TotalSet = False
			Call .MontaSet()
			
			If .Retorno = 0 Then
				txCodCNES.Text = .codCNES
				txNomeCNES.Text = .NomeUnidade
				txEndRua.Text = .EndRua
				txEndNumero.Text = .EndNumero
				txEndComplem.Text = .EndComplem
				txEndBairro.Text = .EndBairro
				txEndCidade.Text = .EndCidade
				txEndEstado.Text = .EndEstado
				txeEndCep.Text = .EndCEP
				txTelefone.Text = .Telefone
				txRamal.Text = .Ramal
				txeCodMunIBGE.Text = .CodMunIBGE
				txEMail.Text = .Email
				chkHabilitado.Value = .Habilitado
				
				txESCodTpLograd.Text = .CodTipoLogradouro
				txESDenTpLograd.Text = .TipoLogradouro
				frEdicao.Enabled = True
				' The code is the record's key, so it cannot be edited once a record is shown.
				txCodCNES.Enabled = False
				lfLoading = False
				
			End If
		End With 
		
Sai:
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
		Exit Sub
		
Trata_Erro: 
		Dim iRet As Short
		iRet = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Busca os Dados", 0)
		Resume Sai
	End Sub
	
	Private Sub grCNES_Click() Handles grCNES.Click
		If lfBuscando Then Exit Sub
		
		With grCNES
			.Col = 0
			
			' Blank rows from the pre-sized grid have no code; clicking one returns the toolbar to
			' its no-selection state.
			If .Text = "" Then
				Call CRTBAR1.CR_SetBarra("1222200") 'Seta Barra Buttons()
				Exit Sub
			End If
			
			txCodCNES.Text = .Text
			
			.Col = 1
			'UPGRADE_WARNING: Prop value não foi resolvida. Clique aqui para obter mais informações: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
			txNomeCNES.Text = .Text
			
			' Col 0 with ColSel on the last column highlights the whole row.
			.Col = 0
			.ColSel = .Cols - 1
			
			Call sMostraCNES()
			' sMostraCNES enables the edit frame, so a single click leaves the record visible but
			' read-only.
			frEdicao.Enabled = False
			Call CRTBAR1.CR_SetBarra("2112100") 'Seta Barra Buttons()
		End With 
	End Sub
	
	Private Sub grCNES_DblClick() Handles grCNES.DblClick
		If lfBuscando Then Exit Sub
		
		With grCNES
			.Col = 0
			
			If .Text = "" Then
				Call CRTBAR1.CR_SetBarra("1222200") 'Seta Barra Buttons()
				Exit Sub
			End If
			
			txCodCNES.Text = .Text
			
			.Col = 1

            'UPGRADE_WARNING: Prop value não foi resolvida. Clique aqui para obter mais informações: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
			txNomeCNES.Text = .Text
			.ColSel = .Cols - 1
			' Double-click goes straight to the toolbar's edit button instead of only showing the
			' record.
			Call CRTBAR1.CR_ClicaBotao(CType(4, CRToolBar80.crEnumTBBotoes)) ''Alterar Tela em Modo de Alteração
		End With 
	End Sub
	
	'------------------------------------------------------------------------------------------------------------
	' Evento de retorno do Objeto PickList e InputList - ITENS DE OPERAÇÃO
	' utilizado para pegar o retorno
	' da UC e atribuir as variáveis
	'------------------------------------------------------------------------------------------------------------
	Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change
		If Status = True Then
			If Indice = 1 Then 'Estados
				txEndEstado.Text = PL1.Retorno1
			ElseIf Indice = 4 Then 'Tipos de Logradouro
				txESCodTpLograd.Text = PL1.Retorno1
				txESDenTpLograd.Text = PL1.Retorno2
			End If
		Else
			' When the pick list returns no choice, the target fields are cleared.
			If Indice = 1 Then 'Estados
				txEndEstado.Text = ""
			ElseIf Indice = 4 Then 'Tipos de Logradouro
				txESCodTpLograd.Text = ""
				txESDenTpLograd.Text = ""
			End If
		End If
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
	End Sub
	
	'------------------------------------------------------------------------------------------------------------
	' Evento de retorno de erros geridos no componente PickList
	' OBS.: minha trata erros é para forçar o bloqueio do form, pois o erro do componente é
	' exibido em um msgbox que não necessita de ação do usuário para ser retirado
	'------------------------------------------------------------------------------------------------------------
	Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError
		oErr.CR_TrataErros(CodErro, Descricao, 16, "Picklist")
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
	End Sub
	
	Private Sub txeCodMunIBGE_Change() Handles txeCodMunIBGE.Change
		If Not lfLoading Then
			CRTBAR1.CR_SetBarra("2221100") 'Seta Barra Buttons()
		End If
		
	End Sub
	
	Private Sub txeEndCep_Change() Handles txeEndCep.Change
		If Not lfLoading Then
			CRTBAR1.CR_SetBarra("2221100") 'Seta Barra Buttons()
		End If
	End Sub
	
	Private Sub txeEndCep_KeyDown(ByRef KeyCode As Short, ByRef Shift As Short) Handles txeEndCep.KeyDown
		
		If KeyCode = System.Windows.Forms.Keys.Return Then
			' The mask excludes literals, so the lookup gets digits only. On success, street type,
			' street, district, city, state and municipality are overwritten, while number and
			' complement are kept.
			If CR77Lib.CR_f77BuscaLogradouro(txEndRua.Text, CRLib80.CRBiblioteca.GetTextBoxValue(txeEndCep), I_LogrCep) = True Then
				' Each assignment below fires its Change handler and marks the form as edited.
				txESCodTpLograd.Text = I_LogrCep.TpLogr
				txESDenTpLograd.Text = CR77Lib.oModObj.CR_fGetDescrCarac("TPLOGRAD", txESCodTpLograd.Text)
				txEndRua.Text = I_LogrCep.NoLogr
				txEndBairro.Text = I_LogrCep.Bairro
				txEndCidade.Text = I_LogrCep.Cidade
				txEndEstado.Text = I_LogrCep.UnidFed
				txeCodMunIBGE.Text = I_LogrCep.CodMun
			End If
		End If
	End Sub
	
	Private Sub txEMail_Change() Handles txEMail.Change
		If Not lfLoading Then
			CRTBAR1.CR_SetBarra("2221100") 'Seta Barra Buttons()
		End If
		
	End Sub
	
	Private Sub txEndBairro_Change() Handles txEndBairro.Change
		If Not lfLoading Then
			CRTBAR1.CR_SetBarra("2221100") 'Seta Barra Buttons()
		End If
	End Sub
	
	Private Sub txEndCidade_Change() Handles txEndCidade.Change
		If Not lfLoading Then
			CRTBAR1.CR_SetBarra("2221100") 'Seta Barra Buttons()
		End If
	End Sub
	
	Private Sub txEndComplem_Change() Handles txEndComplem.Change
		If Not lfLoading Then
			CRTBAR1.CR_SetBarra("2221100") 'Seta Barra Buttons()
		End If
	End Sub
	
	Private Sub txEndEstado_Change() Handles txEndEstado.Change
		If Not lfLoading Then
			CRTBAR1.CR_SetBarra("2221100") 'Seta Barra Buttons()
		End If
	End Sub
	
	Private Sub txEndEstado_KeyDown(ByRef KeyCode As Short, ByRef Shift As Short) Handles txEndEstado.KeyDown
		If KeyCode = System.Windows.Forms.Keys.Return Then
			If Trim(txEndEstado.Text) = "" Then
				Exit Sub
			End If
			' Upper-cased before the lookup, and the box keeps the upper-cased value. An empty
			' description means the state is unknown, and focus stays here with the value
			' unchanged.
			txEndEstado.Text = UCase(txEndEstado.Text)
			If CR77Lib.oModObj.CR_fGetDescrCarac("ESTADO", txEndEstado.Text) = "" Then
				Call oErr.CR_Msg(24, vbOKOnly + vbInformation, "Crítica")
				txEndEstado.SetFocus()
			End If
		End If
	End Sub
	
	Private Sub txEndNumero_Change() Handles txEndNumero.Change
		If Not lfLoading Then
			CRTBAR1.CR_SetBarra("2221100") 'Seta Barra Buttons()
		End If
	End Sub
	
	Private Sub txEndRua_Change() Handles txEndRua.Change
		If Not lfLoading Then
			CRTBAR1.CR_SetBarra("2221100") 'Seta Barra Buttons()
		End If
	End Sub
	
	Private Sub txESCodTpLograd_Change() Handles txESCodTpLograd.Change
		If Not lfLoading Then
			CRTBAR1.CR_SetBarra("2221100") 'Seta Barra Buttons()
		End If
	End Sub
	
	Private Sub txESCodTpLograd_KeyDown(ByRef KeyCode As Short, ByRef Shift As Short) Handles txESCodTpLograd.KeyDown
		Dim lsDenTpLog As String = ""
		If KeyCode = System.Windows.Forms.Keys.Return Then
			If Trim(txESCodTpLograd.Text) = "" Then
				Exit Sub
			End If
			' Left-pads to two characters: "5" becomes "05", and "12" stays "12".
			txESCodTpLograd.Text = VB.Right("0" & txESCodTpLograd.Text, 2)
			lsDenTpLog = CR77Lib.oModObj.CR_fGetDescrCarac("TPLOGRAD", txESCodTpLograd.Text)
			If lsDenTpLog = "" Then
				Call oErr.CR_Msg(24, vbOKOnly + vbInformation, "Crítica")
				txESCodTpLograd.SetFocus()
				Exit Sub
			End If
			txESDenTpLograd.Text = lsDenTpLog
		End If
	End Sub
	
	Private Sub txNomeCNES_Change() Handles txNomeCNES.Change
		If Not lfLoading Then
			CRTBAR1.CR_SetBarra("2221100") 'Seta Barra Buttons()
		End If
	End Sub
	
	Private Sub txRamal_Change() Handles txRamal.Change
		If Not lfLoading Then
			CRTBAR1.CR_SetBarra("2221100") 'Seta Barra Buttons()
		End If
	End Sub
	
	''' <summary>
	''' Clears every field except the code. lfLoading is held True around the clears so they do not
	''' mark the form as edited.
	''' </summary>
	Private Sub sLimpaTela()
		On Error Resume Next
		
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
		
		lfLoading = True
		lfModoEdicao = 0
		
		txNomeCNES.Text = ""
		txEndRua.Text = ""
		txEndNumero.Text = ""
		txEndComplem.Text = ""
		txEndBairro.Text = ""
		txEndCidade.Text = ""
		txEndEstado.Text = ""
		txeEndCep.Text = ""
		txTelefone.Text = ""
		txRamal.Text = ""
		txeCodMunIBGE.Text = ""
		txEMail.Text = ""
		chkHabilitado.Value = VBLibrary.VBRUN.CheckBoxConstants.vbUnchecked
		txESCodTpLograd.Text = ""
		txESDenTpLograd.Text = ""
		
		lfLoading = False
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
    End Sub
	
	Private Sub txTelefone_Change() Handles txTelefone.Change
		If Not lfLoading Then
			CRTBAR1.CR_SetBarra("2221100") 'Seta Barra Buttons()
		End If
	End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponents()

        ' Toolbar clicks are routed to CRTBAR1_Clicado.
        AddHandler CRTBAR1.Clicado, AddressOf CRTBAR1_Clicado
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        Me.ObjectIsInitializing = True
        InitializeComponent()
        Me.cmdPList = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)(New VBLibrary.VB6CommandButton() {Me.cmdPList_004, Me.cmdPList_001})
        Me.ObjectIsInitializing = False
    End Sub
End Class
