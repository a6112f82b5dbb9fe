' Handles the brigade register form: it sets up the form and its data objects, fills several grids
' from those objects, reads the database clock and prints the brigade reports. Form_Load creates
' the data objects and gives each one the shared HSIS connection and database class, so it must
' run before any grid routine or sImprime. The grid routines filter by HSIS.CodEmpresa, the
' form-level iNroFilial and the brigade code in txCodBrigada. Each one clears its grid, calls
' MontaSet, then walks the records with LeProximo while Retorno is 0, adding grid rows as needed.
' sImprime reads the same company, branch and brigade values to build its report filter.
Imports VB = Microsoft.VisualBasic
Imports ADODB
Imports VBLibrary
Imports VBLibrary.VBRUN
Imports VBLibrary.MSFlexGridLib

Partial Class f77BRGDI_Cadastro
    Inherits VBLibrary.VB6Form

	''' <summary>
	''' Chooses one of four report files from the option buttons and builds its selection formula
	''' from company, branch and brigade plus one record number. It fills numbered formula slots
	''' with text for the report, then runs the report. Any runtime error goes to sSQL_ERR, which
	''' shows the error and still restores the mouse pointer.
	''' </summary>
	Private Sub sImprime()
		Dim I As Short
        Dim sFormat As String = ""
		Dim sFormula As String = ""
		Dim Relatorio As String = ""
        Dim DescricaoAta As String = ""
        Dim DescricaoPauta As String = ""
        Dim ListaPresenca As String = ""
        
        On Error GoTo sSQL_ERR
		
		'Montagem da Máscara da Lotação.
        If oModObj.CR_fGetMascEdicao(9, "global", LotacMask, Lotacformat) > 0 Then
            oErr.CR_Msg(33, vbInformation, "Crítica")
			Exit Sub
		End If
		
		' Reads at most 30 characters of the format and stops at the first space. Each @ becomes
		' X, backslashes are dropped and other characters are copied. Example: "@@.@@\-@ " gives
		' "XX.XX-X".
		For I = 1 To 30
			Select Case VB.Mid(Lotacformat, I, 1)
				Case " " : Exit For
				Case "@" : sFormat = sFormat & "X"
				Case "\" : 
				Case Else : sFormat = sFormat & VB.Mid(Lotacformat, I, 1)
			End Select
		Next I		
		
        ' The hourglass is put back at sSQL_ERR_RESUME on both the normal path and the error path.
        Me.MousePointer = MousePointerConstants.vbHourglass
        ' Logs the report manager on with the stored data source, user and password before any
        ' formula or file name is set.
        Report1.LogOnServer(CR_oRegConexao.FonteDados, CR_oRegConexao.UserID, CR_oRegConexao.UserPWD)

        ' Base filter for every report. Company and brigade code are quoted strings, and
        ' apostrophes in the brigade code are doubled so the literal stays closed. The branch
        ' number is inserted without quotes as a number.
        sFormula = "{SAU_BRGDI_CADASTRO.CodEmpresa} = '" & HSIS.CodEmpresa & "'"
        sFormula = sFormula & " AND {SAU_BRGDI_CADASTRO.NroFilial} = " & iNroFilial
        sFormula = sFormula & " AND {SAU_BRGDI_CADASTRO.CodBrigada} = '" & Replace(txCodBrigada.Text, "'", "''") & "'"

        ' Slots 0 to 4 are filled for every report. Vigencia is the start year and end year joined
        ' by "/". Day, month and year are taken from mskDataRel. If any of these fields does not
        ' hold a valid date, CDate raises an error and the print is abandoned through the handler.
        Report1.SetFormula("Vigencia= '" & Year(CDate(txeDataInicio.FormattedText)) & "/" & Year(CDate(txeDataFim.FormattedText)) & "'", 0)
        Report1.SetFormula("Reuniao= '" & Replace(txtDescRel.Text, "'", "''") & "'", 1)
        Report1.SetFormula("Dia= '" & VB.Day(CDate(mskDataRel.FormattedText)) & "'", 2)
        Report1.SetFormula("Mes= '" & Month(CDate(mskDataRel.FormattedText)) & "'", 3)
        Report1.SetFormula("Ano= '" & Year(CDate(mskDataRel.FormattedText)) & "'", 4)

        ' The first checked option decides the report. Every branch takes its record number from
        ' txtDescRel.Tag with Val, which gives 0 for an empty or non-numeric tag. If no option is
        ' checked, Relatorio stays empty and only the base filter is applied.
        If optRelatorios(0).Value Then

            ' Option 0 filters on the calendar meeting number and puts the member description list
            ' into slot 5.
            sFormula = sFormula & " AND {SAU_BRGDI_CALENDARIO.NroReuniao} = " & Val(txtDescRel.Tag)

            Relatorio = "brgdi_conv"
            ListaPresenca = CR_fGetDescMembros(Val(txtDescRel.Tag))

            Report1.SetFormula("Presentes= '" & Replace(ListaPresenca, "'", "''") & "'", 5)

        ElseIf optRelatorios(1).Value Then
            ' Option 1 filters on the meeting number in the meeting table and sets no extra slots.
            sFormula = sFormula & " AND {SAU_BRGDI_REUNIAO.NroReuniao} = " & Val(txtDescRel.Tag)
            Relatorio = "brgdi_freq"

        ElseIf optRelatorios(2).Value Then
            sFormula = sFormula & " AND {SAU_BRGDI_REUNIAO.NroReuniao} = " & Val(txtDescRel.Tag)

            Relatorio = "brgdi_ata"

            ' Option 2 reads three texts for the same meeting number: those present, the agenda
            ' and the minutes text. They go into slots 5 to 7 with apostrophes doubled so each
            ' value stays one quoted formula string.
            ListaPresenca = CR_fGetDescReuniaoPresentes(Val(txtDescRel.Tag))
            DescricaoPauta = CR_fGetDescReuniaoPauta(Val(txtDescRel.Tag))
            DescricaoAta = CR_fGetDescReuniaoAta(Val(txtDescRel.Tag))

            Report1.SetFormula("Presentes= '" & Replace(ListaPresenca, "'", "''") & "'", 5)
            Report1.SetFormula("pauta= '" & Replace(DescricaoPauta, "'", "''") & "'", 6)
            Report1.SetFormula("TextoATA= '" & Replace(DescricaoAta, "'", "''") & "'", 7)

        ElseIf optRelatorios(3).Value Then
            ' Option 3 filters on the drill sequence number rather than a meeting number.
            sFormula = sFormula & " AND {SAU_BRGDI_SIMULADO.SeqSimulado} = " & Val(txtDescRel.Tag)
            Relatorio = "brgdi_sim"

        End If
		
        ' Called only after every value from the report controls has been read into the formulas
        ' above.
        sLimpaTelaRelatorios()

        Report1.SelectionFormula = sFormula
        ' The report file name is built from the key chosen above.
        Report1.ReportFileName = CR_f76MontaNomeExterno(Relatorio, False, 0)

        ' A False result from Action(1) shows the report manager's own error code and message. No
        ' runtime error is raised in that case.
        If Not Report1.Action(1) Then
            oErr.CR_ExibeErros((Report1.CodErro), (Report1.MsgErro), 16, "Impressão", 0)
        End If

