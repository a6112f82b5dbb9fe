' Form that prints a leave-history report for one person. The toolbar's print button calls
' sImprime, which builds a selection formula from the option buttons, an optional start date and a
' checkbox, then adds a user restriction and runs the report. Form_Load must run first, because it
' creates the report manager and sets its preview.
Option Strict Off
Option Explicit On

Friend Class f76HistoricoAfastImpConsNv
#Region "Fields"

	''' <summary>
	''' Replaced by a new instance in Form_Load, so print calls use that one.
	''' </summary>
	Dim Report1 As New CRRelMgr80.CRGerenciadorRelatorios
	
#End Region 'Fields

#Region "Constructor"

	<System.Diagnostics.DebuggerNonUserCode()> _
	Public Sub New()
		MyBase.New()
		InitializeComponents()
	End Sub

	<System.Diagnostics.DebuggerNonUserCode()> _
	Protected Overrides Sub InitializeComponents()
		Me.ObjectIsInitializing = True
		InitializeComponent()
		opAfast = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {opAfast_001, opAfast_000})
		Me.ObjectIsInitializing = False
	End Sub

#End Region 'Constructor
	
#Region "Methods"

	Private Sub sImprime()
		On Error GoTo trata_erro
		Dim sRestricao As String
		Dim sSql As String = ""
		' An empty date skips validation here and the date filter below.
		If Me.txeDtDoc.Text <> "" Then
			If Not VBLibrary.VB6Methods.IsDate6(Me.txeDtDoc.Text) Then
				CR77Lib.oErr.CR_Msg(22, 64, "Crítica")
				Me.txeDtDoc.SetFocus()
				Exit Sub
			End If
		End If

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        Report1.LogOnServer(CR77Lib.CR_oRegConexao.FonteDados, CR77Lib.CR_oRegConexao.UserID, CR77Lib.CR_oRegConexao.UserPWD)
        ' Option 0 filters by company and non-candidate as well as person, and it also selects the
        ' rahsaf report file instead of rahsac.
        If Me.opAfast(0).Value Then
            ' Single quotes are doubled so the company code stays inside its quoted literal.
            sSql = "{MATRICULA_EXTERNA.mteCodEmpresa} = '" & Replace(CR77LibLogin.HSIS.CodEmpresa, "'", "''") & "' " & _
                   "and {MATRICULA_EXTERNA.mteCandidato} = 0 " & _
            "and {MATRICULA_EXTERNA.mteCodPessoa} = " & O_SAU.P_hafCodPessoa
        Else
            sSql = "{MATRICULA_EXTERNA.mteCodPessoa} = " & O_SAU.P_hafCodPessoa
        End If
		' The typed date is split into numeric parts for the formula's Date function; for example,
		' a date parsed as 5 March 2024 becomes Date(2024,3,5).
		If Me.txeDtDoc.Text <> "" Then
			If Me.opAfast(0).Value Then
				sSql = sSql & " AND {HIST_AFASTAMENTO.hafDataInicioAfast} >= Date(" & Year(CDate(Me.txeDtDoc.Text)) & "," & Month(CDate(Me.txeDtDoc.Text)) & "," & VB.Day(CDate(Me.txeDtDoc.Text)) & ")"
			Else
				sSql = sSql & " AND {HIST_ACIDTRAB_DOENCA_OCUP.hacDataInicioAfast} >= Date(" & Year(CDate(Me.txeDtDoc.Text)) & "," & Month(CDate(Me.txeDtDoc.Text)) & "," & VB.Day(CDate(Me.txeDtDoc.Text)) & ")"
			End If
		End If
        ' A checked box (value 1) keeps only rows with no return date in HIST_AFASTAMENTO,
        ' whichever option is chosen.
        If Check2.Value = 1 Then
            sSql = sSql + " AND IsNull({HIST_AFASTAMENTO.hafDataRetorno})"
        End If
		sRestricao = CR77Lib.CR_GetSqlRelRestricao(CR77LibLogin.HSIS.CodEmpresa, "{MATRICULA_EXTERNA.mteNroFilial}", "{PESSOA_FUNC.pfuCodLotacao}", CR77Lib.oModObj.CR_TipoRestricao)
		sSql = sSql & sRestricao
		Me.Report1.SelectionFormula = sSql
		Me.Report1.SetFormula("NomEmpr= '" & Replace(CR77LibLogin.HSIS.NomeEmpresa, "'", "''") & "'", 1)
        If Me.opAfast(0).Value Then
            Me.Report1.ReportFileName = CR77Lib.CR_f76MontaNomeExterno("rahsaf")
        Else
            Me.Report1.ReportFileName = CR77Lib.CR_f76MontaNomeExterno("rahsac")
        End If

		' If the run fails, the manager's error code and message are shown.
		If Not Me.Report1.Action(1) Then
			Call CR77Lib.oErr.CR_ExibeErros(Me.Report1.CodErro, Me.Report1.MsgErro, 16, "Impressão", False)
		End If
		
' Both the success path and the error path end here, so the pointer is restored.
trata_sai: 
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
		Exit Sub
		
trata_erro: 
		Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Impressão", False)
		Resume trata_sai
	End Sub

	Private Sub CRTBAR1_Clicado(ByVal Button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
		On Error GoTo trata_erro
		' Buttons with other keys do nothing.
		Select Case Button.Key
			Case "SAI"
				Call VBLibrary.VB6Methods.Unload6(Me)
			Case "IMPRIME"
				Call sImprime()
		End Select
trata_sai: 
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
		Exit Sub
		
trata_erro: 
		Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", False)
		Resume trata_sai
	End Sub

	Private Sub Form_Load() Handles MyBase.Load
		Call CR77Lib.setaHelpContextID(Me)
		Call CR77LibView.CR_s76CenterForm(Me)
		CRTBAR1.CR_MostraTitulo(CR77LibLogin.HSIS.MostraTituloTBar)
		CRTBAR1.CR_SetBarra("0000001")
		Report1 = New CRRelMgr80.CRGerenciadorRelatorios
		Call CR77LibRelats.CR_s77SetRPreviewDim(Report1, "Histórico de Afastamentos")
	End Sub

	Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
	End Sub

	Private Sub txeDtDoc_GotFocus() Handles txeDtDoc.GotFocus
		' The mask is set on each focus.
		txeDtDoc.Mask = "##/##/####"
	End Sub
#End Region 'Methods
	
End Class
