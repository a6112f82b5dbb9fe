' Lists the medications stocked at one first-aid location (company, branch and lotação taken from
' shared globals) in a five-column flex grid, and routes toolbar and grid actions to include, edit
' or delete an entry. Form_Load binds the data object oSauMF to the shared database connection,
' sizes the grid and fills it through sMostraGrid, which rebuilds the whole grid after every
' change. Include and edit open f76PSComposicaoEdita modally, passing the mode in P_smfModoAbre
' and the selected code in P_smfCodMedicamento. Deletion asks for confirmation and writes an audit
' entry only when it succeeds.
#Region "Imports"
Imports VB = Microsoft.VisualBasic
Imports VBLibrary
Imports VBLibrary.VB6Methods
Imports VBLibrary.VBRUN
Imports CRSegMgr80
Imports CRLib80
Imports CRToolBar80
Imports CRToolBar80.crEnumTBBotoes
Imports CRToolBar80.crEnumTBBotaoStatus


#End Region

Partial Friend Class f76PSComposicao
  Inherits VB6Form

#Region "Variáveis e Objetos"

	''' <summary>
	''' Set to -1 while Form_Load fills the grid for the first time and back to 0 afterwards.
	''' </summary>
	Dim lfLoading As System.Int16
	''' <summary>
	''' Shared by the listing and the deletion; its key properties are set again before each use,
	''' and its Retorno value drives the listing loop.
	''' </summary>
	Dim oSauMF As New oSauMedFarm
#End Region

#Region " Rotinas"

	''' <summary>
	''' Row 0 is the fixed header row, so these captions never mix with data rows.
	''' </summary>
	Private Sub sMontaCabec()
		grComposFarm.Row = 0

    grComposFarm.Col = 0 : grComposFarm.Text = "Código"
    grComposFarm.Col = 1 : grComposFarm.Text = "Denominação"
    grComposFarm.Col = 2 : grComposFarm.Text = "Tipo Medicamento"
    grComposFarm.Col = 3 : grComposFarm.Text = "Estoque"
    grComposFarm.Col = 4 : grComposFarm.Text = "Tipo Quantidade"
	End Sub

	Private Sub sMostraGrid()
		Dim lwRows As System.Int16
		Dim lwCols As System.Int16

		On Error GoTo Trata_Erro

		MousePointer = MousePointerConstants.vbHourglass

		'Exibe os Dados no Grid
		grComposFarm.Clear()
		' Clear also erases the header texts, so the captions are written again before any data
		' row.
		Call sMontaCabec()
		With oSauMF
			.CodEmpresa = HSIS.CodEmpresa
			.NroFilial = P_slmNroFilial
      .CodLotacao = P_slmCodLotacao
			.TotalSet = True
			' Opens the record set; a nonzero Retorno means there is no first record, so the grid
			' keeps only its header.
			.MontaSet(P_EmpExMed)
			If .Retorno <> 0 Then
				MousePointer = MousePointerConstants.vbDefault
				Exit Sub
			End If

			' Data starts below the header. When the next index passes the last row the grid grows
			' by one, e.g. with 10 rows, after filling row 9 lwRows becomes 10 and Rows becomes
			' 11, so an empty row always follows the last record.
			lwRows = 1
			Do While .Retorno = 0
				grComposFarm.Row = lwRows

        grComposFarm.Col = 0
        grComposFarm.CellAlignment = MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
        grComposFarm.Text = .CodMedicamento

        grComposFarm.Col = 1
        grComposFarm.CellAlignment = MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
        grComposFarm.Text = .DenomMedicamento

        grComposFarm.Col = 2
        grComposFarm.CellAlignment = MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
        grComposFarm.Text = .NomeTipoMedicamento

        grComposFarm.Col = 3
        grComposFarm.CellAlignment = MSFlexGridLib.AlignmentSettings.flexAlignRightBottom
        grComposFarm.Text = Format6(.Quantidade, "#,##0.00", 0, 0)

        grComposFarm.Col = 4
        grComposFarm.CellAlignment = MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
        grComposFarm.Text = .NomeQtdeMedicamento

				lwRows = lwRows + 1
				If lwRows > grComposFarm.Rows - 1 Then
					grComposFarm.Rows = lwRows + 1
				End If
				' Moves to the next record; the loop stops when Retorno turns nonzero.
				.LeProximo()

			Loop
		End With

		MousePointer = MousePointerConstants.vbDefault
		Exit Sub

Trata_Erro:
		' A result of 5 resumes after the failing statement; any other result abandons the refresh
		' with the grid partly filled.
		lwCols = oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Exibição da Tela")
		If lwCols = 5 Then
			Resume Next
		End If

		MousePointer = MousePointerConstants.vbDefault

	End Sub

