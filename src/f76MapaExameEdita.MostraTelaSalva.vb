' Displays, edits and saves one exam-map record, keyed by company, branch, department, position
' and exam, and copies that record to other positions. sMostraTela(pOper) prepares the screen for
' each mode and loads the record whose key is held in the O_SAU.S_sle* fields. The control click
' handlers call sSetEdicao, which moves the form into update mode unless the screen is being
' filled. sSalva validates the key and builds the list of department/position pairs to write. It
' can spread the save over a GHE group, writes every pair inside one transaction and then reloads
' the screen through sMostraTela(3). The form-level state shared by these methods includes
' lfModoEdicao (0 view, 1 insert, 2 update), the lfLoading/lfTbVz guards, the group codes
' sGSELotacao/sGSECargo and the iIncl* flags that cmdIncProx_Click reads.
Option Strict Off
Option Explicit On
Partial Friend Class f76MapaExameEdita
	Inherits VBLibrary.VB6Form
	
	''' <summary>
	''' pOper 1 clears the screen for a new record and returns early. Mode 2 clears and locks every
	''' field and jumps to L1 without loading anything. Modes 3 and 4 fall through to the load
	''' below, which uses the key in O_SAU.S_sle* and ends with the key controls locked.
	''' </summary>
	Private Sub sMostraTela(ByVal pOper As Short)
		
		Dim i As Short
		Dim J As Short
		
		' Any runtime error goes to L2. If CR_TrataErros returns 5, execution resumes at the
		' statement after the failing one. Any other result clears the loading flag and restores
		' the cursor.
		On Error GoTo L2
		
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
		
		Select Case pOper
			Case 1 'Inclusao
				CRTBAR1.CR_SetBotao((CRToolBar80.crEnumTBBotoes.CRTBB_SALVAR_REGISTRO), CRToolBar80.crEnumTBBotaoStatus.CRTBB_STAT_Enabled)
				CRTBAR1.CR_SetBotao((CRToolBar80.crEnumTBBotoes.CRTBB_CANCELAR_REGISTRO), CRToolBar80.crEnumTBBotaoStatus.CRTBB_STAT_Enabled)
				lfModoEdicao = 1
				' lfLoading stays -1 after this branch because it exits before L1. sSetEdicao
				' therefore ignores the clicks raised while the blank fields are set.
				lfLoading = -1
				lfloadingMsk(0) = True
				lfloadingMsk(1) = True
				sGSELotacao = "" 'variável global
				sGSECargo = "" 'variável global
				' The combo index is the stored period minus one: sSalva writes ListIndex + 1 and
				' the load sets PeriodExCompl - 1. A new record therefore starts with
				' PeriodExCompl 4.
				cbPeriodicidade.ListIndex = 3 'Sem Periodicidade
				chkComplPartExAdm.Value = System.Windows.Forms.CheckState.Unchecked
				chkComplPartExPosAdm.Value = System.Windows.Forms.CheckState.Unchecked
				chkComplPartExDem.Value = System.Windows.Forms.CheckState.Unchecked
				chkComplPartExPer.Value = System.Windows.Forms.CheckState.Unchecked
				chkComplPartExRet.Value = System.Windows.Forms.CheckState.Unchecked
				chkComplPartExTrc.Value = System.Windows.Forms.CheckState.Unchecked
				txMenor18.Text = ""
				tx18a45.Text = ""
				txMaior45.Text = ""
				txRetorno.Text = ""
				txRsc1e2.Text = ""
				txRsc3e4.Text = ""
				txCplMenor18.Text = ""
				txCpl18a45.Text = ""
				txCplMaior45.Text = ""
				txCodCargoNovo.Text = ""
				lblNomeCargoNovo.Caption = ""
				cmdConfirma.Enabled = False
				cmdConfirmaGeral.Enabled = False
				frCargoNovo.Enabled = False
				cbFilial.Enabled = True
				cmdPLst(0).Enabled = True
				frAbrangencia.Enabled = True
				frAbrangLotacao.Enabled = True
				cmdPLst(3).Enabled = True
				txCodCargo.Enabled = True
				cmdPLst(1).Enabled = True
				txCodExame.Enabled = True
				' The tabs stay disabled until a record is loaded. The load path enables them
				' again before it fills the fields.
				SSTab1.Enabled = False
				cbFilial.SetFocus()
				Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
				Exit Sub
			Case 2
				' lfTbVz = -1 keeps sSetEdicao inactive even after L1 clears lfLoading, so the
				' blank screen cannot enter update mode. Only mode 3 sets it back to 0.
				lfTbVz = -1
				lfLoading = -1
				lfloadingMsk(0) = True
				lfloadingMsk(1) = True
				sGSELotacao = "" 'variável global
				sGSECargo = "" 'variável global
				txCodLotacao.Text = ""
				lblNomeLotacao.Caption = ""
				opAbrangCargo(0).Value = True
				txCodCargo.Text = ""
				lblNomeCargo.Caption = ""
				txCodExame.Text = ""
				lblNomeExame.Caption = ""
				cbPeriodicidade.ListIndex = 3 'Sem Periodicidade
				chkComplPartExAdm.Value = System.Windows.Forms.CheckState.Unchecked
				chkComplPartExPosAdm.Value = System.Windows.Forms.CheckState.Unchecked
				chkComplPartExDem.Value = System.Windows.Forms.CheckState.Unchecked
				chkComplPartExPer.Value = System.Windows.Forms.CheckState.Unchecked
				chkComplPartExRet.Value = System.Windows.Forms.CheckState.Unchecked
				chkComplPartExTrc.Value = System.Windows.Forms.CheckState.Unchecked
				txMenor18.Text = ""
				tx18a45.Text = ""
				txMaior45.Text = ""
				txRetorno.Text = ""
				txRsc1e2.Text = ""
				txRsc3e4.Text = ""
				txCplMenor18.Text = ""
				txCpl18a45.Text = ""
				txCplMaior45.Text = ""
				txCodCargoNovo.Text = ""
				lblNomeCargoNovo.Caption = ""
				cmdConfirma.Enabled = False
				cmdConfirmaGeral.Enabled = False
				frCargoNovo.Enabled = False
				cbFilial.Enabled = False
				cmdPLst(0).Enabled = False
				frAbrangencia.Enabled = False
				frAbrangLotacao.Enabled = False
				cmdPLst(3).Enabled = False
				txCodCargo.Enabled = False
				cmdPLst(1).Enabled = False
				txCodExame.Enabled = False
				SSTab1.Enabled = False
				CRTBAR1.CR_SetBotao((CRToolBar80.crEnumTBBotoes.CRTBB_SALVAR_REGISTRO), CRToolBar80.crEnumTBBotaoStatus.CRTBB_STAT_Enabled)
				CRTBAR1.CR_SetBotao((CRToolBar80.crEnumTBBotoes.CRTBB_CANCELAR_REGISTRO), CRToolBar80.crEnumTBBotaoStatus.CRTBB_STAT_Enabled)
				lfModoEdicao = 0
				GoTo L1
			' Mode 4 differs from mode 3 only in leaving lfTbVz as it was. Both disable Save and
			' Cancel, so the record is shown in view mode.
			Case 4
				CRTBAR1.CR_SetBotao((CRToolBar80.crEnumTBBotoes.CRTBB_SALVAR_REGISTRO), CRToolBar80.crEnumTBBotaoStatus.CRTBB_STAT_Disabled)
				CRTBAR1.CR_SetBotao((CRToolBar80.crEnumTBBotoes.CRTBB_CANCELAR_REGISTRO), CRToolBar80.crEnumTBBotaoStatus.CRTBB_STAT_Disabled)
				lfModoEdicao = 0
				sGSELotacao = "" 'variável global
				sGSECargo = "" 'variável global
			Case 3
				lfTbVz = 0
				CRTBAR1.CR_SetBotao((CRToolBar80.crEnumTBBotoes.CRTBB_SALVAR_REGISTRO), CRToolBar80.crEnumTBBotaoStatus.CRTBB_STAT_Disabled)
				CRTBAR1.CR_SetBotao((CRToolBar80.crEnumTBBotoes.CRTBB_CANCELAR_REGISTRO), CRToolBar80.crEnumTBBotaoStatus.CRTBB_STAT_Disabled)
				lfModoEdicao = 0
				sGSELotacao = "" 'variável global
				sGSECargo = "" 'variável global
		End Select
		
		' These guards are raised before any control is written. sSetEdicao, which the click
		' handlers call, then leaves lfModoEdicao alone while the fields are filled.
		lfLoading = -1
		lfloadingMsk(0) = True
		lfloadingMsk(1) = True
		SSTab1.Enabled = True
		
		With oSauMpExm
			
			.CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
			.NroFilial = O_SAU.S_sleNroFilial
			.CodLotacao = O_SAU.S_sleCodLotacao
			.CodCargo = O_SAU.S_sleCodCargo
			.CodExameMedico = O_SAU.S_sleCodExame
			.TotalSet = False
			.ExclExMed = 0
			' With TotalSet False the object reads the single record for the key set above. Any
			' nonzero Retorno skips to L1, which also skips locking the key controls at the end.
			.MontaSet(CR77Lib.P_EmpLotac, CR77Lib.P_EmpExMed)
			
			If .Retorno <> 0 Then
				GoTo L1
			End If
			
			'Filial
			If O_SAU.S_sleNroFilial <> 0 Then
				' Each entry is matched by the number at the start of its text, as Val reads it;
				' an entry beginning "12" gives 12. If no entry matches, the current selection
				' stays as it was.
				For J = 1 To cbFilial.ListCount - 1
					If CShort(Val(cbFilial.List(J))) = O_SAU.S_sleNroFilial Then
						cbFilial.ListIndex = J
						Exit For
					End If
				Next J
			Else
				' Branch 0 stands for all branches and selects the first entry, in the same way
				' that cbFilial_Click maps the "TODAS" entry to 0.
				cbFilial.ListIndex = 0
			End If
			
			'L o t a ç ã o
			opAbrangLotacao(0).Value = True
			txCodLotacao.Text = .CodLotacao
			lblNomeLotacao.Caption = .LDenominacao
			lblGSELotacao.Caption = ""
			sGSELotacao = "" 'varaível global
			
			'GHE/GSE
			If O_SAU.O_Opcoes.TipoGHE = 1 Then
				' With TipoGHE 1, groups are linked to departments on their own. Every link is
				' scanned until one matches this department and its group record can be read; a
				' link whose group lookup fails is skipped. The group code found lets sSalva offer
				' to spread the save.
				With oGSELotVinc
					.CodEmpresa = CR77Lib.P_EmpLotac
					.TotalSet = True
					.MontaSet()
					Do While (.Retorno = 0)
						If .CodLotacao = txCodLotacao.Text Then
							With oGSELot
								.CodEmpresa = CR77Lib.P_EmpLotac
								.CodGSE = oGSELotVinc.CodGSE
								.TotalSet = False
								.MontaSet()
								If .Retorno = 0 Then
									lblGSELotacao.Caption = "GHE: " & oGSELotVinc.CodGSE & " - " & .Denominacao
									sGSELotacao = oGSELotVinc.CodGSE 'variave global
									Exit Do
								End If
							End With
						End If
						.LeProximo()
					Loop 
				End With
			End If
			
			'C a r g o
			If .CodCargo = "0" Then
				' Position code "0" means the exam applies to all positions; sSalva stores "0" for
				' option 1. Copying to another position needs a single source position, so those
				' controls stay off.
				opAbrangCargo(1).Value = True
				txCodCargoNovo.Text = ""
				lblNomeCargoNovo.Caption = ""
				cmdConfirma.Enabled = False
				cmdConfirmaGeral.Enabled = False
				frCargoNovo.Enabled = False
			Else
				opAbrangCargo(0).Value = True
				txCodCargo.Text = .CodCargo
				lblNomeCargo.Caption = CR77Lib.oModObj.CR_f76GetNomeCargo(CR77Lib.P_EmpCargo, (.CodCargo))
				txCodCargoNovo.Text = ""
				lblNomeCargoNovo.Caption = ""
				' With a specific position the copy controls are enabled. sSetEdicao turns them
				' off again as soon as the record is edited, so only the stored record can be
				' copied.
				cmdConfirma.Enabled = True
				cmdConfirmaGeral.Enabled = True
				frCargoNovo.Enabled = True
				'GHE/GSE
				lblGSECargo.Caption = ""
				sGSECargo = ""
				If O_SAU.O_Opcoes.TipoGHE = 1 Then
					With oGSECrgVinc
						.CodEmpresa = CR77Lib.P_EmpLotac
						.TotalSet = True
						.MontaSet()
						Do While (.Retorno = 0)
							If .CodCargo = (txCodCargo.Text) Then
								With oGSECrg
									.CodEmpresa = CR77Lib.P_EmpLotac
									.CodGSE = oGSECrgVinc.CodGSE
									.TotalSet = False
									.MontaSet()
									If .Retorno = 0 Then
										lblGSECargo.Caption = "GHE: " & oGSECrgVinc.CodGSE & " - " & .Denominacao
										sGSECargo = oGSECrgVinc.CodGSE 'variave global
										Exit Do
									End If
								End With
							End If
							.LeProximo()
						Loop 
					End With
				End If
			End If
			
			' With TipoGHE 2 the group belongs to a department/position pair, so both labels and
			' both global codes get the same group. A nonempty sGSELotacao then sends sSalva into
			' its pair-propagation branch.
			If O_SAU.O_Opcoes.TipoGHE = 2 And (Not oSauMpExm.CodCargo = "0") Then
				With oGHELotacaoCargo
					.CodEmpLotacao = CR77Lib.P_EmpLotac
					.CodEmpCargo = CR77Lib.P_EmpCargo
					.CodGHE = ""
					.CodLotacao = txCodLotacao.Text
					.CodCargo = txCodCargo.Text
					.MontaSet(3)
					Do While (.Retorno = 0)
						If .CodLotacao = txCodLotacao.Text And .CodCargo = txCodCargo.Text Then
							With oGSELot
								.CodEmpresa = CR77Lib.P_EmpLotac
								.CodGSE = oGHELotacaoCargo.CodGHE
								.TotalSet = False
								.MontaSet()
								If .Retorno = 0 Then
									lblGSELotacao.Caption = "GHE: " & oGHELotacaoCargo.CodGHE & " - " & .Denominacao
									sGSELotacao = oGHELotacaoCargo.CodGHE
									lblGSECargo.Caption = "GHE: " & oGHELotacaoCargo.CodGHE & " - " & .Denominacao
									sGSECargo = oGHELotacaoCargo.CodGHE
									Exit Do
								End If
							End With
						End If
						oGHELotacaoCargo.LeProximo(3)
					Loop 
				End With
			End If
			'E x a m e
			txCodExame.Text = .CodExameMedico
			lblNomeExame.Caption = .DenomExame
			
			' TipoExame 1 enables only tab 1, which holds the periodic intervals kept in
			' oSauMpExP. Any other type enables only tab 0. sSalva writes oSauMpExP only when tab
			' 1 is enabled.
			If Not .TipoExame = 1 Then
				SSTab1.TabEnabled(0) = True
				SSTab1.TabEnabled(1) = False
			Else
				SSTab1.TabEnabled(0) = False
				SSTab1.TabEnabled(1) = True
			End If
			
			If Not .TipoExame = 1 Then
				cbPeriodicidade.ListIndex = (.PeriodExCompl - 1)
				' ComplPartExAdm packs two flags: 1 for the Adm box and 2 for the PosAdm box. A
				' value of 3 therefore checks both boxes. A value outside 0–3 leaves both boxes as
				' they were.
				If .ComplPartExAdm = 0 Then
					chkComplPartExAdm.Value = System.Windows.Forms.CheckState.Unchecked
					chkComplPartExPosAdm.Value = System.Windows.Forms.CheckState.Unchecked
				ElseIf .ComplPartExAdm = 1 Then 
					chkComplPartExAdm.Value = System.Windows.Forms.CheckState.Checked
					chkComplPartExPosAdm.Value = System.Windows.Forms.CheckState.Unchecked
				ElseIf .ComplPartExAdm = 2 Then 
					chkComplPartExAdm.Value = System.Windows.Forms.CheckState.Unchecked
					chkComplPartExPosAdm.Value = System.Windows.Forms.CheckState.Checked
				ElseIf .ComplPartExAdm = 3 Then 
					chkComplPartExAdm.Value = System.Windows.Forms.CheckState.Checked
					chkComplPartExPosAdm.Value = System.Windows.Forms.CheckState.Checked
				End If
				' The remaining flags are stored as 0 or 1 and assigned directly as Unchecked or
				' Checked.
				chkComplPartExDem.Value = .ComplPartExDem
				chkComplPartExPer.Value = .ComplPartExPer
				chkComplPartExRet.Value = .ComplPartExRet
				chkComplPartExTrc.Value = .ComplPartExTrc
				txCplMenor18.Text = CStr(.ExmMedCplMenor18)
				txCpl18a45.Text = CStr(.ExmMedCpl18a45)
				txCplMaior45.Text = CStr(.ExmMedCplMaior45)
			End If
			
		End With
		
		With oSauMpExP
			If oSauMpExm.TipoExame = 1 Then
				.CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
				.NroFilial = O_SAU.S_sleNroFilial
				.CodLotacao = O_SAU.S_sleCodLotacao
				.CodCargo = O_SAU.S_sleCodCargo
				.CodExameMedico = O_SAU.S_sleCodExame
				.TotalSet = False
				.MontaSet()
				' Jumping here also leaves the key controls unlocked and the interval boxes with
				' their previous contents.
				If .Retorno <> 0 And Not .Retorno = 1 Then 'Nao achou ou Cargo teste
					GoTo L1
				End If
				txMenor18.Text = CStr(.ExmMedPerMenor18)
				tx18a45.Text = CStr(.ExmMedPer18a45)
				txMaior45.Text = CStr(.ExmMedPerMaior45)
				txRetorno.Text = CStr(.ExmMedRetorno)
				txRsc1e2.Text = CStr(.ExmMedDemRsc1e2)
				txRsc3e4.Text = CStr(.ExmMedDemRsc3e4)
			End If
		End With
		
		' Once a record has loaded, its key cannot be changed from the screen; only the data
		' fields stay editable.
		cbFilial.Enabled = False
		cmdPLst(0).Enabled = False
		frAbrangencia.Enabled = False
		frAbrangLotacao.Enabled = False
		cmdPLst(3).Enabled = False
		txCodCargo.Enabled = False
		cmdPLst(1).Enabled = False
		txCodExame.Enabled = False

L1: 
		' From here on, user clicks reach sSetEdicao.
		lfLoading = 0
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
		
		Exit Sub
		
L2: 
		i = CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Exibição da Tela")
		If i = 5 Then
			Resume Next
		End If
		lfLoading = 0
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
		
	End Sub
	
	
	Private Sub sSetEdicao()
		
		' lfLoading and lfTbVz hold 0 or -1, so the Or is zero only when both guards are down.
		' Insert mode (1) is kept as it is. Any other mode becomes update mode (2), and the
		' pending copy to a new position is cancelled.
		If ((lfLoading Or lfTbVz) = False) Then
			If lfModoEdicao <> 1 Then
				lfModoEdicao = 2
				CRTBAR1.CR_SetBotao((CRToolBar80.crEnumTBBotoes.CRTBB_SALVAR_REGISTRO), CRToolBar80.crEnumTBBotaoStatus.CRTBB_STAT_Enabled)
				CRTBAR1.CR_SetBotao((CRToolBar80.crEnumTBBotoes.CRTBB_CANCELAR_REGISTRO), CRToolBar80.crEnumTBBotaoStatus.CRTBB_STAT_Enabled)
				txCodCargoNovo.Text = ""
				lblNomeCargoNovo.Caption = ""
				cmdConfirma.Enabled = False
				cmdConfirmaGeral.Enabled = False
				frCargoNovo.Enabled = False
			End If
		End If
		
	End Sub
	
	''' <summary>
	''' Saves the mapping on screen: mode 1 inserts it, mode 2 updates it. An occupational exam (tab
	''' 1) also saves its periodic intervals. When an edited record belongs to a GHE, the user may
	''' spread the save to the other departments/positions of the group, as the map's delete does.
	''' </summary>
	Private Sub sSalva()
		Dim sCodCargo As String
		Dim i, J, n, iIni As Short
		Dim bTrans As Boolean
		
		' Mode 0 means nothing was edited. Both insert and update require the inclusion privilege.
		If lfModoEdicao = 0 Then Exit Sub
		If Not CR77Lib.CR_f76ChecaUsrPriv(O_SAU.O_Priv.MapExame, CRSegMgr80.crEnumPrivilegios.CRSEG_PRIV_INCLUSAO, 0) Then Exit Sub
		
		On Error GoTo L2
		
		' An empty name label means the code typed was never resolved, so it counts as missing.
		' Message 24 is used for the department and the exam, and message 45 for the position.
		If Trim(txCodLotacao.Text) = "" Or lblNomeLotacao.Caption = "" Then
			Call CR77Lib.oErr.CR_Msg(24, 16, "Crítica")
			cmdPLst(0).SetFocus()
			Exit Sub
		End If
		If opAbrangCargo(1).Value Then
			' "0" is the all-positions marker that sMostraTela recognises when it loads the
			' record.
			sCodCargo = "0"
		Else
			sCodCargo = Trim(txCodCargo.Text)
			If sCodCargo = "" Or lblNomeCargo.Caption = "" Then
				Call CR77Lib.oErr.CR_Msg(45, 16, "Crítica")
				cmdPLst(3).SetFocus()
				Exit Sub
			End If
		End If
		If Trim(txCodExame.Text) = "" Or lblNomeExame.Caption = "" Then
			Call CR77Lib.oErr.CR_Msg(24, 16, "Crítica")
			cmdPLst(1).SetFocus()
			Exit Sub
		End If
		
		' The key is copied into O_SAU before saving. Both exits put department and position back
		' from vtGHE(0), so a later reload shows the pair that was on screen.
		O_SAU.S_sleCodLotacao = Trim(txCodLotacao.Text)
		O_SAU.S_sleCodCargo = sCodCargo
		O_SAU.S_sleCodExame = Trim(txCodExame.Text)
		
		' vtGHE(0) is the pair on screen; pairs of the group, when the user spreads the save, go
		' from index 1 on.
		ReDim vtGHE(0)
		vtGHE(0).CodLot = O_SAU.S_sleCodLotacao
		vtGHE(0).CodCrg = O_SAU.S_sleCodCargo
		' For TipoGHE 1 the department list and the position list each hold the screen value at
		' index 0, and group members are appended from index 1 on.
		ReDim vtCodLotacao(0)
		vtCodLotacao(0) = O_SAU.S_sleCodLotacao
		ReDim vtCodCargo(0)
		vtCodCargo(0) = O_SAU.S_sleCodCargo
		' Spreading the save is offered only when an existing record is edited and sMostraTela
		' found a group. TipoGHE 1 uses the department group; any other TipoGHE value uses the
		' department/position pairs.
		If lfModoEdicao <> 1 And sGSELotacao <> "" Then
			If O_SAU.O_Opcoes.TipoGHE = 1 Then
				If VBLibrary.VB6Methods.MsgBox6("Propaga o registro para as outras lotações do GHE?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Aviso") = MsgBoxResult.Yes Then
					n = 0
					With oGSELotVinc
						.CodEmpresa = CR77Lib.P_EmpLotac
						.TotalSet = True
						.MontaSet()
						Do While .Retorno = 0
							' Only departments of the group that CR_f77LotacaoUnidade links to the
							' current branch are added. The on-screen department is included if it
							' meets the same test.
							If .CodGSE = sGSELotacao AndAlso CR77Lib.oModObj.CR_f77LotacaoUnidade(CR77LibLogin.HSIS.CodEmpresa, O_SAU.S_sleNroFilial, CR77Lib.P_EmpLotac, .CodLotacao) Then
								n = n + 1
								ReDim Preserve vtCodLotacao(n)
								vtCodLotacao(n) = .CodLotacao
							End If
							.LeProximo()
						Loop
					End With
					' The save stops here before any transaction starts, so nothing has been
					' written.
					If n = 0 Then
						VBLibrary.VB6Methods.MsgBox6("O Grupo Homogêneo de Exposição (GHE) - Lotação não possui lotações vinculadas ou as lotações não estão vinculadas à unidades!", MsgBoxStyle.Critical, "Crítica")
						Exit Sub
					End If
					' This flag, and iInclGSECargo below, are read by cmdIncProx_Click, which
					' prefills the next insert with the group codes.
					iInclGSELotacao = True
				End If
			Else
				If VBLibrary.VB6Methods.MsgBox6("Propaga o registro para as outras lotações/cargos do GHE?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Aviso") = MsgBoxResult.Yes Then
					n = 0
					With oGHELotacaoCargo
						.CodEmpLotacao = CR77Lib.P_EmpLotac
						.CodEmpCargo = CR77Lib.P_EmpCargo
						.CodLotacao = ""
						.CodCargo = ""
						.CodGHE = sGSELotacao
						.MontaSet(3)
						Do While .Retorno = 0
							' The pairs come from MontaSet(3) with only the group code set, and
							' each pair is kept when its department is linked to the branch.
							If CR77Lib.oModObj.CR_f77LotacaoUnidade(CR77LibLogin.HSIS.CodEmpresa, O_SAU.S_sleNroFilial, CR77Lib.P_EmpLotac, .CodLotacao) Then
								n = n + 1
								ReDim Preserve vtGHE(n)
								vtGHE(n).CodLot = .CodLotacao
								vtGHE(n).CodCrg = .CodCargo
							End If
							.LeProximo(3)
						Loop
					End With
					If n = 0 Then
						VBLibrary.VB6Methods.MsgBox6("O Grupo Homogêneo de Exposição (GHE) - não possui lotações e cargos vinculados!", MsgBoxStyle.Critical, "Crítica")
						Exit Sub
					End If
					iInclGSELotacao = True
				End If
			End If
		End If
		If lfModoEdicao <> 1 And sGSECargo <> "" And O_SAU.O_Opcoes.TipoGHE = 1 Then
			If VBLibrary.VB6Methods.MsgBox6("Propaga o registro para os outros cargos do GHE?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Aviso") = MsgBoxResult.Yes Then
				n = 0
				With oGSECrgVinc
					.CodEmpresa = CR77Lib.P_EmpCargo
					.TotalSet = True
					.MontaSet()
					Do While .Retorno = 0
						' Positions are kept only when they belong to the group and
						' CR_f77CargoHabilitado accepts them.
						If .CodGSE = sGSECargo AndAlso CR77Lib.oModObj.CR_f77CargoHabilitado(CR77Lib.P_EmpCargo, .CodCargo) Then
							n = n + 1
							ReDim Preserve vtCodCargo(n)
							vtCodCargo(n) = .CodCargo
						End If
						.LeProximo()
					Loop
				End With
				If n = 0 Then
					VBLibrary.VB6Methods.MsgBox6("O Grupo Homogêneo de Exposição (GHE) - Cargo não possui cargos vinculados!", MsgBoxStyle.Critical, "Crítica")
					Exit Sub
				End If
				iInclGSECargo = True
			End If
		End If
		' With TipoGHE 1 every department of the list is paired with every position of the list.
		If UBound(vtCodLotacao) > 0 Or UBound(vtCodCargo) > 0 Then
			' For example, departments [screen, D1, D2] and positions [screen] give i = 1..2 and J
			' = 0..0, which yields vtGHE(1) = (D1, screen position) and vtGHE(2) = (D2, screen
			' position). A list that was extended skips its index 0.
			n = 0
			For i = If(UBound(vtCodLotacao) > 0, 1, 0) To UBound(vtCodLotacao)
				For J = If(UBound(vtCodCargo) > 0, 1, 0) To UBound(vtCodCargo)
					n = n + 1
					ReDim Preserve vtGHE(n)
					vtGHE(n).CodLot = vtCodLotacao(i)
					vtGHE(n).CodCrg = vtCodCargo(J)
				Next J
			Next i
		End If
		
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
		' With BDClasse 2 no explicit transaction is opened. The commit and the rollback below use
		' the same test.
		If CR77LibLogin.HSIS.BDClasse <> 2 Then CR77LibLogin.HSIS.BDConexao.BeginTrans()
		bTrans = True
		
		' When group pairs exist, index 0 is skipped. The screen pair is then written only if the
		' group list contains it.
		iIni = If(UBound(vtGHE) > 0, 1, 0)
		For i = iIni To UBound(vtGHE)
			With oSauMpExm
				.CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
				.NroFilial = O_SAU.S_sleNroFilial
				.CodLotacao = vtGHE(i).CodLot
				.CodCargo = vtGHE(i).CodCrg
				.CodExameMedico = O_SAU.S_sleCodExame
				' This is the inverse of the ListIndex = PeriodExCompl - 1 mapping in sMostraTela.
				.PeriodExCompl = cbPeriodicidade.ListIndex + 1
				' A checked box has value 1, so Adm checked alone gives 1, PosAdm checked alone
				' gives 2, and both checked give 3.
				.ComplPartExAdm = chkComplPartExAdm.Value + 2 * chkComplPartExPosAdm.Value
				.ComplPartExDem = chkComplPartExDem.Value
				.ComplPartExPer = chkComplPartExPer.Value
				.ComplPartExRet = chkComplPartExRet.Value
				.ComplPartExTrc = chkComplPartExTrc.Value
				' An empty box gives Val 0. A number above the Short range makes CShort raise an
				' error, which goes to L2 and rolls everything back.
				.ExmMedCplMenor18 = CShort(Val(txCplMenor18.Text))
				.ExmMedCpl18a45 = CShort(Val(txCpl18a45.Text))
				.ExmMedCplMaior45 = CShort(Val(txCplMaior45.Text))
				' The record on screen is inserted in mode 1 (an existing key gives message 15);
				' in mode 2 a group pair without the record gets it inserted.
				If .BuscaChave() And lfModoEdicao <> 1 Then
					.Salva(2)
				Else
					.Salva(1)
				End If
				' Any failure abandons the whole group, because L1 rolls back the pairs already
				' written. Codes 1 and 2 roll back silently; larger codes are shown as messages
				' first.
				If .Retorno <> 0 Then
					If .Retorno > 2 Then Call CR77Lib.oErr.CR_Msg(.Retorno, 16, "Salva-Exame Médico: " & .CodExameMedico)
					GoTo L1
				End If
				' An audit entry is written for each pair saved, not once per click.
				Call CR77Lib.oAudit.CR_Registra("Mapa de Exames/" & If(lfModoEdicao = 1, "Inclui", "Altera") & "/Empresa/Filial/Lotação/Cargo/Exame: " & CR77LibLogin.HSIS.CodEmpresa & "/" & O_SAU.S_sleNroFilial & "/" & .CodLotacao & "/" & .CodCargo & "/" & .CodExameMedico)
			End With
			' Tab 1 is enabled only for TipoExame 1, as set by sMostraTela.
			If SSTab1.TabEnabled(1) Then
				With oSauMpExP
					.CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
					.NroFilial = O_SAU.S_sleNroFilial
					.CodLotacao = vtGHE(i).CodLot
					.CodCargo = vtGHE(i).CodCrg
					.CodExameMedico = O_SAU.S_sleCodExame
					.ExmMedPerMenor18 = CShort(Val(txMenor18.Text))
					.ExmMedPer18a45 = CShort(Val(tx18a45.Text))
					.ExmMedPerMaior45 = CShort(Val(txMaior45.Text))
					.ExmMedRetorno = CShort(Val(txRetorno.Text))
					.ExmMedDemRsc1e2 = CShort(Val(txRsc1e2.Text))
					.ExmMedDemRsc3e4 = CShort(Val(txRsc3e4.Text))
					' The interval record is inserted or updated depending only on whether its key
					' exists, whatever the form mode is.
					If .BuscaChave() Then
						.Salva(2)
					Else
						.Salva(1)
					End If
					If .Retorno <> 0 Then
						If .Retorno > 2 Then Call CR77Lib.oErr.CR_Msg(.Retorno, 16, "Salva-Exame Ocupacional: " & .CodExameMedico)
						GoTo L1
					End If
				End With
			End If
		Next i
		
		If CR77LibLogin.HSIS.BDClasse <> 2 Then CR77LibLogin.HSIS.BDConexao.CommitTrans()
		bTrans = False
		
		' The screen shows the saved record again, in view mode.
		O_SAU.S_sleCodLotacao = vtGHE(0).CodLot
		O_SAU.S_sleCodCargo = vtGHE(0).CodCrg
		lfModoEdicao = 0
		' The reload in mode 3 puts the form back in view mode, disables Save and Cancel, and
		' picks up any new group codes.
		Call sMostraTela(3)
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
		Exit Sub
		
