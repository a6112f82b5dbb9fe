' Prints a report for one absence record (occupational accident or illness) held in O_SAU. The
' toolbar's print key calls sImprime. It reads five global edit formats and turns each into a
' print mask, then looks up a branch value. It then sets up Report1: server logon, a selection
' formula for the current person, absence start date and absence type, the chosen issuer option,
' the masks, and the same logon for each subreport. Form_Load replaces Report1 with a fresh
' instance and prepares its preview, so it runs before any print.
Option Strict Off
Option Explicit On
Friend Class fCatImp
	Inherits VBLibrary.VB6Form
	''' <summary>
	''' Format and mask pairs are filled by CR_fGetMascEdicao on every print; only the format halves
	''' are converted for the report.
	''' </summary>
	Dim CgcFormat As String = ""
	Dim CgcMask As String = ""
	Dim CEIFormat As String = ""
	Dim CeiMask As String = ""
	Dim DocIdentmask As String = ""
	Dim DocIdentFormat As String = ""
	Dim NroPismask As String = ""
	Dim NroPisFormat As String = ""
	Dim CboMask As String = ""
	Dim cboFormat As String = ""
	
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
		optOpc = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {optOpc_004, optOpc_003, optOpc_002, optOpc_001, optOpc_000})
		Me.ObjectIsInitializing = False
	End Sub
	
	''' <summary>
	''' Each failed lookup shows a message and exits before the hourglass is set. Runtime errors
	''' jump to ImpErr, which reports them and resumes at LEAVE to restore the pointer.
	''' </summary>
	Private Sub sImprime()
		Dim CAC As String = ""
		Dim XSQL As String = ""
		
		Dim I As Short
		
		Dim maskImpFilial As String = ""
		Dim maskImpCEI As String = ""
		Dim maskImpIdentidade As String = ""
		Dim maskImpPIS As String = ""
		Dim maskImpCBO As String = ""
		
		Dim SrPresent As Short
		
		Dim sTemp As String = ""
		
		On Error GoTo ImpErr
		
		If CR77Lib.oModObj.CR_fGetMascEdicao(4, "global", CgcMask, CgcFormat) > 0 Then
			oErr.CR_Msg(30, 16, "Crítica")
			Exit Sub
		End If
		If CR77Lib.oModObj.CR_fGetMascEdicao(5, "global", CeiMask, CEIFormat) > 0 Then
			oErr.CR_Msg(31, 16, "Crítica")
			Exit Sub
		End If
		If CR77Lib.oModObj.CR_fGetMascEdicao(13, "global", DocIdentmask, DocIdentFormat) > 0 Then
			oErr.CR_Msg(34, 16, "Crítica")
			Exit Sub
		End If
		If CR77Lib.oModObj.CR_fGetMascEdicao(14, "global", NroPismask, NroPisFormat) > 0 Then
			oErr.CR_Msg(34, 16, "Crítica")
			Exit Sub
		End If
		If CR77Lib.oModObj.CR_fGetMascEdicao(11, "global", CboMask, cboFormat) > 0 Then
			oErr.CR_Msg(30, 16, "Crítica")
			Exit Sub
		End If
		
		' Reads at most 30 characters and stops at the first space. Each "@" becomes "X",
		' backslashes are dropped and other characters are copied. For example, "@@.@@@\-@" gives
		' "XX.XXX-X". Past the end of the format, Mid returns "", which is not a space, so shorter
		' formats only append nothing.
		For I = 1 To 30
			sTemp = Mid(CgcFormat, I, 1)
			If sTemp = " " Then Exit For
			If sTemp = "@" Then
				maskImpFilial = maskImpFilial & "X"
			ElseIf sTemp <> "\" Then 
				maskImpFilial = maskImpFilial & Mid(CgcFormat, I, 1)
			End If
		Next 
		
		For I = 1 To 30
			sTemp = Mid(CEIFormat, I, 1)
			If sTemp = " " Then Exit For
			If sTemp = "@" Then
				maskImpCEI = maskImpCEI & "X"
			ElseIf sTemp <> "\" Then 
				maskImpCEI = maskImpCEI & Mid(CEIFormat, I, 1)
			End If
		Next 
		
		For I = 1 To 30
			sTemp = Mid(DocIdentFormat, I, 1)
			If sTemp = " " Then Exit For
			If sTemp = "@" Then
				maskImpIdentidade = maskImpIdentidade & "X"
			ElseIf sTemp <> "\" Then 
				maskImpIdentidade = maskImpIdentidade & Mid(DocIdentFormat, I, 1)
			End If
		Next 
		
		For I = 1 To 30
			sTemp = Mid(NroPisFormat, I, 1)
			If sTemp = " " Then Exit For
			If sTemp = "@" Then
				maskImpPIS = maskImpPIS & "X"
			ElseIf sTemp <> "\" Then 
				maskImpPIS = maskImpPIS & Mid(NroPisFormat, I, 1)
			End If
		Next 
		
		For I = 1 To 30
			sTemp = Mid(cboFormat, I, 1)
			If sTemp = " " Then Exit For
			If sTemp = "@" Then
				maskImpCBO = maskImpCBO & "X"
			ElseIf sTemp <> "\" Then 
				maskImpCBO = maskImpCBO & Mid(cboFormat, I, 1)
			End If
		Next 
		
		' The branch value comes from the current O_SAU branch. If it is blank, printing is
		' refused with message 608; otherwise it becomes the CNAE formula.
		CAC = CR77Lib.oModObj.CR_fPesqPrFil((O_SAU.P_hafFilial), 40)
		If (Trim(CAC) = "") Then
			
			oErr.CR_Msg(608, 16, "Crítica")
			Exit Sub
		End If
		
		MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
		
		
		
		Report1.LogOnServer(CR_oRegConexao.FonteDados, CR_oRegConexao.UserID, CR_oRegConexao.UserPWD)
		
		XSQL = "{HIST_ACIDTRAB_DOENCA_OCUP.hacCodPessoa} = " & O_SAU.P_hafCodPessoa
		' The absence date is split into year, month and day for the report's Date(y,m,d)
		' function.
		XSQL = XSQL & " AND {HIST_ACIDTRAB_DOENCA_OCUP.hacDataInicioAfast} = Date(" & Year(CDate(O_SAU.P_hafData)) & "," & Month(CDate(O_SAU.P_hafData)) & "," & VB.Day(CDate(O_SAU.P_hafData)) & ")"
		XSQL = XSQL & " AND {HIST_ACIDTRAB_DOENCA_OCUP.hacTipoAfastamento} = '" & O_SAU.P_hafCodStr1 & "'"
		Report1.SelectionFormula = XSQL
		
		' The control array was built in reverse, so optOpc(0) is optOpc_004. Indexes 0 to 4 give
		' CatEmitente 1 to 5. If no option is set, formula slot 0 is left unset.
		If optOpc(0).Value Then
			Report1.SetFormula("CatEmitente= 1", 0)
		ElseIf optOpc(1).Value Then 
			Report1.SetFormula("CatEmitente= 2", 0)
		ElseIf optOpc(2).Value Then 
			Report1.SetFormula("CatEmitente= 3", 0)
		ElseIf optOpc(3).Value Then 
			Report1.SetFormula("CatEmitente= 4", 0)
		ElseIf optOpc(4).Value Then 
			Report1.SetFormula("CatEmitente= 5", 0)
		End If
		
		' Formula slots 1 to 6 are positional and follow slot 0 above.
		Report1.SetFormula("CNAE= '" & CAC & "'", 1)
		Report1.SetFormula("maskImpFilial= '" & maskImpFilial & "'", 2)
		Report1.SetFormula("maskImpCEI= '" & maskImpCEI & "'", 3)
		Report1.SetFormula("maskImpIdentidade= '" & maskImpIdentidade & "'", 4)
		Report1.SetFormula("maskImpPIS= '" & maskImpPIS & "'", 5)
		Report1.SetFormula("maskImpCBO= '" & maskImpCBO & "'", 6)
		
		Report1.ReportFileName = CR_f76MontaNomeExterno("rorcat", False, 0)
		' Each subreport needs its own logon. SubreportToChange picks the target before
		' LogOnServer applies the same credentials.
		For SrPresent = 0 To Report1.GetNSubreports - 1
			sTemp = Report1.GetNthSubreportName(SrPresent)
			Report1.SubreportToChange = sTemp
			Report1.LogOnServer(CR_oRegConexao.FonteDados, CR_oRegConexao.UserID, CR_oRegConexao.UserPWD)
		Next 
		' A false result from Action(1) shows the report manager's own error code and text.
		If Not Report1.Action(1) Then _
			oErr.CR_ExibeErros(Report1.CodErro, Report1.MsgErro, 16, "Impressão", 0)
		