#End Region

	Private Sub CRTBAR1_Clicado(ByVal Button As VB6Button) Handles CRTBAR1.Clicado

		On Error GoTo L_CRTBAR1_Clicado_Erro

		Select Case Button.Key

			Case "SAI"
				Unload6(Me)
				Exit Sub

			Case "INCLUI"
				' Including needs the crpUp privilege; mode 0 marks an include, while edit passes
				' 1.
				If Not CR_f76ChecaUsrPriv(O_Priv.PrimSocor, CRSegMgr80.crEnumPrivilegios.crpUp, 0) Then
					Exit Sub
				End If
				P_smfModoAbre = 0
				MousePointer = MousePointerConstants.vbHourglass
        ' Show with 1 is modal, so the reload below runs only after the editor closes and shows
        ' what it saved.
        f76PSComposicaoEdita.Show(1, Nothing)
				DoEvents6()
				Me.Refresh()
				Call sMostraGrid()


			Case "EDITA"
				' The code is read from column 0 of the current row; an empty cell means no record
				' is selected.
				grComposFarm.Col = 0
				If Trim(grComposFarm.Text) = "" Then
					Exit Sub
				End If
				If Not CR_f76ChecaUsrPriv(O_Priv.PrimSocor, CRSegMgr80.crEnumPrivilegios.crpUp, 0) Then
					Exit Sub
				End If

				'18/08/2011 - Tratamento para Ação ao incluir/editar registro 
        CRTBAR1.CR_SetBotao(crBotaoAcao, crBotaoDesabilitado)

        ' While editing, only the exit button stays enabled.
        CRTBAR1.CR_SetBotao(crBotaoInclui, crBotaoDesabilitado)
        CRTBAR1.CR_SetBotao(crBotaoManutencao, crBotaoDesabilitado)
        CRTBAR1.CR_SetBotao(crBotaoSaida, crBotaoHabilitado)
        P_smfCodMedicamento = grComposFarm.Text
        P_smfModoAbre = 1
        MousePointer = MousePointerConstants.vbHourglass
        f76PSComposicaoEdita.Show(1, Nothing)
        DoEvents6()
        Me.Refresh()
        Call sMostraGrid()


			Case "EXCLUI"
				' Deleting needs the crpDown privilege rather than crpUp.
				If Not CR_f76ChecaUsrPriv(O_Priv.PrimSocor, CRSegMgr80.crEnumPrivilegios.crpDown, 0) Then
					Exit Sub
				End If
        CRTBAR1.CR_SetBotao(crBotaoAcao, crBotaoDesabilitado)

        CRTBAR1.CR_SetBotao(crBotaoManutencao, crBotaoDesabilitado)
        CRTBAR1.CR_SetBotao(crBotaoInclui, crBotaoDesabilitado)
        CRTBAR1.CR_SetBotao(crBotaoSaida, crBotaoHabilitado)
        grComposFarm.Col = 0
        P_smfCodMedicamento = grComposFarm.Text

        ' Only a Yes answer deletes; any other answer leaves the record and the toolbar state as
        ' set above.
        If oErr.CR_Msg(12, 292, "Exclusão") = MsgBoxResult.Yes Then
          MousePointer = MousePointerConstants.vbHourglass
          With oSauMF
            .CodEmpresa = HSIS.CodEmpresa
            .NroFilial = P_slmNroFilial
            .CodLotacao = P_slmCodLotacao
            .CodMedicamento = P_smfCodMedicamento
            .Exclui()

            ' The audit line and the grid reload happen only on success; on failure the grid is
            ' left as it was.
            If (.Retorno = 0) Then
              oAudit.CR_Registra("Localização Primeiros Socorros/Composição/Exclui/" & "Filial: " & P_slmNroFilial & " Lotação: " & P_slmCodLotacao & " Medicam.:" & P_smfCodMedicamento)
              Call sMostraGrid()
            End If
          End With
          MousePointer = MousePointerConstants.vbDefault
        End If

			' Cancel only restores the toolbar to the exit-only state.
			Case "CANCELA"
				' Muda o botão

        CRTBAR1.CR_SetBotao(crBotaoAcao, crBotaoDesabilitado)

        CRTBAR1.CR_SetBotao(crBotaoInclui, crBotaoDesabilitado)
        CRTBAR1.CR_SetBotao(crBotaoManutencao, crBotaoDesabilitado)
        CRTBAR1.CR_SetBotao(crBotaoSaida, crBotaoHabilitado)


		End Select


L_CRTBAR1_Clicado_Fim:

		MousePointer = MousePointerConstants.vbDefault
		Exit Sub

