' Maintains the activities of one CIPA, which is read from O_SAU, in a grid plus an edit panel,
' and saves or deletes them through an o77SauCipaAtividades object. Form_Load sets up that object,
' the grid and the combo of responsible members, then fills the grid. A grid click stores the
' record key (activity code and planned date) in lCodAtividade and lDataPrev, and sBuscaMembro
' loads that record into the controls. The toolbar handler validates the controls, copies them
' back into the object, and saves or deletes. The lfLoading flag stops change handlers from
' re-enabling toolbar buttons while the code itself fills controls.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports VBLibrary
Friend Class f77CIPA_Atividades
    Inherits VBLibrary.VB6Form

    ''' <summary>
    ''' Nonzero after INCLUI (value 1), meaning the next save is an insert. It is passed to Salva
    ''' and picks the audit verb.
    ''' </summary>
    Private lfCancela As Short
    Private lfModoEdicao As Short 'Inclusão / Edição
    ''' <summary>
    ''' True while controls are filled by code, so the Change and Click handlers skip their toolbar
    ''' updates.
    ''' </summary>
    Private lfLoading As Boolean
    Private oCIPAAtiv As o77SauCipaAtividades
	''' <summary>
	''' Together with lDataPrev, this is the key of the selected grid row. Both sBuscaMembro and the
	''' EXCLUI branch use it.
	''' </summary>
	Private lCodAtividade As Integer
	Private sNomePessoa As String = ""
	Private lDataPrev As Object
	
	Private Sub cboResponsavel_Click() Handles cboResponsavel.Click
        If Not lfLoading Then Me.CRTBAR1.CR_SetBotao((6), (1))
        If Not lfLoading Then Me.CRTBAR1.CR_SetBotao((7), (1))
    End Sub
	
	Private Sub cmdPlist_Click() Handles cmdPlist.Click
		
		Dim sFiltro As String = ""
		
		MousePointer = VBRUN.MousePointerConstants.vbHourglass
		
        PL1.DBClasse = CR77LibLogin.HSIS.BDClasse
        PL1.DBConexao = CR77LibLogin.HSIS.BDConexao
		PL1.Tipo = (0)
        PL1.Titulo = "Atividades da CIPA"
        PL1.Campo1 = "sccCodATIVIDADE"
		PL1.Campo2 = "sccNOMEATIVIDADE"

		' Single quotes in the company code are doubled so the value stays inside the SQL literal.
		' Only activities of the current company whose scchabilitado is NULL or 0 are offered.
		sFiltro = "SAU_CAD_ATIV_CIPA WHERE sccCodEmpresa='" & Replace(CStr(CR77Lib.P_EmpExMed), "'", "''") & "' and (scchabilitado IS NULL OR scchabilitado = 0)"
		
		PL1.Sql = sFiltro
		PL1.SqlOrdAlfa = "ORDER BY sccNOMEATIVIDADE ASC"
        PL1.SqlOrdCod = "ORDER BY sccCodATIVIDADE ASC"
		
        PL1.Ativa()
		
	End Sub

    ''' <summary>
    ''' Rebuilds the grid from every activity of the current company and CIPA. With TotalSet True,
    ''' MontaSet opens the full set and LeProximo advances it until Retorno is nonzero.
    ''' </summary>
    Private Sub sCarregaGrid()

        On Error GoTo L1
        ' Shrinking to the header row and back to 35 rows drops the old data rows before
        ' refilling.
        grid.Rows = 1
        grid.Rows = 35

        Dim iLinha As Short
        With oCIPAAtiv
            .CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
            .CodCIPA = O_SAU.P_cipCodCIPA
            .TotalSet = True
            .MontaSet()
            ' Row 0 holds the headers set in Form_Load, so data starts at row 1.
            iLinha = 1
            Do While .Retorno = 0
                grid.Row = iLinha
                grid.Col = 0
                grid.ColAlignment(0) = 3
                grid.Text = CStr(.CodAtividade)

                grid.Col = 1
                grid.Text = .NomeAtividade

                grid.Col = 2
                grid.Text = CStr(.DataRegistro)
                grid.ColAlignment(2) = 3

                grid.Col = 3
                grid.Text = CStr(.DataPrevisao)
                grid.ColAlignment(3) = 3

                grid.Col = 4
                If .AtividadeConcluida = 1 Then
                    grid.Text = "Sim"
                Else
                    grid.Text = "Não"
                    ' Only unfinished activities are painted red and bold.
                    grid.CellForeColor = System.Drawing.Color.Red
                    grid.CellFontBold = True
                End If
                grid.ColAlignment(4) = 3

                iLinha = iLinha + 1
                ' The grid grows one row at a time once the rows run out. For example, after the
                ' 34th record iLinha is 35, which exceeds Rows-1 (34), so Rows becomes 36.
                If iLinha > grid.Rows - 1 Then
                    grid.Rows = iLinha + 1
                End If

                .LeProximo()
            Loop

        End With

