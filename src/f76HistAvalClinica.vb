''' <summary>
''' Shows one patient's clinical evaluation history as a grid, with one row per chosen item and one
''' column per exam date. Form_Load gives the data objects the shared connection, sizes the grid,
''' starts the patient picker and fills the item list through sMostraGrupos. That list is kept
''' aligned with the parallel arrays tbGrupos, tbQuesitos and tbQuesVld. Selecting list rows marks
''' items in tbQuesVld, and choosing a patient runs sBuscaHistorico. That routine writes the chosen
''' items as rows and the exam dates as header columns recorded in tbPosData, then fills cells from
''' four record sets. Clicking a text answer cell copies its text into txObserv.
''' </summary>
Friend Class f76HistAvalClinica
	Inherits VBLibrary.VB6Form
	
	Private oSauQst As New o76SauQuesitos
	Private lfLoading As Boolean
	Private lCodPessoa As Integer
	Private oSauAvl As New o76SauAvaliacao
	Private oSauAvlQs As New oSauAvalQues
	Private oSauAvlQsC As New oSauAvalQuesCom
	Private oTit As New oSauTitColuna
	
	Private tbGrupos() As String
	Private tbQuesitos() As String
	''' <summary>
	''' State per list row: 0 marks a heading that cannot be chosen, 1 an item not chosen and 2 a
	''' chosen item. Entry n describes list row n-1, and entry 0 is unused.
	''' </summary>
	Private tbQuesVld() As Short
	''' <summary>
	''' Keys in the form "group#item" for the chosen items, from index 1. Entry n is grid row n, so
	''' lookups by key give the row directly.
	''' </summary>
	Private tbQsBsc() As String
	''' <summary>
	''' Exam dates indexed so that entry n is shown in grid column n-1. Entries 0 to 4 stay empty
	''' because dates start in column 4.
	''' </summary>
	Private tbPosData() As Object
	
	''' <summary>
	''' Finds the grid column of an exam date by scanning tbPosData from slot 5 and returning the
	''' slot minus one. For example, with dates in slots 5, 6 and 7, the second date gives column 5.
	''' With no match the function returns 0, the default Short.
	''' </summary>
	Private Function fNroCol(ByRef pData As Object) As Short
		Dim i As Short
		
		For i = 5 To VBLibrary.VB6ArrayMethods.UBound6(tbPosData, 1)
			If tbPosData(i) = pData Then
				fNroCol = (i - 1)
				Exit For
			End If
		Next 
		
	End Function
	
	Private Sub sMostraGrupos()
		Dim lGroup As String = ""
		Dim iNroQst As Short
		
		On Error GoTo Trata_Erro
		
		MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
		
		lstQuesitos.Clear()
		
		' Index 0 stays unused so that array entry n lines up with list row n-1.
		ReDim tbGrupos(7)
		ReDim tbQuesitos(7)
		ReDim tbQuesVld(7)
		
		' The fixed general-measure block is one heading plus six items with an empty group code.
		' sBuscaHistorico fills these from the evaluation record rather than from question
		' answers.
		lstQuesitos.AddItem("Informações Gerais", -1)
		tbGrupos(1) = ""
		tbQuesitos(1) = ""
		tbQuesVld(1) = 0
		lstQuesitos.AddItem("      Altura", -1)
		tbGrupos(2) = ""
		tbQuesitos(2) = "Altura"
		tbQuesVld(2) = 1
		lstQuesitos.AddItem("      Peso", -1)
		tbGrupos(3) = ""
		tbQuesitos(3) = "Peso"
		tbQuesVld(3) = 1
		lstQuesitos.AddItem("      Idade", -1)
		tbGrupos(4) = ""
		tbQuesitos(4) = "Idade"
		tbQuesVld(4) = 1
		lstQuesitos.AddItem("      Pressão", -1)
		tbGrupos(5) = ""
		tbQuesitos(5) = "Pressão"
		tbQuesVld(5) = 1
		lstQuesitos.AddItem("      Pulso", -1)
		tbGrupos(6) = ""
		tbQuesitos(6) = "Pulso"
		tbQuesVld(6) = 1
		lstQuesitos.AddItem("      Temperatura", -1)
		tbGrupos(7) = ""
		tbQuesitos(7) = "Temperatura"
		tbQuesVld(7) = 1
		
		iNroQst = 7
		
		' A heading is added whenever CodDetAssunto differs from the previous record's, so records
		' of one group must arrive together to get a single heading.
		With oSauQst
			.MontaSet()
			Do While .Retorno = 0
				iNroQst = iNroQst + 1
				ReDim Preserve tbGrupos(iNroQst)
				ReDim Preserve tbQuesitos(iNroQst)
				ReDim Preserve tbQuesVld(iNroQst)
				If .CodDetAssunto <> lGroup Then 
					lstQuesitos.AddItem(.Denominacao, -1)
					tbGrupos(iNroQst) = .CodDetAssunto
					tbQuesitos(iNroQst) = ""
					tbQuesVld(iNroQst) = 0
					lGroup = .CodDetAssunto
					' After a heading, a second slot is opened for the same record's item row.
					iNroQst = iNroQst + 1
					ReDim Preserve tbGrupos(iNroQst)
					ReDim Preserve tbQuesitos(iNroQst)
					ReDim Preserve tbQuesVld(iNroQst)
				End If 
				If .CodQuisito <> "" Then 
					lstQuesitos.AddItem("      " & .DenomQuisito, -1)
					tbGrupos(iNroQst) = .CodDetAssunto
					tbQuesitos(iNroQst) = .CodQuisito
					tbQuesVld(iNroQst) = 1
				Else
					' A group without items adds no row, so its slot is given back.
					iNroQst = iNroQst - 1
				End If 
				.LeProximo()
			Loop 
		End With 
		
		MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
		Exit Sub

