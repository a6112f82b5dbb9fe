' Runs the form for picking filters and options for the medical statistics and health-profile
' reports, reacting to its controls. Form_Load sets up the toolbar, the condition combos, the
' filter grid and three data objects on the shared connection, and trims the layout when the
' module number is 22. The picklist PL1 returns records through its Change event, keyed by index.
' Picking a record sheet (index 2) unlocks the tabs and loads its questions. The shared counter
' I_ProcGeracaoAtivo goes up on load and down on unload, so the two handlers must stay paired.
Option Strict Off
Option Explicit On
Partial Friend Class f76EstatisMedic
	Inherits VBLibrary.VB6Form
	Dim lsCodAgrupMat As String = ""
	Dim lsUsrPrivInd As String = ""
	Dim Sqln As String = ""
	Dim DescrTpPes As String = ""
	''' <summary>
	''' Fixed-size level tables with upper bounds from 2 to 12. In this file they are only cleared,
	''' in Form_Unload.
	''' </summary>
	Dim vtPA(3) As TD_Niveis
	Dim vtSx(2) As TD_Niveis
	Dim vtIdade(8) As TD_Niveis
	Dim vtIMC(5) As TD_Niveis
	Dim vtPeso(12) As TD_Niveis
	Dim vtTabag(2) As TD_Niveis
	Dim vtTrig(3) As TD_Niveis
	Dim vtCol(3) As TD_Niveis
	Dim vtGlic(3) As TD_Niveis
	''' <summary>
	''' Data objects that Form_Load points at the shared connection and database type before
	''' anything queries through them.
	''' </summary>
	Dim oSauEFA As New oSauEstrFAval
	Dim oSauEsMed As New o76SauEstMed
	Dim oPerfil As New o76PerfEstatis
	Dim Report1 As New CRRelMgr80.CRGerenciadorRelatorios

	Private Sub Form_Load() Handles MyBase.Load
		Call CR77Lib.setaHelpContextID(Me)
		Me.Icon = CR77LibView.FMDI.Icon
		
		' From here on, any failure is reported under "Seleção Coletiva" and the form is unloaded.
		' The help ID and icon lines above are outside this handler.
		On Error GoTo Saude_f76EstatisMedic_FormLoadErr
		
		' Paired with the decrement in Form_Unload, so other code can tell how many of these
		' generation forms are open.
		I_ProcGeracaoAtivo = I_ProcGeracaoAtivo + 1
		
		Me.Top = 45
		Me.Left = 45
		
		CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
		CRTBAR1.CR_SetBarra("0000002")
		
		' A value of -1 marks no field or condition chosen yet. Setting iCondicao to 0 before
		' ReDim Preserve leaves vtFiltro with a single slot at index 0 rather than empty.
		iCond1 = -1
		iCond2 = -1
		iCampo = -1
		iCondicao = 0
		ReDim Preserve vtFiltro(iCondicao)
		
		Report1 = New CRRelMgr80.CRGerenciadorRelatorios
		CR_s77SetRPreviewDim(Report1, "Estatísticas Médicas")
		
		' Module 22 layout: tab 1, the first two report options and the questions frame are
		' hidden. Options 2 and 3 move up into the freed space, the person-type list grows, and
		' option 3 becomes the default.
		If HSIS.NroModulo = 22 Then
			SSTab1.TabVisible(1) = False
			optRel(0).Visible = False
			optRel(1).Visible = False
			optRel(2).Top = 360
			optRel(3).Top = 680
			frOpcao.Height = 1035
			frQuesitos.Visible = False
			frTipoPessoa.Height = 4155
			LstTpPes.Height = 3660
			Me.Caption = "Perfil Saúde"
			lblTitulo.Caption = "Perfil Saúde"
			lblDescricao.Caption = "Emissão do perfil de saúde da empresa."
			optRel(3).Value = True
		End If
		
		SSTab1.Tab = 0
		' Tab 2 stays usable only in module 22. The whole tab control stays disabled until a
		' record sheet is chosen through PL1 index 2.
		If HSIS.NroModulo <> 22 Then
			SSTab1.TabEnabled(2) = False
		End If
		SSTab1.Enabled = False
		
		Call SetaConexao(oSauEFA.BD)
		oSauEFA.TipoBanco = HSIS.BDClasse
		
		Call SetaConexao(oSauEsMed.BDConexao)
		oSauEsMed.TipoBanco = HSIS.BDClasse
		
		Call SetaConexao(oPerfil.BDConexao)
		oPerfil.BDClasse = HSIS.BDClasse
		
		Call oModObj.CR_sCarregaFiliais(cbFilial, 3)
		
		cbCond1.AddItem("Todos(as)", 0)
		cbCond1.AddItem("Igual a", 1)
		cbCond1.AddItem("Maior que", 2)
		cbCond1.AddItem("Menor que", 3)
		cbCond1.AddItem("Maior ou igual a", 4)
		cbCond1.AddItem("Menor ou igual a", 5)
		cbCond1.AddItem("Diferente de", 6)
		cbCond1.AddItem("Contendo o texto", 7)
		cbCond1.ListIndex = -1
		
		' The second condition starts with a blank entry, so it can be left unused.
		cbCond2.AddItem("", 0)
		cbCond2.AddItem("Igual a", 1)
		cbCond2.AddItem("Maior que", 2)
		cbCond2.AddItem("Menor que", 3)
		cbCond2.AddItem("Maior ou igual a", 4)
		cbCond2.AddItem("Menor ou igual a", 5)
		cbCond2.AddItem("Diferente de", 6)
		cbCond2.ListIndex = -1
		
		Call sListaTpPess()
		With grCot
			.FixedCols = 0
			.Cols = 5
			' Row count comes from the grid height in steps of 255, e.g. a height of 2550 gives 10
			' rows.
			.Rows = CInt(grCot.Height / 255)
			.FixedAlignment(0) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
			.FixedAlignment(1) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
			.FixedAlignment(2) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
			.FixedAlignment(3) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
			.FixedAlignment(4) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
			.ColWidth(0) = 1800
			.ColWidth(1) = 1500
			.ColWidth(2) = 1800
			.ColWidth(3) = 1500
			.ColWidth(4) = 1800
			.Row = 0
			.Col = 0
			.Text = "Campo"
			.Col = 1
			.Text = "Condição 1"
			.Col = 2
			.Text = "Opção 1"
			.Col = 3
			.Text = "Condição 2"
			.Col = 4
			.Text = "Opção 2"
		End With
		' Called after the header row is written, so the filter rows are drawn under the headers
		' set above.
		Call sMostraGrid()
		Exit Sub
		
