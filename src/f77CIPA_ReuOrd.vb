' Maintains the ordinary meetings of the CIPA chosen in O_SAU. It lists them in a flex grid and
' edits one at a time through the toolbar. Form_Load sets up the status bar, the data object
' oCIPAReuOrd and the grid headers, then fills the grid with sCarregaGrid. Clicking a row copies
' its hidden planned-date key into lDataReuOrd, and sBuscaReuOrd loads that record into the
' fields. CRTBAR1_Clicado then includes, saves, deletes or cancels through the same data object,
' with lfModoEdicao telling Salva whether to insert or update.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Friend Class f77CIPA_ReuOrd
    Inherits VBLibrary.VB6Form

	Private lfCancela As Short 'flag de cancelamento...

	Private lfModoEdicao As Short '0-Alteracao   1-Inclusao

	''' <summary>
	''' Checked by the click and change handlers. sBuscaReuOrd and Form_Load set it True while they
	''' fill controls, so changes made by code don't mark the record as edited.
	''' </summary>
	Private lfLoading As Boolean 'Flag que mantem se o form está carregando...

    ''' <summary>
    ''' One instance, created in Form_Load and released in Form_Unload, serves listing, lookup, save
    ''' and delete. Its key properties stay set between calls.
    ''' </summary>
    Private oCIPAReuOrd As o77SauCipaReuniaoOrd 'Aponta para classe de dados da tabela de reunioes ordinarias

	''' <summary>
	''' Filled by grid_Click from the hidden column 4, which holds the planned meeting date, and
	''' used by sBuscaReuOrd as the lookup key.
	''' </summary>
	Private lDataReuOrd As Object 'stores the current selected row´s record key

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        MyBase.ObjectIsInitializing = True
        InitializeComponent()
        MyBase.ObjectIsInitializing = False
    End Sub

	''' <summary>
	''' Marks the record as changed by enabling Save and Cancel, unless the form is filling its own
	''' fields.
	''' </summary>
	Private Sub cboResponsavel_Click()

		If lfLoading = False Then

			CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.CR_TBAR_SALVA, CRToolBar80.crEnumTBBotaoStatus.CR_TBAPSTAT_HABILITADO)
			CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.CR_TBAR_CANCELA, CRToolBar80.crEnumTBBotaoStatus.CR_TBAPSTAT_HABILITADO)

		End If
		
	End Sub

	''' <summary>
	''' Opens a basic pick list of CIPA activities for the current company, showing code and name,
	''' ordered either by code or alphabetically.
	''' </summary>
	Private Sub cmdPlist_Click()

		Dim Ssql As String


		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

		PL1.DBClasse = CR77LibLogin.HSIS.BDClasse
		PL1.DBConexao = CR77LibLogin.HSIS.BDConexao
		PL1.Tipo = CRPLst80.crEnumTipoPickList.Basica
		PL1.Titulo = "Atividades da CIPA"
		PL1.Campo1 = "sccCodATIVIDADE" 'Codigo da Atividade da CIPA (Chave)
		PL1.Campo2 = "sccNOMEATIVIDADE" 'Nome da Atividade da CIPA

		' Single quotes in the company code are doubled so they stay inside the SQL literal. Only
		' rows with scchabilitado null or 0 are offered.
		Ssql = "SAU_CAD_ATIV_CIPA WHERE sccCodEmpresa='" & Replace(CStr(CR77Lib.P_EmpExMed), "'", "''") & "' and (scchabilitado IS NULL OR scchabilitado = 0)"

		PL1.Sql = Ssql
		PL1.SqlOrdAlfa = "ORDER BY sccNOMEATIVIDADE ASC"
		PL1.SqlOrdCod = "ORDER BY sccCodATIVIDADE ASC"

		PL1.Ativa()

	End Sub

    ''' <summary>
    ''' Lists the meetings of the current company and CIPA, one grid row per record. It reads with
    ''' TotalSet True and advances with LeProximo until Retorno turns nonzero.
    ''' </summary>
    Private Sub sCarregaGrid()

        On Error GoTo Erro_LeGrid

        With oCIPAReuOrd

            .CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
            .CodCIPA = O_SAU.P_cipCodCIPA
            .TotalSet = True
            .MontaSet(False)

            Dim lnLin As Short

            ' Dropping to 1 row clears all data rows but keeps the header. Going back to 14 gives
            ' 13 blank rows, so the grid keeps its size when there are few meetings.
            grid.Rows = 1
            grid.Rows = 14

            lnLin = 1
            Do While .Retorno = 0
                grid.Row = lnLin

                grid.Col = 0
                grid.Text = CStr(.NroReuniao)

                grid.Col = 1
                ' The Data column shows the effective date when one was saved, otherwise the
                ' planned date.
                If .DataReuniaoEfetiva.ToString = "" Then
                    grid.Text = .DataReuniao
                Else
                    grid.Text = .DataReuniaoEfetiva
                End If
                grid.ColAlignment(1) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterTop

                grid.Col = 2
                grid.Text = .Descricao

                grid.Col = 3
                ' Any value other than 1 shows as "Não" in red bold, so meetings not yet held
                ' stand out.
                If .ReuniaoRealizada = 1 Then
                    grid.Text = "Sim"
                Else
                    grid.Text = "Não"
                    grid.CellForeColor = System.Drawing.Color.Red
                    grid.CellFontBold = True
                End If
                grid.ColAlignment(3) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterTop

                grid.Col = 4
                ' Hidden column (width 0 in Form_Load) holding the planned date, which grid_Click
                ' uses as the record key.
                grid.Text = .DataReuniao

                lnLin = lnLin + 1
                ' Grows by one row only once the fixed rows run out. For example, with 14 rows the
                ' 13th record leaves lnLin at 14, above the last index 13, so Rows becomes 15.
                If lnLin > grid.Rows - 1 Then 'Aumenta a grid, se necessario
                    grid.Rows = lnLin + 1
                End If
                .LeProximo()

            Loop

        End With

