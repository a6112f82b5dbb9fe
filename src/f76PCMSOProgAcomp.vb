' A form that lists the follow-up records of one program in a four-column grid (date, amount,
' completion percentage, status) and lets the user add, edit or delete them. The toolbar handler
' and the grid's double-click open the modal edit form `f76PCMSOProgAcompEdita`. They pass it a
' mode and the selected record's date through the shared `O_SAU` object, then rebuild the grid
' when it closes. One data object, `oSauCrAtAc`, does all listing, single-record reads and
' deletes. It gets its connection in `Form_Load`, and each call first sets its key fields again. A
' single click on a row enables the toolbar and shows that record's observation text.
Partial Friend Class f76PCMSOProgAcomp
	Inherits VBLibrary.VB6Form
	Private lfLoading As Short
	''' <summary>
	''' Shared data object whose key fields persist between calls. `TotalSet` is `True` when listing
	''' every record and `False` when reading or deleting the single record matching `DataRegistro`.
	''' </summary>
	Private oSauCrAtAc As New oSauCrngAtvAcp
	
	Private iNroFilial As Short
	
	<System.Diagnostics.DebuggerNonUserCode()> _
	Public Sub New()
		MyBase.New()
		InitializeComponents()
	End Sub
	
	<System.Diagnostics.DebuggerNonUserCode()> _
	Protected Overrides Sub InitializeComponents()
		MyBase.ObjectIsInitializing = True
		InitializeComponent()
		MyBase.ObjectIsInitializing = False
	End Sub
	
	''' <summary>
	''' Writes the caption row into fixed row 0. `sMostraGrid` calls it again after `Clear`, which
	''' also wipes these captions.
	''' </summary>
	Private Sub sMontaCabec()
		
		grProgPC.Row = 0
		
		grProgPC.Col = 0
		grProgPC.Text = "Registro"
		
		grProgPC.Col = 1
		grProgPC.Text = "Valor Investido"
		
		grProgPC.Col = 2
		grProgPC.Text = "Cumprimento"
		
		grProgPC.Col = 3
		grProgPC.Text = "Situação"
		
	End Sub
	
	''' <summary>
	''' Dispatches on `Button.Key`. Any runtime error is shown by `CR_ExibeErros` and then resumes
	''' at `L5`, so the hourglass cursor is always reset.
	''' </summary>
	Private Sub CRTBAR1_Clicado(ByVal Button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
		On Error GoTo L6
		
		Select Case Button.Key
			Case "SAI"
				VBLibrary.VB6Methods.Unload6(Me)
				Exit Sub
				
			Case "INCLUI"
				
				If Not (CR77Lib.CR_f76ChecaUsrPriv(O_SAU.O_Priv.PCMSO, CRSegMgr80.crEnumPrivilegios.crPrivAlteracao, 0)) Then
					Exit Sub
				End If
				
				' Mode 0 tells the edit form to create a new record, while mode 1 (EDITA) makes it
				' open the record whose date is in `P_saaDataRegistro`.
				O_SAU.P_saaModoAbre = 0
				Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
				
				' Modal show: execution continues only after the edit form closes, so the grid is
				' rebuilt with whatever it saved.
				f76PCMSOProgAcompEdita.Show(1, Nothing)
				VBLibrary.VB6Methods.DoEvents6()
				
				Me.Refresh()
				
				sMostraGrid()
				
				
			Case "EDITA"
				
				' Column 0 holds the record date, so blank text means an empty row is selected and
				' there is nothing to edit.
				grProgPC.Col = 0
				If Trim(grProgPC.Text) = "" Then
					Exit Sub
				End If
				
				'Testa Privilegios do Sistema
				If Not (CR77Lib.CR_f76ChecaUsrPriv(O_SAU.O_Priv.PCMSO, CRSegMgr80.crEnumPrivilegios.crPrivAlteracao, 0)) Then
					Exit Sub
				End If
				
				' Only Sai stays enabled until the user clicks a filled row again, which
				' re-enables the other buttons.
				CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crBtnExclui, CRToolBar80.crEnumTBBotaoStatus.crBtnDesabilita)
				CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crBtnInclui, CRToolBar80.crEnumTBBotaoStatus.crBtnDesabilita)
				CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crBtnEdita, CRToolBar80.crEnumTBBotaoStatus.crBtnDesabilita)
				CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crBtnSai, CRToolBar80.crEnumTBBotaoStatus.crBtnHabilita)
				
				O_SAU.P_saaDataRegistro = grProgPC.Text
				
				O_SAU.P_saaModoAbre = 1
				Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
				
				
				f76PCMSOProgAcompEdita.Show(1, Nothing)
				VBLibrary.VB6Methods.DoEvents6()
				
				Me.Refresh()
				
				sMostraGrid()
				
				
			Case "EXCLUI"
				
				
				If Not (CR77Lib.CR_f76ChecaUsrPriv(O_SAU.O_Priv.PCMSO, CRSegMgr80.crEnumPrivilegios.crPrivExclusao, 0)) Then
					Exit Sub
				End If
				
				CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crBtnExclui, CRToolBar80.crEnumTBBotaoStatus.crBtnDesabilita)
				
				
				CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crBtnEdita, CRToolBar80.crEnumTBBotaoStatus.crBtnDesabilita)
				
				
				CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crBtnInclui, CRToolBar80.crEnumTBBotaoStatus.crBtnDesabilita)
				
				
				CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crBtnSai, CRToolBar80.crEnumTBBotaoStatus.crBtnHabilita)
				
				
				' Deletion proceeds only when `CR_Msg` returns 6. Any other reply leaves the
				' buttons disabled and the data untouched.
				If CR77Lib.oErr.CR_Msg(12, 292, "Exclusão") = 6 Then
					
					Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
					
					' Uses the date stored by the last row click as the key of the single record
					' to delete.
					With oSauCrAtAc
						.CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
						.NroFilial = O_SAU.P_scaNroFilial
						.CodPrograma = O_SAU.P_scaCodPrograma
						.DataRegistro = O_SAU.P_saaDataRegistro
						.TotalSet = False
						
						.Exclui()
						
						' `Retorno` 0 means success. Only then is the action audited and the grid
						' rebuilt.
						If .Retorno = 0 Then
							CR77Lib.oAudit.CR_Registra("PCMSO Acomp. Programa/Exclui/Cód.: " & O_SAU.P_scaCodPrograma)
							
							sMostraGrid()
						End If
						
					End With
					Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
					
				End If
				
				
			Case "CANCELA"
				
				
				CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crBtnExclui, CRToolBar80.crEnumTBBotaoStatus.crBtnDesabilita)
				
				
				CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crBtnInclui, CRToolBar80.crEnumTBBotaoStatus.crBtnDesabilita)
				
				
				CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crBtnEdita, CRToolBar80.crEnumTBBotaoStatus.crBtnDesabilita)
				
				
				CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crBtnSai, CRToolBar80.crEnumTBBotaoStatus.crBtnHabilita)
				
				
		End Select
		
