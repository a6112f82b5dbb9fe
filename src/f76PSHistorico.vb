' Lists the stock movements (entries and exits) of first-aid materials for the branch and location
' held in O_SAU, optionally filtered to one material picked through PL1. sMostraGrid rebuilds the
' grid from oSauMdMv; a row click copies that row's key (material code, date, operation) into
' O_SAU, and the edit paths then open f76PSHistoricoEdita modally and reload the grid afterwards.
' sExclui deletes the selected movement and reverses its effect on the material's stock quantity
' in oSauMF, both inside one transaction unless HSIS.BDClasse is 2. The grid shows operation "E"
' as "+" and anything else as "-", and the row handlers map "+" back to "E" and any other text to
' "S".
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports VBLibrary

Friend Class f76PSHistorico
    Inherits VB6Form

	''' <summary>
	''' Set True only while Form_Load performs the first grid load.
	''' </summary>
	Private lfLoading As Short
	''' <summary>
	''' Movement record, keyed by company, branch, location, material, date and operation;
	''' sMostraGrid also walks it as a cursor over many rows.
	''' </summary>
	Private oSauMdMv As New oSauMedMovim
	''' <summary>
	''' Stock record of one material at a branch and location, whose Quantidade sExclui corrects
	''' when a movement is deleted.
	''' </summary>
	Private oSauMF As New oSauMedFarm
	
	
	''' <summary>
	''' Clear in sMostraGrid wipes row 0 too, so these seven headers are rewritten after each clear;
	''' they must match the seven columns set in Form_Load.
	''' </summary>
	Private Sub sMontaCabec()
		grComposFarm.Row = 0
		grComposFarm.Col = 0
		grComposFarm.Text = "Código"
		grComposFarm.Col = 1
		grComposFarm.Text = "Denominação"
		grComposFarm.Col = 2
		grComposFarm.Text = "Data"
		grComposFarm.Col = 3
		grComposFarm.Text = "Oper."
		grComposFarm.Col = 4
		grComposFarm.Text = "Vlr.Aquisição"
		grComposFarm.Col = 5
		grComposFarm.Text = "Quantidade"
		grComposFarm.Col = 6
		grComposFarm.Text = "Tipo Quantidade"
	End Sub
	
	
	Private Sub sExclui()
		
		On Error GoTo LdExclui_Err
		Dim iAchou As Short
		Dim iCancel As Short
		' The toolbar is reset to the no-selection state before the confirmation, so declining
		' still leaves Edit, Delete and Cancel disabled.
		If Not CR_f76ChecaUsrPriv(O_SAU.O_Priv.PrimSocor, CRSegMgr80.crEnumPrivilegios.CROpExcluir, 0) Then Exit Sub
		CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.CRTBOTAOEXCLUIR, CRToolBar80.crEnumTBBotaoStatus.CRTBBOTAODISABLE)
		CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.CRTBOTAOCANCELAR, CRToolBar80.crEnumTBBotaoStatus.CRTBBOTAODISABLE)
		CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.CRTBOTAOEDITAR, CRToolBar80.crEnumTBBotaoStatus.CRTBBOTAODISABLE)
		CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.CRTBOTAOINCLUIR, CRToolBar80.crEnumTBBotaoStatus.CRTBBOTAOENABLE)
		' Continues only when the confirmation returns 6.
		If oErr.CR_Msg(12, 292, "Exclusão") <> 6 Then Exit Sub
		Me.MousePointer = 11
		With oSauMdMv
			.CodEmpresa = HSIS.CodEmpresa
			.NroFilial = O_SAU.P_slmNroFilial
			.CodLotacao = O_SAU.P_slmCodLotacao
			.CodMedicamento = O_SAU.P_smfCodMedicamento
			.DataRegistro = O_SAU.P_mmvDataRegistro
			.Operacao = O_SAU.P_mmvOperacao
			.TotalSet = False
			' With TotalSet False the full key is loaded; if Retorno is non-zero the method ends
			' without a message or any change.
			.MontaSet(P_EmpExMed)
			If .Retorno = 0 Then
			
				With oSauMF
					.CodEmpresa = HSIS.CodEmpresa
					.NroFilial = O_SAU.P_slmNroFilial
					.CodLotacao = O_SAU.P_slmCodLotacao
					.CodMedicamento = O_SAU.P_smfCodMedicamento
					.TotalSet = False
					.MontaSet(P_EmpExMed)
					' The stock lookup is done before the transaction opens; iAchou decides
					' whether a quantity correction happens at all.
					iAchou = .BuscaChave
				End With
				If HSIS.BDClasse <> 2 Then Call HSIS.BDConexao.BeginTrans()
				' Marks that a rollback is due from here on; the error path checks it so failures
				' before this point do not roll back.
				iCancel = -1
				
				With oSauMF
					.CodEmpresa = HSIS.CodEmpresa
					.NroFilial = O_SAU.P_slmNroFilial
					.CodLotacao = O_SAU.P_slmCodLotacao
					.CodMedicamento = O_SAU.P_smfCodMedicamento
					' The deleted movement is undone on the stock: deleting an entry subtracts its
					' quantity, deleting an exit adds it back, e.g. stock 10 and a deleted entry
					' of 4 gives 6, a deleted exit of 4 gives 14.
					If iAchou = True Then
						If oSauMdMv.Operacao = "E" Then
							.Quantidade = .Quantidade - oSauMdMv.QtdeMovimentada
						Else
							.Quantidade = .Quantidade + oSauMdMv.QtdeMovimentada
						End If
						
						Call .Salva(2)
						' A failed save jumps straight to the rollback, so the movement is not
						' deleted either.
						If .Retorno <> 0 Then GoTo LdExclui_Desfaz
					End If
				End With
				
				With oSauMdMv
					.CodEmpresa = HSIS.CodEmpresa
					.NroFilial = O_SAU.P_slmNroFilial
					.CodLotacao = O_SAU.P_slmCodLotacao
					.CodMedicamento = O_SAU.P_smfCodMedicamento
					.DataRegistro = O_SAU.P_mmvDataRegistro
					.Operacao = O_SAU.P_mmvOperacao
					Call .Exclui()
					If .Retorno <> 0 Then GoTo LdExclui_Desfaz
				End With
				
				' Commit comes before the audit entry and the grid reload, so the log and the
				' refreshed list reflect only a completed deletion.
				If HSIS.BDClasse <> 2 Then Call HSIS.BDConexao.CommitTrans()
				Call oAudit.CR_Registra("Localização Primeiros Socorros/Histórico/Exclui/Filial: " & CStr(O_SAU.P_slmNroFilial) & " Lotação: " & O_SAU.P_slmCodLotacao & " Medicam.:" & CStr(O_SAU.P_smfCodMedicamento) & " Data: " & O_SAU.P_mmvDataRegistro)
				Call sMostraGrid()
			End If
		End With
		Me.MousePointer = 0
		Exit Sub
		
' No Resume here: after reporting, execution falls into LdExclui_Desfaz, so a runtime error after
' the transaction opened is also rolled back.
LdExclui_Err: 
		Call oErr.CR_TrataErros(Err.Number, ErrorToString, 0, "Atualização")
		
LdExclui_Desfaz: 
		' iCancel is cleared first so the rollback runs once.
		If iCancel Then
			iCancel = 0
			If HSIS.BDClasse <> 2 Then Call HSIS.BDConexao.RollbackTrans()
		End If
		Me.MousePointer = 0
		
	End Sub
	
	
	''' <summary>
	''' Only Index 0 is configured; the company code has its single quotes doubled because it is
	''' pasted straight into the SQL text.
	''' </summary>
	Private Sub cmdPLst_Click(ByRef Index As Short)
		Me.MousePointer = 11
		PL1.DBClasse = HSIS.BDClasse
		PL1.DBConexao = HSIS.BDConexao
		PL1.Indice = Index
		Select Case Index
			
			Case 0
				PL1.Tipo = CRPLst80.crEnumTipoPickList.CRPLst2Colunas
				PL1.Titulo = "Material (Primeiros Socorros)"
				PL1.Campo1 = "mdcCodMedicamento"
				PL1.Campo2 = "mdcDenomMedicamento"
				PL1.Sql = "SAU_MEDICAMENTO WHERE mdcCodEmpresa='" & Replace(P_EmpExMed, "'", "''") & "'"
				PL1.SqlOrdCod = "ORDER BY mdcCodMedicamento ASC"
				PL1.SqlOrdAlfa = "ORDER BY mdcDenomMedicamento ASC"
		End Select
		Call PL1.Ativa()
		
	End Sub
	
	
	Private Sub CRTBAR1_Clicado(ByVal Button As VB6Button) Handles CRTBAR1.Clicado
		On Error GoTo LCRTBAR1_Clicado_Err
		With Button
			
			' Each case acts on the key the row click last stored in O_SAU.
			Select Case .Key
				
				Case "SAI"
					Call VB6Methods.Unload6(Me)
					Exit Sub
					
				Case "INCLUI" 
					If Not CR_f76ChecaUsrPriv(O_SAU.O_Priv.PrimSocor, CRSegMgr80.crEnumPrivilegios.CROpAlterar, 0) Then Exit Sub
					' ModoAbre 0 opens the editor for a new movement; the grid is reloaded after
					' the modal dialog closes.
					O_SAU.P_smfModoAbre = 0
					Me.MousePointer = 11
					f76PSHistoricoEdita.Show(1, Nothing)
					VB6Methods.DoEvents6()
					Call Me.Refresh()
					sMostraGrid()
					Me.MousePointer = 0
					
					
				Case "EDITA" 
					Me.grComposFarm.Col = 0
					' An empty code cell means no data row is selected, so Edit does nothing.
					If VB.Trim(grComposFarm.Text) = "" Then Exit Sub
					If Not CR_f76ChecaUsrPriv(O_SAU.O_Priv.PrimSocor, CRSegMgr80.crEnumPrivilegios.CROpAlterar, 0) Then Exit Sub
					CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.CRTBOTAOEXCLUIR, CRToolBar80.crEnumTBBotaoStatus.CRTBBOTAODISABLE)
					CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.CRTBOTAOCANCELAR, CRToolBar80.crEnumTBBotaoStatus.CRTBBOTAODISABLE)
					CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.CRTBOTAOEDITAR, CRToolBar80.crEnumTBBotaoStatus.CRTBBOTAODISABLE)
					CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.CRTBOTAOINCLUIR, CRToolBar80.crEnumTBBotaoStatus.CRTBBOTAOENABLE)
					' CInt on non-numeric text raises an error that lands in the handler below.
					O_SAU.P_smfCodMedicamento = CInt(Me.grComposFarm.Text)
					Me.grComposFarm.Col = 2
					O_SAU.P_mmvDataRegistro = Me.grComposFarm.Text
					Me.grComposFarm.Col = 3
					O_SAU.P_mmvOperacao = If(Me.grComposFarm.Text = "+", "E", "S")
					' ModoAbre 1 tells the editor to open the movement identified by the three
					' O_SAU keys just set.
					O_SAU.P_smfModoAbre = 1
					Me.MousePointer = 11
					f76PSHistoricoEdita.Show(1, Nothing)
					VB6Methods.DoEvents6()
					Call Me.Refresh()
					sMostraGrid()
					Me.MousePointer = 0
					
					
				Case "EXCLUI" 
					Call sExclui()
					
				Case "CANCELA" 
					CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.CRTBOTAOEXCLUIR, CRToolBar80.crEnumTBBotaoStatus.CRTBBOTAODISABLE)
					CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.CRTBOTAOCANCELAR, CRToolBar80.crEnumTBBotaoStatus.CRTBBOTAODISABLE)
					CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.CRTBOTAOEDITAR, CRToolBar80.crEnumTBBotaoStatus.CRTBBOTAODISABLE)
					CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.CRTBOTAOINCLUIR, CRToolBar80.crEnumTBBotaoStatus.CRTBBOTAOENABLE)
					
			End Select
			
		End With
LCRTBAR1_Clicado_Exit: 
		Me.MousePointer = 0
		Exit Sub
		
' Errors are shown and execution resumes at the exit label so the mouse pointer is restored.
LCRTBAR1_Clicado_Err: 
		Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
		Resume LCRTBAR1_Clicado_Exit
		
	End Sub
	
	
	Private Sub Form_Load() Handles MyBase.Load
		Call setaHelpContextID(Me)
		' The icon is set before On Error Resume Next, so a failure here still raises; every later
		' error in this method is ignored.
		Me.Icon = FMDI.Icon
		On Error Resume Next
		Me.Top = 2200
		Me.Left = 800
		With CRTBAR1
			.CR_MostraTitulo(CR77LibLogin.HSIS.MostraTituloTBar)
			.CR_SetBarra("1222200")
		End With
		
		' Both record objects share the session connection and database type from HSIS.
		With oSauMdMv
			.BD = CR77LibLogin.HSIS.BDConexao
			.TipoBanco = CR77LibLogin.HSIS.BDClasse
		End With
		With oSauMF
			.BD = CR77LibLogin.HSIS.BDConexao
			.TipoBanco = CR77LibLogin.HSIS.BDClasse
		End With
		lblDenomMedicamento.Caption = ""
		Me.grComposFarm.Cols = 7
		' Initial row count follows the grid height, e.g. a height of 2300 gives 10 rows;
		' sMostraGrid adds rows when data exceeds this.
		Me.grComposFarm.Rows = Me.grComposFarm.Height / 230
		Me.grComposFarm.FixedAlignment(0) = 4
		Me.grComposFarm.FixedAlignment(1) = 4
		Me.grComposFarm.FixedAlignment(2) = 4
		Me.grComposFarm.FixedAlignment(3) = 4
		Me.grComposFarm.FixedAlignment(4) = 4
		Me.grComposFarm.FixedAlignment(5) = 4
		Me.grComposFarm.FixedAlignment(6) = 4
		Me.grComposFarm.ColWidth(0) = 750
		Me.grComposFarm.ColWidth(1) = 3500
		Me.grComposFarm.ColWidth(2) = 1250
		Me.grComposFarm.ColWidth(3) = 500
		Me.grComposFarm.ColWidth(4) = 1500
		Me.grComposFarm.ColWidth(5) = 1000
		Me.grComposFarm.ColWidth(6) = 1500
		Call Me.sMontaCabec()
		lfLoading = True
		sMostraGrid()
		lfLoading = False
		
	End Sub
	
	
	Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
		On Error Resume Next
		Me.MousePointer = 11
		Me.MousePointer = 0
		
	End Sub
	
	
	Private Sub grComposFarm_Click() Handles grComposFarm.Click
		
		' Column 0 holds the material code; a blank code marks an empty row.
		grComposFarm.Col = 0
		If VB.Trim(grComposFarm.Text) = "" Then
			' Clicking an empty row presses Cancel programmatically, returning the toolbar to the
			' no-selection state.
			Call CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.CRTBOTAOCANCELAR)
			Exit Sub
		Else
			CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.CRTBOTAOEXCLUIR, CRToolBar80.crEnumTBBotaoStatus.CRTBBOTAOENABLE)
			CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.CRTBOTAOCANCELAR, CRToolBar80.crEnumTBBotaoStatus.CRTBBOTAOENABLE)
			CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.CRTBOTAOEDITAR, CRToolBar80.crEnumTBBotaoStatus.CRTBBOTAOENABLE)
			CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.CRTBOTAOINCLUIR, CRToolBar80.crEnumTBBotaoStatus.CRTBBOTAODISABLE)
			O_SAU.P_smfCodMedicamento = CInt(Me.grComposFarm.Text)
			Me.grComposFarm.Col = 2
			O_SAU.P_mmvDataRegistro = Me.grComposFarm.Text
			Me.grComposFarm.Col = 3
			O_SAU.P_mmvOperacao = If(Me.grComposFarm.Text = "+", "E", "S")
		End If
		Me.grComposFarm.Col = 0
		' Extends the selection from column 0 to the last column so the whole row is highlighted.
		Me.grComposFarm.ColSel = Me.grComposFarm.Cols - 1
	End Sub
	
	
	''' <summary>
	''' Double-click repeats the toolbar EDITA path, including its privilege check and key capture.
	''' </summary>
	Private Sub grComposFarm_DblClick() Handles grComposFarm.DblClick
		On Error GoTo LSelect_Err
		Me.grComposFarm.Col = 0
		If VB.Trim(grComposFarm.Text) = "" Then Exit Sub
		If Not CR_f76ChecaUsrPriv(O_SAU.O_Priv.PrimSocor, CRSegMgr80.crEnumPrivilegios.CROpAlterar, 0) Then Exit Sub
		CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.CRTBOTAOEXCLUIR, CRToolBar80.crEnumTBBotaoStatus.CRTBBOTAODISABLE)
		CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.CRTBOTAOCANCELAR, CRToolBar80.crEnumTBBotaoStatus.CRTBBOTAODISABLE)
		CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.CRTBOTAOEDITAR, CRToolBar80.crEnumTBBotaoStatus.CRTBBOTAODISABLE)
		CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.CRTBOTAOINCLUIR, CRToolBar80.crEnumTBBotaoStatus.CRTBBOTAOENABLE)
		O_SAU.P_smfCodMedicamento = CInt(Me.grComposFarm.Text)
		Me.grComposFarm.Col = 2
		O_SAU.P_mmvDataRegistro = Me.grComposFarm.Text
		Me.grComposFarm.Col = 3
		O_SAU.P_mmvOperacao = If(Me.grComposFarm.Text = "+", "E", "S")
		O_SAU.P_smfModoAbre = 1
		Me.MousePointer = 11
		f76PSHistoricoEdita.Show(1, Nothing)
		VB6Methods.DoEvents6()
		Call Me.Refresh()
		sMostraGrid()
		Me.MousePointer = 0
		Exit Sub
		
