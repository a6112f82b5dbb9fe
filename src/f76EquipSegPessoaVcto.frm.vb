Option Strict Off
Option Explicit On

Imports VBLibrary.VB6Methods
Imports VBLibrary.VB6VariantMethods
Imports VBLibrary.VB6ArrayMethods

Partial Friend Class f76EquipSegPessoaVcto
	Inherits VBLibrary.VB6Form
	
	'**************************************************************************************
	'* METHOD      : f76EquipSegPessoaVcto
	'* DESCRIPTION : Emissao de Equipamentos Vencidos/Ausentes
	'* CREATED     : 03/01/2005
	'**************************************************************************************
	
	
	Dim P_eqvCodEquip As String = ""
	''' <summary>
	''' 1 = company, 2 = branch, 3 = current person. It is set in optOpc_Click and passed as Opcao.
	''' </summary>
	Dim P_eqvOpcao As Short
	Dim oSauEqVc As New oSauEqpVenc
	Dim oSauMpEpi As New oSauLotCargoEpi
	Dim oEqpPess As New oSauEqpPess
	Dim oSauMpRsEpi As New oSauMpRsEqp
	Dim matri_filial As Short
	
	Dim Report1 As New CRRelMgr80.CRGerenciadorRelatorios
	
	'**************************************************************************************
	'* METHOD      : fVerifVenc
	'* DESCRIPTION : Calcula Data de Vencimento e se a mesma é vencida
	'* CREATED     : 30/11/2004
	'**************************************************************************************
	Private Function fVerifVenc(ByVal dtUltEqp As Object, ByVal pPeriodic As Object, ByVal pdtAdm As Object, ByVal pValidadeEquip As Object, ByRef pDtVcto As Object) As Object
		
		
		' Returns 1 when the item is still valid on the check date, or when its validity is 0,
		' which never expires. Returns 0 when it has expired. pDtVcto receives the last valid day,
		' and is cleared when validity is 0 (no due date).
		Dim dtVencEqp As Object = Nothing
		
		If pValidadeEquip = 0 Then
			pDtVcto = Nothing
			fVerifVenc = 1
		Else
			' Periodicity 1 counts the validity in days; any other value counts it in months.
			If pPeriodic = 1 Then 'Dia
				dtVencEqp = DateAdd6("d", pValidadeEquip, dtUltEqp)
			Else
				dtVencEqp = DateAdd6("m", pValidadeEquip, dtUltEqp)
			End If
			
			'Verifica se as Datas estão corretas
			If Format6(dtVencEqp, "yyyy/mm/dd") > Format6(txeDtVerif.FormattedText, "yyyy/mm/dd") Then
				' Dates are compared as zero-padded year/month/day strings, which sort in calendar
				' order. A due date equal to the check date already counts as expired.
				fVerifVenc = 1
			Else
				fVerifVenc = 0
			End If
			
			' The due date is the first day out of validity, so the day before is reported.
			' Example: delivered on the 10th with 3 days of validity, due on the 13th, reported
			' valid through the 12th.
			pDtVcto = DateAdd6("d", - 1, dtVencEqp)
			
		End If
		
	End Function
	
	
	Private Sub sImprime()
		
		Dim sPessoas As String
		
		'Impressão para Empresa/Filial/Pessoa
		Dim sRelFilter As String
		
		Dim sFornEntr As String
		
		Dim iPessoa As Short
		
		Dim dtVencEqp, dtVcto As String
		
		Dim iDtVcto As Short
		
		Dim iQtdeRegs As Integer
		Dim fInc As Single
		Dim iNroReg As Integer
		
		Dim iNroQbrLot As Short
		Dim iTabQbrLot() As Short
		Dim iQtdQbr As Short
		
		Dim sCodCargo As String
		
		Dim i, ii, iv, ivv As Short
		Dim sDtEntrega As String
		
		Dim iQtEquip As Short
		Dim sTabEquip() As String
		Dim sTabTpEquip() As String
		
		Dim iSituacao As Short
		
		Dim sTipoPes, sTipo As String
		
		On Error GoTo Err_Impr
		
		'CONFERE SE FOI MARCADA VERIFICAÇÃO DE 1 EQUIPAMENTO ESPECIFICO
		'  SE TEM EQUIPAMENTO
		If opVerif(1).Value Then
			' The box is disabled and filled from the picklist, so empty means no equipment was
			' picked.
			If Trim(txEquipEspecifico.Text) = "" Then
				Call CR77Lib.oErr.CR_Msg(24, 64, "Crítica")
				cmdPlist(0).SetFocus()
				Exit Sub
			End If
		End If
		'    'CONFERE SE COMPLETOU UMA DATA DE VERIFICACAO
		If Not CR77Lib.oLib.CR_fIsDate(txeDtVerif.FormattedText) Then
			Call CR77Lib.oErr.CR_Msg(22, 64, "Crítica")
			txeDtVerif.SetFocus()
			Exit Sub
		End If
		
		' Tipo de Quebra de Lotação
		iNroQbrLot = CR77Lib.oModObj.CR_fNroQbrLot
		If iNroQbrLot = 0 Then
			Call CR77Lib.oErr.CR_Msg(606, 16, "Crítica")
			Exit Sub
		End If
		ReDim iTabQbrLot(iNroQbrLot)
		
		For i = 1 To iNroQbrLot
			' Index 0 stays unused. Entry 1 takes the position of the last break level and the
			' last entry that of the first, so the map is tried from the last level back. Each
			' position is used as a prefix length of the person's lotação.
			iTabQbrLot(i) = CR77Lib.oModObj.CR_fNroPosLot((iNroQbrLot - i) + 1)
		Next i
		
		'Verifica se selecionou qdo o tipo de impressão é por filial
		If optOpc(1).Value And Val(cbFilial.Text) <= 0 Then
			MsgBox6("selecione uma filial", MsgBoxStyle.Critical)
			cbFilial.SetFocus()
			Exit Sub
		End If
		O_SAU.P_eqpNrofilial = CShort(cbFilial.Text)
		
		Me.MousePointer = 11
		CR77Lib.oAudit.CR_Registra("Equipamentos Vencidos/Ausentes")
		
		'UPGRADE_NOTE: Object oSauEqVc may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
		With oSauEqVc
			.CodEmpresa = HSIS.CodEmpresa
			' This call must stay ahead of the loop, which writes this run's rows through the same
			' object with Salva.
			.Exclui()
		End With
		
		
		With oSauEqVc
			.CodEmpresa = HSIS.CodEmpresa
			.Filial = O_SAU.P_eqpNrofilial
			.Opcao = P_eqvOpcao
			.CodPessoa = O_SAU.P_eqvCodPessoa
			iQtdeRegs = .NroRegistros
		End With
		' With no person in scope, the message is shown and the routine leaves through Exit_Impr,
		' so the progress bar and pointer are reset.
		If iQtdeRegs = 0 Then
			Call CR77Lib.oErr.CR_Msg(289, 64, "Crítica")
			GoTo Exit_Impr
		End If
		
		' The count only drives the progress bar. Example: 400 people give fInc = 0.25, so after
		' 200 people the bar shows 50.
		fInc = 100 / iQtdeRegs
		iNroReg = 0
		
		'UPGRADE_NOTE: Object oSauEqVc may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
		With oSauEqVc
			.CodEmpresa = HSIS.CodEmpresa
			.Filial = O_SAU.P_eqpNrofilial
			.Opcao = P_eqvOpcao
			.CodPessoa = O_SAU.P_eqvCodPessoa
			.MontaSet()
		End With
		
		Call CR77LibView.CR_fSetProgresso("Equipamentos Vencidos/Ausentes", 2, "Inicializando...", "", 0)
		
		Do While oSauEqVc.Retorno = 0
			ivv = 0
			ReDim sTabEquip(0)
			ReDim sTabTpEquip(0)
			' The cargo is looked up once per person and reused for every map query.
			sCodCargo = CR77Lib.oModObj.CR_f76GetCodCargoPessoa(oSauEqVc.CodPessoa)
			
			With oSauMpEpi
				.CodEmpresa = HSIS.CodEmpresa
				' The map is looked up first with the person's branch, then with branch 0. Inside
				' that, each break level is tried, and each level with the person's cargo and with
				' cargo "0". With 3 levels that is 2 x 3 x 2 = 12 queries per person.
				For ii = 1 To 2
					' Faz sempre 1o com filial e 2o sem filial
					.NroFilial = If(ii = 1, oSauEqVc.NroFilial, 0)
					
					'Laco para todas as Quebras
					For iv = 1 To iNroQbrLot
						.CodLotacao = VB.Left(oSauEqVc.CodLotacao, iTabQbrLot(iv))
						For i = 1 To 2
							.CodCargo = If(i = 1, sCodCargo, "0")
							.CodEquipamento = If(opVerif(1).Value, P_eqvCodEquip, "")
							.TotalSet = False
							.MontaSet()
							Do While .Retorno = 0
								With oEqpPess
									.CodPessoa = oSauEqVc.CodPessoa
									.CodEmpresa = HSIS.CodEmpresa
									.CodEquipamento = oSauMpEpi.CodEquipamento
									.TipoEquip = oSauMpEpi.TipoEquip
									.TotalSet = True
									' With descending order, the first row read is the one whose
									' DataEntrega the due date is counted from.
									.OrdemSet = 2 'Ordem Decrescente
									.VerifVctoEpi = O_SAU.O_Opcoes.VerifVctoEpi
									.MontaSet()
									' No delivery found leaves sDtEntrega empty, which marks the
									' item absent.
									If .Retorno = 0 Then
										sDtEntrega = .DataEntrega
									Else
										sDtEntrega = ""
									End If
								End With
								
								With oSauEqVc
									.CodEmpresa = HSIS.CodEmpresa
									.CodPessoa = oSauEqVc.CodPessoa
									' ivv numbers this person's recorded items from 1. Index 0 of
									' both tables stays empty, and the checks below start at 1.
									ivv = ivv + 1
									' Records the delivered code when a delivery was found, else
									' the map's code, so the second pass can recognise the item.
									If oEqpPess.Retorno = 0 Then 'Último Equip encontrado na tabela de Equip x Pessoa
										.CodEquipamento = oEqpPess.CodEquipamento
										ReDim Preserve sTabEquip(ivv)
										sTabEquip(ivv) = oEqpPess.CodEquipamento
									Else 'Último Equip encontrado na tabela do MP
										.CodEquipamento = oSauMpEpi.CodEquipamento
										ReDim Preserve sTabEquip(ivv)
										sTabEquip(ivv) = oSauMpEpi.CodEquipamento
									End If
									.DataEntrega = oEqpPess.DataEntrega
									.DataDevolucao = oEqpPess.DataDevolucao
									
									'Adicionar o TIPO DE EQUIP na tab
									ReDim Preserve sTabTpEquip(ivv)
									sTabTpEquip(ivv) = oSauMpEpi.TipoEquip 'coloca o tipo do equip p/ verificar válidade por subgrupo
									If sDtEntrega = "" Then
										' Codes 1 to 3 (absent, expired, OK) are for items the map
										' expects. Codes 4 to 6 below mean the same for items
										' delivered outside the map.
										.CodSituacao = 1 'Equipamento Ausente
										.DenomSituacao = "Ausente"
										.DataEntrega = ""
										.DataDevolucao = ""
										.DataVcto = ""
									Else
										
										'Alterar para o oEqpPess
										iDtVcto = fVerifVenc(sDtEntrega, oEqpPess.TpValidade, .DtInicioContrato, oEqpPess.ValidadeEquipamento, dtVcto)
										
										
										' fVerifVenc returns 0 for expired.
										If iDtVcto = 0 Then 'Equip VENCIDO
											.CodSituacao = 2
											.DenomSituacao = "Vencido"
											.DataVcto = dtVcto
										Else 'Equip OK
											.CodSituacao = 3
											.DenomSituacao = "OK"
											.DataVcto = dtVcto
										End If
									End If
									.BuscaChave()
									.Salva(1)
								End With
								
								oSauMpEpi.LeProximo()
							Loop 'oSauMpEpi
						Next i
					Next iv
				Next ii
			End With 'oSauMpEpi
			
			With oEqpPess
				.CodPessoa = oSauEqVc.CodPessoa
				.CodEmpresa = HSIS.CodEmpresa
				.CodEquipamento = If(opVerif(1).Value, P_eqvCodEquip, "")
				.TotalSet = True
				.OrdemSet = 2 'Ordem Decrescente
				' This second pass reads every delivery the person has, with the option fixed at 1
				' here, while the first pass uses the configured option. Items the map pass
				' already recorded are skipped, so only equipment outside the map gets codes 4 to
				' 6.
				.VerifVctoEpi = 1
				.MontaSet()
				Do While .Retorno = 0
					
					'Verifica se o Equip já foi tratado (atraves do Array sTabEquip)
					For i = 1 To CInt(UBound6(sTabEquip, 1))
						
						' With the option at 1, an item counts as handled when its equipment code
						' matches. Otherwise any recorded item of the same equipment type covers
						' it.
						If O_SAU.O_Opcoes.VerifVctoEpi = 1 Then
							If oEqpPess.CodEquipamento = CStr(sTabEquip(i)) Then ' Ja foi tratado
								' Goes straight to reading the next delivery, so nothing is
								' written for this item.
								GoTo Proximo
							End If
						Else
							If oEqpPess.TipoEquip = CStr(sTabTpEquip(i)) Then
								GoTo Proximo
							End If
						End If
						
					Next i
					
					'Caso Resto do Loop não tenha executado ---> Equip da Pessoa não tratado
					'Verificar a situação do equipamento
					With oSauEqVc
						.CodEmpresa = HSIS.CodEmpresa
						.CodPessoa = oSauEqVc.CodPessoa
						.CodEquipamento = oEqpPess.CodEquipamento
						.DataEntrega = oEqpPess.DataEntrega
						.DataDevolucao = oEqpPess.DataDevolucao
						'Adicionar o TIPO DE EQUIP na tab
						iQtEquip = UBound6(sTabEquip, 1) + 1
						ReDim Preserve sTabEquip(iQtEquip)
						sTabEquip(iQtEquip) = oEqpPess.CodEquipamento
						ReDim Preserve sTabTpEquip(iQtEquip)
						sTabTpEquip(iQtEquip) = oEqpPess.TipoEquip
						sDtEntrega = oEqpPess.DataEntrega
						If sDtEntrega = "" Then 'Equipamento Ausente
							.CodSituacao = 4 'Equipamento Ausente
							.DenomSituacao = "Ausente"
							.DataVcto = ""
						Else
							'Alterar para o oEqpPess
							iDtVcto = fVerifVenc(sDtEntrega, oEqpPess.TpValidade, .DtInicioContrato, oEqpPess.ValidadeEquipamento, dtVcto)
							If iDtVcto = 1 Then 'Equip OK
								.CodSituacao = 6
								.DenomSituacao = "OK"
								.DataVcto = dtVcto
							Else 'Equip VENCIDO
								.CodSituacao = 5
								.DenomSituacao = "Vencido"
								.DataVcto = dtVcto
							End If
						End If
						.BuscaChave()
						.Salva(1)
					End With
Proximo: 
					oEqpPess.LeProximo()
				Loop 'oEqpPess
			End With 'oSauEqpPess
			iNroReg = iNroReg + 1
			Call CR77LibView.CR_fSetProgresso("Equipamentos Vencidos/Ausentes", 1, "Equipamentos Vencidos/Ausentes...", "", CShort(iNroReg * fInc))
			oSauEqVc.LeProximo()
		Loop 'oSauEqpVenc
		
		' Carrega Pessoas Selecionadas, p/ opção = 2
		Call Report1.LogOnServer(CR_oRegConexao.FonteDados, CR_oRegConexao.UserID, CR_oRegConexao.UserPWD)
		
		sFornEntr = ""
		For i = 0 To lstTpPes.ListCount - 1
			' When no type is checked, every type in the list is included.
			If lstTpPes.Selected(i) Or lstTpPes.SelCount = 0 Then
				sTipo = lstTpPes.List(i)
				iv = InStr(sTipo, "-")
				' List entries read as code-description. Only the text before the first "-" goes
				' into the filter.
				sTipo = VB.Left(sTipo, iv - 1)
				
				sFornEntr = sFornEntr & sTipo & "', '"
				
			End If
		Next i
		' Drops the trailing "', '" (4 characters). Example: types A and B build A', 'B', ' and
		' end as A', 'B, which the surrounding quotes turn into ['A', 'B'].
		sFornEntr = VB.Left(sFornEntr, Len6(sFornEntr) - 4)
		
		sRelFilter = "{MATRICULA_EXTERNA.mteCodEmpresa} = '" & HSIS.CodEmpresa & "'"
		
		sRelFilter = sRelFilter & " and {PESSOA_PESS.pesTipoPessoa} in ['" & sFornEntr & "']"
		sRelFilter = sRelFilter & " And {MATRICULA_EXTERNA.mteCandidato} = " & O_SAU.P_eqpCandidato
		
		'ACRESCENTADO
		sRelFilter = sRelFilter & " And {EQUIPAMENTO.eqiCodEmpresa} in ['" & CR77Lib.P_EmpEquip & "', '']"
		
		
		'Imprimir para toda EMPRESA/FILIAL/PESSOA ou por FILIAL/PESSOA ou por PESSOA
		'ACRESCENTADO
		If optOpc(0).Value = True Then
			sRelFilter = sRelFilter & " and{PESSOA_PESS.pesTipoPessoa} in ['" & sFornEntr & "']"
		ElseIf optOpc(1).Value = True Then 
			sRelFilter = sRelFilter & " and{PESSOA_PESS.pesTipoPessoa} in ['" & sFornEntr & "']"
			sRelFilter = sRelFilter & " And {MATRICULA_EXTERNA.mteNroFilial} = " & O_SAU.P_eqpNrofilial
		ElseIf optOpc(2).Value = True Then 
			' With no current person, the report is not limited to one person.
			If O_SAU.P_eqvCodPessoa <> 0 Then 'Pessoa Corrente
				sRelFilter = sRelFilter & " And {MATRICULA_EXTERNA.mteCodPessoa} = " & O_SAU.P_eqvCodPessoa
			End If
		End If
		
		Report1.SelectionFormula = sRelFilter
		
		' Imprime
		Report1.SetFormula("NomEmpr= '" & Replace(HSIS.NomeEmpresa, "'", "''") & "'", 0)
		Report1.SetFormula("DataRefer= '" & txeDtVerif.FormattedText & "'", 1)
		Report1.ReportFileName = CR77Lib.CR_f76MontaNomeExterno("roeqvc", False, 0)
		' When Action(1) returns False, the report's own error code and message are shown.
		If Not Report1.Action(1) Then
			Call CR77Lib.oErr.CR_ExibeErros(Report1.CodErro, Report1.MsgErro, 16, "Impressão", 0)
		End If
		
Exit_Impr: 
		Call CR77Lib.CR_sResetProgresso()
		Me.MousePointer = 0
		Exit Sub
		
Err_Impr: 
		Call CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Impressão")
		Resume Exit_Impr
	End Sub
	
	Private Sub sImprimeEpiMpRs()
		
		Dim sPessoas As String
		Dim sDtVcto, dtVcto As String
		
		Dim sRelFilter As String
		
		Dim sFornEntr As String
		
		Dim iPessoa As Short
		
		Dim iDtVcto As Short
		
		Dim iQtdeRegs As Integer
		Dim fInc As Single
		Dim iNroReg As Integer
		
		Dim iNroQbrLot As Short
		Dim iTabQbrLot() As Short
		
		Dim sCodCargo As String
		
		Dim i, ii, iv, ivv As Short
		Dim sDtEntrega As String
		
		Dim iQtEquip As Short
		Dim sTabEquip() As String
		Dim sTabTpEquip() As String
		
		Dim iSituacao As Short
		
		Dim sTipoPes, sTipo As String
		
		On Error GoTo Err_Impr
		
		'CONFERE SE FOI MARCADA VERIFICAÇÃO DE 1 EQUIPAMENTO ESPECIFICO
		'  SE TEM EQUIPAMENTO
		If opVerif(1).Value Then
			If Trim(txEquipEspecifico.Text) = "" Then
				Call CR77Lib.oErr.CR_Msg(24, 64, "Crítica")
				cmdPlist(0).SetFocus()
				Exit Sub
			End If
		End If
		'    'CONFERE SE COMPLETOU UMA DATA DE VERIFICACAO
		If Not CR77Lib.oLib.CR_fIsDate(txeDtVerif.FormattedText) Then
			Call CR77Lib.oErr.CR_Msg(22, 64, "Crítica")
			txeDtVerif.SetFocus()
			Exit Sub
		End If
		
		
		' Tipo de Quebra de Lotação
		iNroQbrLot = CR77Lib.oModObj.CR_fNroQbrLot
		If iNroQbrLot = 0 Then
			Call CR77Lib.oErr.CR_Msg(606, 16, "Crítica")
			Exit Sub
		End If
		ReDim iTabQbrLot(iNroQbrLot)
		
		For i = 1 To iNroQbrLot
			iTabQbrLot(i) = CR77Lib.oModObj.CR_fNroPosLot((iNroQbrLot - i) + 1)
		Next i
		
		'Verifica se selecionou qdo o tipo de impressão é por filial
		If optOpc(1).Value And Val(cbFilial.Text) <= 0 Then
			MsgBox6("selecione uma filial", MsgBoxStyle.Critical)
			cbFilial.SetFocus()
			Exit Sub
		End If
		O_SAU.P_eqpNrofilial = CShort(cbFilial.Text)
		
		Me.MousePointer = 11
		CR77Lib.oAudit.CR_Registra("Equipamentos Vencidos/Ausentes")
		
		'UPGRADE_NOTE: Object oSauEqVc may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
		With oSauEqVc
			.CodEmpresa = HSIS.CodEmpresa
			.Exclui()
		End With
		
		'UPGRADE_NOTE: Object oSauEqVc may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
		With oSauEqVc
			.CodEmpresa = HSIS.CodEmpresa
			.Filial = O_SAU.P_eqpNrofilial
			.Opcao = P_eqvOpcao
			.CodPessoa = O_SAU.P_eqvCodPessoa
			iQtdeRegs = .NroRegistros
		End With
		' Unlike sImprime, an empty count does not stop here. fInc stays 0, so the progress bar
		' stays at 0, and the report is still printed.
		If iQtdeRegs = 0 Then
		Else
			fInc = 100 / iQtdeRegs
			iNroReg = 0
		End If
		
		'UPGRADE_NOTE: Object oSauEqVc may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
		With oSauEqVc
			.CodEmpresa = HSIS.CodEmpresa
			.Filial = O_SAU.P_eqpNrofilial
			.Opcao = P_eqvOpcao
			.CodPessoa = O_SAU.P_eqvCodPessoa
			.MontaSet()
		End With
		
		Call CR77LibView.CR_fSetProgresso("Equipamentos Vencidos/Ausentes", 2, "Inicializando...", "", 0)
		
		Do While oSauEqVc.Retorno = 0
			ivv = 0
			ReDim sTabEquip(0)
			ReDim sTabTpEquip(0)
			sCodCargo = CR77Lib.oModObj.CR_f76GetCodCargoPessoa(oSauEqVc.CodPessoa)
			
			With oSauMpRsEpi
				.CodEmpresa = HSIS.CodEmpresa
				For ii = 1 To 2
					' Faz sempre 1o com filial e 2o sem filial
					.NroFilial = If(ii = 1, oSauEqVc.NroFilial, 0)
					
					'Laco para todas as Quebras
					For iv = 1 To iNroQbrLot
						.CodLotacao = VB.Left(oSauEqVc.CodLotacao, iTabQbrLot(iv))
						For i = 1 To 2
							.CodCargo = If(i = 1, sCodCargo, "0")
							.codEquipamento = If(opVerif(1).Value, P_eqvCodEquip, "")
							.TotalSet = False
							' Same lookup order as in sImprime, but through oSauMpRsEpi and
							' MontaSetMpEpi.
							.MontaSetMpEpi()
							Do While .Retorno = 0
								With oEqpPess
									.CodPessoa = oSauEqVc.CodPessoa
									.CodEmpresa = HSIS.CodEmpresa
									.CodEquipamento = oSauMpRsEpi.codEquipamento
									.TipoEquip = oSauMpRsEpi.TipoEquipamento
									.TotalSet = True
									.OrdemSet = 2 'Ordem Decrescente
									.VerifVctoEpi = O_SAU.O_Opcoes.VerifVctoEpi
									.MontaSet()
									If .Retorno = 0 Then
										sDtEntrega = .DataEntrega
									Else
										sDtEntrega = ""
									End If
								End With
								
								With oSauEqVc
									.CodEmpresa = HSIS.CodEmpresa
									.CodPessoa = oSauEqVc.CodPessoa
									ivv = ivv + 1
									If oEqpPess.Retorno = 0 Then 'Último Equip encontrado na tabela de Equip x Pessoa
										.CodEquipamento = oEqpPess.CodEquipamento
										ReDim Preserve sTabEquip(ivv)
										sTabEquip(ivv) = oEqpPess.CodEquipamento
									Else 'Último Equip encontrado na tabela do MP
										
										.CodEquipamento = oSauMpRsEpi.codEquipamento
										ReDim Preserve sTabEquip(ivv)
										sTabEquip(ivv) = oSauMpRsEpi.codEquipamento
									End If
									.DataEntrega = oEqpPess.DataEntrega
									.DataDevolucao = oEqpPess.DataDevolucao
									
									'Adicionar o TIPO DE EQUIP na tab
									ReDim Preserve sTabTpEquip(ivv)
									sTabTpEquip(ivv) = oSauMpRsEpi.TipoEquipamento 'coloca o tipo do equip p/ verificar válidade por subgrupo
									If sDtEntrega = "" Then
										.CodSituacao = 1 'Equipamento Ausente
										.DenomSituacao = "Ausente"
										.DataEntrega = ""
										.DataDevolucao = ""
										.DataVcto = ""
									Else
										
										'Alterar para o oEqpPess
										iDtVcto = fVerifVenc(sDtEntrega, oEqpPess.TpValidade, .DtInicioContrato, oEqpPess.ValidadeEquipamento, dtVcto)
										
										
										If iDtVcto = 0 Then 'Equip VENCIDO
											.CodSituacao = 2
											.DenomSituacao = "Vencido"
											.DataVcto = dtVcto
										Else 'Equip OK
											.CodSituacao = 3
											.DenomSituacao = "OK"
											.DataVcto = dtVcto
										End If
									End If
									.BuscaChave()
									.Salva(1)
								End With
								
								oSauMpRsEpi.LeProximo()
							Loop 'oSauMpEpi
						Next i
					Next iv
				Next ii
			End With 'oSauMpRsEpi
			
			With oEqpPess
				.CodPessoa = oSauEqVc.CodPessoa
				.CodEmpresa = HSIS.CodEmpresa
				.CodEquipamento = If(opVerif(1).Value, P_eqvCodEquip, "")
				.TotalSet = True
				.OrdemSet = 2 'Ordem Decrescente
				.VerifVctoEpi = 1
				.MontaSet()
				Do While .Retorno = 0
					
					'Verifica se o Equip já foi tratado (atraves do Array sTabEquip)
					For i = 1 To CInt(UBound6(sTabEquip, 1))
						
						If O_SAU.O_Opcoes.VerifVctoEpi = 1 Then
							If oEqpPess.CodEquipamento = CStr(sTabEquip(i)) Then ' Ja foi tratado
								GoTo Proximo
							End If
						Else
							If oEqpPess.TipoEquip = CStr(sTabTpEquip(i)) Then
								GoTo Proximo
							End If
						End If
					Next i
					
					'Caso Resto do Loop não tenha executado ---> Equip da Pessoa não tratado
					'Verificar a situação do equipamento
					
					With oSauEqVc
						.CodEmpresa = HSIS.CodEmpresa
						.CodPessoa = oSauEqVc.CodPessoa
						.CodEquipamento = oEqpPess.CodEquipamento
						.DataEntrega = oEqpPess.DataEntrega
						.DataDevolucao = oEqpPess.DataDevolucao
						'Adicionar o TIPO DE EQUIP na tab
						iQtEquip = UBound6(sTabEquip, 1) + 1
						ReDim Preserve sTabEquip(iQtEquip)
						sTabEquip(iQtEquip) = oEqpPess.CodEquipamento
						ReDim Preserve sTabTpEquip(iQtEquip)
						sTabTpEquip(iQtEquip) = oEqpPess.TipoEquip
						sDtEntrega = oEqpPess.DataEntrega
						If sDtEntrega = "" Then 'Equipamento Ausente
							.CodSituacao = 4 'Equipamento Ausente
							.DenomSituacao = "Ausente"
							.DataVcto = ""
						Else
							'Alterar para o oEqpPess
							iDtVcto = fVerifVenc(sDtEntrega, oEqpPess.TpValidade, .DtInicioContrato, oEqpPess.ValidadeEquipamento, dtVcto)
							If iDtVcto = 1 Then 'Equip OK
								.CodSituacao = 6
								.DenomSituacao = "OK"
								.DataVcto = dtVcto
							Else 'Equip VENCIDO
								.CodSituacao = 5
								.DenomSituacao = "Vencido"
								.DataVcto = dtVcto
							End If
						End If
						.BuscaChave()
						.Salva(1)
					End With
Proximo: 
					oEqpPess.LeProximo()
				Loop 'oEqpPess
			End With 'oSauEqpPess
			iNroReg = iNroReg + 1
			Call CR77LibView.CR_fSetProgresso("Equipamentos Vencidos/Ausentes", 1, "Equipamentos Vencidos/Ausentes...", "", CShort(iNroReg * fInc))
			oSauEqVc.LeProximo()
		Loop 'oSauEqpVenc
		
		' Carrega Pessoas Selecionadas, p/ opção = 2
		Call Report1.LogOnServer(CR_oRegConexao.FonteDados, CR_oRegConexao.UserID, CR_oRegConexao.UserPWD)
		
		sFornEntr = ""
		For i = 0 To lstTpPes.ListCount - 1
			If lstTpPes.Selected(i) Or lstTpPes.SelCount = 0 Then
				sTipo = lstTpPes.List(i)
				iv = InStr(sTipo, "-")
				sTipo = VB.Left(sTipo, iv - 1)
				
				sFornEntr = sFornEntr & sTipo & "', '"
				
			End If
		Next i
		sFornEntr = VB.Left(sFornEntr, Len6(sFornEntr) - 4)
		
		sRelFilter = "{MATRICULA_EXTERNA.mteCodEmpresa} = '" & HSIS.CodEmpresa & "'"
		sRelFilter = sRelFilter & " And {MATRICULA_EXTERNA.mteCandidato} = " & O_SAU.P_eqpCandidato
		
		'ACRESCENTADO
		sRelFilter = sRelFilter & " And {EQUIPAMENTO.eqiCodEmpresa} in ['" & CR77Lib.P_EmpEquip & "', '']"
		
		
		'Imprimir para toda EMPRESA/FILIAL/PESSOA ou por FILIAL/PESSOA ou por PESSOA
		'ACRESCENTADO
		If optOpc(0).Value = True Then
			' In this routine the person-type condition is added only for company and branch
			' scope.
			sRelFilter = sRelFilter & " and{PESSOA_PESS.pesTipoPessoa} in ['" & sFornEntr & "']"
		ElseIf optOpc(1).Value = True Then 
			sRelFilter = sRelFilter & " and{PESSOA_PESS.pesTipoPessoa} in ['" & sFornEntr & "']"
			sRelFilter = sRelFilter & " And {MATRICULA_EXTERNA.mteNroFilial} = " & O_SAU.P_eqpNrofilial
		ElseIf optOpc(2).Value = True Then 
			If O_SAU.P_eqvCodPessoa <> 0 Then
				sRelFilter = sRelFilter & " And {MATRICULA_EXTERNA.mteCodPessoa} = " & O_SAU.P_eqvCodPessoa
			End If
		End If
		
		Report1.SelectionFormula = sRelFilter
		Report1.SetFormula("NomEmpr= '" & Replace(HSIS.NomeEmpresa, "'", "''") & "'", 0)
		Report1.SetFormula("DataRefer= '" & txeDtVerif.FormattedText & "'", 1)
		' Only this routine passes the break-by-lotação checkbox to the report.
		Report1.SetFormula("QbrLot= " & chkQbrLot.Value, 2)
		Report1.ReportFileName = CR77Lib.CR_f76MontaNomeExterno("roeqvc", False, 0)
		If Not Report1.Action(1) Then
			Call CR77Lib.oErr.CR_ExibeErros(Report1.CodErro, Report1.MsgErro, 16, "Impressão", 0)
		End If
		
Exit_Impr: 
		Call CR77Lib.CR_sResetProgresso()
		Me.MousePointer = 0
		Exit Sub
		
Err_Impr: 
		Call CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Impressão")
		Resume Exit_Impr
		Resume
	End Sub
	
	Private Sub cbFilial_LostFocus() Handles cbFilial.LostFocus
		'Cada vez que altera o conteúdo do combo muda o código da filial
		O_SAU.P_eqpNrofilial = CShort(cbFilial.Text)
		DoEvents6()
	End Sub
	
	Private Sub cmdSelTodos_Click() Handles cmdSelTodos.Click
		
		Dim i As Short
		
		For i = 0 To lstTpPes.ListCount - 1
			lstTpPes.Selected(i) = True
		Next i
		
	End Sub
	
	Private Sub cmdDesmTodos_Click() Handles cmdDesmTodos.Click
		
		Dim i As Short
		
		For i = 0 To lstTpPes.ListCount - 1
			lstTpPes.Selected(i) = False
		Next i
		
	End Sub
	
	Private Sub cmdPlist_Click(ByRef Index As Short)
		Me.MousePointer = 11
		PL1.DBClasse = HSIS.BDClasse
		PL1.DBConexao = HSIS.BDConexao
		PL1.Indice = Index
		Select Case Index
			Case 0
				PL1.Tipo = CRPLst80.crEnumTipoPickList.crPLCodDen
				PL1.Titulo = "Equipamentos"
				PL1.Campo1 = "eqiCodEquipamento"
				PL1.Campo2 = "eqiDenominacao"
				PL1.Campo3 = "eqiTipoEquipamento"
				PL1.TituloCol3 = "Tipo Equipamento"
				' Quotes in the company code are doubled so it stays one SQL literal.
				PL1.Sql = "EQUIPAMENTO WHERE eqiCodEmpresa='" & Replace(CR77Lib.P_EmpEquip, "'", "''") & "'"
				PL1.SqlOrdCod = "ORDER BY eqiCodEquipamento ASC"
				PL1.SqlOrdAlfa = "ORDER BY eqiDenominacao ASC"
		End Select
		PL1.Ativa()
	End Sub
	
	Private Sub CRTBAR1_Clicado(ByVal Button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
		On Error GoTo Err_Button
		Select Case Button.Key
			Case "SAI"
				Unload6(Me)
			Case "IMPRIME"
				' ControleEPI = 1 builds the list from oSauMpEpi; any other value builds it from
				' oSauMpRsEpi.
				If O_SAU.O_Opcoes.ControleEPI = 1 Then
					sImprime()
				Else
					sImprimeEpiMpRs()
				End If
		End Select
		Exit Sub
Err_Button: 
		Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
	End Sub
	
	Private Sub Form_Load() Handles MyBase.Load
		Call setaHelpContextID(Me)
		
		CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
		CRTBAR1.CR_SetBarra("0000001")
		
		'UPGRADE_NOTE: Object oSauEqVc may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
		With oSauEqVc
			' Each data object needs its connection and database type before its first MontaSet,
			' and they are set only here.
			.BD = HSIS.BDConexao
			.TipoBanco = HSIS.BDClasse
		End With
		
		'UPGRADE_NOTE: Object oSauMpEpi may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
		With oSauMpEpi
			.BD = HSIS.BDConexao
			.TipoBanco = HSIS.BDClasse
		End With
		
		'Verificação por EQUIP ou TODOS OS EQUIP
		'UPGRADE_NOTE: Object oEqpPess may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
		With oEqpPess
			.BD = HSIS.BDConexao
			.TipoBanco = HSIS.BDClasse
		End With
		
		With oSauMpRsEpi
			.BD = HSIS.BDConexao
			.TipoBanco = HSIS.BDClasse
		End With
		
		opVerif(0).Value = True
		
		'Seta Pessoa Corrente se for Colaborador
		optOpc(2).Enabled = CBool(O_SAU.P_eqvCodPessoa <> 0)
		
		txeDtVerif.Text = CStr(Today)
		Call CR77LibView.CR_s76CenterForm(Me)
		
		Report1 = New CRRelMgr80.CRGerenciadorRelatorios
		Call CR77LibRelats.CR_s77SetRPreviewDim(Report1, "Equipamentos Vencidos/Ausentes")
		
		Call CR77Lib.oModObj.CR_sCarregaTpPessLstBox(lstTpPes, 4)
		
		' matri_filial starts at 0, so on load it takes the branch already held in
		' O_SAU.P_eqpNrofilial.
		If Val(matri_filial) = 0 Then matri_filial = O_SAU.P_eqpNrofilial
		Call CR77Lib.oModObj.CR_sCarregaFiliais(cbFilial, 0)
		setaComboFilialMatricula()
		optOpc(1).Value = True
		
	End Sub
	
	Private Sub setaComboFilialMatricula()
		Dim combo_index As Short
		
		For combo_index = 0 To cbFilial.ListCount - 1
			' Matches on ItemData, not on the text. If no item matches, the selection is left as
			' it was.
			If cbFilial.ItemData(combo_index) = matri_filial Then
				cbFilial.ListIndex = combo_index
			End If
		Next 
		
	End Sub
	
	Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
		On Error Resume Next
		'Verifica se tem algum form aberto
		Me.MousePointer = 11
		Me.MousePointer = 0
	End Sub
	
	<System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining Or System.Runtime.CompilerServices.MethodImplOptions.NoOptimization)> _
	Private Sub optOpc_Click(ByRef Index As Short)
		' Emulates GoSub/Return. Each branch pushes its own number and jumps to the shared enable
		' or disable block, and Retorna pops the number to jump back. An empty stack raises error
		' 3, Return without GoSub.
		Dim retornos As New System.Collections.Generic.Stack(Of Integer)
		
		If Not optOpc(0).Value Then GoTo OpcFilial
		'EMPRESA
		P_eqvOpcao = 1
		' Company scope uses branch 0 and enables the type list.
		O_SAU.P_eqpNrofilial = 0
		retornos.Push(1)
		GoTo HabilitaTipos
Retorno1: 
		cbFilial.Enabled = False
		Exit Sub
		
OpcFilial: 
		If Not optOpc(1).Value Then GoTo OpcColaborador
		'FILIAL
		O_SAU.P_eqpNrofilial = CShort(Val(cbFilial.Text))
		P_eqvOpcao = 2
		retornos.Push(2)
		GoTo HabilitaTipos
Retorno2: 
		cbFilial.Enabled = True
		Exit Sub
		
OpcColaborador: 
		'COLABORADOR CORRENTE
		P_eqvOpcao = 3
		Dim i As Short
		' Current-person scope clears the type selection, so printing takes every type (SelCount =
		' 0), and the branch becomes matri_filial.
		For i = 0 To lstTpPes.ListCount - 1
			lstTpPes.Selected(i) = False
		Next i
		O_SAU.P_eqpNrofilial = matri_filial
		retornos.Push(3)
		GoTo DesabilitaTipos
Retorno3: 
		cbFilial.Enabled = False
		Exit Sub
		
HabilitaTipos: 
		Frame4.Enabled = True
		cmdDesmTodos.Enabled = True
		lstTpPes.Enabled = True
		cmdSelTodos.Enabled = True
		GoTo Retorna
		
DesabilitaTipos: 
		cmdDesmTodos.Enabled = False
		cmdSelTodos.Enabled = False
		lstTpPes.Enabled = False
		Frame4.Enabled = False
		
Retorna: 
		If retornos.Count = 0 Then Err.Raise(3)
		Select Case retornos.Pop()
			Case 1
				GoTo Retorno1
			Case 2
				GoTo Retorno2
			Case 3
				GoTo Retorno3
		End Select
		
	End Sub
	
	Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change
		
		' Status False means the picklist closed without a choice, so only the pointer set in
		' cmdPlist_Click is restored.
		If Not Status Then
			Me.MousePointer = 0
			Exit Sub
		End If
		Select Case Indice
			Case 0 'Picklist de Equipamentos
				txEquipEspecifico.Text = PL1.Retorno1 & " - " & PL1.Retorno2
				' Only the code is kept for the queries. The box shows code and name and is what
				' the print routines check.
				P_eqvCodEquip = PL1.Retorno1
				opVerif(1).Value = True
		End Select
		Me.MousePointer = 0
	End Sub
	
	
	Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError
		Call CR77Lib.oErr.CR_TrataErros(CodErro, Descricao, 16, "Picklist")
		Me.MousePointer = 0
	End Sub
End Class
