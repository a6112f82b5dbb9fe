' Lets the user mark which lotações, and in GHE mode which cargos under a chosen lotação, are
' linked to the code held in O_SAU.P_lotCodGSE. Form_Load connects the four data objects to
' HSIS.BDConexao, reads the structured-code option, sizes both grids and then calls sMostraGrid or
' sMostraGridGHE. The choice depends on O_SAU.O_Opcoes.TipoGHE, and the same switch steers
' grCot_Click, the toolbar sort buttons and fLotacaoVinculada. Every lotação listing rebuilds
' vtCodLotac so that grid row n holds the raw code of the lotação shown there. The click handlers
' and the exit button read codes back through that array. An "X" in column 2 is the link mark.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Friend Class f77GSELotacaoVinc
	Inherits VBLibrary.VB6Form
	'Class Objects
	Dim oGSELotVinc As New o77GSELotacaoVinc
	Dim oGHELotCargo As New o77GHELotacaoCargo
	Dim oLot As New o76Lotacao
	Dim oCrg As New o76CadCargos
	
	'Variáveis de Apoio
	Dim sFormato As String = ""
	Dim sMascara As String = ""
	''' <summary>
	''' Indexed by grCot row number, not from zero. Column 0 may hold a formatted code, so the raw
	''' code for row n is read from here. Row 0 is the header, so index 0 stays empty.
	''' </summary>
	Dim vtCodLotac() As TD_CodLotac
	''' <summary>
	''' Erased and resized to a single element in sMostraGridGHE. No shown code fills it further.
	''' </summary>
	Dim vtCodCargo() As TD_CodCargo
	''' <summary>
	''' Set only by grCot_Click in TipoGHE 1 mode. When it is True, the "SAI" toolbar button writes
	''' every marked row before unloading.
	''' </summary>
	Dim lModificou As Boolean
	
	''' <summary>
	''' Decides whether codes pass through CR_f76FormataCodLotacao and Format6 before display.
	''' Form_Load sets it, and clears it again if VerificaCompatibilidade fails.
	''' </summary>
	Dim CodLotEstruturado As Boolean
	
	''' <summary>
	''' Passed to OrdemSet for both lotações and cargos. It is 0 for the ORDCOD button and 1 for
	''' ORDNOME.
	''' </summary>
	Dim iOrdem As Short
	
	''' <summary>
	''' Fills grCot with the active lotações of P_EmpLotac, in iOrdem order, for TipoGHE 1 mode.
	''' Each row is marked "X" in column 2 when oGSELotVinc reports a link for O_SAU.P_lotCodGSE.
	''' </summary>
	Private Sub sMostraGrid()
		On Error GoTo eTrata
		
		Dim iCont, iIcont As Short
		Dim iCArr As Integer
		
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
		' The grid is cleared before the query. If MontaSet then fails, the user sees an empty
		' grid rather than the previous listing.
		CR_sLimpaGrid(Me.grCot)
		
		With oLot
			.CodEmpresa = P_EmpLotac
			.TotalSet = True
			.OrdemSet = iOrdem
			.OrdemChave = 0
			.LotAtiva = 1
			.MontaSet(crEnumLotSelectSet.cr0Lotacao)
			' NroRegs sizes vtCodLotac. With 3 records the ReDim gives indices 0..3, which covers
			' grid rows 1..3.
			iCArr = .NroRegs()
		End With
		
		' A nonzero Retorno right after MontaSet ends the routine with no rows. The cursor is
		' restored first because the error handler is not reached on this path.
		If oLot.Retorno <> 0 Then
			Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
			Exit Sub
		End If

		VBLibrary.VB6ArrayMethods.Erase6(vtCodLotac)
		ReDim vtCodLotac(iCArr)
		
		iCont = 1
		
		With oLot
			' Retorno stays 0 while LeProximo finds another record. The first nonzero value ends
			' the loop.
			While .Retorno = 0
				Me.grCot.Row = iCont
				
				Me.grCot.Col = 0
				Me.grCot.ColAlignment(0) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftTop
				vtCodLotac(Me.grCot.Row).CodLot = .CodLotacao
				If Trim(sFormato) = "" Then
					Me.grCot.Text = .CodLotacao
				Else
					Me.grCot.Text = VBLibrary.VB6Methods.Format6(CR_f76FormataCodLotacao(.CodLotacao, CStr(CodLotEstruturado)), sFormato, 0, 0)
				End If
				
				Me.grCot.Col = 1
				Me.grCot.ColAlignment(1) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftTop
				Me.grCot.Text = .Denominacao
				
				Me.grCot.Col = 2
				With oGSELotVinc
					.CodEmpresa = P_EmpLotac
					.CodLotacao = oLot.CodLotacao
					.CodGSE = O_SAU.P_lotCodGSE
					.TotalSet = False
					' Runs one oGSELotVinc query per lotação row, with TotalSet False. Any Retorno
					' other than 1 is treated as a link.
					.MontaSet()
				End With
				If oGSELotVinc.Retorno <> 1 Then
					Me.grCot.CellFontBold = True 
					Me.grCot.CellForeColor = VBLibrary.VB6Support.FromOleColor6(QBColor(12))
					Me.grCot.Text = "X"
				End If
				
				iCont = iCont + 1
				' Keeps one empty row beyond the last filled one. If Rows is 10, writing row 9
				' makes iCont 10, and Rows becomes 11.
				If iCont > Me.grCot.Rows - 1 Then Me.grCot.Rows = iCont + 1
				
				.LeProximo(crEnumLotSelectSet.cr0Lotacao)
			End While
		End With
		
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
		
		Exit Sub
eTrata: 
		iIcont = oErr.CR_TrataErros(Err.Number, ErrorToString, 0, "Exibição da Tela")
		' CR_TrataErros returning 5 means resume at the statement after the failing one. Any other
		' result abandons the listing and resets the cursor.
		If iIcont = 5 Then
			Resume Next
		End If
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
		Exit Sub
	End Sub
	
	''' <summary>
	''' Does the same lotação listing as sMostraGrid, but tests links through oGHELotCargo for the
	''' whole lotação, using an empty CodCargo and MontaSet(1). It then lists every cargo of
	''' P_EmpCargo in grCargo. The cargo grid is filled without any marks.
	''' </summary>
	Private Sub sMostraGridGHE()
		On Error GoTo eTrata
		
		Dim iCont, iIcont As Short
		Dim iCArr As Integer
		Dim lNum As Boolean
		
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
		CR_sLimpaGrid(Me.grCot)
		CR_sLimpaGrid(Me.grCargo)
		
		With oLot
			.CodEmpresa = P_EmpLotac
			.TotalSet = True
			.OrdemSet = iOrdem
			.OrdemChave = 0
			.LotAtiva = 1
			.MontaSet(crEnumLotSelectSet.cr0Lotacao)
			iCArr = .NroRegs()
		End With
		
		If oLot.Retorno <> 0 Then
			Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
			Exit Sub
		End If

		VBLibrary.VB6ArrayMethods.Erase6(vtCodLotac)
		ReDim vtCodLotac(iCArr)
		
		iCont = 1
		
		With oLot
			While .Retorno = 0
				Me.grCot.Row = iCont
				
				Me.grCot.Col = 0
				Me.grCot.ColAlignment(0) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftTop
				vtCodLotac(Me.grCot.Row).CodLot = .CodLotacao
				If Trim(sFormato) = "" Then
					Me.grCot.Text = .CodLotacao
				Else
					Me.grCot.Text = VBLibrary.VB6Methods.Format6(CR_f76FormataCodLotacao(.CodLotacao, CStr(CodLotEstruturado)), sFormato, 0, 0)
				End If
				
				Me.grCot.Col = 1
				Me.grCot.ColAlignment(1) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftTop
				Me.grCot.Text = .Denominacao
				
				Me.grCot.Col = 2
				With oGHELotCargo
					.CodEmpLotacao = P_EmpLotac
					.CodEmpCargo = P_EmpCargo
					' Reads the code back from vtCodLotac for the current row. This is the value
					' stored at the start of this iteration.
					.CodLotacao = vtCodLotac(Me.grCot.Row).CodLot
					.CodGHE = O_SAU.P_lotCodGSE
					.CodCargo = ""
					.MontaSet(1)
				End With
				If oGHELotCargo.Retorno <> 1 Then
					Me.grCot.CellFontBold = True 
					Me.grCot.CellForeColor = VBLibrary.VB6Support.FromOleColor6(QBColor(12))
					Me.grCot.Text = "X"
				End If
				
				iCont = iCont + 1
				If iCont > Me.grCot.Rows - 1 Then Me.grCot.Rows = iCont + 1
				
				.LeProximo(crEnumLotSelectSet.cr0Lotacao)
			End While
		End With

		' CargoNumerico is 1 or 0 depending on this module option, so the cargo query knows how
		' the cargo codes are kept.
		lNum = oModObj.CR_f76CodCargoNumerico()

		With oCrg
			.CodEmpresa = P_EmpCargo
			.OrdemSet = iOrdem
			.TotalSet = True
			If lNum = True Then
				.CargoNumerico = 1 'Indica sSim
			Else
				.CargoNumerico = 0 'Indica sNão
			End If
			.Habilitado = 9
			.MontaSet()
			
			iCont = 1
			VBLibrary.VB6ArrayMethods.Erase6(vtCodCargo)
			' Only element 0 exists afterwards. The cargo grid is addressed by its own row numbers
			' and not through this array.
			ReDim vtCodCargo(0)

			While .Retorno = 0
				Me.grCargo.Row = iCont
				
				Me.grCargo.Col = 0
				Me.grCargo.ColAlignment(0) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftTop
				Me.grCargo.Text = .CodCargo
				
				Me.grCargo.Col = 1
				Me.grCargo.ColAlignment(1) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftTop
				Me.grCargo.Text = .Denominacao
				
				iCont = iCont + 1
				If iCont > Me.grCargo.Rows - 1 Then
					Me.grCargo.Rows = iCont + 1
				End If
				
				.LeProximo()
			End While
		End With
		
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
		Exit Sub
