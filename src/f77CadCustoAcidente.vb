' Maintains the accident cost entries (occurrence date, cost code, value) for one person and
' leave, shown as a grid with an edit tab. Exibe stores the person and leave context, binds the
' picklist and the cost collection object to the database, builds the grid header and loads the
' grid, then shows the form modally. CRTBAR1_Clicado drives the modes: INCLUI and EDITA open tab
' 1, SALVA validates and writes, EXCLUI deletes, and CANCELA resets the form and reloads the grid.
' The fLoading flag keeps field Change events from altering the toolbar while code fills the
' fields.
Option Strict Off
Option Explicit On

Imports VBLibrary
Imports CR77Lib
Imports CR77LibLogin

Friend Class f77CadCustoAcidente
    Inherits VBLibrary.VB6Form


    ''' <summary>
    ''' Raised by the SELECT button with whatever oCAcidente holds at that moment. The form then
    ''' unloads.
    ''' </summary>
    Public Event Selecao(ByVal oCAcidente As o77CustoAcidente)

    Dim oCadCAcidente As New o77CadCustoAcidente
	''' <summary>
	''' This record is shared by several steps: the grid loader reuses it as its loop variable, a
	''' grid click reloads it, and SALVA fills it before saving.
	''' </summary>
	Dim oCAcidente As New o77CustoAcidente

	Private sUsrPrivInd As String = ""
	Private sP_EmpExMed As String = ""
	Private sCodExameMedico As String = ""

	''' <summary>
	''' True while code writes the fields, so that the three Change handlers leave the toolbar state
	''' alone.
	''' </summary>
	Private fLoading As Boolean

	''' <summary>
	''' Chooses Inclui over Edita in SALVA. Only INCLUI sets it; EDITA and CANCELA clear it.
	''' </summary>
	Private fInclusao As Boolean
	Private fModoExibe As Boolean
	Private iCodigoItem As Short
	''' <summary>
	''' Context from Exibe that is copied into every record saved by SALVA.
	''' </summary>
	Private lCodPessoa As Integer
	Private dDataInicioAfast As Date
	Private sTipoAfastamento As String = ""

	''' <summary>
	''' Opens the generic picklist over the TPCUSTAC table. The chosen value comes back through
	''' PL1_Change.
	''' </summary>
	Private Sub cmdCodigoCusto_Click() Handles cmdCodigoCusto.Click

		With PL1
			.Tipo = CRPLst80.crEnumTipoPickList.c_crTipoGenerico

			.Titulo = "Grupos de Atividade"
			.Sql = "TPCUSTAC"
			.Ativa()

		End With

	End Sub

	''' <summary>
	''' Every path ends at SaidaSub, which restores the mouse pointer, including validation failures
	''' and errors.
	''' </summary>
	Private Sub CRTBAR1_Clicado(ByVal Button As VB6Button) Handles CRTBAR1.Clicado
		On Error GoTo TrataErro

		Select Case Button.Key
			Case "SAI"
				Unload6(Me)
				Exit Sub
			Case "SELECT"
				RaiseEvent Selecao(oCAcidente)
				Unload6(Me)
				Exit Sub
			Case "EDITA"
				' The edit, include and save buttons check the alter privilege; the delete button
				' checks the delete privilege. If a check fails, the handler exits with no change.
				If Not CR_f76ChecaUsrPriv(sUsrPrivInd, CRSegMgr80.crEnumPrivilegios.c_crPrivAlt, 0) Then
					Exit Sub
				End If
				Me.SSTab1.Tab = 1
				Me.SSTab1.TabCaption(1) = "Edição"
				Me.SSTab1.TabEnabled(1) = True
				Me.CRTBAR1.CR_SetBarra("211211000")
				fInclusao = False

			Case "INCLUI"
				If Not CR_f76ChecaUsrPriv(sUsrPrivInd, CRSegMgr80.crEnumPrivilegios.c_crPrivAlt, 0) Then
					Exit Sub
				End If

				' Clearing runs with fLoading set, so the blanked fields do not trigger the Change
				' handlers' toolbar update.
				sLimpaTela()

				txeDataOcorrencia.Enabled = True
				cmdCodigoCusto.Enabled = True
				txeDataOcorrencia.SetFocus()

				Me.CRTBAR1.CR_SetBarra("222212000")
				Me.SSTab1.Enabled = True
				Me.SSTab1.Tab = 1
				Me.SSTab1.TabEnabled(1) = True
				Me.SSTab1.TabCaption(1) = "Inclusão"
				fInclusao = True

			Case "EXCLUI"
				If Not CR_f76ChecaUsrPriv(sUsrPrivInd, CRSegMgr80.crEnumPrivilegios.c_crPrivDel, 0) Then
					Exit Sub
				End If

				' The delete goes ahead only if the confirmation returns Yes.
				If oErr.CR_Msg(12, 292, "Confirmação") <> MsgBoxResult.Yes Then
					Exit Sub
				End If

				' Deletes by the date and code currently in the text boxes, which a grid click
				' fills.
				oCadCAcidente.Exclui(CDate(txeDataOcorrencia.FormattedText), txCodigoCusto.Text)

				CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.c_crCancela)

			Case "SALVA"

				If Not CR_f76ChecaUsrPriv(sUsrPrivInd, CRSegMgr80.crEnumPrivilegios.c_crPrivAlt, 0) Then
					Exit Sub
				End If

				Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass

				' The checks run in order: date, then code, then value. On the first failure the
				' handler sets focus on that field and skips the save.
				If Not IsDate6(Me.txeDataOcorrencia.FormattedText) Then
					oErr.CR_Msg(22, 16, "Crítica")
					Me.txeDataOcorrencia.SetFocus()
					GoTo SaidaSub
				End If


				If Trim(Me.txCodigoCusto.Text) = "" Then
					oErr.CR_Msg(24, 16, "Crítica")
					Me.txCodigoCusto.SetFocus()
					GoTo SaidaSub
				End If

				' A blank value is saved as 0 rather than rejected. Only non-numeric text fails.
				If Trim(Me.txValorCusto.Text) = "" Then
					Me.txValorCusto.Text = CStr(0)
				End If

				If Not IsNumeric6(Me.txValorCusto.Text) Then
					oErr.CR_Msg(24, 16, "Crítica")
					Me.txValorCusto.SetFocus()
					GoTo SaidaSub
				End If

				' The person and leave keys come from Exibe's context. The date, code and value
				' come from the fields.
				With oCAcidente
					.CodPessoa = lCodPessoa
					.DataInicioAfast = dDataInicioAfast
					.TipoAfastamento = sTipoAfastamento

					.DataOcorrencia = Me.txeDataOcorrencia.FormattedText
					.CodigoCusto = Me.txCodigoCusto.Text
					.ValorCusto = CDbl(Me.txValorCusto.Text)

				End With

				If fInclusao Then
					oCadCAcidente.Inclui(oCAcidente)
				Else
					oCadCAcidente.Edita(oCAcidente)
				End If

				' After a successful save, pressing Cancel returns to tab 0 and reloads the grid,
				' so the new or changed row appears.
				CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.c_crCancela)

			' Uses the same toolbar state that Exibe sets at startup.
			Case "CANCELA"
				CRTBAR1.CR_SetBarra("122222000")
				Me.SSTab1.Tab = 0
				Me.SSTab1.TabCaption(1) = "..."
				Me.SSTab1.TabEnabled(1) = False

				sLimpaTela()
				sCarregaGrade()
				fInclusao = False
		End Select

