' Maintains the safety equipment list for the company in P_EmpEquip. sMostraGrid loads the records
' through oEquip into the grEquip grid, in the order chosen with the optOrdem buttons. The toolbar
' handler routes the include, edit, delete and print requests. Include and edit open
' f76EquipSegurancaEdita modally, passing the code and mode in the shared P_eqiCodEquip and
' P_eqiModoabre values, and then reload the grid. Form_Load must run first, because it connects
' oEquip to the login database and reads the privilege key that every privilege check here uses.
Option Strict Off
Option Explicit On
Imports VBLibrary

Friend Class f76EquipSeguranca
    Inherits VB6Form
	'=========================================================
	' Programa.....: f76EquipSeguranca.FRM
	' Descricao....: Programa de Atualizacao da Cadastro de Equipamentos
	'=========================================================
    Private oEquip As New oEquipSeg

    ' Usado para checaUsrPriv
    Dim lsUsrPrivInd As String = ""
	
	
	''' <summary>
	''' Writes the 14 captions into fixed row 0. These column indexes must match the ones
	''' sMostraGrid fills and the widths set in Form_Load, which hide columns 7 to 10.
	''' </summary>
	Private Sub sMontaCabec()

		' Monta cabecalho do grid.

		grEquip.Row = 0

		grEquip.Col = 0
		grEquip.Text = "Código"

		grEquip.Col = 1
		grEquip.Text = "Denominação"

		grEquip.Col = 2
		grEquip.Text = "Cód. Tipo"

		grEquip.Col = 3
		grEquip.Text = "Tipo"

		grEquip.Col = 4
		grEquip.Text = "Validade"

		grEquip.Col = 5
		grEquip.Text = "Número CA"

		grEquip.Col = 6
		grEquip.Text = "Validade CA"

		grEquip.Col = 7
		grEquip.Text = "Número CRF"

		grEquip.Col = 8
		grEquip.Text = "Validade CRF"

		grEquip.Col = 9
		grEquip.Text = "Número CRI"

		grEquip.Col = 10
		grEquip.Text = "Validade CRI"


		grEquip.Col = 11
		grEquip.Text = "Cód. Fabr."

		grEquip.Col = 12
		grEquip.Text = "Fabricante"

		grEquip.Col = 13
		grEquip.Text = "Habilitado"

	End Sub
	''' <summary>
	''' Dispatches toolbar buttons by key. Every action except leaving and cancelling first checks
	''' the matching privilege (alter, delete or print) against lsUsrPrivInd, and quits silently
	''' when it is refused. Errors jump to TrataErro, which shows them and resumes at Fim so the
	''' mouse pointer is reset.
	''' </summary>
	Private Sub CRTBAR1_Clicado(ByVal Button As VB6Button) Handles CRTBAR1.Clicado
		On Error GoTo TrataErro

		Dim sSql As String = ""

		Select Case Button.Key

			Case "SAI"
				VB6Methods.Unload6(Me)
				Exit Sub
			Case "INCLUI"
				If Not CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crPrivAltera, 0) Then
					Exit Sub
				End If

				' Mode 0 goes into P_eqiModoabre before the edit form opens. Show with 1 opens it
				' modally, so sMostraGrid reloads only after that form closes.
				P_eqiModoabre = 0

				Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass
				f76EquipSegurancaEdita.Show(1, Nothing)
				VB6Methods.DoEvents6()
				Me.Refresh()

				sMostraGrid()

			Case "EDITA"
				CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBEdita, CRToolBar80.crEnumTBBotaoStatus.crTBBotaoInabil)
				CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBExclui, CRToolBar80.crEnumTBBotaoStatus.crTBBotaoInabil)
				CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBSai, CRToolBar80.crEnumTBBotaoStatus.crTBBotaoInabil)
				CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBInclui, CRToolBar80.crEnumTBBotaoStatus.crTBBotaoHabil)

				' The code comes from column 0 of the current row. An empty cell, such as a row
				' with no data, ends the action with the toolbar already reset.
				grEquip.Col = 0
				If Trim(grEquip.Text) = "" Then
					Exit Sub
				End If

				If Not CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crPrivAltera, 0) Then
					Exit Sub
				End If

				Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass
				P_eqiCodEquip = grEquip.Text

				' Mode 1, with P_eqiCodEquip already holding the row's code, is set before the
				' modal edit form opens.
				P_eqiModoabre = 1
				Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass
				f76EquipSegurancaEdita.Show(1, Nothing)
				VB6Methods.DoEvents6()
				Me.Refresh()

				sMostraGrid()

			Case "EXCLUI"

				' Cheque se o Usuario tem Privilegio
				If Not CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crPrivExclui, 0) Then
					Exit Sub
				End If

				CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBEdita, CRToolBar80.crEnumTBBotaoStatus.crTBBotaoInabil)
				CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBSai, CRToolBar80.crEnumTBBotaoStatus.crTBBotaoInabil)
				CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBExclui, CRToolBar80.crEnumTBBotaoStatus.crTBBotaoInabil)
				CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBInclui, CRToolBar80.crEnumTBBotaoStatus.crTBBotaoHabil)
				CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBImprime, CRToolBar80.crEnumTBBotaoStatus.crTBBotaoInabil)

				' The code to delete is taken from column 0 of the current row.
				grEquip.Col = 0
				P_eqiCodEquip = grEquip.Text

				' Nao pode excluir equipamentos utilizados em EQUIPAMENTO_PESSOA
				sSql = "SELECT eqpCodPessoa FROM EQUIPAMENTO_PESSOA WHERE"
				' Single quotes are doubled, so a code such as A'1 appears in the SQL literal as
				' A''1.
				sSql = sSql & " eqpCodEquipamento='" & Replace(P_eqiCodEquip, "'", "''") & "'"

				' Any nonzero result from CR_fNaoPodeExcluir for this query stops the deletion.
				' The second argument is the label passed along with it.
				If oModObj.CR_fNaoPodeExcluir(sSql, "Equip. por Colaborador") <> 0 Then
					Exit Sub
				End If

				' Nao pode excluir equipamentos utilizados em SAU_FABREQUIP_EQUIP
				sSql = "SELECT feeCodEmpresa FROM SAU_FABREQUIP_EQUIP WHERE"
				' This link table is filtered by company as well as by equipment code.
				sSql = sSql & " feeCodEmpresa='" & Replace(P_EmpEquip, "'", "''") & "'"
				sSql = sSql & " AND feeCodEquipamento='" & Replace(P_eqiCodEquip, "'", "''") & "'"

				If oModObj.CR_fNaoPodeExcluir(sSql, "Equip. por Fabricante") <> 0 Then
					Exit Sub
				End If

				' Any answer other than Yes jumps to Fim, which restores the pointer without
				' deleting.
				If oErr.CR_Msg(12, 292, "Exclusão") <> vbYes Then
					GoTo Fim
				End If

				Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass

				With oEquip
					' Exclui Equipamento
					.CodEmpresa = P_EmpEquip
					.CodEquipamento = P_eqiCodEquip
					.Exclui()
					' The audit entry and the grid reload happen only when Exclui leaves Retorno
					' at 0; otherwise the grid still shows the row.
					If .Retorno = 0 Then
						oAudit.CR_Registra("Equipamentos/Exclui/: " & P_eqiCodEquip)

						sMostraGrid()
					End If

				End With

				Me.MousePointer = VBRUN.MousePointerConstants.vbDefault

			Case "CANCELA"
				CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBEdita, CRToolBar80.crEnumTBBotaoStatus.crTBBotaoInabil)
				CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBExclui, CRToolBar80.crEnumTBBotaoStatus.crTBBotaoInabil)
				CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBSai, CRToolBar80.crEnumTBBotaoStatus.crTBBotaoInabil)
				CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBInclui, CRToolBar80.crEnumTBBotaoStatus.crTBBotaoHabil)

			Case "IMPRIME"
				If Not CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crPrivImp, 0) Then
					Exit Sub
				End If

				Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass

				' Indexes 0 and 1 map to print orders 0 and 1, and any other selection is sent as
				' 2. Show with 0 then opens the print form without blocking this one.
				If optOrdem.Item(0).Value = True Then 
					P_eqiOrdemSet = 0

				ElseIf optOrdem.Item(1).Value = True Then 
					P_eqiOrdemSet = 1

				Else 
					P_eqiOrdemSet = 2

				End If
				f76EquipSegurancaImprime.Show(0, Nothing)
				VB6Methods.DoEvents6()
				Me.Refresh()

				Me.MousePointer = VBRUN.MousePointerConstants.vbDefault

		End Select