eTrata: 
		iIcont = oErr.CR_TrataErros(Err.Number, ErrorToString, 0, "Exibição da Tela")
		If iIcont = 5 Then
			Resume Next
		End If
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
		Exit Sub
	End Sub
	
	''' <summary>
	''' True when the lotação is linked to the GSE being edited: looked up in oGSELotVinc when TipoGHE
	''' is 1, as sMostraGrid does, otherwise in oGHELotCargo, as sMostraGridGHE does. Any Retorno
	''' other than 1 is taken as a link.
	''' </summary>
	Private Function fLotacaoVinculada(ByVal sCodLotacao As String) As Boolean
		' Both search handlers call this once for every result row, so a search with n lotações
		' runs n extra MontaSet queries.
		If O_SAU.O_Opcoes.TipoGHE = 1 Then
			With oGSELotVinc
				.CodEmpresa = P_EmpLotac
				.CodLotacao = sCodLotacao
				.CodGSE = O_SAU.P_lotCodGSE
				.TotalSet = False
				.MontaSet()
				Return .Retorno <> 1
			End With
		End If
		With oGHELotCargo
			.CodEmpLotacao = P_EmpLotac
			.CodEmpCargo = P_EmpCargo
			.CodLotacao = sCodLotacao
			.CodGHE = O_SAU.P_lotCodGSE
			.CodCargo = ""
			.MontaSet(1)
			Return .Retorno <> 1
		End With
	End Function
	
	''' <summary>
	''' Searches by exact code in lotacao or in ces_cargo, depending on opLotac. An empty code box
	''' lists every row of the company. When the query returns nothing, the grids and vtCodLotac are
	''' left as they were, and only the filter panel is hidden.
	''' </summary>
	Private Sub cmdBuscaCodigo_Click() Handles cmdBuscaCodigo.Click
		
		Dim sSQL As String
		Dim rRec As ADODB.Recordset
		Dim iCont, iCArr As Short
		
		sSQL = ""
		
		If opLotac.Value = True Then
			
			sSQL = "Select lotCodlotacao, lotDenominacao from lotacao"
			' Doubling single quotes keeps each value inside its SQL string literal. For example,
			' O'B becomes O''B.
			sSQL = sSQL & " where lotCodEmpresa ='" & Replace(P_EmpLotac, "'", "''") & "'"
			
			If Trim(Me.txArgCodigo.Text) <> "" Then
				sSQL = sSQL & " AND lotCodlotacao = '" & Replace(Me.txArgCodigo.Text, "'", "''") & "'"
			End If
			
			rRec = HSIS.BDConexao.Execute(sSQL)
			
			If Not rRec.EOF Then
				CR_sLimpaGrid(Me.grCot)
				
				iCArr = 0
				' The recordset is walked once only to count rows. It is then closed and the same
				' SQL is run again, so vtCodLotac can be sized before the fill loop.
				While Not rRec.EOF
					iCArr = iCArr + 1
					
					rRec.MoveNext()
				End While
				
				rRec.Close()
				rRec = HSIS.BDConexao.Execute(sSQL)
				
				VBLibrary.VB6ArrayMethods.Erase6(vtCodLotac)
				ReDim vtCodLotac(iCArr)
				
				iCont = 1
				
				Do While Not rRec.EOF
					Me.grCot.Row = iCont
					
					Me.grCot.Col = 0
					Me.grCot.ColAlignment(0) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftTop
					vtCodLotac(Me.grCot.Row).CodLot = rRec.Fields("lotCodlotacao").Value
					If Trim(sFormato) = "" Then
						Me.grCot.Text = rRec.Fields("lotCodlotacao").Value
					Else
						Me.grCot.Text = VBLibrary.VB6Methods.Format6(CR_f76FormataCodLotacao(rRec.Fields("lotCodlotacao").Value, CStr(CodLotEstruturado)), sFormato, 0, 0)
					End If
					
					Me.grCot.Col = 1
					Me.grCot.ColAlignment(1) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftTop
					Me.grCot.Text = rRec.Fields("lotDenominacao").Value
					
					Me.grCot.Col = 2
					' Delegates to fLotacaoVinculada, so the mark follows the current TipoGHE mode
					' just as the two listing routines do.
					If fLotacaoVinculada(vtCodLotac(Me.grCot.Row).CodLot) Then
						Me.grCot.CellFontBold = True 
						Me.grCot.CellForeColor = VBLibrary.VB6Support.FromOleColor6(QBColor(12))
						Me.grCot.Text = "X"
					End If
					
					iCont = iCont + 1
					If iCont > Me.grCot.Rows - 1 Then Me.grCot.Rows = iCont + 1
					
					rRec.MoveNext()
				Loop 
			End If
			rRec.Close()
		Else
			' The cargo search refills grCargo only. Column 2 marks are not recomputed, so no
			' cargo shows "X" until a lotação is clicked again.
			sSQL = "Select CodCargo, Denominacao from ces_cargo"
			sSQL = sSQL & " where CodEmpresa ='" & Replace(P_EmpCargo, "'", "''") & "'"
			
			If Trim(Me.txArgCodigo.Text) <> "" Then
				sSQL = sSQL & " AND CodCargo = '" & Replace(Me.txArgCodigo.Text, "'", "''") & "'"
			End If
			
			rRec = HSIS.BDConexao.Execute(sSQL)
			
			If Not rRec.EOF Then
				CR_sLimpaGrid(Me.grCargo)
				
				iCont = 1
				
				Do While Not rRec.EOF
					Me.grCargo.Row = iCont
					
					Me.grCargo.Col = 0
					Me.grCargo.ColAlignment(0) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftTop
					Me.grCargo.Text = rRec.Fields("CodCargo").Value
					
					Me.grCargo.Col = 1
					Me.grCargo.ColAlignment(1) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftTop
					Me.grCargo.Text = rRec.Fields("Denominacao").Value
					
					iCont = iCont + 1
					If iCont > Me.grCargo.Rows - 1 Then Me.grCargo.Rows = iCont + 1
					
					rRec.MoveNext()
				Loop 
			End If
			rRec.Close()
		End If
		FrmFiltros.Visible = False
	End Sub
	
	''' <summary>
	''' Works like cmdBuscaCodigo but matches on the uppercased denomination. The optInicio option
	''' chooses a prefix match, and otherwise a contains match is used.
	''' </summary>
	Private Sub cmdBuscaNome_Click() Handles cmdBuscaNome.Click
		
		Dim sSQL As String
		Dim rRec As ADODB.Recordset
		Dim iCont, iCArr As Short
		
		sSQL = ""
		
		If opLotac.Value = True Then
			
			sSQL = "Select lotCodlotacao, lotDenominacao from lotacao"
			sSQL = sSQL & " where lotCodEmpresa ='" & Replace(P_EmpLotac, "'", "''") & "'"
			
			If optInicio.Value = True Then 'Raiz
				sSQL = sSQL & " AND UPPER(lotDenominacao)"
				' Both sides are uppercased, so the match ignores case. A typed "ab" becomes LIKE
				' 'AB%' here and LIKE '%AB%' in the Else branch.
				sSQL = sSQL & " like '" & UCase(Replace(txArgNome.Text, "'", "''")) & "%'"
			Else
				sSQL = sSQL & " AND UPPER(lotDenominacao)"
				sSQL = sSQL & " like '%" & UCase(Replace(txArgNome.Text, "'", "''")) & "%'"
			End If
			
			rRec = HSIS.BDConexao.Execute(sSQL)
			
			If Not rRec.EOF Then
				CR_sLimpaGrid(Me.grCot)
				
				iCArr = 0
				While Not rRec.EOF
					iCArr = iCArr + 1
					
					rRec.MoveNext()
				End While
				
				rRec.Close()
				rRec = HSIS.BDConexao.Execute(sSQL)
				
				VBLibrary.VB6ArrayMethods.Erase6(vtCodLotac)
				ReDim vtCodLotac(iCArr)
				
				iCont = 1
				
				Do While Not rRec.EOF
					Me.grCot.Row = iCont
					
					Me.grCot.Col = 0
					Me.grCot.ColAlignment(0) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftTop
					vtCodLotac(Me.grCot.Row).CodLot = rRec.Fields("lotCodlotacao").Value
					If Trim(sFormato) = "" Then
						Me.grCot.Text = rRec.Fields("lotCodlotacao").Value
					Else
						Me.grCot.Text = VBLibrary.VB6Methods.Format6(CR_f76FormataCodLotacao(rRec.Fields("lotCodlotacao").Value, CStr(CodLotEstruturado)), sFormato, 0, 0)
					End If
					
					Me.grCot.Col = 1
					Me.grCot.ColAlignment(1) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftTop
					Me.grCot.Text = rRec.Fields("lotDenominacao").Value
					
					Me.grCot.Col = 2
					If fLotacaoVinculada(vtCodLotac(Me.grCot.Row).CodLot) Then
						Me.grCot.CellFontBold = True 
						Me.grCot.CellForeColor = VBLibrary.VB6Support.FromOleColor6(QBColor(12))
						Me.grCot.Text = "X"
					End If
					
					iCont = iCont + 1
					If iCont > Me.grCot.Rows - 1 Then Me.grCot.Rows = iCont + 1
					
					
					rRec.MoveNext()
				Loop 
			End If
			rRec.Close()
			
		Else
			sSQL = "Select CodCargo, Denominacao from ces_cargo"
			sSQL = sSQL & " where CodEmpresa ='" & Replace(P_EmpCargo, "'", "''") & "'"
			
			If optInicio.Value = True Then 'Raiz
				sSQL = sSQL & " AND UPPER(Denominacao)"
				sSQL = sSQL & " like '" & UCase(Replace(txArgNome.Text, "'", "''")) & "%'"
			Else
				sSQL = sSQL & " AND UPPER(Denominacao)"
				sSQL = sSQL & " like '%" & UCase(Replace(txArgNome.Text, "'", "''")) & "%'"
			End If
			
			rRec = HSIS.BDConexao.Execute(sSQL)
			
			If Not rRec.EOF Then
				CR_sLimpaGrid(Me.grCargo)
				
				iCont = 1
				
				Do While Not rRec.EOF
					Me.grCargo.Row = iCont
					
					Me.grCargo.Col = 0
					Me.grCargo.ColAlignment(0) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftTop
					Me.grCargo.Text = rRec.Fields("CodCargo").Value
					
					Me.grCargo.Col = 1
					Me.grCargo.ColAlignment(1) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftTop
					Me.grCargo.Text = rRec.Fields("Denominacao").Value
					
					iCont = iCont + 1
					If iCont > Me.grCargo.Rows - 1 Then Me.grCargo.Rows = iCont + 1
					
					rRec.MoveNext()
				Loop 
			End If
			rRec.Close()
		End If
		FrmFiltros.Visible = False
	End Sub
	
	''' <summary>
	''' Both filter boxes are emptied every time the panel is toggled, whether it opens or closes.
	''' </summary>
	Private Sub cmdFiltros_Click() Handles cmdFiltros.Click
		Me.txArgCodigo.Text = ""
		Me.txArgNome.Text = ""
		Me.FrmFiltros.Visible = Not Me.FrmFiltros.Visible
	End Sub
	
	Private Sub CRTBAR1_Clicado(ByVal Button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
		On Error GoTo TrataCancela
		
		Select Case Button.Key
			Case "SAI"
				
				' For each grCot row marked "X", oGSELotVinc.Exclui runs and then Salva(1), with
				' the code from txCodArea and the row's entry in vtCodLotac. Rows without a mark
				' are not touched here.
				If lModificou = True Then
					Dim iLn As Short
					For iLn = 1 To Me.grCot.Rows - 1
						Me.grCot.Col = 2
						Me.grCot.Row = iLn
						If Me.grCot.Text = "X" Then
							With oGSELotVinc
								.CodEmpresa = P_EmpLotac
								.CodGSE = Me.txCodArea.Text
								.CodLotacao = vtCodLotac(Me.grCot.Row).CodLot
								.TotalSet = True
								.Exclui()
								.Salva(1)
							End With
						End If
					Next 
				End If
				
				Call VBLibrary.VB6Methods.Unload6(Me)
				Exit Sub
			Case "ORDCOD"
				' Re-lists through the routine for the current TipoGHE mode. This discards any
				' unsaved TipoGHE 1 marks, while lModificou stays as it is.
				iOrdem = 0
				If O_SAU.O_Opcoes.TipoGHE = 1 Then
					Call sMostraGrid()
				Else
					Call sMostraGridGHE()
				End If
			Case "ORDNOME"
				iOrdem = 1 'Seleciona por resumido
				If O_SAU.O_Opcoes.TipoGHE = 1 Then
					Call sMostraGrid()
				Else
					Call sMostraGridGHE()
				End If
		End Select
		
' The normal path also falls into this label after the Select, so the cursor is reset after every
' button. TrataCancela shows the error and then resumes here.
eTrata: 
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
		Exit Sub
TrataCancela: 
		Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
		Resume eTrata
	End Sub
	
	Private Sub Form_Load() Handles MyBase.Load
		Call setaHelpContextID(Me)
		Dim sParam As String
		
		sParam = ""
		
		' Uses the icon of the main MDI window.
		Me.Icon = CType(FMDI, VBLibrary.VB6Form).Icon
		Call CR_s76CenterForm(Me)
		
		CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
           CRTBAR1.CR_SetBarra("000000011")
		
		iOrdem = 0
		
		'Classes
		With oGSELotVinc
			' Every data object must get the connection before any MontaSet call. The lotação
			' listing at the end of this routine depends on it. oLot and oCrg take it through .BD,
			' and oCrg takes the class through TipoBanco.
			.BDConexao = HSIS.BDConexao
			.BDClasse = HSIS.BDClasse
		End With
		
		With oLot
			.BD = HSIS.BDConexao
			.BDClasse = HSIS.BDClasse
		End With
		
		With oGHELotCargo
			.BDConexao = HSIS.BDConexao
			.BDClasse = HSIS.BDClasse
		End With
		
		With oCrg
			.BD = HSIS.BDConexao
			.TipoBanco = HSIS.BDClasse
		End With
		
           lModificou = False

           ' The click handlers send txCodArea.Text as the GSE/GHE code, while the listing
           ' routines read O_SAU.P_lotCodGSE directly. Both start out with the same value here.
           Me.txCodArea.Text = O_SAU.P_lotCodGSE
           Me.txDenominacao.Text = O_SAU.P_lotDenomGSE

		With grCot
               .Cols = 3
               ' One grid row per 230 units of height. A grid 2300 high starts with 10 rows,
               ' counting the header.
               .Rows = CInt(Me.grCot.Height / 230)
			
			.FixedAlignment(0) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
			.FixedAlignment(1) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
			.FixedAlignment(2) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterTop
			.ColWidth(0) = 2500
			.ColWidth(1) = 3200
			.ColWidth(2) = 580
			.ColAlignment(2) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterTop
			
			.Row = 0
			
			.Col = 0
			
			.Text = "Cód. Lotação"
			
			.Col = 1
			.Text = "Denominação"
			
			.Col = 2
			.Text = "?"
		End With

		With grCargo
               .Cols = 3
               .Rows = CInt(Me.grCargo.Height / 230)
			
			.FixedAlignment(0) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
			.FixedAlignment(1) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
			.FixedAlignment(2) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterTop
			.ColWidth(0) = 2500
			.ColWidth(1) = 3200
			.ColWidth(2) = 580
			.ColAlignment(2) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterTop
			
			.Row = 0
			
			.Col = 0
			.Text = "Cód. Cargo"
			
			.Col = 1
			.Text = "Denominação"
			
			.Col = 2
			.Text = "?"
		End With
		
		' Module option (1, 0) equal to "1" turns on structured lotação codes. Any other value,
		' including an empty one, leaves them off.
		oFAD.CR_fGetOpcaoModulo(1, 0, sParam)
		If Trim(sParam) = "1" Then
			CodLotEstruturado = True
		Else
			CodLotEstruturado = False
		End If
		
		With oLot
			.CodEmpresa = P_EmpLotac
			Call .VerificaNodos()
			If CodLotEstruturado Then
				' A nonzero Retorno shows message 720 and falls back to plain codes, so sFormato
				' stays empty below.
				.VerificaCompatibilidade()
				If .Retorno <> 0 Then
					Call oErr.CR_ExibeErros(720, "", 16, "Crítica", 1)
					CodLotEstruturado = False
				End If
			End If
		End With
		
		' The formats have to be set before the listing calls further down, because the display
		' reads sFormato for every row.
		If CodLotEstruturado Then
			sFormato = oModObj.CR_f76LotacaoFormato()
			sMascara = oModObj.CR_f76LotacaoMascara()
		Else
			sFormato = ""
			sMascara = ""
		End If
		
           ' GHE mode uses a form about twice as wide and lists cargos as well as lotações.
           If O_SAU.O_Opcoes.TipoGHE = 1 Then
               Me.Width = 7000

               Call sMostraGrid()
           Else
               Me.Width = 14050

               Call sMostraGridGHE()
           End If
		
	End Sub
	
	Private Sub Form_Paint() Handles MyBase.Paint
		Call CR_sOutline(Me.grCot, Me)
		Call CR_sOutline(Me.grCargo, Me)
	End Sub
	
	Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
		' Errors are ignored here so that unloading always completes. Err is cleared at the end.
		On Error Resume Next
		
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
		
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
		
		VBLibrary.VB6ArrayMethods.Erase6(vtCodLotac)
		Err.Number = 0
	End Sub
	
	''' <summary>
	''' Toggles the link between the cargo in the clicked row and the lotação on grCot's current
	''' row. A blank cargo code does nothing.
	''' </summary>
	Private Sub grCargo_Click() Handles grCargo.Click
		
		If Trim(Me.grCargo.TextMatrix(Me.grCargo.RowSel, 0)) <> "" Then
			Dim iSeq As Short
			If Me.grCargo.TextMatrix(Me.grCargo.RowSel, 2) = "X" Then
				With oGHELotCargo
					.CodEmpLotacao = P_EmpLotac
					' Depends on grCot.Row still pointing at the lotação the user picked.
					' vtCodLotac maps that row to its raw code.
					.CodLotacao = vtCodLotac(Me.grCot.Row).CodLot
					.CodEmpCargo = P_EmpCargo
					.CodCargo = Me.grCargo.TextMatrix(Me.grCargo.RowSel, 0)
					.CodGHE = Me.txCodArea.Text
					iSeq = 3
					' Sequence 3 is passed to Exclui for a single cargo row. The mark is cleared
					' straight away, with no confirmation.
					.Exclui(iSeq)
				End With
				Me.grCargo.TextMatrix(Me.grCargo.RowSel, 2) = ""
			Else
				With oGHELotCargo
					Me.grCargo.Col = 2
					.CodEmpLotacao = P_EmpLotac
					.CodLotacao = vtCodLotac(Me.grCot.Row).CodLot
					.CodEmpCargo = P_EmpCargo
					.CodCargo = Me.grCargo.TextMatrix(Me.grCargo.RowSel, 0)
					.CodGHE = Me.txCodArea.Text
					
					' Salva runs only when VerficaExistenciaGHE returns False. Otherwise the user
					' is told that the pair already belongs to another GHE, and nothing changes.
					If Not .VerficaExistenciaGHE() Then 
						Me.grCargo.CellFontBold = True
						Me.grCargo.CellForeColor = VBLibrary.VB6Support.FromOleColor6(QBColor(12))
						Me.grCargo.TextMatrix(Me.grCargo.RowSel, 2) = "X"
						.Salva()
					Else
						VBLibrary.VB6Methods.MsgBox6("Essa lotação/Cargo já faz parte de um outro GHE", MsgBoxStyle.Information, "AVISO")
					End If
				End With
			End If
		End If
	End Sub
	
	''' <summary>
	''' Clicking a row with a blank code column does nothing. The TipoGHE setting picks between the
	''' immediate-toggle mode and the lotação/cargo mode.
	''' </summary>
	Private Sub grCot_Click() Handles grCot.Click

		Dim iLn As Short
		
		If Trim(Me.grCot.TextMatrix(Me.grCot.RowSel, 0)) <> "" Then
			
			'#############################  SAUDE OCUPACIONAL  ###########################
               If O_SAU.O_Opcoes.TipoGHE = 1 Then
                   Me.grCot.Col = 2
                   ' lModificou is set on every click, whether or not the mark ends up set.
                   lModificou = True
                   If Me.grCot.Text = "X" Then
                       Me.grCot.Text = ""
                       With oGSELotVinc
                           .CodEmpresa = P_EmpLotac
                           .CodGSE = Me.txCodArea.Text
                           .CodLotacao = vtCodLotac(Me.grCot.Row).CodLot
                           ' Unmarking deletes the link at once. Marking only sets the "X", which
                           ' the "SAI" toolbar button writes on exit.
                           .Exclui()
                       End With
                   Else
                       Me.grCot.CellFontBold = True
                       Me.grCot.CellForeColor = VBLibrary.VB6Support.FromOleColor6(QBColor(12))
                       Me.grCot.Text = "X"
                   End If
               Else
                   ' A click in column 2 toggles the lotação itself. A click in any other column
                   ' loads that lotação's cargo links into grCargo.
                   If grCot.ColSel = 2 Then
                       Me.grCot.Col = 2
                       If Me.grCot.Text = "X" Then
                           If VBLibrary.VB6Methods.MsgBox6("Deseja apagar todos os cargos vinculados a essa lotação?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Atenção") = MsgBoxResult.Yes Then
                               Me.grCot.Text = ""
                               With oGHELotCargo
                                   .CodEmpLotacao = P_EmpLotac
                                   .CodLotacao = vtCodLotac(Me.grCot.Row).CodLot
                                   .CodGHE = Me.txCodArea.Text
                                   ' Exclui(1) removes every cargo link of this lotação for the
                                   ' GHE. Then all cargo marks are cleared.
                                   .Exclui(1)
                                   Me.grCargo.Col = 2
                                   For iLn = 1 To Me.grCargo.Rows - 1
                                       Me.grCargo.TextMatrix(iLn, 2) = ""
                                   Next 
                               End With
                           End If

                           ' grCargo is disabled whenever a marked lotação is clicked, even if the
                           ' user answers No.
                           Me.grCargo.Enabled = False
                       Else
                           Me.grCot.CellFontBold = True
                           Me.grCot.CellForeColor = VBLibrary.VB6Support.FromOleColor6(QBColor(12))
                           ' Marking a lotação here writes nothing by itself. Links are stored
                           ' only when cargos are clicked in grCargo.
                           Me.grCot.Text = "X"
                           Me.grCargo.Enabled = True
                           With Me.grCargo
                               .Col = 2
                               For iLn = 1 To .Rows - 1
                                   .TextMatrix(iLn, 2) = ""
                               Next 
                           End With
                       End If
                   Else
                       Me.grCargo.Enabled = True
                       ' grCargo stays hidden while each row is rechecked, then is shown again.
                       ' Every row runs one BuscaChave query, including rows with a blank cargo
                       ' code.
                       Me.grCargo.Visible = False
                       Me.grCargo.Col = 2
                       For iLn = 1 To Me.grCargo.Rows - 1
                           With oGHELotCargo
                               .CodEmpLotacao = P_EmpLotac
                               .CodLotacao = vtCodLotac(Me.grCot.Row).CodLot
                               .CodEmpCargo = P_EmpCargo
                               .CodCargo = Me.grCargo.TextMatrix(iLn, 0)
                               .CodGHE = Me.txCodArea.Text
                               ' A True result marks the row. Any other result clears it, so marks
                               ' left over from the previous lotação do not carry over.
                               If .BuscaChave() Then
                                   Me.grCargo.Row = iLn
                                   Me.grCargo.CellFontBold = True
                                   Me.grCargo.CellForeColor = VBLibrary.VB6Support.FromOleColor6(QBColor(12))
                                   Me.grCargo.Text = "X"
                               Else
                                   Me.grCargo.TextMatrix(iLn, 2) = ""
                               End If
                           End With
                       Next 
                       Me.grCargo.Visible = True
                   End If
               End If
			
		End If
		
	End Sub
End Class
