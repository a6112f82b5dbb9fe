' Lists the current person's dated entries in a two-column grid and lets the user add, edit,
' delete and save them through toolbar buttons. Form_Load connects oSauCat and oSauPPP to the HSIS
' connection and fills the grid through sMostraGrid, which also sets IdCAT to 1 when at least one
' record exists. Grid clicks copy the chosen row into txeData and txNroCAT. While code fills those
' boxes, lfLoading is True so txNroCAT_Change leaves the toolbar alone. iModoEdicao is set by the
' include or edit paths and is passed to Salva, and on exit IdCAT is written to the oSauPPP record
' before the form unloads.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports VB6 = VBLibrary
Friend Class f76PPPCat
	Inherits VB6.VB6Form
	'------------- array .Coluna control indexes
	Private Const GRIDCELL_DATAEMISSAO As Short = 0
	Private Const GRIDCELL_NUMERO As Short = 1
	''' <summary>
	''' True while code, not the user, writes txeData and txNroCAT.
	''' </summary>
	Private lfLoading As Boolean
	''' <summary>
	''' Also passed directly as the mode argument of oSauCat.Salva.
	''' </summary>
	Private iModoEdicao As Short ' 0=Alterar, 1=incluir.
	Private oSauCat As New oSauPPPCAT
	''' <summary>
	''' Set only by sMostraGrid: 1 if any record was read, else 0.
	''' </summary>
	Private IdCAT As Short
	Private oSauPPP As New oSauPPP

	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		InitializeComponents()
	End Sub

	<System.Diagnostics.DebuggerNonUserCode()> Protected Overrides Sub InitializeComponents()
		MyBase.ObjectIsInitializing = True
		InitializeComponent()
		MyBase.ObjectIsInitializing = False
	End Sub
	'''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
	Private Sub sMontaCabec()
		grPppCat.Row = 0
		grPppCat.Col = GRIDCELL_DATAEMISSAO : grPppCat.Text = "Data"
		grPppCat.Col = GRIDCELL_NUMERO : grPppCat.Text = "Número"
	End Sub
    ''' <summary>
    ''' Dispatches on Button.Key. Any runtime error goes to TrataErro, which shows the message and
    ''' then restores the mouse pointer at TrataSaida.
    ''' </summary>
    Private Sub CRTBAR1_Clicado(ByVal Button As VB6.VB6Button) Handles CRTBAR1.Clicado
        On Error GoTo TrataErro
        Select Case Button.Key
            Case "SAI" '6
                ' Before closing, stores IdCAT on the oSauPPP record keyed by company, person,
                ' branch and start date, saving with mode 0. Exit Sub here skips TrataSaida.
                With oSauPPP
                    .CodEmpresa = HSIS.CodEmpresa
                    .CodPessoa = O_sppCodPessoa
                    .NroFilial = O_sppNroFilial
                    .DataInicial = O_sppDataInicial
                    .TotalSet = False
                    .MontaSetIndiv()
                    .EmissaoCAT = IdCAT
                    .BuscaChave(0)
                    .Salva(0)

                End With
                VB6.VB6Methods.Unload6(Me)
                Exit Sub
            Case "INCLUI" '2
                frEdicao.Caption = "Inclusão"
                frEdicao.Enabled = True
                iModoEdicao = 1
                txeData.Text = ""
                txNroCAT.Text = ""
                txeData.Enabled = True
                CRTBAR1.CR_SetBarra("22221")
            Case "EDITA" '3
                With grPppCat
                    .Col = GRIDCELL_DATAEMISSAO
                    ' An empty date cell means the current row holds no record, so there is
                    ' nothing to edit.
                    If Trim(.Text) = "" Then Exit Sub 'Nada a alterar
                    lfLoading = True
                    iModoEdicao = 0
                    frEdicao.Enabled = True
                    frEdicao.Caption = "Edição"
                    ' The date is locked while editing because Salva and Exclui use txeData as the
                    ' record's EmissaoCAT.
                    txeData.Enabled = False
                    CRTBAR1.CR_SetBarra("22221")

                    txeData.Text = .Text
                    .Col = GRIDCELL_NUMERO : txNroCAT.Text = .Text
                    .ColSel = .Cols - 1
                    lfLoading = False
                End With

            Case "EXCLUI" '4
                ' Answering No leaves the Select and falls through to TrataSaida without deleting.
                If oErr.CR_ExibeErros(12, "", 292, "Exclusão", 1) = MsgBoxResult.No Then Exit Select
                With oSauCat
                    .CodEmpresa = HSIS.CodEmpresa
                    .CodPessoa = O_sppCodPessoa
                    .NroFilial = O_sppNroFilial
                    .DataInicial = O_sppDataInicial
                    ' Identifies the record by the date shown in txeData, which a grid click or
                    ' edit filled.
                    .EmissaoCAT = txeData.FormattedText
                    .Exclui()
                    If .Retorno = 0 Then
                        oAudit.CR_Registra("PPP/CAT/Exclui/Matr.: " & O_sppMatricula)
                        CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.TBB_Refresh)
                    End If
                End With

            Case "CANCELA" '5
                frEdicao.Caption = "<>"
                frEdicao.Enabled = False
                txeData.Text = ""
                txNroCAT.Text = ""
                iModoEdicao = 0
                ' Cancelling reloads the grid from the database and discards any typed values.
                sMostraGrid()
                CRTBAR1.CR_SetBarra("12222")

            Case "SALVA" '7
                'Critica!!!'
                If Not VB6.VB6Methods.IsDate6(txeData.FormattedText) Then
                    oErr.CR_Msg(22, 16, "Crítica")
                    txeData.SetFocus()
                    Exit Sub
                End If
                If Trim(txNroCAT.Text) = "" Then
                    oErr.CR_Msg(24, 64, "Crítica")
                    txNroCAT.SetFocus()
                    Exit Sub
                End If
                ' The wait pointer set here is cleared at TrataSaida on both the success path and
                ' the error path.
                Me.MousePointer = 11
                With oSauCat
                    .CodEmpresa = HSIS.CodEmpresa
                    .CodPessoa = O_sppCodPessoa
                    .NroFilial = O_sppNroFilial
                    .DataInicial = O_sppDataInicial
                    .EmissaoCAT = txeData.FormattedText
                    '' o critório abaixo proporciona a compatibilidade com NOLOTUS, essa informação irá ser armazenadea no LOTUS para garantir a integridade
                    O_spcEmissaoCat = txeData.FormattedText
                    .NroCAT = txNroCAT.Text
                    ' IdGer is filled only when SubstituicaoPPP is 2. An insert (iModoEdicao 1)
                    ' gives 1 and an update (0) gives 2. Any other option value gives 0.
                    If O_Opcoes.SubstituicaoPPP = 2 Then
                        If iModoEdicao = 1 Then
                            .IdGer = 1
                        Else
                            .IdGer = 2
                        End If
                    Else
                        .IdGer = 0
                    End If
                    .BuscaChave()
                    .Salva(iModoEdicao)
                    ' Retorno above 2 is shown as a message code, 1 and 2 pass silently, and only
                    ' 0 writes the audit entry and triggers a refresh.
                    If .Retorno > 2 Then oErr.CR_Msg(.Retorno, 16, "Salva")
                    If .Retorno = 0 Then
                        oAudit.CR_Registra("PPP/CAT/Manutencão/Matr.: " & O_sppMatricula)
                        CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.TBB_Refresh)
                    End If
                End With
        End Select