' Errors while loading only restore the pointer; the list keeps whatever rows were already added.
Trata_Erro: 
		MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
		
	End Sub
	
	''' <summary>
	''' Builds the grid for lCodPessoa in this order: validate the dates, write item rows, lay out
	''' date columns, then fill cells from the general evaluation, question answers and long
	''' comments. The date columns must come before any cell is filled, because fNroCol reads
	''' tbPosData to place each value.
	''' </summary>
	Private Sub sBuscaHistorico()
		Dim lOpc As Short
		Dim lInd As Short
		Dim iQtdCol As Short
		Dim lChave As Object
		Dim lData2 As Object
		Dim lNroItens As Short
		
		On Error GoTo Trata_Erro
		
		' Both stay empty unless both date fields hold valid dates.
		lChave = ""
		lData2 = ""
		
		' A single valid date is refused; both dates or neither are accepted.
		If Not (VBLibrary.VB6Methods.IsDate6(txeDataInicio.FormattedText)) And VBLibrary.VB6Methods.IsDate6(txeDataFinal.FormattedText) Then 
			lOpc = oErr.CR_Msg(22, 64, "Crítica")
			txeDataInicio.SetFocus()
			GoTo CR_Limpa
		ElseIf VBLibrary.VB6Methods.IsDate6(txeDataInicio.FormattedText) And Not (VBLibrary.VB6Methods.IsDate6(txeDataFinal.FormattedText)) Then 
			lOpc = oErr.CR_Msg(22, 64, "Crítica")
			txeDataFinal.SetFocus()
			GoTo CR_Limpa
		End If 
		
		If VBLibrary.VB6Methods.IsDate6(txeDataInicio.FormattedText) Then 
			' A negative day difference means the end comes before the start. For example, a start
			' on the 10th and an end on the 1st of the same month give -9.
			If VBLibrary.VB6VariantMethods.DateDiff6("d", txeDataInicio.FormattedText, txeDataFinal.FormattedText, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1) < 0 Then 
				lOpc = oErr.CR_Msg(238, 16, "Crítica")
				txeDataInicio.SetFocus()
				GoTo CR_Limpa
			Else
				lChave = txeDataInicio.FormattedText
				lData2 = txeDataFinal.FormattedText
			End If 
		End If 
		
		grExmPess.Row = 0
		grExmPess.Col = 3
		grExmPess.Text = "Denominação"
		
		lNroItens = 0
		' List row lInd-1 is array entry lInd. Only entries in state 2 get a grid row, numbered
		' from 1 in list order, and that number matches the tbQsBsc index.
		For lInd = 1 To lstQuesitos.ListCount
			If tbQuesVld(lInd) = 2 Then 
				lNroItens = lNroItens + 1
				ReDim Preserve tbQsBsc(lNroItens)
				tbQsBsc(lNroItens) = tbGrupos(lInd) & "#" & tbQuesitos(lInd)
				' Rows only grow here and are never removed.
				If lNroItens >= grExmPess.Rows Then 
					grExmPess.Rows = lNroItens + 1
				End If 
				grExmPess.Row = lNroItens
				grExmPess.Col = 0
				grExmPess.Text = tbGrupos(lInd)
				grExmPess.Col = 1
				grExmPess.Text = tbQuesitos(lInd)
				grExmPess.Col = 2
				' Column 2 starts at 0 and is overwritten with the answer type by the answer
				' loops. grExmPess_Click reads it.
				grExmPess.Text = CStr(0)
				grExmPess.Col = 3
				grExmPess.CellAlignment = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
				grExmPess.Text = Trim(lstQuesitos.List(lInd - 1))
			End If 
		Next lInd
		
		' With no item chosen, the search stops and CR_Limpa resets the patient picker.
		If lNroItens = 0 Then 
			lOpc = oErr.CR_Msg(611, 64, "Crítica")
			GoTo CR_Limpa
		End If 
		
		MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
		With oSauAvl
			.CodPessoa = lCodPessoa
			.DataInicio = lChave
			.DataFinal = lData2
			.MontaDatas()
			' On a nonzero Retorno from MontaDatas, the item rows stay without dates and nothing
			' else is read.
			If .Retorno <> 0 Then 
				MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
				Exit Sub
			End If 
			
			grExmPess.Row = 0
			' lInd counts from 5, so each date lands in column lInd-1 starting at 4. Columns 4 to
			' 7 exist from Form_Load; a fifth date makes lInd 9, which exceeds the 8 columns and
			' adds column 8 at width 1500.
			lInd = 4
			iQtdCol = grExmPess.Cols
			Do While .Retorno = 0
				lInd = lInd + 1
				If lInd <= iQtdCol Then 
					grExmPess.Col = lInd - 1
					grExmPess.Text = CStr(.DataExame)
				Else
					iQtdCol = iQtdCol + 1
					grExmPess.Cols = iQtdCol
					grExmPess.ColWidth(iQtdCol - 1) = 1500
					grExmPess.FixedAlignment(iQtdCol - 1) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
					grExmPess.Col = iQtdCol - 1
					grExmPess.Text = CStr(.DataExame)
				End If 
				' ReDim Preserve keeps the earlier dates while slot lInd receives this one.
				ReDim Preserve tbPosData(lInd)
				tbPosData(lInd) = .DataExame
				.LeProximoDatas()
			Loop 
		End With 
		
		With oSauAvl
			.CodPessoa = lCodPessoa
			.DataInicio = lChave
			.DataFinal = lData2
			.IdHstAvl = 1
			.MontaSet()
			' Each evaluation record writes every chosen general measure into the column of its
			' DataExame. General items are those whose key has nothing before the "#".
			Do While .Retorno = 0
				For lInd = 1 To VBLibrary.VB6ArrayMethods.UBound6(tbQsBsc, 1)
					' The text before "#" is the group code and the text after it is the item
					' code. For example, "#Peso" splits into "" and "Peso".
					If Strings.Left(tbQsBsc(lInd), InStr(tbQsBsc(lInd), "#") - 1) = "" Then 
						If Mid(tbQsBsc(lInd), InStr(tbQsBsc(lInd), "#") + 1) = "Altura" Then 
							grExmPess.Row = lInd
							grExmPess.Col = 0
							grExmPess.Text = ""
							grExmPess.Col = 1
							grExmPess.Text = "Altura"
							grExmPess.Col = 2
							grExmPess.Text = CStr(0)
							grExmPess.Col = 3
							grExmPess.CellAlignment = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
							grExmPess.Text = "Altura"
							grExmPess.Col = fNroCol(VBLibrary.VB6SpecialMethods.ByVal6(.DataExame))
							grExmPess.CellAlignment = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
							grExmPess.Text = CStr(.Altura)
						ElseIf Mid(tbQsBsc(lInd), InStr(tbQsBsc(lInd), "#") + 1) = "Peso" Then 
							grExmPess.Row = lInd
							grExmPess.Col = 0
							grExmPess.Text = ""
							grExmPess.Col = 1
							grExmPess.Text = "Peso"
							grExmPess.Col = 2
							grExmPess.Text = CStr(0)
							grExmPess.Col = 3
							grExmPess.CellAlignment = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
							grExmPess.Text = "Peso"
							grExmPess.Col = fNroCol(VBLibrary.VB6SpecialMethods.ByVal6(.DataExame))
							grExmPess.CellAlignment = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
							grExmPess.Text = VBLibrary.VB6Methods.Format6(.Peso, "#,##0.00", 0, 0)
						ElseIf Mid(tbQsBsc(lInd), InStr(tbQsBsc(lInd), "#") + 1) = "Idade" Then 
							grExmPess.Row = lInd
							grExmPess.Col = 0
							grExmPess.Text = ""
							grExmPess.Col = 1
							grExmPess.Text = "Idade"
							grExmPess.Col = 2
							grExmPess.Text = CStr(0)
							grExmPess.Col = 3
							grExmPess.CellAlignment = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
							grExmPess.Text = "Idade"
							grExmPess.Col = fNroCol(VBLibrary.VB6SpecialMethods.ByVal6(.DataExame))
							grExmPess.CellAlignment = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
							grExmPess.Text = CStr(CInt(.Idade))
						ElseIf Mid(tbQsBsc(lInd), InStr(tbQsBsc(lInd), "#") + 1) = "Pressão" Then 
							grExmPess.Row = lInd
							grExmPess.Col = 0
							grExmPess.Text = ""
							grExmPess.Col = 1
							grExmPess.Text = "Pressão"
							grExmPess.Col = 2
							grExmPess.Text = CStr(0)
							grExmPess.Col = 3
							grExmPess.CellAlignment = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
							grExmPess.Text = "Pressão"
							grExmPess.Col = fNroCol(VBLibrary.VB6SpecialMethods.ByVal6(.DataExame))
							grExmPess.CellAlignment = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
							' Both pressure readings are shown as whole numbers. For example,
							' TArtA 120 and TArtB 80 give "120/80".
							grExmPess.Text = CStr(CInt(.TArtA)) & "/" & CStr(CInt(.TArtB))
						ElseIf Mid(tbQsBsc(lInd), InStr(tbQsBsc(lInd), "#") + 1) = "Pulso" Then 
							grExmPess.Row = lInd
							grExmPess.Col = 0
							grExmPess.Text = ""
							grExmPess.Col = 1
							grExmPess.Text = "Pulso"
							grExmPess.Col = 2
							grExmPess.Text = CStr(0)
							grExmPess.Col = 3
							grExmPess.CellAlignment = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
							grExmPess.Text = "Pulso"
							grExmPess.Col = fNroCol(VBLibrary.VB6SpecialMethods.ByVal6(.DataExame))
							grExmPess.CellAlignment = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
							grExmPess.Text = CStr(CInt(.Pulso))
						ElseIf Mid(tbQsBsc(lInd), InStr(tbQsBsc(lInd), "#") + 1) = "Temperatura" Then 
							grExmPess.Row = lInd
							grExmPess.Col = 0
							grExmPess.Text = ""
							grExmPess.Col = 1
							grExmPess.Text = "Temperatura"
							grExmPess.Col = 2
							grExmPess.Text = CStr(0)
							grExmPess.Col = 3
							grExmPess.CellAlignment = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
							grExmPess.Text = "Temperatura"
							grExmPess.Col = fNroCol(VBLibrary.VB6SpecialMethods.ByVal6(.DataExame))
							grExmPess.CellAlignment = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
							grExmPess.Text = VBLibrary.VB6Methods.Format6(.Temperatura, "#,##0.00", 0, 0)
						End If 
					End If 
				Next lInd
				.LeProximo()
			Loop 
		End With 
		
		With oSauAvlQs
			.CodPessoa = lCodPessoa
			.DataInicio = lChave
			.DataFinal = lData2
			.IdHstAvl = 1
			.MontaSet()
			Do While .Retorno = 0
				For lInd = 1 To VBLibrary.VB6ArrayMethods.UBound6(tbQsBsc, 1)
					' An answer must match both the group and item code, and Exit For stops at the
					' first matching row.
					If Strings.Left(tbQsBsc(lInd), InStr(tbQsBsc(lInd), "#") - 1) = .CodGrupoAval Then 
						If Mid(tbQsBsc(lInd), InStr(tbQsBsc(lInd), "#") + 1) = .CodQuesito Then 
							grExmPess.Row = lInd
							grExmPess.Col = 0
							grExmPess.Text = .CodGrupoAval
							grExmPess.Col = 1
							grExmPess.Text = .CodQuesito
							grExmPess.Col = 2
							' Column 2 receives the answer type so that grExmPess_Click can
							' recognise text answers (types 1 and 2).
							grExmPess.Text = CStr(.TipoResposta)
							grExmPess.Col = 3
							grExmPess.CellAlignment = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
							grExmPess.Text = .DenomQuisito
							grExmPess.Col = fNroCol(VBLibrary.VB6SpecialMethods.ByVal6(.DataExame))
							grExmPess.CellAlignment = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
							' Type 0 holds a code. A nonzero code is looked up in oTit by question
							' type and order and shown as its title, or as the number when the
							' lookup fails. A zero code shows 0.
							If .TipoResposta = 0 Then 
								If .RespCodigo <> 0 Then 
									oTit.TipoQuestao = oSauAvlQs.TipoQuestao
									oTit.NroOrdem = oSauAvlQs.RespCodigo
									oTit.TotalSet = False
									oTit.MontaSet()
									If oTit.Retorno = 0 Then 
										grExmPess.Text = oTit.TituloColuna
									Else
										grExmPess.Text = CStr(oSauAvlQs.RespCodigo)
									End If 
								Else
									grExmPess.Text = CStr(oSauAvlQs.RespCodigo)
								End If 
							ElseIf .TipoResposta = 1 Then 
								grExmPess.CellAlignment = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
								' The padded "Clique Aqui" prefix is stripped again by
								' grExmPess_Click, which reads from character 26 on.
								grExmPess.Text = "      Clique Aqui        " & .RespTextoCurta
							ElseIf .TipoResposta = 3 Then 
								grExmPess.CellAlignment = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
								grExmPess.Text = CStr(CInt(.RespInteiro))
							ElseIf .TipoResposta = 4 Then 
								grExmPess.CellAlignment = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
								grExmPess.Text = VBLibrary.VB6Methods.Format6(.RespDecimal, "#,##0.00", 0, 0)
							ElseIf .TipoResposta = 5 Then 
								grExmPess.CellAlignment = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
								grExmPess.Text = VBLibrary.VB6Methods.Format6(.RespData, "dd/mm/yyyy", 0, 0)
							End If 
							Exit For
						End If 
					End If 
				Next lInd
				.LeProximo()
			Loop 
		End With 
		
		' Long comments come from their own set and only type 2 fills the cell. Any other type
		' still sets columns 0 to 3 and leaves the date cell as it was.
		With oSauAvlQsC
			.CodPessoa = lCodPessoa
			.DataInicio = lChave
			.DataFinal = lData2
			.IdHstAvl = 1
			.MontaSet()
			Do While .Retorno = 0
				For lInd = 1 To VBLibrary.VB6ArrayMethods.UBound6(tbQsBsc, 1)
					If Strings.Left(tbQsBsc(lInd), InStr(tbQsBsc(lInd), "#") - 1) = .CodGrupoAval Then 
						If Mid(tbQsBsc(lInd), InStr(tbQsBsc(lInd), "#") + 1) = .CodQuesito Then 
							grExmPess.Row = lInd
							grExmPess.Col = 0
							grExmPess.Text = .CodGrupoAval
							grExmPess.Col = 1
							grExmPess.Text = .CodQuesito
							grExmPess.Col = 2
							grExmPess.Text = CStr(.TipoResposta)
							grExmPess.Col = 3
							grExmPess.CellAlignment = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
							grExmPess.Text = .DenomQuisito
							grExmPess.Col = fNroCol(VBLibrary.VB6SpecialMethods.ByVal6(.DataExame))
							grExmPess.CellAlignment = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
							If .TipoResposta = 2 Then 
								grExmPess.CellAlignment = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
								grExmPess.Text = "      Clique Aqui        " & .RespTextoLongo
							End If 
							Exit For
						End If 
					End If 
				Next lInd
				.LeProximo()
			Loop 
		End With 

