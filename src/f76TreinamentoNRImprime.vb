' Prints one of two training reports through a report manager, filtered by company and by an
' optional scope chosen on the form. Form_Load prepares the manager and limits the scope options
' when no person is set, optRel_Click fills or clears the due-date fields for the second report,
' and the toolbar's IMPRIME button runs sImprime. sImprime builds the selection formula and report
' formulas, then runs the report. Runtime errors are reported through CR_ExibeErros.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Partial Friend Class f76TreinamentoNRImprime
	Inherits VBLibrary.VB6Form
	Private Report1 As CRRelMgr80.CRGerenciadorRelatorios = New CRRelMgr80.CRGerenciadorRelatorios()

	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		InitializeComponents()
	End Sub

	<System.Diagnostics.DebuggerNonUserCode()> Protected Overrides Sub InitializeComponents()
		MyBase.ObjectIsInitializing = True
		InitializeComponent()
		OptRel = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {OptRel_001, OptRel_000})
		optOpc = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {optOpc_000, optOpc_001, optOpc_002})
		MyBase.ObjectIsInitializing = False
	End Sub

	Private Sub sImprime()
		On Error GoTo LbErro
		
		Dim sSqlAux As String = ""
		Dim sDtVencto As String = ""
		
		MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
		
		Report1.LogOnServer(CR77Lib.CR_oRegConexao.FonteDados, CR77Lib.CR_oRegConexao.UserID, CR77Lib.CR_oRegConexao.UserPWD)

		' The company filter is always applied, and every later condition is appended with AND.
		sSqlAux = "{MATRICULA_EXTERNA.mteCodEmpresa} = '" & CR77LibLogin.HSIS.CodEmpresa & "'"

		' When a matrícula is set, rows are also limited to its agrupamento and to mteCandidato =
		' 0.
		If O_SAU.P_tnrMatricula > 0 Then
			sSqlAux = sSqlAux & " AND {MATRICULA_EXTERNA.mteCodAgrupMatr} = '" & O_SAU.P_tnrCodAgrupMatr & "'"
			'Somente Não Candidato
			sSqlAux = sSqlAux & " AND {MATRICULA_EXTERNA.mteCandidato} = 0"
		End If
		
		'Filial ou Matrícula
		If optOpc(1).Value = True Then
			' optOpc(1) filters by filial only, optOpc(2) by filial plus matrícula, and optOpc(0)
			' adds nothing.
			sSqlAux = sSqlAux & " AND {MATRICULA_EXTERNA.mteNroFilial} = " & CStr(O_SAU.P_tnrNroFilial)
		ElseIf optOpc(2).Value = True Then 
			sSqlAux = sSqlAux & " AND {MATRICULA_EXTERNA.mteNroFilial} = " & CStr(O_SAU.P_tnrNroFilial)
			sSqlAux = sSqlAux & " AND {MATRICULA_EXTERNA.mteNroMatrExterno} = " & CStr(O_SAU.P_tnrMatricula)
		End If
		
		' Rows whose last situação is '3' are dropped unless chkInclRes is checked. This check is
		' skipped entirely for a single-matrícula print.
		If optOpc(2).Value = False Then
			If chkInclRes.Value = VBLibrary.VBRUN.CheckBoxConstants.vbUnchecked Then
				sSqlAux = sSqlAux & " AND {MATRICULA_EXTERNA.mteUltSituacao} <> '3'"
			End If
		End If
		
		' OptRel(0) runs the "rotrnr" report, which takes only the company name formula.
		If OptRel.Item(0).Value = True Then
			Report1.SelectionFormula = sSqlAux
			Report1.SetFormula("NomEmpr= '" & Replace(CR77LibLogin.HSIS.NomeEmpresa, "'", "''") & "'", 1)
			Report1.ReportFileName = CR77Lib.CR_f76MontaNomeExterno("rotrnr", False, 0)
			If Report1.Action(1) = False Then
				Call CR77Lib.oErr.CR_ExibeErros(Report1.CodErro, Report1.MsgErro, MsgBoxStyle.Critical, "Impressão", 0)
			End If
		Else 
			Report1.SelectionFormula = sSqlAux
			Report1.SetFormula("NomEmpr= '" & Replace(CR77LibLogin.HSIS.NomeEmpresa, "'", "''") & "'", 1)
			Report1.SetFormula("Vencimento= " & txValidade.Text, 2)
			' The competência is moved back by (validade − meses por vencer) months. For example,
			' 12 and 3 shift the masked date back 9 months. The text fields are converted
			' implicitly, so non-numeric text raises an error that LbErro catches.
			sDtVencto = CStr(VBLibrary.VB6VariantMethods.DateAdd6("m", -1 * (txValidade.Text - txMesesPorVencer.Text), VBLibrary.VB6Methods.Format6(CRLib80.CRBiblioteca.GetTextBoxValue(mskCompet), "##/##/####", 0, 0)))
			' This assumes CStr of the date yields dd/mm/yyyy, since year, month and day are cut
			' from fixed positions.
			Report1.SetFormula("Compet= date(" & VB.Right(sDtVencto, 4) & "," & Mid(sDtVencto, 4, 2) & "," & VB.Left(sDtVencto, 2) & ")", 3)
			' GetTextBoxValue returns the mask's bare digits in ddmmyyyy order, so the month is at
			' position 3.
			Report1.SetFormula("Data= date(" & VB.Right(CRLib80.CRBiblioteca.GetTextBoxValue(mskCompet), 4) & "," & Mid(CRLib80.CRBiblioteca.GetTextBoxValue(mskCompet), 3, 2) & "," & VB.Left(mskCompet.Text, 2) & ")", 4)
			If chkQuebraLot.Value = VBLibrary.VBRUN.CheckBoxConstants.vbChecked Then
				Report1.SetFormula("QbrLotacao= 1", 5)
			Else 
				Report1.SetFormula("QbrLotacao= 0", 5)
			End If
			Report1.ReportFileName = CR77Lib.CR_f76MontaNomeExterno("rotrve", False, 0)
			If Report1.Action(1) = False Then
				Call CR77Lib.oErr.CR_ExibeErros(Report1.CodErro, Report1.MsgErro, MsgBoxStyle.Critical, "Impressão.", 0)
			End If
		End If