SaidaSub:
		Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
		Exit Sub

TrataErro:
		CR_s77ExibeMsg(Err, "CRTBAR1_Clicado")
		Resume SaidaSub

	End Sub

	Private Sub Form_Load() Handles MyBase.Load
		setaHelpContextID(Me)

		Me.Icon = FMDI.Icon

		Me.SSTab1.Tab = 0
		Me.SSTab1.TabCaption(1) = "..."
		Me.SSTab1.TabEnabled(1) = False
    End Sub

	Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload

		' Errors are ignored so that the release of both objects still runs.
		On Error Resume Next

        CR_s77SetLeftPos(Me, 1)

		oCadCAcidente = Nothing
		oCAcidente = Nothing

	End Sub

	''' <summary>
	''' A row with an empty date cell, such as a blank padding row, clears the fields. Any other row
	''' loads its record by date and code.
	''' </summary>
	Private Sub grGrid_Click() Handles grGrid.Click
		With Me.grGrid
			.Col = 0

			If .Text = "" Then
				Me.CRTBAR1.CR_SetBarra("122222000")

				sLimpaTela()

			Else

				Me.txeDataOcorrencia.Text = .Text
				.Col = 1
				Me.txCodigoCusto.Text = .Text

				sCarregaObjeto()

				Me.CRTBAR1.CR_SetBarra("211211000")

				' Extends the selection across every column, which highlights the whole row.
				.ColSel = .Cols - 1
			End If
		End With
	End Sub

	Private Sub grGrid_DblClick() Handles grGrid.DblClick
		With Me.grGrid
			.Col = 0

			If .Text = "" Then
				Me.CRTBAR1.CR_SetBarra("122222000")
				sLimpaTela()
			Else

				Me.txeDataOcorrencia.Text = .Text
				.Col = 1
				Me.txCodigoCusto.Text = .Text

				sCarregaObjeto()

				' Works like a single click, but then presses the toolbar's alter button so the
				' user goes straight into editing.
				CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.c_crAltera)

				.ColSel = .Cols - 1
			End If
		End With
	End Sub

	Private Sub txCodigoCusto_Change() Handles txCodigoCusto.Change

		' Any user edit to a field switches the toolbar to its editing state.
		If Not fLoading Then CRTBAR1.CR_SetBarra("222112000")

	End Sub

	Private Sub txeDataOcorrencia_Change() Handles txeDataOcorrencia.Change
		If Not fLoading Then Me.CRTBAR1.CR_SetBarra("222112000")
	End Sub

	Private Sub txValorCusto_Change() Handles txValorCusto.Change
		If Not fLoading Then Me.CRTBAR1.CR_SetBarra("222112000")
	End Sub

	Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change
		With PL1
			' Status is False when the picklist closes without a choice. The code and its
			' description are kept only when it is True.
			If Status Then
				txCodigoCusto.Text = CStr(.Retorno1)
				Me.lblCodigoCusto.Caption = CStr(.Retorno2)

			End If
		End With
	End Sub

	Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError
		oErr.CR_ExibeErros(CodErro, Descricao, 16, OndeOcorreu, Tipo)
	End Sub

	Private Sub SSTab1_Click(ByRef PreviousTab As Short) Handles SSTab1.Click

		' Leaving the edit tab by clicking another tab cancels the edit in progress.
		If PreviousTab = 1 Then
			Me.CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.c_crCancela)
		End If

	End Sub


	''' <summary>
	''' pCodPessoa is converted with CInt, so it must hold a value that converts to Integer.
	''' </summary>
	Public Sub Exibe(ByVal ModoSelecao As Boolean, ByVal pCodPessoa As Object, ByVal pDataInicioAfast As Date, ByRef pTipoAfastamento As String)
		lCodPessoa = CInt(pCodPessoa)
		dDataInicioAfast = pDataInicioAfast
		sTipoAfastamento = pTipoAfastamento

		Me.CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
		Me.CRTBAR1.CR_PermiteSelecao = ModoSelecao
		Me.CRTBAR1.CR_SetBarra("122222000")

		Me.Top = 5100
		Me.Left = 5000

		fModoExibe = ModoSelecao
		sUsrPrivInd = O_SAU.P_hafUsrPrivInd


		lCodPessoa = CInt(pCodPessoa)
		dDataInicioAfast = pDataInicioAfast
		sTipoAfastamento = pTipoAfastamento

		With PL1
			.DBClasse = HSIS.BDClasse
			SetaConexao(.DBConexao)
		End With

		' The collection is filtered by the O_SAU values, not by this method's parameters.
		With oCadCAcidente
			.BDClasse = HSIS.BDClasse
			SetaConexao(.BDConexao)
			.CodPessoa = O_SAU.P_hafCodPessoa
			.DataInicioAfast = O_SAU.P_hafData
			.TipoAfastamento = O_SAU.P_hafCodStr1

		End With

		With grGrid
			.Cols = 4

			.Row = 0
			.Col = 0
			.ColAlignment(0) = 4
			.ColWidth(0) = 1200
			.Text = "Data"
			.Col = 1
			.ColAlignment(1) = 4
			.ColWidth(1) = 1000
			.Text = "Código"
			.Col = 2
			.ColAlignment(2) = 2
			.ColWidth(2) = 5200
			.Text = "Denominação"
			.Col = 3
			.ColAlignment(3) = 7
			.ColWidth(3) = 1500
			.Text = "Valor"

			' The grid is filled before Show(1), because the modal Show blocks until the form
			' closes.
			Call sCarregaGrade()

		End With

		Me.Show(1)

	End Sub

	Public Sub MostraTituloTBar(ByVal Mostra As Boolean)
		CRTBAR1.CR_MostraTitulo(Mostra)
	End Sub

	Private Sub sCarregaGrade()

		On Error GoTo TrataErro

		Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass

		Dim iLinhas As Short
		With Me.grGrid
			' Setting Rows to 1 drops old rows, keeping only the header. The grid is then padded
			' with blank rows to fill its height. For example, a height of 2300 gives 10 rows: the
			' header plus 9 blank rows.
			.Rows = 1
			.Rows = CInt(.Height / 230)
		End With

		iLinhas = 0
		With oCadCAcidente
			.Carrega("", "")

			If Not (.CustoAcidentes Is Nothing) Then

				' Loads with empty date and code arguments, for the full list. The For Each leaves
				' oCAcidente set to the last entry, if any.
				For Each oCAcidente In .CustoAcidentes
					iLinhas = iLinhas + 1
					With Me.grGrid
						' The grid grows one row at a time past the padding. For example, with 10
						' rows the 10th entry sets Rows to 11.
						If iLinhas > .Rows - 1 Then
							.Rows = iLinhas + 1
						End If
						.Row = iLinhas
						.Col = 0
						.Text = Format6(oCAcidente.DataOcorrencia, "dd/mm/yyyy")
						.Col = 1
						.Text = oCAcidente.CodigoCusto
						.Col = 2
						.Text = oCAcidente.DescrCusto
						.Col = 3
						.Text = Format6(oCAcidente.ValorCusto, "#,##0.00")
					End With
					DoEvents6()
				Next oCAcidente
			End If
		End With

SaidaSub:
		Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
		Exit Sub

TrataErro:
		oErr.CR_TrataErros(Err.Number, ErrorToString, 0, "Exibição da Tela")
		Resume SaidaSub
		Resume

	End Sub

	Private Sub sCarregaObjeto()

		On Error GoTo TrataErro

		Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass

		' Set before the fields are written so that the Change handlers do not mark the form as
		' edited.
		fLoading = True

		With oCadCAcidente
			.Carrega(txeDataOcorrencia.FormattedText, txCodigoCusto.Text)

			If Not (.CustoAcidentes Is Nothing) Then


				' Takes the first item of the filtered result as the current record.
				oCAcidente = oCadCAcidente(1)

				With oCAcidente
					txeDataOcorrencia.Text = .DataOcorrencia
					txCodigoCusto.Text = .CodigoCusto

					lblCodigoCusto.Caption = oModObj.CR_fGetDescrCarac("TPCUSTAC", VB6SpecialMethods.ByVal6(Of String)(.CodigoCusto))
					txValorCusto.Text = CStr(.ValorCusto)

				End With
			End If
		End With

SaidaSub:
		' fLoading is reset here on both the normal path and the error path, so an error cannot
		' leave Change events muted.
		fLoading = False
		Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
		Exit Sub

TrataErro:
		CR_s77ExibeMsg(Err, "sCarregaObjeto")
		Resume SaidaSub
		Resume

	End Sub

	Private Sub sLimpaTela()

		On Error GoTo TrataErro

		Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass

		' Same muting as in sCarregaObjeto while the fields are blanked.
		fLoading = True

		txeDataOcorrencia.Text = ""
		txCodigoCusto.Text = ""
		lblCodigoCusto.Caption = ""
		txValorCusto.Text = ""

SaidaSub:
		fLoading = False
		Me.MousePointer = VBRUN.MousePointerConstants.vbDefault

		Exit Sub

TrataErro:
		CR_s77ExibeMsg(Err, "sLimpaTela")
		Resume SaidaSub

	End Sub

End Class
