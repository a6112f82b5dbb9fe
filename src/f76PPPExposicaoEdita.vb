' Adds or edits one exposure-to-harmful-agent record that belongs to a PPP whose keys are held in
' the shared O_SAU state. Form_Load uses O_SAU.O_speModoOperacao to choose the mode. In edit mode
' it loads the record through oSauExpos.MontaSet and fills the controls, and lfLoading stays True
' during that fill so the change handlers leave the confirm button alone. Afterwards, edits to the
' text fields and checkboxes enable confirm. SALVA validates the input, copies the controls and
' the O_SAU keys into oSauExpos, and calls Salva. Picklists opened by cmdPLst return their choices
' through PL1_Change, and QueryUnload offers to save pending changes.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports VB6 = VBLibrary
Partial Friend Class f76PPPExposicaoEdita
	Inherits VB6.VB6Form
	
	''' <summary>
	''' Holds 0 when editing an existing record and 1 when inserting. It is passed to Salva and also
	''' drives the sequence search and IdGer.
	''' </summary>
	Private liModoEdicao As Short
	''' <summary>
	''' True only while Form_Load fills the controls, so that filling them in code does not look
	''' like a user edit.
	''' </summary>
	Private lfLoading As Boolean
	''' <summary>
	''' Form_Load reads the record through this object and SALVA writes it. Its BD and TipoBanco are
	''' set in Form_Load before any MontaSet, BuscaChave or Salva call.
	''' </summary>
	Private oSauExpos As New oSauPPPExpos
	
	''' <summary>
	''' chkEPCNA and chkProtEficazEPC are kept mutually exclusive: ticking one clears the other, and
	''' both may be clear. SALVA turns the pair into ProtecaoEPC.
	''' </summary>
	Private Sub chkEPCNA_Click() Handles chkEPCNA.Click
		
		If chkEPCNA.Value = 1 Then
			chkProtEficazEPC.Value = 0
		End If
		
		' Formatting the Boolean with "True/False" gives "False" only after Form_Load has
		' finished.
		If VB6.Format(lfLoading, "True/False") = "False" Then
			CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.TB_CONFIRMA, CRToolBar80.crEnumTBBotaoStatus.TB_BOTAO_ATIVADO)
		End If
	End Sub
	
	
	''' <summary>
	''' Same exclusivity rule for the EPI pair, chkEPINA and chkProtEficazEPI, which SALVA turns
	''' into ProtecaoEPIEPC.
	''' </summary>
	Private Sub chkEPINA_Click() Handles chkEPINA.Click
		If chkEPINA.Value = 1 Then
			chkProtEficazEPI.Value = 0
		End If
		
		If VB6.Format(lfLoading, "True/False") = "False" Then
			CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.TB_CONFIRMA, CRToolBar80.crEnumTBBotaoStatus.TB_BOTAO_ATIVADO)
		End If
	End Sub
	
	
	Private Sub chkProtEficazEPC_Click() Handles chkProtEficazEPC.Click
		If chkProtEficazEPC.Value = 1 Then
			chkEPCNA.Value = 0
		End If
		
		If VB6.Format(lfLoading, "True/False") = "False" Then
			CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.TB_CONFIRMA, CRToolBar80.crEnumTBBotaoStatus.TB_BOTAO_ATIVADO)
		End If
	End Sub
	
	
	Private Sub chkProtEficazEPI_Click() Handles chkProtEficazEPI.Click
		If chkProtEficazEPI.Value = 1 Then
			chkEPINA.Value = 0
		End If
		
		If VB6.Format(lfLoading, "True/False") = "False" Then
			CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.TB_CONFIRMA, CRToolBar80.crEnumTBBotaoStatus.TB_BOTAO_ATIVADO)
		End If
	End Sub
	
	''' <summary>
	''' Configures the single shared picklist PL1 for Index and opens it. The choice arrives later
	''' in PL1_Change, carrying the same Indice.
	''' </summary>
	Private Sub cmdPLst_Click(ByRef Index As Short)
		Dim tpPl1 As CRPLst80.PL
		
		tpPl1 = PL1
		With tpPl1
			
			.DBClasse = CR77LibLogin.HSIS.BDClasse
			.DBConexao = CR77LibLogin.HSIS.BDConexao
			
			.Tipo = CRPLst80.crEnumTipoPickList.COD_P
			' PL1 echoes this value back to PL1_Change, which uses it to decide which fields to
			' fill.
			.Indice = Index
			Select Case Index
				Case 0
					.Tipo = CRPLst80.crEnumTipoPickList.COD_P
					
					.Titulo = "Riscos"
					.Campo1 = "srsCodGrupoRisco"
					.Campo2 = "srsCodRisco"
					.Campo3 = "srsDenominacao"
					
					.TituloCol1 = "Grupo de Risco"
					.TituloCol2 = "Cód. Risco"
					.TituloCol3 = "Denominação"
					
					' From pack 24 onward, risks whose srsHabilitado is non-zero are left out of
					' the list, and a null value counts as enabled.
					If CR77Lib.oModObj.fGetNroPackAtual >= 24 Then
						.Sql = "SAU_CAD_RISCO WHERE srsCodEmpresa='" & P_EmpExMed & "' AND (srsHabilitado = 0 OR srsHabilitado Is Null)"
					Else
						.Sql = "SAU_CAD_RISCO WHERE srsCodEmpresa='" & P_EmpExMed & "'"
					End If
					.SqlOrdCod = "ORDER BY srsCodGrupoRisco ASC, srsCodRisco ASC"
				' Index 1 and 2 open description picklists configured only by table name. For
				' index 1, PL1_Change puts Retorno2 into txDenomTecnica.
				Case 1
					.Tipo = CRPLst80.crEnumTipoPickList.DES_P
					
					.Sql = "SAUTCUTL" 'SAUTCUTL
					.Titulo = "Técnicas de Medição"
				Case 2
					.Tipo = CRPLst80.crEnumTipoPickList.DES_P
					
					.Sql = "TABOCOR"
					.Titulo = "Tabela de Ocorrências"
			End Select
			
			.Ativa()
		End With
	End Sub
	
	Private Sub CRTBAR1_Clicado(ByVal Button As VB6.VB6Button) Handles CRTBAR1.Clicado
		On Error GoTo TrataErro
		
		Select Case Button.Key
			Case "SAI"
				VB6.VB6Methods.Unload6(Me)
				Exit Sub
			' These keys do nothing here and fall through to LeaveTry.
			Case "INCLUI", "EDITA", "EXCLUI"
			Case "SALVA"
				' Checks run in this order: the start date is required, the end date is optional
				' but must be valid if typed, and the risk code is required. The first failure
				' shows message 24, focuses that field and saves nothing.
				If Not VB6.VB6Methods.IsDate6(Trim(txeDataInicialExpos.FormattedText)) Then
					Call CR77Lib.oErr.CR_Msg(24, 16, "Crítica")
					
					Call txeDataInicialExpos.SetFocus()
					Exit Sub
				End If
				' A blank Text skips the end-date check, so a record can be saved with no end
				' date.
				If Trim(txeDataFinalExpos.Text) <> "" And Not VB6.VB6Methods.IsDate6(Trim(txeDataFinalExpos.FormattedText)) Then
					Call CR77Lib.oErr.CR_Msg(24, 16, "Crítica")
					
					Call txeDataFinalExpos.SetFocus()
					Exit Sub
				End If
				'CODIGO DE RISCO
				If Trim(txCodRisco.Text) = "" Then
					Call CR77Lib.oErr.CR_Msg(24, 16, "Crítica")
					
					Call txCodRisco.SetFocus()
					Exit Sub
				End If
				With oSauExpos
					.CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
					.CodPessoa = O_SAU.O_sppCodPessoa
					.NroFilial = O_SAU.O_sppNroFilial
					.DataInicial = O_SAU.O_sppDataInicial
					.DataInicialExpos = txeDataInicialExpos.FormattedText
					.DataFinalExpos = txeDataFinalExpos.FormattedText
					.CodGrupoRisco = O_SAU.O_speCodGrupoRisco
					' CShort raises an error on non-numeric text, which jumps to TrataErro.
					.CodRisco = CShort(txCodRisco.Text)
					.AgenteNocivo = txDenomAgenteNocivo.Text
					.QuimicoSubsAtiva = txSubsAtiva.Text
					.IntensConcentracao = txIntensConcentracao.Text
					.TecnicaUtilizada = txDenomTecnica.Text
					' Encoding: 1 means effective protection is ticked, 2 means N/A is ticked, and
					' 0 means neither. For example, EPI effective clear with N/A ticked gives 2.
					If chkProtEficazEPI.Value = 1 Then
						.ProtecaoEPIEPC = 1
					ElseIf chkEPINA.Value = 0 Then 
						.ProtecaoEPIEPC = 0
					Else 
						.ProtecaoEPIEPC = 2
					End If
					If chkProtEficazEPC.Value = 1 Then
						.ProtecaoEPC = 1
					ElseIf chkEPCNA.Value = 0 Then 
						.ProtecaoEPC = 0
					Else 
						.ProtecaoEPC = 2
					End If
					
					.NroCaEpi = txNroCA.Text
					.Observacao = txObservacao.Text
					
					' When the SubstituicaoPPP option is 2, an insert gets IdGer 1 and an edit
					' gets 2; any other option gives 0.
					If O_SAU.O_Opcoes.SubstituicaoPPP = 2 Then
						If liModoEdicao = 1 Then
							.IdGer = 1
						Else
							.IdGer = 2
						End If
					Else
						.IdGer = 0
					End If
					
					' On insert the sequence starts at 1 and climbs past every existing key. For
					' example, if 1 and 2 exist, BuscaChave finds 1, then 2, misses 3, and the
					' record is saved as 3. In edit mode NroSequencial keeps the value loaded in
					' Form_Load.
					If liModoEdicao = 1 Then
						.NroSequencial = 1
					End If
					' VB's And evaluates both operands, so BuscaChave also runs in edit mode, but
					' only insert mode loops.
					If .BuscaChave() And liModoEdicao = 1 Then
						Do
							.NroSequencial = .NroSequencial + 1
						Loop While .BuscaChave()
						.Salva(liModoEdicao)
					Else
						.Salva(liModoEdicao)
					End If
					
					' Retorno above 2 is shown as a message, and 1 or 2 produce no message. On 0
					' the change is audited, confirm is disabled, the caller gets -1, and the
					' start date and risk picklist are locked so the key cannot change.
					If .Retorno > 2 Then
						Call CR77Lib.oErr.CR_Msg(.Retorno, 16, "Salva")
					ElseIf .Retorno = 0 Then 
						Call CR77Lib.oAudit.CR_Registra("PPP/Exposição/Edição/Matr.: " & O_sppMatricula)
						CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.TB_CONFIRMA, CRToolBar80.crEnumTBBotaoStatus.TB_BOTAO_DESATIVADO)
						O_SAU.O_speCodRetorno = -1
						txeDataInicialExpos.Enabled = False
						cmdPlst(0).Enabled = False
					End If
				End With
			Case "CANCELA"
				VB6.VB6Methods.Unload6(Me)
				Exit Sub
		End Select
		
