' Maintains the medical exam register for the company in P_EmpExMed. It lists every exam read
' through oExmMedicoPCNew in a 25-column flex grid and lets the user include, edit, delete and
' print exams, and open the occupational, Quadro I/II and GHE linkage dialogs. This form and its
' dialogs exchange data only through shared P_ globals. Handlers copy the selected row's visible
' and hidden columns into them and show a modal dialog. When P_CodRetorno is set, they copy the
' globals into oExmMedPC and save. sMostraGrid re-reads the whole set after each change. Grid
' clicks enable toolbar and side buttons, and every action resets them.
Partial Friend Class f76ExameMedCadastroNew
	Inherits VBLibrary.VB6Form

	''' <summary>
	''' Business object holding one exam record at a time. It carries the fields for Salva, Exclui
	''' and BuscaChave and also steps through the list via MontaSet and LeProximo, so each grid
	''' refresh overwrites the values it held. It is created in Form_Load before the first refresh.
	''' </summary>
	Private oExmMedPC As oExmMedicoPCNew
    ''' <summary>
    ''' Privilege string loaded once in Form_Load and passed to every CR_f76ChecaUsrPriv call. It
    ''' stays empty until Form_Load runs.
    ''' </summary>
    Private lsUsrPrivInd As String = ""

	''' <summary>
	''' Only builds the designer controls. The grid layout, business object and first data load
	''' happen later, in Form_Load.
	''' </summary>
	<System.Diagnostics.DebuggerNonUserCode()> _
	Public Sub New()
		InitializeComponents()
	End Sub

	<System.Diagnostics.DebuggerNonUserCode()> _
	Protected Overrides Sub InitializeComponents()
		MyBase.ObjectIsInitializing = True
		InitializeComponent()
		MyBase.ObjectIsInitializing = False
	End Sub
	
	''' <summary>
	''' Writes both header rows and must run after every grid Clear, because Clear also empties the
	''' fixed cells. Row 0 holds group captions: "Periodicidade" over column 3 and "Exame" over
	''' columns 4 to 9. Row 1 holds the per-column captions. The hidden columns 12 to 15 and 20 to
	''' 22 get no caption.
	''' </summary>
	Private Sub sMontaCabec()
		grExMed.Row = 0
		grExMed.Col = 3
		grExMed.Text = "Periodicidade"
		grExMed.Col = 4
		grExMed.Text = "Exame"
		grExMed.Col = 5
		grExMed.Text = "Exame"
		
		grExMed.Col = 6
		grExMed.Text = "Exame"
        
        grExMed.Col = 7
		grExMed.Text = "Exame"
		grExMed.Col = 8
		grExMed.Text = "Exame"
		
		grExMed.Col = 9
		grExMed.Text = "Exame"
		' FixedRows becomes 2 only after row 0 is written. Data rows therefore start at index 2,
		' which is where sMostraGrid begins filling.
		grExMed.FixedRows = 2
		grExMed.Row = 1
		grExMed.Col = 0
		grExMed.Text = "Código"
		grExMed.Col = 1
		grExMed.Text = "Denominação"
		grExMed.Col = 2
		grExMed.Text = "Tipo Exame"
		grExMed.Col = 3
		grExMed.Text = "Exames Complementares"
        
		grExMed.Col = 4
		grExMed.Text = "Admissão"
		grExMed.Col = 5
		grExMed.Text = "Pós-Adm."
        
		grExMed.Col = 6
		grExMed.Text = "Demissão"
		grExMed.Col = 7
		grExMed.Text = "Periódico"
		grExMed.Col = 8
		grExMed.Text = "Retorno Trab."
		grExMed.Col = 9
		grExMed.Text = "Mud.Função"
		grExMed.Col = 10
		grExMed.Text = "Sexo"
		grExMed.Col = 11
		grExMed.Text = "Relatório Anual"
		' Columns 12 to 15 are skipped here. They have zero width in Form_Load and only carry raw
		' codes and the observation text that the edit paths read back.
		grExMed.Col = 16
		grExMed.Text = "Custo"
		'----- Início Projeto Esocial
		grExMed.Col = 17
		' Captions for the eSocial columns 17 to 19. sMostraGrid fills them with S or N, or with
		' "-" for exam type 1.
		grExMed.Text = "GHE Cargos"
		grExMed.Col = 18
		grExMed.Text = "Integra ASO"
		grExMed.Col = 19
		grExMed.Text = "Integra PPP"
		'----- Fim Projeto Esocial
		grExMed.Col = 23
		' Column 23 shows "Sim" or "Não". Its width is nonzero only when fGetNroPackAtual returns
		' 24 or more, so on lower values the caption is written but never seen.
		grExMed.Text = "Habilitado"
		grExMed.Col = 24
		grExMed.Text = "Cod.Proc.Realizado"
	End Sub
	
	''' <summary>
	''' Opens f76ExameMedInfOcupac for the selected exam. First it turns EXCLUI, CANCELA and EDITA
	''' off, turns INCLUI on and disables all four side buttons. The Quadro and GHE handlers do the
	''' same, so after any dialog the user must click a row again to re-enable them. grExMed_Click
	''' enables this button only for exam type 1.
	''' </summary>
	Private Sub cmdParExmOcup_Click() Handles cmdParExmOcup.Click
		Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.EXCLUI, CRToolBar80.crEnumTBBotaoStatus.INATIVO)
		Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.CANCELA, CRToolBar80.crEnumTBBotaoStatus.INATIVO)
		Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.EDITA, CRToolBar80.crEnumTBBotaoStatus.INATIVO)
		Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.INCLUI, CRToolBar80.crEnumTBBotaoStatus.ATIVO)
		
		cmdQuadroI.Enabled = False
		cmdQuadroII.Enabled = False
        cmdParExmOcup.Enabled = False
        cmdVincGHE.Enabled = False
		
		' The code in column 0 of the current row decides whether a row is selected. A blank code
		' means an empty row, and then no dialog opens.
		grExMed.Col = 0
		If Trim(grExMed.Text) <> "" Then
			
			'----- Verifica privilégios
			If Not CR_f76ChecaUsrPriv(lsUsrPrivInd, 2, 0) Then
				' Leaving here keeps the side buttons disabled and the pointer unchanged, because
				' the hourglass has not been set yet.
				Exit Sub
			End If
			
			Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
			' The dialog receives the exam only through these shared globals, so they must be
			' assigned before Show.
			P_exmCodExMed = grExMed.Text
			
			grExMed.Col = 1
			P_exmDenominacao = grExMed.Text
			
			' Show with 1 is modal, so execution waits here until the dialog closes. Pending
			' events are then processed before the pointer returns to normal.
			f76ExameMedInfOcupac.Show(1, Nothing)
			VBLibrary.VB6Methods.DoEvents6()
			Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
		End If

	End Sub
	
	''' <summary>
	''' Same flow as cmdParExmOcup_Click, but it opens f76ExameMedInfQI. grExMed_Click enables this
	''' button for exam types 2 and 4 and sets a different caption for each.
	''' </summary>
	Private Sub cmdQuadroI_Click() Handles cmdQuadroI.Click
		Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.EXCLUI, CRToolBar80.crEnumTBBotaoStatus.INATIVO)
		Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.CANCELA, CRToolBar80.crEnumTBBotaoStatus.INATIVO)
		Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.EDITA, CRToolBar80.crEnumTBBotaoStatus.INATIVO)
		Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.INCLUI, CRToolBar80.crEnumTBBotaoStatus.ATIVO)
		
		cmdQuadroI.Enabled = False
		cmdQuadroII.Enabled = False
        cmdParExmOcup.Enabled = False
        cmdVincGHE.Enabled = False
		
		grExMed.Col = 0
		If Trim(grExMed.Text) <> "" Then
			
			'----- Verifica privilégios
			If Not CR_f76ChecaUsrPriv(lsUsrPrivInd, 2, 0) Then
				Exit Sub
			End If
			
			Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
			P_exmCodExMed = grExMed.Text
			
			grExMed.Col = 1
			P_exmDenominacao = grExMed.Text
			
			f76ExameMedInfQI.Show(1, Nothing)
			VBLibrary.VB6Methods.DoEvents6()
			Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
		End If
		
	End Sub
	
	''' <summary>
	''' Same flow for f76ExameMedInfQII. grExMed_Click enables this button only for exam type 3.
	''' </summary>
	Private Sub cmdQuadroII_Click() Handles cmdQuadroII.Click
		Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.EXCLUI, CRToolBar80.crEnumTBBotaoStatus.INATIVO)
		Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.CANCELA, CRToolBar80.crEnumTBBotaoStatus.INATIVO)
		Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.EDITA, CRToolBar80.crEnumTBBotaoStatus.INATIVO)
		Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.INCLUI, CRToolBar80.crEnumTBBotaoStatus.ATIVO)
		
		cmdQuadroI.Enabled = False
		cmdQuadroII.Enabled = False
        cmdParExmOcup.Enabled = False
        cmdVincGHE.Enabled = False
		
		grExMed.Col = 0
		If Trim(grExMed.Text) <> "" Then
			
			'----- Verifica privilégios
			If Not CR_f76ChecaUsrPriv(lsUsrPrivInd, 2, 0) Then
				Exit Sub
			End If
			
			Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
			P_exmCodExMed = grExMed.Text
			
			grExMed.Col = 1
			P_exmDenominacao = grExMed.Text
			
			f76ExameMedInfQII.Show(1, Nothing)
			VBLibrary.VB6Methods.DoEvents6()
			Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
		End If
		
	End Sub
	
	''' <summary>
	''' Same flow for f77GHEVinc. grExMed_Click enables this button when the type is not 1 and
	''' column 17 shows "S".
	''' </summary>
	Private Sub cmdVincGHE_Click() Handles cmdVincGHE.Click
		
		Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.EXCLUI, CRToolBar80.crEnumTBBotaoStatus.INATIVO)
		Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.CANCELA, CRToolBar80.crEnumTBBotaoStatus.INATIVO)
		Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.EDITA, CRToolBar80.crEnumTBBotaoStatus.INATIVO)
		Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.INCLUI, CRToolBar80.crEnumTBBotaoStatus.ATIVO)
		
		cmdQuadroI.Enabled = False
		cmdQuadroII.Enabled = False
        cmdParExmOcup.Enabled = False
        cmdVincGHE.Enabled = False
		
		grExMed.Col = 0
		If Trim(grExMed.Text) <> "" Then
			
			'----- Verifica privilégios
			If Not CR_f76ChecaUsrPriv(lsUsrPrivInd, 2, 0) Then
				Exit Sub
			End If
			
			Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
			P_exmCodExMed = grExMed.Text
			
			grExMed.Col = 1
			P_exmDenominacao = grExMed.Text
			
			f77GHEVinc.Show(1, Nothing)
			VBLibrary.VB6Methods.DoEvents6()
			Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
		End If

	End Sub
	
	''' <summary>
	''' Dispatches toolbar buttons by their key. A runtime error jumps to Trata_Erro, which reports
	''' it and resumes at Saida so the pointer is restored. Paths that leave through Exit Select
	''' also pass Saida, but those using Exit Sub skip it.
	''' </summary>
	Private Sub CRTBAR1_Clicado(ByVal Button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
		On Error GoTo Trata_Erro
		
		Dim sSQL As String = ""
		
		Select Case Button.Key
			
			Case "SAI"
				' Unloading ends the form. Exit Sub skips Saida, which has nothing to do on this
				' path.
				VBLibrary.VB6Methods.Unload6(Me)
				Exit Sub
				
			Case "INCLUI"
				
				'----- Verifica privilégios
				If Not CR_f76ChecaUsrPriv(lsUsrPrivInd, 2, 0) Then
					Exit Sub
				End If
				
				' The insert path sets 1 and both edit paths set 0 before showing the same
				' f76ExameMedEditaNew dialog.
				P_ModoOperacao = 1
				Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
				
                f76ExameMedEditaNew.Show(1, Nothing)
				VBLibrary.VB6Methods.DoEvents6()
				Me.Refresh()
				
				'----- Inclui no banco
				If P_CodRetorno Then
					' Copies the dialog's results from the globals into the business object. Every
					' field is assigned because the object still holds values from the last record
					' sMostraGrid read.
					With oExmMedPC
						.CodEmpresa = P_EmpExMed
                        .CodExameMedico = P_exmCodExMed
						.Denominacao = P_exmDenominacao
						.TipoExame = P_exmTipoExame
                        ' Exam type 1 never keeps a periodicity and always stores 0. The grid
                        ' shows dashes in column 3 for that type.
                        If P_exmTipoExame <> 1 Then
                            .Periodicidade = P_exmPeriodicidade
                        Else
                            .Periodicidade = 0
                        End If

                        ' Packs the admission and post-admission flags into one code equal to Adm
                        ' + 2 × PosAdm; for example, Adm 1 and PosAdm 1 give 3. sMostraGrid
                        ' reverses it, marking column 4 for codes 1 and 3 and column 5 for codes 2
                        ' and 3. If either flag is outside 0 and 1, no branch runs and the
                        ' property keeps its earlier value.
                        If P_exmComplPartExAdm = 0 And P_exmComplPartExPosAdm = 0 Then
                            .ComplPartExAdm = 0
                        ElseIf P_exmComplPartExAdm = 1 And P_exmComplPartExPosAdm = 0 Then
                            .ComplPartExAdm = 1
                        ElseIf P_exmComplPartExAdm = 1 And P_exmComplPartExPosAdm = 1 Then
                            .ComplPartExAdm = 3
                        ElseIf P_exmComplPartExAdm = 0 And P_exmComplPartExPosAdm = 1 Then
                            .ComplPartExAdm = 2
                        End If
                        .ComplPartExDem = P_exmComplPartExDem
                        .ComplPartExPer = P_exmComplPartExPer
                        .ComplPartExRet = P_exmComplPartExRet
                        .ComplPartExTrc = P_exmComplPartExTrc
                        .Sexo = P_exmSexo
                        .IdRelAnual = P_exmIdRelAnual
                        .CustoExame = P_exmCustoExame
                        .Observacao = P_exmObservacao
                        .ExmASOVincGHECargos = P_exmExmAsoVincGHECargos
                        .ExameNaoIntASO = P_exmExameNaoIntASO
                        .ExameNaoIntPPP = P_exmExameNaoIntPPP
                        '-------Fim projeto esocial
                        .ExmMedCplMenor18 = P_ExmMedCplMenor18
                        .ExmMedCpl18a45 = P_ExmMedCpl18a45
                        .ExmMedCplMaior45 = P_ExmMedCplMaior45
                        .ExmHabilitado = P_ExmHabilitado
                        .ESprocRealizado = p_ESprocRealizado
						
						
						'------ Verifica duplicidade
						If .BuscaChave() Then
							'---- Erro de Chave Primária
							oErr.CR_Msg(15, 64, "Crítica")
							' BuscaChave returning True here means the code already exists, so the
							' insert is abandoned. Exit Select still reaches Saida, which restores
							' the hourglass pointer set above.
							Exit Select
						End If
						' The insert path passes 1 to Salva and the edit paths pass 2. A Retorno
						' of 0 is taken as success, and only then is the action audited and the
						' grid reloaded.
						.Salva(1)
						If .Retorno = 0 Then
							oAudit.CR_Registra("Cad. Exm. Médicos/Inclui/Cód.: " & P_exmCodExMed)
							sMostraGrid()
						End If
						
					End With
                Else
                    ' When the dialog is not confirmed, nothing is saved. The grid is read again,
                    ' since the detailed cost screen may have changed an exam's cost.
                    sMostraGrid()
                End If
				
			' Edit started from the toolbar. grExMed_DblClick repeats the same sequence with its
			' own error handler.
			Case "EDITA"
				
				Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.EXCLUI, CRToolBar80.crEnumTBBotaoStatus.INATIVO)
				Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.CANCELA, CRToolBar80.crEnumTBBotaoStatus.INATIVO)
				Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.EDITA, CRToolBar80.crEnumTBBotaoStatus.INATIVO)
				Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.INCLUI, CRToolBar80.crEnumTBBotaoStatus.ATIVO)
				
				cmdQuadroI.Enabled = False
				cmdQuadroII.Enabled = False
                cmdParExmOcup.Enabled = False
                cmdVincGHE.Enabled = False
				
				' The toolbar reset above runs before this selection test, so even a blank row
				' leaves the form in its neutral state.
				grExMed.Col = 0
				If Trim(grExMed.Text) = "" Then
					Exit Sub
				End If
					
				'----- Verifica privilégios
				If Not CR_f76ChecaUsrPriv(lsUsrPrivInd, 2, 0) Then
					Exit Sub
				End If
				
				Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
				P_exmCodExMed = grExMed.Text
				
				grExMed.Col = 1
				P_exmDenominacao = grExMed.Text
				
				' Hidden columns 12 to 14 hold the raw type, periodicity and sex codes written by
				' sMostraGrid. The visible columns show descriptions that cannot be converted
				' back.
				grExMed.Col = 12
				P_exmTipoExame = CShort(grExMed.Text)
				
				grExMed.Col = 13
				P_exmPeriodicidade = CShort(grExMed.Text)
				
				' Columns 4 to 9 become 0/1 flags by emptiness alone: any text gives 1, an empty
				' cell gives 0.
				grExMed.Col = 4
				P_exmComplPartExAdm = IIf(grExMed.Text = "", 0, 1)
				grExMed.Col = 5
                P_exmComplPartExPosAdm = IIf(grExMed.Text = "", 0, 1)
				
				grExMed.Col = 6
				P_exmComplPartExDem = IIf(grExMed.Text = "", 0, 1)
				
				grExMed.Col = 7
				P_exmComplPartExPer = IIf(grExMed.Text = "", 0, 1)
				
				grExMed.Col = 8
				P_exmComplPartExRet = IIf(grExMed.Text = "", 0, 1)
				
				grExMed.Col = 9
				P_exmComplPartExTrc = IIf(grExMed.Text = "", 0, 1)
				
				grExMed.Col = 14
				P_exmSexo = CShort(grExMed.Text)
				
				grExMed.Col = 11
				' "S" in column 11 maps back to 1, the inverse of the "N" or "S" that sMostraGrid
				' writes from IdRelAnual.
				P_exmIdRelAnual = IIf(grExMed.Text = "S", 1, 0)
				'----- Custo de Exames
                grExMed.Col = 16
                ' Column 16 holds the cost formatted as "#,##0.00". CDbl parses it using the
                ' current culture's number separators.
                P_exmCustoExame = CDbl(grExMed.Text)
				'----- Início Projeto Esocial
				grExMed.Col = 15
				P_exmObservacao = grExMed.Text
                grExMed.Col = 17
                P_exmExmAsoVincGHECargos = IIf(grExMed.Text = "S", 1, 0)
                grExMed.Col = 18
                ' Columns 18 and 19 show "S" when the exam is integrated, so the stored "não
                ' integra" flags are inverted: "N" becomes 1, and "S" or "-" becomes 0.
                P_exmExameNaoIntASO = IIf(grExMed.Text = "N", 1, 0)
                grExMed.Col = 19
                P_exmExameNaoIntPPP = IIf(grExMed.Text = "N", 1, 0)
                '----- Fim Projeto Esocial
				
                grExMed.Col = 20
                ' Hidden columns 20 to 22 hold the three age-range codes as plain numbers, so
                ' CShort can read them back directly.
                P_ExmMedCplMenor18 = CShort(grExMed.Text)
                grExMed.Col = 21
                P_ExmMedCpl18a45 = CShort(grExMed.Text)
                grExMed.Col = 22
                P_ExmMedCplMaior45 = CShort(grExMed.Text)
                grExMed.Col = 23
                ' "Sim" maps to 0, matching sMostraGrid, which shows "Sim" when ExmHabilitado is
                ' 0.
                P_ExmHabilitado = IIf(grExMed.Text = "Sim", 0, 1)
                grExMed.Col = 24
                p_ESprocRealizado = grExMed.Text
                P_ModoOperacao = 0
                ' The edit dialog opens with every global refreshed from the current row, so it
                ' never sees values left over from another exam.
                f76ExameMedEditaNew.Show(1, Nothing)
				VBLibrary.VB6Methods.DoEvents6()
				Me.Refresh()
				
				'----- Atualiza no banco
				If P_CodRetorno Then
					
					' Same field mapping as the insert path, including the forced zero periodicity
					' for type 1 and the packed admission code.
					With oExmMedPC
						.CodEmpresa = P_EmpExMed
                        .CodExameMedico = P_exmCodExMed
						.Denominacao = P_exmDenominacao
                        .TipoExame = P_exmTipoExame
                        If P_exmTipoExame <> 1 Then
                            .Periodicidade = P_exmPeriodicidade
                        Else
                            .Periodicidade = 0
                        End If

                        If P_exmComplPartExAdm = 0 And P_exmComplPartExPosAdm = 0 Then
                            .ComplPartExAdm = 0
                        ElseIf P_exmComplPartExAdm = 1 And P_exmComplPartExPosAdm = 0 Then
                            .ComplPartExAdm = 1
                        ElseIf P_exmComplPartExAdm = 1 And P_exmComplPartExPosAdm = 1 Then
                            .ComplPartExAdm = 3
                        ElseIf P_exmComplPartExAdm = 0 And P_exmComplPartExPosAdm = 1 Then
                            .ComplPartExAdm = 2
                        End If
                        .ComplPartExDem = P_exmComplPartExDem
                        .ComplPartExPer = P_exmComplPartExPer
                        .ComplPartExRet = P_exmComplPartExRet
                        .ComplPartExTrc = P_exmComplPartExTrc
                        .Sexo = P_exmSexo
                        .CustoExame = P_exmCustoExame
                        .IdRelAnual = P_exmIdRelAnual
                        .Observacao = P_exmObservacao
                        .ExmASOVincGHECargos = P_exmExmAsoVincGHECargos
                        .ExameNaoIntASO = P_exmExameNaoIntASO
                        .ExameNaoIntPPP = P_exmExameNaoIntPPP
                        '-----Fim Projeto Esocial
                        .ExmMedCplMenor18 = P_ExmMedCplMenor18
                        .ExmMedCpl18a45 = P_ExmMedCpl18a45
                        .ExmMedCplMaior45 = P_ExmMedCplMaior45
                        .ExmHabilitado = P_ExmHabilitado
                        .ESprocRealizado = p_ESprocRealizado
						
						'----- Verifica duplicidade
						If Not .BuscaChave() Then
							'---- Erro de Chave Primária
                            CR77Lib.oErr.CR_Msg(45, 64, "Crítica")
							' An update needs the key to exist already. If BuscaChave finds
							' nothing, message 45 is shown and Exit Select skips the save.
							Exit Select
						End If
						.Salva(2)
						If .Retorno = 0 Then
							oAudit.CR_Registra("Cad. Exm. Médicos/Edita/Cód.: " & P_exmCodExMed)
							sMostraGrid()
						End If
					End With
				Else
					' Read again after a cancel too: the detailed cost screen may have changed the cost.
					sMostraGrid()
				End If
				
			Case "EXCLUI"
				
				' Deletion checks privilege level 3, not the 2 used for insert and edit.
				If Not CR_f76ChecaUsrPriv(lsUsrPrivInd, 3, 0) Then
					Exit Sub
				End If
				
				Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
				Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.EXCLUI, CRToolBar80.crEnumTBBotaoStatus.INATIVO)
				Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.EDITA, CRToolBar80.crEnumTBBotaoStatus.INATIVO)
				Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.CANCELA, CRToolBar80.crEnumTBBotaoStatus.INATIVO)
				Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.INCLUI, CRToolBar80.crEnumTBBotaoStatus.ATIVO)
				
				cmdQuadroI.Enabled = False
				cmdQuadroII.Enabled = False
                cmdParExmOcup.Enabled = False
                cmdVincGHE.Enabled = False
				
				grExMed.Col = 0
                ' The code is taken from the current row with no blank check. The toolbar enables
                ' EXCLUI only after grExMed_Click has found a nonblank code.
                P_exmCodExMed = grExMed.Text
				
				'----- ALTERACAO
                sSQL = "SELECT expCodPessoa FROM EXAME_MEDICO_PESSOA WHERE"
				' Single quotes in the code are doubled before it is embedded in the literal. For
				' example, a code O'B becomes 'O''B' in the WHERE clause.
				sSQL = sSQL & " expCodExameMedico='" & Replace(P_exmCodExMed, "'", "''") & "'"
				
				' The query lists people linked to this exam. When CR_fNaoPodeExcluir returns
				' True, the deletion is refused.
				If oModObj.CR_fNaoPodeExcluir(sSQL, "Exames por Colaborador") Then
					Exit Sub
				End If
				
				'----- Confirma exclusão
				If oErr.CR_Msg(12, 292, "Exclusão") <> MsgBoxResult.Yes Then
					Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
					Exit Sub
				End If
				
				' Exclui receives only the company and the exam code, set just below.
				With oExmMedPC
					.CodEmpresa = P_EmpExMed
					.CodExameMedico = P_exmCodExMed
					.Exclui()
					If .Retorno = 0 Then
						'----- Exclui também o Custo Exame
						If f77ExisteColunaTabela("SAU_EXAME_MEDICO_CUSTO", "P_EmpExMed") Then
							' A separate cost object gets the shared database class and connection
							' from HSIS, plus the same company and exam code.
							With New o77CadCustoExame
								.BDClasse = HSIS.BDClasse
								.BDConexao = HSIS.BDConexao
                                .P_EmpExMed = P_EmpExMed
                                .CodExameMedico = P_exmCodExMed
								.Exclui(0)
							End With
						End If
						' The audit entry is written only when the main deletion succeeded,
						' whether or not cost rows were removed.
						oAudit.CR_Registra("Cad. Exm. Médicos/Exclui/Cód.: " & P_exmCodExMed)
						
						'----- Atualização grid
						sMostraGrid()
					End If
				End With
				Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
				
			' Returns the toolbar to its neutral state and disables the side buttons.
			' grExMed_Click also triggers this button when a blank row is clicked.
			Case "CANCELA"
				
				Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.EXCLUI, CRToolBar80.crEnumTBBotaoStatus.INATIVO)
				Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.CANCELA, CRToolBar80.crEnumTBBotaoStatus.INATIVO)
				Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.EDITA, CRToolBar80.crEnumTBBotaoStatus.INATIVO)
				Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.INCLUI, CRToolBar80.crEnumTBBotaoStatus.ATIVO)
				
				cmdQuadroI.Enabled = False
				cmdQuadroII.Enabled = False
                cmdParExmOcup.Enabled = False
                cmdVincGHE.Enabled = False
				
			Case "IMPRIME"
				
				'----- Verifica privilégios
				If Not CR_f76ChecaUsrPriv(lsUsrPrivInd, 4, 0) Then
					Exit Sub
				End If
				
				Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
				
				grExMed.Col = 0
				P_exmCodExMed = grExMed.Text
				
				' Show with 0 is modeless, so the handler continues at once and restores the
				' pointer while the print form stays open. The print form receives the code only
				' through P_exmCodExMed.
				f76ExameMedImprime.Show(0, Nothing)
				
				VBLibrary.VB6Methods.DoEvents6()
				Me.Refresh()
				Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
				
		End Select
' Common exit reached after the Select ends normally, through Exit Select, or from the error
' handler.
Saida:
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
		
		Exit Sub
		
		
Trata_Erro: 
		
		' Reports the error, then Resume Saida clears it and continues at the pointer reset.
		Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
		Resume Saida
		
	End Sub
	
	''' <summary>
	''' The order of steps matters. Privileges and the business object must exist before sMostraGrid
	''' runs at the end, because it reads through oExmMedPC.
	''' </summary>
	Private Sub Form_Load() Handles MyBase.Load
        setaHelpContextID(Me)
		Me.Icon = FMDI.Icon
		
        '----- Obtem privilégios de usuário
        lsUsrPrivInd = O_SAU.O_Priv.CadExMed
		
		Me.Left = 100
		Me.Top = 100
		
		CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
		' The toolbar layout string is passed through unchanged.
		CRTBAR1.CR_SetBarra("1222202")
		
		' Gets its connection and database class from HSIS. Every later MontaSet, LeProximo,
		' Salva, Exclui and BuscaChave call goes through this one instance.
		oExmMedPC = New oExmMedicoPCNew
		oExmMedPC.BD = HSIS.BDConexao
		oExmMedPC.TipoBanco = HSIS.BDClasse
		
		' 25 columns, indexes 0 to 24, which covers the highest index any handler reads.
		grExMed.Cols = 25
		' The starting row count fits the grid height at 230 units per row; for example, a height
		' of 4600 gives 20 rows. sMostraGrid adds rows when the records need more.
		grExMed.Rows = CInt(Me.grExMed.Height / 230)
        grExMed.FixedAlignment(0) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
        grExMed.FixedAlignment(1) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
        grExMed.FixedAlignment(2) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
        grExMed.FixedAlignment(3) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
        grExMed.FixedAlignment(4) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
        grExMed.FixedAlignment(5) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
        grExMed.FixedAlignment(6) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
        grExMed.FixedAlignment(7) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
        grExMed.FixedAlignment(8) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
        grExMed.FixedAlignment(9) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
        grExMed.FixedAlignment(10) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
        grExMed.FixedAlignment(11) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
        grExMed.FixedAlignment(15) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
        grExMed.FixedAlignment(16) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
        grExMed.FixedAlignment(17) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
        grExMed.FixedAlignment(18) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
        grExMed.FixedAlignment(19) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
        grExMed.FixedAlignment(20) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
        grExMed.FixedAlignment(21) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
        grExMed.FixedAlignment(22) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
        grExMed.FixedAlignment(23) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
        grExMed.FixedAlignment(24) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter

        grExMed.ColWidth(0) = 1250
        grExMed.ColWidth(1) = 3500
        grExMed.ColWidth(2) = 1500
        grExMed.ColWidth(3) = 2000
        grExMed.ColWidth(4) = 850
        grExMed.ColWidth(5) = 850
        grExMed.ColWidth(6) = 850
        grExMed.ColWidth(7) = 850
        grExMed.ColWidth(8) = 1200
        grExMed.ColWidth(9) = 1000
        grExMed.ColWidth(10) = 1100
        grExMed.ColWidth(11) = 1300
        ' Zero widths hide columns 12 to 15 and 20 to 22. They exist only to carry raw values for
        ' the edit paths and grExMed_Click.
        grExMed.ColWidth(12) = 0
        grExMed.ColWidth(13) = 0
        grExMed.ColWidth(14) = 0
        grExMed.ColWidth(15) = 0
        grExMed.ColWidth(16) = 1800
        '----- Inicio Projeto Esocial
        grExMed.ColWidth(17) = 1500
        grExMed.ColWidth(18) = 1500
        grExMed.ColWidth(19) = 1500
        '----- Fim Projeto Esocial
        grExMed.ColWidth(20) = 0
        grExMed.ColWidth(21) = 0
        grExMed.ColWidth(22) = 0
        ' Column 23 gets a visible width only when the pack number is 24 or more. Otherwise it
        ' stays hidden but is still filled and read.
        If oModObj.fGetNroPackAtual() >= 24 Then
            grExMed.ColWidth(23) = 1000
        Else
            grExMed.ColWidth(23) = 0
        End If

        grExMed.ColWidth(24) = 1700
		
		sMostraGrid()
		
	End Sub
	
	''' <summary>
	''' Sets the hourglass and immediately restores it. Nothing is released, and Cancel is left
	''' unchanged, so unloading proceeds.
	''' </summary>
	Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
		
		On Error Resume Next
		
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
		
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
		
	End Sub
	
    ''' <summary>
    ''' Handles selecting a row. A blank code triggers CANCELA as if it were clicked. Otherwise it
    ''' enables delete, cancel and edit, disables insert, and loads the eSocial flags, age-range
    ''' codes and habilitado flag into the globals. The hidden exam type then decides which side
    ''' buttons to enable.
    ''' </summary>
    Private Sub grExMed_Click() Handles grExMed.Click
		grExMed.Col = 0
		If Trim(grExMed.Text) = "" Then
			CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.CANCELA)
			Exit Sub
		End If

		Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.EXCLUI, CRToolBar80.crEnumTBBotaoStatus.ATIVO)
		Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.CANCELA, CRToolBar80.crEnumTBBotaoStatus.ATIVO)
		Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.EDITA, CRToolBar80.crEnumTBBotaoStatus.ATIVO)
		Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.INCLUI, CRToolBar80.crEnumTBBotaoStatus.INATIVO)
		
		'----- Proj Esocial
		grExMed.Col = 17
		' Uses the same mappings as the edit paths: "S" gives 1 for the GHE flag, and "N" gives 1
		' for both integration flags.
		P_exmExmAsoVincGHECargos = IIf(grExMed.Text = "S", 1, 0)
        grExMed.Col = 18
        P_exmExameNaoIntASO = IIf(grExMed.Text = "N", 1, 0)
        grExMed.Col = 19
		P_exmExameNaoIntPPP = IIf(grExMed.Text = "N", 1, 0)

        grExMed.Col = 20
        P_ExmMedCplMenor18 = CShort(grExMed.Text)
        grExMed.Col = 21
        P_ExmMedCpl18a45 = CShort(grExMed.Text)
        grExMed.Col = 22
        P_ExmMedCplMaior45 = CShort(grExMed.Text)
        grExMed.Col = 23
        P_ExmHabilitado = IIf(grExMed.Text = "Sim", 0, 1)
		
		' Column 12 stays current for the type tests below. Each comparison converts the cell text
		' to a number, so "1" equals 1.
		grExMed.Col = 12
		
		' All four buttons start disabled before the exam type decides which to enable. For
		' example, type 4 with "S" in column 17 enables cmdVincGHE and cmdQuadroI, labelled "Inf.
		' Complementares".
		cmdParExmOcup.Enabled = False
		cmdQuadroI.Enabled = False
		cmdQuadroII.Enabled = False
        cmdVincGHE.Enabled = False
		
		' GHE linkage is never offered for type 1, because the ElseIf is reached only when the
		' type is not 1.
		If grExMed.Text = 1 Then
			cmdParExmOcup.Enabled = True
		ElseIf P_exmExmAsoVincGHECargos = 1 Then
			cmdVincGHE.Enabled = True
		Else
			cmdVincGHE.Enabled = False
		End If
		
		If grExMed.Text = 2 Then
			cmdQuadroI.Enabled = True
			' Types 2 and 4 share cmdQuadroI. Its caption is set on each click so it matches the
			' current row.
			cmdQuadroI.Caption = "Inf. Compl. Quadro I"
		End If
		
		If grExMed.Text = 3 Then
			cmdQuadroII.Enabled = True
		End If
		
		If grExMed.Text = 4 Then
			cmdQuadroI.Enabled = True
			cmdQuadroI.Caption = "Inf. Complementares"
		End If
		
		' Stored after the tests, while Col still points at column 12.
		P_exmTipoExame = CShort(grExMed.Text)
		
		'----- Seleciona toda linha
		grExMed.Col = 0
        ' Selects from column 0 to the last column to highlight the whole row. Col ends at 0, and
        ' the side button handlers read the code from there.
        grExMed.ColSel = grExMed.Cols - 1
		
	End Sub
	
	''' <summary>
	''' Double-click edit that runs the same steps as EDITA. Error handling starts only after the
	''' privilege check. Its handler reports the error and restores the pointer without resuming.
	''' </summary>
	Private Sub grExMed_DblClick() Handles grExMed.DblClick
		
		Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.EXCLUI, CRToolBar80.crEnumTBBotaoStatus.INATIVO)
		Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.CANCELA, CRToolBar80.crEnumTBBotaoStatus.INATIVO)
		Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.EDITA, CRToolBar80.crEnumTBBotaoStatus.INATIVO)
		Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.INCLUI, CRToolBar80.crEnumTBBotaoStatus.ATIVO)
		
		cmdQuadroI.Enabled = False
		cmdQuadroII.Enabled = False
        cmdParExmOcup.Enabled = False
        cmdVincGHE.Enabled = False
		
		grExMed.Col = 0
		If Trim(grExMed.Text) <> "" Then
			
			'----- Verifica privilégios
			If Not CR_f76ChecaUsrPriv(lsUsrPrivInd, 2, 0) Then
				Exit Sub
			End If
			
			' From here on, a failed conversion jumps to Trata_Erro; for example, CShort on an
			' empty hidden cell.
			On Error GoTo Trata_Erro
			
			Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
			
			P_exmCodExMed = grExMed.Text
			
			grExMed.Col = 1
			P_exmDenominacao = grExMed.Text
			
			grExMed.Col = 12
			P_exmTipoExame = CShort(grExMed.Text)
			
			grExMed.Col = 13
			P_exmPeriodicidade = CShort(grExMed.Text)
			
			grExMed.Col = 4
			P_exmComplPartExAdm = IIf(grExMed.Text = "", 0, 1)
			grExMed.Col = 5
            P_exmComplPartExPosAdm = IIf(grExMed.Text = "", 0, 1)
			
			grExMed.Col = 6
			P_exmComplPartExDem = IIf(grExMed.Text = "", 0, 1)
			
			grExMed.Col = 7
			P_exmComplPartExPer = IIf(grExMed.Text = "", 0, 1)
			
			grExMed.Col = 8
			P_exmComplPartExRet = IIf(grExMed.Text = "", 0, 1)
			
			grExMed.Col = 9
			P_exmComplPartExTrc = IIf(grExMed.Text = "", 0, 1)
			
			grExMed.Col = 14
			P_exmSexo = CShort(grExMed.Text)
			
			grExMed.Col = 11
			P_exmIdRelAnual = IIf(grExMed.Text = "S", 1, 0)
			grExMed.Col = 16
			P_exmCustoExame = CDbl(grExMed.Text)
			'----- Início Projeto Esocial
			grExMed.Col = 15
			P_exmObservacao = grExMed.Text
            grExMed.Col = 17
            P_exmExmAsoVincGHECargos = IIf(grExMed.Text = "S", 1, 0)
            grExMed.Col = 18
            P_exmExameNaoIntASO = IIf(grExMed.Text = "N", 1, 0)
            grExMed.Col = 19
            P_exmExameNaoIntPPP = IIf(grExMed.Text = "N", 1, 0)
            '----- Fim Projeto Esocial

            grExMed.Col = 20
            P_ExmMedCplMenor18 = CShort(grExMed.Text)
            grExMed.Col = 21
            P_ExmMedCpl18a45 = CShort(grExMed.Text)
            grExMed.Col = 22
            P_ExmMedCplMaior45 = CShort(grExMed.Text)
            grExMed.Col = 23
            P_ExmHabilitado = IIf(grExMed.Text = "Sim", 0, 1)
            grExMed.Col = 24
            p_ESprocRealizado = grExMed.Text

            P_ModoOperacao = 0
			
            f76ExameMedEditaNew.Show(1, Nothing)
			VBLibrary.VB6Methods.DoEvents6()
			Me.Refresh()
			
			'----- Atualiza no banco
			If P_CodRetorno Then
				
				' Same field mapping as the insert and EDITA paths, including the forced zero
				' periodicity for type 1 and the packed admission code.
				With oExmMedPC
					.CodEmpresa = P_EmpExMed
                    .CodExameMedico = P_exmCodExMed
					.Denominacao = P_exmDenominacao
                    .TipoExame = P_exmTipoExame
                    If P_exmTipoExame <> 1 Then
                        .Periodicidade = P_exmPeriodicidade
                    Else
                        .Periodicidade = 0
                    End If

                    If P_exmComplPartExAdm = 0 And P_exmComplPartExPosAdm = 0 Then
                        .ComplPartExAdm = 0
                    ElseIf P_exmComplPartExAdm = 1 And P_exmComplPartExPosAdm = 0 Then
                        .ComplPartExAdm = 1
                    ElseIf P_exmComplPartExAdm = 1 And P_exmComplPartExPosAdm = 1 Then
                        .ComplPartExAdm = 3
                    ElseIf P_exmComplPartExAdm = 0 And P_exmComplPartExPosAdm = 1 Then
                        .ComplPartExAdm = 2
                    End If
                    .ComplPartExDem = P_exmComplPartExDem
                    .ComplPartExPer = P_exmComplPartExPer
                    .ComplPartExRet = P_exmComplPartExRet
                    .ComplPartExTrc = P_exmComplPartExTrc
                    .Sexo = P_exmSexo
                    .CustoExame = P_exmCustoExame
                    .IdRelAnual = P_exmIdRelAnual
                    .Observacao = P_exmObservacao
                    .ExmASOVincGHECargos = P_exmExmAsoVincGHECargos
                    .ExameNaoIntASO = P_exmExameNaoIntASO
                    .ExameNaoIntPPP = P_exmExameNaoIntPPP
                    '-----Fim Projeto Esocial
                    .ExmMedCplMenor18 = P_ExmMedCplMenor18
                    .ExmMedCpl18a45 = P_ExmMedCpl18a45
                    .ExmMedCplMaior45 = P_ExmMedCplMaior45
                    .ExmHabilitado = P_ExmHabilitado
                    .ESprocRealizado = p_ESprocRealizado
					
					'----- Verifica duplicidade
					If Not .BuscaChave() Then
						'---- Erro de Chave Primária
						CR77Lib.oErr.CR_Msg(45, 64, "Crítica")
					Else
						' Reached only when BuscaChave found the code. Otherwise message 45 is
						' shown and nothing is written.
						.Salva(2)
						If .Retorno = 0 Then
							oAudit.CR_Registra("Cad. Exm. Médicos/Edita/Cód.: " & P_exmCodExMed)
							sMostraGrid()
						End If
					End If
				End With
				
			Else
				sMostraGrid()
			End If
			Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
		End If
		
		Exit Sub
Trata_Erro: 
		
		' Reports the error through CR_TrataErros. Without a Resume, the sub ends after restoring
		' the pointer.
		Call oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Atualização")
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
		
	End Sub
	
    ''' <summary>
    ''' Reloads every exam of P_EmpExMed. It clears the grid, rewrites the headers, opens the full
    ''' set and writes one row per record starting at row 2. Visible columns get display text, and
    ''' hidden columns get the raw values the edit paths read back.
    ''' </summary>
    Private Sub sMostraGrid()

        On Error GoTo Trata_Erro

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        grExMed.Clear()
        sMontaCabec()
        oExmMedPC.CodEmpresa = P_EmpExMed
        oExmMedPC.TotalSet = True
        oExmMedPC.MontaSet()
        ' A nonzero Retorno is treated as an empty or failed read. The grid keeps only its headers
        ' and the advanced filter button is disabled.
        If oExmMedPC.Retorno Then
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.FILTRO_AVANCADO, CRToolBar80.crEnumTBBotaoStatus.INATIVO)
            Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
            Exit Sub
        End If
        CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.FILTRO_AVANCADO, CRToolBar80.crEnumTBBotaoStatus.ATIVO)

        '---- Exibe dados Tabela
        Dim sinAux As Short

        ' Data starts at row 2, just below the two fixed header rows.
        sinAux = 2
        ' The loop writes the current record before calling LeProximo, so MontaSet must already be
        ' positioned on the first record. It stops when LeProximo returns a nonzero Retorno.
        Do
            grExMed.Row = sinAux
            grExMed.Col = 0
            grExMed.CellAlignment = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
            grExMed.Text = oExmMedPC.CodExameMedico
            grExMed.Col = 1
            grExMed.CellAlignment = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
            grExMed.Text = oExmMedPC.Denominacao

            grExMed.Col = 2
            grExMed.CellAlignment = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
            grExMed.Text = O_SAU.T_fTipoExame(oExmMedPC.TipoExame)
            grExMed.Col = 3
            grExMed.CellAlignment = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
            ' For type 1, the periodicity and complementary columns show dashes instead of values.
            If oExmMedPC.TipoExame = 1 Then
                grExMed.Text = "------------------"
            Else
                grExMed.Text = O_SAU.T_fDescrPeriod(oExmMedPC.Periodicidade)
            End If


            ' Columns 4 and 5 decode the packed admission code. For example, code 2 matches no
            ' branch for column 4, so that cleared cell stays empty while column 5 gets "X".
            grExMed.Col = 4
            grExMed.CellAlignment = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
            If oExmMedPC.TipoExame = 1 Then
                grExMed.Text = "----------"
            ElseIf oExmMedPC.ComplPartExAdm = 0 Then
                grExMed.Text = ""
            ElseIf oExmMedPC.ComplPartExAdm = 1 Or oExmMedPC.ComplPartExAdm = 3 Then
                grExMed.Text = "X"
            End If

            grExMed.Col = 5
            grExMed.CellAlignment = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
            If oExmMedPC.TipoExame = 1 Then
                grExMed.Text = "----------"
            ElseIf oExmMedPC.ComplPartExAdm = 0 Then
                grExMed.Text = ""
            ElseIf oExmMedPC.ComplPartExAdm = 2 Or oExmMedPC.ComplPartExAdm = 3 Then
                grExMed.Text = "X"
            End If

            grExMed.Col = 6
            grExMed.CellAlignment = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
            If oExmMedPC.TipoExame = 1 Then
                grExMed.Text = "----------"
            Else
                grExMed.Text = IIf(oExmMedPC.ComplPartExDem = 0, "", "X")
            End If

            grExMed.Col = 7
            grExMed.CellAlignment = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
            If oExmMedPC.TipoExame = 1 Then
                grExMed.Text = "----------"
            Else
                grExMed.Text = IIf(oExmMedPC.ComplPartExPer = 0, "", "X")
            End If

            grExMed.Col = 8
            grExMed.CellAlignment = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
            If oExmMedPC.TipoExame = 1 Then
                grExMed.Text = "----------"
            Else
                grExMed.Text = IIf(oExmMedPC.ComplPartExRet = 0, "", "X")
            End If

            grExMed.Col = 9
            grExMed.CellAlignment = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
            If oExmMedPC.TipoExame = 1 Then
                grExMed.Text = "----------"
            Else
                grExMed.Text = IIf(oExmMedPC.ComplPartExTrc = 0, "", "X")
            End If

            grExMed.Col = 10
            grExMed.CellAlignment = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
            ' Sex codes 1, 2 and 3 show M, F and M/F, and any other value shows blank. Column 14
            ' keeps the raw code for editing.
            If oExmMedPC.Sexo = 1 Then
                grExMed.Text = "M"
            ElseIf oExmMedPC.Sexo = 2 Then
                grExMed.Text = "F"
            ElseIf oExmMedPC.Sexo = 3 Then
                grExMed.Text = "M/F"
            Else
                grExMed.Text = ""
            End If

            grExMed.Col = 11
            grExMed.CellAlignment = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
            grExMed.Text = IIf(oExmMedPC.IdRelAnual = 0, "N", "S")

            grExMed.Col = 16
            grExMed.CellAlignment = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignRightBottom
            ' The cost is shown right-aligned with two decimals and digit grouping. The edit paths
            ' parse this same text back with CDbl.
            grExMed.Text = VBLibrary.VB6Methods.Format6(oExmMedPC.CustoExame, "#,##0.00", 0, 0)

            ' Raw codes go into the hidden columns without alignment, since they are never seen.
            grExMed.Col = 12
            grExMed.Text = oExmMedPC.TipoExame

            grExMed.Col = 13
            grExMed.Text = oExmMedPC.Periodicidade

            grExMed.Col = 14
            grExMed.Text = oExmMedPC.Sexo

            grExMed.Col = 15
            grExMed.Text = oExmMedPC.Observacao

            '----- Inicio Proj. Esocial
            grExMed.Col = 17
            grExMed.CellAlignment = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
            ' The eSocial columns show "-" for type 1. Otherwise, ASO-GHE shows "S" when set, and
            ' each integration column shows "N" when its "não integra" flag is 1.
            If oExmMedPC.TipoExame = 1 Then
                grExMed.Text = "-"
            Else
                grExMed.Text = IIf(oExmMedPC.ExmASOVincGHECargos = 0, "N", "S")
            End If

            grExMed.Col = 18
            grExMed.CellAlignment = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
            If oExmMedPC.TipoExame = 1 Then
                grExMed.Text = "-"
            Else
                grExMed.Text = IIf(oExmMedPC.ExameNaoIntASO = 1, "N", "S")
            End If

            grExMed.Col = 19
            grExMed.CellAlignment = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
            If oExmMedPC.TipoExame = 1 Then
                grExMed.Text = "-"
            Else
                grExMed.Text = IIf(oExmMedPC.ExameNaoIntPPP = 1, "N", "S")
            End If
            '----- Fim Proj. Esocial
            grExMed.Col = 20
            ' Hidden age-range codes, read back with CShort by grExMed_Click and both edit paths.
            grExMed.Text = oExmMedPC.ExmMedCplMenor18

            grExMed.Col = 21
            grExMed.Text = oExmMedPC.ExmMedCpl18a45

            grExMed.Col = 22
            grExMed.Text = oExmMedPC.ExmMedCplMaior45


            grExMed.Col = 23
            grExMed.CellAlignment = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
            ' ExmHabilitado 0 shows "Sim" and any other value shows "Não".
            grExMed.Text = IIf(oExmMedPC.ExmHabilitado = 0, "Sim", "Não")

            grExMed.Col = 24
            grExMed.CellAlignment = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
            grExMed.Text = oExmMedPC.ESprocRealizado
            
            ' After each row, the counter advances and the grid grows by one row when it passes
            ' the last index. For example, with 20 rows, writing row 19 makes sinAux 20, so Rows
            ' becomes 21.
            sinAux = sinAux + 1
            If sinAux > grExMed.Rows - 1 Then
                grExMed.Rows = sinAux + 1
            End If

            oExmMedPC.LeProximo()
            If oExmMedPC.Retorno Then
                Exit Do
            End If
        Loop

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

        Exit Sub

Trata_Erro:

        ' If CR_TrataErros returns 5, execution resumes at the statement after the failing one and
        ' the refresh continues. Any other result ends the refresh after the pointer is restored.
        Select Case CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Exibição da Tela")
            Case 5
                Resume Next
        End Select
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

    End Sub
End Class