sSQL_ERR_RESUME:
        Me.MousePointer = MousePointerConstants.vbDefault
		
		Exit Sub
' Shows the runtime error and resumes at the cleanup label, so the pointer is reset even when a
' formula or the report call fails.
sSQL_ERR: 
		'Tratamento de erro de banco.  Espera pressionar um botão para liberar a tela.
		oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Impressão", 0)
        Resume sSQL_ERR_RESUME
        Resume
	End Sub
	
    ''' <summary>
    ''' With On Error Resume Next active, any failing step is skipped and loading goes on. lfLoading
    ''' is set True just before the form is shown and set back to False after sMostraGrid. If
    ''' CR_fStartMATRIC fails, Exit Sub leaves lfLoading True and the branch combo unfilled.
    ''' </summary>
    Private Sub Form_Load() Handles MyBase.Load
        Call setaHelpContextID(Me)

        On Error Resume Next

        Me.Icon = FMDI.Icon

        CRTBAR1.CR_SetBarra("1022202")

        Me.lsUsrPrivInd = O_SAU.O_Priv.Brigada

        ' Each data object receives the same HSIS connection and database class. The grid routines
        ' and sImprime's helpers rely on these being set.
        Me.oCadastro = New o77SauBrgCadastro
        With Me.oCadastro
            .BDConexao = HSIS.BDConexao
            .BDClasse = HSIS.BDClasse
        End With

        Me.oCadAux = New o77SauBrgCadAux
        With Me.oCadAux
            .BDConexao = HSIS.BDConexao
            .BDClasse = HSIS.BDClasse
        End With

        Me.oMembros = New o77SauBrgMembro
        With Me.oMembros
            .BDConexao = HSIS.BDConexao
            .BDClasse = HSIS.BDClasse
        End With

        Me.oAtividade = New o77SauBrgAtividade
        With Me.oAtividade
            .BDConexao = HSIS.BDConexao
            .BDClasse = HSIS.BDClasse
        End With

        Me.oCalendario = New o77SauBrgCalendario
        With Me.oCalendario
            .BDConexao = HSIS.BDConexao
            .BDClasse = HSIS.BDClasse
        End With

        Me.oReuniao = New o77SauBrgReuniao
        With Me.oReuniao
            .BDConexao = HSIS.BDConexao
            .BDClasse = HSIS.BDClasse
        End With

        Me.oPresenca = New o77SauBrgPresenca

        With Me.oPresenca
            .BDConexao = HSIS.BDConexao
            .BDClasse = HSIS.BDClasse
        End With

        Me.oSimulado = New o77SauBrgSimulado
        With Me.oSimulado
            .BDConexao = HSIS.BDConexao
            .BDClasse = HSIS.BDClasse
        End With

        Me.oSimuladoPart = New o77SauBrgSimulPart
        With Me.oSimuladoPart
            .BDConexao = HSIS.BDConexao
            .BDClasse = HSIS.BDClasse
        End With

        ' The report manager is created here, so sImprime can only work after Form_Load.
        Me.Report1 = New CRRelMgr80.CRGerenciadorRelatorios
        Call CR_s77SetRPreviewDim(Me.Report1, "Brigada de Incêndio")

        Me.SSTab1.Tab = 0
        Me.SSTab2.Tab = 0

        ' Sets the header row of the brigade grid. Column 1 takes the grid width minus column 0
        ' and a margin of 355. Example: a width of 6000 gives 6000 - 1300 - 355 = 4345.
        With Me.grdBrigada
            .Cols = 2
            .Rows = 30

            .Row = 0

            .Col = 0
            .ColWidth(0) = 1300
            .FixedAlignment(0) = AlignmentSettings.flexAlignCenterCenter
            .Text = "Código"
            .Col = 1
            .ColWidth(1) = ((Me.grdBrigada.Width - .ColWidth(0)) - 355)
            .FixedAlignment(1) = AlignmentSettings.flexAlignCenterCenter
            .Text = "Descricao"

        End With

        Call pMontagrdMembro()

        lfLoading = True
        ' The form is shown and pending events are processed before the frames are disabled and
        ' the lookup data is loaded.
        Me.Show(0, Nothing)
        VB6Methods.DoEvents6()

        ' All detail frames and the second tab start disabled when the form loads.
        Me.frmMembros.Enabled = False
        Me.frmAtividades.Enabled = False
        Me.frmCalendario.Enabled = False
        Me.frmReunioes.Enabled = False
        Me.frmPresencas.Enabled = False
        Me.frmSimulado.Enabled = False
        Me.frmCadAux.Enabled = False
        Me.SSTab2.Enabled = False

        Me.P_CodPessoa = -1

        ' The person selector is limited to active employees who are natural persons. This must be
        ' set before CR_fStartMATRIC starts the selector.
        With MATRIC
            .Cadastro = CRSelMat80.crEnumTipoCadastro.crCadFuncionario
            .Pessoa = CRSelMat80.crEnumTipoPessoa.crFisica
            .Situacao = CRSelMat80.crEnumUltimaSituacao.crAtivo
        End With

        If Not CR_fStartMATRIC(Me.CRMATR1) Then
            Exit Sub
        End If

        ' Loads the branch combo and leaves it with no selection.
        Call oModObj.CR_sCarregaFiliais(cbFilial, 2)
        Me.cbFilial.ListIndex = -1

        Call sMostraGrid()

        lfLoading = False

    End Sub
	
    ''' <summary>
    ''' Returns 0 and the database's date and time as text, or 1 on failure. If the SQL translation
    ''' fails, both outputs stay empty. On a runtime error, both outputs fall back to the local
    ''' machine clock. If the query returns no row, the result is 0 with both outputs empty.
    ''' </summary>
    Private Function BuscaDataHoraBanco(ByRef pDataRet As String, ByRef pHoraRet As String) As Short
        On Error GoTo BuscaDataHoraBanco_Err

        Dim sSQL As String = ""
        Dim oRs As ADODB.Recordset
        Dim oCmd As New ADODB.Command

        With oCmd
            .ActiveConnection = HSIS.BDConexao
            .CommandType = ADODB.CommandTypeEnum.adCmdText
            .Prepared = True
        End With

        pDataRet = ""
        pHoraRet = ""

        ' The query is chosen by database class. Class 1 uses sysdate with to_char from DUAL.
        ' Class 2 uses GETDATE with CONVERT. Class 0 uses DATE() and TIME(). Class 4 reads
        ' CURRENT_DATE and CURRENT_TIME from DUMMY. Class 3 and any other value use CURRENT_DATE
        ' and CURRENT_TIME with no FROM clause.
        Select Case HSIS.BDClasse
            Case 1
                sSQL = "SELECT to_char(sysdate, 'dd/mm/yyyy') as DataBanco,  to_char(sysdate, 'hh24:mi:ss') as HoraBanco FROM DUAL"
            Case 2
                sSQL = "SELECT CONVERT (date, GETDATE()) as DataBanco, CONVERT(VARCHAR(11),GETDATE(),114) as HoraBanco"
            Case 0
                sSQL = "SELECT DATE() AS DataBanco, TIME() AS HoraBanco"
            Case 3
                sSQL = "SELECT CURRENT_DATE as DataBanco, CURRENT_TIME as HoraBanco"
            Case 4
                sSQL = "SELECT CURRENT_DATE as DataBanco, CURRENT_TIME as HoraBanco FROM DUMMY"
            Case Else
                sSQL = "SELECT CURRENT_DATE as DataBanco, CURRENT_TIME as HoraBanco"
        End Select

        With oSQL
            ' The text is run through CR_Traduz before execution, and the translated SQL is what
            ' is sent to the connection.
            If .CR_Traduz(sSQL, True) Then
                oRs = HSIS.BDConexao.Execute(.CR_SQLGerado)
            Else
                BuscaDataHoraBanco = 1
                GoTo BuscaDataHoraBanco_Sai
            End If
        End With

        If Not oRs.EOF Then
            pDataRet = "" & oRs.Fields("DataBanco").Value
            pHoraRet = "" & oRs.Fields("HoraBanco").Value
        End If
        oRs.Close()

        BuscaDataHoraBanco = 0

