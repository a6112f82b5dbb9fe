' Windows form that keeps the GSE lotação list (code and denomination) for company P_EmpLotac,
' listing it in grArea and editing it in the frEdicao panel. Toolbar button keys drive the flow: a
' grid click stores the row's code in sCodGSE, EDITA loads that record, INCLUI clears the fields,
' and SALVA writes through oGSELot and, when TipoGHE is 2, also through oGSECrg before reloading
' the grid. lfModoEdicao (0 edit, 1 insert) is passed to Salva and chooses the audit wording.
' lfLoading is raised while code fills the text boxes so their Change handlers do not enable
' saving.
Option Strict Off
Option Explicit On

Imports VBLibrary
Imports VBLibrary.VBRUN

Friend Class f77GSELotacao
	Inherits VBLibrary.VB6Form
	
	''' <summary>
	''' Lotação data object; after each call here its Retorno is checked, with 0 taken as success.
	''' </summary>
	Private oGSELot As New o77GSELotacao
	Private oGSECrg As New o77GSECargo
	Private oGHELotCargo As New o77GHELotacaoCargo
	''' <summary>
	''' Privilege string read from O_SAU.O_Priv.CadGSE in Form_Load and handed to every
	''' CR_f76ChecaUsrPriv check in this form.
	''' </summary>
	Private lsUsrPrivInd As String = ""
	Private lTotReg As Integer
	Private lfModoEdicao As Short '0=Edicao / 1=Inclusao
	''' <summary>
	''' True while code writes into txCodArea or txDenomArea, so the Change handlers skip enabling
	''' Grava and Consulta.
	''' </summary>
	Private lfLoading As Boolean
	
	Private tabela As String = ""
	Private Sql As String = ""
	''' <summary>
	''' Grid sort order passed to OrdemSet: 0 is set by ORDCOD, 1 by ORDNOME.
	''' </summary>
	Private iOrdem As Short
	
	''' <summary>
	''' Code of the selected row, set by grid clicks and by fExcluiGSE, and read by sBuscaGSE and
	''' the delete path.
	''' </summary>
	Private sCodGSE As String = ""
	
	<System.Diagnostics.DebuggerNonUserCode()> _
	Public Sub New()
		MyBase.New()
		InitializeComponents()
	End Sub
	
	<System.Diagnostics.DebuggerNonUserCode()> _
	Protected Overrides Sub InitializeComponents()
		Me.ObjectIsInitializing = True
		InitializeComponent()
		Me.ObjectIsInitializing = False
	End Sub
	
	Private Sub cmdVcLotac_Click() Handles cmdVcLotac.Click
		
		' Opening the link form requires the include privilege.
		If Not CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crPrivIncluir, 0) Then
			Exit Sub
		End If
		
		Me.MousePointer = MousePointerConstants.vbHourglass
		
		' Modal show, so the following lines run only after the link form closes.
		f77GSELotacaoVinc.Show(1, Nothing)
		CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBBotao07_Consulta)
		' Stays disabled until a non-blank row is clicked again.
		cmdVcLotac.Enabled = False
		
		VB6Methods.DoEvents6()
		Me.Refresh()
		
		Me.MousePointer = MousePointerConstants.vbDefault
	End Sub
	
	Private Sub CRTBAR1_Clicado(ByVal Button As VB6Button) Handles CRTBAR1.Clicado
		' Runtime errors are shown by CR_ExibeErros and then resume at Err_Exit, which restores
		' the cursor.
		On Error GoTo Err_Renamed
		
		Select Case Button.Key
			Case "SAI" 'Botao Sai
				VB6Methods.Unload6(Me)
				Exit Sub
			Case "EDITA"
				' Relies on sCodGSE from an earlier grid click; the grid is disabled so the
				' selection cannot change during the edit.
				lfModoEdicao = 0
				Call sSetTelaOperacao("ON", "Edição")
				grArea.Enabled = False
				Call sBuscaGSE()
				Call CRTBAR1.CR_SetBarra("221210122")
				
			Case "INCLUI"
				If Not CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crPrivIncluir, 0) Then
					Exit Sub
				End If
				Call sSetTelaOperacao("ON", "Inclusão")
				Call CRTBAR1.CR_SetBarra("222210122")
				lfModoEdicao = 1
				grArea.Enabled = False
				
				' The code field is enabled only on insert; sBuscaGSE disables it for edits, so an
				' existing key cannot be changed.
				txCodArea.Text = ""
				txCodArea.Enabled = True
				txCodArea.SetFocus()
				txDenomArea.Text = ""
				Call CRTBAR1.CR_SetBarra("222210122")
				
			Case "EXCLUI"
				If fExcluiGSE() Then
					CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBBotao07_Consulta)
				End If
				
			Case "SALVA"
				If Not CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crPrivIncluir, 0) Then
					Exit Sub
				End If
				
				' The code is validated before the denomination; the first blank field gets focus
				' and the save stops.
				If Trim(txCodArea.Text) = "" Then
					With oErr
						.CR_Msg(13, 16, "Crítica")
					End With
					txCodArea.SetFocus()
					Exit Sub
				End If
				If Trim(txDenomArea.Text) = "" Then
					With oErr
						.CR_Msg(14, 16, "Crítica")
					End With
					txDenomArea.SetFocus()
					Exit Sub
				End If
				
				Me.MousePointer = MousePointerConstants.vbHourglass
				' Shared global, also filled by grid clicks, that carries the code to the save and
				' audit lines below.
				O_SAU.P_lotCodGSE = txCodArea.Text
				
				'lotacao
				
				With oGSELot
					.CodEmpresa = P_EmpLotac
					.CodGSE = O_SAU.P_lotCodGSE
					.Denominacao = txDenomArea.Text
					.Salva(lfModoEdicao)
					' A non-zero Retorno jumps to Err_Exit, skipping the cargo save, the audit
					' entry and the grid reload, so the panel stays open.
					If .Retorno <> 0 Then
						GoTo Err_Exit
					End If
				End With
				
				'cargo
				
				If O_SAU.O_Opcoes.TipoGHE = 2 Then
					' With TipoGHE 2 the same code and name are also saved as a cargo record under
					' P_EmpCargo; a failure here leaves the lotação record saved but skips its
					' audit entry.
					With oGSECrg
						.CodEmpresa = P_EmpCargo
						.CodGSE = O_SAU.P_lotCodGSE
						.Denominacao = txDenomArea.Text
						.Salva(lfModoEdicao)
						If .Retorno = 0 Then
							oAudit.CR_Registra("Cad. GSE/Cargo/" & If(lfModoEdicao = 1, "Inclui/", "Edita/") & "Código: " & O_SAU.P_lotCodGSE)
						Else
							GoTo Err_Exit
						End If
					End With
				End If
				
				oAudit.CR_Registra("Cad. GSE/Lotação/" & If(lfModoEdicao = 1, "Inclui/", "Edita/") & "Código: " & O_SAU.P_lotCodGSE)
				
				CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBBotao07_Consulta)
				' The panel is closed and the mode reset before the grid is reloaded.
				Call sSetTelaOperacao("OFF", "")
				lfModoEdicao = 0
				Call sMostraGrid()
				
			Case "CANCELA"
				' Clears the typed values through sSetTelaOperacao and gives control back to the
				' grid.
				CRTBAR1.CR_SetBarra("122220111")
				lfModoEdicao = 0
				Call sSetTelaOperacao("OFF", "")
				grArea.Enabled = True
				
			Case "ORDCOD"
				iOrdem = 0
				Call sMostraGrid()
			Case "ORDNOME"
				iOrdem = 1
				Call sMostraGrid()
			Case "IMPRIME"
				If Not CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crPrivImprimir, 0) Then
					Exit Sub
				End If
				' Non-modal, so the print form stays open alongside this one.
				f77GSELotacaoImprime.Show(0, Nothing)
				VB6Methods.DoEvents6()
		End Select
		
		