LSelect_Err: 
		' Errors are reported and the pointer reset; the grid is not reloaded on this path.
		Call oErr.CR_TrataErros(Err.Number, ErrorToString, 0, "Atualização")
		Me.MousePointer = 0
		
	End Sub
	
	
	Private Sub sMostraGrid()
		
		On Error GoTo LMoveGrid_Err
		Dim iLin As Short
		Dim iResp As Short
		Me.MousePointer = 11
		Me.grComposFarm.Clear()
		Call sMontaCabec()
		
		With oSauMdMv
			.CodEmpresa = HSIS.CodEmpresa
			.NroFilial = O_SAU.P_slmNroFilial
			.CodLotacao = O_SAU.P_slmCodLotacao
			' An empty filter box sends code 0 instead of calling CInt on an empty string.
			If Me.txCodMedicamento.Text = "" Then
				.CodMedicamento = 0
			Else
				.CodMedicamento = CInt(Me.txCodMedicamento.Text)
			End If
			.TotalSet = True
			.MontaSet(P_EmpExMed)
			' A non-zero Retorno on the first read leaves only the header row in the grid.
			If .Retorno Then
				Me.MousePointer = 0
				Exit Sub
			End If
			' Data starts at row 1 because row 0 is the fixed header.
			iLin = 1
			Do While .Retorno = 0
				Me.grComposFarm.Row = iLin
				Me.grComposFarm.Col = 0
				Me.grComposFarm.CellAlignment = 5
				Me.grComposFarm.Text = CStr(.CodMedicamento)
				Me.grComposFarm.Col = 1
				Me.grComposFarm.CellAlignment = 2
				Me.grComposFarm.Text = .DenomMedicamento
				Me.grComposFarm.Col = 2
				Me.grComposFarm.CellAlignment = 5
                Me.grComposFarm.Text = VB6Methods.Format6(.DataRegistro, "dd/mm/yyyy", 0, 0)

                Me.grComposFarm.Col = 3
				Me.grComposFarm.CellAlignment = 5
				If .Operacao = "E" Then
					Me.grComposFarm.Text = "+"
				Else
					Me.grComposFarm.Text = "-"
				End If
				Me.grComposFarm.Col = 4
				Me.grComposFarm.CellAlignment = 8
				If .Operacao = "E" Then
					' Purchase value is shown only for entries; exit rows leave the cell blank.
					Me.grComposFarm.Text = VB6Methods.Format6(.ValorAquisicao, "#,##0.00", 0, 0)
				Else
					Me.grComposFarm.Text = ""
				End If
				Me.grComposFarm.Col = 5
				Me.grComposFarm.CellAlignment = 8
				Me.grComposFarm.Text = VB6Methods.Format6(.QtdeMovimentada, "#,##0.00", 0, 0)
				Me.grComposFarm.Col = 6
				Me.grComposFarm.CellAlignment = 2
				Me.grComposFarm.Text = .NomeQtdeMedicamento
				iLin = iLin + 1
				' Grows the grid one row ahead of need, e.g. with 10 rows, after filling row 9
				' iLin becomes 10 and Rows becomes 11.
				If iLin > Me.grComposFarm.Rows - 1 Then
					Me.grComposFarm.Rows = iLin + 1
				End If
				' Advancing the cursor updates Retorno, which ends the loop once it is non-zero.
				Call .LeProximo()
			Loop 
		End With
		Me.MousePointer = 0
		Exit Sub
		
