Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Friend Class f77GSECargoImprime
	Inherits VBLibrary.VB6Form

	Private Report1 As New CRRelMgr80.CRGerenciadorRelatorios

	<System.Diagnostics.DebuggerNonUserCode()> _
	Public Sub New()
		MyBase.New()
		InitializeComponents()
	End Sub

	<System.Diagnostics.DebuggerNonUserCode()> _
	Protected Overrides Sub InitializeComponents()
		MyBase.ObjectIsInitializing = True
		InitializeComponent()
		optOpc = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {optOpc_002, optOpc_000, optOpc_001})
		MyBase.ObjectIsInitializing = False
	End Sub
	
	''' <summary>
	''' Builds a record filter from the selected option button, passes the company name and company
	''' codes to the report as formulas, chooses a report file by option and TipoGHE, and then runs
	''' the report through Action(1).
	''' </summary>
	Private Sub sImprime()
		Dim sSelect As String
		
		On Error GoTo Trata_Erro
		sSelect = ""
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
		Call CR_s77SetRPreviewDim(Report1, "Cadastro de Áreas")
		Report1.LogOnServer(CR_oRegConexao.FonteDados, CR_oRegConexao.UserID, CR_oRegConexao.UserPWD)
		' Option 1 filters by company code, option 2 keeps only rows without a company code, and
		' any other choice leaves the formula empty so every row is listed.
		If optOpc.Item(1).Value Then
			' Keeps rows whose company code is null or empty, plus rows for P_EmpCargo.
			sSelect = "(IsNull({CES_CARGO.CodEmpresa}) OR {CES_CARGO.CodEmpresa} in ['" & P_EmpCargo & "',''])"
			
			' Under TipoGHE 2 the listing is also narrowed by placement company codes.
			If O_SAU.O_Opcoes.TipoGHE = 2 Then
				sSelect = sSelect & " and (IsNull({LOTACAO.lotCodEmpresa}) OR {LOTACAO.lotCodEmpresa} in ['" & P_EmpLotac & "',''])"
			End If
			
			Report1.SelectionFormula = sSelect
		Else
			If optOpc.Item(2).Value Then
				' Rows match when CodEmpresa is null or equal to the empty string.
				Report1.SelectionFormula = "IsNull({CES_CARGO.CodEmpresa}) OR {CES_CARGO.CodEmpresa} in ['']"
			Else
				Report1.SelectionFormula = ""
			End If
		End If
		' Single quotes in the company name are doubled so the name stays one quoted literal; for
		' example, a name containing A'B is passed as 'A''B'.
		Call Report1.SetFormula("NomEmpr= '" & Replace(HSIS.NomeEmpresa, "'", "''") & "'", 0)
		Call Report1.SetFormula("P_EmpCargo= '" & P_EmpCargo & "'", 1)
		' Option 0 always uses the rogsec layout; otherwise TipoGHE 1 selects rovcgc and any other
		' value selects rovcgh.
		If optOpc.Item(0).Value Then
			Report1.ReportFileName = CR_f76MontaNomeExterno("rogsec", False, 0)
		Else
			If O_SAU.O_Opcoes.TipoGHE = 1 Then
				Report1.ReportFileName = CR_f76MontaNomeExterno("rovcgc", False, 0)
			Else
				' The third formula is set only for this layout.
				Call Report1.SetFormula("P_EmpLotac= '" & P_EmpLotac & "'", 2)
				Report1.ReportFileName = CR_f76MontaNomeExterno("rovcgh", False, 0)
			End If
		End If
		' On failure, the report manager's own error code and message are shown.
		If Not Report1.Action(1) Then
			Call oErr.CR_ExibeErros(Report1.CodErro, Report1.MsgErro, MsgBoxStyle.Critical Or MsgBoxStyle.OKOnly, "Impressão", 0)
		End If
Sair:
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
		Exit Sub
Trata_Erro:
		Call oErr.CR_ExibeErros(Err.Number, Err.Description, MsgBoxStyle.Critical Or MsgBoxStyle.OKOnly, "Impressão", 0)
		' Resuming at Sair restores the mouse pointer after any error.
		Resume Sair
	End Sub

	''' <summary>
	''' Toolbar keys other than SAI and IMPRIME fall through the Select and only reset the pointer.
	''' </summary>
	Private Sub CRTBAR1_Clicado(ByVal Button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
		On Error GoTo Trata_Erro
		Select Case Button.Key
			Case "SAI"
				Call VBLibrary.VB6Methods.Unload6(Me)
				' Leaving here skips Sair, so the pointer reset is not run after the form is
				' unloaded.
				Exit Sub
			Case "IMPRIME"
				Call sImprime()
		End Select
Sair:
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
		Exit Sub
Trata_Erro:
		Call oErr.CR_ExibeErros(Err.Number, Err.Description, MsgBoxStyle.Critical Or MsgBoxStyle.OKOnly, "Operação", 0)
		Resume Sair
	End Sub

	Private Sub Form_Load() Handles MyBase.Load
		Call setaHelpContextID(Me)
		Call CR_s76CenterForm(Me)
		' Replaces the instance created by the field initializer, so each load starts with a fresh
		' report manager.
		Report1 = New CRRelMgr80.CRGerenciadorRelatorios
		Call CR_s77SetRPreviewDim(Report1, Me.Caption)
		CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
		CRTBAR1.CR_SetBarra("0000001")
		' Under TipoGHE 2 the third option cannot be chosen.
		If O_SAU.O_Opcoes.TipoGHE = 2 Then optOpc.Item(2).Enabled = False
	End Sub

	Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
	End Sub
End Class