' Both the normal exit and the error path pass here, so the hourglass is reset either way.
Sai_LeGrid:

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub

        'TRATAMENTO DE ERROS --------------------------------------------------------------------------------------
Erro_LeGrid:

        CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString, 0, "Montagem da Grade")
        Resume Sai_LeGrid

    End Sub
	
	
	''' <summary>
	''' Loads one meeting into the edit fields and puts the form in edit mode (lfModoEdicao 0). The
	''' meeting is keyed by company, CIPA and the planned date in lDataReuOrd.
	''' </summary>
	Private Sub sBuscaReuOrd()
		
		On Error GoTo Erro_BuscaReuOrd
		
		
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
		
		' Keeps the Change and Click handlers from enabling Save and Cancel while fields are
		' filled. It also keeps optRealizadaNao_Click from wiping the effective date, since the
		' option is set before that date is written.
		lfLoading = True
		
		frmReuOrd.Enabled = True
		frmAssuntos.Enabled = True
		
        With oCIPAReuOrd

            .CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
            .CodCIPA = O_SAU.P_cipCodCIPA
            .DataReuniao = lDataReuOrd

            .TotalSet = False
            .MontaSet(False)

            If .Retorno = 0 Then

                txtDescricao.Text = .Descricao
                txtNro.Text = CStr(.NroReuniao)


                If .ReuniaoRealizada = 1 Then
                    optRealizadaSim.Value = True
                Else
                    optRealizadaNao.Value = True
                End If
                txtDtPrevReu.Text = .DataReuniao
                txtHrPrevReu.Text = .HoraReuniao

                txtDtReuRealizada.Text = .DataReuniaoEfetiva
                txtLocal.Text = .Local2
                ' The observations are stored in eight parts. Joining them in order rebuilds the
                ' text that SALVA split into 250-character pieces.
                txtObserv.Text = .Assunto1 & .Assunto2 & .Assunto3 & .Assunto4 & .Assunto5 & .Assunto6 & .Assunto7 & .Assunto8
                lfModoEdicao = 0

            End If

        End With

' Reached on success and after errors, so lfLoading is cleared either way.
Sai_BuscaReuOrd:

        lfLoading = False

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

        Exit Sub

        'TRATAMENTO DE ERROS --------------------------------------------------------------------------------------