Fim: 
		Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
		Exit Sub

TrataErro: 
		' Erro trivial. Em geral nao tem importancia.
		oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", False)
		Resume Fim

	End Sub
	''' <summary>
	''' Prepares the form: it reads the privilege key, sets up the toolbar, points oEquip at the
	''' login connection and database class, and lays out the grid.
	''' </summary>
	Private Sub Form_Load() Handles MyBase.Load
        setaHelpContextID(Me)
		Me.Icon = CType(CR77LibView.FMDI, VB6Form).Icon
		' Usado para checaUsrPriv
		lsUsrPrivInd = O_SAU.O_Priv.CadEquip

		Me.Left = 100
		Me.Top = 100


		CRTBAR1.CR_MostraTitulo(CR77LibLogin.HSIS.MostraTituloTBar)
		CRTBAR1.CR_SetBarra("1222202")

		With oEquip
			' Seta BD para Transacoes
			.BD = CR77LibLogin.HSIS.BDConexao
			.TipoBanco = CR77LibLogin.HSIS.BDClasse
		End With


		' The row count comes from the grid height at 230 units per row, so a height of 4600 gives
		' 20 rows; sMostraGrid adds rows when the data needs more.
		grEquip.Cols = 14
		grEquip.Rows = grEquip.Height / 230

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
		grEquip.FixedAlignment(11) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
		grEquip.FixedAlignment(12) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
		grEquip.FixedAlignment(13) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter

		grEquip.ColWidth(0) = 1125
		grEquip.ColWidth(1) = 4500
		grEquip.ColWidth(2) = 1250
		grEquip.ColWidth(3) = 3500
		grEquip.ColWidth(4) = 1125
		grEquip.ColWidth(5) = 1125
		grEquip.ColWidth(6) = 1125
		' Columns 7 to 10 (the CRF and CRI numbers and dates) get zero width and are hidden;
		' sMostraGrid also never fills them.
		grEquip.ColWidth(7) = 0
		grEquip.ColWidth(8) = 0
		grEquip.ColWidth(9) = 0
		grEquip.ColWidth(10) = 0
		grEquip.ColWidth(11) = 1125
		grEquip.ColWidth(12) = 3500
		grEquip.ColWidth(13) = 1125


		' Option index 2 is the default order and becomes OrdemSet 2 when the grid loads.
		optOrdem.Item(2).Value = True

	End Sub
	Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
		On Error Resume Next
		Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass
		Me.MousePointer = VBRUN.MousePointerConstants.vbDefault

	End Sub
	''' <summary>
	''' A click on a row that has a code stores that code, enables edit, delete and exit, and
	''' disables include. Setting ColSel to the last column (13), starting from column 0, highlights
	''' the whole row.
	''' </summary>
	Private Sub grEquip_Click() Handles grEquip.Click

		grEquip.Col = 0
		If Trim(grEquip.Text) <> "" Then

            P_eqiCodEquip = CStr(grEquip.Text)

			CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBEdita, CRToolBar80.crEnumTBBotaoStatus.crTBBotaoHabil)
			CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBExclui, CRToolBar80.crEnumTBBotaoStatus.crTBBotaoHabil)
			CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBSai, CRToolBar80.crEnumTBBotaoStatus.crTBBotaoHabil)
			CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBInclui, CRToolBar80.crEnumTBBotaoStatus.crTBBotaoInabil)

			grEquip.Col = 0
			grEquip.ColSel = grEquip.Cols - 1

		End If

	End Sub
	''' <summary>
	''' Resets the toolbar to include-only, then opens the selected code in edit mode 1 the same way
	''' the EDITA button does, after the alter-privilege check. The error handler is armed only
	''' after that check passes.
	''' </summary>
	Private Sub grEquip_DblClick() Handles grEquip.DblClick

		CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBEdita, CRToolBar80.crEnumTBBotaoStatus.crTBBotaoInabil)
		CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBExclui, CRToolBar80.crEnumTBBotaoStatus.crTBBotaoInabil)
		CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBSai, CRToolBar80.crEnumTBBotaoStatus.crTBBotaoInabil)
		CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBInclui, CRToolBar80.crEnumTBBotaoStatus.crTBBotaoHabil)

		grEquip.Col = 0
		If Trim(grEquip.Text) <> "" Then
			If Not CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crPrivAltera, 0) Then
				Exit Sub
			End If

			On Error GoTo TrataErro

			Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass

			P_eqiCodEquip = grEquip.Text
			P_eqiModoabre = 1
			Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass
			f76EquipSegurancaEdita.Show(1, Nothing)
			VB6Methods.DoEvents6()
			Me.Refresh()

			sMostraGrid()

			Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
		End If

		Exit Sub