LMoveGrid_Err: 
		iResp = oErr.CR_TrataErros(Err.Number, ErrorToString, 0, "Exibição da Tela")
		' When the handler returns 5, execution resumes at the statement after the failing one, so
		' one bad cell does not abort the whole listing.
		If iResp = 5 Then Resume Next
		Me.MousePointer = 0
		
	End Sub
	
	
	Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change
		' A False status clears the material filter and reloads the grid unfiltered.
		If Status = False Then
			Me.txCodMedicamento.Text = ""
			Me.lblDenomMedicamento.Caption = ""
			sMostraGrid()
			Me.MousePointer = 0
		Else
			Select Case Indice
				
				Case 0
					' The picked code goes into the filter box, which sMostraGrid reads to
					' restrict the listing.
					Me.txCodMedicamento.Text = PL1.Retorno1
					Me.lblDenomMedicamento.Caption = PL1.Retorno2
					sMostraGrid()
					
			End Select
			Me.MousePointer = 0
		End If
	End Sub
	
	
	Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError
		Call oErr.CR_TrataErros(CodErro, Descricao, 16, "Picklist")
		Me.MousePointer = 0
	End Sub

	''' <summary>
	''' Construction builds the cmdPlst control array from the single designer button cmdPlst_000,
	''' giving it index 0, the one case cmdPLst_Click configures.
	''' </summary>
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponents()
	End Sub

	<System.Diagnostics.DebuggerNonUserCode()> Protected Overrides Sub InitializeComponents()
		MyBase.ObjectIsInitializing = True
		InitializeComponent()
		cmdPlst = New VB6ControlArray(Of VB6CommandButton)(New VB6CommandButton() {cmdPlst_000})
		MyBase.ObjectIsInitializing = False
	End Sub

End Class