CR_Sai: 
		MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
		Exit Sub

Trata_Erro: 
		' When CR_TrataErros returns 4, Resume retries the failing statement; any other answer
		' ends the search.
		lOpc = oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Atualização")
		If lOpc = 4 Then
			Resume
		End If
		MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
		Exit Sub

' Reached after a refused search: the patient picker is reset, pending events run, and the routine
' leaves through CR_Sai.
CR_Limpa: 
		Call CRMATR1.CR_Reset()
		VBLibrary.VB6Methods.DoEvents6()
		GoTo CR_Sai
	End Sub
	
	
	Private Sub CRMATR1_Erro(ByVal CodErro As Integer, ByVal Descricao As String, ByVal Onde As String, ByVal Tipo As Short) Handles CRMATR1.Erro
		Dim lOpc As Short
		lOpc = oErr.CR_ExibeErros(CodErro, Descricao, 16, "Seleção de Matrícula", Tipo)
	End Sub
	
	''' <summary>
	''' Choosing a patient empties the grid and runs the search. A failed choice sets lCodPessoa to
	''' -1 and empties the grid.
	''' </summary>
	Private Sub CRMATR1_Resposta(ByVal Status As Boolean) Handles CRMATR1.Resposta
		
		VBLibrary.VB6Methods.DoEvents6()
		If Status Then 
			lCodPessoa = CRMATR1.CR_oCodPessoa
			grExmPess.Clear()
			Call sBuscaHistorico()
		Else
			lCodPessoa = -1
			grExmPess.Clear()
		End If 
	End Sub
	
	
	''' <summary>
	''' Only the "SAI" key acts, closing the form. Errors are shown through oErr.
	''' </summary>
	Private Sub CRTBAR1_Clicado(ByVal Button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
		Dim lOpc As Short
		
		On Error GoTo Erro_Botao
		Select Case Button.Key
			Case "SAI"
				VBLibrary.VB6Methods.Unload6(Me)
		End Select 
		
		Exit Sub
		
Erro_Botao: 
		lOpc = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
	End Sub
	
	''' <summary>
	''' Every data object gets the same connection and bank type before any query runs.
	''' </summary>
	Private Sub Form_Load() Handles MyBase.Load
		Call setaHelpContextID(Me)
		Me.Icon = CR77LibView.FMDI.Icon
		On Error Resume Next
		
		Call CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
		Call CRTBAR1.CR_SetBarra("0000000")
		
		With oSauQst
			.BD = HSIS.BDConexao
			.TipoBanco = HSIS.BDClasse
		End With 
		
		With oSauAvl
			.BD = HSIS.BDConexao
			.TipoBanco = HSIS.BDClasse
		End With 
		With oSauAvlQs
			.BD = HSIS.BDConexao
			.TipoBanco = HSIS.BDClasse
		End With 
		With oSauAvlQsC
			.BD = HSIS.BDConexao
			.TipoBanco = HSIS.BDClasse
		End With 
		With oTit
			.BD = HSIS.BDConexao
			.TipoBanco = HSIS.BDClasse
		End With 
		
		Me.Left = 450
		Me.Top = 45
		
		grExmPess.Cols = 8
		' Roughly one row fits per 230 units of height. For example, a height of 4600 gives 20
		' rows.
		grExmPess.Rows = CInt(grExmPess.Height / 230)
		
		grExmPess.FixedAlignment(0) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
		grExmPess.FixedAlignment(1) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
		grExmPess.FixedAlignment(2) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
		grExmPess.FixedAlignment(3) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
		grExmPess.FixedAlignment(4) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
		grExmPess.FixedAlignment(5) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
		grExmPess.FixedAlignment(6) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
		grExmPess.FixedAlignment(7) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
		' Columns 0 to 2 hold the group code, item code and answer type at width 0, so they stay
		' hidden but remain readable by code.
		grExmPess.ColWidth(0) = 0
		grExmPess.ColWidth(1) = 0
		grExmPess.ColWidth(2) = 0
		grExmPess.ColWidth(3) = 3000
		grExmPess.ColWidth(4) = 1500
		grExmPess.ColWidth(5) = 1500
		grExmPess.ColWidth(6) = 1500
		grExmPess.ColWidth(7) = 1500
		
		lfLoading = True
		
		' Sets up the picker to select patients before it is started.
		With CRLibMatric.MATRIC
			.Cadastro = CRSelMat80.crEnumTipoCadastro.crComSelecao
			.Pessoa = CRSelMat80.crEnumTipoPessoa.crPaciente
			.Situacao = 0
			.PermiteSelecao = False
		End With 
		
		' If the picker cannot start, the form closes before the list is built.
		If Not (CRLibMatric.CR_fStartMATRIC(CRMATR1)) Then 
			VBLibrary.VB6Methods.Unload6(Me)
			Exit Sub
		End If 
		
		Call sMostraGrupos()
		
		lfLoading = False
	End Sub
	
	Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
		On Error Resume Next
		MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
		MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
	End Sub
	
	
	''' <summary>
	''' Reading columns 3 and 2 moves the cell cursor, so the clicked row and column are saved
	''' first. A cell's text goes to txObserv only when column 3 names an item and column 2 holds
	''' type 1 or 2. Reading from character 26 drops the prefix added in sBuscaHistorico.
	''' </summary>
	Private Sub grExmPess_Click() Handles grExmPess.Click
		Dim iLinhaAtu As Short
		Dim iColAtu As Short
		
		txObserv.Text = ""
		
		iLinhaAtu = grExmPess.Row
		iColAtu = grExmPess.Col
		
		grExmPess.Col = 3
		If Trim(grExmPess.Text) <> "" Then 
			grExmPess.Col = 2
			If grExmPess.Text = 1 Or grExmPess.Text = 2 Then 
				grExmPess.Row = iLinhaAtu
				grExmPess.Col = iColAtu
				txObserv.Text = Mid(grExmPess.Text, 26)
			Else
				grExmPess.Row = iLinhaAtu
				grExmPess.Col = iColAtu
				txObserv.Text = ""
			End If 
		End If 
	End Sub
	
	''' <summary>
	''' Clears the grid and rebuilds the chosen state from the list after each change, so the next
	''' patient choice searches the new selection.
	''' </summary>
	Private Sub lstQuesitos_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstQuesitos.SelectedIndexChanged
		Dim lInd As Short
		Dim lNumLinha As Short
		Dim lfSel As Boolean
		
		grExmPess.Clear()
		For lInd = 1 To 7
			If tbQuesVld(lInd) <> 0 Then 
				tbQuesVld(lInd) = 1
			End If 
		Next lInd
		
		For lInd = 0 To lstQuesitos.Items.Count - 1
			lfSel = lstQuesitos.GetSelected(lInd)
			lNumLinha = lInd + 1
			If lNumLinha = 0 Then 
				Exit For
			End If 
			' Headings in state 0 are deselected at once, so they never become chosen items.
			If tbQuesVld(lNumLinha) = 0 Then 
				lstQuesitos.Selected(lNumLinha - 1) = False
			Else
				If lfSel Then 
					tbQuesVld(lNumLinha) = 2
				Else
					tbQuesVld(lNumLinha) = 1
				End If 
			End If 
		Next lInd
	End Sub
End Class