TrataErro: 
		oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Atualização")

		Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
	End Sub
	''' <summary>
	''' Rebuilds the grid from scratch. With redraw off, it clears the grid and rewrites the
	''' headers, then asks oEquip for the set for P_EmpEquip in the chosen order. MontaSet loads the
	''' first record and LeProximo loads each next one, and a nonzero Retorno ends the data. A
	''' nonzero Retorno right after MontaSet leaves only the headers and disables printing.
	''' </summary>
	Private Sub sMostraGrid()

		On Error GoTo TrataErro


		Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass

		grEquip.Redraw = False
		grEquip.Clear()

		sMontaCabec()

		With oEquip

			.CodEmpresa = P_EmpEquip
			.TotalSet = True
			' Options 0, 1 and 2 map to OrdemSet 0, 1 and 2. When none is selected, 3 is used.
			If optOrdem.Item(0).Value = True Then

				.OrdemSet = 0

			ElseIf optOrdem.Item(1).Value = True Then 

				.OrdemSet = 1

			ElseIf optOrdem.Item(2).Value = True Then 

				.OrdemSet = 2

			Else 

				.OrdemSet = 3

			End If

			.MontaSet()

			If .Retorno <> 0 Then

				CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBImprime, CRToolBar80.crEnumTBBotaoStatus.crTBBotaoInabil)

				grEquip.Redraw = True
				Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
				Exit Sub
			Else
				CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBImprime, CRToolBar80.crEnumTBBotaoStatus.crTBBotaoHabil)
			End If

			' Data starts at row 1, below header row 0.
			Dim ln As Short = 1
			Do 
				grEquip.Row = ln

				grEquip.Col = 0
				grEquip.CellAlignment = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
				grEquip.Text = .CodEquipamento

				grEquip.Col = 1
				grEquip.CellAlignment = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
				grEquip.Text = .Denominacao

				grEquip.Col = 2
				grEquip.CellAlignment = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
				grEquip.Text = .TipoEquipamento

				grEquip.Col = 3
				grEquip.CellAlignment = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
				grEquip.Text = oModObj.CR_fGetDescrCarac("TPEQUIP", VB6SpecialMethods.ByVal6(.TipoEquipamento))

				grEquip.Col = 4
				grEquip.CellAlignment = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
				' Types EXT and MANG show dashes instead of a validity. Other types show the
				' number followed by (D) when TpValidade is 1 and (M) otherwise, so 12 with
				' TpValidade 2 shows as 12 - (M).
				If UCase(.TipoEquipamento) <> "EXT" And UCase(.TipoEquipamento) <> "MANG" Then
					If .TpValidade = 1 Then
						grEquip.Text = CStr(.ValidadeEquipamento) & " - (D)"
					Else
						grEquip.Text = CStr(.ValidadeEquipamento) & " - (M)"
					End If
				Else
					grEquip.Text = "-----------"
				End If

				grEquip.Col = 5
				grEquip.CellAlignment = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
				grEquip.Text = .NroCA

				grEquip.Col = 6
				grEquip.CellAlignment = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
				grEquip.Text = VB6Methods.Format6(.ValidadeCA, "dd/mm/yyyy", 0, 0)

				grEquip.Col = 11
				grEquip.CellAlignment = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
				grEquip.Text = .CodFabricante

				grEquip.Col = 12
				grEquip.CellAlignment = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
				grEquip.Text = oModObj.CR_fGetNomeFabrEquip(P_EmpEquip, .CodFabricante)

				grEquip.Col = 13
				grEquip.CellAlignment = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
				' An EquipDescartavel of 0 shows Sim under Habilitado; any other value shows Não.
				If .EquipDescartavel = 0 Then
					grEquip.Text = "Sim"
				Else
					grEquip.Text = "Não"
				End If

				' When ln passes the last row, the grid grows by one row. For example, with 20
				' rows, filling row 19 makes ln 20 and Rows becomes 21. Because of this, at least
				' one blank row always follows the last record.
				ln = CShort(ln + 1)
				If ln > grEquip.Rows - 1 Then
					grEquip.Rows = ln + 1
				End If
				.LeProximo()

				If .Retorno <> 0 Then
					Exit Do
				End If

			Loop

		End With

		grEquip.Redraw = True

		Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
		Exit Sub