Saude_f76EstatisMedic_FormLoadErr: 
		Call oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Seleção Coletiva")
		VBLibrary.VB6Methods.Unload6(Me)
	End Sub
	
	Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
		' Errors are ignored so that every array is released and the counter is still decremented.
		On Error Resume Next
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
		
		VBLibrary.VB6ArrayMethods.Erase6(vtFiltro)
		VBLibrary.VB6ArrayMethods.Erase6(vtQuesSel)
		VBLibrary.VB6ArrayMethods.ClearArray6(vtPA)
		VBLibrary.VB6ArrayMethods.ClearArray6(vtSx)
		VBLibrary.VB6ArrayMethods.ClearArray6(vtIdade)
		VBLibrary.VB6ArrayMethods.ClearArray6(vtIMC)
		VBLibrary.VB6ArrayMethods.ClearArray6(vtPeso)
		VBLibrary.VB6ArrayMethods.ClearArray6(vtTabag)
		VBLibrary.VB6ArrayMethods.ClearArray6(vtTrig)
		VBLibrary.VB6ArrayMethods.ClearArray6(vtCol)
		VBLibrary.VB6ArrayMethods.ClearArray6(vtGlic)
		
		VBLibrary.VB6ArrayMethods.Erase6(vtQuesPes)
		VBLibrary.VB6ArrayMethods.Erase6(vtTipoQ)
		
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
		
		I_ProcGeracaoAtivo = I_ProcGeracaoAtivo - 1
	End Sub
	
	Private Sub grCot_Click() Handles grCot.Click
		
	End Sub
	
	Private Sub grCot_DblClick() Handles grCot.DblClick
		
	End Sub
	
	''' <summary>
	''' Each wider scope clears the narrower fields under it. Option 0 also resets the filial to its
	''' first entry, option 1 clears area and lotação, option 2 clears only lotação, and option 3
	''' clears nothing. The PL1 area and lotação picks set options 2 and 3 themselves.
	''' </summary>
	Private Sub OptImp_Click(ByRef Index As Short)
		Select Case Index
			
			Case 0
				cbFilial.ListIndex = 0
				txArea.Text = ""
				txNomeArea.Text = ""
				txLotacao.Text = ""
				txNomeLotacao.Text = ""
			Case 1
				txArea.Text = ""
				txNomeArea.Text = ""
				txLotacao.Text = ""
				txNomeLotacao.Text = ""
			Case 2
				txLotacao.Text = ""
				txNomeLotacao.Text = ""
				
		End Select
	End Sub
	
	''' <summary>
	''' Options 2 and 3 switch from question-based reports to the profile tab: question selections
	''' are cleared and tab 1 is locked. Option 2 checks charts 1–5 and locks the chart frame.
	''' Option 3 unchecks every chart and leaves it editable. Any other option restores the question
	''' tab and disables tab 2.
	''' </summary>
	Private Sub optRel_Click(ByRef Index As Short)
		Dim i As Short
		If Index = 2 Or Index = 3 Then
			For i = 0 To LstQuesitos.ListCount - 1
				LstQuesitos.Selected(i) = False
			Next 
			frQuesitos.Enabled = False
			SSTab1.TabEnabled(1) = False
			SSTab1.TabEnabled(2) = True
			For i = 1 To chkGraf.UBound
				chkGraf(i).Value = VBLibrary.VBRUN.CheckBoxConstants.vbUnchecked
			Next 
			If Index = 2 Then
				For i = 1 To chkGraf.UBound
					If i <= 5 Then
						chkGraf(i).Value = VBLibrary.VBRUN.CheckBoxConstants.vbChecked
					Else
						chkGraf(i).Value = VBLibrary.VBRUN.CheckBoxConstants.vbUnchecked
					End If
				Next 
				frGrafico.Enabled = False
			Else
				frGrafico.Enabled = True
			End If
			If Index = 2 Then
				SSTab1.TabCaption(2) = "Perfil Estatístico"
				SSTab1.Tab = 2
			Else
				SSTab1.TabCaption(2) = "Gráficos Perfil Estatístico"
				SSTab1.Tab = 2
			End If
		Else
			frQuesitos.Enabled = True
			SSTab1.TabEnabled(1) = True
			SSTab1.TabEnabled(2) = False
		End If
	End Sub
	
	''' <summary>
	''' A false Status means the picklist closed without a choice, so the target for that index is
	''' cleared. Otherwise the returned values fill it.
	''' </summary>
	Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change
		If Not Status Then
			Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
			Select Case Indice
				Case 0
					' iTipoResposta picks which box of the txOpcao array receives the answer. The
					' answer code goes back to -1 when nothing is chosen.
					txOpcao1(iTipoResposta).Text = ""
					iCodResposta1 = -1
				Case 1
					txOpcao2(iTipoResposta).Text = ""
					iCodResposta2 = -1
				Case 2
					txCodFicha.Text = ""
					txDenomFicha.Text = ""
					LstQuesitos.Clear()
					cbCampo.Clear()
					' Without a record sheet, the tabs and the toolbar go back to their locked
					' state from Form_Load.
					SSTab1.Enabled = False
					CRTBAR1.CR_SetBarra("0000002")
				Case 3
					txArea.Text = ""
					txNomeArea.Text = ""
				Case 4
					txLotacao.Text = ""
					txNomeLotacao.Text = ""
				Case 5
					txTabagismo.Text = ""
					lblTabagismo.Caption = ""
				Case 6
					txColesterol.Text = ""
					lblColesterol.Caption = ""
				Case 7
					txTriglicerides.Text = ""
					lblTriglicerides.Caption = ""
				Case 8
					txGlicemia.Text = ""
					lblGlicemia.Caption = ""
			End Select
		Else
			Select Case Indice
				Case 0
					txOpcao1(iTipoResposta).Text = PL1.Retorno2
					iCodResposta1 = PL1.Retorno3
				Case 1
					txOpcao2(iTipoResposta).Text = PL1.Retorno2
					iCodResposta2 = PL1.Retorno3
				Case 2
					txCodFicha.Text = PL1.Retorno1
					txDenomFicha.Text = PL1.Retorno2
					SSTab1.Enabled = True
					' The sheet's questions go into both the question list and the field combo, so
					' the filter grid and the report use the same set. The toolbar then switches
					' from "0000002" to "0000001".
					Call sCarregaQuesitos(VBLibrary.VB6SpecialMethods.ByVal6(txCodFicha.Text), LstQuesitos)
					Call sCarregaQuesitos(VBLibrary.VB6SpecialMethods.ByVal6(txCodFicha.Text), cbCampo)
					CRTBAR1.CR_SetBarra("0000001")
					mskDtInicio.SetFocus()
				Case 3
					txArea.Text = PL1.Retorno1
					txNomeArea.Text = PL1.Retorno2
					OptImp(2).Value = True
				Case 4
					txLotacao.Text = PL1.Retorno1
					txNomeLotacao.Text = PL1.Retorno2
					OptImp(3).Value = True
				Case 5
					' Shown as "(code) description", e.g. Retorno1 "5" and Retorno2 "Sim" give
					' "(5) Sim". The matching chart box is checked, and a Retorno4 other than 0
					' warns and refocuses the picker button.
					txTabagismo.Text = "(" & PL1.Retorno1 & ") " & PL1.Retorno2
					lblTabagismo.Caption = PL1.Retorno3
					chkGraf(6).Value = VBLibrary.VBRUN.CheckBoxConstants.vbChecked
					If Val(PL1.Retorno4) <> 0 Then
						VBLibrary.VB6Methods.MsgBox6("Verifique se o tipo de resposta do quesito selecionado está adequado.", MsgBoxStyle.Exclamation, "Tabagismo")
						cmdPList(5).SetFocus()
					End If
				Case 6
					txColesterol.Text = "(" & PL1.Retorno1 & ") " & PL1.Retorno2
					lblColesterol.Caption = PL1.Retorno3
					chkGraf(8).Value = VBLibrary.VBRUN.CheckBoxConstants.vbChecked
					' For cholesterol, triglycerides and glucose, only a Retorno4 of 3 or 4 is
					' accepted without a warning.
					If Val(PL1.Retorno4) <> 3 And Val(PL1.Retorno4) <> 4 Then
						VBLibrary.VB6Methods.MsgBox6("Verifique se o tipo de resposta do quesito selecionado está adequado.", MsgBoxStyle.Exclamation, "Colesterol")
						cmdPList(6).SetFocus()
					End If
				Case 7
					txTriglicerides.Text = "(" & PL1.Retorno1 & ") " & PL1.Retorno2
					lblTriglicerides.Caption = PL1.Retorno3
					chkGraf(7).Value = VBLibrary.VBRUN.CheckBoxConstants.vbChecked
					If Val(PL1.Retorno4) <> 3 And Val(PL1.Retorno4) <> 4 Then
						VBLibrary.VB6Methods.MsgBox6("Verifique se o tipo de resposta do quesito selecionado está adequado.", MsgBoxStyle.Exclamation, "Triglicérides")
						cmdPList(7).SetFocus()
					End If
				Case 8
					txGlicemia.Text = "(" & PL1.Retorno1 & ") " & PL1.Retorno2
					lblGlicemia.Caption = PL1.Retorno3
					chkGraf(9).Value = VBLibrary.VBRUN.CheckBoxConstants.vbChecked
					If Val(PL1.Retorno4) <> 3 And Val(PL1.Retorno4) <> 4 Then
						VBLibrary.VB6Methods.MsgBox6("Verifique se o tipo de resposta do quesito selecionado está adequado.", MsgBoxStyle.Exclamation, "Glicemia")
						cmdPList(8).SetFocus()
					End If
			End Select
		End If
		' Reset on both paths, including after the warning boxes.
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
	End Sub
	
	''' <summary>
	''' Picklist errors are reported with style 16 and the busy cursor is cleared, so the form is
	''' not left showing an hourglass.
	''' </summary>
	Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError
		Call oErr.CR_TrataErros(CodErro, Descricao, 16, "Picklist")
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
	End Sub
	
	''' <summary>
	''' Only the box at index 5 gets the date mask, applied when it receives focus.
	''' </summary>
	Private Sub txOpcao1_GotFocus(ByRef Index As Short)
		If Index = 5 Then
			txOpcao1(5).Mask = "##/##/####"
		End If
	End Sub
	
	Private Sub txOpcao2_GotFocus(ByRef Index As Short)
		If Index = 5 Then
			txOpcao2(5).Mask = "##/##/####"
		End If
	End Sub
	
	Private Sub Label11_Click() Handles Label11.Click
		
	End Sub
	
	Private Sub Label9_Click() Handles Label9.Click
		
	End Sub
	
	Private Sub Frame8_Click() Handles Frame8.Click
		
	End Sub

	''' <summary>
	''' Builds the designer controls, then groups them into the control arrays that the handlers
	''' index.
	''' </summary>
	<System.Diagnostics.DebuggerNonUserCode()>
	Public Sub New()
		MyBase.New()
		InitializeComponents()
	End Sub

	<System.Diagnostics.DebuggerNonUserCode()>
	Protected Overrides Sub InitializeComponents()
		MyBase.ObjectIsInitializing = True
		InitializeComponent()
		cmdPList = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)(New VBLibrary.VB6CommandButton() {cmdPList_002, cmdPList_008, cmdPList_007, cmdPList_006, cmdPList_005, cmdPList_004, cmdPList_003, cmdPList_000, cmdPList_001})
		chkGraf = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6CheckBox)(New VBLibrary.VB6CheckBox() {chkGraf_009, chkGraf_008, chkGraf_007, chkGraf_006, chkGraf_005, chkGraf_004, chkGraf_003, chkGraf_002, chkGraf_001})
		optRel = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {optRel_003, optRel_002, optRel_001, optRel_000})
		OptImp = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {OptImp_000, OptImp_001, OptImp_002, OptImp_003})
		txOpcao2 = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6MaskEdBox)(New VBLibrary.VB6MaskEdBox() {txOpcao2_000, txOpcao2_001, txOpcao2_003, txOpcao2_004, txOpcao2_005})
		txOpcao1 = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6MaskEdBox)(New VBLibrary.VB6MaskEdBox() {txOpcao1_000, txOpcao1_001, txOpcao1_003, txOpcao1_004, txOpcao1_005})
		MyBase.ObjectIsInitializing = False
	End Sub

	''' <summary>
	''' The designer components are disposed first. The base Dispose runs in Finally, so it happens
	''' even if that step throws.
	''' </summary>
	<System.Diagnostics.DebuggerNonUserCode()>
	Protected Overrides Sub Dispose(ByVal disposing As Boolean)
		Try
			If disposing AndAlso components IsNot Nothing Then
				components.Dispose()
			End If
		Finally
			MyBase.Dispose(disposing)
		End Try
	End Sub
End Class