' Reached both after a normal run and through Resume, so the cursor is always reset.
LEAVE: 
		MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
		Exit Sub
ImpErr: 
		oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Impressão", 0)
		Resume LEAVE
	End Sub
	Private Sub cmdTelaOK_Click()
		VBLibrary.VB6Methods.Unload6(Me)
	End Sub
	
	''' <summary>
	''' Dispatches on the toolbar button key; keys other than "SAI" and "IMPRIME" do nothing.
	''' </summary>
	Private Sub CRTBAR1_Clicado(ByVal Button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
		On Error GoTo ImpErr
		Dim sButton As String = Button.Key
		Select Case sButton
			Case "SAI"
				VBLibrary.VB6Methods.Unload6(Me)
			Case "IMPRIME"
				Call sImprime()
		End Select
		Exit Sub
ImpErr: 
		oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
	End Sub
	
	''' <summary>
	''' Report1 is recreated here, so preview settings apply to the instance that sImprime later
	''' uses.
	''' </summary>
	Private Sub Form_Load() Handles MyBase.Load
		Call setaHelpContextID(CType(Me, VBLibrary.VB6Form))
		Call CR_s76CenterForm(CType(Me, VBLibrary.VB6Form))
		CRTBAR1.CR_MostraTitulo((HSIS.MostraTituloTBar))
		CRTBAR1.CR_SetBarra(("0000001"))
		Report1 = New CRRelMgr80.CRGerenciadorRelatorios
		Call CR_s77SetRPreviewDim(Report1, "Emissão C.A.T.")
	End Sub
	Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
	End Sub
	'NAO UTILIZADO
	Private Sub opAfast_Click(ByRef Index As Short)
	End Sub
End Class