TrataErro: 
		' A handler answer of 5 resumes at the statement after the failing one. Any other answer
		' ends the load with redraw and the pointer restored.
		Select Case oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Exibição da Tela")

			Case 5 'Resume
				Resume Next

		End Select

		grEquip.Redraw = True

		Me.MousePointer = VBRUN.MousePointerConstants.vbDefault

	End Sub
	''' <summary>
	''' Changing the order option reloads the grid in the new order.
	''' </summary>
	Private Sub optOrdem_Click(ByRef Index As Short)

		sMostraGrid()

	End Sub

	''' <summary>
	''' InitializeComponents builds the optOrdem array in reverse, so index 0 is optOrdem_003 and
	''' index 3 is optOrdem_000. The order codes in sMostraGrid and in the print case follow these
	''' indexes.
	''' </summary>
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		InitializeComponents()
	End Sub

	<System.Diagnostics.DebuggerNonUserCode()> Protected Overrides Sub InitializeComponents()
		Me.ObjectIsInitializing = True
		InitializeComponent()
		optOrdem = New VB6ControlArray(Of VB6OptionButton)(New VB6OptionButton() {optOrdem_003, optOrdem_002, optOrdem_001, optOrdem_000})
		Me.ObjectIsInitializing = False
	End Sub

End Class