LbSai: 
		MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
		Exit Sub
' After the error is shown, Resume LbSai restores the cursor.
LbErro: 
		Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, MsgBoxStyle.Critical, "Impressão", 0)
		Resume LbSai
		
	End Sub
	
	Private Sub cmdTelaOK_Click()
		VBLibrary.VB6Methods.Unload6(Me)
	End Sub
	
	
	Private Sub CRTBAR1_Clicado(ByVal Button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
		On Error GoTo LbErro
		
		Select Case Button.Key
			Case "SAI"
				VBLibrary.VB6Methods.Unload6(Me)
			Case "IMPRIME"
				Call sImprime()
		End Select
		Exit Sub

LbErro:
		Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, MsgBoxStyle.Critical, "Operação", 0)
	End Sub

	Private Sub Form_Load() Handles MyBase.Load
		CR77Lib.setaHelpContextID(Me)
		Me.Icon = CR77LibView.FMDI.Icon
		Call CRTBAR1.CR_MostraTitulo(CR77LibLogin.HSIS.MostraTituloTBar)
		Call CRTBAR1.CR_SetBarra("0000001")

		Report1 = New CRRelMgr80.CRGerenciadorRelatorios()
           Call CR77LibRelats.CR_s77SetRPreviewDim(Report1, "Treinamento Normas Regulamentadoras (NR)")

           ' Without a person, only the first scope option can be chosen.
           If O_SAU.P_tnrCodPessoa <= 0 Then
               optOpc.Item(1).Enabled = False
               optOpc.Item(2).Enabled = False
           End If
       End Sub

       Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
       End Sub

	
	Private Sub optRel_Click(ByRef Index As Short)
		Dim sDiasMes As String
		
		sDiasMes = ""
		
		' OptRel(1) defaults to a validade of 12, the competência as the last day of the current
		' month, and 3 meses por vencer.
		If OptRel.Item(1).Value = True Then
			txValidade.Text = CStr(12)
			sDiasMes = CStr(CR77Lib.oLib.CR_fUltimoDiaMes(VB.Month(Today), VB.Year(Today)))
			mskCompet.Text = VBLibrary.VB6Methods.Format6(sDiasMes & "/" & VBLibrary.VB6Methods.Format6(VB.Month(Today), "0#", 0, 0) & "/" & CStr(VB.Year(Today)), "dd/mm/yyyy", 0, 0)
			txMesesPorVencer.Text = CStr(3)
			frameVencimento.Enabled = True
			chkQuebraLot.Enabled = True
		Else 
			' For the first report the due-date fields are zeroed, and the lotação break is
			' cleared and locked.
			txValidade.Text = CStr(0)
			mskCompet.Text = ""
			txMesesPorVencer.Text = CStr(0)
			frameVencimento.Enabled = False
			chkQuebraLot.Value = VBLibrary.VBRUN.CheckBoxConstants.vbUnchecked
			chkQuebraLot.Enabled = False
		End If
	End Sub
End Class