L0:
        MousePointer = VBRUN.MousePointerConstants.vbDefault

        Exit Sub
L1:
        CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Montagem da Grade")
        Resume L0

    End Sub

    ''' <summary>
    ''' Loads the single record keyed by company, CIPA, lCodAtividade and lDataPrev into the edit
    ''' panel. It leaves edit mode at 0, so a later save updates that record.
    ''' </summary>
    Private Sub sBuscaMembro()
        Dim iCab As Integer
        On Error GoTo L1
        MousePointer = VBRUN.MousePointerConstants.vbHourglass
        lfLoading = True

        frMembro.Enabled = True

        With oCIPAAtiv
            .CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
            .CodCIPA = O_SAU.P_cipCodCIPA
            .CodAtividade = lCodAtividade
            .DataPrevisao = lDataPrev
            ' False asks MontaSet for the one keyed record rather than the whole list that
            ' sCarregaGrid walks.
            .TotalSet = False
            .MontaSet()

            If .Retorno = 0 Then

                txtAtividade.Text = .NomeAtividade
                ' The activity code lives in the Tag; SALVA reads it back with CShort.
                txtAtividade.Tag = .CodAtividade

                If .EntraPauta = 1 Then
                    optPautaSim.Value = True
                Else
                    optPautaNao.Value = True
                End If

                If .AtividadeConcluida = 1 Then
                    optConcluidoSim.Value = True
                Else
                    optConcluidoNao.Value = True
                End If

                txtDtPrevIni.Text = CStr(.DataPrevisao)
                txtHrPrevIni.Text = .HoraPrevisao

                txtDtConc.Text = CStr(.DataRealizacao)
                txtHrConc.Text = .HoraRealizacao

                txtDtRegistro.Text = CStr(.DataRegistro)
                txtLocal.Text = .xLocal

                txtCusto.Text = VB6Methods.Format6(.CustoAtividade, "#,##0.00", 0, 0)

                ' Each combo entry holds the person code from character 100 onward. The entry
                ' whose trimmed code equals CodPessoa is selected. An entry without a numeric code
                ' there makes CDbl raise, which goes to L1.
                For iCab = 0 To cboResponsavel.ListCount - 1
                    If CDbl(Trim(Mid(cboResponsavel.List(CInt(iCab)), 100))) = .CodPessoa Then
                        cboResponsavel.ListIndex = iCab
                        ' Called while lfLoading is still True, so both toolbar updates inside it
                        ' are skipped.
                        cboResponsavel_Click()
                        Exit For
                    End If
                Next

                ' The four observation parts are joined back into one text; SALVA splits them
                ' again.
                txObserv.Text = .Obs1 & .Obs2 & .Obs3 & .Obs4

                lfModoEdicao = 0
            End If
        End With

L0:
        lfLoading = False
        MousePointer = VBRUN.MousePointerConstants.vbDefault

        Exit Sub