BuscaDataHoraBanco_Sai:
        oCmd = Nothing
        Exit Function

BuscaDataHoraBanco_Err:
        ' The fallback uses the local date in dd/mm/yyyy form and the first 8 characters of the
        ' formatted time, so only hh:mm:ss is kept.
        pDataRet = VB6Methods.Format6(Today, "dd/mm/yyyy", 0, 0)
        pHoraRet = VB.Left(VB6Methods.Format6(TimeOfDay, "hh:mm:ss", 0, 0), 8)
        BuscaDataHoraBanco = 1
        Resume BuscaDataHoraBanco_Sai
        Resume
    End Function

    ''' <summary>
    ''' Shows the hourglass while the cadastro object reference is released. Errors during unload
    ''' are ignored.
    ''' </summary>
    Private Sub Form_Unload(ByRef Cancel As Short) Handles Me.Unload

        On Error Resume Next

        Me.MousePointer = MousePointerConstants.vbHourglass

        Me.oCadastro = Nothing

        Me.MousePointer = MousePointerConstants.vbDefault

    End Sub

	''' <summary>
	''' Fills the auxiliary-record grid with the record type selected in lstTpCad. Setting Rows to 1
	''' and then 30 removes old data rows. Column 2 joins the twelve DescSum fields with no
	''' separator. Column 4 repeats the record type.
	''' </summary>
	Private Sub sMostraGridgrdCadAux()
		Dim iLinha As Short
		
		On Error GoTo grdMuda_err
		
		Me.MousePointer = MousePointerConstants.vbHourglass
		
		Me.grdCadAux.Rows = 1
		Me.grdCadAux.Rows = 30
		
		With Me.oCadAux
			.TipoCad = Me.lstTpCad.List(Me.lstTpCad.ListIndex)
			.MontaSet()
			
			If .Retorno = 0 Then
				
				iLinha = 1
				
				' Redraw is turned off only when records exist. It is always turned back on at
				' grdMuda_sai, on success and on error.
				Me.grdCadAux.Redraw = False
				
				Do While .Retorno = 0
					
					Me.grdCadAux.Row = iLinha
					
					Me.grdCadAux.Col = 0
					Me.grdCadAux.ColAlignment(0) = AlignmentSettings.flexAlignCenterBottom
					Me.grdCadAux.Text = .CodDesc
					
					Me.grdCadAux.Col = 1
					Me.grdCadAux.ColAlignment(1) = AlignmentSettings.flexAlignLeftBottom
					Me.grdCadAux.Text = .DescCadAux
					
					Me.grdCadAux.Col = 2
					Me.grdCadAux.ColAlignment(2) = AlignmentSettings.flexAlignLeftBottom
					Me.grdCadAux.Text = .DescSum1 & .DescSum2 & .DescSum3 & .DescSum4 & .DescSum5 & .DescSum6 & .DescSum7 & .DescSum8 & .DescSum9 & .DescSum10 & .DescSum11 & .DescSum12
					
					Me.grdCadAux.Col = 3
					Me.grdCadAux.ColAlignment(3) = AlignmentSettings.flexAlignLeftBottom
					Me.grdCadAux.Text = CStr(.Sequencial)
					
					Me.grdCadAux.Col = 4
					Me.grdCadAux.ColAlignment(4) = AlignmentSettings.flexAlignLeftBottom
					Me.grdCadAux.Text = .TipoCad
					
					iLinha = iLinha + 1
					
					' Keeps one spare row past the one just written. Example: with 30 rows (0 to
					' 29), after row 29 is filled iLinha is 30, so Rows becomes 31.
					If iLinha > (Me.grdCadAux.Rows - 1) Then
						Me.grdCadAux.Rows = iLinha + 1
					End If
					
					.LeProximo()
					
					' Lets the form handle events between records while a long list loads.
					VB6Methods.DoEvents6()
					
				Loop 
				
			End If
		End With
		
grdMuda_sai: 
		
		Me.grdCadAux.Redraw = True
		
		'  Liberando o botao do mouse
		Me.MousePointer = MousePointerConstants.vbDefault
		
		Exit Sub
		
grdMuda_err: 
		oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Exibição da Tela", 0)
        Resume grdMuda_sai

    End Sub

    ''' <summary>
    ''' Lists the brigade's activities. The description column looks up DescCadAux in
    ''' SAU_BRGDI_CADAUX by the activity code, limited to type 'Descrição da Atividade'. So the text
    ''' depends on auxiliary records of that type.
    ''' </summary>
    Private Sub sMostraGridgrdAtividades()
        Dim iLinha As Short

        On Error GoTo grdMuda_err

        Me.MousePointer = MousePointerConstants.vbHourglass

        Me.grdAtividades.Rows = 1
        Me.grdAtividades.Rows = 30

        With Me.oAtividade
            .CodEmpresa = HSIS.CodEmpresa
            .NroFilial = iNroFilial
            .CodBrigada = txCodBrigada.Text
            .TotalSet = True
            .MontaSet()

            If .Retorno = 0 Then

                iLinha = 1

                Me.grdAtividades.Redraw = 0

                Do While .Retorno = 0
                    Me.grdAtividades.Row = iLinha

                    Me.grdAtividades.Col = 0
                    Me.grdAtividades.ColAlignment(0) = AlignmentSettings.flexAlignCenterBottom
                    Me.grdAtividades.Text = .CodAtividade

                    Me.grdAtividades.Col = 1
                    Me.grdAtividades.ColAlignment(1) = AlignmentSettings.flexAlignLeftBottom
                    Me.grdAtividades.Text = oModObj.CR_fGetNomeGenerica("SAU_BRGDI_CADAUX", "DescCadAux", "CodDesc", .CodAtividade, " AND TipoCad = 'Descrição da Atividade'")

                    Me.grdAtividades.Col = 2
                    Me.grdAtividades.ColAlignment(2) = AlignmentSettings.flexAlignCenterBottom
                    Me.grdAtividades.Text = VB6Methods.Format6(.dtRegistro, "DD/MM/YYYY", 0, 0)

                    Me.grdAtividades.Col = 3
                    Me.grdAtividades.ColAlignment(3) = AlignmentSettings.flexAlignCenterBottom
                    ' Start and end columns show the date, plus " - " and the formatted hour only
                    ' when an hour is stored.
                    Me.grdAtividades.Text = VB6Methods.Format6(.dtInicio, "DD/MM/YYYY", 0, 0) & If(.hrInicio = "", "", " - " & VB6Methods.Format6(.hrInicio, "##:##", 0, 0))

                    Me.grdAtividades.Col = 4
                    Me.grdAtividades.ColAlignment(4) = AlignmentSettings.flexAlignCenterBottom
                    Me.grdAtividades.Text = VB6Methods.Format6(.dtFim, "DD/MM/YYYY", 0, 0) & If(.hrFim = "", "", " - " & VB6Methods.Format6(.hrFim, "##:##", 0, 0))

                    Me.grdAtividades.Col = 5
                    Me.grdAtividades.ColAlignment(5) = AlignmentSettings.flexAlignCenterBottom
                    ' AtivConcluida of 0 shows "Não"; any other value shows "Sim".
                    Me.grdAtividades.Text = If(.AtivConcluida = 0, "Não", "Sim")

                    iLinha = iLinha + 1
                    If iLinha > (Me.grdAtividades.Rows - 1) Then
                        Me.grdAtividades.Rows = iLinha + 1
                    End If
                    .LeProximo()
                    VB6Methods.DoEvents6()

                Loop
            End If
        End With

