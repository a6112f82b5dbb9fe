' Maintains the SAU_CIPA_DIMEN rows of a CIPA group through a grid, a group combo, numeric text
' boxes and a toolbar. Form_Load connects an o77SauCipaDimen object to the shared connection and
' fills the combo and grid. Only after that does it clear lfLoading, the flag that keeps the
' change and combo handlers quiet while code fills fields. Clicking a grid row stores that row's
' group and range number in lCodGrupo and lNroFaixa, and sBuscaAtividade then loads that record
' into the fields in edit mode. Toolbar clicks include, save, delete or cancel through the same
' object. A successful save or delete reloads the whole grid and asks the toolbar to click Cancel.
Option Strict Off
Option Explicit On

Imports VBLibrary
Friend Class f77CIPA_Dimen
	Inherits VB6Form
	
	Dim lfCancela As Short
	''' <summary>
	''' Only 0 (after load, lookup, save, delete or cancel) and 1 (after Incluir) are assigned here.
	''' The value picks the cboGrupo_Click branch, is passed to Salva and chooses the audit label.
	''' </summary>
	Dim lfModoEdicao As Short 'Modo de Cadastramento (1)-Incluir (2)-Editar
	''' <summary>
	''' True while code fills controls, so the Change and Click handlers skip their toolbar and
	''' field resets. Form_Load and sBuscaAtividade set it and clear it when they finish.
	''' </summary>
	Dim lfLoading As Boolean 
	''' <summary>
	''' Data object for the table. It is created in Form_Load, which must run before any grid load,
	''' lookup, save or delete.
	''' </summary>
	Dim oCIPADimen As o77SauCipaDimen
	
	''' <summary>
	''' Key of the last clicked grid row: the group code from column 0 and the range number text
	''' from column 1. sBuscaAtividade and the delete audit read it.
	''' </summary>
	Dim lCodGrupo As String = ""
	Dim lNroFaixa As String = ""
	
	<System.Diagnostics.DebuggerNonUserCode()> _
	Public Sub New()
		MyBase.New()
		InitializeComponents()
	End Sub

	<System.Diagnostics.DebuggerNonUserCode()> _
	Protected Overrides Sub InitializeComponents()
		MyBase.ObjectIsInitializing = True
		InitializeComponent()
		MyBase.ObjectIsInitializing = False
	End Sub
	
	''' <summary>
	''' Picking a group while not loading resets the end, effective and substitute counts to 0. In
	''' include mode the range number and start are typed by hand. Otherwise they are locked and
	''' filled from SequenciaNrFaixa: for example, a highest range number of 3 and a highest end of
	''' 500 give 4 and 501.
	''' </summary>
	Private Sub cboGrupo_Click() Handles cboGrupo.Click
		If lfLoading = False Then
			Call CRTBAR1.CR_SetBarra("2021100")
			txtFaixaFim.Text = CStr(0)
			txtNroEfetivos.Text = CStr(0)
			txtNroSuplentes.Text = CStr(0)
			
			If lfModoEdicao = 1 Then
				txtNroFaixa.Enabled = True
				txtFaixaIni.Enabled = True
			Else
				txtNroFaixa.Enabled = False
				txtFaixaIni.Enabled = False
				txtNroFaixa.Text = CStr(SequenciaNrFaixa(VB6SpecialMethods.ByVal6(cboGrupo.Text), "dimNroFaixa"))
				txtFaixaIni.Text = CStr(SequenciaNrFaixa(VB6SpecialMethods.ByVal6(cboGrupo.Text), "dimFaixaFim"))
			End If
		End If
	End Sub
	
	''' <summary>
	''' Returns the largest value of column vNomeCampo among the rows of group vCodGrupo, plus one.
	''' The column name is joined into the SQL text while the group travels as a parameter, so
	''' callers must pass a real column name. On an error the message is shown and the result is
	''' whatever was set before the failure, normally 0.
	''' </summary>
	Private Function SequenciaNrFaixa(ByRef vCodGrupo As String, ByRef vNomeCampo As String) As Integer
		Dim rs As ADODB.Recordset
		Dim lSQL As String
		Dim I As Short
		Dim lCmd As ADODB.Command
		
		On Error GoTo L1
		
		SequenciaNrFaixa = 0
		
		lSQL = ""
		lSQL = lSQL & " SELECT MAX(" & vNomeCampo & ") as MaxCod "
		lSQL = lSQL & " FROM SAU_CIPA_DIMEN "
		lSQL = lSQL & " WHERE dimCodGrupo = ? "
		
		lCmd = New ADODB.Command
		lCmd.ActiveConnection = HSIS.BDConexao
		lCmd.CommandText = lSQL
		lCmd.Parameters.Append(lCmd.CreateParameter("dimCodGrupo", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 255, vCodGrupo))
		rs = lCmd.Execute()
		
		' A group with no rows makes MAX return NULL, which gives 0, so a group's first range
		' starts at 0. Otherwise a MaxCod of 7 gives 8.
		If IsDBNull(rs.Fields("MaxCod").Value) Then
			SequenciaNrFaixa = 0
		Else
			SequenciaNrFaixa = If(Not IsDBNull(rs.Fields("MaxCod").Value), rs.Fields("MaxCod").Value + 1, 1)
		End If
		
