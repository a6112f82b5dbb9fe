' A form that prints a report of medical exams per person. Form_Load sets up the option buttons
' from the shared P_exp values. optOpc_Click locks the date range for option 3. The toolbar's
' IMPRIME key calls sImprime, which logs the report manager on, builds a selection formula from
' the chosen option and an optional date range, checks the dates and runs the report.
Imports CRLib80
Imports VBLibrary.VB6Methods

Partial Friend Class f76ExamePorColaboradorImprime
	''' <summary>
	''' Form_Load replaces this instance with a fresh one before any printing happens.
	''' </summary>
	Dim Report1 As New CRRelMgr80.CRGerenciadorRelatorios

	<System.Diagnostics.DebuggerNonUserCode()> _
	Public Sub New()
		MyBase.New()
		InitializeComponents()
	End Sub

	<System.Diagnostics.DebuggerNonUserCode()> _
	Protected Overrides Sub InitializeComponents()
		Me.ObjectIsInitializing = True
		InitializeComponent()
		optOpc = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {optOpc_003, optOpc_000, optOpc_001, optOpc_002})
		Me.ObjectIsInitializing = False
	End Sub
	
	Private Sub CRTBAR1_Clicado(ByVal Button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
		On Error GoTo trata_erro
		
		' Keys other than SAI and IMPRIME are ignored. Errors from either action go to the shared
		' error display.
		Select Case Button.Key
			Case "SAI"
				Unload6(Me)
			Case "IMPRIME"
				sImprime()
		End Select
		
		Exit Sub
		
trata_erro: 
		Dim tmp As Short
		tmp = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
	End Sub
	
	Private Sub Form_Load() Handles MyBase.Load
        setaHelpContextID(Me)
        CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
		CRTBAR1.CR_SetBarra("0000001")
		
		' Option 0 is the default. When P_expCodPessoa is 0, options 1 and 2 are disabled and
		' option 0 is selected again.
		optOpc(0).Value = True
		If P_expCodPessoa = 0 Then
            optOpc(1).Enabled = False
            optOpc(2).Enabled = False
            optOpc(0).Value = True
        End If

		'Se desativar no form f76ExamePorColaboradorMovDB, desativa aqui.
		If P_expCodStr1 = "" Then
            ' Option 3 filters on the exam code in P_expCodStr1, so it can't be chosen when that
            ' code is empty.
            optOpc(3).Enabled = False
        End If

        CR_s76CenterForm(Me)

        Report1 = New CRRelMgr80.CRGerenciadorRelatorios
        CR_s77SetRPreviewDim(Report1, "Exames Médicos por Colaborador")

	End Sub
	
	Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
    End Sub
	
	''' <summary>
	''' Option 3 fixes a single exam date, so the range boxes are cleared and locked. Any other
	''' option reopens them.
	''' </summary>
	Private Sub optOpc_Click(ByRef Index As Short)
		Select Case Index
			Case 3
                mskDataInicio.Text = ""
                mskDataFinal.Text = ""
                fraIntervalo.Enabled = False
			Case Else
                fraIntervalo.Enabled = True
		End Select
	End Sub
	
	Private Sub sImprime()
		On Error GoTo trata_erro
		
		Dim Sql As String
		Dim TemExame As Boolean
		
		Sql = ""
        Me.MousePointer = 11

        Report1.LogOnServer(CR_oRegConexao.FonteDados, CR_oRegConexao.UserID, CR_oRegConexao.UserPWD)

        ' The base filter is company plus candidate flag, with quotes doubled to keep the literal
        ' intact. Each option then appends its AND clauses.
        Sql = "{MATRICULA_EXTERNA.mteCodEmpresa} = '" & Replace(HSIS.CodEmpresa, "'", "''") & "' AND " & "{MATRICULA_EXTERNA.mteCandidato} = " & P_expCandidato
		
		If optOpc(0).Value = True Then 
			Sql = Sql & " AND {MATRICULA_EXTERNA.MTEULTSITUACAO} <> '3'"
		ElseIf optOpc(1).Value = True Then 
			Sql = Sql & " AND {MATRICULA_EXTERNA.mteNroFilial} = " & P_expNroFilial
			Sql = Sql & " AND {MATRICULA_EXTERNA.MTEULTSITUACAO} <> '3'"
		ElseIf optOpc(2).Value = True Then 
			Sql = Sql & " AND {MATRICULA_EXTERNA.mteCodPessoa} = " & P_expCodPessoa
		ElseIf optOpc(3).Value = True Then 
			Sql = Sql & " AND {MATRICULA_EXTERNA.mteCodPessoa} = " & P_expCodPessoa
			Sql = Sql & " AND {EXAME_MEDICO_PESSOA.expCodExameMedico} = '" & Replace(P_expCodStr1, "'", "''") & "'"
            ' Dates are passed as Date(year,month,day) built from numeric parts, so the formula
            ' doesn't depend on how dates are shown as text.
            Sql = Sql & " AND {EXAME_MEDICO_PESSOA.expDataExame} = " & "Date" & "(" & CStr(Year(P_expData)) & "," & CStr(Month(P_expData)) & "," & CStr(VB.Day(P_expData)) & ")"
			TemExame = True
		End If
		
		' The range applies only when a box has text and option 3 isn't chosen. Both boxes must
		' then hold valid dates of 8 characters.
		If (Trim(CRBiblioteca.GetTextBoxValue(mskDataInicio)) <> "" Or Trim(CRBiblioteca.GetTextBoxValue(mskDataFinal)) <> "") And Not TemExame Then 
			If Not IsDate6(mskDataInicio.FormattedText) Or Not Len6(CRBiblioteca.GetTextBoxValue(mskDataInicio)) = 8 Then 
				Call oErr.CR_Msg(22, vbCritical, "Crítica")
                mskDataInicio.SetFocus()
				GoTo saida
			End If
			
			If Not IsDate6(mskDataFinal.FormattedText) Or Not Len6(CRBiblioteca.GetTextBoxValue(mskDataFinal)) = 8 Then 
				Call oErr.CR_Msg(22, vbCritical, "Crítica")
                mskDataFinal.SetFocus()
				GoTo saida
			End If
			
            ' yyyymmdd strings sort in date order, so a plain string comparison finds a start date
            ' that comes after the end date.
            If Format6(mskDataInicio.FormattedText, "yyyymmdd", 0, 0) > Format6(mskDataFinal.FormattedText, "yyyymmdd", 0, 0) Then
                Call oErr.CR_Msg(238, vbCritical, "Crítica")
                mskDataFinal.SetFocus()
                GoTo saida
            End If

            Sql = Sql & " AND {EXAME_MEDICO_PESSOA.expDataExame} >= " & "Date" & "(" & CStr(Year(mskDataInicio.FormattedText)) & "," & CStr(Month(mskDataInicio.FormattedText)) & "," & CStr(VB.Day(mskDataInicio.FormattedText)) & ")"
            Sql = Sql & " AND {EXAME_MEDICO_PESSOA.expDataExame} <= " & "Date" & "(" & CStr(Year(mskDataFinal.FormattedText)) & "," & CStr(Month(mskDataFinal.FormattedText)) & "," & CStr(VB.Day(mskDataFinal.FormattedText)) & ")"
        End If 
		
		Report1.SelectionFormula = Sql
		' Formula slots 1 and 2 receive the company name and the custom ID, with quotes escaped.
		Report1.SetFormula("NomEmpr= '" & Replace(HSIS.NomeEmpresa, "'", "''") & "'", 1)
		Report1.SetFormula("CodCustom= '" & Replace(HSIS.CustomID, "'", "''") & "'", 2)
		Report1.ReportFileName = CR_f76MontaNomeExterno("roexcl", False, 0)
		
		' A false result from Action means the report failed. CodErro and MsgErro describe the
		' failure.
		If Not Report1.Action(1) Then 
			Dim tmp As Short
			tmp = oErr.CR_ExibeErros(Report1.CodErro, Report1.MsgErro, 16, "Impressão", 0)
		End If
' Validation failures jump here, which skips the report but still restores the pointer.
saida: 
		Me.MousePointer = 0
		
		Exit Sub
		
trata_erro: 
		Dim tmp2 As Short
		tmp2 = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "sImprime", 0)
		' After any runtime error, control resumes at saida so the busy pointer is reset.
		Resume saida
	End Sub
End Class
