''' <summary>
''' Prints a report of scheduled activities for the current company through a report manager,
''' optionally narrowed to a branch or to a branch and program. Loading disables the program option
''' when no program code is set, then creates the report manager and sets its preview title. The
''' toolbar's print button runs sImprime, which logs on, builds the filter and company-name formula,
''' picks the report file and runs it. Errors are shown to the user rather than raised.
''' </summary>
Friend Class f76PCMSOProgramaImprime
	
	Private Report1 As New CRRelMgr80.CRGerenciadorRelatorios
	
	<System.Diagnostics.DebuggerNonUserCode()> _
	Public Sub New()
		InitializeComponents()
	End Sub
	
	<System.Diagnostics.DebuggerNonUserCode()> _
	Protected Overrides Sub InitializeComponents()
		Me.ObjectIsInitializing = True
		InitializeComponent()
		optOpc = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {optOpc_000, optOpc_001, optOpc_002})
		Me.ObjectIsInitializing = False
	End Sub
	
	Private Sub sImprime()
		
		Dim sWhere As String
        sWhere = ""
        On Error GoTo TrataErro
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        Report1.LogOnServer((CR77Lib.CR_oRegConexao.FonteDados), (CR77Lib.CR_oRegConexao.UserID), (CR77Lib.CR_oRegConexao.UserPWD))
        ' The company code is quoted as text, while the branch and program codes are appended
        ' unquoted as numbers. The first option filters by company only, the second adds the
        ' branch, and the third adds both branch and program.
        sWhere = "{SAU_CRONOGR_ATIVID.scaCodEmpresa} = '" & HSIS.CodEmpresa & "'"
        If optOpc(1).Value Then
            sWhere = sWhere & " AND {SAU_CRONOGR_ATIVID.scaNroFilial} = " & P_scaNroFilial
        End If
        If optOpc(2).Value Then
            sWhere = sWhere & " AND {SAU_CRONOGR_ATIVID.scaNroFilial} = " & P_scaNroFilial
            sWhere = sWhere & " AND {SAU_CRONOGR_ATIVID.scaCodPrograma} = " & P_scaCodPrograma
        End If
        Report1.SelectionFormula = sWhere
        ' Doubling apostrophes stops a name such as O'Neil from closing the formula's string
        ' literal early.
        Report1.SetFormula("NomEmpr= '" & Replace(HSIS.NomeEmpresa, "'", "''") & "'", 0)
        Report1.ReportFileName = CR77Lib.CR_f76MontaNomeExterno("roprpc", False, 0)
        ' A failed run returns False instead of raising, so the manager's own error code and
        ' message are shown here.
        If Not Report1.Action(1) Then
            Dim argErro_Cod_9 As Short = CR77Lib.oErr.CR_ExibeErros(Report1.CodErro, Report1.MsgErro, 16, "Impressão", 0)
        End If
Saida: 
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub
TrataErro: 
        Dim argErro_Cod As Short = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Impressão", 0)
        ' Resuming at Saida restores the default pointer after any error.
        Resume Saida
		
	End Sub
	
	Private Sub CRTBAR1_Clicado(ByVal Button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
		
        On Error GoTo TrataErro
        Select Case Button.Key
            Case "SAI"
                VBLibrary.VB6Methods.Unload6(Me)
            Case "IMPRIME"
                Call sImprime()
        End Select

        Exit Sub
TrataErro: 
        Dim Erro_Cod As Short = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)


	End Sub
	
	Private Sub Form_Load() Handles MyBase.Load
		
		setaHelpContextID(Me)
        ' This keeps the program filter in sImprime from being chosen without a program code.
        If P_scaCodPrograma = 0 Then
            optOpc(2).Enabled = False
        End If
        CR_s76CenterForm(Me)
        CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
        CRTBAR1.CR_SetBarra("0000001")
        ' Form_Load replaces the instance created at declaration, so the preview settings apply to
        ' the object that sImprime uses.
        Report1 = New CRRelMgr80.CRGerenciadorRelatorios

        CR_s77SetRPreviewDim(Report1, "Programas PCMSO")

		
	End Sub
	
	Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
		
	End Sub
End Class
