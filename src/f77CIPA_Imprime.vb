' A form that prints the CIPA report for the logged-in company. On load it sets up the toolbar and
' the report manager, and it disables option 1 when no current CIPA code is set. The toolbar's
' IMPRIME key calls sImprime, which turns the location edit mask into a print pattern, logs on and
' builds the selection and formulas. It then runs the report.
Option Strict Off
Option Explicit On
Friend Class f77CIPA_Imprime
	Inherits VBLibrary.VB6Form
	
	Private Lotacformat As String = ""
	Private LotacMask As String = ""
	
	Private Report1 As New CRRelMgr80.CRGerenciadorRelatorios
	
	<System.Diagnostics.DebuggerNonUserCode()> _
	Public Sub New()
		MyBase.New()
		InitializeComponents()
	End Sub
	
	<System.Diagnostics.DebuggerNonUserCode()> _
	Protected Overrides Sub InitializeComponents()
		Me.ObjectIsInitializing = True
		InitializeComponent()
		optOpc = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {optOpc_001, optOpc_000})
		Me.ObjectIsInitializing = False
	End Sub
	
	Private Sub sImprime()
		On Error GoTo Err_Impressao
		
		Dim i As Short
		Dim sCampoForLot As String = ""
		Dim ttt As Short
		Dim sRelname As String
		Dim sSelFormula As String = ""
		
		' A result above zero counts as failure. The hourglass is not set yet, so exiting here
		' leaves nothing to restore.
		If CR77Lib.oModObj.CR_fGetMascEdicao(9, "global", LotacMask, Lotacformat) > 0 Then
			CR77Lib.oErr.CR_Msg(33, 64, "Crítica")
			Exit Sub
		End If
		
		' Reads at most 30 mask characters and stops at the first space. "@" becomes "X" and "\"
		' is dropped, so "@@.\-@" yields "XX.-X".
		For i = 1 To 30
			Select Case Mid(Lotacformat, i, 1)
				Case " "
					Exit For
				Case "@"
					sCampoForLot = sCampoForLot & "X"
				Case "\"
				Case Else
					sCampoForLot = sCampoForLot & Mid(Lotacformat, i, 1)
			End Select
		Next i
		
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
		
		Report1.LogOnServer(CR77Lib.CR_oRegConexao.FonteDados, CR77Lib.CR_oRegConexao.UserID, CR77Lib.CR_oRegConexao.UserPWD)
		
		sSelFormula = "{SAU_CIPA.cipCodEmpresa} = '" & CR77LibLogin.HSIS.CodEmpresa & "'"
		' With option 1 chosen, the company filter is narrowed to the current CIPA.
		If optOpc(1).Value = True Then
			sSelFormula = sSelFormula & " AND {SAU_CIPA.cipCodCipa} = '" & O_SAU.P_cipCodCIPA & "'"
		End If
		
		Report1.SelectionFormula = sSelFormula
		
		'codigo nome da empresa
		Report1.SetFormula("NomEmpr= '" & Replace(CR77LibLogin.HSIS.NomeEmpresa, "'", "''") & "'", 0)
		
		'mascara classe tipo localização usada
		Report1.SetFormula("maskImpLot= '" & sCampoForLot & "'", 1)
		
		sRelname = CR77Lib.CR_f76MontaNomeExterno("rocipa", False, 0)
		Report1.ReportFileName = sRelname
		
		' A failed run reports the manager's own error code and message.
		If Not Report1.Action(1) = True Then
			ttt = CR77Lib.oErr.CR_ExibeErros(Report1.CodErro, Report1.MsgErro, VBLibrary.VBRUN.CONST_BUTTONS.vbCritical, "Impressão", 0)
		End If
		
Exit_Impressao: 
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
		Exit Sub
		
' Any runtime error is shown, then resumes at Exit_Impressao so the pointer is reset.
Err_Impressao: 
		ttt = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, VBLibrary.VBRUN.CONST_BUTTONS.vbCritical, "Impressão", 0)
		Resume Exit_Impressao
	End Sub
	
	Private Sub CRTBAR1_Clicado(ByVal Button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
		On Error GoTo ErrorControl
		'Processamento dos botões da Toolbar
		Select Case Button.Key
			Case "SAI"
				VBLibrary.VB6Methods.Unload6(Me)
				
			Case "IMPRIME"
				sImprime()
		End Select
		
		Exit Sub
		
ErrorControl: 
		Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, VBLibrary.VBRUN.CONST_BUTTONS.vbCritical, "Operação", 0)
	End Sub
	
	Private Sub Form_Load() Handles MyBase.Load
		
		Call setaHelpContextID(Me)
		Call CR_s76CenterForm(Me)
		
		'Carrega a barra de botões
		Call Me.CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
		Call Me.CRTBAR1.CR_SetBarra("0000001")
		
		' With no current CIPA there is nothing to filter by, so that option is disabled.
		If O_SAU.P_cipCodCIPA = "" Then
			optOpc(1).Enabled = False
		End If
		
		' Replaces the instance created with the field on every load.
		Me.Report1 = New CRRelMgr80.CRGerenciadorRelatorios
		'chama o metodo que ira verificar, mudar as dimensoes e aparencia..
		Call CR_s77SetRPreviewDim(Me.Report1, "CIPAS")
	End Sub
	
	Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
	End Sub
End Class
