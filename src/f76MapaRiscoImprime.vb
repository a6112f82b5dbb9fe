' Prints the risk map report for the logged-in company, scoped by the chosen option button and the
' risk checkbox. Toolbar clicks either close the form or call sImprime, which builds a selection
' formula, logs the main report and every subreport onto the data source, then runs the report.
' Form_Load must run first, since it creates the report object and sets its preview size.
Imports VB6 = VBLibrary

Partial Friend Class f76MapaRiscoImprime
	Inherits VB6.VB6Form
	
	Private Lotacformat As String = ""
	Private LotacMask As String = ""
	Private Report1 As New CRRelMgr80.CRGerenciadorRelatorios
	
	Private Sub sImprime()
		
		Dim Sql As String = ""
		Dim nSub_Report As String = ""
		
		' Any error jumps to L1, which shows it and resumes at L0, so the hourglass pointer is
		' always reset.
		On Error GoTo L1
		
		Me.MousePointer = VB6.VBRUN.MousePointerConstants.vbHourglass
		' Cleared so this logon targets the main report, because the subreport loop leaves the
		' last subreport name set from a previous print.
		Report1.SubreportToChange = CStr("")
		Report1.LogOnServer(CR77Lib.CR_oRegConexao.FonteDados, CR77Lib.CR_oRegConexao.UserID, CR77Lib.CR_oRegConexao.UserPWD)
		
		' Single quotes are doubled inside literals, so a code like A'B becomes 'A''B'.
		Sql = "{SAU_LOT_CARGO_RISCO.slrCodEmpresa} = '" & Replace(CR77LibLogin.HSIS.CodEmpresa, "'", "''") & "'"
		' Filters build on each other: option 1 adds branch, 2 adds branch and lotação, 3 adds
		' cargo as well; any other option filters by company only.
		If optOpc(1).Value Then
			Sql = Sql & " AND {SAU_LOT_CARGO_RISCO.slrNroFilial} = " & S_mapNroFilial
		End If
		If optOpc(2).Value Then
			Sql = Sql & " AND {SAU_LOT_CARGO_RISCO.slrNroFilial} = " & S_mapNroFilial
			Sql = Sql & " AND {SAU_LOT_CARGO_RISCO.slrCodLotacao} = '" & Replace(S_mapCodLotacao, "'", "''") & "'"
		End If
		If optOpc(3).Value Then
			Sql = Sql & " AND {SAU_LOT_CARGO_RISCO.slrNroFilial} = " & S_mapNroFilial
			Sql = Sql & " AND {SAU_LOT_CARGO_RISCO.slrCodLotacao} = '" & Replace(S_mapCodLotacao, "'", "''") & "'"
			Sql = Sql & " AND {SAU_LOT_CARGO_RISCO.slrCodCargo} = '" & Replace(S_mapCodCargo, "'", "''") & "'"
		End If
		' Unchecked excludes risks flagged as eliminated.
		If chkRisco.Value = VB6.VBRUN.CheckBoxConstants.vbUnchecked Then
			Sql = Sql & " AND {SAU_LOT_CARGO_RISCO.slrGerRiscoEliminado} = 0"
		End If
		
		Report1.SelectionFormula = Sql
		Report1.SetFormula("NomEmpr= '" & Replace(CR77LibLogin.HSIS.NomeEmpresa, "'", "''") & "'", 0)
		Report1.ReportFileName = CR77Lib.CR_f76MontaNomeExterno("romprs", False, 0)
		
		' Conecta os Subreports
		For i As Short = 0 To Report1.GetNSubreports - 1
			nSub_Report = Report1.GetNthSubreportName(i)
			Report1.SubreportToChange = nSub_Report
			Report1.LogOnServer(CR77Lib.CR_oRegConexao.FonteDados, CR77Lib.CR_oRegConexao.UserID, CR77Lib.CR_oRegConexao.UserPWD)
		Next 
		
		If Not Report1.Action(1) Then
			Dim tmpVar As Short
			tmpVar = CR77Lib.oErr.CR_ExibeErros(Report1.CodErro, Report1.MsgErro, 16, "Impressão", 0)
		End If
		
L0: 
		Me.MousePointer = VB6.VBRUN.MousePointerConstants.vbDefault
		Exit Sub
		
L1: 
		Dim tmpVar2 As Short
		tmpVar2 = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Impressão", 0)
		Resume L0
		
	End Sub
	
	Private Sub cmdTelaOK_Click()
		VB6.VB6Methods.Unload6(Me)
	End Sub
	
	Private Sub CRTBAR1_Clicado(ByVal Button As VB6.VB6Button) Handles CRTBAR1.Clicado
		On Error GoTo L1
		' Unknown button keys do nothing.
		Select Case Button.Key
			Case "SAI"
				VB6.VB6Methods.Unload6(Me)
			Case "IMPRIME"
				Call sImprime()
		End Select
		Exit Sub
L1: 
		Dim tmpVar As Short
		tmpVar = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
	End Sub
	
	Private Sub Form_Load() Handles MyBase.Load
		CR77Lib.setaHelpContextID(Me)
		CR77LibView.CR_s76CenterForm(Me)
		
		CRTBAR1.CR_MostraTitulo(CR77LibLogin.HSIS.MostraTituloTBar)
		CRTBAR1.CR_SetBarra("0000001")
		
		Report1 = New CRRelMgr80.CRGerenciadorRelatorios
		CR77LibRelats.CR_s77SetRPreviewDim(Report1, "Mapa de Riscos")
	End Sub
	
	Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
	End Sub
End Class
