' Lets the user edit one risk-map entry, identified by filial, lotação, cargo, risk group, risk
' and registration date, all kept in the shared O_SAU object. Form_Load gives every data object
' the login's connection and database class. It then checks the schema, fills the filial combo and
' reads the edit masks, and it flags bDescarga when it cannot go on, so Form_Activate closes the
' form. cmdPLst_Click sets up the shared picklist PL1 per button and opens it. The toolbar drives
' save and cancel through sSalva, sMostraTela and the lfModoEdicao flag. Double-clicking an
' equipment row copies it into O_SAU.O_sre* fields and opens the equipment dialog modally. It
' saves through oEquip only when the dialog returns a nonzero code.
Partial Friend Class f76MapaRiscoEditaNew
	Inherits VBLibrary.VB6Form
#Region "Windows Form Designer generated code "
	''' <summary>
	''' Index picks the list. Each Case fills PL1 with a title, code/description columns, a
	''' table-and-WHERE fragment in Sql, and separate ORDER BY clauses for code and alphabetical
	''' order; PL1.Ativa then runs after every Case. An Index with no Case, such as 5, still reaches
	''' Ativa with whatever properties an earlier call left on PL1.
	''' </summary>
	Private Sub cmdPLst_Click(ByRef Index As Short)

		Dim sSql As String = ""
		MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
		PL1.DBClasse = CR77LibLogin.HSIS.BDClasse
		PL1.DBConexao = CR77LibLogin.HSIS.BDConexao
		PL1.Indice = Index
		Select Case Index
			Case 0 ' Lotação
				' The first option of opAbrangLotacao lists lotações; the other lists the GHE
				' groups in GSE_LOTACAO.
				If opAbrangLotacao(0).Value = True Then
					PL1.Tipo = CRPLst80.crEnumTipoPickList.PLstDb
					PL1.Titulo = "Lotação"
					PL1.Campo1 = "lotCodLotacao"
					PL1.Campo2 = "lotDenominacao"
					' With unit registration on, lotações are joined through SAU_LOTACAO_LOCAL so
					' only those linked to the chosen filial appear. "TODAS" maps to filial 0; for
					' example, a combo text of "3" adds "AND sllNroFilial = 3".
					If O_SAU.O_Opcoes.CadastroUnidades = 1 Then
						sSql = "SAU_LOTACAO_LOCAL, LOTACAO WHERE sllCodEmpresa='" & CR77LibLogin.HSIS.CodEmpresa & "'"
						If cbFilial.Text = "TODAS" Then
							sSql = sSql & " AND sllNroFilial =0"
						Else
							sSql = sSql & " AND sllNroFilial = " & Val(cbFilial.Text)
						End If
						sSql = sSql & " AND sllCodLotacao = lotCodLotacao AND lotHabilitado=0"
						' The link table is filtered by the login company, but LOTACAO is filtered
						' by P_EmpLotac, so the two codes may differ.
						sSql = sSql & " AND lotCodEmpresa='" & CR77Lib.P_EmpLotac & "'"

					Else
						sSql = "LOTACAO"
						sSql = sSql & " WHERE lotHabilitado=0"
						sSql = sSql & " AND lotCodEmpresa='" & CR77Lib.P_EmpLotac & "'"

					End If
					PL1.Sql = sSql
					PL1.SqlOrdCod = "ORDER BY lotCodLotacao ASC"
					PL1.SqlOrdAlfa = "ORDER BY lotDenominacao ASC"
				Else
					PL1.Tipo = CRPLst80.crEnumTipoPickList.PLstDb
					PL1.Titulo = "Grupos Homogêneos de Exposição - GHE"
					PL1.Campo1 = "CodGSE"
					PL1.Campo2 = "Denominacao"
					PL1.Sql = "GSE_LOTACAO WHERE CodEmpresa='" & CR77Lib.P_EmpLotac & "'"
					PL1.SqlOrdCod = "ORDER BY CodGSE ASC"
					PL1.SqlOrdAlfa = "ORDER BY Denominacao ASC"
				End If

			Case 1 ' Riscos
				PL1.Tipo = CRPLst80.crEnumTipoPickList.PLstDb
				PL1.Titulo = "Riscos"
				PL1.TituloCol3 = "Fator Risco"
				PL1.Campo1 = "srsCodRisco"
				PL1.Campo2 = "srsDenominacao"
				PL1.Campo3 = "srsCodAgente"
				' From pack 24 upward, disabled risks are hidden (NULL counts as enabled); below
				' that, every risk of the group is listed. Either way only risks of the group in
				' O_SAU.S_mapCodGrupoRisco appear.
				If CR77Lib.oModObj.fGetNroPackAtual >= 24 Then
					PL1.Sql = "SAU_CAD_RISCO WHERE srsCodEmpresa='" & CR77Lib.P_EmpExMed & "' AND srsCodGrupoRisco=" & O_SAU.S_mapCodGrupoRisco & " AND (srsHabilitado = 0 OR srsHabilitado Is Null)"
				Else
					PL1.Sql = "SAU_CAD_RISCO WHERE srsCodEmpresa='" & CR77Lib.P_EmpExMed & "' AND srsCodGrupoRisco=" & O_SAU.S_mapCodGrupoRisco
				End If
				PL1.SqlOrdCod = "ORDER BY srsCodRisco ASC"
				PL1.SqlOrdAlfa = "ORDER BY srsDenominacao ASC"

			Case 2 ' Técnicas de Medição
				' The PLstSA type takes just a fixed name in Sql, so no columns or orderings are
				' set for it.
				PL1.Tipo = CRPLst80.crEnumTipoPickList.PLstSA
				PL1.Sql = "SAUTCUTL"
				PL1.Titulo = "Técnicas de Medição"

			Case 3 ' Cargos
				' Same choice as for lotação: the first option lists cargos, the other lists the
				' GHE groups in GSE_CARGO.
				If opAbrangCargo(0).Value = True Then
					PL1.Tipo = CRPLst80.crEnumTipoPickList.PLstDb
					PL1.Titulo = "Cargos"
					PL1.Campo1 = "CodCargo"
					PL1.Campo2 = "Denominacao"
					PL1.Sql = "CES_CARGO WHERE CodEmpresa='" & CR77Lib.P_EmpCargo & "' AND Habilitado=0"
					' When cargo codes are numeric, each BDClasse value gets its own conversion
					' expression so codes sort as numbers, for example "10" after "9" rather than
					' before "2". Any class above 4 falls back to TO_NUMBER.
					If CR77Lib.oModObj.CR_f76CodCargoNumerico = True Then
						If CR77LibLogin.HSIS.BDClasse = 0 Then
							PL1.SqlOrdCod = "ORDER BY Val(Codcargo) ASC"
						ElseIf CR77LibLogin.HSIS.BDClasse = 1 Then
							PL1.SqlOrdCod = "ORDER BY TO_NUMBER(Codcargo) ASC"
						ElseIf CR77LibLogin.HSIS.BDClasse = 2 Or CR77LibLogin.HSIS.BDClasse = 3 Or CR77LibLogin.HSIS.BDClasse = 4 Then
							PL1.SqlOrdCod = "ORDER BY Cast(Codcargo as int) ASC"
						Else
							PL1.SqlOrdCod = "ORDER BY TO_NUMBER(Codcargo) ASC"
						End If
					Else
						PL1.SqlOrdCod = "ORDER BY Codcargo ASC"
					End If
					PL1.SqlOrdAlfa = "ORDER BY Denominacao ASC"
				Else
					PL1.Tipo = CRPLst80.crEnumTipoPickList.PLstDb
					PL1.Titulo = "Grupos Homogêneos de Exposição - GHE"
					PL1.Campo1 = "CodGSE"
					PL1.Campo2 = "Denominacao"
					PL1.Sql = "GSE_CARGO WHERE CodEmpresa='" & CR77Lib.P_EmpCargo & "'"
					PL1.SqlOrdCod = "ORDER BY CodGSE ASC"
					PL1.SqlOrdAlfa = "ORDER BY Denominacao ASC"
				End If

			' Same cargo query and ordering as Case 3, but always cargos, whatever opAbrangCargo
			' says.
			Case 4 ' Cargos Substitutos
				PL1.Tipo = CRPLst80.crEnumTipoPickList.PLstDb
				PL1.Titulo = "Cargos"
				PL1.Campo1 = "CodCargo"
				PL1.Campo2 = "Denominacao"
				PL1.Sql = "CES_CARGO WHERE CodEmpresa='" & CR77Lib.P_EmpCargo & "' AND Habilitado=0"
				If CR77Lib.oModObj.CR_f76CodCargoNumerico = True Then
					If CR77LibLogin.HSIS.BDClasse = 0 Then
						PL1.SqlOrdCod = "ORDER BY Val(Codcargo) ASC"
					ElseIf CR77LibLogin.HSIS.BDClasse = 1 Then
						PL1.SqlOrdCod = "ORDER BY TO_NUMBER(Codcargo) ASC"
					ElseIf CR77LibLogin.HSIS.BDClasse = 2 Or CR77LibLogin.HSIS.BDClasse = 3 Or CR77LibLogin.HSIS.BDClasse = 4 Then
						PL1.SqlOrdCod = "ORDER BY Cast(Codcargo as int) ASC"
					Else
						PL1.SqlOrdCod = "ORDER BY TO_NUMBER(Codcargo) ASC"
					End If
				Else
					PL1.SqlOrdCod = "ORDER BY Codcargo ASC"
				End If
				PL1.SqlOrdAlfa = "ORDER BY Denominacao ASC"

			' Only code ordering is set here; SqlOrdAlfa is not assigned in this Case.
			Case 6
				PL1.Tipo = CRPLst80.crEnumTipoPickList.PLstDb
				PL1.Titulo = "Grps"
				PL1.Campo1 = "grpCodGRPS"
				PL1.Campo2 = "grpDenominacao"
				PL1.Sql = "GPRS WHERE grpCodEmpresa='" & CR77LibLogin.HSIS.CodEmpresa & "' AND (grpHabilitado = 0 OR grpHabilitado Is Null)"
				PL1.SqlOrdCod = "ORDER BY grpCodGRPS ASC"
		End Select
		PL1.Ativa()

	End Sub
	''' <summary>
	''' Hands the current map key and the displayed names to the individual map form and shows it
	''' modally, so this returns only after that form closes. On Error Resume Next lets any failing
	''' assignment pass silently.
	''' </summary>
	Private Sub cmdMapaRiscoIndiv_Click() Handles cmdMapaRiscoIndiv.Click
		On Error Resume Next
		With f77MapaRiscoIndivEditaNew
			.AmbNroFilial = O_SAU.S_mapNroFilial
			.AmbCodLotacao = O_SAU.S_mapCodLotacao
			.AmbNomeLotacao = lblNomeLotacao.Caption
			.AmbCodCargo = O_SAU.S_mapCodCargo
			.AmbNomeCargo = lblNomeCargo.Caption
			.AmbDataRegistro = O_SAU.S_mapDtRegistro
			.AmbCodGrupoRisco = O_SAU.S_mapCodGrupoRisco
			.AmbCodRisco = O_SAU.S_mapCodRisco
			.AmbNomeRisco = lblNomeRisco.Caption
			.Show(1)
		End With
	End Sub
	''' <summary>
	''' "INCLUI", "EDITA" and "EXCLUI" match but do nothing. "SAI" exits before L_Exit, so only the
	''' other keys restore the mouse pointer there.
	''' </summary>
	Private Sub CRTBAR1_Clicado(ByVal Button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado

		On Error GoTo L_ERR_Barra

		Select Case Button.Key
			Case "SAI"
				Unload6(Me)
				Exit Sub

			Case "INCLUI", "EDITA", "EXCLUI"

			Case "SALVA"
				Call sSalva()

			Case "CANCELA"
				' In edit mode 1, cancel closes the form. Otherwise Save and Cancel are disabled,
				' the screen is redrawn through sMostraTela(0) and edit mode is cleared.
				If lfModoEdicao = 1 Then
					lfModoEdicao = 0
					Unload6(Me)
					Exit Sub
				End If
				CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.ButSalva, CRToolBar80.crEnumTBBotaoStatus.BtNOK)
				CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.ButCancela, CRToolBar80.crEnumTBBotaoStatus.BtNOK)
				Call sMostraTela(0)
				lfModoEdicao = 0
		End Select
L_Exit:
		MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
		Exit Sub

' Errors are shown through CR_ExibeErros, then L_Exit resets the pointer.
L_ERR_Barra:
		Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
		Resume L_Exit

	End Sub
	''' <summary>
	''' Form_Load sets bDescarga when it cannot continue; the form is closed here on activation
	''' instead of inside Load.
	''' </summary>
	Private Sub Form_Activate() Handles Me.Activate
		If bDescarga Then
			Unload6(Me)
			Exit Sub
		End If
	End Sub
	Private Sub Form_Load() Handles MyBase.Load
		Call CR77Lib.setaHelpContextID(Me)
		Icon = CR77LibView.FMDI.Icon
		' From here on, errors are reported through CR_TrataErros and the form is unloaded; the
		' two calls above are not covered by this handler.
		On Error GoTo L_ERR_Load
		CRTBAR1.CR_MostraTitulo(CR77LibLogin.HSIS.MostraTituloTBar)
		CRTBAR1.CR_SetBarra("0002200")
		Call CR77LibView.CR_s76CenterForm((Me))
		' Hides these SSTab1 tabs by index before any data is shown.
		SSTab1.set_TabVisible(14, False)
		SSTab1.set_TabVisible(1, False)
		SSTab1.set_TabVisible(3, False)
		SSTab1.set_TabVisible(4, False)
		SSTab1.set_TabVisible(5, False)
		SSTab1.set_TabVisible(6, False)
		SSTab1.set_TabVisible(15, False)
		SSTab1.set_TabVisible(16, False)
		SSTab1.set_TabVisible(17, False)

		' Instancia as Classes do Mapa de Risco 
		With oSauMpRsc
			' Every data object gets the same connection and database class. The first five use
			' BD/TipoBanco and the GSE, aviso and GHE objects use BDConexao/BDClasse.
			.BD = CR77LibLogin.HSIS.BDConexao
			.TipoBanco = CR77LibLogin.HSIS.BDClasse
		End With

		With oSauLtCrg
			.BD = CR77LibLogin.HSIS.BDConexao
			.TipoBanco = CR77LibLogin.HSIS.BDClasse
		End With

		With oSauRsc
			.BD = CR77LibLogin.HSIS.BDConexao
			.TipoBanco = CR77LibLogin.HSIS.BDClasse
		End With

		With oEquip
			.BD = CR77LibLogin.HSIS.BDConexao
			.TipoBanco = CR77LibLogin.HSIS.BDClasse
		End With

		With oExame
			.BD = CR77LibLogin.HSIS.BDConexao
			.TipoBanco = CR77LibLogin.HSIS.BDClasse
		End With

		With oGSELotVinc
			.BDConexao = CR77LibLogin.HSIS.BDConexao
			.BDClasse = CR77LibLogin.HSIS.BDClasse
		End With

		With oGSELot
			.BDConexao = CR77LibLogin.HSIS.BDConexao
			.BDClasse = CR77LibLogin.HSIS.BDClasse
		End With

		With oGSECrgVinc
			.BDConexao = CR77LibLogin.HSIS.BDConexao
			.BDClasse = CR77LibLogin.HSIS.BDClasse
		End With

		With oGSECrg
			.BDConexao = CR77LibLogin.HSIS.BDConexao
			.BDClasse = CR77LibLogin.HSIS.BDClasse
		End With

		With oEmlCtrAvs
			.BDConexao = CR77LibLogin.HSIS.BDConexao
			.BDClasse = CR77LibLogin.HSIS.BDClasse
		End With

		With oGHELotacaoCargo
			.BDConexao = CR77LibLogin.HSIS.BDConexao
			.BDClasse = CR77LibLogin.HSIS.BDClasse
		End With


		'OS 2213 Limpar Campos
		lblNomeLotacao.Caption = ""
		lblNomeCargo.Caption = ""
		lblNomeRisco.Caption = ""
		lblNomeCargoNovo.Caption = ""
		lblGSELotacao.Caption = ""
		lblGSECargo.Caption = ""
		lblGPS.Caption = ""

		SSTab2.set_TabVisible(2, False)

		' A database lacking column slrFrioTrabCamFria in SAU_LOT_CARGO_RISCO stops the load, and
		' Activate then closes the form.
		If Not CR77Lib.oModObj.CR_f77ExisteColunaTabela("SAU_LOT_CARGO_RISCO", "slrFrioTrabCamFria") Then
			MsgBox6("Por favor, execute o serviço de atualização 700", MsgBoxStyle.Critical, "Crítica")
			bDescarga = True
			Exit Sub
		End If

		If O_SAU.O_Opcoes.CadastroUnidades = 1 Then
			Call oSauLtCrg.sCarregaFiliais((CR77LibLogin.HSIS.CodEmpresa), cbFilial)
		Else
			' bProcEnc is True only while CR_sCarregaFiliais fills cbFilial.
			bProcEnc = True
			If CR77LibLogin.HSIS.CustomID = "CST0015" Then
				Call CR77Lib.oModObj.CR_sCarregaFiliais(cbFilial, 0)
			Else
				Call CR77Lib.oModObj.CR_sCarregaFiliais(cbFilial, 1)
			End If
			bProcEnc = False
		End If
		' Without a filial there is nothing to edit, so an empty combo also defers closing to
		' Activate.
		If cbFilial.ListCount = 0 Then
			bDescarga = True
			Exit Sub
		Else
			bDescarga = False
		End If

		' Each mask is read into its Mask/Format pair. A result above 0 shows a message and
		' reduces the toolbar with "0". It also ends the load, skipping the risk groups, the grids
		' and the mode setup below.
		If (CR77Lib.oModObj.CR_fGetMascEdicao(4, "global", CgcMask, CgcFormat)) > 0 Then
			Call CR77Lib.oErr.CR_Msg(30, vbInformation, "Crítica")
			CRTBAR1.CR_SetBarra("0")
			Exit Sub
		End If

		If (CR77Lib.oModObj.CR_fGetMascEdicao(5, "global", CeiMask, CEIFormat)) > 0 Then
			Call CR77Lib.oErr.CR_Msg(31, vbInformation, "Crítica")
			CRTBAR1.CR_SetBarra("0")
			Exit Sub
		End If

		If (CR77Lib.oModObj.CR_fGetMascEdicao(20, "global", CAEPFMask, CAEPFFormat)) > 0 Then
			Call CR77Lib.oErr.CR_Msg(32, vbInformation, "Crítica")
			CRTBAR1.CR_SetBarra("0")
			Exit Sub
		End If

		' The items are added in code order so that ListIndex = group code - 1, the rule the edit
		' branch relies on.
		cbGrupoRisco.AddItem("1 - Riscos Físicos", -1)
		cbGrupoRisco.AddItem("2 - Riscos Químicos", -1)
		cbGrupoRisco.AddItem("3 - Riscos Biológicos", -1)
		cbGrupoRisco.AddItem("4 - Riscos Ergonômicos", -1)
		cbGrupoRisco.AddItem("5 - Riscos Mecânicos/Acidentes", -1) ' Incluído a Partir do Pack 54
		cbGrupoRisco.AddItem("6 - Riscos Perigosos", -1)
		cbGrupoRisco.AddItem("7 - Associação de Fatores de Risco", -1)
		cbGrupoRisco.AddItem("8 - Outros de Fatores de Risco", -1)
		cbGrupoRisco.AddItem("9 - Ausência de Fatores de Risco", -1)

		' Inicia as grades
		grEquip.Cols = 11
		' One row per 220 units of grid height, so a height of 2200 gives 10 rows.
		grEquip.Rows = grEquip.Height / 220
		grEquip.FixedAlignment(0) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
		grEquip.FixedAlignment(1) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
		grEquip.FixedAlignment(2) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
		grEquip.FixedAlignment(3) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
		grEquip.FixedAlignment(4) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
		grEquip.FixedAlignment(5) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
		grEquip.FixedAlignment(6) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
		grEquip.FixedAlignment(7) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
		grEquip.FixedAlignment(8) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
		grEquip.FixedAlignment(9) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
		grEquip.FixedAlignment(10) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
		' Columns: 0 code, 1 description, 2 type, 3 CA number, 4 to 9 the S/N requirement flags,
		' 10 efficacy, as read back by grEquip_DblClick.
		grEquip.ColWidth(0) = 1300
		grEquip.ColWidth(1) = 4000
		grEquip.ColWidth(2) = 2000
		grEquip.ColWidth(3) = 1800
		grEquip.ColWidth(4) = 1000
		grEquip.ColWidth(5) = 1000
		grEquip.ColWidth(6) = 1000
		grEquip.ColWidth(7) = 1000
		grEquip.ColWidth(8) = 1000
		grEquip.ColWidth(9) = 1000
		grEquip.ColWidth(10) = 1000

		grExame.Cols = 2
		grExame.Rows = grExame.Height / 220
		grExame.FixedAlignment(0) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
		grExame.FixedAlignment(1) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
		grExame.ColWidth(0) = 1500
		grExame.ColWidth(1) = 6150

		' New entry: start at the first risk group, and select the second filial entry whenever
		' there is more than one. The CST0015 custom resets the filial to the first entry after
		' the screen is drawn.
		If O_SAU.S_mapModoAbre = 0 Then ' Novo
			cbGrupoRisco.ListIndex = 0
			If cbFilial.ListCount > 1 Then ' SubCarga FIlial
				cbFilial.ListIndex = 1
			Else
				cbFilial.ListIndex = 0
			End If
			Call sMostraTela(1)
			cmdIncProx.Enabled = True
			If CR77LibLogin.HSIS.CustomID = "CST0015" Then
				cbFilial.ListIndex = 0
			End If
		Else ' Edita
			Dim N As Short
			Dim iPosIni As Short
			' Edit: the filial is looked up by number. A leading "TODAS" entry is skipped because
			' CShort on it would raise an error. If no entry matches, ListIndex is left as it was;
			' filial 0 selects the first entry.
			If O_SAU.S_mapNroFilial <> 0 Then
				If cbFilial.List(0) = "TODAS" Then
					iPosIni = 1
				Else
					iPosIni = 0
				End If
				For N = iPosIni To cbFilial.ListCount - 1
					If CShort(cbFilial.List(N)) = O_SAU.S_mapNroFilial Then
						cbFilial.ListIndex = N
						Exit For
					End If
				Next 
			Else
				cbFilial.ListIndex = 0
			End If
			' For example, group code 3 selects index 2, "3 - Riscos Biológicos".
			cbGrupoRisco.ListIndex = O_SAU.S_mapCodGrupoRisco - 1
			Call sMostraTela(0)
		End If

L_exit:
		Exit Sub

L_ERR_Load:
		Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Abertura Lin.:" & CStr(Erl()))
		Unload6(Me)
	End Sub
	Private Sub Form_QueryUnload(ByRef Cancel As Short, ByRef UnloadMode As Short) Handles Me.QueryUnload
		' With edits pending, answering Yes triggers Save and keeps the form open through Cancel;
		' answering No lets it close unsaved.
		If lfModoEdicao Then
			If MsgBox6("Salva os dados?", vbYesNo + vbQuestion, "Aviso") = vbYes Then
				CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.ButSalva)
				Cancel = True
			End If
		End If
	End Sub
	Private Sub Form_Unload(ByRef Cancel As Short) Handles Me.Unload
		On Error Resume Next
		MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
		MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
	End Sub
	Private Sub grEquip_Click() Handles grEquip.Click
		' Column 0 holds the equipment code, so a blank there is an empty filler row and deletion
		' is disabled.
		grEquip.Col = 0
		If Trim(grEquip.Text) = "" Then
			cmdExclui.Enabled = False
		Else
			cmdExclui.Enabled = True
		End If
	End Sub
	Private Sub grEquip_DblClick() Handles grEquip.DblClick

		' A blank row only disables deletion; the error handler is armed only for a filled row.
		grEquip.Col = 0
		If Trim(grEquip.Text) = "" Then
			cmdExclui.Enabled = False
		Else
			On Error GoTo L_ERR_grid ' OCX Interno...
			MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

			O_SAU.O_sreCodEquipamento = grEquip.Text
			grEquip.Col = 1
			O_SAU.O_sreDenomEquip = grEquip.Text
			grEquip.Col = 2
			O_SAU.O_sreTipoEquipamento = grEquip.Text
			grEquip.Col = 3
			O_SAU.O_sreNroCaEpi = grEquip.Text
			grEquip.Col = 4
			' Columns 4 to 9 map "S" to 1, "N" to 2 and anything else, blank included, to 0.
			If grEquip.Text = "S" Then
				O_SAU.O_sreMedProt = 1
			ElseIf grEquip.Text = "N" Then
				O_SAU.O_sreMedProt = 2
			Else
				O_SAU.O_sreMedProt = 0
			End If
			grEquip.Col = 5
			If grEquip.Text = "S" Then
				O_SAU.O_sreCondFunc = 1
			ElseIf grEquip.Text = "N" Then
				O_SAU.O_sreCondFunc = 2
			Else
				O_SAU.O_sreCondFunc = 0
			End If
			grEquip.Col = 6
			If grEquip.Text = "S" Then
				O_SAU.O_srePrzValid = 1
			ElseIf grEquip.Text = "N" Then
				O_SAU.O_srePrzValid = 2
			Else
				O_SAU.O_srePrzValid = 0
			End If
			grEquip.Col = 7
			If grEquip.Text = "S" Then
				O_SAU.O_srePerTroca = 1
			ElseIf grEquip.Text = "N" Then
				O_SAU.O_srePerTroca = 2
			Else
				O_SAU.O_srePerTroca = 0
			End If
			grEquip.Col = 8
			If grEquip.Text = "S" Then
				O_SAU.O_sreHigien = 1
			ElseIf grEquip.Text = "N" Then
				O_SAU.O_sreHigien = 2
			Else
				O_SAU.O_sreHigien = 0
			End If
			grEquip.Col = 9
			If grEquip.Text = "S" Then
				O_SAU.O_sreUsoInit = 1
			ElseIf grEquip.Text = "N" Then
				O_SAU.O_sreUsoInit = 2
			Else
				O_SAU.O_sreUsoInit = 0
			End If
			grEquip.Col = 10
			' Column 10 differs: only "" gives 0, "S" gives 1, and any other text, even a single
			' space, gives 2.
			If grEquip.Text = "" Then
				O_SAU.O_sreESEficacia = 0
			ElseIf grEquip.Text = "S" Then ' OS 554
				O_SAU.O_sreESEficacia = 1
			Else
				O_SAU.O_sreESEficacia = 2
			End If
			' The dialog runs modally with operation mode 0. A nonzero O_sreCodRetorno afterwards
			' means the edited values are to be saved.
			O_SAU.O_sreModoOperacao = 0
			f76MapaRiscoEquip.Show(1)
			DoEvents6()
			Call Me.Refresh()

			If O_SAU.O_sreCodRetorno <> 0 Then
				With oEquip

					' The record key comes from the current map in O_SAU and the requirement
					' values from the dialog. BuscaChave runs before Salva(2).
					.CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
					.NroFilial = O_SAU.S_mapNroFilial
					.CodLotacao = O_SAU.S_mapCodLotacao
					.CodCargo = O_SAU.S_mapCodCargo
					.CodGrupoRisco = O_SAU.S_mapCodGrupoRisco
					.CodRisco = O_SAU.S_mapCodRisco
					.DataRegistro = O_SAU.S_mapDtRegistro

					.codEquipamento = O_SAU.O_sreCodEquipamento
					.NroCaEpi = O_SAU.O_sreNroCaEpi
					.ESReqEPIMedProtecao = O_SAU.O_sreMedProt
					.ESReqEPICodFuncionamento = O_SAU.O_sreCondFunc
					.ESReqEPIPrazoValidade = O_SAU.O_srePrzValid
					.ESReqEPIPeriodoTroca = O_SAU.O_srePerTroca
					.ESReqEPIHigienizacao = O_SAU.O_sreHigien
					.ESReqEPIUsoIninterrupto = O_SAU.O_sreUsoInit
					.ESEficaciaEpiEpc = O_SAU.O_sreESEficacia

					.BuscaChave()
					.Salva(2)
					' A Retorno of 0 reloads the grid through sMostraGrid. Above 2 it is shown as
					' a message code, and any other nonzero value leaves silently.
					If .Retorno = 0 Then
						Call sMostraGrid()
					ElseIf .Retorno > 2 Then
						Call CR77Lib.oErr.CR_Msg(.Retorno, vbCritical, "Salva")
						MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault ' OCX Interno...
						Exit Sub
					ElseIf .Retorno <> 0 Then
						MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault ' OCX Interno...
						Exit Sub
					End If
				End With

			End If
			MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault ' OCX Interno...

L_exit:
			Exit Sub

L_ERR_grid:
			Call CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Atualização")
			MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault ' OCX Interno...

		End If

	End Sub
	Private Sub grExame_Click() Handles grExame.Click
		' Same rule as the equipment grid: a blank code in column 0 disables exam deletion.
		grExame.Col = 0
		If Trim(grExame.Text) = "" Then
			cmdExcluiExame.Enabled = False
		Else
			cmdExcluiExame.Enabled = True
		End If
	End Sub
#End Region
End Class
