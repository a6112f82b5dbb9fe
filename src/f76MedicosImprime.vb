' Prints the physicians report from the toolbar's print button. The global CPF and
' identity-document edit masks are read and turned into display masks. The report manager then
' logs on to the data source, filters by company (and, if chosen, the current physician), receives
' the masks and sort order as formulas, and runs. The report manager used for printing is the one
' Form_Load creates, so loading must come first.
Imports VB = Microsoft.VisualBasic
Imports VBLibrary

Partial Friend Class f76MedicosImprime

	Private CPFFormat As String = ""
	Private CPFmask As String = ""
	Private DocIdentmask As String = ""
	Private DocIdentFormat As String = ""
	Dim Report1 As New CRRelMgr80.CRGerenciadorRelatorios
	
	Private Sub sImprime()
		Dim s_Sql As String = ""
		Dim i As Short
		Dim sCPFFormat As String = ""
		Dim sDocIdentFormat As String = ""
		
		
		' Any runtime error shows a message and resumes at Fim, so the hourglass pointer is always
		' reset.
		On Error GoTo TrataErro
		
		' -- OBTEM FORMATACAO DO CAMPO CPF ATUAL
		If CR77Lib.oModObj.CR_fGetMascEdicao((CR77Lib.enumTipoMasc.CGC_CPF),  "global", CPFmask, CPFFormat) > 0 Then
			oErr.CR_Msg( 32,  16,  "Crítica")
			Exit Sub
		End If

		If CR77Lib.oModObj.CR_fGetMascEdicao((CR77Lib.enumTipoMasc.DOC_IDENT),  "global", DocIdentmask, DocIdentFormat) > 0 Then
			oErr.CR_Msg( 34,  16,  "Crítica")
			Exit Sub
		End If
		
		' -- MONTA MASCARA P/ INCLUIR NO REPORT

		For i = 1 To 30
			' Reads at most 30 characters and stops at the first space; "@" becomes "X", "\" is
			' dropped and other characters are copied, so "@@@\-@" yields "XXX-X".
			Select Case Mid(CPFFormat, i, 1)
				Case " "
					Exit For
				Case "@"
					sCPFFormat = sCPFFormat & "X"
				Case "\"
				Case Else
					sCPFFormat = sCPFFormat & Mid(CPFFormat, i, 1)
   		End Select
		Next i
		
		' -- MONTA MASCARA P/ INCLUIR NO REPORT

		For i = 1 To 30
			Select Case Mid(DocIdentFormat, i, 1)
				Case " "
					Exit For
				Case "@"
					sDocIdentFormat = sDocIdentFormat & "X"
				Case "\"
				Case Else
					sDocIdentFormat = sDocIdentFormat & Mid(DocIdentFormat, i, 1)
   		End Select
		Next
		
		Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass
		
		Report1.LogOnServer(CR_oRegConexao.FonteDados, CR_oRegConexao.UserID, CR_oRegConexao.UserPWD)
		s_Sql = "{SAU_MEDICO.smdCodEmpresa} = '" & P_EmpExMed & "'"
		' Restricts the report to the current physician; Form_Load disables this option when that
		' code is 0.
		If optOpc(1).Value Then
			s_Sql = s_Sql & " AND {SAU_MEDICO.smdCodMedico} = " & O_SAU.O_smdCodMedico
		End If
		Report1.SelectionFormula = s_Sql
		
		' Apostrophes are doubled so a company name containing one cannot end the quoted formula
		' string.
		Report1.SetFormula("NomEmpr= '" & Replace(HSIS.NomeEmpresa, "'", "''") & "'", 0)
		Report1.SetFormula("maskImpIdentidade= '" & sDocIdentFormat & "'", 1)
		Report1.SetFormula("maskImpCPF= '" & sCPFFormat & "'", 2)
		' Sort order comes from the registration form's option: the first option sends 1, anything
		' else 2.
		If f76MedicosCadastro.optOrdem(0).Value Then
			Report1.SetFormula("Ordem= 1", 3)
		Else
			Report1.SetFormula("Ordem= 2", 3)
		End If
		Report1.ReportFileName = CR_f76MontaNomeExterno("rocmed", False, 0)		
		' A False result means the report failed, and its own error code and message are shown.
		If Report1.Action(1) = False Then
			i = oErr.CR_ExibeErros(Report1.CodErro, Report1.MsgErro, vbCritical, "Impressão", 0)
		End If		
		
		'FIM
Fim: 
		Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
		Exit Sub

TrataErro: 
		i = oErr.CR_ExibeErros(Err.Number, Err.Description, vbCritical, "Impressão", 0)
		Resume Fim

	End Sub
	
	Private Sub cmdTelaOK_Click()
		VB6Methods.Unload6(Me)
	End Sub
	
	Private Sub cmdImprime_Click()
		
	End Sub
	
	
	
	Private Sub CRTBAR1_Clicado(ByVal Button As VB6Button) Handles CRTBAR1.Clicado
		Dim i As Short
		On Error GoTo TrataErro
		
		Select Case Button.Key
			Case "SAI"
				VB6Methods.Unload6(Me)
			Case "IMPRIME"
				sImprime()
		End Select
		Exit Sub
		
TrataErro: 
		i = oErr.CR_ExibeErros(Err.Number, Err.Description, vbCritical, "Operação", 0)
	End Sub
	
	Private Sub Form_Load() Handles MyBase.Load
		
		setaHelpContextID(Me)
		
		Me.Icon = FMDI.Icon
		CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
		CRTBAR1.CR_SetBarra("0000001")
		
		If O_SAU.O_smdCodMedico = 0 Then
			optOpc(1).Enabled = False
		End If
		CR_s76CenterForm(Me)
		
		' Replaces the field's instance and sets its preview title before any print.
		Report1 = New CRRelMgr80.CRGerenciadorRelatorios()
		CR_s77SetRPreviewDim(Report1, "Médicos")
		
	End Sub
	
	Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
	End Sub
End Class