' Both the normal path and the error handler end here to restore the mouse pointer.
LeaveTry: 
		MousePointer = VB6.VBRUN.MousePointerConstants.vbDefault
		Exit Sub
		
' Any runtime error in the handler is displayed and execution resumes at LeaveTry.
TrataErro: 
		Dim lError As Short
		lError = CR77Lib.oErr.CR_ExibeErros(VB.Err.Number, VB.Err.Description, 16, "Operação", 0)
		
		Resume LeaveTry
	End Sub
	
	
	
	Private Sub Form_Load() Handles MyBase.Load

		Call setaHelpContextID(Me)

		Call CR77LibView.CR_s76CenterForm(Me)
		
		CRTBAR1.CR_MostraTitulo(CR77LibLogin.HSIS.MostraTituloTBar)
		CRTBAR1.CR_SetBarra("0002100")
		
		With oSauExpos
			.BD = CR77LibLogin.HSIS.BDConexao
			.TipoBanco = CR77LibLogin.HSIS.BDClasse
		End With
		
		' Set before the controls are filled and cleared at the end of Form_Load.
		lfLoading = True
		
		
		' Reset to 0 so the caller sees -1 only if SALVA succeeds.
		O_SAU.O_speCodRetorno = 0
		' Mode 0 edits an existing record. The key fields are locked, and the record is loaded by
		' its full key, including NroSequencial.
		If O_SAU.O_speModoOperacao = 0 Then
			liModoEdicao = 0
			Me.Caption = "Edita Exposição à Agentes Nocivos"
			txeDataInicialExpos.Enabled = False
			cmdPlst(0).Enabled = False
			With oSauExpos
				.CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
				.CodPessoa = O_SAU.O_sppCodPessoa
				.NroFilial = O_SAU.O_sppNroFilial
				.DataInicial = O_SAU.O_sppDataInicial
				.DataInicialExpos = O_SAU.O_speDataInicialExpos
				.CodGrupoRisco = O_SAU.O_speCodGrupoRisco
				.CodRisco = O_SAU.O_speCodRisco
				.NroSequencial = O_SAU.O_speNroSequencial
				.TotalSet = False
				.MontaSet()
				' If MontaSet does not return 0, the controls stay blank.
				If .Retorno = 0 Then
					txeDataInicialExpos.Text = .DataInicialExpos
					txeDataFinalExpos.Text = .DataFinalExpos
					txCodRisco.Text = .CodRisco
					txDenomAgenteNocivo.Text = .AgenteNocivo
					txSubsAtiva.Text = .QuimicoSubsAtiva
					txIntensConcentracao.Text = .IntensConcentracao
					txDenomTecnica.Text = .TecnicaUtilizada
					' Reverses the SALVA encoding: 0 clears both boxes, 1 ticks the effective box,
					' and any other value ticks N/A.
					If .ProtecaoEPIEPC = 0 Then
						chkProtEficazEPI.Value = 0
						chkEPINA.Value = 0
					ElseIf .ProtecaoEPIEPC = 1 Then 
						chkProtEficazEPI.Value = 1
						chkEPINA.Value = 0
					Else
						chkProtEficazEPI.Value = 0
						chkEPINA.Value = 1
					End If
					If .ProtecaoEPC = 0 Then
						chkProtEficazEPC.Value = 0
						chkEPCNA.Value = 0
					ElseIf .ProtecaoEPC = 1 Then 
						chkProtEficazEPC.Value = 1
						chkEPCNA.Value = 0
					Else
						chkProtEficazEPC.Value = 0
						chkEPCNA.Value = 1
					End If
					txNroCA.Text = .NroCaEpi
					txObservacao.Text = .Observacao
				End If
			End With
		Else
			
			Me.Caption = "Inclui Exposição à Agentes Nocivos"
			
			liModoEdicao = 1
			txeDataInicialExpos.Enabled = True
			cmdPlst(0).Enabled = True
		End If
		
		' From here on, every change handler enables confirm.
		lfLoading = False
	End Sub
	
	''' <summary>
	''' An active confirm button means there are unsaved changes. Answering Yes cancels the unload
	''' and clicks confirm to save; answering No lets the form close and sets O_sfpCodRetorno to 0.
	''' </summary>
	Private Sub Form_QueryUnload(ByRef Cancel As Short, ByRef UnloadMode As Short) Handles MyBase.QueryUnload
		If CRTBAR1.CR_BotaoAtivo(CRToolBar80.crEnumTBBotoes.TB_CONFIRMA) Then
			If CR77Lib.oErr.CR_Msg(1, 36, "Saída") = MsgBoxResult.Yes Then
				Cancel = -1
				CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.TB_CONFIRMA)
			Else
				O_SAU.O_sfpCodRetorno = 0
			End If
		End If
	End Sub
	
	Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
	End Sub
	
	''' <summary>
	''' Status is True only when a row was chosen. For index 0 the group code goes to O_SAU, where
	''' SALVA reads it as CodGrupoRisco.
	''' </summary>
	Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change
		If Status Then
			Select Case Indice
				Case 0
					O_SAU.O_speCodGrupoRisco = PL1.Retorno1
					txCodRisco.Text = PL1.Retorno2
					txDenomAgenteNocivo.Text = PL1.Retorno3
				Case 1
					txDenomTecnica.Text = PL1.Retorno2
			End Select
		End If
	End Sub
	
	''' <summary>
	''' Reports the picklist error and restores the mouse pointer.
	''' </summary>
	Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError
		Call CR77Lib.oErr.CR_TrataErros(CodErro, Descricao, 16, "Picklist")
		MousePointer = VB6.VBRUN.MousePointerConstants.vbDefault
	End Sub
	
	''' <summary>
	''' Like the other text change handlers below, this enables confirm only outside Form_Load.
	''' </summary>
	Private Sub txCodRisco_Change() Handles txCodRisco.Change
		If VB6.Format(lfLoading, "True/False") = "False" Then
			CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.TB_CONFIRMA, CRToolBar80.crEnumTBBotaoStatus.TB_BOTAO_ATIVADO)
		End If
	End Sub
	
	Private Sub txDenomAgenteNocivo_Change() Handles txDenomAgenteNocivo.Change
		If VB6.Format(lfLoading, "True/False") = "False" Then
			CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.TB_CONFIRMA, CRToolBar80.crEnumTBBotaoStatus.TB_BOTAO_ATIVADO)
		End If
	End Sub
	
	Private Sub txDenomTecnica_Change() Handles txDenomTecnica.Change
		If VB6.Format(lfLoading, "True/False") = "False" Then
			CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.TB_CONFIRMA, CRToolBar80.crEnumTBBotaoStatus.TB_BOTAO_ATIVADO)
		End If
	End Sub
	
	Private Sub txeDataFinalExpos_Change() Handles txeDataFinalExpos.Change
		If VB6.Format(lfLoading, "True/False") = "False" Then
			CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.TB_CONFIRMA, CRToolBar80.crEnumTBBotaoStatus.TB_BOTAO_ATIVADO)
		End If
	End Sub
	
	Private Sub txeDataInicialExpos_Change() Handles txeDataInicialExpos.Change
		If VB6.Format(lfLoading, "True/False") = "False" Then
			CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.TB_CONFIRMA, CRToolBar80.crEnumTBBotaoStatus.TB_BOTAO_ATIVADO)
		End If
	End Sub
	
	Private Sub txIntensConcentracao_Change() Handles txIntensConcentracao.Change
		If VB6.Format(lfLoading, "True/False") = "False" Then
			CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.TB_CONFIRMA, CRToolBar80.crEnumTBBotaoStatus.TB_BOTAO_ATIVADO)
		End If
	End Sub
	
	Private Sub txNroCA_Change() Handles txNroCA.Change
		If VB6.Format(lfLoading, "True/False") = "False" Then
			CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.TB_CONFIRMA, CRToolBar80.crEnumTBBotaoStatus.TB_BOTAO_ATIVADO)
		End If
	End Sub
	
	Private Sub txObservacao_Change() Handles txObservacao.Change
		If VB6.Format(lfLoading, "True/False") = "False" Then
			CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.TB_CONFIRMA, CRToolBar80.crEnumTBBotaoStatus.TB_BOTAO_ATIVADO)
		End If
	End Sub
	
	Private Sub txSubsAtiva_Change() Handles txSubsAtiva.Change
		If VB6.Format(lfLoading, "True/False") = "False" Then
			CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.TB_CONFIRMA, CRToolBar80.crEnumTBBotaoStatus.TB_BOTAO_ATIVADO)
		End If
	End Sub
End Class