' Common exit: INCLUI and EDITA set the hourglass and rely on this line to clear it.
L5: 
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
		
		Exit Sub
		
L6: 
		
		CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
		Resume L5
		
	End Sub
	
	Private Sub Form_Load() Handles MyBase.Load
		
		
		CR77Lib.setaHelpContextID(Me)
		
		Me.Icon = CR77LibView.FMDI.Icon
		
		' From here on, setup errors are skipped silently, so a failing step leaves the form
		' partly configured rather than aborting the load.
		On Error Resume Next
		
		CRTBAR1.CR_MostraTitulo(CR77LibLogin.HSIS.MostraTituloTBar)
		CRTBAR1.CR_SetBarra("1222200")
		
		CR77LibView.CR_s76CenterForm(Me)
		
		
		' Connection and database type are set once here. Every later `MontaSet` or `Exclui` call
		' depends on them.
		With oSauCrAtAc
			.BD = CR77LibLogin.HSIS.BDConexao
			.TipoBanco = CR77LibLogin.HSIS.BDClasse
		End With
		
		With Me.grProgPC
			
			.Cols = 4
			' Row count follows the control height, e.g. 2415 / 230 = 10.5, which is stored as 10
			' after the implicit numeric conversion.
			.Rows = Me.grProgPC.Height / 230
			
			.FixedAlignment(0) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
			.FixedAlignment(1) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
			.FixedAlignment(2) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
			.FixedAlignment(3) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
			
			.ColWidth(0) = 1250
			.ColWidth(1) = 2000
			.ColWidth(2) = 1250
			.ColWidth(3) = 2000
		End With
		
		sMontaCabec()
		
		sMostraGrid()
		
	End Sub
	
	Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
		On Error Resume Next
		
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
		
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
		
		
	End Sub
	
	
	''' <summary>
	''' Clicking a blank row presses the Inclui button, which opens the edit form in add mode.
	''' Clicking a filled row enables editing and loads that record alone.
	''' </summary>
	Private Sub grProgPC_Click() Handles grProgPC.Click
		
		grProgPC.Col = 0
		If Trim(grProgPC.Text) = "" Then
			CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crBtnInclui)
			Exit Sub
		End If
		
		CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crBtnExclui, CRToolBar80.crEnumTBBotaoStatus.crBtnHabilita)
		CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crBtnInclui, CRToolBar80.crEnumTBBotaoStatus.crBtnHabilita)
		CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crBtnEdita, CRToolBar80.crEnumTBBotaoStatus.crBtnHabilita)
		' Sai is disabled while a row is selected. EDITA, EXCLUI and CANCELA turn it back on.
		CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crBtnSai, CRToolBar80.crEnumTBBotaoStatus.crBtnDesabilita)
		
		O_SAU.P_saaDataRegistro = grProgPC.Text
		
		With oSauCrAtAc
			.CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
			.NroFilial = O_SAU.P_scaNroFilial
			.CodPrograma = O_SAU.P_scaCodPrograma
			
			.DataRegistro = O_SAU.P_saaDataRegistro
			.TotalSet = False
			
			.MontaSet()
			
			If .Retorno = 0 Then
				' The observation text is stored in two fields and displayed joined.
				txObserv.Text = .Observacao1 & .Observacao2
			Else
				txObserv.Text = ""
			End If
		End With
		
		
	End Sub
	
	
	''' <summary>
	''' Same steps as the EDITA toolbar case. Errors go to `CR_TrataErros` and the cursor is reset.
	''' </summary>
	Private Sub grProgPC_DblClick() Handles grProgPC.DblClick
		On Error GoTo L0
		
		grProgPC.Col = 0
		If Trim(grProgPC.Text) = "" Then
			Exit Sub
		End If
		
		'Testa Privilegios do Sistema
		If Not (CR77Lib.CR_f76ChecaUsrPriv(O_SAU.O_Priv.PCMSO, CRSegMgr80.crEnumPrivilegios.crPrivAlteracao, 0)) Then
			Exit Sub
		End If
		
		CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crBtnExclui, CRToolBar80.crEnumTBBotaoStatus.crBtnDesabilita)
		CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crBtnInclui, CRToolBar80.crEnumTBBotaoStatus.crBtnDesabilita)
		CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crBtnEdita, CRToolBar80.crEnumTBBotaoStatus.crBtnDesabilita)
		CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crBtnSai, CRToolBar80.crEnumTBBotaoStatus.crBtnHabilita)
		
		O_SAU.P_saaDataRegistro = grProgPC.Text
		O_SAU.P_saaModoAbre = 1
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
		
		f76PCMSOProgAcompEdita.Show(1, Nothing)
		VBLibrary.VB6Methods.DoEvents6()
		
		Me.Refresh()
		
		sMostraGrid()
		
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
		
		Exit Sub
		
L0: 
		
		CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Atualização")
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
		
	End Sub
	
	''' <summary>
	''' Rebuilds the whole grid. It clears the grid, restores the captions, fills the header text
	''' boxes, then reads records with `MontaSet` and `LeProximo` until `Retorno` is nonzero.
	''' </summary>
	Private Sub sMostraGrid()
		
		On Error GoTo L0
		
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
		
		grProgPC.Clear()
		sMontaCabec()
		
		txObserv.Text = ""
		
		' Branch number 0 is displayed as "TODAS".
		If O_SAU.P_scaNroFilial = 0 Then
			txNroFilial.Text = "TODAS"
		Else
			txNroFilial.Text = O_SAU.P_scaNroFilial
		End If
		
		txDenominacao.Text = O_SAU.P_scaCodPrograma & " - " & O_SAU.P_saaDenomPrograma
		
		Dim iRow As Short
		
		With oSauCrAtAc
			.CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
			.NroFilial = O_SAU.P_scaNroFilial
			.CodPrograma = O_SAU.P_scaCodPrograma
			.TotalSet = True
			.MontaSet()
			
			
			' A nonzero `Retorno` on the first read leaves only the caption row in the grid.
			If .Retorno <> 0 Then
				Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
				Exit Sub
			End If
			
			' Row 0 is fixed, so data starts at row 1.
			iRow = 1
			Do While .Retorno = 0
				
				grProgPC.Row = iRow
				
				grProgPC.Col = 0
				grProgPC.CellAlignment = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
				grProgPC.Text = VBLibrary.VB6Methods.Format6(.DataRegistro, "dd/mm/yyyy", 0, 0)
				
				grProgPC.Col = 1
				grProgPC.CellAlignment = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignRightBottom
				grProgPC.Text = VBLibrary.VB6Methods.Format6(.ValorGasto, "#,##0.00", 0, 0)
				
				grProgPC.Col = 2
				grProgPC.CellAlignment = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
				grProgPC.Text = .PercRealizado & "%"
				
				grProgPC.Col = 3
				grProgPC.CellAlignment = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
				' Only codes 1–4 have a label. Any other code leaves the cell blank, since the
				' grid was cleared.
				If .Situacao = 1 Then
					grProgPC.Text = "Andamento"
				ElseIf .Situacao = 2 Then 
					grProgPC.Text = "Cancelado"
				ElseIf .Situacao = 3 Then 
					grProgPC.Text = "Concluido"
				ElseIf .Situacao = 4 Then 
					grProgPC.Text = "Suspenso"
				End If
				
				' Overwritten on every row, so after the loop the box shows the last record's
				' observations.
				txObserv.Text = .Observacao1 & .Observacao2
				
				'load next row on grid
				iRow = iRow + 1
				' The grid keeps a blank row below the data. With 10 rows, writing row 9 makes
				' `iRow` 10 > 9, so `Rows` becomes 11. That blank row lets a click start a new
				' record.
				If iRow > grProgPC.Rows - 1 Then grProgPC.Rows = iRow + 1
				
				.LeProximo()
			Loop 
			
		End With
		
		
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
		
		Exit Sub
		
L0: 
		' When `CR_TrataErros` returns 5, execution resumes at the statement after the failing
		' one. Otherwise the cursor is reset and the routine ends.
		Select Case CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Exibição da Tela")
			Case 5
				Resume Next
		End Select
		
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
	End Sub
End Class