TrataSaida:
        Me.MousePointer = 0
        Exit Sub
TrataErro:
        Call oErr.CR_ExibeErros(Err.Number, Err.Description, 160, "Operação", 0)
        Resume TrataSaida
    End Sub
	
    Private Sub Form_Load() Handles MyBase.Load
        setaHelpContextID(Me)
        ' Errors from here on are ignored and loading continues.
        On Error Resume Next

        CR_s76CenterForm(Me)

        Me.CRTBAR1.CR_SetBarra("12222")

        IdCAT = 0

        Me.oSauCat.BD = HSIS.BDConexao
        Me.oSauCat.TipoBanco = HSIS.BDClasse
        Me.oSauPPP.BD = HSIS.BDConexao
        Me.oSauPPP.TipoBanco = HSIS.BDClasse

        With Me.stBar
            .Panels(1).Text = O_sppMatricula
            .Panels(2).Text = O_sppNomeColaborador
        End With

        Call CR_s76CenterForm(Me)

        grPppCat.Cols = 2
        ' Fits the row count, header included, to the grid height, for example a height of 2300
        ' gives 10 rows.
        grPppCat.Rows = (grPppCat.Height / 230)
        grPppCat.FixedAlignment(0) = 4
        grPppCat.FixedAlignment(1) = 4
        grPppCat.ColWidth(GRIDCELL_DATAEMISSAO) = 1250
        grPppCat.ColWidth(GRIDCELL_NUMERO) = 1875

        Call sMontaCabec()
        ' Guards the initial fill so it does not count as a user edit.
        lfLoading = True
        Call sMostraGrid()
        lfLoading = False
    End Sub
	
	''''''
	Private Sub Form_Paint() Handles MyBase.Paint
		'----------------------------------------------------------------------
		Call CR_sOutline(grPppCat, Me)
	End Sub
	
    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        On Error Resume Next

        Me.MousePointer = 11

        Me.MousePointer = 0
    End Sub

	
	''''''''
	Private Sub grPppCat_Click() Handles grPppCat.Click
		'----------------------------------------------------------------------
		With grPppCat
			' An empty date cell resets the toolbar and leaves the text boxes untouched.
			.Col = GRIDCELL_DATAEMISSAO
			If Trim(.Text) = "" Then
				Call CRTBAR1.CR_SetBarra("12222")
				Exit Sub
			Else
				Call CRTBAR1.CR_SetBarra("21121")
				lfLoading = True
				txeData.Text = .Text
				.Col = GRIDCELL_NUMERO : txNroCAT.Text = .Text
				lfLoading = False
			End If
			
			'--- O click não produz o efeito esperado caso o ROw já esteja ---'
			'--- +selecionado! Para garantir que o click sempre produz o mesmo efeito ---'
			'--- que o dblClick, a coluna não fixa é inicializada com " " (brancos). ---'
			.Col = 0
			' Extends the selection across every column so the whole row shows as selected.
			.ColSel = .Cols - 1
		End With
	End Sub
	
	''''''''''
    Private Sub grPppCat_DblClick() Handles grPppCat.DblClick
        '----------------------------------------------------------------------
        On Error GoTo TrataErro
        ' Same steps as the EDITA toolbar path, reached by double-clicking a row.
        With grPppCat
            .Col = GRIDCELL_DATAEMISSAO
            If Trim(.Text) = "" Then Exit Sub 'Nada a alterar
            lfLoading = True
            iModoEdicao = 0
            frEdicao.Enabled = True
            frEdicao.Caption = "Edição"
            txeData.Enabled = False
            CRTBAR1.CR_SetBarra("22221")
            txeData.Text = .Text
            .Col = GRIDCELL_NUMERO : txNroCAT.Text = .Text
            '--- O click não produz o efeito esperado caso o ROw já esteja ---'
            '--- +selecionado! Para garantir que o click sempre produz o mesmo efeito ---'
            '--- que o dblClick, a coluna não fixa é inicializada com " " (brancos). ---'
            .ColSel = .Cols - 1
            lfLoading = False
        End With
TrataSaida:
        Me.MousePointer = 0
        Exit Sub
TrataErro:
        Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Atualização", 0)
        Resume TrataSaida
    End Sub
	
	''''''''''
	Private Sub sMostraGrid()
		'```````````````````````````````````````````````````````````````````
		Dim iContador As Short
		
        On Error GoTo TrataErro

        Me.MousePointer = 11

        ' The header is rewritten right after clearing so row 0 keeps its titles.
        grPppCat.Clear()

        Call sMontaCabec()

        ' Filters only by company and person, while Salva and Exclui also set branch and start
        ' date.
        Me.oSauCat.CodEmpresa = HSIS.CodEmpresa
        Me.oSauCat.CodPessoa = O_sppCodPessoa

        Me.oSauCat.TotalSet = True
        Me.oSauCat.MontaSet()
        ' A nonzero Retorno right after MontaSet means no records were found, so the grid stays
        ' empty and IdCAT is 0.
        If Me.oSauCat.Retorno <> 0 Then
            ' não há Cat emitida
            IdCAT = 0
            Me.MousePointer = 0
            Exit Sub
        Else
            ' há PPP emitido, não poderá emitir PPP
            IdCAT = 1
        End If

        iContador = 1

        ' Reads records until LeProximo sets a nonzero Retorno. When the next row index passes the
        ' last row, the grid grows by one. For example, with 10 rows, filling row 9 makes
        ' iContador 10, which is greater than 9, so Rows becomes 11.
        While Me.oSauCat.Retorno = 0
            grPppCat.Row = iContador

            grPppCat.Col = GRIDCELL_DATAEMISSAO
            grPppCat.CellAlignment = 5
            grPppCat.Text = VB6.VB6Methods.Format6(Me.oSauCat.EmissaoCAT, "dd/mm/yyyy", 0, 0)

            grPppCat.Col = GRIDCELL_NUMERO
            grPppCat.CellAlignment = 5
            grPppCat.Text = Me.oSauCat.NroCAT


            'Próximo'
            iContador = iContador + 1
            If iContador > (grPppCat.Rows - 1) Then grPppCat.Rows = iContador + 1
            Me.oSauCat.LeProximo()
            ' Lets the form repaint and handle input while long lists load.
            VB6.VB6Methods.DoEvents6()
        End While
TrataSaida:
		Me.MousePointer = 0
		Exit Sub
TrataErro: 
		Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Exibição da Tela", 0)
		Resume TrataSaida
	End Sub

	Private Sub txNroCAT_Change() Handles txNroCAT.Change
		' Only user typing changes the toolbar. Programmatic fills are skipped through lfLoading.
		If lfLoading = False Then
			Call CRTBAR1.CR_SetBarra("22211")
		End If
	End Sub
End Class