grdMuda_sai:
        Me.grdAtividades.Redraw = True

        'Liberando o botao do mouse
        Me.MousePointer = MousePointerConstants.vbDefault

        Exit Sub

grdMuda_err:
        oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Exibição da Tela", 0)
        Resume grdMuda_sai

    End Sub

    ''' <summary>
    ''' Lists the brigade's meeting calendar: meeting number, date, description and whether it was
    ''' held. ReuniaoRealizada of 0 shows "Não"; any other value shows "Sim".
    ''' </summary>
    Private Sub sMostraGridgrdCalendario()
        Dim iLinha As Short

        On Error GoTo grdMuda_err

        Me.MousePointer = MousePointerConstants.vbHourglass

        Me.grdCalendario.Rows = 1
        Me.grdCalendario.Rows = 30

        With Me.oCalendario
            .CodEmpresa = HSIS.CodEmpresa
            .NroFilial = iNroFilial
            .CodBrigada = txCodBrigada.Text
            .TotalSet = True
            .MontaSet()

            If .Retorno = 0 Then

                iLinha = 1

                Me.grdCalendario.Redraw = 0

                Do While .Retorno = 0
                    Me.grdCalendario.Row = iLinha

                    Me.grdCalendario.Col = 0
                    Me.grdCalendario.ColAlignment(0) = AlignmentSettings.flexAlignCenterBottom
                    Me.grdCalendario.Text = CStr(.NroReuniao)

                    Me.grdCalendario.Col = 1
                    Me.grdCalendario.ColAlignment(1) = AlignmentSettings.flexAlignCenterBottom
                    Me.grdCalendario.Text = VB6Methods.Format6(.DataReuniao, "DD/MM/YYYY", 0, 0)

                    Me.grdCalendario.Col = 2
                    Me.grdCalendario.ColAlignment(2) = AlignmentSettings.flexAlignLeftBottom
                    Me.grdCalendario.Text = .Descricao

                    Me.grdCalendario.Col = 3
                    Me.grdCalendario.ColAlignment(3) = AlignmentSettings.flexAlignCenterBottom
                    Me.grdCalendario.Text = If(.ReuniaoRealizada = 0, "Não", "Sim")

                    iLinha = iLinha + 1
                    If iLinha > (Me.grdCalendario.Rows - 1) Then
                        Me.grdCalendario.Rows = iLinha + 1
                    End If
                    .LeProximo()
                    VB6Methods.DoEvents6()

                Loop
            End If
        End With

