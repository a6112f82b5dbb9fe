' Validates the absence-history edit form when its toolbar is clicked, and closes it on save or
' cancel. On SALVA it runs a fixed chain of checks and stops at the first hard error, returning
' focus to the faulty field. Several checks only warn and ask whether to cancel, so a No answer
' lets the chain go on. It queries neighbouring absence records, dependants and a global parameter
' through the o76 objects and CR77Lib helpers. No record is written here; SALVA only unloads the
' form, while SAI and CANCELA also set lfCancela to -1.
Option Strict Off
Option Explicit On

Imports VBLibrary.VB6Methods
Imports VBLibrary.VB6VariantMethods

Partial Friend Class f76HistoricoAfastEditaNv
	Inherits VBLibrary.VB6Form
	
	Private Sub CRTBAR1_Clicado(ByVal Button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
		
		' Filled by CR_f77VerifAtestados with a result code from 1 to 9 that picks the warning
		' text below.
		Dim lQtdeDiasAfast As Short
		Dim lvMsg As String = ""
		Dim lPeriodAfastAtual As String = ""
		Dim bAchouFunc As Boolean
		Dim sParamGlobLimite As String = ""
		Dim iQtdeDiasAfast As Short
		' Shared scratch value: it holds message-box results, an inclusive day count and MsgBox6
		' answers at different points, so its meaning depends on the branch.
		Dim lRetorno As Short
		
		' Any runtime error, including an invalid CDate or a Short overflow in the day sums, jumps
		' to L11, which reports it and resumes at L10.
		On Error GoTo L11
		'------------------------------------------------------------------------------------------------------------
		
		Select Case Button.Key 
			' Marks the form as cancelled with -1 before unloading, so code reading lfCancela
			' afterwards sees the cancel.
			Case "SAI"
				lfCancela = - 1
				Unload6(Me)
				Exit Sub
			' These keys do nothing here and fall through to L10, which only resets the mouse
			' pointer.
			Case "INCLUI", "EDITA", "EXCLUI"
				
			Case "SALVA"
				
				' The absence type is required; focus goes to the first picker button so the user
				' can choose a type.
				If Trim(txTipoAfastamento.Text) = "" Then
					lRetorno = CR77Lib.oErr.CR_Msg(24, 64, "Crítica")
					cmdPlst1(0).SetFocus()
					Exit Sub
				End If
				
				If Not IsDate6(Trim(txeData.FormattedText)) Then
					lRetorno = CR77Lib.oErr.CR_Msg(24, 64, "Crítica")
					txeData.SetFocus()
					Exit Sub
				End If
				
				'ATS-0212 (INICIO)
				If (O_SAU.P_ModoOperacao = 1) Then
					' Only in operation mode 1: a start date outside the current month and year is
					' allowed only after an explicit Yes. vbDefaultButton2 makes No the default,
					' and any answer but Yes returns to the date field.
					If Not (Year(CDate(txeData.FormattedText)) = Year(Today)) Or Not (Month(CDate(txeData.FormattedText)) = Month(Today)) Then
						lPeriodAfastAtual = "A data de afastamento não está de acordo com a competência do ambiente!"
						If MsgBox6(lPeriodAfastAtual, vbQuestion + vbYesNo + vbDefaultButton2, "Confirmação") <> vbYes Then
							txeData.SetFocus()
							Exit Sub
						End If
					End If
				End If
				'ATS-0212 (FIM)
				
				If CR77Lib.oModObj.GetTextBoxValue(txeDataRetorno) <> "" Then
					If Not IsDate6(txeDataRetorno.FormattedText) Then
						lRetorno = CR77Lib.oErr.CR_Msg(24, 64, "Crítica")
						txeDataRetorno.SetFocus()
						Exit Sub
					End If
				End If
				
				' Runs only when both dates are valid, so an empty return date skips it. A return
				' one day before the start gives -1 and blocks the save with message 238.
				If IsDate6(txeData.FormattedText) And IsDate6(txeDataRetorno.FormattedText) Then
					If DateDiff6("d", txeData.FormattedText, txeDataRetorno.FormattedText, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1) < 0 Then
						lRetorno = CR77Lib.oErr.CR_Msg(238, 16, "Crítica")
						Exit Sub
					End If
				End If
				
				' The checks below depend on the installation's custom ID: "CST0080" gets its own
				' rule set and every other ID gets the Case Else set.
				Select Case CR77LibLogin.HSIS.CustomID
					Case "CST0080"
						
						' For types 07 and 08 this branch needs a return date and limits the
						' length of the period.
						If Trim(txTipoAfastamento.Text) = "07" Or Trim(txTipoAfastamento.Text) = "08" Then
							
							If Not IsDate6(txeDataRetorno.FormattedText) Then
								lRetorno = CR77Lib.oErr.CR_Msg(24, 64, "Crítica")
								txeDataRetorno.SetFocus()
								Exit Sub
							Else
								' Inclusive day count: a start on day 10 and a return on day 24
								' gives 14 + 1 = 15 days.
								lRetorno = DateDiff6("d", txeData.FormattedText, txeDataRetorno.FormattedText, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1) + 1
								
								' A positive difference means the start falls before the fixed
								' cutoff date, so the 15-day limit applies; on or after the cutoff
								' the limit is 30 days. In this branch, going over the limit
								' blocks the save with no option to continue.
								If DateDiff6("d", txeData.FormattedText, Format6("01/03/2015", "dd/mm/yyyy", 0, 0), FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1) > 0 Then
									If lRetorno > 15 Then
										MsgBox6("Período de afastamento é superior a 15 dias. Verificar encaminhamento para afastamento!", MsgBoxStyle.Information, "Crítica")
										txeDataRetorno.SetFocus()
										Exit Sub
									End If
								Else
									If lRetorno > 30 Then
										MsgBox6("Período de afastamento é superior a 30 dias. Verificar encaminhamento para afastamento!", MsgBoxStyle.Information, "Crítica")
										txeDataRetorno.SetFocus()
										Exit Sub
									End If
								End If
								
								' When this returns True, the code in lQtdeDiasAfast picks the
								' warning text. Code 2 uses the text the helper returned in lvMsg.
								' Any code outside 1 to 9 leaves only the closing question.
								' Answering Yes cancels the save.
								If CR77Lib.oModObj.CR_f77VerifAtestados(O_SAU.P_hafCodPessoa, txTipoAfastamento.Text, txeData.FormattedText, txeDataRetorno.FormattedText, txCodCID.Text, lQtdeDiasAfast, lvMsg) Then
									Select Case lQtdeDiasAfast
										Case 1
											lPeriodAfastAtual = "Afastamento atual sem data de retorno."
											lPeriodAfastAtual = lPeriodAfastAtual & " Verificar encaminhamento para afastamento!"
										Case 2
											lPeriodAfastAtual = lvMsg
											lPeriodAfastAtual = lPeriodAfastAtual & " Verificar encaminhamento para afastamento!"
										Case 3
											lPeriodAfastAtual = "Há afastamento nos últimos 60 dias"
											lPeriodAfastAtual = lPeriodAfastAtual & " do mesmo grupo de CID sem data de retorno."
											lPeriodAfastAtual = lPeriodAfastAtual & " Verificar encaminhamento para afastamento!"
										Case 4
											lPeriodAfastAtual = "Há afastamento nos últimos 60 dias "
											lPeriodAfastAtual = lPeriodAfastAtual & " sem grupo de CID sem data de retorno."
											lPeriodAfastAtual = lPeriodAfastAtual & " Verificar encaminhamento para afastamento!"
										Case 5
											lPeriodAfastAtual = "Há afastamento nos últimos 60 dias"
											lPeriodAfastAtual = lPeriodAfastAtual & " do mesmo grupo de CID com período de afastamento superior a 15 dias."
											lPeriodAfastAtual = lPeriodAfastAtual & " Verificar encaminhamento para afastamento!"
										Case 6
											lPeriodAfastAtual = "Há afastamento nos últimos 60 dias"
											lPeriodAfastAtual = lPeriodAfastAtual & " sem grupo de CID com período de afastamento superior a 15 dias."
											lPeriodAfastAtual = lPeriodAfastAtual & " Verificar encaminhamento para afastamento!"
										Case 7
											lPeriodAfastAtual = "Colaborador com mais de um atestado nos últimos 60 dias"
											lPeriodAfastAtual = lPeriodAfastAtual & " do mesmo grupo de CID com total de dias de afastamento superior a 15 dias."
											lPeriodAfastAtual = lPeriodAfastAtual & " Verificar encaminhamento para afastamento!"
										Case 8
											lPeriodAfastAtual = "Colaborador com mais de um atestado nos últimos 60 dias"
											lPeriodAfastAtual = lPeriodAfastAtual & " sem grupo de CID com total de dias de afastamento superior a 15 dias."
											lPeriodAfastAtual = lPeriodAfastAtual & " Verificar encaminhamento para afastamento!"
										Case 9
											lPeriodAfastAtual = "Há afastamento nos últimos 60 dias"
											lPeriodAfastAtual = lPeriodAfastAtual & " para grupos de CID diferente com período de afastamento superior a 15 dias."
											lPeriodAfastAtual = lPeriodAfastAtual & " Verificar encaminhamento para afastamento!"
									End Select
									lPeriodAfastAtual = lPeriodAfastAtual & " Você deseja cancelar a operação?"
									lRetorno = MsgBox6(lPeriodAfastAtual, MsgBoxStyle.YesNo + MsgBoxStyle.Critical, "Crítica")
									If lRetorno = MsgBoxResult.Yes Then
										Exit Sub
									End If
								End If
							End If
						End If
						
						' Checks the new period against existing records of the same person. After
						' each MontaSet_15609 call the object's fields are read as the found
						' record, and Retorno = 0 is treated as found.
						Dim oHistAfast As New o76HistoricoAfastamento
						
						Call CR77LibLogin.SetaConexao(oHistAfast.BD)
						oHistAfast.TipoBanco = CR77LibLogin.HSIS.BDClasse
						
						oHistAfast.CodPessoa = O_SAU.P_hafCodPessoa
						oHistAfast.DataInicioAfast = txeData.FormattedText
						' Mode 1 lookup: the code then compares the found record's return date
						' with the new start date.
						Call oHistAfast.MontaSet_15609(1)
						If oHistAfast.Retorno = 0 Then
							' If the found record has no return date, the user may cancel.
							' Choosing No jumps to L2, which skips the overlap test that needs
							' that date.
							If Trim(oHistAfast.DataRetorno) = "" Then
								lPeriodAfastAtual = "Existe um atestado anterior a este que não tem data de retorno!"
								lPeriodAfastAtual = lPeriodAfastAtual & vbNewLine & "Deseja cancelar a operação?"
								If MsgBox6(lPeriodAfastAtual, MsgBoxStyle.YesNo + MsgBoxStyle.Question, "") = MsgBoxResult.Yes Then
									Exit Sub
								Else
									GoTo L2
								End If
							Else
								' Warns when the new start is on or before the found record's
								' return: a return on day 10 and a new start on day 10 gives 0,
								' which triggers the warning.
								If DateDiff6("d", oHistAfast.DataRetorno, txeData.FormattedText, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1) <= 0 Then
									lPeriodAfastAtual = "A data início deste atestado não pode ser igual ou inferior a data de retorno de um atestado já cadastrado!"
									lPeriodAfastAtual = lPeriodAfastAtual & vbNewLine & "Deseja cancelar a operação?"
									If MsgBox6(lPeriodAfastAtual, MsgBoxStyle.YesNo + MsgBoxStyle.Question, "") = MsgBoxResult.Yes Then
										Exit Sub
									End If
								End If
							End If
						End If
L2: 
						' The start date is set again before the second lookup, because the
						' previous call loaded the found record's values into the same object.
						oHistAfast.DataInicioAfast = txeData.FormattedText
						' Mode 2 lookup: the code then compares the found record's start date with
						' the new return date.
						Call oHistAfast.MontaSet_15609(2)
						If oHistAfast.Retorno = 0 Then
							If IsDate6(txeDataRetorno.FormattedText) Then
								' A new return on or after the found record's start gives a value
								' of 0 or more and a warning. Both answers of No and a clean
								' result go to L3.
								If DateDiff6("d", oHistAfast.DataInicioAfast, txeDataRetorno.FormattedText, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1) >= 0 Then
									lPeriodAfastAtual = "A data de retorno deste atestado não pode ser igual ou superior a data de início de um atestado já cadastrado"
									lPeriodAfastAtual = lPeriodAfastAtual & vbNewLine & "Deseja cancelar a operação?"
									If MsgBox6(lPeriodAfastAtual, MsgBoxStyle.YesNo + MsgBoxStyle.Question, "") = MsgBoxResult.Yes Then
										Exit Sub
									Else
										GoTo L3
									End If
								Else
									GoTo L3
								End If
							Else
								' If a matching record is found and the new record has no return
								' date, the user is warned; a No answer falls through to L3.
								lPeriodAfastAtual = "Existe um atestado cadastrado com data posterior a este, portanto, este atestado deve ter data de retorno!"
								lPeriodAfastAtual = lPeriodAfastAtual & vbNewLine & "Deseja cancelar a operação?"
								If MsgBox6(lPeriodAfastAtual, MsgBoxStyle.YesNo + MsgBoxStyle.Question, "") = MsgBoxResult.Yes Then
									Exit Sub
								End If
							End If
						End If
L3: 
						oHistAfast = Nothing
						
						' Type 53 adds checks based on the result of CR_fGetSexo and on the yearly
						' day limit.
						If Trim(txTipoAfastamento.Text) = "53" Then
							
							Select Case CR77Lib.oModObj.CR_fGetSexo(O_SAU.P_hafCodPessoa)
								' A result of -1 blocks the save outright. Any result other than
								' -1, 0 or 1 skips the type-53 checks entirely.
								Case - 1
									MsgBox6("Funcionário sem o Sexo cadastrado!", MsgBoxStyle.Critical, "Crítica")
									Exit Sub
								Case 0
									
									bAchouFunc = False
									
									Dim oDepend As New o76Dependente
									
									Call CR77LibLogin.SetaConexao(oDepend.BD)
									oDepend.TipoBanco = CR77LibLogin.HSIS.BDClasse
									
									oDepend.CodPessoa = O_SAU.P_hafCodPessoa
									
									' Loads all dependants of the person and walks them with
									' LeProximo until Retorno is no longer 0.
									oDepend.TotalSet = True
									Call oDepend.MontaSet()
									Do While oDepend.Retorno = 0
										' The date six years after birth, compared with today,
										' gives less than 1 when that date is today or still
										' ahead. For a dependant born four years ago the result is
										' about -730, so a qualifying dependant is found.
										If DateDiff6("d", DateAdd6("yyyy", 6, oDepend.DataNascDep), Today, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1) < 1 Then
											bAchouFunc = True
											Exit Do
										End If
										oDepend.LeProximo()
									Loop 
									oDepend = Nothing
									
									If Not bAchouFunc Then
										lPeriodAfastAtual = "Atenção Funcionária sem direito a atestado."
										lPeriodAfastAtual = lPeriodAfastAtual & vbNewLine & "Deseja cancelar a operação?"
										If MsgBox6(lPeriodAfastAtual, MsgBoxStyle.YesNo + MsgBoxStyle.Question, "") = MsgBoxResult.Yes Then
											Exit Sub
										End If
									End If
									
									sParamGlobLimite = ""
									iQtdeDiasAfast = 0
									' Reads global parameter 5001 into sParamGlobLimite, which is
									' used as the yearly day limit below.
									Call CR77Lib.oFAD.CR_fGetParamGEF(0, "", 0, 5001, sParamGlobLimite)
									
									Dim oHistAfastTipo As New o76HistoricoAfastamento
									
									Call CR77LibLogin.SetaConexao(oHistAfastTipo.BD)
									oHistAfastTipo.TipoBanco = CR77LibLogin.HSIS.BDClasse
									
									oHistAfastTipo.TotalSet = True
									oHistAfastTipo.CodPessoa = O_SAU.P_hafCodPessoa
									oHistAfastTipo.TipoAfastamento = txTipoAfastamento.Text
									' Loads every existing record of this person with the same
									' absence type and adds up their days that fall inside the
									' current year.
									Call oHistAfastTipo.MontaSet_15685()
									Do While oHistAfastTipo.Retorno = 0
										' In mode 0, the stored record whose start equals the
										' form's start date is skipped, so the record on screen is
										' not counted twice.
										If Not (O_SAU.P_ModoOperacao = 0 And oHistAfastTipo.DataInicioAfast = txeData.FormattedText) Then
											If IsDate6(oHistAfastTipo.DataRetorno) Then
												' Each period is clipped to the current year, using
												' a DateDiff without +1. Start and return both this
												' year adds return minus start, for example 20 - 10
												' = 10. A later return year is cut at 31/12, an
												' earlier start year begins at 01/01, and a period
												' spanning the whole year adds 31/12 minus 01/01.
												' Periods that ended before this year add nothing.
												If Year(CDate(oHistAfastTipo.DataInicioAfast)) = Year(Today) And Year(CDate(oHistAfastTipo.DataRetorno)) = Year(Today) Then
													iQtdeDiasAfast = iQtdeDiasAfast + DateDiff6("d", oHistAfastTipo.DataInicioAfast, oHistAfastTipo.DataRetorno, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)
												Else
													If Year(CDate(oHistAfastTipo.DataInicioAfast)) = Year(Today) And Year(CDate(oHistAfastTipo.DataRetorno)) > Year(Today) Then
														iQtdeDiasAfast = iQtdeDiasAfast + DateDiff6("d", oHistAfastTipo.DataInicioAfast, "31/12/" & Year(Today), FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)
													End If
													If Year(CDate(oHistAfastTipo.DataInicioAfast)) < Year(Today) And Year(CDate(oHistAfastTipo.DataRetorno)) = Year(Today) Then
														iQtdeDiasAfast = iQtdeDiasAfast + DateDiff6("d", "01/01/" & Year(Today), oHistAfastTipo.DataRetorno, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)
													End If
													If Year(CDate(oHistAfastTipo.DataInicioAfast)) < Year(Today) And Year(CDate(oHistAfastTipo.DataRetorno)) > Year(Today) Then
														iQtdeDiasAfast = iQtdeDiasAfast + DateDiff6("d", "01/01/" & Year(Today), "31/12/" & Year(Today), FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)
													End If
												End If
											Else
												' An open record starting this year counts up to
												' 31/12. Any other open record, whatever its start
												' year, counts as the full current year.
												If Year(CDate(oHistAfastTipo.DataInicioAfast)) = Year(Today) Then
													iQtdeDiasAfast = iQtdeDiasAfast + DateDiff6("d", oHistAfastTipo.DataInicioAfast, "31/12/" & Year(Today), FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)
												Else
													iQtdeDiasAfast = iQtdeDiasAfast + DateDiff6("d", "01/01/" & Year(Today), "31/12/" & Year(Today), FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)
												End If
											End If
										End If
										oHistAfastTipo.LeProximo()
									Loop 
									oHistAfastTipo = Nothing
									
									
									' Adds the period entered on the form using the same
									' year-clipping rules as the stored records.
									If IsDate6(txeDataRetorno.FormattedText) Then
										If Year(CDate(txeData.FormattedText)) = Year(Today) And Year(CDate(txeDataRetorno.FormattedText)) = Year(Today) Then
											iQtdeDiasAfast = iQtdeDiasAfast + DateDiff6("d", txeData.FormattedText, txeDataRetorno.FormattedText, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)
										Else
											If Year(CDate(txeData.FormattedText)) = Year(Today) And Year(CDate(txeDataRetorno.FormattedText)) > Year(Today) Then
												iQtdeDiasAfast = iQtdeDiasAfast + DateDiff6("d", txeData.FormattedText, "31/12/" & Year(Today), FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)
											End If
											If Year(CDate(txeData.FormattedText)) < Year(Today) And Year(CDate(txeDataRetorno.FormattedText)) = Year(Today) Then
												iQtdeDiasAfast = iQtdeDiasAfast + DateDiff6("d", "01/01/" & Year(Today), txeDataRetorno.FormattedText, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)
											End If
											If Year(CDate(txeData.FormattedText)) < Year(Today) And Year(CDate(txeDataRetorno.FormattedText)) > Year(Today) Then
												iQtdeDiasAfast = iQtdeDiasAfast + DateDiff6("d", "01/01/" & Year(Today), "31/12/" & Year(Today), FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)
											End If
										End If
									Else
										If Year(CDate(txeData.FormattedText)) = Year(Today) Then
											iQtdeDiasAfast = iQtdeDiasAfast + DateDiff6("d", txeData.FormattedText, "31/12/" & Year(Today), FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)
										Else
											iQtdeDiasAfast = iQtdeDiasAfast + DateDiff6("d", "01/01/" & Year(Today), "31/12/" & Year(Today), FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)
										End If
									End If
									
									' A limit that does not parse to a positive number blocks the
									' save with a parameter error. Otherwise, a sum above the
									' limit only warns and lets the user continue.
									If Val(sParamGlobLimite) > 0 Then
										If iQtdeDiasAfast > Val(sParamGlobLimite) Then
											lPeriodAfastAtual = "Atenção Funcionária ultrapassou o limite de " & Val(sParamGlobLimite) & " dias de acompanhamento a menor de 06 anos."
											lPeriodAfastAtual = lPeriodAfastAtual & vbNewLine & "Deseja cancelar a operação?"
											If MsgBox6(lPeriodAfastAtual, MsgBoxStyle.YesNo + MsgBoxStyle.Question, "") = MsgBoxResult.Yes Then
												Exit Sub
											End If
										End If
									Else
										MsgBox6("Parâmetro Global 5001 não informado!", MsgBoxStyle.Critical, "Crítica")
										Exit Sub
									End If
								Case 1
									
									' Result 1 always gets this warning, and the save goes on
									' unless the user answers Yes.
									lPeriodAfastAtual = "Atenção Funcionário sem direito a atestado."
									lPeriodAfastAtual = lPeriodAfastAtual & vbNewLine & "Deseja cancelar a operação?"
									If MsgBox6(lPeriodAfastAtual, MsgBoxStyle.YesNo + MsgBoxStyle.Question, "") = MsgBoxResult.Yes Then
										Exit Sub
									End If
							End Select
							
						End If
						
					Case Else
						
						' This is a string comparison, so it excludes type codes that sort between
						' "31" and "37". Single-character codes such as "4" sort above "37" and
						' are included.
						If Trim(txTipoAfastamento.Text) < "31" Or Trim(txTipoAfastamento.Text) > "37" Then
							
							If Trim(txTipoAfastamento.Text) = "07" Or Trim(txTipoAfastamento.Text) = "08" Then
								
								If IsDate6(txeDataRetorno.FormattedText) Then
									
									lRetorno = DateDiff6("d", txeData.FormattedText, txeDataRetorno.FormattedText, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1) + 1
									
									' The same cutoff rule as the CST0080 branch, but here the
									' limits can be overridden by the user.
									If DateDiff6("d", txeData.FormattedText, Format6("01/03/2015", "dd/mm/yyyy", 0, 0), FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1) > 0 Then
										If lRetorno > 15 Then
											lPeriodAfastAtual = "Período de afastamento é superior a 15 dias. Verificar encaminhamento para afastamento!"
											lPeriodAfastAtual = lPeriodAfastAtual & vbNewLine & "Deseja cancelar a operação?"
											' A Yes answer falls out of the If and returns to the
											' return-date field. A No answer jumps to L4 to
											' continue the checks.
											If MsgBox6(lPeriodAfastAtual, MsgBoxStyle.YesNo + MsgBoxStyle.Question, "") = MsgBoxResult.Yes Then
											Else
												GoTo L4
											End If
											txeDataRetorno.SetFocus()
											Exit Sub
										End If
									Else
										If lRetorno > 30 Then
											lPeriodAfastAtual = "Período de afastamento é superior a 30 dias. Verificar encaminhamento para afastamento!"
											lPeriodAfastAtual = lPeriodAfastAtual & vbNewLine & "Deseja cancelar a operação?"
											If MsgBox6(lPeriodAfastAtual, MsgBoxStyle.YesNo + MsgBoxStyle.Question, "") = MsgBoxResult.Yes Then
												txeDataRetorno.SetFocus()
												Exit Sub
											End If
										End If
									End If
									
								End If
							End If
' The same neighbour-record checks as the CST0080 branch, run for all types in this range whether
' or not they are 07 or 08.
L4: 
							
							Dim oHistAfast As New o76HistoricoAfastamento
							
							Call CR77LibLogin.SetaConexao(oHistAfast.BD)
							oHistAfast.TipoBanco = CR77LibLogin.HSIS.BDClasse
							
							oHistAfast.CodPessoa = O_SAU.P_hafCodPessoa
							oHistAfast.DataInicioAfast = txeData.FormattedText
							Call oHistAfast.MontaSet_15609(1)
							If oHistAfast.Retorno = 0 Then
								If Trim(oHistAfast.DataRetorno) = "" Then
									lPeriodAfastAtual = "Existe um atestado anterior a este que não tem data de retorno!"
									lPeriodAfastAtual = lPeriodAfastAtual & vbNewLine & "Deseja cancelar a operação?"
									If MsgBox6(lPeriodAfastAtual, MsgBoxStyle.YesNo + MsgBoxStyle.Question, "") = MsgBoxResult.Yes Then
										Exit Sub
									Else
										GoTo L5
									End If
								Else
									If DateDiff6("d", oHistAfast.DataRetorno, txeData.FormattedText, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1) <= 0 Then
										lPeriodAfastAtual = "A data início deste atestado não pode ser igual ou inferior a data de retorno de um atestado já cadastrado!"
										lPeriodAfastAtual = lPeriodAfastAtual & vbNewLine & "Deseja cancelar a operação?"
										If MsgBox6(lPeriodAfastAtual, MsgBoxStyle.YesNo + MsgBoxStyle.Question, "") = MsgBoxResult.Yes Then
											Exit Sub
										End If
									End If
								End If
							End If
L5: 
							oHistAfast.DataInicioAfast = txeData.FormattedText
							Call oHistAfast.MontaSet_15609(2)
							If oHistAfast.Retorno = 0 Then
								If IsDate6(txeDataRetorno.FormattedText) Then
									If DateDiff6("d", oHistAfast.DataInicioAfast, txeDataRetorno.FormattedText, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1) >= 0 Then
										lPeriodAfastAtual = "A data de retorno deste atestado não pode ser igual ou superior a data de início de um atestado já cadastrado"
										lPeriodAfastAtual = lPeriodAfastAtual & vbNewLine & "Deseja cancelar a operação?"
										If MsgBox6(lPeriodAfastAtual, MsgBoxStyle.YesNo + MsgBoxStyle.Question, "") = MsgBoxResult.Yes Then
											Exit Sub
										Else
											GoTo L6
										End If
									Else
										GoTo L6
									End If
								Else
									lPeriodAfastAtual = "Existe um atestado cadastrado com data posterior a este, portanto, este atestado deve ter data de retorno!"
									lPeriodAfastAtual = lPeriodAfastAtual & vbNewLine & "Deseja cancelar a operação?"
									If MsgBox6(lPeriodAfastAtual, MsgBoxStyle.YesNo + MsgBoxStyle.Question, "") = MsgBoxResult.Yes Then
										Exit Sub
									End If
								End If
							End If
L6: 
							oHistAfast = Nothing
						End If
				End Select
				
				' The end-of-stability and birth dates are optional but must be valid dates when
				' they are filled in.
				If CR77Lib.oModObj.GetTextBoxValue(txeDataFimEstabil) <> "" Then
					If Not IsDate6(txeDataFimEstabil.FormattedText) Then
						lRetorno = CR77Lib.oErr.CR_Msg(24, 64, "Crítica")
						txeDataFimEstabil.SetFocus()
						Exit Sub
					End If
				End If
				
				If CR77Lib.oModObj.GetTextBoxValue(txeDataParto) <> "" Then
					If Not IsDate6(txeDataParto.FormattedText) Then
						lRetorno = CR77Lib.oErr.CR_Msg(24, 64, "Crítica")
						txeDataParto.SetFocus()
						Exit Sub
					End If
				End If
				
				'ES e-Social ics 6863
				If txTipoAfastamento.Text = "19" And CR77Lib.oModObj.GetTextBoxValue(txeESCessaoCNPJCessionario) = "" Then
					MsgBox6("Informe o CNPJ do Cessionário!", MsgBoxStyle.Critical, "Crítica")
					txeESCessaoCNPJCessionario.SetFocus()
					Exit Sub
				End If
				
				If txTipoAfastamento.Text = "19" And Not opESCessaoRespRemun(0).Value And Not opESCessaoRespRemun(1).Value Then
					MsgBox6("Informe o indicativo de Ônus para este tipo de afastamento!", MsgBoxStyle.Critical, "Crítica")
					Exit Sub
				End If
				
				' Type 15 requires the union CNPJ and one of the three onus options.
				If txTipoAfastamento.Text = "15" And CR77Lib.oModObj.GetTextBoxValue(txeESMSindCNPJSindicato) = "" Then
					MsgBox6("Informe o CNPJ do Sindicato!", MsgBoxStyle.Critical, "Crítica")
					txeESMSindCNPJSindicato.SetFocus()
					Exit Sub
				End If
				
				If txTipoAfastamento.Text = "15" And Not opESMSindInfoOnus(0).Value And Not opESMSindInfoOnus(1).Value And Not opESMSindInfoOnus(2).Value Then
					MsgBox6("Informe o indicativo de Ônus para este tipo de afastamento!", MsgBoxStyle.Critical, "Crítica")
					Exit Sub
				End If
				
				' Type 16 requires the mandate CNPJ and one of the two remuneration options.
				If txTipoAfastamento.Text = "16" And CR77Lib.oModObj.GetTextBoxValue(txeESMECnpjMandElet) = "" Then
					MsgBox6("Informe o CNPJ do Mandato Eleitoral!", MsgBoxStyle.Critical, "Crítica")
					txeESMECnpjMandElet.SetFocus()
					Exit Sub
				End If
				
				If txTipoAfastamento.Text = "16" And Not opESMEIndRemunCargo(0).Value And Not opESMEIndRemunCargo(1).Value Then
					MsgBox6("Informe o indicativo de remuneração para este tipo de afastamento!", MsgBoxStyle.Critical, "Crítica")
					Exit Sub
				End If
				
				' The change date and the previous motive code must be filled in together or both
				' left empty.
				If CR77Lib.oModObj.GetTextBoxValue(txeESDtAltMotivo) = "" And txESCodMotivoAnterior.Text <> "" Then
					MsgBox6("Informe todos os dados relacionados com a alteração de motivo!", MsgBoxStyle.Critical, "Crítica")
					Exit Sub
				End If
				
				If txESCodMotivoAnterior.Text = "" And CR77Lib.oModObj.GetTextBoxValue(txeESDtAltMotivo) <> "" Then
					MsgBox6("Informe todos os dados relacionados com a alteração de motivo!", MsgBoxStyle.Critical, "Crítica")
					Exit Sub
				End If
				
				' When either change field is filled in, one of the three origin options must be
				' chosen.
				If Not opAltMotivo(0).Value And Not opAltMotivo(1).Value And Not opAltMotivo(2).Value And (txESCodMotivoAnterior.Text <> "" Or CR77Lib.oModObj.GetTextBoxValue(txeESDtAltMotivo) <> "") Then
					MsgBox6("Informe a origem da alteração de motivo!", MsgBoxStyle.Critical, "Crítica")
					Exit Sub
				End If
				
				' Option 2 requires a process number, and a process number is accepted only with
				' option 1 or 2.
				If opAltMotivo(2).Value And txProcesso.Text = "" Then
					MsgBox6("Informe o nro. do processo da alteração de motivo!", MsgBoxStyle.Critical, "Crítica")
					Exit Sub
				End If
				
				If Not opAltMotivo(1).Value And Not opAltMotivo(2).Value And txProcesso.Text <> "" Then
					MsgBox6("Informe a origem da alteração de motivo!", MsgBoxStyle.Critical, "Crítica")
					Exit Sub
				End If
				'END
				
				If Trim(txHorasAfastamento.Text) = "" Then
					' Blank hours or minutes are set to 0 before the numeric check, so only
					' non-numeric text is rejected.
					txHorasAfastamento.Text = 0
				End If
				
				If Not IsNumeric6(txHorasAfastamento.Text) Then
					lRetorno = CR77Lib.oErr.CR_Msg(22, 16, "Crítica")
					txHorasAfastamento.SetFocus()
					Exit Sub
				End If
				
				If Trim(txMinutosAfastamento.Text) = "" Then
					txMinutosAfastamento.Text = 0
				End If
				
				If Not IsNumeric6(txMinutosAfastamento.Text) Then
					lRetorno = CR77Lib.oErr.CR_Msg(22, 16, "Crítica")
					txMinutosAfastamento.SetFocus()
					Exit Sub
				End If
				
				' Company and branch are chosen through picker buttons 5 and 6, so focus goes to
				' those buttons. Registration numbers are typed directly into their fields.
				If Trim(txCodEmpresa.Text) = "" Then
					lRetorno = CR77Lib.oErr.CR_Msg(24, 64, "Crítica")
					cmdPlst1(5).SetFocus()
					Exit Sub
				End If
				
				If Trim(txNroFilial.Text) = "" Then
					lRetorno = CR77Lib.oErr.CR_Msg(24, 64, "Crítica")
					cmdPlst1(6).SetFocus()
					Exit Sub
				End If
				
				If Trim(txNroMatric.Text) = "" Then
					lRetorno = CR77Lib.oErr.CR_Msg(24, 64, "Crítica")
					txNroMatric.SetFocus()
					Exit Sub
				End If
				
				If Trim(txNroRegistro.Text) = "" Then
					lRetorno = CR77Lib.oErr.CR_Msg(24, 64, "Crítica")
					txNroRegistro.SetFocus()
					Exit Sub
				End If
				
				' With mode argument 2, a True result means the period overlaps the person's
				' vacation, per the message; the user may go on.
				If CR77Lib.oModObj.CR_f77GetSitEspecifPessoa(O_SAU.P_hafCodPessoa, txeData.FormattedText, txeDataRetorno.FormattedText, 2) Then
					lPeriodAfastAtual = "Colaborador com férias no período de afastamento informado."
					lPeriodAfastAtual = lPeriodAfastAtual & " Você deseja cancelar a operação ?"
					lRetorno = MsgBox6(lPeriodAfastAtual, MsgBoxStyle.YesNo + MsgBoxStyle.Critical, "Crítica")
					If lRetorno = MsgBoxResult.Yes Then
						Exit Sub
					End If
				End If
				
				' The CST0139 installation shows an informational notice when the restriction
				' helper returns True. When option 0 is chosen, it also needs a valid recurrence
				' date.
				If CR77LibLogin.HSIS.CustomID = "CST0139" Then
					
					If CR77Lib.oModObj.CR_f77GetRestricaoFuncConf(O_SAU.P_hafCodPessoa, txeData.FormattedText, txeDataRetorno.FormattedText, 1, lPeriodAfastAtual) Then
						MsgBox6(lPeriodAfastAtual, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "AVISO")
					End If
					
					If opCidPendInd(0).Value Then
						If Not IsDate6(txeCidPendData.FormattedText) Then
							MsgBox6("Data CID Reincidente não informada ou inválida!", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Aviso")
							txeCidPendData.SetFocus()
							Exit Sub
						End If
					End If
					
				End If
				
				' Every check has passed, so the form closes without changing lfCancela.
				Unload6(Me)
				Exit Sub
				
			Case "CANCELA"
				
				lfCancela = - 1
				Unload6(Me)
				Exit Sub
		End Select
		
' Common exit that restores the default mouse pointer; the error handler also comes here through
' Resume.
L10: 
		MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
		Exit Sub
		
L11: 
		' Shows the error number and description, then continues at L10 so the pointer is still
		' reset.
		lRetorno = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
		Resume L10
		
	End Sub
End Class
