' Links cargos, and in GHE mode lotações, to the GSE or GHE whose code and name Form_Load puts in
' txCodArea and txDenominacao. Form_Load connects each data object to HSIS.BDConexao and decides
' whether lotação codes are structured. It then fills the grids through sMostraGrid when TipoGHE
' is 1, or sMostraGridGHE otherwise. In each grid, column 2 holds an "X" for an existing link.
' vtCodCargo and vtCodLotac hold the code behind each grid row, and clicks and saves read them by
' row index, so every grid reload must refill them. Clicks on the grids toggle the marks and
' delete or save links; in TipoGHE 1 mode new marks are saved only when the "SAI" button is
' pressed.
Imports VBLibrary

Friend Class f77GSECargoVinc
	Inherits VB6Form

	''' <summary>
	''' oGSECrgVinc holds cargo-to-GSE links for TipoGHE 1 mode; oGHELotCargo holds lotação, cargo
	''' and GHE links for the other mode.
	''' </summary>
	Private oGSECrgVinc As New o77GSECargoVinc
	Private oGHELotCargo As New o77GHELotacaoCargo
	Private oCrg As New o76CadCargos
	Private oLot As New o76Lotacao

	''' <summary>
	''' Index equals the grCot row holding that cargo, so element 0 pairs with the header row and
	''' stays empty.
	''' </summary>
	Private vtCodCargo() As TD_CodCargo 'armazena o codigo dos cargos
	''' <summary>
	''' Indexed like vtCodCargo but by grLotacao row; grLotacao_Click reads the clicked lotação's
	''' code from it.
	''' </summary>
	Private vtCodLotac() As TD_CodLotac

	''' <summary>
	''' Set by grCot_Click only in TipoGHE 1 mode; the "SAI" button writes marked cargos back only
	''' when it is True.
	''' </summary>
	Private lModificou As Boolean

	''' <summary>
	''' True only when the module option returns "1" and oLot.VerificaCompatibilidade succeeds; it
	''' decides whether codes are formatted with sFormato.
	''' </summary>
	Private CodLotEstruturado As Boolean

	''' <summary>
	''' 0 sorts by code, 1 by name; the toolbar sets it and both grid fillers pass it to OrdemSet.
	''' </summary>
	Private iOrdem As Short 'Indica ordenação pela coluna
	''' <summary>
	''' An empty sFormato makes sMostraGridGHE show lotação codes unformatted.
	''' </summary>
	Private sFormato As String = ""
	Private sMascara As String = ""

	''' <summary>
	''' Doubles each single quote so a value can sit inside a quoted SQL literal, e.g. D'AGUA
	''' becomes D''AGUA.
	''' </summary>
	Private Function fSQLTexto(ByVal sValor As String) As String
		Return Replace(sValor, "'", "''")
	End Function

	''' <summary>
	''' Lists the company's cargos and marks with X those already linked to the GHE through
	''' oGSECrgVinc. Used when TipoGHE = 1, including when re-sorting.
	''' </summary>
	Private Sub sMostraGrid()
		On Error GoTo Trata_Erro

		Dim Item As Short
        Dim lCodCargoNumerico As Boolean


        'Seta se o codigo do cargo é numerico ou não
        'pode demorar muito pois o obejto dao é carregado
        'o obj verifica se é déterminado para ser mais rapido
        lCodCargoNumerico = oModObj.CR_f76CodCargoNumerico


        MousePointer = VBRUN.MousePointerConstants.vbHourglass

        'Limpa coleção
        CR_sLimpaGrid(grCot)

        With oCrg
            .CodEmpresa = P_EmpCargo
            .OrdemSet = iOrdem
            .TotalSet = True
            If lCodCargoNumerico Then
                .CargoNumerico = 1
            Else
                .CargoNumerico = 0
            End If
            .Habilitado = 9
            .MontaSet()
        End With

        ' Any nonzero Retorno after MontaSet means no cargo set was opened; the grid stays cleared
        ' and vtCodCargo keeps its old contents.
        If oCrg.Retorno Then
            MousePointer = VBRUN.MousePointerConstants.vbDefault
            Exit Sub
        End If


        ' Rebuilt from a single empty element so that ReDim Preserve below keeps array index and
        ' grid row equal.
        VB6ArrayMethods.Erase6(vtCodCargo)
        ReDim vtCodCargo(0)

        Item = 1
        With oCrg

            'Exibe dados na coleção
            Do While .Retorno = 0
                grCot.Row = Item
                grCot.Col = 0
                grCot.ColAlignment(0) = 0
                ' Grows the array to the current row, e.g. the third cargo sits at Row 3 and the
                ' bounds become 0 to 3.
                ReDim Preserve vtCodCargo(grCot.Row)
                vtCodCargo(grCot.Row).CodCargo = oCrg.CodCargo
                grCot.Text = .CodCargo

                grCot.Col = 1
                grCot.ColAlignment(1) = 0
                grCot.Text = .Denominacao
                grCot.Col = 2
                With oGSECrgVinc
                    .CodEmpresa = P_EmpCargo
                    .CodCargo = oCrg.CodCargo
                    .CodGSE = O_SAU.P_crgCodGSE
                    .TotalSet = False
                    .MontaSet()
                    ' Each cargo costs one MontaSet lookup; any Retorno other than 1 is read as an
                    ' existing link and marked.
                    If .Retorno <> 1 Then
                        grCot.CellFontBold = True
                        grCot.CellForeColor = VB6Support.FromOleColor6(QBColor(12))
                        grCot.Text = "X"
                    End If
                End With
                Item = Item + 1
                ' Adds a row once Item passes the last one, e.g. with Rows 20, Item 20 exceeds 19
                ' and Rows becomes 21, so the next cargo has a row.
                If Item > grCot.Rows - 1 Then
                    grCot.Rows = Item + 1
                End If
                oCrg.LeProximo()
            Loop

        End With

        MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub

Trata_Erro:
        ' When the error handler returns 5, execution resumes after the failing statement; any
        ' other result ends the fill with the default pointer.
        Select Case oErr.CR_TrataErros(Err.Number, ErrorToString, 0, "Exibição da Tela")
            Case 5
                Resume Next
        End Select
        MousePointer = VBRUN.MousePointerConstants.vbDefault
	End Sub

	''' <summary>
	''' Fills grCot as sMostraGrid does, but tests each link through oGHELotCargo.MontaSet(2). It
	''' then loads the company's active lotações into grLotacao without marks; marks are loaded
	''' later by grCot_Click.
	''' </summary>
	Private Sub sMostraGridGHE()
		On Error GoTo Trata_Erro

        Dim Item As Short
        Dim Item2 As Integer
        Dim lCodCargoNumerico As Boolean


        MousePointer = VBRUN.MousePointerConstants.vbHourglass

        'Limpar coleções
        CR_sLimpaGrid(grCot)
        CR_sLimpaGrid(grLotacao)


        'Seta se o codigo do cargo é numerico ou não
        'pode demorar muito pois o obejto dao é carregado
        'o obj verifica se é déterminado para ser mais rapido
        lCodCargoNumerico = oModObj.CR_f76CodCargoNumerico

        MousePointer = VBRUN.MousePointerConstants.vbHourglass

        With oCrg
            .CodEmpresa = P_EmpCargo
            .OrdemSet = iOrdem
            .TotalSet = True
            If lCodCargoNumerico Then
                .CargoNumerico = 1
            Else
                .CargoNumerico = 0
            End If
            .Habilitado = 9
            .MontaSet()
        End With

        If oCrg.Retorno Then
            MousePointer = VBRUN.MousePointerConstants.vbDefault
            Exit Sub
        End If


        VB6ArrayMethods.Erase6(vtCodCargo)
        ReDim vtCodCargo(0)

        Item = 1
        With oCrg

            'Exibe dados na coleção
            Do While .Retorno = 0
                grCot.Row = Item
                grCot.Col = 0
                grCot.ColAlignment(0) = 0
                ReDim Preserve vtCodCargo(grCot.Row)
                vtCodCargo(grCot.Row).CodCargo = oCrg.CodCargo
                grCot.Text = .CodCargo

                grCot.Col = 1
                grCot.ColAlignment(1) = 0
                grCot.Text = .Denominacao
                grCot.Col = 2
                With oGHELotCargo
                    .CodEmpLotacao = P_EmpLotac
                    .CodEmpCargo = P_EmpCargo
                    .CodCargo = vtCodCargo(grCot.Row).CodCargo
                    .CodGHE = O_SAU.P_crgCodGSE
                    ' CodLotacao is not set here, so the lookup is keyed only on the cargo, both
                    ' companies and the GHE.
                    .MontaSet(2)
                    If .Retorno <> 1 Then
                        grCot.CellFontBold = True
                        grCot.CellForeColor = VB6Support.FromOleColor6(QBColor(12))
                        grCot.Text = "X"
                    End If
                End With
                Item += 1
                If Item > grCot.Rows - 1 Then
                    grCot.Rows = Item + 1
                End If
                oCrg.LeProximo()
            Loop

        End With

        With oLot
            'Mostra todas as Lotacoes estruturadas ou não, pois o cliente
            'pode começa a estruturar a lotacao

            'Monta informações da lotCodigo , lotDenominacao , lotNomeAbrev
            .CodEmpresa = P_EmpLotac
            .OrdemSet = iOrdem
            ' Existing comment says 0 forces another order; OrdemSet still receives iOrdem.
            .OrdemChave = 0 'para forcar outra ordem
            .TotalSet = True
            .LotAtiva = 1
            .MontaSet(crEnumLotSelectSet.cr0Lotacao)

            ' vtCodLotac is sized from NroRegs up front, so rows 1 to NroRegs fit without growing
            ' the array in the loop.
            Item2 = .NroRegs()

            Item = 1


            VB6ArrayMethods.Erase6(vtCodLotac)
            ReDim vtCodLotac(Item2)

            Do While .Retorno = 0
                'Grava Código Lotação
                grLotacao.Row = Item
                grLotacao.Col = 0
                grLotacao.ColAlignment(0) = 0
                vtCodLotac(grLotacao.Row).CodLot = .CodLotacao

                'Se Trim(sFormato) = "" Then Format não suporta Null
                If Trim(sFormato) = "" Then
                    grLotacao.Text = .CodLotacao
                Else
                    ' The code goes through CR_f76FormataCodLotacao, using the structured flag,
                    ' and then through Format6 with sFormato.
                    grLotacao.Text = VB6Methods.Format6(CR_f76FormataCodLotacao(.CodLotacao, CodLotEstruturado), sFormato, 0, 0)
                End If

                'Grava Decrescao de Lotacao
                grLotacao.Col = 1
                grLotacao.ColAlignment(1) = 0
                grLotacao.Text = .Denominacao

                'Grava Codigo da Lotação sem Formatação
                grLotacao.Col = 3
                ' Column 3 is hidden (width 0 in Form_Load) and keeps the raw code; grCot_Click
                ' reads it with TextMatrix(i, 3) to look up links.
                grLotacao.Text = .CodLotacao

                Item = Item + 1
                If Item > grLotacao.Rows - 1 Then
                    grLotacao.Rows = Item + 1
                End If

                'Proxima Lotacao
                .LeProximo(crEnumLotSelectSet.cr0Lotacao)
            Loop

        End With

        MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub

Trata_Erro:
        Select Case oErr.CR_TrataErros(Err.Number, ErrorToString, 0, "Exibição da Tela")
            Case 5
                Resume Next
        End Select
        MousePointer = VBRUN.MousePointerConstants.vbDefault
	End Sub

	''' <summary>
	''' True when the cargo is linked to the GSE being edited: looked up in oGSECrgVinc when TipoGHE is
	''' 1, as sMostraGrid does, otherwise in oGHELotCargo, as sMostraGridGHE does. Any Retorno other
	''' than 1 is taken as a link.
	''' </summary>
	Private Function fCargoVinculado(ByVal sCodCargo As String) As Boolean
		If O_SAU.O_Opcoes.TipoGHE = 1 Then
			With oGSECrgVinc
				.CodEmpresa = P_EmpCargo
				.CodCargo = sCodCargo
				.CodGSE = O_SAU.P_crgCodGSE
				.TotalSet = False
				.MontaSet()
				Return .Retorno <> 1
			End With
		End If
		With oGHELotCargo
			.CodEmpLotacao = P_EmpLotac
			.CodEmpCargo = P_EmpCargo
			.CodCargo = sCodCargo
			.CodGHE = O_SAU.P_crgCodGSE
			.MontaSet(2)
			Return .Retorno <> 1
		End With
	End Function

	''' <summary>
	''' Filters by code; an empty txArgCodigo lists the whole company. opCargo chooses between the
	''' cargo table and the lotação table. When the query finds nothing, the grid keeps its previous
	''' rows.
	''' </summary>
	Private Sub cmdBuscaCodigo_Click() Handles cmdBuscaCodigo.Click
		Dim sSQL As String
		Dim oRr As ADODB.Recordset
		Dim Item As Short
        Dim Count As Short

		sSQL = ""

		If opCargo.Value = True Then

			sSQL = "Select CodCargo, Denominacao from ces_cargo"
			sSQL = sSQL & " where CodEmpresa ='" & fSQLTexto(P_EmpCargo) & "'"

			If Trim(txArgCodigo.Text) <> "" Then
				sSQL = sSQL & " AND CodCargo = '" & fSQLTexto(txArgCodigo.Text) & "'"
			End If

			oRr = HSIS.BDConexao.Execute(sSQL)
			If Not oRr.EOF Then

				CR_sLimpaGrid(grCot)

                ' The counting pass leaves the recordset at EOF, so it is closed and the same
                ' query run again before filling.
                Count = 0

                Do While Not oRr.EOF

                    Count = Count + 1

                    oRr.MoveNext()

                Loop

                oRr.Close()
                oRr = HSIS.BDConexao.Execute(sSQL)

                VB6ArrayMethods.Erase6(vtCodCargo)
                ReDim vtCodCargo(0)

                Item = 1
                Do While Not oRr.EOF
                    grCot.Row = Item
                    grCot.Col = 0
                    grCot.ColAlignment(0) = 0
                    ReDim Preserve vtCodCargo(grCot.Row)
                    vtCodCargo(grCot.Row).CodCargo = oRr.Fields("CodCargo").Value
                    grCot.Text = oRr.Fields("CodCargo").Value
                    grCot.Col = 1
                    grCot.ColAlignment(1) = 0
                    grCot.Text = oRr.Fields("Denominacao").Value

                    grCot.Col = 2

                    ' Uses fCargoVinculado, so the mark follows the same TipoGHE rule as the grid
                    ' fillers.
                    If fCargoVinculado(vtCodCargo(grCot.Row).CodCargo) Then
                        grCot.CellFontBold = True
                        grCot.CellForeColor = VB6Support.FromOleColor6(QBColor(12))
                        grCot.Text = "X"
                    End If

                    Item = Item + 1
                    If Item > grCot.Rows - 1 Then
                        grCot.Rows = Item + 1
                    End If


                    oRr.MoveNext()
                Loop
			End If
			oRr.Close()
		Else

			'pela Lotacao

			sSQL = "Select lotCodlotacao, lotDenominacao from lotacao"
			sSQL = sSQL & " where lotCodEmpresa ='" & fSQLTexto(P_EmpLotac) & "'"

			If Trim(txArgCodigo.Text) <> "" Then
				sSQL = sSQL & " AND lotCodlotacao = '" & fSQLTexto(txArgCodigo.Text) & "'"
			End If

            oRr = HSIS.BDConexao.Execute(sSQL)
            If Not oRr.EOF Then

                CR_sLimpaGrid(grLotacao)

                Count = 0

                Do While Not oRr.EOF

                    Count = Count + 1

                    oRr.MoveNext()

                Loop

                oRr.Close()
                oRr = HSIS.BDConexao.Execute(sSQL)

                VB6ArrayMethods.Erase6(vtCodLotac)
                ' Sized from Count; the ReDim Preserve in the loop then keeps it at the current
                ' row.
                ReDim vtCodLotac(Count)

                Item = 1
                Do While Not oRr.EOF
                    grLotacao.Row = Item
                    grLotacao.Col = 0
                    grLotacao.ColAlignment(0) = 0
                    ' Unlike sMostraGridGHE, column 0 here shows the raw code, not the sFormato
                    ' format.
                    grLotacao.Text = oRr.Fields("lotCodlotacao").Value
                    grLotacao.Col = 1
                    grLotacao.ColAlignment(1) = 0
                    grLotacao.Text = oRr.Fields("lotDenominacao").Value
                    grLotacao.Col = 3
                    grLotacao.Text = oRr.Fields("lotCodlotacao").Value

                    ReDim Preserve vtCodLotac(grLotacao.Row)
                    vtCodLotac(grLotacao.Row).CodLot = oRr.Fields("lotCodlotacao").Value

                    Item = Item + 1
                    If Item > grLotacao.Rows - 1 Then
                        grLotacao.Rows = Item + 1
                    End If


                    oRr.MoveNext()
                Loop
            End If
            oRr.Close()
        End If

		' The filter frame is hidden after every search, whether or not rows were found.
		FrmFiltros.Visible = False
	End Sub

	''' <summary>
	''' Filters by name case-insensitively by uppercasing both the column and the typed text.
	''' optInicio chooses a prefix match or a contains match, e.g. "sold" gives like 'SOLD%' or like
	''' '%SOLD%'.
	''' </summary>
	Private Sub cmdBuscaNome_Click() Handles cmdBuscaNome.Click
		Dim sSQL As String
		Dim oRr As ADODB.Recordset
        Dim Item As Short
        Dim Count As Short
		
		sSQL = ""
		
		If opCargo.Value = True Then
			
			sSQL = "Select CodCargo, Denominacao from ces_cargo"
			sSQL = sSQL & " where CodEmpresa ='" & fSQLTexto(P_EmpCargo) & "'"
			
			If optInicio.Value = True Then
				sSQL = sSQL & " AND UPPER(Denominacao)"
				sSQL = sSQL & " like '" & fSQLTexto(UCase(txArgNome.Text)) & "%'"
			Else
				sSQL = sSQL & " AND UPPER(Denominacao)"
				sSQL = sSQL & " like '%" & fSQLTexto(UCase(txArgNome.Text)) & "%'"
			End If
			
            oRr = HSIS.BDConexao.Execute(sSQL)

            If Not oRr.EOF Then

                CR_sLimpaGrid(grCot)

                Count = 0

                Do While Not oRr.EOF

                    Count = Count + 1

                    oRr.MoveNext()

                Loop

                oRr.Close()
                oRr = HSIS.BDConexao.Execute(sSQL)

                VB6ArrayMethods.Erase6(vtCodCargo)
                ReDim vtCodCargo(0)

                Item = 1
                Do While Not oRr.EOF
                    grCot.Row = Item
                    grCot.Col = 0
                    grCot.ColAlignment(0) = 0
                    ReDim Preserve vtCodCargo(grCot.Row)

                    vtCodCargo(grCot.Row).CodCargo = oRr.Fields("CodCargo").Value
                    grCot.Text = oRr.Fields("CodCargo").Value
                    grCot.Col = 1
                    grCot.ColAlignment(1) = 0
                    grCot.Text = oRr.Fields("Denominacao").Value

                    grCot.Col = 2

                    If fCargoVinculado(vtCodCargo(grCot.Row).CodCargo) Then
                        grCot.CellFontBold = True
                        grCot.CellForeColor = VB6Support.FromOleColor6(QBColor(12))
                        grCot.Text = "X"
                    End If

                    Item = Item + 1
                    If Item > grCot.Rows - 1 Then
                        grCot.Rows = Item + 1
                    End If

                    oRr.MoveNext()
                Loop
            End If
            oRr.Close()
        Else

            'pela Lotacao

            sSQL = "Select lotCodlotacao, lotDenominacao from lotacao"
            sSQL = sSQL & " where lotCodEmpresa ='" & fSQLTexto(P_EmpLotac) & "'"

            If optInicio.Value = True Then
                sSQL = sSQL & " AND UPPER(lotDenominacao)"
                sSQL = sSQL & " like '" & fSQLTexto(UCase(txArgNome.Text)) & "%'"
            Else
                sSQL = sSQL & " AND UPPER(lotDenominacao)"
                sSQL = sSQL & " like '%" & fSQLTexto(UCase(txArgNome.Text)) & "%'"
            End If

            ' The lotação branch has no counting pass: vtCodLotac is grown row by row from
            ' whatever bounds it already had.
            oRr = HSIS.BDConexao.Execute(sSQL)
            If Not oRr.EOF Then

                CR_sLimpaGrid(grLotacao)

                Item = 1
                Do While Not oRr.EOF
                    grLotacao.Row = Item
                    grLotacao.Col = 0
                    grLotacao.ColAlignment(0) = 0
                    grLotacao.Text = oRr.Fields("lotCodlotacao").Value
                    grLotacao.Col = 1
                    grLotacao.ColAlignment(1) = 0
                    grLotacao.Text = oRr.Fields("lotDenominacao").Value
                    grLotacao.Col = 3
                    grLotacao.Text = oRr.Fields("lotCodlotacao").Value

                    ReDim Preserve vtCodLotac(grLotacao.Row)
                    vtCodLotac(grLotacao.Row).CodLot = oRr.Fields("lotCodlotacao").Value

                    Item = Item + 1
                    If Item > grLotacao.Rows - 1 Then
                        grLotacao.Rows = Item + 1
                    End If

                    oRr.MoveNext()
                Loop
            End If
            oRr.Close()
        End If

        FrmFiltros.Visible = False
	End Sub

	Private Sub cmdFiltros_Click() Handles cmdFiltros.Click
		' Both filter arguments are cleared each time the frame is toggled.
		txArgCodigo.Text = ""
		txArgNome.Text = ""
		FrmFiltros.Visible = Not FrmFiltros.Visible
	End Sub

    ''' <summary>
    ''' Sorting by code or by name reloads the list through sMostraGrid, or sMostraGridGHE when TipoGHE is not 1.
    ''' </summary>
    Private Sub CRTBAR1_Clicado(ByVal Button As VB6Button) Handles CRTBAR1.Clicado
        On Error GoTo Trata_Erro

        Dim iLinha As Short


        Select Case Button.Key

            Case "SAI"
                ' For every row still marked "X", Exclui then Salva(1) run for that cargo under
                ' the GSE code in txCodArea; unmarked rows were already deleted by grCot_Click.
                If lModificou = True Then
                    ' Starts at 1 to skip the header row.
                    For iLinha = 1 To grCot.Rows - 1
                        grCot.Col = 2
                        grCot.Row = iLinha
                        If grCot.Text = "X" Then

                            With oGSECrgVinc
                                .CodEmpresa = P_EmpCargo
                                .CodGSE = txCodArea.Text
                                .CodCargo = vtCodCargo(grCot.Row).CodCargo
                                .TotalSet = True
                                .Exclui()
                                .Salva(1)
                            End With

                        End If


                    Next
                End If

                ' Exit Sub after Unload6 skips the Sair block.
                VB6Methods.Unload6(Me)
                Exit Sub


            Case "ORDCOD"
                iOrdem = 0
                If O_SAU.O_Opcoes.TipoGHE = 1 Then
                    sMostraGrid()
                Else
                    sMostraGridGHE()
                End If
            Case "ORDNOME"
                iOrdem = 1
                If O_SAU.O_Opcoes.TipoGHE = 1 Then
                    sMostraGrid()
                Else
                    sMostraGridGHE()
                End If


        End Select

Sair:
        MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub

Trata_Erro:
        ' Any error shows a message and leaves through Sair, which restores the pointer.
        Call oErr.CR_ExibeErros(Err.Number, Err.Description, vbOKOnly + vbCritical, "Operação", 0)
        Resume Sair
    End Sub

	Private Sub Form_Load() Handles MyBase.Load
        Dim Resp As String

        setaHelpContextID(Me)

        Resp = ""

        Icon = FMDI.Icon
        'Posiciona na tela
        CR_s76CenterForm(Me)

        CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)

        ' The visible toolbar buttons come from this flag string.
        CRTBAR1.CR_SetBarra("000000011")


        iOrdem = 0

        ' Every data object gets the shared connection here, before any MontaSet; the property
        ' names differ between the classes.
        With oGSECrgVinc
            .BDConexao = HSIS.BDConexao
            .BDClasse = HSIS.BDClasse
        End With

        With oCrg
            .BD = HSIS.BDConexao
            .TipoBanco = HSIS.BDClasse
        End With

        With oLot
            .BD = HSIS.BDConexao
            .BDClasse = HSIS.BDClasse
        End With

        With oGHELotCargo
            .BDConexao = HSIS.BDConexao
            .BDClasse = HSIS.BDClasse
        End With

        lModificou = False

        txCodArea.Text = P_crgCodGSE
        txDenominacao.Text = P_crgDenomGSE


        grCot.Cols = 3
        ' The row count comes from the control height, e.g. a height of 4600 gives 20 rows; the
        ' fillers add rows as needed.
        grCot.Rows = CInt(CType(grCot, VB6Control).Height / 230)

        grCot.FixedAlignment(0) = 2
        grCot.FixedAlignment(1) = 2
        grCot.FixedAlignment(2) = 3

        grCot.ColWidth(0) = 2500
        grCot.ColWidth(1) = 3200
        grCot.ColWidth(2) = 580

        grCot.ColAlignment(2) = 3 'centraliza coluna historico


        grCot.Row = 0
        grCot.Col = 0

        grCot.Text = "Cód. Cargo"
        grCot.Col = 1
        grCot.Text = "Denominação"
        grCot.Col = 2
        grCot.Text = "?"


        ' Four columns, where column 3 with width 0 holds the unformatted lotação code.
        grLotacao.Cols = 4
        grLotacao.Rows = CInt(CType(grLotacao, VB6Control).Height / 230)

        grLotacao.FixedAlignment(0) = 2
        grLotacao.FixedAlignment(1) = 2
        grLotacao.FixedAlignment(2) = 3

        grLotacao.ColWidth(0) = 2500
        grLotacao.ColWidth(1) = 3200
        grLotacao.ColWidth(2) = 580
        grLotacao.ColWidth(3) = 0

        grLotacao.ColAlignment(2) = 3 'centraliza coluna historico

        grLotacao.Row = 0
        grLotacao.Col = 0
        grLotacao.Text = "Cód. Lotação"
        grLotacao.Col = 1
        grLotacao.Text = "Denominação"
        grLotacao.Col = 2
        grLotacao.Text = "?"

        'Obter Opção de Codigo de Lotação (OK)
        oFAD.CR_fGetOpcaoModulo(1, 0, Resp)

        If Trim(Resp) = "1" Then 'Codigo Estruturado
            CodLotEstruturado = True
        Else
            CodLotEstruturado = False
        End If

        ' VerificaNodos always runs. The compatibility check runs only for structured codes, and
        ' when it fails it shows message 720 and falls back to plain codes.
        With oLot
            .CodEmpresa = P_EmpLotac
            .VerificaNodos()

            If CodLotEstruturado = True Then
                .VerificaCompatibilidade()

                If .Retorno Then
                    oErr.CR_ExibeErros(720, "", vbOKOnly + vbCritical, "Crítica", 1)
                    CodLotEstruturado = False
                End If
            End If

        End With

        ' Format and mask are read only for structured codes; otherwise both stay empty and codes
        ' appear unformatted.
        If CodLotEstruturado = True Then
            sFormato = oModObj.CR_f76LotacaoFormato()
            sMascara = oModObj.CR_f76LotacaoMascara()
        Else
            sFormato = ""
            sMascara = ""
        End If


        ' TipoGHE chooses both the form width and which grid filler runs.
        If O_SAU.O_Opcoes.TipoGHE = 1 Then

            Me.Width = 7000
            sMostraGrid()


        Else

            Me.Width = 14050
            sMostraGridGHE()

        End If
	End Sub
	
	Private Sub Form_Paint() Handles MyBase.Paint
		' Both grid outlines are redrawn on every paint.
		CR_sOutline(grCot, Me)
		CR_sOutline(grLotacao, Me)
    End Sub
	
    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        ' Errors are ignored so every cleanup step runs; Err.Number is reset at the end.
        On Error Resume Next
        MousePointer = VBRUN.MousePointerConstants.vbHourglass
        ' Clears the default form instance, so the next use creates a new form.
        My.Forms.f77GSECargoVinc = Nothing

        MousePointer = VBRUN.MousePointerConstants.vbDefault

        VB6ArrayMethods.Erase6(vtCodCargo)

        Err.Number = 0

    End Sub

    ''' <summary>
    ''' Rows with an empty column 0 are ignored. In TipoGHE 1 mode any click toggles the cargo's
    ''' mark, but only an unmark is written at once. In the other mode a click on column 2 toggles
    ''' the cargo, and a click on any other column loads that cargo's lotação marks into grLotacao.
    ''' </summary>
    Private Sub grCot_Click() Handles grCot.Click


        With grCot

            If Trim(.TextMatrix(.RowSel, 0)) <> "" Then

                If O_SAU.O_Opcoes.TipoGHE = 1 Then


                    'Por Cargo
                    .Col = 2
                    lModificou = True

                    If .Text = "X" Then
                        .Text = ""

                        With oGSECrgVinc
                            .CodEmpresa = P_EmpCargo
                            .CodGSE = txCodArea.Text
                            ' The row comes from grCot.Row; .Col = 2 moves only the column.
                            .CodCargo = vtCodCargo(grCot.Row).CodCargo
                            .Exclui()
                        End With
                    Else
                        .CellFontBold = True
                        .CellForeColor = VB6Support.FromOleColor6(QBColor(12))
                        .Text = "X"
                    End If

                Else

                    If .ColSel = 2 Then

                        .Col = 2
                        ' Unmarking asks for confirmation; grLotacao is disabled afterwards
                        ' whether the answer is Yes or No.
                        If .Text = "X" Then 'Selecionou Cargo desmarcado?

                            If VB6Methods.MsgBox6("Deseja apagar todos as lotações vinculados a esse cargo?" _
                                      , MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Atenção") = MsgBoxResult.Yes Then



                                .Text = ""

                                Dim i As Short

                                With oGHELotCargo
                                    .CodEmpCargo = P_EmpCargo
                                    .CodCargo = vtCodCargo(grCot.Row).CodCargo
                                    .CodGHE = txCodArea.Text
                                    ' Only the cargo company, cargo and GHE are set for this
                                    ' Exclui(2) call, so it is not limited to one lotação.
                                    .Exclui(2)
                                End With

                                'limpar lotacoes relacionados
                                grLotacao.Col = 2

                                For i = 1 To grLotacao.Rows - 1
                                    grLotacao.TextMatrix(i, 2) = ""
                                Next

                            End If

                            grLotacao.Enabled = False


                        Else
                            ' Marking a cargo saves nothing; it enables grLotacao and clears its
                            ' marks, and links are saved one lotação at a time in grLotacao_Click.
                            .CellFontBold = True
                            .CellForeColor = VB6Support.FromOleColor6(QBColor(12))
                            .Text = "X"
                            grLotacao.Enabled = True

                            Dim i As Short

                            'limpar lotacoes relacionados
                            grLotacao.Col = 2
                            For i = 1 To grLotacao.Rows - 1
                                grLotacao.TextMatrix(i, 2) = ""
                            Next

                        End If
                    Else

                        grLotacao.Enabled = True
                        'carrega GridLotacao com lotacoes vinculadas
                        Dim i As Short

                        ' The grid is hidden during the loop so it is not redrawn after each row's
                        ' update.
                        grLotacao.Visible = False
                        grLotacao.Col = 2

                        For i = 1 To grLotacao.Rows - 1
                             
                            With oGHELotCargo

                                .CodEmpLotacao = P_EmpLotac
                                .CodLotacao = grLotacao.TextMatrix(i, 3)
                                .CodEmpCargo = P_EmpCargo
                                .CodCargo = vtCodCargo(grCot.Row).CodCargo
                                .CodGHE = txCodArea.Text

                                ' BuscaChave is called once per grLotacao row with the full key,
                                ' using the raw code from hidden column 3.
                                If .BuscaChave Then
                                    ' Only rows with a denomination get a mark; blank rows past
                                    ' the data are skipped.
                                    If grLotacao.TextMatrix(i, 1) <> "" Then
                                        grLotacao.Row = i
                                        grLotacao.CellFontBold = True
                                        grLotacao.CellForeColor = VB6Support.FromOleColor6(QBColor(12))
                                        grLotacao.Text = "X"
                                    End If

                                Else
                                    grLotacao.TextMatrix(i, 2) = ""
                                End If

                            End With

                        Next

                        grLotacao.Visible = True

                    End If

                End If

            End If
        End With


    End Sub

    ''' <summary>
    ''' Acts on the cargo in the current grCot row, so a cargo row should be selected first. A
    ''' marked lotação is unlinked with Exclui(3) using the full key. An unmarked one is linked only
    ''' if VerficaExistenciaGHE returns False, because a lotação and cargo pair may sit in only one
    ''' GHE.
    ''' </summary>
    Private Sub grLotacao_Click() Handles grLotacao.Click

        With grLotacao

            If Trim(.TextMatrix(.RowSel, 0)) <> "" Then

                If .TextMatrix(.RowSel, 2) = "X" Then

                    With oGHELotCargo
                        .CodEmpLotacao = P_EmpLotac
                        .CodCargo = vtCodCargo(grCot.Row).CodCargo
                        .CodEmpCargo = P_EmpCargo
                        ' The lotação code comes from vtCodLotac by row, so the array must match
                        ' the current grLotacao contents.
                        .CodLotacao = vtCodLotac(grLotacao.Row).CodLot
                        .CodGHE = txCodArea.Text

                        .Exclui(3)

                        'Apagar Marcação X
                        grLotacao.TextMatrix(grLotacao.RowSel, 2) = ""

                    End With


                Else

                    With oGHELotCargo

                        ' Moving to column 2 makes the bold and colour settings below apply to the
                        ' mark cell of the current row.
                        grLotacao.Col = 2
                        .CodEmpLotacao = P_EmpLotac
                        .CodLotacao = vtCodLotac(grLotacao.Row).CodLot
                        .CodEmpCargo = P_EmpCargo
                        .CodCargo = vtCodCargo(grCot.Row).CodCargo
                        .CodGHE = txCodArea.Text

                        'Verificar se a lotacao já faz parte do GHE
                        'Só pode existir um Lot/Cargo em um determinado GHE

                        If .VerficaExistenciaGHE() = False Then
                            'Selecionar o GHE (Marcação X)
                            grLotacao.CellFontBold = True
                            grLotacao.CellForeColor = VB6Support.FromOleColor6(QBColor(12))
                            grLotacao.TextMatrix(grLotacao.RowSel, 2) = "X"

                            ' The mark is shown before Salva, so the grid shows "X" even if the
                            ' save does not succeed.
                            .Salva()


                        Else
                            ' When the pair already belongs to a GHE, only this message appears
                            ' and nothing is saved.
                            VB6Methods.MsgBox6("Esse Cargo/lotação já faz parte de um outro GHE", MsgBoxStyle.Information, "AVISO")

                        End If

                    End With


                End If
            End If
        End With

    End Sub

End Class