' Normal completion of every branch also falls through here to reset the cursor.
Err_Exit: 
		Me.MousePointer = MousePointerConstants.vbDefault
		Exit Sub
		
Err_Renamed: 
		Dim ErrText As String
		Dim ErrStyle As Short
		ErrText = Err.Description
		ErrStyle = oErr.CR_ExibeErros(Err.Number, ErrText, 16, "Operação", 0)
		Resume Err_Exit
		
	End Sub
	
	''' <summary>
	''' Returns True when the user declines the confirmation or when the deletion succeeds; returns
	''' False when the privilege is missing, a linked record blocks deletion, or a Retorno is
	''' non-zero.
	''' </summary>
	Private Function fExcluiGSE() As Boolean
		
		On Error GoTo Err_Renamed
		
		Dim sSql As String
		Dim iResp As Integer
		
		sSql = ""
		fExcluiGSE = False
		
		If Not CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crPrivExcluir, 0) Then
			Exit Function
		End If
		
		' Reads column 0 of the current grid row, so the code comes from the grid rather than from
		' an earlier value of sCodGSE.
		grArea.Col = 0
		sCodGSE = grArea.Text
		
		If O_SAU.O_Opcoes.TipoGHE = 1 Then
			'não memebro de GSE cargo
			sSql = "SELECT CodGSE FROM GSE_LOTACAO_VINC WHERE "
			' Single quotes are doubled for the SQL literal, so code O'B becomes 'O''B'.
			sSql = sSql & " Codgse=" & Chr(39) & Replace(sCodGSE, "'", "''") & Chr(39)
		Else
			'não membro de GHE cargo lotação
			sSql = "SELECT CodGHE FROM GHE_LOTACAO_CARGO WHERE "
			sSql = sSql & " Codghe=" & Chr(39) & Replace(sCodGSE, "'", "''") & Chr(39)
		End If
		
		' When CR_fNaoPodeExcluir returns True the function exits, leaving the result False.
		If oModObj.CR_fNaoPodeExcluir(sSql, "Vinc. GSE/Lotações") Then
			Exit Function
		End If
		
		iResp = oErr.CR_Msg(12, 292, "Exclusão")
		If iResp = vbYes Then
			' From here on, runtime errors no longer reach Err_Renamed; only a non-zero Retorno
			' leaves the result False.
			On Error Resume Next
			Me.MousePointer = MousePointerConstants.vbHourglass
			With oGSELot
				.CodEmpresa = P_EmpLotac
				.CodGSE = sCodGSE
				.Exclui()
				If .Retorno = 0 Then
					oAudit.CR_Registra("Cad. GSE/Lotação/Exclui/Código: " & sCodGSE)
					' The grid is reloaded after the lotação delete, before the cargo delete runs.
					Call sMostraGrid()
					
					If O_SAU.O_Opcoes.TipoGHE = 2 Then
						With oGSECrg
							.CodEmpresa = P_EmpCargo
							.CodGSE = sCodGSE
							.Exclui()
							If .Retorno = 0 Then
								oAudit.CR_Registra("Cad. GSE/Cargo/Exclui/Código: " & sCodGSE)
							Else
								GoTo Err_Exit
							End If
						End With
					End If
				Else
					GoTo Err_Exit
				End If
			End With
		End If
		
		fExcluiGSE = True
		
		
Err_Exit: 
		Me.MousePointer = MousePointerConstants.vbDefault
		Exit Function
		
Err_Renamed: 
		fExcluiGSE = False
		Resume Err_Exit
		
	End Function
	
	''' <summary>
	''' Fills grArea from oGSELot's set, starting at row 1 below the header row, while grAreaAux is
	''' displayed in its place. Reading stops when Retorno becomes non-zero.
	''' </summary>
	Private Sub sMostraGrid()
		
		Dim iResp As Short
		Dim lLoop As Short
		
		On Error GoTo Err_Renamed
		
		Me.MousePointer = MousePointerConstants.vbHourglass
		
		grArea.Clear()
		Call sMontaCabecgrGSE()
		
		'altera o grid para atualizar
		grArea.Visible = False
		grAreaAux.Visible = True
		
		With oGSELot
			.CodEmpresa = P_EmpLotac
			.TotalSet = True
			.OrdemSet = iOrdem
			' TotalSet True with OrdemSet requests the whole list in the chosen order.
			.MontaSet()
			
			If .Retorno <> 0 Then
				grArea.Visible = True
				grAreaAux.Visible = False
				GoTo Err_Exit
			End If
			
			lLoop = 1
			Do While .Retorno = 0
				
				grArea.Row = lLoop
				grArea.Col = 0
				grArea.CellAlignment = 2
				grArea.Text = .CodGSE
				grArea.Col = 1
				grArea.CellAlignment = 2
				grArea.Text = .Denominacao
				
				lLoop = lLoop + 1
				' Grows the grid one row at a time: with Rows 10 the last index is 9, so after
				' filling row 9 lLoop is 10 and Rows becomes 11.
				If lLoop > grArea.Rows - 1 Then grArea.Rows = lLoop + 1
				
				.LeProximo()
				VB6Methods.DoEvents6()
			Loop 
			
			grArea.Visible = True
			grAreaAux.Visible = False
			
		End With
		
		
Err_Exit: 
		' Err_Exit clicks Consulta whether the load succeeded or failed.
		Call CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBBotao07_Consulta)
		Me.MousePointer = MousePointerConstants.vbDefault
		Exit Sub
		
Err_Renamed: 
		Dim ErrText As String
		
		
		ErrText = Err.Description
		iResp = oErr.CR_ExibeErros(Err.Number, ErrText, 16, "Exibição da Tela", 0)
		If iResp = 5 Then
			Resume Next
		End If
		Resume Err_Exit
		
	End Sub
	
	Private Sub sMontaCabecgrGSE()
		
		With grArea
			.Row = 0
			.Col = 0
			.Text = "Código"
			.Col = 1
			.Text = "Denominação"
		End With
		
	End Sub
	
	''' <summary>
	''' With TotalSet False and CodGSE set, MontaSet fetches the record for sCodGSE; lfLoading keeps
	''' filling the fields from enabling Grava, and On Error Resume Next lets lfLoading be reset
	''' even after an error.
	''' </summary>
	Private Sub sBuscaGSE()
		
		On Error Resume Next
		
		txCodArea.Text = sCodGSE
		txCodArea.Enabled = False
		lfLoading = True
		
		With oGSELot
			.CodEmpresa = P_EmpLotac
			.CodGSE = sCodGSE
			.TotalSet = False
			.MontaSet()
			
			If .Retorno = 0 Then
                txDenomArea.Text = .Denominacao
            End If
		End With
		
		lfLoading = False
		
	End Sub
	
	''' <summary>
	''' "ON" shows the panel titled pTitulo in front; any other mode hides it and clears both fields
	''' under lfLoading.
	''' </summary>
	Private Sub sSetTelaOperacao(pModo As String, pTitulo As String)
		cmdVcLotac.Enabled = False
		If pModo = "ON" Then
			frEdicao.Caption = pTitulo
			frEdicao.Visible = True
			frEdicao.ZOrder(0)
		Else
			lfLoading = True
			frEdicao.Caption = "<>"
			frEdicao.Visible = False
			txCodArea.Text = ""
			txDenomArea.Text = ""
			' ----- Reposiciona para o 1o do grid
            grArea.Col = 0
            grArea.ColSel = 0
            lfLoading = False
		End If
	End Sub
	
	
	Private Sub Form_Load() Handles MyBase.Load
		
		Call setaHelpContextID(Me)
		
		On Error GoTo Err_Renamed
		
		Me.Icon = FMDI.Icon
		lsUsrPrivInd = O_SAU.O_Priv.CadGSE
		
		iOrdem = 0
		
		Call CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
		Call CRTBAR1.CR_SetBarra("102220111")
		
		'tapa o tela-pai
		Me.Left = 45
		Me.Top = 45
		
		' Connections must be assigned before sMostraGrid below uses oGSELot.
		With oGSELot
			.BDConexao = HSIS.BDConexao
			.BDClasse = HSIS.BDClasse
		End With
		
		With oGSECrg
			.BDConexao = HSIS.BDConexao
			.BDClasse = HSIS.BDClasse
		End With
		
		With oGHELotCargo
			.BDConexao = HSIS.BDConexao
			.BDClasse = HSIS.BDClasse
		End With
		
		'inicia grid ghe/lotação
		With grArea
			.Cols = 2
			' Rows follow the control height, so a height of 2300 gives 10 rows.
			.Rows = CInt(.Height / 230)
			.FixedAlignment(0) = 4
			.FixedAlignment(1) = 4
			.ColWidth(0) = 2500
			.ColWidth(1) = 5500
		End With
		
		With grAreaAux
			.Cols = 2
			.Rows = CInt(.Height / 230)
			.FixedAlignment(0) = 4
			.FixedAlignment(1) = 4
			.ColWidth(0) = 2500
			.ColWidth(1) = 5500
			' The header is written to grAreaAux only here, because sMostraGrid rewrites the
			' header only on grArea.
			.Row = 0
			.Col = 0
			.Text = "Código"
			.Col = 1
			.Text = "Denominação"
		End With
		
		Call sMostraGrid()
		
		Exit Sub
		
