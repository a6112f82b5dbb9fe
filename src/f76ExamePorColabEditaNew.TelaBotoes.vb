' Code for an occupational medical exam edit screen that fills, clears and tracks the edit state
' of one person's exam record. sMostraTela is the central routine: case 1 clears the form for a
' new entry, case 2 clears it for an empty list, and cases 3 and 4 load the record through
' oExMdPes. While it runs, lfLoading stays True so the Click handlers ignore changes made by code.
' Outside loading, those handlers move lfModoEdicao to 2 unless it is 1. cmdIncProx checks that
' flag before calling sMostraTela(1).
Option Strict Off
Option Explicit On

Partial Friend Class f76ExamePorColabEditaNew
	Inherits VBLibrary.VB6Form

	''' <summary>
	''' pOper chooses the mode. Case 1 returns early and case 2 jumps to saida. Cases 3 and 4, and
	''' any other value, fall through to the record load below. Any other value leaves the toolbar
	''' and lfModoEdicao as they were.
	''' </summary>
	Private Sub sMostraTela(ByVal pOper As Short)
		
		Dim her As Short
		Dim sTmp As String = ""
		
		' Every error goes to hell, which can resume at the next statement. A failed lookup can
		' therefore leave a field partly filled while the rest of the form still loads.
		On Error GoTo hell
		
		MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
		Select Case pOper
			Case 1
				' Tela limpa

				Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBSalvar, CRToolBar80.crEnumTBBotaoStatus.crTBDesabilitado)
				Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBExcluir, CRToolBar80.crEnumTBBotaoStatus.crTBDesabilitado)
				' A value of 1 marks a new record. The change handlers never overwrite it with 2,
				' and cmdIncProx treats any nonzero value as unsaved work.
				lfModoEdicao = 1
				' Raised before the controls are reset, so that setting ListIndex or Value does
				' not make the Click handlers mark the record as edited.
				lfLoading = True
				Me.txCodExameMedico.Text = ""
				Me.lblDenom.Caption = ""
				Me.txeData.Text = ""
				Me.txeDataVecto.Text = ""
				Me.cbTpExmOcup.ListIndex = 0
				Me.frInterpr.Visible = False
				Me.txParecer.Text = ""
				Me.lblParecer.Caption = ""
				Me.opRef.Item(0).Value = True
				' For this CustomID the third reference option is selected in place of the first.
				If HSIS.CustomID = "CST0080" Then
					Me.opRef.Item(0).Value = False
					Me.opRef.Item(1).Value = False
					Me.opRef.Item(2).Value = True
				End If
				Me.txMaterialBiologico.Text = ""
				Me.txAnalise.Text = ""
				Me.txCustoExame.Text = ""
				Me.txCodEmpresa.Text = HSIS.CodEmpresa
				' Company, branch, location, matriculation and registration come from the person,
				' not from an exam. A branch or registration lookup that returns "-1" is shown as
				' 0.
				Me.txNroFilial.Text = oModObj.CR_fGetFilialPessoa(O_SAU.P_expCodPessoa)
				If Trim(Me.txNroFilial.Text) = "-1" Then
					Me.txNroFilial.Text = 0
				End If
				Me.txCodLotacao.Text = oModObj.CR_fGetCodLotPessoa(O_SAU.P_expCodPessoa)
				Me.lblNomeLotacao.Caption = oModObj.CR_fGetNomeLotacao(P_EmpLotac, Me.txCodLotacao.Text)
				Me.txNroMatric.Text = oModObj.CR_fGetMatrExterna(O_SAU.P_expCodPessoa)
				Me.txNroRegistro.Text = oModObj.CR_fGetNroRegistro(O_SAU.P_expCodPessoa)
				If Trim(Me.txNroRegistro.Text) = "-1" Then
					Me.txNroRegistro.Text = 0
				End If
				Me.txObservacao.Text = ""
				Me.chkIdRelRisco.Value = System.Windows.Forms.CheckState.Unchecked
				Me.cbTpRetorno.ListIndex = 0
				Me.txProcMedicos.Text = ""
				Me.txObservacaoASO.Text = ""
				Me.chkOrientacao.Value = System.Windows.Forms.CheckState.Unchecked
				Me.chkAberturaCAT.Value = System.Windows.Forms.CheckState.Unchecked
				Me.chkEncamTratamento.Value = System.Windows.Forms.CheckState.Unchecked
				Me.chkEncamPrevSocial.Value = System.Windows.Forms.CheckState.Unchecked
				Me.opReTesteCompl.Item(0).Value = False
				Me.opReTesteCompl.Item(1).Value = False
				Me.txedtIniMonitoracao.Text = ""
				Me.txedtFimMonitoracao.Text = ""
				Me.txProcRealizado.Text = ""
				Me.lblProcDiag.Caption = ""
				Me.txUnidade.Text = ""
				Me.lblUnidade.Caption = ""
				
				' The exam picker and the date are key fields. They are editable only on a new
				' record and are locked again after a load.
				Me.cmdPLst(0).Enabled = True
				Me.txeData.Enabled = True
				Me.cmdPLst(0).SetFocus()
				lfLoading = False
				MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
				Exit Sub
				
			Case 2
				' Marks the list as empty, which mutes every change handler until case 3 clears
				' the flag. Case 4 leaves the flag as it is.
				lfTbVz = True
				
				lfLoading = True
				Me.txCodExameMedico.Text = ""
				Me.lblDenom.Caption = ""
				Me.txeData.Text = ""
				Me.txeDataVecto.Text = ""
				Me.cbTpExmOcup.ListIndex = 0
				Me.frInterpr.Visible = False
				Me.txParecer.Text = ""
				Me.lblParecer.Caption = ""
				' The empty screen selects the second reference option, whereas the new-record
				' screen selects the first.
				Me.opRef.Item(1).Value = True
				Me.txMaterialBiologico.Text = ""
				Me.txAnalise.Text = ""
				Me.txCustoExame.Text = ""
				Me.txCodEmpresa.Text = ""
				Me.txNroFilial.Text = ""
				Me.txCodLotacao.Text = ""
				Me.lblNomeLotacao.Caption = ""
				Me.txNroMatric.Text = ""
				Me.txNroRegistro.Text = ""
				Me.txObservacao.Text = ""
				Me.chkIdRelRisco.Value = System.Windows.Forms.CheckState.Unchecked
				Me.cbTpRetorno.ListIndex = 0
				Me.txProcMedicos.Text = ""
				Me.txObservacaoASO.Text = ""
				Me.chkOrientacao.Value = System.Windows.Forms.CheckState.Unchecked
				Me.chkAberturaCAT.Value = System.Windows.Forms.CheckState.Unchecked
				Me.chkEncamTratamento.Value = System.Windows.Forms.CheckState.Unchecked
				Me.chkEncamPrevSocial.Value = System.Windows.Forms.CheckState.Unchecked
				Me.opReTesteCompl.Item(0).Value = False
				Me.opReTesteCompl.Item(1).Value = False
				Me.txedtIniMonitoracao.Text = ""
				Me.txedtFimMonitoracao.Text = ""
				Me.txProcRealizado.Text = ""
				Me.lblProcDiag.Caption = ""
				Me.txUnidade.Text = ""
				Me.lblUnidade.Caption = ""
				
				Me.cmdPLst(0).Enabled = False
				Me.txeData.Enabled = False
				
				Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBSalvar, CRToolBar80.crEnumTBBotaoStatus.crTBDesabilitado)
				Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBExcluir, CRToolBar80.crEnumTBBotaoStatus.crTBDesabilitado)
				lfModoEdicao = 0
				GoTo saida
				
			' Case 4 runs before case 3 and differs only in not resetting lfTbVz. Both enable
			' Salvar and Excluir and then load the record.
			Case 4
				Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBSalvar, CRToolBar80.crEnumTBBotaoStatus.crTBHabilitado)
				Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBExcluir, CRToolBar80.crEnumTBBotaoStatus.crTBHabilitado)
				lfModoEdicao = 0
				
			Case 3
				lfTbVz = False
				Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBSalvar, CRToolBar80.crEnumTBBotaoStatus.crTBHabilitado)
				Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBExcluir, CRToolBar80.crEnumTBBotaoStatus.crTBHabilitado)
				lfModoEdicao = 0
				
		End Select
		' Controls are filled from oExMdPes using the person, exam code and date held in O_SAU.
		lfLoading = True
		With oExMdPes
			.CodPessoa = O_SAU.P_expCodPessoa
			.CodExameMedico = O_SAU.P_expCodStr1
			.DataExame = O_SAU.P_expData
			.TotalSet = False
			.MontaSet(P_EmpExMed, "", 0, 0)
			' When .Retorno is True no control is filled. In cases 3 and 4 the form keeps whatever
			' it showed before, but the toolbar change made above stays.
			If .Retorno Then
				GoTo saida
			End If
			
			Me.txCodExameMedico.Text = .CodExameMedico
			Me.lblDenom.Caption = .Denominacao
			Me.txeData.Text = .DataExame
			Me.txeDataVecto.Text = .DataVecto
			iTipoExameOcup = .TipoExame
			' The stored type starts at 1 and the list index at 0, so type 1 selects the first
			' entry. A stored 0 gives -1, which means no selection.
			Me.cbTpExmOcup.ListIndex = .TipoExameOcup - 1
			' Exam types 1, 3, 4 and 5 hide the interpretation frame, and all other types show it.
			' For this CustomID, tabs 1 to 3 are visible only for type 1.
			If iTipoExameOcup = 1 Then
				Me.frInterpr.Visible = False
				If HSIS.CustomID = "CST0080" Then
					SSTab1.TabVisible(1) = True
					SSTab1.TabVisible(2) = True
					SSTab1.TabVisible(3) = True
				End If
			Else
				If iTipoExameOcup = 3 Then
					Me.frInterpr.Visible = False
				ElseIf iTipoExameOcup = 4 Then
					Me.frInterpr.Visible = False
				ElseIf iTipoExameOcup = 5 Then
					Me.frInterpr.Visible = False
				Else
					Me.frInterpr.Visible = True
				End If
				' InterCpl values 1 to 3 select the matching option. Any other value clears all
				' three.
				If .InterCpl = 1 Then
					Me.opInterpr.Item(0).Value = True
				ElseIf .InterCpl = 2 Then
					Me.opInterpr.Item(1).Value = True
				ElseIf .InterCpl = 3 Then
					Me.opInterpr.Item(2).Value = True
				Else
					Me.opInterpr.Item(0).Value = False
					Me.opInterpr.Item(1).Value = False
					Me.opInterpr.Item(2).Value = False
				End If
				If HSIS.CustomID = "CST0080" Then
					SSTab1.TabVisible(1) = False
					SSTab1.TabVisible(2) = False
					SSTab1.TabVisible(3) = False
				End If
				' This caption is set only on the branch for types other than 1.
				Me.lblTpExmOcup.Caption = "Integra Exame Ocupacional"
			End If
			Me.frMonitoracao.Visible = False
			Me.txParecer.Text = .Parecer
			Me.lblParecer.Caption = oModObj.CR_fGetDescrCarac("PARECMED", .Parecer)
			' Values 1 to 3 select the matching reference option. Any other value clears the first
			' two options.
			If .ExameRefSeq = 1 Then
				Me.opRef.Item(0).Value = True
			Else
				If .ExameRefSeq = 2 Then
					Me.opRef.Item(1).Value = True
				Else
					If .ExameRefSeq = 3 Then
						Me.opRef.Item(2).Value = True
					Else
						Me.opRef.Item(0).Value = False
						Me.opRef.Item(1).Value = False
					End If
				End If
			End If
			' The result groups below follow one pattern: 1 selects the first option, 2 the
			' second, and anything else clears both.
			If .ResNorAlt = 1 Then
				Me.opNor.Item(0).Value = True
			Else
				If .ResNorAlt = 2 Then
					Me.opNor.Item(1).Value = True
				Else
					Me.opNor.Item(0).Value = False
					Me.opNor.Item(1).Value = False
				End If
			End If
			If .ResEstAgr = 1 Then
				Me.opEst.Item(0).Value = True
			Else
				If .ResEstAgr = 2 Then
					Me.opEst.Item(1).Value = True
				Else
					Me.opEst.Item(0).Value = False
					Me.opEst.Item(1).Value = False
				End If
			End If
			If .ResOcupNaoOcup = 1 Then
				Me.opOcup.Item(0).Value = True
			Else
				If .ResOcupNaoOcup = 2 Then
					Me.opOcup.Item(1).Value = True
				Else
					Me.opOcup.Item(0).Value = False
					Me.opOcup.Item(1).Value = False
				End If
			End If
			Me.txMaterialBiologico.Text = .MatBiologico
			Me.txAnalise.Text = .Analise
			' The cost is shown with thousands grouping and two decimals, so 1234.5 appears as
			' 1,234.50 under the regional separators.
			Me.txCustoExame.Text = VBLibrary.VB6Methods.Format6(.CustoExame, "#,##0.00", 0, 0)
			Me.txCodEmpresa.Text = .CodEmpresa
			Me.txNroFilial.Text = .NroFilial
			Me.txCodLotacao.Text = .CodLotacao
			Me.lblNomeLotacao.Caption = oModObj.CR_fGetNomeLotacao(P_EmpLotac, Me.txCodLotacao.Text)
			Me.txNroMatric.Text = .NroMatrExterno
			Me.txNroRegistro.Text = .NroRegistro
			' Observation fragments are joined with no separator between them.
			Me.txObservacao.Text = CStr(.Observacao) & .Observacao1 & .Observacao2 & .Observacao3 & .Observacao4 & .Observacao5
			Me.chkIdRelRisco.Value = .IdRelRisco
			Me.txedtIniMonitoracao.Text = .DtIniMonitoracao
			Me.txedtFimMonitoracao.Text = .DtFimMonitoracao
			Me.txProcRealizado.Text = .ESProcRealizado
			Me.lblProcDiag.Caption = oModObj.CR_fGetDescrCarac("PROCDIAG", Me.txProcRealizado.Text)
			' For exam type 3, the procedure code from the exam catalogue is compared with the
			' code stored for this person. If the user accepts the catalogue code, it replaces the
			' stored one. lfLoading is still True at that point, so the record must be marked as
			' edited by hand here.
			If .TipoExame = 3 Then
				If GetTuss(Me.txCodExameMedico.Text) <> Me.txProcRealizado.Text Then
					sTmp = "Código Proc.Diagnóstico informado no Cadastro de Exames é diferente do cadastrado para este colaborador!"
					sTmp = sTmp & CStr(Chr(13)) & CStr(Chr(10)) & Chr(13) & Chr(10) & "Deseja alterar o código Proc.Diagnóstico do exame do colaborador?"
					If VBLibrary.VB6Methods.MsgBox6(sTmp, MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "") = MsgBoxResult.Yes Then
						Me.txProcRealizado.Text = GetTuss(Me.txCodExameMedico.Text)
						Me.lblProcDiag.Caption = oModObj.CR_fGetDescrCarac("PROCDIAG", Me.txProcRealizado.Text)
						lfModoEdicao = 2
						Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBSalvar, CRToolBar80.crEnumTBBotaoStatus.crTBDesabilitado)
						Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBExcluir, CRToolBar80.crEnumTBBotaoStatus.crTBDesabilitado)
					End If
				End If
			End If
			Me.txUnidade.Text = .ESCodCNES
			Me.lblUnidade.Caption = oModObj.CR_f77GetNomeCNES(Me.txUnidade.Text)
			Me.txObsProcMedTerap.Text = .ObsProcMedTerap
			If HSIS.CustomID = "CST0080" Then
				' The return type is stored from 1 but indexed from 0, as with the exam type
				' above.
				Me.cbTpRetorno.ListIndex = .RetornoExm - 1
				Me.txProcMedicos.Text = .ProcMedicos1 & .ProcMedicos2 & .ProcMedicos3 & .ProcMedicos4 & .ProcMedicos5 & .ProcMedicos6
				Me.txObservacaoASO.Text = .ObservacaoASO1 & .ObservacaoASO2 & .ObservacaoASO3 & .ObservacaoASO4 & .ObservacaoASO5 & .ObservacaoASO6
				Me.chkOrientacao.Value = .Orientacao
				Me.chkAberturaCAT.Value = .AberturaCAT
				Me.chkEncamTratamento.Value = .EncamTratamento
				Me.chkEncamPrevSocial.Value = .EncamPrevSocial
			End If
			' Both options are cleared first, so a value other than 1 or 2 leaves neither
			' selected.
			Me.opReTesteCompl.Item(0).Value = False
			Me.opReTesteCompl.Item(1).Value = False
			If .ReTesteCompl = 1 Then
				Me.opReTesteCompl.Item(0).Value = True
			Else
				If .ReTesteCompl = 2 Then
					Me.opReTesteCompl.Item(1).Value = True
				End If
			End If
		End With
		Me.cmdPLst(0).Enabled = False
		Me.txeData.Enabled = False
' Both the normal path and case 2 end here, which lowers lfLoading and restores the cursor.
saida:
		lfLoading = False
		MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
		Exit Sub
		
hell:
		her = oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Exibição da Tela")
		' A return of 5 from the error handler resumes after the failing statement. Any other
		' value abandons the display but still clears lfLoading.
		If her = 5 Then
			Resume Next
		End If
		lfLoading = False
		MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
	End Sub
	
	Private Sub cbTpExmOcup_Click() Handles cbTpExmOcup.Click
		' Programmatic changes during a load, and clicks on an empty list, are ignored. A new
		' record keeps lfModoEdicao at 1.
		If (lfLoading Or lfTbVz) = False Then
			If lfModoEdicao <> 1 Then
				lfModoEdicao = 2
				Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBSalvar, CRToolBar80.crEnumTBBotaoStatus.crTBDesabilitado)
				Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBExcluir, CRToolBar80.crEnumTBBotaoStatus.crTBDesabilitado)
			End If
		End If
	End Sub
	
	Private Sub cbTpRetorno_Click() Handles cbTpRetorno.Click
		
		' The guard matches cbTpExmOcup_Click, and the due date is only recalculated when the
		' guard passes.
		If (lfLoading Or lfTbVz) = False Then
			If lfModoEdicao <> 1 Then
				lfModoEdicao = 2
				Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBSalvar, CRToolBar80.crEnumTBBotaoStatus.crTBDesabilitado)
				Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBExcluir, CRToolBar80.crEnumTBBotaoStatus.crTBDesabilitado)
			End If
			' Indices 1 and 2 derive the due date from the exam date, so that date must be valid
			' first. Message 24 is shown and focus returns to the date field otherwise.
			If Me.cbTpRetorno.ListIndex = 1 Or Me.cbTpRetorno.ListIndex = 2 Then
				If VBLibrary.VB6Methods.IsDate6(Trim(Me.txeData.FormattedText)) = False Then
					oErr.CR_Msg(24, MsgBoxStyle.Information, "Crítica")
					Me.txeData.SetFocus()
					Exit Sub
				Else
					' Index 1 makes the due date six months after the exam, minus one day.
					If Me.cbTpRetorno.ListIndex = 1 Then
						Me.txeDataVecto.Text = VBLibrary.VB6VariantMethods.DateAdd6("d", -1, VBLibrary.VB6VariantMethods.DateAdd6("m", 6, Me.txeData.FormattedText))
					Else
						If Me.cbTpRetorno.ListIndex = 1 Then
							Me.txeDataVecto.Text = VBLibrary.VB6VariantMethods.DateAdd6("d", -1, VBLibrary.VB6VariantMethods.DateAdd6("m", 6, Me.txeData.FormattedText))
						Else
							If Me.cbTpRetorno.ListIndex = 2 Then
								' Index 2 gives one year minus one day, so an exam on the 15th
								' falls due on the 14th of the same month a year later.
								Me.txeDataVecto.Text = VBLibrary.VB6VariantMethods.DateAdd6("d", -1, VBLibrary.VB6VariantMethods.DateAdd6("YYYY", 1, Me.txeData.FormattedText))
							End If
						End If
					End If
				End If
			Else
				' Index 0 clears the due date. Any other index leaves it untouched.
				If Me.cbTpRetorno.ListIndex = 0 Then
					Me.txeDataVecto.Text = ""
				End If
			End If
		End If
	End Sub
	
	Private Sub chkAberturaCAT_Click() Handles chkAberturaCAT.Click
		If (lfLoading Or lfTbVz) = False Then
			If lfModoEdicao <> 1 Then
				lfModoEdicao = 2
				Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBSalvar, CRToolBar80.crEnumTBBotaoStatus.crTBDesabilitado)
				Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBExcluir, CRToolBar80.crEnumTBBotaoStatus.crTBDesabilitado)
			End If
		End If
	End Sub
	
	Private Sub chkEncamPrevSocial_Click() Handles chkEncamPrevSocial.Click
		If (lfLoading Or lfTbVz) = False Then
			If lfModoEdicao <> 1 Then
				lfModoEdicao = 2
				Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBSalvar, CRToolBar80.crEnumTBBotaoStatus.crTBDesabilitado)
				Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBExcluir, CRToolBar80.crEnumTBBotaoStatus.crTBDesabilitado)
			End If
		End If
	End Sub
	
	Private Sub chkEncamTratamento_Click() Handles chkEncamTratamento.Click
		If (lfLoading Or lfTbVz) = False Then
			If lfModoEdicao <> 1 Then
				lfModoEdicao = 2
				Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBSalvar, CRToolBar80.crEnumTBBotaoStatus.crTBDesabilitado)
				Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBExcluir, CRToolBar80.crEnumTBBotaoStatus.crTBDesabilitado)
			End If
		End If
	End Sub
	
	Private Sub chkIdRelRisco_Click() Handles chkIdRelRisco.Click
		If (lfLoading Or lfTbVz) = False Then
			If lfModoEdicao <> 1 Then
				lfModoEdicao = 2
				Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBSalvar, CRToolBar80.crEnumTBBotaoStatus.crTBDesabilitado)
				Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBExcluir, CRToolBar80.crEnumTBBotaoStatus.crTBDesabilitado)
			End If
		End If
	End Sub
	
	Private Sub chkOrientacao_Click() Handles chkOrientacao.Click
		If (lfLoading Or lfTbVz) = False Then
			If lfModoEdicao <> 1 Then
				lfModoEdicao = 2
				Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBSalvar, CRToolBar80.crEnumTBBotaoStatus.crTBDesabilitado)
				Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBExcluir, CRToolBar80.crEnumTBBotaoStatus.crTBDesabilitado)
			End If
		End If
	End Sub

	Private Sub cmdCustoExame_Click() Handles cmdCustoExame.Click
		' The cost screen needs both the exam code and a valid exam date, because they identify
		' the exam together with the person.
		If Trim(Me.txCodExameMedico.Text) = "" Then
			VBLibrary.VB6Methods.MsgBox6("Falta o código do exame!", MsgBoxStyle.Information, "Crítica")
			Exit Sub
		End If
		If VBLibrary.VB6Methods.IsDate6(Trim(Me.txeData.FormattedText)) = False Then
			VBLibrary.VB6Methods.MsgBox6("Falta a data do exame!", MsgBoxStyle.Information, "Crítica")
			Exit Sub
		End If
		' The cost form is loaded and then given the exam database, exam code, person and
		' formatted date.
		VBLibrary.VB6Methods.Load6(f77CadCustoExamePessoa)
		f77CadCustoExamePessoa.Exibe(False, P_EmpExMed, Me.txCodExameMedico.Text, O_SAU.P_expCodPessoa, Me.txeData.FormattedText)
	End Sub

	Private Sub cmdIncProx_Click() Handles cmdIncProx.Click
		' Requires the include privilege for individual exams and stops silently without it.
		If CR_f76ChecaUsrPriv(O_SAU.O_Priv.ExMedIndiv, CRSegMgr80.crEnumPrivilegios.crAcesIncluir, 0) = False Then
			Exit Sub
		End If
		' Any nonzero mode, meaning a new record or an edited one, prompts the user. Answering Yes
		' triggers Salvar and stays on the current record. Answering No discards the changes and
		' continues.
		If lfModoEdicao Then
			If VBLibrary.VB6Methods.MsgBox6("Salva os dados?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Aviso") = MsgBoxResult.Yes Then
				Me.CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBSalvar)
				Exit Sub
			End If
		End If
		' The open mode is reset before the screen is cleared for a new entry.
		O_SAU.P_expModoAbre = 0
		Call sMostraTela(1)
	End Sub
End Class
