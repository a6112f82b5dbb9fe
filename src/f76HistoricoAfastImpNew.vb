' Lets the user choose filters and print an absence history report through the CRRelMgr80 report
' manager. On load the form fills a checked list with absence types, checks them all, sets up the
' toolbar and preview, and disables the branch or employee options when O_SAU has no branch or
' employee number. The toolbar's print button runs sImprime, which checks the date range, copies
' the checked type codes into vtTpAfast, builds a selection formula from the options and runs the
' report. vtTpAfast is sized in sCarregaTpAfast, so the list must be loaded before printing.
Option Strict Off
Option Explicit On
Partial Friend Class f76HistoricoAfastImpNew
	Inherits VBLibrary.VB6Form
	'=======================================================================================
	Private Report1 As New CRRelMgr80.CRGerenciadorRelatorios
    ''' <summary>
    ''' Holds the codes of the checked absence types at indices 1 to N for sImprime; index 0 is left
    ''' unused.
    ''' </summary>
    Private vtTpAfast() As String
	'=======================================================================================
	Private Sub cmdDesmTpAfTodos_Click() Handles cmdDesmTpAfTodos.Click
		Dim i As Short

		' Unchecks every entry, so printing right after this stops at the no-type message.
		For i = 0 To lstTpAfast.ListCount - 1
			lstTpAfast.Selected(i) = False
		Next 
		
	End Sub
	
	
	Private Sub cmdSelTpAfTodos_Click() Handles cmdSelTpAfTodos.Click
		Dim i As Short

		For i = 0 To lstTpAfast.ListCount - 1
			lstTpAfast.Selected(i) = True
		Next 
		
	End Sub
	
	
	Private Sub CRTBAR1_Clicado(ByVal Button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
		On Error GoTo L1
		
		' Only the SAI and IMPRIME keys are handled; any other key does nothing.
		Select Case Button.Key
			Case "SAI"
				VBLibrary.VB6Methods.Unload6(Me)
			Case "IMPRIME"
                sImprime()
		End Select
		
		Exit Sub
' An error from closing or printing is shown through CR_ExibeErros and goes no further.
L1: 
		Dim i As Short
		i = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
	End Sub
	
	Private Sub Form_Load() Handles MyBase.Load
		
		Call CR77Lib.setaHelpContextID(Me)
		
		CRTBAR1.CR_MostraTitulo(CR77LibLogin.HSIS.MostraTituloTBar)
		CRTBAR1.CR_SetBarra("0000001")
		
		' A matricula of -1 disables option 2, the only option that filters by a single employee
		' number in sImprime.
		If O_SAU.P_hafMatricula = -1 Then
			optOpc(2).Enabled = False
		End If
		
		' With branch 0, option 0 is forced on and option 1, the branch filter, can't be chosen.
		If O_SAU.P_hafFilial = 0 Then
			optOpc(0).Value = True
			optOpc(1).Enabled = False
		End If
		
		Call CR77LibView.CR_s76CenterForm(Me)
		Call sCarregaTpAfast(lstTpAfast)
		' Checks every type at start, so a print that never touches the list covers all types.
		Call cmdSelTpAfTodos_Click()
		
		' Replaces the instance from the field initializer and sets the preview title before any
		' print.
		Report1 = New CRRelMgr80.CRGerenciadorRelatorios
		Call CR77LibRelats.CR_s77SetRPreviewDim(Report1, "Histórico de Afastamentos")
	End Sub
	
	Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
		' Clearing the default instance makes the next My.Forms access create a fresh form.
		My.Forms.f76HistoricoAfastImpNew = Nothing
	End Sub
	
	Private Sub sCarregaTpAfast(ByRef pLstTpPess As VBLibrary.VB6CheckedListBox)
        On Error GoTo L1

        Dim iCount As Short

        iCount = 0
        Dim oTpAfast As New oTipoAfast
        oTpAfast.BD = CR77LibLogin.HSIS.BDConexao
        oTpAfast.TotalSet = True
        oTpAfast.MontaSet()
        While oTpAfast.Retorno = 0
            ' Each entry is code, dash, name; sImprime later cuts the code back out at the first
            ' dash.
            pLstTpPess.AddItem(oTpAfast.TipoAfastamento & "-" & oTpAfast.Denominacao, -1)
            iCount = iCount + 1
            oTpAfast.LeProximo()
        End While
        ' Sized only after the loop, when the count is known, so indices 1 to count can hold the
        ' checked codes.
        ReDim vtTpAfast(iCount)

L0:
        Exit Sub
L1:
        CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString, 0, "Carrega Tipos de Afastamento")
        Resume L0
    End Sub

	Private Sub sImprime()
		On Error GoTo L1
		
		Dim iCountTpPess As Short
		Dim iNumFilial As Short
		Dim dtDataInicio, dtDataFinal As Object
		
		Dim sFmla As String
		Dim sTpAfast As String
		Dim i As Short
		Dim iQtasTiposSelecionados As Short
		Dim iPosic As Short
		Dim sSqlRestricao As String
		
		' This check and the next reject a range where exactly one date is valid; with both empty
		' or both valid, it goes on.
		If Not VBLibrary.VB6Methods.IsDate6(txeDataInicio.FormattedText) And VBLibrary.VB6Methods.IsDate6(txeDataFinal.FormattedText) Then
			Call CR77Lib.oErr.CR_Msg(22, 64, "Crítica")
			txeDataInicio.SetFocus()
			Exit Sub
		End If
		
		If VBLibrary.VB6Methods.IsDate6(txeDataInicio.FormattedText) And Not VBLibrary.VB6Methods.IsDate6(txeDataFinal.FormattedText) Then
			Call CR77Lib.oErr.CR_Msg(22, 64, "Crítica")
			txeDataFinal.SetFocus()
			Exit Sub
		End If
		
		If VBLibrary.VB6Methods.IsDate6(txeDataInicio.FormattedText) Then
			' A negative day difference means the final date comes before the start date.
			If VBLibrary.VB6VariantMethods.DateDiff6("d", txeDataInicio.FormattedText, txeDataFinal.FormattedText, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1) < 0 Then
				Call CR77Lib.oErr.CR_Msg(238, 16, "Crítica")
				txeDataInicio.SetFocus()
				Exit Sub
			End If
		End If
		
		dtDataInicio = txeDataInicio.FormattedText
		dtDataFinal = txeDataFinal.FormattedText
		
		iQtasTiposSelecionados = 0
		
		For iCountTpPess = 0 To lstTpAfast.ListCount - 1
			If lstTpAfast.Selected(iCountTpPess) = True Then
				sTpAfast = lstTpAfast.List(iCountTpPess)
				iPosic = InStr(sTpAfast, "-")
				' Keeps the text before the first dash, e.g. '05-Férias' gives '05'.
				sTpAfast = Microsoft.VisualBasic.Left(sTpAfast, iPosic - 1)
				iQtasTiposSelecionados = iQtasTiposSelecionados + 1
				' The counter is raised before storing, so the first code lands at index 1.
				vtTpAfast(iQtasTiposSelecionados) = sTpAfast
			End If
		Next iCountTpPess
		
		' This guard also ensures the list opened below gets at least one code before its closing
		' bracket.
		If iQtasTiposSelecionados = 0 Then
			VBLibrary.VB6Methods.MsgBox6("Nenhum Tipo de Afastamente foi selecionado!", MsgBoxStyle.Information, "Crítica")
			lstTpAfast.SetFocus()
			Exit Sub
		End If
		
		MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
		
		iNumFilial = O_SAU.P_hafFilial
		
		Call Report1.LogOnServer(CR77Lib.CR_oRegConexao.FonteDados, CR77Lib.CR_oRegConexao.UserID, CR77Lib.CR_oRegConexao.UserPWD)
		
		' Every formula restricts to the logged-in company and to mteCandidato 0; later clauses
		' are joined with AND.
		sFmla = "{MATRICULA_EXTERNA.mteCodEmpresa} = '" & CR77LibLogin.HSIS.CodEmpresa & "' " & "AND {MATRICULA_EXTERNA.mteCandidato} = 0"
		
		If chkQQTipoPessoa.Value = VBLibrary.VBRUN.CheckBoxConstants.vbUnchecked Then
			sFmla = sFmla & " AND {MATRICULA_EXTERNA.mteCodAgrupMatr} = '" & O_SAU.P_hafCodAgrupMatr & "'"
		End If
		
		' Both modes add the same branch or branch-plus-employee clause; option 0 adds none.
		If opAfast(0).Value = True Then
			If optOpc(1).Value = True Then
				sFmla = sFmla & " AND {MATRICULA_EXTERNA.mteNroFilial} = " & iNumFilial
			Else
				If optOpc(2).Value = True Then
					sFmla = sFmla & " AND {MATRICULA_EXTERNA.mteNroFilial} = " & iNumFilial & " and {MATRICULA_EXTERNA.mteNroMatrExterno} = " & O_SAU.P_hafMatricula
				End If
			End If
		Else
			If optOpc(1).Value = True Then
				sFmla = sFmla & " AND {MATRICULA_EXTERNA.mteNroFilial} = " & iNumFilial
			Else
				If optOpc(2).Value = True Then
					sFmla = sFmla & " AND {MATRICULA_EXTERNA.mteNroFilial} = " & iNumFilial & " AND {MATRICULA_EXTERNA.mteNroMatrExterno} = " & O_SAU.P_hafMatricula
				End If
			End If
		End If
		
		' Single-employee mode gets no situation filter; otherwise Check3 keeps only situation
		' '3', and with Check3 off an unchecked Check1 excludes it.
		If Not optOpc(2).Value = True Then
			If Check3.Value = VBLibrary.VBRUN.CheckBoxConstants.vbChecked Then
				sFmla = sFmla & " AND {MATRICULA_EXTERNA.mteUltSituacao} = '3'"
			Else
				If Check1.Value = VBLibrary.VBRUN.CheckBoxConstants.vbUnchecked Then
					sFmla = sFmla & " AND {MATRICULA_EXTERNA.mteUltSituacao} <> '3'"
				End If
			End If
		End If
		
		' The range filters the start-date field of the table that matches the chosen mode,
		' written as Date(year,month,day) To Date(year,month,day).
		If CR77Lib.oModObj.GetTextBoxValue(txeDataInicio) <> "" Then
			If opAfast(0).Value = True Then
				sFmla = sFmla & " AND {HIST_AFASTAMENTO.hafDataInicioAfast} In " & "Date(" & Year(dtDataInicio) & "," & Month(dtDataInicio) & "," & VB.Day(dtDataInicio) & ")"
				sFmla = sFmla & " To " & "Date(" & Year(dtDataFinal) & "," & Month(dtDataFinal) & "," & VB.Day(dtDataFinal) & ")"
			Else
				sFmla = sFmla & " AND {HIST_ACIDTRAB_DOENCA_OCUP.hacDataInicioAfast} In " & "Date(" & Year(dtDataInicio) & "," & Month(dtDataInicio) & "," & VB.Day(dtDataInicio) & ")"
				sFmla = sFmla & " To " & "Date(" & Year(dtDataFinal) & "," & Month(dtDataFinal) & "," & VB.Day(dtDataFinal) & ")"
			End If
		End If
		
		' For codes 01 and 05 this builds " AND {HIST_AFASTAMENTO.hafTipoAfastamento} in ['01',
		' '05']".
		For i = 1 To iQtasTiposSelecionados
			If i = 1 Then
				sFmla = sFmla & " AND {HIST_AFASTAMENTO.hafTipoAfastamento} in [" & "'" & vtTpAfast(i) & "'"
			Else
				sFmla = sFmla & ", '" & vtTpAfast(i) & "'"
			End If
		Next 
		
		sFmla = sFmla & "]"
		
		' Check2 keeps only absences with no return date, stored either as null or as
		' Date(1900,1,1).
		If Check2.Value = VBLibrary.VBRUN.CheckBoxConstants.vbChecked Then
			sFmla = sFmla & " AND (" & "IsNull({HIST_AFASTAMENTO.hafDataRetorno}) OR {HIST_AFASTAMENTO.hafDataRetorno}=Date(1900,1,1))"
		End If

        ' Appends the branch and lotação restriction that the library builds for the current
        ' company.
        sSqlRestricao = CR77Lib.CR_GetSqlRelRestricao(CR77LibLogin.HSIS.CodEmpresa, "{MATRICULA_EXTERNA.mteNroFilial}", "{PESSOA_FUNC.pfuCodLotacao}", CR77Lib.oModObj.CR_TipoRestricao)
		sFmla = sFmla & sSqlRestricao
		
		Report1.SelectionFormula = sFmla
		' Doubling apostrophes keeps the company name a valid quoted formula string.
		Report1.SetFormula("NomEmpr= '" & Replace(CR77LibLogin.HSIS.NomeEmpresa, "'", "''") & "'", 1)
		Report1.SetFormula("CodCustom= '" & CR77LibLogin.HSIS.CustomID & "'", 2)
		Report1.SetFormula("CustomID = '" & CR77LibLogin.HSIS.CustomID & "'", 3)
		
		' Mode 0 prints rahsaf; the other mode prints racsac when chkCustos is checked, else
		' rahsac.
		If opAfast(0).Value = True Then
            Report1.ReportFileName = CR77Lib.CR_f76MontaNomeExterno("rahsaf", False, 0)
        Else
            If chkCustos.Value = 1 Then
                Report1.ReportFileName = CR77Lib.CR_f76MontaNomeExterno("racsac", False, 0)
            Else
                Report1.ReportFileName = CR77Lib.CR_f76MontaNomeExterno("rahsac", False, 0)
            End If
        End If

		' On failure the manager's own error code and message are shown.
		If Not Report1.Action(1) Then
			i = CR77Lib.oErr.CR_ExibeErros(Report1.CodErro, Report1.MsgErro, 16, "Impressão", 0)
		End If
		
' Both the normal path and the error handler pass here, so the hourglass cursor is always reset.
L0: 
		MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
		Exit Sub
		
L1: 
		i = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Impressão", 0)
		Resume L0
	End Sub
	
	Private Sub opAfast_Click(ByRef Index As Short)
		
		' chkCustos only matters for the second mode's report choice, so it is cleared and locked
		' in mode 0.
		If opAfast(0).Value = True Then
			chkCustos.Value = VBLibrary.VBRUN.CheckBoxConstants.vbUnchecked
			chkCustos.Enabled = False
		Else
			chkCustos.Enabled = True
		End If
		
	End Sub

	<System.Diagnostics.DebuggerNonUserCode()>
	Public Sub New()
		MyBase.New()
		InitializeComponents()
	End Sub

	<System.Diagnostics.DebuggerNonUserCode()>
	Protected Overrides Sub InitializeComponents()
		MyBase.ObjectIsInitializing = True
		InitializeComponent()
		optOpc = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {optOpc_002, optOpc_001, optOpc_000})
		opAfast = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {opAfast_001, opAfast_000})
		MyBase.ObjectIsInitializing = False
	End Sub
End Class
