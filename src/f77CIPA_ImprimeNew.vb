''' <summary>
''' Form that prints the CIPA report through the report manager held in Report1. The toolbar's
''' IMPRIME key calls sImprime, which turns the edit mask read into Lotacformat into a print mask.
''' It then logs on, filters rows to the current company, passes the company name and the mask as
''' formulas, and runs the report. Form_Load must run first, because it recreates Report1 and sets
''' its preview size.
''' </summary>
Friend Class f77CIPA_ImprimeNew
	Inherits VBLibrary.VB6Form
	
	
	Dim Lotacformat   As String = ""
	Dim LotacMask  As String = ""
	
	Dim Report1 As New CRRelMgr80.CRGerenciadorRelatorios
	
	<System.Diagnostics.DebuggerNonUserCode()> _
	Public Sub New()
		MyBase.New()
		InitializeComponents()
	End Sub
	
	<System.Diagnostics.DebuggerNonUserCode()> _
	Protected Overrides Sub InitializeComponents()
		MyBase.ObjectIsInitializing = True
		InitializeComponent()
		opGestaoCipa = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {opGestaoCipa_006, opGestaoCipa_005, opGestaoCipa_004, opGestaoCipa_003, opGestaoCipa_002, opGestaoCipa_001, opGestaoCipa_000})
		opProcEleitoral = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {opProcEleitoral_010, opProcEleitoral_009, opProcEleitoral_008, opProcEleitoral_007, opProcEleitoral_006, opProcEleitoral_005, opProcEleitoral_004, opProcEleitoral_003, opProcEleitoral_002, opProcEleitoral_001, opProcEleitoral_000})
		MyBase.ObjectIsInitializing = False
	End Sub
	
	Private Sub sImprime()
		On Error GoTo Erro_sImprime
		Dim ContChar As Short
		Dim NewPict As String = ""
		Dim Filtro As String = ""
		
		' A result above zero means the mask lookup failed, so message 33 is shown and nothing is
		' printed.
		If CR77Lib.oModObj.CR_fGetMascEdicao(9, "global", LotacMask, Lotacformat) > 0 Then
			CR77Lib.oErr.CR_Msg(33, 64, "Crítica")
			Exit Sub
		End If
		
		'montar máscara de impressão
		For ContChar = 1 To 30
			' At most 30 characters are read, stopping at the first space: each "@" becomes "X",
			' each "\" is dropped and anything else is copied, so "@@\.@@" gives "XX.XX".
			If Mid(Lotacformat, ContChar, 1) = " " Then
				Exit For
			ElseIf Mid(Lotacformat, ContChar, 1) = "@" Then 
				NewPict = NewPict & "X"
			ElseIf Mid(Lotacformat, ContChar, 1) = "\" Then 
			Else
				NewPict = NewPict & Mid(Lotacformat, ContChar, 1)
			End If
		Next ContChar
		
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
		
		Report1.LogOnServer(CR77Lib.CR_oRegConexao.FonteDados, CR77Lib.CR_oRegConexao.UserID, CR77Lib.CR_oRegConexao.UserPWD)
		
		' Only CIPA rows of the logged-in company are selected.
		Filtro = "{SAU_CIPA.cipCodEmpresa} = '" & CR77LibLogin.HSIS.CodEmpresa & "'" 
	
		Report1.SelectionFormula = Filtro
		' Doubling single quotes keeps an apostrophe in the company name from ending the formula's
		' string literal.
		Report1.SetFormula("NomEmpr= '" & Replace(CR77LibLogin.HSIS.NomeEmpresa, "'", "''") & "'", 0)
		Report1.SetFormula("maskImpLot= '" & NewPict & "'", 1)
		
		Report1.ReportFileName = CR77Lib.CR_f76MontaNomeExterno("rocipa", False, 0)
		
		' If Action(1) returns False, the report's own error code and message are shown.
		If Not Report1.Action(1) Then
			CR77Lib.oErr.CR_ExibeErros(Report1.CodErro, Report1.MsgErro, 16, "Impressão", 0)
		End If
		
' Both the normal path and the error handler, through Resume, end here, so the cursor is always
' restored.
Erro_Frame_Aniver: 
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
		Exit Sub
		
Erro_sImprime: 
		CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Impressão", 0)
		Resume Erro_Frame_Aniver
	End Sub
	
	Private Sub CRTBAR1_Clicado(ByVal Button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        On Error GoTo Erro_CRTBAR1_Click

        ' Keys other than SAI and IMPRIME are ignored.
        Select Case Button.Key
            Case "SAI"
                VBLibrary.VB6Methods.Unload6(Me)
            Case "IMPRIME"
                sImprime()
        End Select

        Exit Sub
Erro_CRTBAR1_Click:
		CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
	End Sub
	
	Private Sub Form_Load() Handles MyBase.Load
        CR77Lib.setaHelpContextID(Me)
		'Centraliza o form na tela
        CR77LibView.CR_s76CenterForm(Me)
		
		'Desabilita/habilita o título do campo Titulo da Barra de Botões
		CRTBAR1.CR_MostraTitulo(CR77LibLogin.HSIS.MostraTituloTBar)
		
		CRTBAR1.CR_SetBarra("0000001")
		
		' Report1 is replaced on each load, so the preview size set next applies to this instance.
		Report1 = New CRRelMgr80.CRGerenciadorRelatorios
		
		'Seta as dimensões do PReview
        CR77LibRelats.CR_s77SetRPreviewDim(Report1, "CIPAS")
	End Sub
	
	Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
		
	End Sub
	
	Private Sub optOpc_Click(ByRef Index As Short)
	End Sub
End Class