L0: 
		' Runs on both the normal and the error path. rs may still be Nothing if the command
		' failed before executing.
		If Not rs Is Nothing AndAlso rs.State <> ADODB.ObjectStateEnum.adStateClosed Then rs.Close()
		rs = Nothing
		Exit Function
		
L1: 
		I = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Carga das Empresas", False)
		
		Resume L0
	End Function

	''' <summary>
	''' Lists every record in the grid. TotalSet is set to True before MontaSet, and rows are read
	''' with LeProximo until Retorno becomes non-zero. Errors are reported and the mouse pointer is
	''' reset at L0.
	''' </summary>
	Private Sub sCarregaAtividades()

        On Error GoTo L1

        ' Shrinking to the header row first drops every row of an earlier list before sizing to
        ' the grid height.
        Me.grid.Rows = 1
        Me.grid.Rows = Me.grid.Height / 230

        With oCIPADimen
            .TotalSet = True
            .MontaSet()

            Dim iLinha As Short

            iLinha = 1

            ' Retorno 0 means a current row is available. If MontaSet already leaves it non-zero,
            ' no row is written.
            Do Until (.Retorno <> 0)

                Me.grid.Row = iLinha

                Me.grid.Col = 0
                Me.grid.CellAlignment = 7
                Me.grid.Text = .CodGrupo

                Me.grid.Col = 1
                Me.grid.Text = .NroFaixa

                Me.grid.Col = 2
                Me.grid.CellAlignment = 3
                Me.grid.Text = .FaixaIni

                Me.grid.Col = 3
                Me.grid.CellAlignment = 3
                Me.grid.Text = .FaixaFim

                Me.grid.Col = 4
                Me.grid.CellAlignment = 3
                Me.grid.Text = .NroEfetivo

                Me.grid.Col = 5
                Me.grid.CellAlignment = 3
                Me.grid.Text = .NroSuplente

                Me.grid.Col = 6
                Me.grid.CellAlignment = 3
                Me.grid.Text = .NroGrupoFaixa

                iLinha = iLinha + 1

                ' Grows the grid one row at a time so that row iLinha always exists. For example,
                ' with 10 rows, after filling row 9 iLinha is 10 and Rows becomes 11. Rows left
                ' without data keep an empty column 0, which grid_Click treats as no selection.
                If iLinha > Me.grid.Rows - 1 Then Me.grid.Rows = iLinha + 1

                .LeProximo()

            Loop

        End With

L0:
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault

        Exit Sub

L1:
        Call oErr.CR_TrataErros(Err.Number, ErrorToString, 0, "Montagem da Grade")

        Resume L0

    End Sub

    ''' <summary>
    ''' Loads the record keyed by lCodGrupo and lNroFaixa into the fields and switches to edit mode
    ''' (0) when it is found. If nothing matches, the fields and mode keep their values. lfLoading
    ''' is raised so the field writes skip the change handlers' resets. It is lowered at L0 on every
    ''' path, including when CInt fails on an empty or non-numeric range number.
    ''' </summary>
    Private Sub sBuscaAtividade()

        On Error GoTo L1

        Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass

        Me.lfLoading = True
        Me.frm1.Enabled = True

        With Me.oCIPADimen

            .CodGrupo = Me.lCodGrupo
            .NroFaixa = CInt(Me.lNroFaixa)

            .TotalSet = False
            .MontaSet()

            If .Retorno = 0 Then

                Me.cboGrupo.Text = .CodGrupo
                Me.txtNroFaixa.Text = CStr(.NroFaixa)
                Me.txtFaixaIni.Text = CStr(.FaixaIni)
                Me.txtFaixaFim.Text = CStr(.FaixaFim)
                Me.txtNroEfetivos.Text = CStr(.NroEfetivo)
                Me.txtNroSuplentes.Text = CStr(.NroSuplente)
                Me.txtGrupoFaixa.Text = CStr(.NroGrupoFaixa)

                Me.lfModoEdicao = 0

            End If
        End With

L0:
        Me.lfLoading = False
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault

        Exit Sub

L1:
        Call oErr.CR_TrataErros(Err.Number, ErrorToString, 0, "Busca Dados")
        Resume L0
    End Sub
	
	''' <summary>
	''' Dispatches toolbar buttons by key. Any runtime error jumps to L6, which shows it and resumes
	''' at L5 to restore the mouse pointer.
	''' </summary>
	Private Sub CRTBAR1_Clicado(ByVal Button As VB6Button) Handles CRTBAR1.Clicado
		Dim lResp As Short
		
		On Error GoTo L6
		
		Select Case Button.Key
			Case "SAI"
				VB6Methods.Unload6(Me)

			Case "INCLUI"

				'-> Verifica se o usuario tem Privilegios para Inclusao
                If CR_f76ChecaUsrPriv(O_SAU.O_Priv.CadCipas, CRSegMgr80.crEnumPrivilegios.ePrivInclui, 0) = False Then Exit Sub

                ' Runs the Cancel path before switching to include mode, so any reset it causes
                ' happens before mode 1 is set.
                Call CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.bCancela)

                Me.lfModoEdicao = 1

                Call CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.bSaveRecord, CRToolBar80.crEnumTBBotaoStatus.eDisabled)

                Me.frm1.Enabled = True

			Case "SALVA"
				
				'-> Verifica se o usuario tem Privilegios para Inclusao
                If CR_f76ChecaUsrPriv(O_SAU.O_Priv.CadCipas, CRSegMgr80.crEnumPrivilegios.ePrivInclui, 0) = False Then Exit Sub

                ' Saving, whether include or edit, requires the include privilege. Validation then
                ' checks four things: a group must be chosen, the end must be numeric and
                ' non-zero, an end above 10000 also needs a non-zero Grupo/Faixa, and the end must
                ' exceed the start.
                If cboGrupo.ListIndex = -1 Or cboGrupo.Text = "" Then
                    lResp = oErr.CR_Msg(24, 16, "Crítica")
                    cboGrupo.SetFocus()
                    Exit Sub
                End If

                If Not (VB6Methods.IsNumeric6(txtFaixaFim.Text)) Or CDbl(txtFaixaFim.Text) = 0 Then
                    lResp = oErr.CR_Msg(24, 16, "Crítica")
                    txtFaixaFim.SetFocus()
                    Exit Sub
                ElseIf VB6Methods.IsNumeric6(txtFaixaFim.Text) And CDbl(txtFaixaFim.Text) > 10000 Then

                    If Not (VB6Methods.IsNumeric6(txtGrupoFaixa.Text)) Or CDbl(txtGrupoFaixa.Text) = 0 Then
                        lResp = VB6Methods.MsgBox6("O Nro Grupo/Faixa não pode ser igual a ZERO!", MsgBoxStyle.Information, Nothing)
                        txtGrupoFaixa.SetFocus()
                        Exit Sub
                    End If
                End If

                ' Val compares the numbers: a start of 100 with an end of 100 is rejected, while a
                ' start of 100 with an end of 150 passes.
                If Val(txtFaixaFim.Text) <= Val(txtFaixaIni.Text) Then
                    lResp = VB6Methods.MsgBox6("A faixa final não pode ser menor ou igual a faixa inicial!", MsgBoxStyle.Information, Nothing)
                    Exit Sub
                End If

                Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass

                With Me.oCIPADimen

                    .CodGrupo = Trim(Me.cboGrupo.Text)
                    ' CInt raises an error for empty text or values outside the Integer range, and
                    ' that error lands in L6.
                    .NroFaixa = CInt(Me.txtNroFaixa.Text)
                    .FaixaIni = CInt(Me.txtFaixaIni.Text)
                    .FaixaFim = CInt(Me.txtFaixaFim.Text)
                    .NroEfetivo = CInt(Me.txtNroEfetivos.Text)
                    .NroSuplente = CInt(Me.txtNroSuplentes.Text)
                    .NroGrupoFaixa = CInt(Me.txtGrupoFaixa.Text)

                    lResp = .BuscaChave()

                    ' Salva receives the mode: 1 for include and 0 otherwise.
                    Call .Salva(Me.lfModoEdicao)

                    ' Retorno 0 is success. Values above 2 are shown as message codes, while 1 and
                    ' 2 pass without a message.
                    If .Retorno = 0 Then

                        Call oAudit.CR_Registra("Atividades da CIPA/" & If(Me.lfModoEdicao = 1, "Inclui", "Edita"))

                        Call sCarregaAtividades()
                        Call CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.bCancela)

                        Me.lfModoEdicao = 0

                    ElseIf .Retorno > 2 Then
                        lResp = oErr.CR_Msg(.Retorno, 16, "Salva")
                    End If

                End With

            Case "EXCLUI"

                '-> Verifica se o usuario tem Privilegios para Exclusao
                If CR_f76ChecaUsrPriv(O_SAU.O_Priv.CadCipas, CRSegMgr80.crEnumPrivilegios.ePrivExclui, 0) = False Then Exit Sub

                Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass

                '-> Confirma a Exclusao do Registro
                lResp = oErr.CR_Msg(12, 292, "Exclusão")

                ' 6 is the standard Yes result of the confirmation; any other answer leaves the
                ' record untouched.
                If lResp = 6 Then

                    With Me.oCIPADimen

                        .CodGrupo = Trim(Me.cboGrupo.Text)
                        .NroFaixa = CInt(Me.txtNroFaixa.Text)

                        Call .Exclui()

                        If .Retorno = 0 Then

                            ' The audit text uses lCodGrupo from the last grid click, while the
                            ' delete key comes from the combo and the range box.
                            Call oAudit.CR_Registra("Atividades da CIPA/Exclui/Grupo: " & Me.lCodGrupo)

                            Call sCarregaAtividades()
                            Call CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.bCancela)

                            Me.lfModoEdicao = 0


                        End If

                    End With

                End If

            Case "CANCELA"

                ' Fields are cleared before the button states are set, so these states override
                ' any toolbar layout a change handler applies during clearing.
                Call sLimpaTela()

                Me.frm1.Enabled = False

                Call CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.bSaveRecord, CRToolBar80.crEnumTBBotaoStatus.eDisabled)
                Call CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.bdelrecord, CRToolBar80.crEnumTBBotaoStatus.eDisabled)
                Call CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.bCancela, CRToolBar80.crEnumTBBotaoStatus.eDisabled)
                Call CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.bFind, CRToolBar80.crEnumTBBotaoStatus.eDisabled)
                Call CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.bAddNewRecord, CRToolBar80.crEnumTBBotaoStatus.eEnabled)

                Me.lfModoEdicao = 0

        End Select

L5:
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault

        Exit Sub

L6:
        lResp = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", False)

        Resume L5

    End Sub

    ''' <summary>
    ''' Setup order matters. The object gets the shared connection before anything loads. lfLoading
    ''' stays True until the combo and grid are filled, so cboGrupo_Click and the change handlers do
    ''' nothing meanwhile.
    ''' </summary>
    Private Sub Form_Load() Handles MyBase.Load
        Call setaHelpContextID(Me)
        CR_s76CenterForm(Me)
        Call CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
        Call CRTBAR1.CR_SetBarra("1222200")

        oCIPADimen = New o77SauCipaDimen

        With oCIPADimen
            .BDConexao = HSIS.BDConexao
            .BDClasse = HSIS.BDClasse
        End With

        '-> inicializa as variaveis do form
        Me.lfModoEdicao = 0
        Me.lfLoading = True
        Me.lfCancela = 0

        '-> Formata As Grades
        With Me.grid
            ' Columns 0 to 6 hold group, range number, start, end, effective, substitute and
            ' Grupo/Faixa. This is the order sCarregaAtividades writes and grid_Click reads.
            .Rows = Me.grid.Height / 230
            .Cols = 7
            .Row = 0

            .Col = 0
            .CellAlignment = 3
            .ColWidth(0) = 1000
            .Text = "Grupo"

            .Col = 1
            .CellAlignment = 3
            .ColWidth(1) = 1000
            .Text = "Nro. Faixa"

            .Col = 2
            .CellAlignment = 3
            .ColWidth(2) = 1000
            .Text = "Faixa Ini"

            .Col = 3
            .ColWidth(3) = 1000
            .CellAlignment = 3
            .Text = "Faixa Fim"

            .Col = 4
            .ColWidth(4) = 1000
            .CellAlignment = 3
            .Text = "Efetivos"

            .Col = 5
            .ColWidth(5) = 1000
            .CellAlignment = 3
            .Text = "Suplentes"

            .Col = 6
            .ColWidth(6) = 1050
            .CellAlignment = 3
            .Text = "Grupo/Faixa"

        End With

        '-> Carrega o combo com os tipos de Dimen
        Call oModObj.CR_f77pCarregaCboGenerica("SAU_CIPA_GRUPO", "grpCodGrupo", _
                    "", "", "", True, "grpCodGrupo", cboGrupo, False)

        '-> Carrega a grade com as areas cadastradas
        Call sCarregaAtividades()

        lfLoading = False

    End Sub
	
	''' <summary>
	''' Clearing the default form instance lets the next reference create a fresh form with a new
	''' data object.
	''' </summary>
	Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
		On Error Resume Next
		
		'-> Trata do Destroy do Objeto Instaciado
		oCIPADimen = Nothing
		
        My.Forms.f77CIPA_Dimen = Nothing

        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault


    End Sub
	
	''' <summary>
	''' Resets the editable fields to no selected group and zeros. It does not touch lfLoading,
	''' lfModoEdicao or the toolbar.
	''' </summary>
	Private Sub sLimpaTela()
		
		cboGrupo.ListIndex = -1
		txtNroFaixa.Text = CStr(0)
		txtFaixaIni.Text = CStr(0)
		txtFaixaFim.Text = CStr(0)
		txtNroEfetivos.Text = CStr(0)
		txtNroSuplentes.Text = CStr(0)
        txtGrupoFaixa.Text = CStr(0)

    End Sub


    ''' <summary>
    ''' Reads the row the click moved to. An empty group cell means a blank row and is handled as
    ''' Cancel. Otherwise the row's key is stored, the record is loaded, and the toolbar is set for
    ''' editing with Add disabled.
    ''' </summary>
    Private Sub grid_Click() Handles grid.Click
        With Me.grid

            .Col = 0

            If .Text = "" Then
                Call CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.bCancela)
                Exit Sub
            End If

            .Col = 0
            lCodGrupo = Trim(.Text)

            .Col = 1
           
            ' Kept as text; sBuscaAtividade converts it with CInt.
            lNroFaixa = .Text

            Call sBuscaAtividade()

            Call CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.bSaveRecord, CRToolBar80.crEnumTBBotaoStatus.eEnabled)
            Call CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.bCancela, CRToolBar80.crEnumTBBotaoStatus.eEnabled)
            Call CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.bFind, CRToolBar80.crEnumTBBotaoStatus.eEnabled)
            Call CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.bAddNewRecord, CRToolBar80.crEnumTBBotaoStatus.eDisabled)

        End With

    End Sub
	
	''' <summary>
	''' Each Change handler applies the same toolbar layout as cboGrupo_Click, but only once loading
	''' is over.
	''' </summary>
	Private Sub txtFaixaFim_Change() Handles txtFaixaFim.Change
		If Me.lfLoading = False Then
			Call CRTBAR1.CR_SetBarra("2021100")
		End If
	End Sub

	''' <summary>
	''' Each GotFocus handler selects the whole text so that typing replaces it.
	''' </summary>
	Private Sub txtFaixaFim_GotFocus() Handles txtFaixaFim.GotFocus
		
		txtFaixaFim.SelStart = 0
		txtFaixaFim.SelLength = VB6Methods.Len6(txtFaixaFim.Text)
		
	End Sub
	
	''' <summary>
	''' Each LostFocus handler turns non-numeric or empty text into 0 and selects it, so the later
	''' CDbl and CInt conversions in the save path see a number.
	''' </summary>
	Private Sub txtFaixaFim_LostFocus() Handles txtFaixaFim.LostFocus
		
		If VB6Methods.IsNumeric6(txtFaixaFim.Text) = False Then
			txtFaixaFim.Text = CStr(0)
			txtFaixaFim.SelStart = 0
			txtFaixaFim.SelLength = VB6Methods.Len6(txtFaixaFim.Text)
		End If
	End Sub
	
	Private Sub txtFaixaIni_Change() Handles txtFaixaIni.Change
		If Me.lfLoading = False Then
			Call CRTBAR1.CR_SetBarra("2021100")
		End If
	End Sub

	Private Sub txtFaixaIni_GotFocus() Handles txtFaixaIni.GotFocus
		
		txtFaixaIni.SelStart = 0
		txtFaixaIni.SelLength = VB6Methods.Len6(txtFaixaIni.Text)
		
	End Sub
	
	Private Sub txtFaixaIni_LostFocus() Handles txtFaixaIni.LostFocus
		
		If VB6Methods.IsNumeric6(txtFaixaIni.Text) = False Then
			txtFaixaIni.Text = CStr(0)
			txtFaixaIni.SelStart = 0
			txtFaixaIni.SelLength = VB6Methods.Len6(txtFaixaIni.Text)
		End If
	End Sub


	Private Sub txtGrupoFaixa_Change() Handles txtGrupoFaixa.Change
		If Me.lfLoading = False Then
			Call CRTBAR1.CR_SetBarra("2021100")
		End If

	End Sub

	Private Sub txtGrupoFaixa_GotFocus() Handles txtGrupoFaixa.GotFocus

		txtGrupoFaixa.SelStart = 0
		txtGrupoFaixa.SelLength = VB6Methods.Len6(txtGrupoFaixa.Text)

	End Sub

	Private Sub txtGrupoFaixa_LostFocus() Handles txtGrupoFaixa.LostFocus

		If VB6Methods.IsNumeric6(txtGrupoFaixa.Text) = False Then
			txtGrupoFaixa.Text = CStr(0)
			txtGrupoFaixa.SelStart = 0
			txtGrupoFaixa.SelLength = VB6Methods.Len6(txtGrupoFaixa.Text)
		End If

	End Sub
	
	Private Sub txtNroEfetivos_Change() Handles txtNroEfetivos.Change
		If Me.lfLoading = False Then
			Call CRTBAR1.CR_SetBarra("2021100")
		End If

	End Sub

	Private Sub txtNroEfetivos_GotFocus() Handles txtNroEfetivos.GotFocus
		
		txtNroEfetivos.SelStart = 0
		txtNroEfetivos.SelLength = VB6Methods.Len6(txtNroEfetivos.Text)
		
	End Sub
	
	Private Sub txtNroEfetivos_LostFocus() Handles txtNroEfetivos.LostFocus
		
		If VB6Methods.IsNumeric6(txtNroEfetivos.Text) = False Then
			txtNroEfetivos.Text = CStr(0)
			txtNroEfetivos.SelStart = 0
			txtNroEfetivos.SelLength = VB6Methods.Len6(txtNroEfetivos.Text)
		End If
	End Sub


	Private Sub txtNroFaixa_Change() Handles txtNroFaixa.Change
		If Me.lfLoading = False Then
			Call CRTBAR1.CR_SetBarra("2021100")
		End If
	End Sub

	Private Sub txtNroFaixa_GotFocus() Handles txtNroFaixa.GotFocus
		
		txtNroFaixa.SelStart = 0
		txtNroFaixa.SelLength = VB6Methods.Len6(txtNroFaixa.Text)
		
	End Sub
	
	Private Sub txtNroFaixa_LostFocus() Handles txtNroFaixa.LostFocus
		
		If VB6Methods.IsNumeric6(txtNroFaixa.Text) = False Then
			txtNroFaixa.Text = CStr(0)
			txtNroFaixa.SelStart = 0
			txtNroFaixa.SelLength = VB6Methods.Len6(txtNroFaixa.Text)
		End If
		
	End Sub
	
	Private Sub txtNroSuplentes_Change() Handles txtNroSuplentes.Change
		If Me.lfLoading = False Then
			Call CRTBAR1.CR_SetBarra("2021100")
		End If
	End Sub

	Private Sub txtNroSuplentes_GotFocus() Handles txtNroSuplentes.GotFocus
		
		txtNroSuplentes.SelStart = 0
		txtNroSuplentes.SelLength = VB6Methods.Len6(txtNroSuplentes.Text)
		
	End Sub
	
	Private Sub txtNroSuplentes_LostFocus() Handles txtNroSuplentes.LostFocus
		
		If VB6Methods.IsNumeric6(txtNroSuplentes.Text) = False Then
			txtNroSuplentes.Text = CStr(0)
			txtNroSuplentes.SelStart = 0
			txtNroSuplentes.SelLength = VB6Methods.Len6(txtNroSuplentes.Text)
		End If
		
	End Sub
End Class