grdMuda_sai:
        Me.grdCalendario.Redraw = True

        'Liberando o botao do mouse
        Me.MousePointer = MousePointerConstants.vbDefault

        Exit Sub

grdMuda_err:
        oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Exibição da Tela", 0)
        Resume grdMuda_sai

    End Sub

    ''' <summary>
    ''' Lists the brigade's meetings. A TipoReuniao of 0 is shown as ordinary, and its description
    ''' is looked up from the meeting number. Any other type gets the fixed text "Reunião
    ''' Extraordinária". The meeting number goes right-aligned in column 3.
    ''' </summary>
    Private Sub sMostraGridgrdReuniao()
        Dim iLinha As Short

        On Error GoTo grdMuda_err

        Me.MousePointer = MousePointerConstants.vbHourglass

        Me.grdReunioes.Rows = 1
        Me.grdReunioes.Rows = 30

        With Me.oReuniao
            .CodEmpresa = HSIS.CodEmpresa
            .NroFilial = iNroFilial
            .CodBrigada = txCodBrigada.Text
            .TotalSet = True
            .MontaSet("")

            If .Retorno = 0 Then

                iLinha = 1

                Me.grdReunioes.Redraw = 0

                Do While .Retorno = 0
                    Me.grdReunioes.Row = iLinha

                    Me.grdReunioes.Col = 0
                    Me.grdReunioes.ColAlignment(0) = AlignmentSettings.flexAlignCenterBottom
                    Me.grdReunioes.Text = If(.TipoReuniao = 0, "Ordinária", "Extraordinária")

                    Me.grdReunioes.Col = 1
                    Me.grdReunioes.ColAlignment(1) = AlignmentSettings.flexAlignCenterBottom
                    Me.grdReunioes.Text = VB6Methods.Format6(.DataReuniao, "DD/MM/YYYY", 0, 0)

                    Me.grdReunioes.Col = 2
                    Me.grdReunioes.ColAlignment(2) = AlignmentSettings.flexAlignLeftBottom
                    If (.TipoReuniao = 0) Then
                        Me.grdReunioes.Text = CR_fGetDescReuniao(.NroReuniao)
                    Else
                        Me.grdReunioes.Text = "Reunião Extraordinária"
                    End If

                    Me.grdReunioes.Col = 3
                    Me.grdReunioes.ColAlignment(3) = AlignmentSettings.flexAlignRightCenter
                    Me.grdReunioes.Text = CStr(.NroReuniao)

                    iLinha = iLinha + 1
                    If iLinha > (Me.grdReunioes.Rows - 1) Then
                        Me.grdReunioes.Rows = iLinha + 1
                    End If
                    .LeProximo()
                    VB6Methods.DoEvents6()

                Loop
            End If
        End With

grdMuda_sai:
        Me.grdReunioes.Redraw = True

        'Liberando o botao do mouse
        Me.MousePointer = MousePointerConstants.vbDefault

        Exit Sub

grdMuda_err:
        oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Exibição da Tela", 0)
        Resume grdMuda_sai

    End Sub

	''' <summary>
	''' Lists the brigade's drills. The description looks up SAU_BRGDI_CADAUX by drill code, limited
	''' to type 'Descrição do Simulado'. Column 3 shows SeqSimulado, the same field sImprime's
	''' fourth report filters on.
	''' </summary>
	Private Sub sMostraGridgrdSimulado()
		Dim iLinha As Short
		
		On Error GoTo grdMuda_err
		
		Me.MousePointer = MousePointerConstants.vbHourglass
		
		Me.grdSimulado.Rows = 1
		Me.grdSimulado.Rows = 30
		
		With Me.oSimulado
			.CodEmpresa = HSIS.CodEmpresa
			.NroFilial = iNroFilial
			.CodBrigada = txCodBrigada.Text
			.TotalSet = True
			.MontaSet()
			
			If .Retorno = 0 Then
				
				iLinha = 1
				
				Me.grdSimulado.Redraw = 0
				
				Do While .Retorno = 0
					Me.grdSimulado.Row = iLinha
					
					Me.grdSimulado.Col = 0
					Me.grdSimulado.ColAlignment(0) = AlignmentSettings.flexAlignCenterBottom
					Me.grdSimulado.Text = VB6Methods.Format6(.DataRealiz, "DD/MM/YYYY", 0, 0)
					
					Me.grdSimulado.Col = 1
					Me.grdSimulado.ColAlignment(1) = AlignmentSettings.flexAlignLeftBottom
					Me.grdSimulado.Text = oModObj.CR_fGetNomeGenerica("SAU_BRGDI_CADAUX", "DescCadAux", "CodDesc", .CodSimulado, " AND TipoCad = 'Descrição do Simulado'")
					
					Me.grdSimulado.Col = 2
					Me.grdSimulado.ColAlignment(2) = AlignmentSettings.flexAlignRightCenter
					Me.grdSimulado.Text = .CodSimulado
					
					Me.grdSimulado.Col = 3
					Me.grdSimulado.ColAlignment(3) = AlignmentSettings.flexAlignRightCenter
					Me.grdSimulado.Text = CStr(.SeqSimulado)
					
					iLinha = iLinha + 1
					' Adds a row whenever the next index would pass the last row, using the same
					' growth rule as the other grids.
					If iLinha > (Me.grdSimulado.Rows - 1) Then
						Me.grdSimulado.Rows = iLinha + 1
					End If
					.LeProximo()
					VB6Methods.DoEvents6()
					
				Loop 
			End If
		End With
		
grdMuda_sai: 
		
		Me.grdSimulado.Redraw = True
		
		'  Liberando o botao do mouse
		Me.MousePointer = MousePointerConstants.vbDefault
		
		Exit Sub
		
grdMuda_err: 
		oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Exibição da Tela", 0)
        Resume grdMuda_sai

    End Sub
End Class