L_CRTBAR1_Clicado_Erro:
		' Any error is shown, then execution jumps to the label above so the pointer is reset.
		oErr.CR_ExibeErros(Err().Number, Err().Description, 16, "Operação", 0)

		Resume L_CRTBAR1_Clicado_Fim

	End Sub


  Private Sub Form_Load() Handles MyBase.Load

    setaHelpContextID(Me)
    Me.Icon = FMDI.Icon
    ' From here on, errors in the load are ignored and execution continues.
    On Error Resume Next
    Top = 2200
    Left = 830

    CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
    CRTBAR1.CR_SetBarra("1222200")

    'Inicializa objeto de dados
    With oSauMF
      .BD = HSIS.BDConexao
      .TipoBanco = HSIS.BDClasse
    End With

    'Dimenciona o Grid
    grComposFarm.Cols = 5
    ' The row count comes from the grid height, e.g. a height of 2300 gives 10 rows: one header
    ' and nine data rows.
    grComposFarm.Rows = (grComposFarm.Height / 230)
    grComposFarm.FixedAlignment(0) = MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
    grComposFarm.FixedAlignment(1) = MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
    grComposFarm.FixedAlignment(2) = MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
    grComposFarm.FixedAlignment(3) = MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
    grComposFarm.FixedAlignment(4) = MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter

    grComposFarm.ColWidth(0) = 750
    grComposFarm.ColWidth(1) = 3750
    grComposFarm.ColWidth(2) = 2100
    grComposFarm.ColWidth(3) = 1500
    grComposFarm.ColWidth(4) = 1800
    Call sMontaCabec()

    lfLoading = -1

    Call sMostraGrid()

    lfLoading = 0

  End Sub

  Private Sub Form_Unload(ByRef Cancel As System.Int16) Handles MyBase.Unload
    On Error Resume Next
    MousePointer = MousePointerConstants.vbHourglass

    MousePointer = MousePointerConstants.vbDefault

  End Sub

	Private Sub grComposFarm_Click() Handles grComposFarm.Click
    ' Clicking the empty row after the data (blank code) triggers the include button instead of
    ' selecting.
    grComposFarm.Col = 0
    If Trim(grComposFarm.Text) = "" Then
      CRTBAR1.CR_ClicaBotao(crBotaoInclui)
      Exit Sub
    End If
    ' Selecting a record enables the action buttons and disables exit until the action ends.
    CRTBAR1.CR_SetBotao(crBotaoAcao, crBotaoHabilitado)

    CRTBAR1.CR_SetBotao(crBotaoInclui, crBotaoHabilitado)
    CRTBAR1.CR_SetBotao(crBotaoManutencao, crBotaoHabilitado)
    CRTBAR1.CR_SetBotao(crBotaoSaida, crBotaoDesabilitado)
    P_smfCodMedicamento = grComposFarm.Text

    With grComposFarm
      .Col = 0
      ' Extends the selection from column 0 to the last column so the whole row is highlighted.
      grComposFarm.ColSel = grComposFarm.Cols - 1
    End With

	End Sub

	''' <summary>
	''' Double-click follows the same path as the edit button: privilege check, toolbar lock, modal
	''' editor, reload.
	''' </summary>
	Private Sub grComposFarm_DblClick() Handles grComposFarm.DblClick

		On Error GoTo L_grComposFarm_DblClick

		grComposFarm.Col = 0
		If Trim(grComposFarm.Text) = "" Then
      Exit Sub
		End If
		If Not CR_f76ChecaUsrPriv(O_Priv.PrimSocor, CRSegMgr80.crEnumPrivilegios.crpUp, 0) Then
			Exit Sub
		End If

		'18/08/2011 - Tratamento para Ação ao incluir/editar registro 
    CRTBAR1.CR_SetBotao(crBotaoAcao, crBotaoDesabilitado)

    CRTBAR1.CR_SetBotao(crBotaoInclui, crBotaoDesabilitado)
    CRTBAR1.CR_SetBotao(crBotaoManutencao, crBotaoDesabilitado)
    CRTBAR1.CR_SetBotao(crBotaoSaida, crBotaoHabilitado)
    P_smfCodMedicamento = grComposFarm.Text
    P_smfModoAbre = 1
    MousePointer = MousePointerConstants.vbHourglass
    f76PSComposicaoEdita.Show(1, Nothing)
    DoEvents6()
    Me.Refresh()
    Call sMostraGrid()
		MousePointer = MousePointerConstants.vbDefault
		Exit Sub

L_grComposFarm_DblClick:

		' The result is not checked, so any error ends the handler after the pointer is reset.
		oErr.CR_TrataErros(Err().Number, ErrorToString(), 0, "Atualização")
		MousePointer = MousePointerConstants.vbDefault

	End Sub

End Class