Err_Renamed: 
		Dim ErrText As String
		Dim ErrStyle As Short
		ErrText = Err.Description
		ErrStyle = oErr.CR_ExibeErros(Err.Number, ErrText, 16, tabela, 0)
		Me.MousePointer = MousePointerConstants.vbDefault
		
	End Sub
	
	''' <summary>
	''' If Grava is still active, the user is asked; answering yes saves through the toolbar and
	''' cancels the unload, so the form stays open.
	''' </summary>
	Private Sub Form_QueryUnload(ByRef Cancel As Short, ByRef UnloadMode As Short) Handles MyBase.QueryUnload
		
		Dim iResp As Short
		
		If CRTBAR1.CR_BotaoAtivo(CRToolBar80.crEnumTBBotoes.crTBBotao06_Grava) Then
			iResp = oErr.CR_Msg(1, 36, "Aviso")
			If iResp = vbYes Then
				CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBBotao06_Grava)
				Cancel = True
			End If
		End If
		
	End Sub
	
	Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
		
		On Error Resume Next
		
		Me.MousePointer = MousePointerConstants.vbHourglass
		
		'destroi objetos
		oGSELot = Nothing
		oGSECrg = Nothing
		oGHELotCargo = Nothing
		
		Me.MousePointer = MousePointerConstants.vbDefault
		
	End Sub
	
	''' <summary>
	''' Resets the mode to edit and clears both fields under lfLoading.
	''' </summary>
	Private Sub sLimpaTela()
		
		On Error Resume Next
		Me.MousePointer = MousePointerConstants.vbHourglass
		lfLoading = True
		lfModoEdicao = 0
		txCodArea.Text = ""
		txDenomArea.Text = ""
		lfLoading = False
		Me.MousePointer = MousePointerConstants.vbDefault
	End Sub
	
	Private Sub grArea_Click() Handles grArea.Click
		
		With grArea
			.Col = 0
			' A blank row clears the selection and disables the link button.
			If Trim(.Text) = "" Then
				sCodGSE = ""
				CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBBotao07_Consulta)
				cmdVcLotac.Enabled = False
			Else
				'adm - passa valores do grid para vars gerais
				sCodGSE = .Text
				' Code and denomination go into O_SAU globals shared with other forms.
				O_SAU.P_lotCodGSE = sCodGSE
				.Col = 1
				O_SAU.P_lotDenomGSE = .Text
				
				CRTBAR1.CR_SetBarra("111210122")
				cmdVcLotac.Enabled = True
				
				'sobre-escreve linha grid
				.Col = 0
				.ColSel = .Cols - 1
			End If
		End With
		
	End Sub
	
	Private Sub grArea_DblClick() Handles grArea.DblClick
		
		With grArea
			.Col = 0
			If Trim(.Text) = "" Then
				sCodGSE = ""
				CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBBotao07_Consulta)
				cmdVcLotac.Enabled = False
			Else
				'adm - passa valores do grid pr vars gerais
				sCodGSE = .Text
				
				'sobre-escreve linha grid
				CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBBotao04_PrimReg)
				.ColSel = .Cols - 1
			End If
		End With
	End Sub
	
	Private Sub txCodArea_Change() Handles txCodArea.Change
		
		' Only typing by the user enables Grava and Consulta.
		If lfLoading = True Then
            Exit Sub
        End If
		Call CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBBotao06_Grava, CRToolBar80.crEnumTBBotaoStatus.crTBBotaoStatusHABILITADO)
		Call CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBBotao07_Consulta, CRToolBar80.crEnumTBBotaoStatus.crTBBotaoStatusHABILITADO)
		
	End Sub
	
	Private Sub txDenomArea_Change() Handles txDenomArea.Change
		
		If lfLoading = True Then
            Exit Sub
        End If
		Call CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBBotao06_Grava, CRToolBar80.crEnumTBBotaoStatus.crTBBotaoStatusHABILITADO)
		Call CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBBotao07_Consulta, CRToolBar80.crEnumTBBotaoStatus.crTBBotaoStatusHABILITADO)
		
	End Sub
End Class
