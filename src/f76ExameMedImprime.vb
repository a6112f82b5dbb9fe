' Prints the medical exam report for the current company, covering either all its exams or only
' the one in O_SAU.P_exmCodExMed. Form_Load sets up the toolbar and report manager. The IMPRIME
' toolbar button then runs sImprime, which logs on, sets the filters and runs the report.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic

Partial 	Friend Class f76ExameMedImprime
	Inherits VBLibrary.VB6Form
	
	Dim Lotacformat As String = ""
	Dim LotacMask As String = ""
	
	Dim Report1 As New CRRelMgr80.CRGerenciadorRelatorios
	Private Sub sImprime()
		
		Dim wh As String = ""
		
		On Error GoTo Trata_Erro
		
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
		
		Report1.LogOnServer(CR_oRegConexao.FonteDados, CR_oRegConexao.UserID, CR_oRegConexao.UserPWD)
		' Always filters by company; option 1 also filters by the current exam, and Form_Load
		' disables that option when no exam code is set.
		wh = "{EXAME_MEDICO.exmCodEmpresa} = '" & P_EmpExMed & "'"
		
		If optOpc(1).Value = True Then wh = wh & " AND {EXAME_MEDICO.exmCodExameMedico} = '" & O_SAU.P_exmCodExMed & "'"
		
		Report1.SelectionFormula = wh
		' Doubling single quotes keeps the company name inside the formula's string literal.
		Report1.SetFormula("NomEmpr= '" & Replace(HSIS.NomeEmpresa, "'", "''") & "'", 0)
		
		Report1.ReportFileName = CR_f76MontaNomeExterno("roexmb", False, 0)
		
		If Not Report1.Action(1) Then
			Call oErr.CR_ExibeErros(Report1.CodErro, Report1.MsgErro, 16, "Impressão", 0)
		End If
		
SAI: 
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
		Exit Sub
		
Trata_Erro: 
		Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Impressão", 0)
		' Resuming at SAI restores the normal cursor after any runtime error.
		Resume SAI
		
	End Sub

	Private Sub CRTBAR1_Clicado(ByVal Button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
		
		On Error GoTo Trata_Erro
		
		Select Case Button.Key
			Case "SAI"
				VBLibrary.VB6Methods.Unload6(Me)
				Exit Sub
			Case "IMPRIME"
				sImprime()
		End Select
		
		Exit Sub
		
Trata_Erro: 
		Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
		
	End Sub

	Private Sub Form_Load() Handles MyBase.Load

		setaHelpContextID(Me)

		If O_SAU.P_exmCodExMed = "" Then
			Me.optOpc(1).Enabled = False
		End If
		
		CR_s76CenterForm(Me)
		
		CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
		CRTBAR1.CR_SetBarra("0000001")

		Report1 = New CRRelMgr80.CRGerenciadorRelatorios
		CR_s77SetRPreviewDim(Report1, "Exames Médicos")
		
	End Sub

	Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
		
	End Sub

End Class
