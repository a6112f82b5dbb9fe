' Prints one CIPA document from this form, picking the report from whichever option button is set.
' sImprime first turns the global lotação edit mask into a display pattern. It then logs the
' report control onto the server using the shared connection settings and builds a selection
' formula filtered by the logged-in company and the current CIPA code. Each branch checks its own
' input fields, names the report through a short name and passes values to the report as
' single-quoted formula literals. Every exit after the cursor changes, including failed checks and
' runtime errors, passes through the Fim label.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Friend Class f77CIPA_CadastroNewAtual
	Inherits VBLibrary.VB6Form
	
	''' <summary>
	''' opProcEleitoral options are tested in the order 1, 2, 4, 3, 6, 5, 7, 8, 9, 10, and the first
	''' one set wins. When none is set, opGestaoCipa is tested in the order 0, 1, 2, 3, 6, 4, 5. If
	''' none of those is set either, cipa_Relacao is used. A failed check shows a message, moves
	''' focus to the offending field and jumps to Fim without printing.
	''' </summary>
	Private Sub sImprime()
		
		Dim i As Short
		Dim sLinha As String = ""
		Dim sSelect As String = ""
		Dim sSupportFile As String, sNomeTabelaAuxiliar As String = ""
		
		Dim sTexto As String = ""
		' Any runtime error from here on lands in TrataErro, which reports it and resumes at Fim
		' so the cursor is reset.
		On Error GoTo TrataErro
		
		
		
		' A positive return from CR_fGetMascEdicao is treated as failure: message 33 is shown and
		' the routine leaves before the cursor changes, so there is nothing to restore.
		' Lotacformat is read by the loop below after this call.
		If CR77Lib.oModObj.CR_fGetMascEdicao(9, "global", LotacMask, Lotacformat) > 0 Then
			Call CR77Lib.oErr.CR_Msg(33, 64, "Crítica")
			Exit Sub
		End If
		
		' Builds sLinha from at most the first 30 characters of the format. Scanning stops at the
		' first space, each "@" becomes "X", backslashes are dropped and every other character is
		' copied. For example, the format "@@.@@@ " gives "XX.XXX". Mid past the end of a shorter
		' string returns an empty string, which matches Case Else and adds nothing.
		For i = 1 To 30
			Select Case mId(Lotacformat, i, 1)
				Case " " : Exit For
				Case "@" : sLinha = sLinha & "X"
				Case "\" 'nao faz nada - desconsidara. eh global
				Case Else : sLinha = sLinha & Mid(Lotacformat, i, 1)
			End Select
		Next 
		
		
		' The hourglass is set before any field is checked, which is why every early exit below
		' jumps to Fim instead of using Exit Sub.
		MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
		Report1.LogOnServer(CR77Lib.CR_oRegConexao.FonteDados, CR77Lib.CR_oRegConexao.UserID, CR77Lib.CR_oRegConexao.UserPWD)
		
		
		' The base filter limits records to the logged-in company and the CIPA held in O_SAU. The
		' branches only append further AND conditions to it.
		sSelect = "{SAU_CIPA.cipCodEmpresa} = '" & CR77LibLogin.HSIS.CodEmpresa & "'"
		
		sSelect = sSelect & " AND {SAU_CIPA.cipCodCipa} = '" & O_SAU.P_cipCodCIPA & "'"
		
		If opProcEleitoral(1).Value = True Then
			
			If Not VBLibrary.VB6Methods.IsDate6(txtDataEditalComissao.FormattedText) Then
				VBLibrary.VB6Methods.MsgBox6("Informe a data de emissão do edital de constituição da comissão eleitoral!", MsgBoxStyle.Information, Nothing)
				txtDataEditalComissao.SetFocus()
				GoTo Fim
			End If
			
			sNomeTabelaAuxiliar = "cipa_Edital_Comissao"
			
            sSelect = sSelect & ""
			
			' Single quotes in the company name are doubled so the name stays inside the quoted
			' literal; for example, A'B becomes A''B. The second argument of SetFormula is a slot
			' index. In every branch NomEmpr takes slot 0 and the mask takes slot 1.
			Report1.SetFormula("NomEmpr= '" & Replace(CR77LibLogin.HSIS.NomeEmpresa, "'", "''") & "'", 0)
			Report1.SetFormula("maskImpLot= '" & sLinha & "'", 1)
			' Day, month and year of the edital date are passed as separate formulas. IsDate6
			' above ensures the text parses as a date before these conversions run.
			Report1.SetFormula("Dia= '" & VB.Day(txtDataEditalComissao.FormattedText) & "'", 2)
			Report1.SetFormula("Mes= '" & VB.Month(txtDataEditalComissao.FormattedText) & "'", 3)
			Report1.SetFormula("Ano= '" & VB.Year(txtDataEditalComissao.FormattedText) & "'", 4)
			' Vigencia is the mandate's start year and end year joined by a slash.
			Report1.SetFormula("Vigencia= '" & VB.Year(txeDataInicio.FormattedText) & "/" & VB.Year(txeDataFim.FormattedText) & "'", 5)
			
			' The responsible person's name comes from CR_fGetResponCipa, looked up by company
			' code and iNroFilial.
			Report1.SetFormula("Responsavel= '" & CR77Lib.oModObj.CR_fGetResponCipa(CR77LibLogin.HSIS.CodEmpresa, iNroFilial) & "'", 6)
			
		ElseIf opProcEleitoral(2).Value = True Then 
			
			If Not VBLibrary.VB6Methods.IsDate6(txtDataConvocacao.FormattedText) Then
				VBLibrary.VB6Methods.MsgBox6("Informe a data de emissão do edital de convocação para a eleição!", MsgBoxStyle.Information, Nothing)
				txtDataConvocacao.SetFocus()
				GoTo Fim
			End If
			
			If Not VBLibrary.VB6Methods.IsDate6(txtDataInsc.FormattedText) Then
				VBLibrary.VB6Methods.MsgBox6("Informe a data de inscrição dos candidados para a eleição!", MsgBoxStyle.Information, Nothing)
				txtDataInsc.SetFocus()
				GoTo Fim
			End If
			
			If txtLocalEleicao.Text = "" Then
				VBLibrary.VB6Methods.MsgBox6("Informe o local onde será realizada a incrição dos candidatos!", MsgBoxStyle.Information, Nothing)
				txtLocalEleicao.SetFocus()
				GoTo Fim
			End If
			
			If txtHrconvocacao.Text = "" Then
				VBLibrary.VB6Methods.MsgBox6("Informe a hora que será realizada a inscrição dos candidatos!", MsgBoxStyle.Information, Nothing)
				txtHrconvocacao.SetFocus()
				GoTo Fim
			End If
			
			sNomeTabelaAuxiliar = "cipa_Edital_Candidatura"
			
            sSelect = sSelect & ""
			
			
			Report1.SetFormula("NomEmpr= '" & Replace(CR77LibLogin.HSIS.NomeEmpresa, "'", "''") & "'", 0)
			Report1.SetFormula("maskImpLot= '" & sLinha & "'", 1)
			Report1.SetFormula("Dia= '" & VB.Day(txtDataConvocacao.FormattedText) & "'", 2)
			Report1.SetFormula("Mes= '" & VB.Month(txtDataConvocacao.FormattedText) & "'", 3)
			Report1.SetFormula("Ano= '" & VB.Year(txtDataConvocacao.FormattedText) & "'", 4)
			Report1.SetFormula("Vigencia= '" & VB.Year(txeDataInicio.FormattedText) & "/" & VB.Year(txeDataFim.FormattedText) & "'", 5)
			
			
			Report1.SetFormula("Responsavel= '" & CR77Lib.oModObj.CR_fGetResponCipa(CR77LibLogin.HSIS.CodEmpresa, iNroFilial) & "'", 6)
			' The registration location is upper-cased and its quotes doubled before it is
			' embedded.
			Report1.SetFormula("LocalInscricao= '" & Replace(UCase(txtLocalEleicao.Text), "'", "''") & "'", 7)
			
			
			' Hour and registration date are passed as the masked text the user typed, not
			' reformatted.
			Report1.SetFormula("HrConvocacao= '" & txtHrconvocacao.FormattedText & "'", 8)
			Report1.SetFormula("DataInsc= '" & txtDataInsc.FormattedText & "'", 9)
			
			
		ElseIf opProcEleitoral(4).Value = True Then 
			
			' The candidate form needs three valid dates: the emission date and the start and end
			' of the registration period.
			If Not VBLibrary.VB6Methods.IsDate6(txtdataFicha.FormattedText) Then
				VBLibrary.VB6Methods.MsgBox6("Informe a data de emissão da ficha de inscrição do candidato!", MsgBoxStyle.Information, Nothing)
				txtdataFicha.SetFocus()
				GoTo Fim
			End If
			
			If Not VBLibrary.VB6Methods.IsDate6(txtIniFicha.FormattedText) Then
				VBLibrary.VB6Methods.MsgBox6("Informe a data inicial do periodo de inscrição!", MsgBoxStyle.Information, Nothing)
				txtIniFicha.SetFocus()
				GoTo Fim
			End If
			
			If Not VBLibrary.VB6Methods.IsDate6(txtFimFicha.FormattedText) Then
				VBLibrary.VB6Methods.MsgBox6("Informe a data final do periodo de inscrição!", MsgBoxStyle.Information, Nothing)
				txtFimFicha.SetFocus()
				GoTo Fim
			End If
			
			sNomeTabelaAuxiliar = "cipa_Ficha_candidato"

            sSelect = sSelect & ""
			Report1.SetFormula("NomEmpr= '" & Replace(CR77LibLogin.HSIS.NomeEmpresa, "'", "''") & "'", 0)
			Report1.SetFormula("maskImpLot= '" & sLinha & "'", 1)
			' Format6 with "long date" spells the emission date out in the regional long format,
			' while the period limits below stay as typed.
			Report1.SetFormula("DataFicha= '" & VBLibrary.VB6Methods.Format6(txtdataFicha.FormattedText, "long date", 0, 0) & "'", 2)
			Report1.SetFormula("IniFicha= '" & txtIniFicha.FormattedText & "'", 3)
			Report1.SetFormula("FimFicha= '" & txtFimFicha.FormattedText & "'", 4)
			Report1.SetFormula("Vigencia= '" & VB.Year(txeDataInicio.FormattedText) & "/" & VB.Year(txeDataFim.FormattedText) & "'", 5)
			
		ElseIf opProcEleitoral(3).Value = True Then 
			
			If txtEleicao.Text = "" Then
				VBLibrary.VB6Methods.MsgBox6("Informe o local onde será realizada a votação!", MsgBoxStyle.Information, Nothing)
				txtEleicao.SetFocus()
				GoTo Fim
			End If
			
			sNomeTabelaAuxiliar = "cipa_Edital_Eleicao"

			' Only members with cipSituacao = 1 appear on the voting edital. The divulgation and
			' installation documents below take the opposite set (<> 1).
			sSelect = sSelect & " AND {SAU_CIPA_MEMBRO.cipSituacao} = 1 "

			Report1.SetFormula("NomEmpr= '" & Replace(CR77LibLogin.HSIS.NomeEmpresa, "'", "''") & "'", 0)
			Report1.SetFormula("maskImpLot= '" & sLinha & "'", 1)
			' DataDia uses the current system date, not a field from the form.
			Report1.SetFormula("DataDia= '" & VBLibrary.VB6Methods.Format6(Today, "long date", 0, 0) & "'", 2)
			Report1.SetFormula("Eleicao= '" & Replace(UCase(txtEleicao.Text), "'", "''") & "'", 3)
			Report1.SetFormula("Vigencia= '" & VB.Year(txeDataInicio.FormattedText) & "/" & VB.Year(txeDataFim.FormattedText) & "'", 4)
			
			Report1.SetFormula("Responsavel= '" & CR77Lib.oModObj.CR_fGetResponCipa(CR77LibLogin.HSIS.CodEmpresa, iNroFilial) & "'", 5)
			
		ElseIf opProcEleitoral(6).Value = True Then 
			
			sNomeTabelaAuxiliar = "Cipa_Cedula_Eleicao"

            sSelect = sSelect & ""
			
			Report1.SetFormula("NomEmpr= '" & Replace(CR77LibLogin.HSIS.NomeEmpresa, "'", "''") & "'", 0)
			Report1.SetFormula("maskImpLot= '" & sLinha & "'", 1)
			Report1.SetFormula("Vigencia= '" & VB.Year(txeDataInicio.FormattedText) & "/" & VB.Year(txeDataFim.FormattedText) & "'", 3)
			
			
		ElseIf opProcEleitoral(5).Value = True Then 
			
			' The SAU_CIPA_COLABORADORES table must exist before the voter list is produced. When
			' it does not, the user is told to run the indicated service and nothing prints.
			If Not fSeJaExisteTabela((("SAU_CIPA_COLABORADORES"))) Then
				VBLibrary.VB6Methods.MsgBox6("ATENÇÃO - Execute o serviço nº 659", MsgBoxStyle.Exclamation, Nothing)
				GoTo Fim
			End If
			
			' pListaColaboradores runs before the report is opened, so its work is done before the
			' report run.
			Call pListaColaboradores()
			
			sNomeTabelaAuxiliar = "cipa_Lista_Eleitores"

            sSelect = sSelect & ""
			
			Report1.SetFormula("NomEmpr= '" & Replace(CR77LibLogin.HSIS.NomeEmpresa, "'", "''") & "'", 0)
			Report1.SetFormula("maskImpLot= '" & sLinha & "'", 1)
			
			Report1.SetFormula("Vigencia= '" & VB.Year(txeDataInicio.FormattedText) & "/" & VB.Year(txeDataFim.FormattedText) & "'", 2)
			
		ElseIf opProcEleitoral(7).Value = True Then 
			
			If txtHrIni.Text = "" Then
				VBLibrary.VB6Methods.MsgBox6("Informe a hora de inicio da eleição!", MsgBoxStyle.Information, Nothing)
				txtHrIni.SetFocus()
				GoTo Fim
			End If
			
			If txtHrFim.Text = "" Then
				VBLibrary.VB6Methods.MsgBox6("Informe a hora de fim da eleição!", MsgBoxStyle.Information, Nothing)
				txtHrFim.SetFocus()
				GoTo Fim
			End If
			
			' Attendance must be numeric. The blank and null vote fields further down are passed
			' as typed, with only their quotes doubled.
			If Not VBLibrary.VB6Methods.IsNumeric6(txtPresenca.Text) Then
				VBLibrary.VB6Methods.MsgBox6("Informe o número de colaboradores que comparecerm a eleição!", MsgBoxStyle.Information, Nothing)
				txtPresenca.SetFocus()
				GoTo Fim
			End If
			
			sNomeTabelaAuxiliar = "cipa_Edital_Ata_Eleicao"

            sSelect = sSelect & ""
			
			Report1.SetFormula("NomEmpr= '" & Replace(CR77LibLogin.HSIS.NomeEmpresa, "'", "''") & "'", 0)
			Report1.SetFormula("maskImpLot= '" & sLinha & "'", 1)
			Report1.SetFormula("HrIni= '" & txtHrIni.FormattedText & "'", 2)
			Report1.SetFormula("HrFim= '" & txtHrFim.FormattedText & "'", 3)
			
			Report1.SetFormula("Presenca= '" & Replace(txtPresenca.Text, "'", "''") & "'", 4)
			Report1.SetFormula("Ocorrencia= '" & Replace(UCase(txtOcorrencia.Text), "'", "''") & "'", 5)
			
			Report1.SetFormula("Dia= '" & VB.Day(txtDataVotacao.FormattedText) & "'", 6)
			Report1.SetFormula("Mes= '" & VB.Month(txtDataVotacao.FormattedText) & "'", 7)
			Report1.SetFormula("Ano= '" & VB.Year(txtDataVotacao.FormattedText) & "'", 8)
			Report1.SetFormula("Brancos= '" & Replace(txVotosBrancos.Text, "'", "''") & "'", 9)
			Report1.SetFormula("Nulos= '" & Replace(txVotosNulos.Text, "'", "''") & "'", 10)
			Report1.SetFormula("Vigencia= '" & VB.Year(txeDataInicio.FormattedText) & "/" & VB.Year(txeDataFim.FormattedText) & "'", 11)
			
		ElseIf opProcEleitoral(8).Value = True Then 
			
			sNomeTabelaAuxiliar = "cipa_Edital_Divulgacao"
			
			
			sSelect = sSelect & " AND {SAU_CIPA_MEMBRO.cipSituacao} <> 1 "

			Report1.SetFormula("NomEmpr= '" & Replace(CR77LibLogin.HSIS.NomeEmpresa, "'", "''") & "'", 0)
			Report1.SetFormula("maskImpLot= '" & sLinha & "'", 1)
			Report1.SetFormula("Dia= '" & VB.Day(txtDataVotacao.FormattedText) & "'", 2)
			Report1.SetFormula("Mes= '" & VB.Month(txtDataVotacao.FormattedText) & "'", 3)
			Report1.SetFormula("Ano= '" & VB.Year(txtDataVotacao.FormattedText) & "'", 4)
			Report1.SetFormula("DataFicha= '" & VBLibrary.VB6Methods.Format6(txtDataVotacao.FormattedText, "long date", 0, 0) & "'", 5)
			Report1.SetFormula("Vigencia= '" & VB.Year(txeDataInicio.FormattedText) & "/" & VB.Year(txeDataFim.FormattedText) & "'", 6)
			Report1.SetFormula("Responsavel= '" & CR77Lib.oModObj.CR_fGetResponCipa(CR77LibLogin.HSIS.CodEmpresa, iNroFilial) & "'", 7)
			
			
			
		ElseIf opProcEleitoral(9).Value = True Then 
			
			' The training minute needs a valid date and a non-empty period text. That text is
			' embedded with its quotes doubled.
			If Not VBLibrary.VB6Methods.IsDate6(txtDataAta.FormattedText) Then
				VBLibrary.VB6Methods.MsgBox6("Informe a data da ata de treinamento da CIPA!", MsgBoxStyle.Information, Nothing)
				txtDataAta.SetFocus()
				GoTo Fim
			End If
			
			If txtTreinamento.Text = "" Then
				VBLibrary.VB6Methods.MsgBox6("Informe o periodo do treinamento da CIPA!", MsgBoxStyle.Information, Nothing)
				txtTreinamento.SetFocus()
				GoTo Fim
			End If
			
			sNomeTabelaAuxiliar = "cipa_Ata_treinamento"

            sSelect = sSelect & ""
			
			Report1.SetFormula("NomEmpr= '" & Replace(CR77LibLogin.HSIS.NomeEmpresa, "'", "''") & "'", 0)
			Report1.SetFormula("maskImpLot= '" & sLinha & "'", 1)
			Report1.SetFormula("Dia= '" & VB.Day(txtDataAta.FormattedText) & "'", 2)
			Report1.SetFormula("Mes= '" & VB.Month(txtDataAta.FormattedText) & "'", 3)
			Report1.SetFormula("Ano= '" & VB.Year(txtDataAta.FormattedText) & "'", 4)
			Report1.SetFormula("Treinamento= '" & Replace(txtTreinamento.Text, "'", "''") & "'", 5)
			
			Report1.SetFormula("Vigencia= '" & VB.Year(txeDataInicio.FormattedText) & "/" & VB.Year(txeDataFim.FormattedText) & "'", 6)
			
		ElseIf opProcEleitoral(10).Value = True Then 
			
			sNomeTabelaAuxiliar = "cipa_Ata_instalacao"
			
			
			sSelect = sSelect & " AND {SAU_CIPA_MEMBRO.cipSituacao} <> 1 "

			Report1.SetFormula("NomEmpr= '" & Replace(CR77LibLogin.HSIS.NomeEmpresa, "'", "''") & "'", 0)
			Report1.SetFormula("maskImpLot= '" & sLinha & "'", 1)
			' The installation minute takes its day, month and year from the mandate start date.
			Report1.SetFormula("Dia= '" & VB.Day(txeDataInicio.FormattedText) & "'", 2)
			Report1.SetFormula("Mes= '" & VB.Month(txeDataInicio.FormattedText) & "'", 3)
			Report1.SetFormula("Ano= '" & VB.Year(txeDataInicio.FormattedText) & "'", 4)
			Report1.SetFormula("Vigencia= '" & VB.Year(txeDataInicio.FormattedText) & "/" & VB.Year(txeDataFim.FormattedText) & "'", 5)
			
			Report1.SetFormula("Responsavel= '" & CR77Lib.oModObj.CR_fGetResponCipa(CR77LibLogin.HSIS.CodEmpresa, iNroFilial) & "'", 6)
			
		Else
			
			
			' Reached only when none of the tested opProcEleitoral options is set.
			If opGestaoCipa(0).Value = True Then
				
				sNomeTabelaAuxiliar = "cipa_Cronograma"

                sSelect = sSelect & ""
				
				
				Report1.SetFormula("NomEmpr= '" & Replace(CR77LibLogin.HSIS.NomeEmpresa, "'", "''") & "'", 0)
				Report1.SetFormula("maskImpLot= '" & sLinha & "'", 1)
				
				Report1.SetFormula("Vigencia= '" & VB.Year(txeDataInicio.FormattedText) & "/" & VB.Year(txeDataFim.FormattedText) & "'", 2)
				
			ElseIf opGestaoCipa(1).Value = True Then 
				
				sNomeTabelaAuxiliar = "cipa_Reunioes"

                sSelect = sSelect & ""
				
				
				Report1.SetFormula("NomEmpr= '" & Replace(CR77LibLogin.HSIS.NomeEmpresa, "'", "''") & "'", 0)
				Report1.SetFormula("maskImpLot= '" & sLinha & "'", 1)
				
				Report1.SetFormula("Vigencia= '" & VB.Year(txeDataInicio.FormattedText) & "/" & VB.Year(txeDataFim.FormattedText) & "'", 2)
				
			ElseIf opGestaoCipa(2).Value = True Then 
				
				sNomeTabelaAuxiliar = "cipa_Recibo_DRT"

                sSelect = sSelect & ""
				
				Report1.SetFormula("NomEmpr= '" & Replace(CR77LibLogin.HSIS.NomeEmpresa, "'", "''") & "'", 0)
				Report1.SetFormula("maskImpLot= '" & sLinha & "'", 1)
				' The DRT receipt spells out the mandate start date in long form.
				Report1.SetFormula("DataFicha= '" & VBLibrary.VB6Methods.Format6(txeDataInicio.FormattedText, "long date", 0, 0) & "'", 2)
				Report1.SetFormula("Vigencia= '" & VB.Year(txeDataInicio.FormattedText) & "/" & VB.Year(txeDataFim.FormattedText) & "'", 3)
				
				
			ElseIf opGestaoCipa(3).Value = True Then 
				
				If Not VBLibrary.VB6Methods.IsDate6(txtDataReuOrd.FormattedText) Then
					VBLibrary.VB6Methods.MsgBox6("Informe a data de realização da reunião ordinária!", MsgBoxStyle.Information, Nothing)
					txtDataReuOrd.SetFocus()
					GoTo Fim
				End If
				
				sNomeTabelaAuxiliar = "cipa_Edital_Convocacao"

				' The meeting date is formatted as year, month and day separated by commas inside
				' Date(...). This makes the filter a date comparison, independent of the regional
				' order in which the user typed the date.
				sSelect = sSelect & " AND {SAU_CIPA_REUNIAO_ORD.croDataReuniao} = Date(" & VBLibrary.VB6Methods.Format6(txtDataReuOrd.FormattedText, "yyyy,mm,dd", 0, 0) & ")"
				
				Report1.SetFormula("NomEmpr= '" & Replace(CR77LibLogin.HSIS.NomeEmpresa, "'", "''") & "'", 0)
				Report1.SetFormula("maskImpLot= '" & sLinha & "'", 1)
				
				Report1.SetFormula("Vigencia= '" & VB.Year(txeDataInicio.FormattedText) & "/" & VB.Year(txeDataFim.FormattedText) & "'", 2)
				
			ElseIf opGestaoCipa(6).Value = True Then 
				
				If Not VBLibrary.VB6Methods.IsDate6(txtDataReuOrd.FormattedText) Then
					VBLibrary.VB6Methods.MsgBox6("Informe a data de realização da reunião ordinária!", MsgBoxStyle.Information, Nothing)
					txtDataReuOrd.SetFocus()
					GoTo Fim
				End If
				
				sNomeTabelaAuxiliar = "cipa_Controle_Reuniao"

				' Unlike the convocation edital, this branch compares against
				' croDataReuniaoEfetiva, the actual meeting date field.
				sSelect = sSelect & " AND {SAU_CIPA_REUNIAO_ORD.croDataReuniaoEfetiva} = Date(" & VBLibrary.VB6Methods.Format6(txtDataReuOrd.FormattedText, "yyyy,mm,dd", 0, 0) & ")"
				
				Report1.SetFormula("NomEmpr= '" & Replace(CR77LibLogin.HSIS.NomeEmpresa, "'", "''") & "'", 0)
				Report1.SetFormula("maskImpLot= '" & sLinha & "'", 1)
				
				Report1.SetFormula("Vigencia= '" & VB.Year(txeDataInicio.FormattedText) & "/" & VB.Year(txeDataFim.FormattedText) & "'", 2)
				
			ElseIf opGestaoCipa(4).Value = True Then 
				
				If Not VBLibrary.VB6Methods.IsDate6(txtDataReuOrd.FormattedText) Then
					VBLibrary.VB6Methods.MsgBox6("Informe a data de realização da reunião ordinária!", MsgBoxStyle.Information, Nothing)
					txtDataReuOrd.SetFocus()
					GoTo Fim
				End If
				
				sNomeTabelaAuxiliar = "cipa_Ata_Ordinaria"

				sSelect = sSelect & " AND {SAU_CIPA_REUNIAO_ORD.croDataReuniaoEfetiva} = Date(" & VBLibrary.VB6Methods.Format6(txtDataReuOrd.FormattedText, "yyyy,mm,dd", 0, 0) & ")"
				
				Report1.SetFormula("NomEmpr= '" & Replace(CR77LibLogin.HSIS.NomeEmpresa, "'", "''") & "'", 0)
				Report1.SetFormula("maskImpLot= '" & sLinha & "'", 1)
				Report1.SetFormula("Dia= '" & VB.Day(txtDataReuOrd.FormattedText) & "'", 2)
				Report1.SetFormula("Mes= '" & VB.Month(txtDataReuOrd.FormattedText) & "'", 3)
				Report1.SetFormula("Ano= '" & VB.Year(txtDataReuOrd.FormattedText) & "'", 4)
				
				' Attendance is fetched for the company, the CIPA and the meeting date as typed.
				Report1.SetFormula("Presenca= '" & CR77Lib.oModObj.CR_fGetPresencaCipa(CR77LibLogin.HSIS.CodEmpresa, O_SAU.P_cipCodCIPA, txtDataReuOrd.FormattedText) & "'", 5)
				
				sTexto = CR77Lib.oModObj.CR_fGetTextoAtaCipa(CR77LibLogin.HSIS.CodEmpresa, O_SAU.P_cipCodCIPA, txtDataReuOrd.FormattedText)
				' CR/LF pairs are replaced with "&" so the minute text fits in a single-line
				' quoted literal. CR_fCheckTexto then processes the result before it is embedded.
				sTexto = Replace(sTexto, vbCrLf, "&")
				Report1.SetFormula("TextoAux= '" & CR77Lib.oLib.CR_fCheckTexto(sTexto) & "'", 6)
				
				Report1.SetFormula("Vigencia= '" & VB.Year(txeDataInicio.FormattedText) & "/" & VB.Year(txeDataFim.FormattedText) & "'", 7)
				
			ElseIf opGestaoCipa(5).Value = True Then 
				
				If Not VBLibrary.VB6Methods.IsDate6(txtDataReuOrd.FormattedText) Then
					VBLibrary.VB6Methods.MsgBox6("Informe a data de realização da reunião extraordinária!", MsgBoxStyle.Information, Nothing)
					txtDataReuOrd.SetFocus()
					GoTo Fim
				End If
				
				sNomeTabelaAuxiliar = "cipa_Ata_Extraordinaria"

				' The extraordinary meeting filters on the date field of its own minute table,
				' SAU_CIPA_REUNIAO_EXTR_ATA.
				sSelect = sSelect & " AND {SAU_CIPA_REUNIAO_EXTR_ATA.CREDATAREUNIAO} = Date(" & VBLibrary.VB6Methods.Format6(txtDataReuOrd.FormattedText, "yyyy,mm,dd", 0, 0) & ")"
				
				Report1.SetFormula("NomEmpr= '" & Replace(CR77LibLogin.HSIS.NomeEmpresa, "'", "''") & "'", 0)
				Report1.SetFormula("maskImpLot= '" & sLinha & "'", 1)
				Report1.SetFormula("Dia= '" & VB.Day(txtDataReuOrd.FormattedText) & "'", 2)
				Report1.SetFormula("Mes= '" & VB.Month(txtDataReuOrd.FormattedText) & "'", 3)
				Report1.SetFormula("Ano= '" & VB.Year(txtDataReuOrd.FormattedText) & "'", 4)
				
				sTexto = CR77Lib.oModObj.CR_fGetTextoAtaCipaExtra(CR77LibLogin.HSIS.CodEmpresa, O_SAU.P_cipCodCIPA, txtDataReuOrd.FormattedText)
				sTexto = Replace(sTexto, vbCrLf, "&")
				
				Report1.SetFormula("TextoAux= '" & CR77Lib.oLib.CR_fCheckTexto(sTexto) & "'", 5)
				
				Report1.SetFormula("Vigencia= '" & VB.Year(txeDataInicio.FormattedText) & "/" & VB.Year(txeDataFim.FormattedText) & "'", 6)
				
				
				
			Else
				
				sNomeTabelaAuxiliar = "cipa_Relacao"
				
                sSelect = sSelect & ""
				
				Report1.SetFormula("NomEmpr= '" & Replace(CR77LibLogin.HSIS.NomeEmpresa, "'", "''") & "'", 0)
				Report1.SetFormula("maskImpLot= '" & sLinha & "'", 1)
				Report1.SetFormula("Vigencia= '" & VB.Year(txeDataInicio.FormattedText) & "/" & VB.Year(txeDataFim.FormattedText) & "'", 3)
			End If
			
			
			
		End If
		
		
		
		
		' The selection formula is assigned once, after the chosen branch has appended its
		' conditions.
		Report1.SelectionFormula = sSelect
		
		' CR_f76MontaNomeExterno turns the short name chosen by the branch into the report file
		' name.
		sSupportFile = CR77Lib.CR_f76MontaNomeExterno(sNomeTabelaAuxiliar, False, 0)
		
		
		
		Report1.ReportFileName = sSupportFile
		
		' Action(1) runs the report. A False result shows the report control's own error code and
		' message rather than raising an error.
		If Not Report1.Action(1) Then
			Call CR77Lib.oErr.CR_ExibeErros(Report1.CodErro, Report1.MsgErro, 16, "Impressão", 0)
		End If
		
		
		
' Restores the default cursor on every path that set the hourglass.
Fim: 
		MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
		Exit Sub
' Shows the runtime error number and description, then resumes at Fim so the cursor is reset and
' the routine exits.
TrataErro: 
		Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Impressão", 0)
		Resume Fim
		Resume 
	End Sub
	
End Class