L2: 
		' Execution falls through into L1, so an error also rolls the transaction back.
		Call CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Salva")
L1: 
		If bTrans Then
			bTrans = False
			If CR77LibLogin.HSIS.BDClasse <> 2 Then CR77LibLogin.HSIS.BDConexao.RollbackTrans()
		End If
		O_SAU.S_sleCodLotacao = vtGHE(0).CodLot
		O_SAU.S_sleCodCargo = vtGHE(0).CodCrg
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
		
	End Sub
	
	Private Sub cbFilial_Click() Handles cbFilial.Click
		' Changing the branch clears the chosen department, because departments are checked
		' against the branch when a save is spread.
		If Not bProcEnc Then
			If cbFilial.Text = "TODAS" Then
				O_SAU.S_sleNroFilial = 0
			Else
				O_SAU.S_sleNroFilial = CShort(Val(cbFilial.Text))
			End If
			txCodLotacao.Text = ""
			lblNomeLotacao.Caption = ""
		End If
	End Sub
	
	Private Sub cbPeriodicidade_Click() Handles cbPeriodicidade.Click

		' Entry 9 is the only one that enables the age-range fields. Any other entry clears them,
		' so sSalva stores 0 in all three.
		If cbPeriodicidade.ListIndex = 9 Then
			frFaixaEtaria.Enabled = True
		Else
			txCplMenor18.Text = ""
			txCpl18a45.Text = ""
			txCplMaior45.Text = ""
			frFaixaEtaria.Enabled = False
		End If
		
		sSetEdicao()
		
	End Sub
	
	Private Sub chkComplPartExAdm_Click() Handles chkComplPartExAdm.Click
		' Each checkbox handler only marks the record as edited through sSetEdicao.
		sSetEdicao()
	End Sub
	
	Private Sub chkComplPartExDem_Click() Handles chkComplPartExDem.Click
		sSetEdicao()
	End Sub
	
	Private Sub chkComplPartExPer_Click() Handles chkComplPartExPer.Click
		sSetEdicao()
	End Sub
	
	Private Sub chkComplPartExPosAdm_Click() Handles chkComplPartExPosAdm.Click
		sSetEdicao()
	End Sub
	
	Private Sub chkComplPartExRet_Click() Handles chkComplPartExRet.Click
		sSetEdicao()
	End Sub
	
	Private Sub chkComplPartExTrc_Click() Handles chkComplPartExTrc.Click
		sSetEdicao()
	End Sub
	
	''' <summary>
	''' Copies the exam shown, with its periodic intervals, to the position typed in txCodCargoNovo.
	''' </summary>
	Private Sub cmdConfirma_Click() Handles cmdConfirma.Click
		
		On Error GoTo L2
		
		If Not CR77Lib.CR_f76ChecaUsrPriv(O_SAU.O_Priv.MapExame, CRSegMgr80.crEnumPrivilegios.CRSEG_PRIV_INCLUSAO, 0) Then
			Exit Sub
		End If
		
		If Trim(txCodCargoNovo.Text) = "" Then
			Call CR77Lib.oErr.CR_Msg(24, 16, "Crítica")
			cmdPLst(2).SetFocus()
			Exit Sub
		End If
		
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
		' The source is read again from storage by the on-screen key, so edits that have not been
		' saved are not copied.
		With oSauMpExm
			.CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
			.NroFilial = O_SAU.S_sleNroFilial
			.CodLotacao = O_SAU.S_sleCodLotacao
			.CodCargo = O_SAU.S_sleCodCargo
			.CodExameMedico = O_SAU.S_sleCodExame
			.TotalSet = False
			.ExclExMed = 0
			.MontaSet(CR77Lib.P_EmpLotac, CR77Lib.P_EmpExMed)
			If .Retorno <> 0 Then
				Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
				Exit Sub
			End If
			' Only the position code changes before an insert. The BuscaChave result is ignored,
			' no transaction is used, and the audit entry is written only when Retorno is 2 or
			' less.
			.CodCargo = txCodCargoNovo.Text
			.BuscaChave()
			.Salva(1)
			If .Retorno > 2 Then
				Call CR77Lib.oErr.CR_Msg(.Retorno, 16, "Salva-Exame Médico: " & .CodExameMedico)
			Else
				Call CR77Lib.oAudit.CR_Registra("Mapa de Exames/Inclui/Empresa/Filial/Lotação/Cargo/Exame: " & CR77LibLogin.HSIS.CodEmpresa & "/" & O_SAU.S_sleNroFilial & "/" & O_SAU.S_sleCodLotacao & "/" & txCodCargoNovo.Text & "/" & .CodExameMedico)
			End If
		End With
		' The interval record is copied only when the source has one. At the target it is inserted
		' or updated depending on whether its key exists.
		If oSauMpExm.TipoExame = 1 Then
			With oSauMpExP
				.CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
				.NroFilial = O_SAU.S_sleNroFilial
				.CodLotacao = O_SAU.S_sleCodLotacao
				.CodCargo = O_SAU.S_sleCodCargo
				.CodExameMedico = O_SAU.S_sleCodExame
				.TotalSet = False
				.MontaSet()
				If .Retorno = 0 Then
					.CodCargo = txCodCargoNovo.Text
					If .BuscaChave() Then
						.Salva(2)
					Else
						.Salva(1)
					End If
					If .Retorno > 2 Then
						Call CR77Lib.oErr.CR_Msg(.Retorno, 16, "Salva-Exame Ocupacional: " & .CodExameMedico)
					End If
				End If
			End With
		End If
		
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
		Exit Sub
		
L2: 
		CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Transporte Cargo Novo")
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
		
	End Sub
	
	''' <summary>
	''' Unlike cmdConfirma, this does not set the exam code; it sets ExclExMed to 1 and copies each
	''' record the set yields, together with any interval record, to the new position.
	''' </summary>
	Private Sub cmdConfirmaGeral_Click() Handles cmdConfirmaGeral.Click
		
		On Error GoTo L2
		
		If Not CR77Lib.CR_f76ChecaUsrPriv(O_SAU.O_Priv.MapExame, CRSegMgr80.crEnumPrivilegios.CRSEG_PRIV_INCLUSAO, 0) Then
			Exit Sub
		End If
		
		If Trim(txCodCargoNovo.Text) = "" Then
			
			Call CR77Lib.oErr.CR_Msg(24, 16, "Crítica")
			cmdPLst(2).SetFocus()
			Exit Sub
			
		End If
		
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
		'-PREPARANDO PARA SALVAR::::::----------------------------------------------------------------------------------------------------------------------------------
		With oSauMpExm
			.CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
			.NroFilial = O_SAU.S_sleNroFilial
			.CodLotacao = O_SAU.S_sleCodLotacao
			.CodCargo = O_SAU.S_sleCodCargo
			.TotalSet = False
			.ExclExMed = 1
			.MontaSet(CR77Lib.P_EmpLotac, CR77Lib.P_EmpExMed)
			If .Retorno <> 0 Then
				Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
				Exit Sub
			End If
			'----------------------------------------------------------------------------------------------------------------------------------
			'-SALVANDO::::::----------------------------------------------------------------------------------------------------------------------------------
L0: 
			' Each pass changes only CodCargo on the current record and inserts it.
			.CodCargo = txCodCargoNovo.Text
			.BuscaChave()
			.Salva(1)
			If .Retorno > 2 Then
				Call CR77Lib.oErr.CR_Msg(.Retorno, 16, "Salva-Exame Médico: " & .CodExameMedico)
			Else
				Call CR77Lib.oAudit.CR_Registra("Mapa de Exames/Inclui/Empresa/Filial/Lotação/Cargo/Exame: " & CR77LibLogin.HSIS.CodEmpresa & "/" & O_SAU.S_sleNroFilial & "/" & O_SAU.S_sleCodLotacao & "/" & txCodCargoNovo.Text & "/" & .CodExameMedico)
			End If
			If oSauMpExm.TipoExame = 1 Then
				With oSauMpExP
					.CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
					.NroFilial = O_SAU.S_sleNroFilial
					.CodLotacao = O_SAU.S_sleCodLotacao
					.CodCargo = O_SAU.S_sleCodCargo
					' The exam code comes from the current record of the set, not from the exam
					' shown on screen.
					.CodExameMedico = oSauMpExm.CodExameMedico
					.TotalSet = False
					.MontaSet()
					If .Retorno = 0 Then
						.CodCargo = txCodCargoNovo.Text
						If .BuscaChave() Then
							.Salva(2)
						Else
							.Salva(1)
						End If
						If .Retorno > 2 Then
							Call CR77Lib.oErr.CR_Msg(.Retorno, 16, "Salva-Exame Ocupacional: " & .CodExameMedico)
						End If
					End If
				End With
			End If
			
			' The loop ends at the first nonzero Retorno. Each copy is written without a
			' transaction, so copies made before a failure remain.
			.LeProximo()
			If .Retorno = 0 Then
				GoTo L0
			End If 
			
		End With
		
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
		'-SALVANDO::::::----------------------------------------------------------------------------------------------------------------------------------
		
		Exit Sub
		
L2: 
		CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Transporte Geral Cargo Novo")
		
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
		
	End Sub
	
	Private Sub cmdIncProx_Click() Handles cmdIncProx.Click
		If CR77Lib.CR_f76ChecaUsrPriv(O_SAU.O_Priv.MapExame, CRSegMgr80.crEnumPrivilegios.CRSEG_PRIV_INCLUSAO, 0) Then
			
			' Any nonzero mode counts as pending edits here. The save is requested by clicking the
			' toolbar Save button.
			If lfModoEdicao Then
				If VBLibrary.VB6Methods.MsgBox6("Salva os dados?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Aviso") = MsgBoxResult.Yes Then
					CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.CRTBB_SALVAR_REGISTRO)
				End If
			End If
			O_SAU.S_sleModoAbre = 0
			' The group codes and labels are saved first, because sMostraTela(1) clears them.
			sBkGSELotacao = sGSELotacao
			sBkGSECargo = sGSECargo
			sDesBkGSELotacao = lblGSELotacao.Caption
			sDescBkGSECargo = lblGSECargo.Caption
			Call sMostraTela(1)
			' When the last save was spread over a group, the new record starts with the group
			' code as its department (or position, below), and each flag is reset once it has been
			' used.
			If iInclGSELotacao = True Then
				opAbrangLotacao(1).Value = True
				txCodLotacao.Text = sBkGSELotacao
				O_SAU.S_sleCodLotacao = sBkGSELotacao
				lblNomeLotacao.Caption = sDesBkGSELotacao
				lblGSELotacao.Caption = ""
				iInclGSELotacao = False
			End If
			If iInclGSECargo = True Then
				opAbrangCargo(2).Value = True
				txCodCargo.Text = sBkGSECargo
				O_SAU.S_sleCodCargo = sBkGSECargo
				lblNomeCargo.Caption = sDescBkGSECargo
				lblGSECargo.Caption = ""
				iInclGSECargo = False
			End If
			' This re-enables the tabs that sMostraTela(1) disabled, so the new record can be
			' filled in straight away.
			SSTab1.Enabled = True
			cbFilial.SetFocus()
		End If
	End Sub
End Class