Erro_BuscaReuOrd:

        CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString, 0, "Busca Dados")
        Resume Sai_BuscaReuOrd

    End Sub
	
	''' <summary>
	''' Passes errors raised by CRMATR1 to the shared error display with style 16 and this caption.
	''' The returned value is not used.
	''' </summary>
	Private Sub CRMATR1_Erro(ByVal CodErro As Integer, ByVal Descricao As String, ByVal Onde As String, ByVal Tipo As Short)
		
		Dim lnRetorno As Short
		
		lnRetorno = CR77Lib.oErr.CR_ExibeErros(CodErro, Descricao, 16, "Seleção de Matrícula", Tipo)
		
	End Sub
	
	''' <summary>
	''' Dispatches toolbar buttons by key. Branches that leave through the bottom reset the mouse
	''' pointer at Sai_CRTBAR1_Clicado, and runtime errors are shown and then routed there.
	''' </summary>
	Private Sub CRTBAR1_Clicado(ByVal Button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado

        On Error GoTo Erro_CRTBAR1_Clicado
		
		Select Case Button.Key
			
			Case "SAI"
				VBLibrary.VB6Methods.Unload6(Me)
				Exit Sub

			Case "INCLUI"
				
				' Privilege level 2 on the CIPA register is needed to include; without it nothing
				' changes.
				If CR77Lib.CR_f76ChecaUsrPriv((O_SAU.O_Priv.CadCIPAS), 2, 0) = False Then Exit Sub
				
				' Clears and resets the screen first, before the mode is set to 1 below, because
				' the CANCELA branch sets lfModoEdicao back to 0.
				CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.CR_TBAR_CANCELA)
				
				'Altera estado da barra
				lfModoEdicao = 1
				
				CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.CR_TBAR_INCLUI, CRToolBar80.crEnumTBBotaoStatus.CR_TBAPSTAT_DESABILITADO)
				
				'Habilita o Form
				frmReuOrd.Enabled = True
				frmAssuntos.Enabled = True
				
				'Inclusao de novo registro
				txtNro.Text = CStr(CR77Lib.oModObj.f77SequenciaGenerica("SAU_CIPA_REUNIAO_ORD", "croNroReuniao"))
				txtDescricao.SetFocus()
                '--------------------------------------------------------------------------------------

                txtDtPrevReu.Enabled = True


            Case "SALVA"

                If CR77Lib.CR_f76ChecaUsrPriv(O_SAU.O_Priv.CadCipas, 2, 0) = False Then Exit Sub


                ' Location is required, and a meeting marked as held must carry its effective
                ' date. Each failed check focuses the field and saves nothing.
                If txtLocal.Text = "" Then
                    VBLibrary.VB6Methods.MsgBox6("Informe o Local onde será realizada a Reunião!", MsgBoxStyle.Information, Nothing)
                    txtLocal.SetFocus()
                    Exit Sub

                End If

                If (optRealizadaSim.Value = True) And (txtDtReuRealizada.Text = "") Then

                    VBLibrary.VB6Methods.MsgBox6("Informe a Data de Realização da Reunião!", MsgBoxStyle.Information, Nothing)
                    txtDtReuRealizada.SetFocus()
                    Exit Sub

                End If

                Dim lRet As Short

                Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

                With oCIPAReuOrd

                    .CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
                    .CodCIPA = O_SAU.P_cipCodCIPA

                    ' An empty number becomes 0; otherwise the text is converted, so "12" gives
                    ' 12.
                    .NroReuniao = CShort(If(txtNro.Text = "", "0", CInt(txtNro.Text)))
                    .Descricao = txtDescricao.Text
                    .Local2 = txtLocal.Text

                    ' Text that is not a valid date is stored as an empty string, so a partly
                    ' typed date is saved blank.
                    If Not VBLibrary.VB6Methods.IsDate6(txtDtPrevReu.FormattedText) Then
                        .DataReuniao = ""
                    Else
                        .DataReuniao = txtDtPrevReu.FormattedText
                    End If

                    If Not VBLibrary.VB6Methods.IsDate6(txtDtReuRealizada.FormattedText) Then
                        .DataReuniaoEfetiva = ""
                    Else
                        .DataReuniaoEfetiva = txtDtReuRealizada.FormattedText
                    End If
                    .HoraReuniao = txtHrPrevReu.Text

                    If optRealizadaSim.Value = True Then
                        .ReuniaoRealizada = 1
                    Else
                        .ReuniaoRealizada = 0
                    End If

                    ' Splits the observations into eight 250-character pieces. For example, 600
                    ' characters give Assunto1 with chars 1-250, Assunto2 with 251-500, Assunto3
                    ' with 501-600, and empty Assunto4-8. Anything past 2000 characters is not
                    ' stored.
                    .Assunto1 = VB.Left(txtObserv.Text, 250)
                    .Assunto2 = Mid(txtObserv.Text, 251, 250)
                    .Assunto3 = Mid(txtObserv.Text, 501, 250)
                    .Assunto4 = Mid(txtObserv.Text, 751, 250)
                    .Assunto5 = Mid(txtObserv.Text, 1001, 250)
                    .Assunto6 = Mid(txtObserv.Text, 1251, 250)
                    .Assunto7 = Mid(txtObserv.Text, 1501, 250)
                    .Assunto8 = Mid(txtObserv.Text, 1751, 250)
                    lRet = .BuscaChave()

                    'salva lote
                    .Salva(CShort(lfModoEdicao))

                    ' Salva receives lfModoEdicao (1 insert, 0 update). Retorno 0 means success:
                    ' the change is audited, the grid reloaded, the screen reset and the mode
                    ' returned to 0. Values above 2 are reported, while 1 and 2 produce no
                    ' message.
                    If .Retorno = 0 Then

                        CR77Lib.oAudit.CR_Registra("Membros da CIPA/" & If(lfModoEdicao = 1, "Inclui", "Edita") & "/Matr.: ")

                        sCarregaGrid()
                        CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.CR_TBAR_CANCELA)
                        lfModoEdicao = 0

                    ElseIf .Retorno > 2 Then

                        CR77Lib.oErr.CR_Msg(.Retorno, 16, "Salva")

                    End If

                End With

            ' Deleting needs privilege level 3 and a Yes to the confirmation; any other answer
            ' leaves the record untouched.
            Case "EXCLUI"

                If CR77Lib.CR_f76ChecaUsrPriv(O_SAU.O_Priv.CadCipas, 3, 0) = False Then Exit Sub

                Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

                Select Case CR77Lib.oErr.CR_Msg(12, 292, "Exclusão")

                    Case MsgBoxResult.Yes

                        With oCIPAReuOrd

                            .CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
                            .CodCIPA = O_SAU.P_cipCodCIPA

                            ' Only company and CIPA are set here. The meeting date used is the one
                            ' sBuscaReuOrd left on the object when the row was clicked.
                            .Exclui()

                            If .Retorno = 0 Then
                                'altera barra se tiver retornado dados

                                CR77Lib.oAudit.CR_Registra("Reuniões Ordinárias da CIPA/Exclui/Matr.: " & .DataReuniao)

                                sCarregaGrid()
                                CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.CR_TBAR_CANCELA)

                                lfModoEdicao = 0


                            End If
                        End With

                End Select
			
			' Returns the form to its idle state: fields cleared, frames and planned date
			' disabled, and only ALTERA_REGISTRO left enabled on the toolbar.
			Case "CANCELA"

				sLimpaTela()
				
				'Desabilita o Form
				frmReuOrd.Enabled = False
				frmAssuntos.Enabled = False
				
				txtDtPrevReu.Enabled = False
				
				
				'Altera estado da barra
				CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.CR_TBAR_INCLUI, CRToolBar80.crEnumTBBotaoStatus.CR_TBAPSTAT_DESABILITADO)
				CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.CR_TBAR_SALVA, CRToolBar80.crEnumTBBotaoStatus.CR_TBAPSTAT_DESABILITADO)
				CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.CR_TBAR_CANCELA, CRToolBar80.crEnumTBBotaoStatus.CR_TBAPSTAT_DESABILITADO)
				CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.CR_TBAR_EXCLUI, CRToolBar80.crEnumTBBotaoStatus.CR_TBAPSTAT_DESABILITADO)
				CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.CR_TBAR_ALTERA_REGISTRO, CRToolBar80.crEnumTBBotaoStatus.CR_TBAPSTAT_HABILITADO)
				
				lfModoEdicao = 0
				
		End Select
		