L1:
        CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Busca Dados")
        Resume L0
    End Sub

	Private Sub CRMATR1_Erro(ByVal CodErro As Integer, ByVal Descricao As String, ByVal Onde As String, ByVal Tipo As Short)
        Dim iRet As Short
		iRet = CR77Lib.oErr.CR_ExibeErros(CodErro, Descricao, 16, "Seleção de Matrícula", Tipo)
	End Sub
	
	Private Sub CRTBAR1_Clicado(ByVal Button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
		On Error GoTo L6
		
		Dim Act As Short
		
		Select Case Button.Key
			
			Case "SAI" 
				VB6Methods.Unload6(Me)
				Exit Sub
			
			Case "INCLUI"
				' Inserting and saving need privilege level 2 on CadCipas, while EXCLUI asks for
				' level 3.
				If Not CR77Lib.CR_f76ChecaUsrPriv(O_SAU.O_Priv.CadCipas, 2, 0) Then Exit Sub
                CRTBAR1.CR_ClicaBotao(7)

                lfModoEdicao = 1
                CRTBAR1.CR_SetBotao(5, 2)
                frMembro.Enabled = True

			Case "SALVA"
				If Not CR77Lib.CR_f76ChecaUsrPriv(O_SAU.O_Priv.CadCipas, 2, 0) Then
					Exit Sub
				End If

				' This checks the visible text only. An activity typed by hand leaves the Tag
				' empty, and CShort at the save then raises into L6.
				If txtAtividade.Text = "" Then
					VB6Methods.MsgBox6("Informe a Atividade CIPA que está sendo cadastrada!", MsgBoxStyle.OKOnly + MsgBoxStyle.Information, Nothing)
					cmdPlist.SetFocus()
					Exit Sub
				End If

				If Not VB6Methods.IsDate6(txtDtPrevIni.FormattedText) Then
					VB6Methods.MsgBox6("Informe a Data de previsão de inicio da Atividade!", MsgBoxStyle.OKOnly + MsgBoxStyle.Information, Nothing)
					txtDtPrevIni.SetFocus()
					Exit Sub
				End If

				If txtHrPrevIni.Text = "" Then
					VB6Methods.MsgBox6("Informe a Hora de previsão de inicio da Atividade!", MsgBoxStyle.OKOnly + MsgBoxStyle.Information, Nothing)
					txtHrPrevIni.SetFocus()
					Exit Sub
				End If

				' Completion date and hour are required only when the activity is marked as
				' concluded.
				If optConcluidoSim.Value = True Then
					If Not VB6Methods.IsDate6(txtDtConc.FormattedText) Then
						VB6Methods.MsgBox6("Informe a Data de realização da Atividade!", MsgBoxStyle.OKOnly + MsgBoxStyle.Information, Nothing)
						txtDtConc.SetFocus()
						Exit Sub
					End If

					If txtHrConc.Text = "" Then
						VB6Methods.MsgBox6("Informe a Hora de realização da Atividade!", MsgBoxStyle.OKOnly + MsgBoxStyle.Information, Nothing)
						txtHrConc.SetFocus()
						Exit Sub
					End If
				End If

				If txtLocal.Text = "" Then
					VB6Methods.MsgBox6("Informe o Local onde será executada a Atividade!", MsgBoxStyle.OKOnly + MsgBoxStyle.Information, Nothing)
					txtLocal.SetFocus()
					Exit Sub
				End If

				If cboResponsavel.ListIndex = - 1 Then
					VB6Methods.MsgBox6("Informe o Responsável pela Atividade CIPA!", MsgBoxStyle.OKOnly + MsgBoxStyle.Information, Nothing)
					cboResponsavel.SetFocus()
					Exit Sub
				End If
				If txtCusto.Text = "" Then
					' An empty cost becomes 0 so the CDbl conversion further down does not raise.
					txtCusto.Text = CStr(0)
				End If

				MousePointer = VBRUN.MousePointerConstants.vbHourglass

				With oCIPAAtiv
					.CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
					.CodCIPA = O_SAU.P_cipCodCIPA
					.CodAtividade = CShort(txtAtividade.Tag)

					If optPautaSim.Value = True Then
						.EntraPauta = 1
					Else
						.EntraPauta = 0
					End If

					If optConcluidoSim.Value = True Then
						.AtividadeConcluida = 1
					Else
						.AtividadeConcluida = 0
					End If

					.DataPrevisao = txtDtPrevIni.FormattedText
					.HoraPrevisao = txtHrPrevIni.Text

					' An invalid or blank completion date is stored as an empty string.
					If Not VB6Methods.IsDate6(txtDtConc.FormattedText) Then
						.DataRealizacao = ""
					Else
						.DataRealizacao = txtDtConc.FormattedText
					End If
					.HoraRealizacao = txtHrConc.Text

					.DataRegistro = txtDtRegistro.FormattedText
					.xLocal = txtLocal.Text

					' txtCusto may already hold the formatted text from LostFocus, such as
					' "1,234.50"; CDbl reads it under the current culture.
					.CustoAtividade = CDbl(txtCusto.Text)
					' The responsible member's code is read from the combo text as five characters
					' starting at position 100. CInt raises if they are not digits, and the error
					' goes to L6.
					.CodPessoa = CInt(Mid(cboResponsavel.Text, 100, 5))

					' The observation is stored as 250-character slices. For a 1000-character
					' text, Obs1 gets 1–250, Obs2 251–500 and Obs3 501–750. Obs4 gets everything
					' from 751 on, with no limit.
					.Obs1 = VB.Left(txObserv.Text, 250)
					.Obs2 = Mid(txObserv.Text, 251, 250)
					.Obs3 = Mid(txObserv.Text, 501, 250)
					.Obs4 = Mid(txObserv.Text, 751)

					Act = .BuscaChave()
					.Salva(lfModoEdicao)
				End With

				With oCIPAAtiv
					' On success, the grid is reloaded, toolbar button 7 is clicked, and the mode
					' returns to 0. Codes above 2 show a message, and codes 1 and 2 pass silently.
					Select Case (.Retorno)

						Case 0
							CR77Lib.oAudit.CR_Registra("Membros da CIPA/" & If(lfModoEdicao = 1, "Inclui", "Edita") & "/Matr.: ")
                            sCarregaGrid()
                            CRTBAR1.CR_ClicaBotao(7)
                            lfModoEdicao = 0

						Case Is > 2
							CR77Lib.oErr.CR_Msg((.Retorno), 16, "Salva")
				
					End Select
				End With


			Case "EXCLUI"
				If Not CR77Lib.CR_f76ChecaUsrPriv(O_SAU.O_Priv.CadCipas, 3, 0) Then
					Exit Sub
				End If
				MousePointer = VBRUN.MousePointerConstants.vbHourglass

				' Any answer other than Yes jumps to L5, which only restores the mouse pointer.
				If CR77Lib.oErr.CR_Msg(12, 292, "Exclusão") <> MsgBoxResult.Yes Then GoTo L5

				With oCIPAAtiv
					.CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
					.CodCIPA = O_SAU.P_cipCodCIPA
					' The key comes from the last grid click, not from the edit controls, so it
					' deletes the row that was selected.
					.CodAtividade = lCodAtividade
					.DataPrevisao = lDataPrev

					.Exclui()
					If (.Retorno = 0) Then
						CR77Lib.oAudit.CR_Registra("Atividades da CIPA/Exclui/Matr.: " & CStr(.CodAtividade))
                        sCarregaGrid()
                        CRTBAR1.CR_ClicaBotao(7)
                        lfModoEdicao = 0
					End If
				End With


			Case "CANCELA"
                ' Clears the panel, disables it and resets the toolbar buttons. Edit mode goes
                ' back to 0.
                sLimpaTela()
                frMembro.Enabled = False
                CRTBAR1.CR_SetBotao(5, 2)
                CRTBAR1.CR_SetBotao(6, 2)
                CRTBAR1.CR_SetBotao(7, 2)
                CRTBAR1.CR_SetBotao(4, 2)
                CRTBAR1.CR_SetBotao(3, 1)
                lfModoEdicao = 0
        End Select

' This is the common exit. Both the normal path and the error path at L6 end here to restore the
' mouse pointer.
L5:
        MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub

L6:
        ' Any runtime error in the handler, including failed conversions of the control text, is
        ' shown here before resuming at L5.
        Act = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
Resume L5
	End Sub
	
	Private Sub Form_Load() Handles MyBase.Load
        CR77Lib.setaHelpContextID(Me)

        Call CR77LibView.CR_s76CenterForm(Me)

        CRTBAR1.CR_MostraTitulo(CR77LibLogin.HSIS.MostraTituloTBar)

        CRTBAR1.CR_SetBarra("1222200")
        With stBar.Panels
            .Item(1).Text = O_SAU.P_cipCodCIPA
            .Item(2).Text = O_SAU.P_cipDenominacao
            .Item(3).Text = O_SAU.P_cipDataInicio
            .Item(4).Text = O_SAU.P_cipDataFim
        End With

        ' This object is kept for the form's lifetime and is reused by every load, save and
        ' delete, with its key fields set again each time.
        oCIPAAtiv = New o77SauCipaAtividades()

        With oCIPAAtiv
            .BDConexao = CR77LibLogin.HSIS.BDConexao
            .BDClasse = CR77LibLogin.HSIS.BDClasse
        End With

        lfModoEdicao = 0
        ' This stays True until the initial grid and combo are filled, so their events leave the
        ' toolbar untouched.
        lfLoading = True
        lfCancela = 0

        ' The completion fields start disabled; optConcluidoSim enables them.
        frmConclusao.Enabled = False
        lblDtR.Enabled = False
        lblHrR.Enabled = False

        grid.Rows = 1
        grid.Rows = 35
        With grid
            .Cols = 5
            .Row = 0

            .Col = 0
            .ColWidth(0) = 820
            .CellAlignment = 3
            .Text = "Código"

            .Col = 1
            .ColWidth(1) = 2350
            .Text = "Atividade"

            .Col = 2
            .ColWidth(2) = 1100
            .CellAlignment = 3
            .Text = "Registro"

            .Col = 3
            .ColWidth(3) = 1100
            .CellAlignment = 3
            .Text = "Previsão"

            .Col = 4
            .ColWidth(4) = 950
            .CellAlignment = 3
            .Text = "Concluido"

        End With

        ' Fills the responsible combo with members joined to their external registration, ordered
        ' by name. Members whose cipSituacao is 1 are left out.
        Call CR77Lib.oModObj.CR_f77pCarregaCboGenerica("SAU_CIPA_MEMBRO, MATRICULA_EXTERNA", "mteNomeExtenso", "mteCodPessoa", "", "cipCodPessoa = mteCodPessoa AND cipSituacao <> " & 1, True, "mteNomeExtenso", cboResponsavel, False)
        Call sCarregaGrid()

        lfLoading = False

    End Sub
	
	Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
		On Error Resume Next
		oCIPAAtiv = Nothing
		MousePointer = VBRUN.MousePointerConstants.vbDefault
	End Sub
	
	Private Sub sLimpaTela()
		txtAtividade.Text = ""
		' An empty Tag means no activity has been chosen from the picklist yet.
		txtAtividade.Tag = "" 'codAtividade

		optPautaSim.Value = True
		txtDtPrevIni.Text = ""
		txtHrPrevIni.Text = ""
		optConcluidoNao.Value = True
		txtDtConc.Text = ""
		txtHrConc.Text = ""
        txtLocal.Text = ""
        txtCusto.Text = ""

		' New records default to today's registration date.
		txtDtRegistro.Text = CStr(Today)

		cboResponsavel.ListIndex = - 1

        txObserv.Text = ""

	End Sub
	
	''' <summary>
	''' Clicking an empty row clicks toolbar button 7 and stops there. Otherwise the code in column
	''' 0 and the planned date in column 3 become the key for sBuscaMembro.
	''' </summary>
	Private Sub grid_Click() Handles grid.Click
		With grid
			.Col = 0
			If .Text = "" Then
				Me.CRTBAR1.CR_ClicaBotao((7))
				Exit Sub
			End If

			.Col = 0
			lCodAtividade = CInt(.Text)

			.Col = 3
            ' The planned date is read back from the grid text, so it must parse as the same date
            ' that sCarregaGrid wrote.
            lDataPrev = VB6Methods.CDate6(.Text)

            sBuscaMembro()
            CRTBAR1.CR_SetBotao(5, 1)
            CRTBAR1.CR_SetBotao(7, 1)
            CRTBAR1.CR_SetBotao(4, 1)
            CRTBAR1.CR_SetBotao(3, 2)
        End With
	End Sub
	
	Private Sub Option1_Click()
        If Not lfLoading Then
            frmConclusao.Enabled = False
            Me.CRTBAR1.CR_SetBotao((6), (1))
            Me.CRTBAR1.CR_SetBotao((7), (1))
        End If
    End Sub
	
	Private Sub opESTipoMembro_Click(ByRef Index As Short)
        If Not lfLoading Then
            Me.CRTBAR1.CR_SetBotao((6), (1))
            Me.CRTBAR1.CR_SetBotao((7), (1))
        End If
    End Sub
	
    Private Sub optEleito_Click()
        If Not lfLoading Then
            Me.CRTBAR1.CR_SetBotao((6), (1))
            Me.CRTBAR1.CR_SetBotao((7), (1))
        End If
    End Sub

    Private Sub optInscrito_Click()
        If Not lfLoading Then
            Me.CRTBAR1.CR_SetBotao((6), (1))
            Me.CRTBAR1.CR_SetBotao((7), (1))
        End If
    End Sub

    Private Sub optConcluidoNao_Click() Handles optConcluidoNao.Click
        frmConclusao.Enabled = False
        lblDtR.Enabled = False
        lblHrR.Enabled = False
        If Not lfLoading Then
            Me.CRTBAR1.CR_SetBotao((6), (1))
            Me.CRTBAR1.CR_SetBotao((7), (1))
        End If
    End Sub

    Private Sub optConcluidoSim_Click() Handles optConcluidoSim.Click
        frmConclusao.Enabled = True
        lblDtR.Enabled = True
        lblHrR.Enabled = True
        If Not lfLoading Then
            Me.CRTBAR1.CR_SetBotao((6), (1))
            Me.CRTBAR1.CR_SetBotao((7), (1))
        End If
    End Sub

    Private Sub optPautaNao_Click() Handles optPautaNao.Click
        If Not lfLoading Then
            Me.CRTBAR1.CR_SetBotao((6), (1))
            Me.CRTBAR1.CR_SetBotao((7), (1))
        End If
    End Sub

    Private Sub optPautaSim_Click() Handles optPautaSim.Click
        If Not lfLoading Then
            Me.CRTBAR1.CR_SetBotao((6), (1))
            Me.CRTBAR1.CR_SetBotao((7), (1))
        End If
    End Sub

    ''' <summary>
    ''' When Status is True, the chosen picklist entry fills the activity name (Retorno2) and its
    ''' code in the Tag (Retorno1).
    ''' </summary>
    Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change
        If Status = True Then
            txtAtividade.Text = PL1.Retorno2
            txtAtividade.Tag = PL1.Retorno1
        End If
        MousePointer = VBRUN.MousePointerConstants.vbDefault
    End Sub

	''' <summary>
	''' Resets the hourglass set in cmdPlist_Click, so a picklist error does not leave it showing.
	''' </summary>
	Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError
		CR77Lib.oErr.CR_TrataErros(CodErro, Descricao, 16, "Picklist")
		
		MousePointer = VBRUN.MousePointerConstants.vbDefault
	End Sub
	
	''' <summary>
	''' Like the other Change and Click handlers below, this re-enables toolbar buttons 6 and 7 only
	''' for edits the user makes.
	''' </summary>
	Private Sub txObserv_Change() Handles txObserv.Change
		If Not lfLoading Then
			Me.CRTBAR1.CR_SetBotao((6), (1))
			Me.CRTBAR1.CR_SetBotao((7), (1))
		End If
	End Sub
	
	Private Sub txtAtividade_Change() Handles txtAtividade.Change
        If Not lfLoading Then
            Me.CRTBAR1.CR_SetBotao((6), (1))
            Me.CRTBAR1.CR_SetBotao((7), (1))
        End If
    End Sub
	
	Private Sub txtCusto_Change() Handles txtCusto.Change
		If Not lfLoading Then
			Me.CRTBAR1.CR_SetBotao((6), (1))
			Me.CRTBAR1.CR_SetBotao((7), (1))
		End If
	End Sub
	
	''' <summary>
	''' Reformats the cost with thousands separators and two decimals, for example 1234.5 to
	''' 1,234.50 in an en-US culture.
	''' </summary>
	Private Sub txtCusto_LostFocus() Handles txtCusto.LostFocus
		txtCusto.Text = VB6Methods.Format6(txtCusto.Text, "#,##0.00", 0, 0)
	End Sub
	
	Private Sub txtDtConc_Change() Handles txtDtConc.Change
        If Not lfLoading Then
            Me.CRTBAR1.CR_SetBotao((6), (1))
            Me.CRTBAR1.CR_SetBotao((7), (1))
        End If
    End Sub

    Private Sub txtDtPrevIni_Change() Handles txtDtPrevIni.Change
        If Not lfLoading Then
            Me.CRTBAR1.CR_SetBotao((6), (1))
            Me.CRTBAR1.CR_SetBotao((7), (1))
        End If
    End Sub

    Private Sub txtHrConc_Change() Handles txtHrConc.Change
        If Not lfLoading Then
            Me.CRTBAR1.CR_SetBotao((6), (1))
            Me.CRTBAR1.CR_SetBotao((7), (1))
        End If
    End Sub

    Private Sub txtHrPrevIni_Change() Handles txtHrPrevIni.Change
        If Not lfLoading Then
            Me.CRTBAR1.CR_SetBotao((6), (1))
            Me.CRTBAR1.CR_SetBotao((7), (1))
        End If
    End Sub

    ''' <summary>
    ''' A change to the location text makes the form dirty in the same way as the other fields.
    ''' </summary>
    Private Sub txtLocal_Change() Handles txtLocal.Change
        If Not lfLoading Then
            Me.CRTBAR1.CR_SetBotao((6), (1))
            Me.CRTBAR1.CR_SetBotao((7), (1))
        End If
    End Sub
End Class
