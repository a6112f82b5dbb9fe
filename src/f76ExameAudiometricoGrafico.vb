' Shows the audiometric exam chosen in O_SAU and prints its chart report. Form_Load sets up
' oCadPes for the job-title caption and creates oExAudio. sMontaGrafico then loads the exam
' through oExAudio, fills the labels and rewrites its print rows. The toolbar handler reads the
' bone-conduction limits of that same oExAudio, so printing depends on Form_Load having run first.
' On "IMPRIME" it builds the mask formulas and selection formula, logs the main report and each
' subreport on, and runs Report1.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Friend Class f76ExameAudiometricoGrafico
	Inherits VBLibrary.VB6Form
	''' <summary>
	''' Used only in Form_Load, and only to fill lblFuncao with the person's cargo code and name.
	''' </summary>
	Private oCadPes As New CRCadPes80.CRCadastroDePessoal
	''' <summary>
	''' These four are filled by CR_fGetMascEdicao on each print. Only CgcFormat and CEIFormat feed
	''' the report masks.
	''' </summary>
	Private CgcFormat As String = ""
	Private CgcMask As String = ""
	Private CeiMask As String = ""
	Private CEIFormat As String = ""
	
	Private oExAudio As o76ExameAudiometrico
	
	''' <summary>
	''' Form_Load replaces this instance with a new one before setting the preview size.
	''' </summary>
	Private Report1 As New CRRelMgr80.CRGerenciadorRelatorios
	
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overrides Sub InitializeComponents()
		MyBase.ObjectIsInitializing = True
		InitializeComponent()
		MyBase.ObjectIsInitializing = False
	End Sub
	
	''' <summary>
	''' Handles the toolbar. "SAI" unloads the form, "IMPRIME" prints, and any other key does
	''' nothing.
	''' </summary>
	Private Sub CRTBAR1_Clicado(ByVal Button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
		
		' A runtime error shows a message, then resumes at Trata_Sai, which restores the mouse
		' pointer.
		On Error GoTo Trata_Erro
		
		Dim iResultOpt As Short
		Dim SubRep As String = ""
		Dim iSubRel As Short
		
		Dim sMaskImpIdentidade As String = ""
		Dim sMascImpIdentidade As String = ""
		Dim sMascImpSem As String = ""
		Dim iCont As Short
		Dim sMaskImpFilial As String = ""
		Dim sMaskImpCEI As String = ""
		
		Select Case Button.Key
			
			Case "SAI"
				
				VBLibrary.VB6Methods.Unload6(Me)
				Exit Sub
				
			Case "IMPRIME"
				
				
				''Pega máscara de edição da identidade
				If CR77Lib.oModObj.CR_fGetMascEdicao(13, "global", sMaskImpIdentidade, sMascImpIdentidade) > 0 Then
					CR77Lib.oErr.CR_Msg(34, 16, "Crítica")
					Exit Sub
				End If
				
				If CR77Lib.oModObj.CR_fGetMascEdicao(4, "global", CgcMask, CgcFormat) > 0 Then
					CR77Lib.oErr.CR_Msg(30, 16, "Crítica")
					Exit Sub
				End If
				If CR77Lib.oModObj.CR_fGetMascEdicao(5, "global", CeiMask, CEIFormat) > 0 Then
					CR77Lib.oErr.CR_Msg(31, 16, "Crítica")
					Exit Sub
				End If
				
				''formata o CPF com máscara
				For iCont = 1 To 30
					Select Case Mid(sMascImpIdentidade, iCont, 1)
						Case " "
							'Fazer Nada, espaço
							Exit For
						Case "@"
							sMascImpSem = sMascImpSem & "X"
						Case "\"
							'Fazer nada para tirar barra
						Case Else
							sMascImpSem = sMascImpSem & Mid(sMascImpIdentidade, iCont, 1)
					End Select
				Next iCont
				
				''formata o número do CGC com máscara
				For iCont = 1 To 30
					Select Case Mid(CgcFormat, iCont, 1)
						Case " "
							'Fazer Nada, espaço
							Exit For
						Case "@"
							sMaskImpFilial = sMaskImpFilial & "X"
						Case "\"
							'Fazer nada para tirar barra
						Case Else
							sMaskImpFilial = sMaskImpFilial & Mid(CgcFormat, iCont, 1)
					End Select
				Next iCont
				''formata o número do CEI com máscara
				For iCont = 1 To 30
					Select Case Mid(CEIFormat, iCont, 1)
						Case " "
							'Fazer Nada, espaço
							Exit For
						Case "@"
							sMaskImpCEI = sMaskImpCEI & "X"
						Case "\"
							'Fazer nada para tirar barra
						Case Else
							sMaskImpCEI = sMaskImpCEI & Mid(CEIFormat, iCont, 1)
					End Select
				Next iCont
				
				'Esvazia Impressao
				Report1.SubreportToChange = ""
				Report1.LogOnServer(CR77Lib.CR_oRegConexao.FonteDados, CR77Lib.CR_oRegConexao.UserID, CR77Lib.CR_oRegConexao.UserPWD)
				' Filters on company, person, exam code and exam date. The date is split into
				' Year, Month and Day to form the report's Date(y,m,d) literal, so P_expData must
				' convert with CDate or the error handler runs.
				SubRep = "{MATRICULA_EXTERNA.mteCodEmpresa} = '" & CR77LibLogin.HSIS.CodEmpresa & "'"
				SubRep = SubRep & " AND {MATRICULA_EXTERNA.mteCodPessoa} = " & O_SAU.P_expCodPessoa
				SubRep = SubRep & " AND {EXAME_MEDICO_PESSOA.expCodExameMedico} = '" & O_SAU.P_expCodExame & "'"
				SubRep = SubRep & " AND {EXAME_MEDICO_PESSOA.expDataExame} = Date(" & Year(CDate(O_SAU.P_expData)) & "," & Month(CDate(O_SAU.P_expData)) & "," & VB.Day(CDate(O_SAU.P_expData)) & ")"
				Report1.SelectionFormula = SubRep
				Report1.SetFormula("MaskImpIdentidade= '" & sMascImpSem & "'", 1)
				
				' ODLimDuplo is 1 when any of the six OD values (10 to 80) is neither 0 nor 9999;
				' both of those count as empty. Example: all zero except ODLimOsseo40 = 35 gives
				' 1.
				If (oExAudio.ODLimOsseo10 <> 0 And oExAudio.ODLimOsseo10 <> 9999) Or (oExAudio.ODLimOsseo20 <> 0 And oExAudio.ODLimOsseo20 <> 9999) Or (oExAudio.ODLimOsseo30 <> 0 And oExAudio.ODLimOsseo30 <> 9999) Or (oExAudio.ODLimOsseo40 <> 0 And oExAudio.ODLimOsseo40 <> 9999) Or (oExAudio.ODLimOsseo60 <> 0 And oExAudio.ODLimOsseo60 <> 9999) Or (oExAudio.ODLimOsseo80 <> 0 And oExAudio.ODLimOsseo80 <> 9999) Then
					Report1.SetFormula("ODLimDuplo= 1", 2)
				Else
					Report1.SetFormula("ODLimDuplo= 0", 2)
				End If
				' Same test for the OE values, written to formula slot 3.
				If (oExAudio.OELimOsseo10 <> 0 And oExAudio.OELimOsseo10 <> 9999) Or (oExAudio.OELimOsseo20 <> 0 And oExAudio.OELimOsseo20 <> 9999) Or (oExAudio.OELimOsseo30 <> 0 And oExAudio.OELimOsseo30 <> 9999) Or (oExAudio.OELimOsseo40 <> 0 And oExAudio.OELimOsseo40 <> 9999) Or (oExAudio.OELimOsseo60 <> 0 And oExAudio.OELimOsseo60 <> 9999) Or (oExAudio.OELimOsseo80 <> 0 And oExAudio.OELimOsseo80 <> 9999) Then
					Report1.SetFormula("OELimDuplo= 1", 3)
				Else
					Report1.SetFormula("OELimDuplo= 0", 3)
				End If
				
				Report1.SetFormula("maskImpFilial= '" & sMaskImpFilial & "'", 4)
				Report1.SetFormula("maskImpCEI= '" & sMaskImpCEI & "'", 5)
				' The file name must be set before the loop, because GetNSubreports counts the
				' subreports of this report.
				Report1.ReportFileName = CR77Lib.CR_f76MontaNomeExterno("rogfad", False, 0)
				
				' Trata Subrelatórios
				For iSubRel = 0 To Report1.GetNSubreports() - 1 Step 1
					SubRep = Report1.GetNthSubreportName(iSubRel)
					Report1.SubreportToChange = SubRep
					Report1.LogOnServer(CR77Lib.CR_oRegConexao.FonteDados, CR77Lib.CR_oRegConexao.UserID, CR77Lib.CR_oRegConexao.UserPWD)
				Next iSubRel
				
				' Action(1) returns False on failure. The report manager's own error code and
				' message are then shown.
				If Report1.Action(1) = False Then
					iResultOpt = CR77Lib.oErr.CR_ExibeErros(Report1.CodErro, Report1.MsgErro, 16, "Impressão", 0)
				End If
				
		End Select
		
Trata_Sai: 
		MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
		Exit Sub
		
Trata_Erro: 
		iResultOpt = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
		
		Resume Trata_Sai
		
	End Sub
	
	''' <summary>
	''' Runs on every activation, reapplying the zoom and two-page preview buttons.
	''' </summary>
	Private Sub Form_Activate() Handles MyBase.Activate
		CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.cTBMenos100Porc)
		CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.cTBDuasPgs)
	End Sub
	
	Private Sub Form_Load() Handles MyBase.Load
		CR77Lib.setaHelpContextID(Me)
		
		Dim confOpcoTela As String
		
		confOpcoTela = ""
		
		' Ver o tamanho do control no Windows
		stBar_Control.Width = CInt(Me.Width / 15.0F - 1.0F)
		
		Call CR77LibView.CR_s76CenterForm(Me)
		
		CRTBAR1.CR_SetBarra("0000001")
		With stBar
			.Panels.Item(1).Text = O_SAU.P_expMatricula
			.Panels.Item(2).Text = O_SAU.P_expNomePessoa
		End With
		
		' Mostra o nome do exame
		lblTipoExame.Caption = O_SAU.P_expCodExame & " - " & O_SAU.P_expDenominacao
		lblLotacao.Caption = O_SAU.P_expLotacao & "-" & CR77Lib.oModObj.CR_fGetNomeLotacao(CR77Lib.P_EmpLotac, O_SAU.P_expLotacao)
		With oCadPes
			.CR_iDBClasse = CR77LibLogin.HSIS.BDClasse
			.CR_iDBConectStr = CR77LibLogin.HSIS.BDCnxString
			.CR_iPessoaFisica = True
			.CR_iCadastroNormal = True
			' Only on a successful connection. Otherwise lblFuncao keeps its design-time caption.
			If .CR_Conecta() Then
				' Module option 4, trimmed: "1" sets CR_iAprovAdmissao to 1, and any other value,
				' empty included, sets 0.
				Call CR77Lib.oFAD.CR_fGetOpcaoModulo(4, 0, confOpcoTela)
				If Trim(confOpcoTela) = "1" Then
					.CR_iAprovAdmissao = 1
				Else
					.CR_iAprovAdmissao = 0
				End If
				.CR_EEMCodEmpresa = CR77LibLogin.HSIS.CodEmpresa
				.CR_EEMCodPessoa = O_SAU.P_expCodPessoa
				.CR_BuscaDadosFuncionais()
				lblFuncao.Caption = .CR_PFFCodCargo & "-" & .CR_PFFDenomCargo
			End If
		End With
		
		'Instancia o objeto oAudio( de classeo76ExameAudiometrico)
		oExAudio = New o76ExameAudiometrico
		With oExAudio
			.BDClasse = CR77LibLogin.HSIS.BDClasse
			.BDConexao = CR77LibLogin.HSIS.BDConexao
		End With
		
		Call sMontaGrafico()
		
		Report1 = New CRRelMgr80.CRGerenciadorRelatorios
		Call CR77LibRelats.CR_s77SetRPreviewDim(Report1, "Gráfico Exame Audiométrico")
		
	End Sub
	
	''' <summary>
	''' Keys oExAudio by company, person, exam code and date, then calls MontaSet. A Retorno of 0
	''' means success. Any other value leaves the labels and print rows untouched, with no message.
	''' </summary>
	Private Sub sMontaGrafico()
		
		On Error GoTo Trata_Erro
		
		MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
		With oExAudio
			.CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
			.CodPessoa = O_SAU.P_expCodPessoa
			.CodExameMedico = O_SAU.P_expCodExame
			.DataExame = O_SAU.P_expData
			.TotalSet = False
			.MontaSet()
			
			If .Retorno = 0 Then
				lblDataHoraExame.Caption = O_SAU.P_expData & " - " & VBLibrary.VB6Methods.Format6(.HoraExame, "0#:0#", 0, 0)
				lblAudiometro.Caption = .CodAudiometro & "-" & CR77Lib.oModObj.CR_f76GetNomeEquipamento(CR77Lib.P_EmpEquip, .CodAudiometro)
				' Each interpretation code is passed as a string to the "INTEXAUD" description
				' lookup. The caption shows code-description.
				lblInterpODAtual.Caption = .ODIntExameAtual & "-" & CR77Lib.oModObj.CR_fGetDescrCarac("INTEXAUD", VBLibrary.VB6SpecialMethods.ByVal6(Of String)(.ODIntExameAtual))
				lblInterpODSeq.Caption = .ODIntExameSequencial & "-" & CR77Lib.oModObj.CR_fGetDescrCarac("INTEXAUD", VBLibrary.VB6SpecialMethods.ByVal6(Of String)(.ODIntExameSequencial))
				lblInterpOEAtual.Caption = .OEIntExameAtual & "-" & CR77Lib.oModObj.CR_fGetDescrCarac("INTEXAUD", VBLibrary.VB6SpecialMethods.ByVal6(Of String)(.OEIntExameAtual))
				lblInterpOESeq.Caption = .OEIntExameSequencial & "-" & CR77Lib.oModObj.CR_fGetDescrCarac("INTEXAUD", VBLibrary.VB6SpecialMethods.ByVal6(Of String)(.OEIntExameSequencial))
				lblOutrasInform.Caption = .DadosAdicionais
				' Chama para salvar no banco e montar o gráfico.
				Call oExAudio.ExcluiAudioImp()
				Call oExAudio.SalvaAudioImp()
			End If
		End With
		
Trata_Sai: 
		MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
		
		Exit Sub
		
Trata_Erro: 
		Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Monta Gráfico", 0)
		Resume Trata_Sai
		
		
	End Sub
End Class