Sai_CRTBAR1_Clicado: 
		
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
		Exit Sub
		
Erro_CRTBAR1_Clicado: 
		Dim lnRetorno As Short
		
		lnRetorno = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
		
		Resume Sai_CRTBAR1_Clicado
		
	End Sub
	
	''' <summary>
	''' The data object must exist with its connection before sCarregaGrid runs, and lfLoading stays
	''' True until the grid is filled.
	''' </summary>
	Private Sub Form_Load() Handles MyBase.Load
		
        CR77Lib.setaHelpContextID(Me)
        CR77LibView.CR_s76CenterForm(Me)
        CRTBAR1.CR_MostraTitulo(CR77LibLogin.HSIS.MostraTituloTBar)
		
		CRTBAR1.CR_SetBarra("1222200")

        With stBar

            .Panels.Item(1).Text = O_SAU.P_cipCodCIPA 'classe da CIPA
            .Panels.Item(2).Text = O_SAU.P_cipDenominacao 'denominacao da CIPA
            .Panels.Item(3).Text = O_SAU.P_cipDataInicio 'Data de inicio do mandato da cipa
            .Panels.Item(4).Text = O_SAU.P_cipDataFim 'Data de término do mandato da cipa

        End With

        oCIPAReuOrd = New o77SauCipaReuniaoOrd

        With oCIPAReuOrd
            .BDConexao = CR77LibLogin.HSIS.BDConexao
            .BDClasse = CR77LibLogin.HSIS.BDClasse
        End With

        lfModoEdicao = 0
        lfLoading = True
        lfCancela = 0

        ' Builds the five-column header. Column 4 gets width 0, so the key it holds is stored but
        ' not shown.
        With grid

            .Rows = 1
            .Rows = 14

            .Cols = 5
            .Row = 0
            .Col = 0
            .ColWidth(0) = 780
            .CellAlignment = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterTop
            .Text = "Número"

            .Col = 1
            .ColWidth(1) = 1100
            .CellAlignment = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterTop
            .Text = "Data"

            .Col = 2
            .ColWidth(2) = 2800
            .Text = "Descrição"

            .Col = 3
            .ColWidth(3) = 880
            .CellAlignment = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterTop
            .Text = "Realizada"

            .Col = 4
            .ColWidth(4) = 0
            .Text = "DataOriginal"

        End With

        sCarregaGrid()

        lfLoading = False

    End Sub
	
	Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        ' Errors are ignored so that closing the form cannot be stopped while releasing the data
        ' object.
        On Error Resume Next

        oCIPAReuOrd = Nothing

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

    End Sub

    Private Sub sLimpaTela()

        txtDescricao.Text = ""
        txtNro.Text = ""
        optRealizadaNao.Value = True
        txtDtPrevReu.Text = ""
        txtHrPrevReu.Text = ""
        txtDtReuRealizada.Text = ""
        txtLocal.Text = ""
        txtObserv.Text = ""

    End Sub


	''' <summary>
	''' A click on an empty row (no number in column 0) just cancels. Otherwise the row's column 4
	''' key loads that meeting, and the toolbar switches to include, cancel and delete.
	''' </summary>
	Private Sub grid_Click() Handles grid.Click
		
		With grid
			
			.Col = 0
			
			If .Text = "" Then
				
				CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.CR_TBAR_CANCELA)
				Exit Sub
				
			End If
			
			.Col = 4 'pega a chave do registro clicado disponivel na coluna 4 da grid
			lDataReuOrd = .Text
			
			sBuscaReuOrd()
			
			'Altera botoes da barra
			CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.CR_TBAR_INCLUI, CRToolBar80.crEnumTBBotaoStatus.CR_TBAPSTAT_HABILITADO)
			CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.CR_TBAR_CANCELA, CRToolBar80.crEnumTBBotaoStatus.CR_TBAPSTAT_HABILITADO)
			CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.CR_TBAR_EXCLUI, CRToolBar80.crEnumTBBotaoStatus.CR_TBAPSTAT_HABILITADO)
			CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.CR_TBAR_ALTERA_REGISTRO, CRToolBar80.crEnumTBBotaoStatus.CR_TBAPSTAT_DESABILITADO)
			
		End With
		
	End Sub

	''' <summary>
	''' When the user marks the meeting as not held, the effective date is cleared and Save and
	''' Cancel are enabled; while loading, nothing happens.
	''' </summary>
	Private Sub optRealizadaNao_Click() Handles optRealizadaNao.Click

        'qdo nao, limpa campo de data da realização

        If lfLoading = False Then

			CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.CR_TBAR_SALVA, CRToolBar80.crEnumTBBotaoStatus.CR_TBAPSTAT_HABILITADO)
			CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.CR_TBAR_CANCELA, CRToolBar80.crEnumTBBotaoStatus.CR_TBAPSTAT_HABILITADO)

			txtDtReuRealizada.Text = ""

		End If
		
	End Sub

	Private Sub optRealizadaSim_Click() Handles optRealizadaSim.Click

        If lfLoading = False Then

			CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.CR_TBAR_SALVA, CRToolBar80.crEnumTBBotaoStatus.CR_TBAPSTAT_HABILITADO)
			CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.CR_TBAR_CANCELA, CRToolBar80.crEnumTBBotaoStatus.CR_TBAPSTAT_HABILITADO)

		End If
		
	End Sub

	''' <summary>
	''' Each text field below follows the same pattern: a user edit enables Save and Cancel, and
	''' edits made while lfLoading is True are ignored.
	''' </summary>
	Private Sub txtDescricao_Change() Handles txtDescricao.Change

        If lfLoading = False Then

			CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.CR_TBAR_SALVA, CRToolBar80.crEnumTBBotaoStatus.CR_TBAPSTAT_HABILITADO)
			CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.CR_TBAR_CANCELA, CRToolBar80.crEnumTBBotaoStatus.CR_TBAPSTAT_HABILITADO)

		End If
		
	End Sub

	Private Sub txtDtPrevReu_Change() Handles txtDtPrevReu.Change

        If lfLoading = False Then

			CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.CR_TBAR_SALVA, CRToolBar80.crEnumTBBotaoStatus.CR_TBAPSTAT_HABILITADO)
			CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.CR_TBAR_CANCELA, CRToolBar80.crEnumTBBotaoStatus.CR_TBAPSTAT_HABILITADO)

		End If
		
	End Sub

	Private Sub txtDtReuRealizada_Change() Handles txtDtReuRealizada.Change

        If lfLoading = False Then

			CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.CR_TBAR_SALVA, CRToolBar80.crEnumTBBotaoStatus.CR_TBAPSTAT_HABILITADO)
			CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.CR_TBAR_CANCELA, CRToolBar80.crEnumTBBotaoStatus.CR_TBAPSTAT_HABILITADO)

		End If
		
	End Sub

	Private Sub txtHrPrevReu_Change() Handles txtHrPrevReu.Change

        If lfLoading = False Then

			CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.CR_TBAR_SALVA, CRToolBar80.crEnumTBBotaoStatus.CR_TBAPSTAT_HABILITADO)
			CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.CR_TBAR_CANCELA, CRToolBar80.crEnumTBBotaoStatus.CR_TBAPSTAT_HABILITADO)

		End If
		
	End Sub

	Private Sub txtLocal_Change() Handles txtLocal.Change

        If lfLoading = False Then

			CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.CR_TBAR_SALVA, CRToolBar80.crEnumTBBotaoStatus.CR_TBAPSTAT_HABILITADO)
			CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.CR_TBAR_CANCELA, CRToolBar80.crEnumTBBotaoStatus.CR_TBAPSTAT_HABILITADO)

		End If
		
	End Sub

	''' <summary>
	''' Observations typed here are split into eight 250-character parts on save, so text past 2000
	''' characters is dropped.
	''' </summary>
	Private Sub txtObserv_Change() Handles txtObserv.Change

        If lfLoading = False Then

			CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.CR_TBAR_SALVA, CRToolBar80.crEnumTBBotaoStatus.CR_TBAPSTAT_HABILITADO)
			CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.CR_TBAR_CANCELA, CRToolBar80.crEnumTBBotaoStatus.CR_TBAPSTAT_HABILITADO)

		End If

    End Sub
End Class
