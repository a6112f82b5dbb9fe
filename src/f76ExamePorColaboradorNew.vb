' Shows, for one chosen employee or candidate, the medical exams on record and a map of which
' exams are due, and opens the add, edit, delete, print and document screens for them. Choosing a
' person in CRMATR1 fills the module-level P_exp values and calls sMostraGrid. sMostraGrid first
' rebuilds grExmMap through sMostragridExmMap and then lists that person's exams in grExmPess from
' oExMdPes. The map pass walks the person's individual exams and then the company map by branch,
' lotação prefix and cargo, records each exam code once, and rates it Ausente, Vencido or OK
' against the date in txeDtVerif. Clicking an exam row stores its key in the P_exp values and
' switches the toolbar to edit mode, and each modal opening of the edit screen is followed by
' sMostraGrid.
Imports VB = Microsoft.VisualBasic
Imports VBLibrary
Imports CRToolBar80
Imports CRSegMgr80
Partial Friend Class f76ExamePorColaboradorNew
	Inherits VBLibrary.VB6Form
    ''' <summary>
    ''' The one exam-record object of the form; Form_Load gives it its connection. sMostraGrid lists
    ''' with it, row clicks read observations through it, deletion goes through it, and the map pass
    ''' uses it to find last-exam dates per code. The map pass changes its CodPessoa and runs
    ''' MontaSet for other codes, so sMostraGrid runs the map pass before setting up its own
    ''' listing.
    ''' </summary>
    Dim oExMdPes As New oSauExmPessNew
    ''' <summary>
    ''' These four cursors are created inside sMostragridExmMap on each call. oSauMpExInd walks the
    ''' person's individual exam map and oSauMpExm walks the company lotação/cargo map, and both are
    ''' set to Nothing at the end of their pass. The two periodic ones are created per exam to read
    ''' age-band intervals.
    ''' </summary>
    Private oSauMpExInd As oSauExmIndiv
    Private oSauMpExPInd As oSauExmPerIndiv
    Private oSauMpExm As o76SauLotCrgExm
    Private oSauMpExP As o76SauLotCrgExmPer
    ''' <summary>
    ''' Exam-code filter chosen in the picklist. PL1_Change sets it and clears it on failure, and
    ''' sMostraGrid passes it to oExMdPes.MontaSet as the second argument when listing the person's
    ''' exams.
    ''' </summary>
    Dim sCodExameMedico As String = ""

    ''' <summary>
    ''' The control arrays are built before Form_Load is hooked to MyBase.Load, so the option
    ''' buttons and the picklist button already exist when Load and Activate run.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        MyBase.New()
        InitializeComponents()
        AddHandler MyBase.Load, AddressOf Form_Load
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> Protected Overrides Sub InitializeComponents()
        MyBase.ObjectIsInitializing = True
        InitializeComponent()
        opCand = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {opCand_000, opCand_001})
        cmdPLst = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)(New VBLibrary.VB6CommandButton() {cmdPLst_000})
        MyBase.ObjectIsInitializing = False
    End Sub
	
    ''' <summary>
    ''' Works out when a non-periodic exam falls due from its last date and a periodicity code,
    ''' writes that date into pdtaux, and returns 0 when it is still valid on the check date or 1
    ''' when it is past. Example: last exam 15/03/2023 with code 4 gives 15/09/2023. With a check
    ''' date of 01/10/2023 the comparison "2023/09/15" &gt;= "2023/10/01" is false, so the function
    ''' returns 1 and the caller shows Vencido.
    ''' </summary>
    Private Function fVerifVenc(ByVal pdtUltExam As String, ByVal pPeriodic As Short, ByVal pdtAdm As String, ByRef pdtaux As String) As Object
        Dim retornoc As Object
        Dim dRetorno As Object = Nothing
        ' Codes 1 to 7 add a fixed number of months to the last exam date. Codes 8, 9, 11 and 12
        ' first build a mark from the admission date pdtAdm and choose between two intervals. A
        ' code with no Case leaves dRetorno as Nothing; callers send code 10 down their own
        ' age-band path instead.
        Select Case pPeriodic
            Case 1 '1 MES
                dRetorno = VB6VariantMethods.DateAdd6("m", 1, CDate(pdtUltExam))
            Case 2 '2 MESES
                dRetorno = VB6VariantMethods.DateAdd6("m", 2, CDate(pdtUltExam))
            Case 3 '3 MESES
                dRetorno = VB6VariantMethods.DateAdd6("m", 3, CDate(pdtUltExam))
            Case 4 '6 MESES
                dRetorno = VB6VariantMethods.DateAdd6("m", 6, CDate(pdtUltExam))
            Case 5 '12 MESES
                dRetorno = VB6VariantMethods.DateAdd6("m", 12, CDate(pdtUltExam))
            Case 6 '24 MESES
                dRetorno = VB6VariantMethods.DateAdd6("m", 24, CDate(pdtUltExam))
            Case 7 '36 MESES
                dRetorno = VB6VariantMethods.DateAdd6("m", 36, CDate(pdtUltExam))
            Case 8 '12 OU 6 MESES 1 VEZ POR ANO
                dRetorno = VB6VariantMethods.DateAdd6("m", 12, CDate(pdtAdm))
                ' The mark is one year after admission. DateDiff from the mark to the check date
                ' is positive only when the check date is later, and then the shorter 6-month
                ' interval applies. Example: admission 10/01/2022 gives a mark of 10/01/2023; with
                ' a check date of 01/06/2023 the difference is positive, so the due date is the
                ' last exam plus 6 months.
                If CShort(VB6VariantMethods.DateDiff6("d", CDate(dRetorno), CDate(txeDtVerif.FormattedText), FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)) > 0 Then
                    dRetorno = VB6VariantMethods.DateAdd6("m", 6, CDate(pdtUltExam))
                Else
                    dRetorno = VB6VariantMethods.DateAdd6("m", 12, CDate(pdtUltExam))
                End If
            Case 9 '6 OU 12 MESES
                dRetorno = VB6VariantMethods.DateAdd6("m", 6, CDate(pdtAdm))
                ' The mark is six months after admission. Once the last exam falls on or after
                ' that mark (difference >= 0), the longer 12-month interval applies. Example:
                ' admission 01/01/2023 gives a mark of 01/07/2023; a last exam on 15/05/2023 gives
                ' a negative difference, so the due date is 15/11/2023.
                If CShort(VB6VariantMethods.DateDiff6("d", dRetorno, CDate(pdtUltExam), FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)) >= 0 Then
                    dRetorno = VB6VariantMethods.DateAdd6("m", 12, CDate(pdtUltExam))
                Else
                    dRetorno = VB6VariantMethods.DateAdd6("m", 6, CDate(pdtUltExam))
                End If
            Case 11 '6 OU 24 MESES
                dRetorno = VB6VariantMethods.DateAdd6("m", 6, CDate(pdtAdm))
                ' Same six-months-after-admission test as code 9, but an exam on or after the mark
                ' gets 24 months instead of 12.
                If CShort(VB6VariantMethods.DateDiff6("d", dRetorno, CDate(pdtUltExam), FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)) >= 0 Then
                    dRetorno = VB6VariantMethods.DateAdd6("m", 24, CDate(pdtUltExam))
                Else
                    dRetorno = VB6VariantMethods.DateAdd6("m", 6, CDate(pdtUltExam))
                End If
            Case 12 '6 OU 36 MESES
                dRetorno = VB6VariantMethods.DateAdd6("m", 6, CDate(pdtAdm))
                ' Same test again, with 36 months once the last exam is on or after the six-month
                ' mark.
                If CShort(VB6VariantMethods.DateDiff6("d", dRetorno, CDate(pdtUltExam), FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)) >= 0 Then
                    dRetorno = VB6VariantMethods.DateAdd6("m", 36, CDate(pdtUltExam))
                Else
                    dRetorno = VB6VariantMethods.DateAdd6("m", 6, CDate(pdtUltExam))
                End If
        End Select
        ' Hands the computed due date back through the ByRef argument; the map pass keeps it in
        ' sCodPescEx.
        pdtaux = dRetorno
        ' Both dates are formatted as yyyy/mm/dd, so string order matches date order. A due date
        ' equal to the check date counts as valid and returns 0.
        If VB6Methods.Format6(dRetorno, "yyyy/mm/dd", 0, 0) >= VB6Methods.Format6(txeDtVerif.FormattedText, "yyyy/mm/dd", 0, 0) Then
            retornoc = 0
        Else
            retornoc = 1
        End If
        Return retornoc
    End Function
	
	''' <summary>
	''' Writes the header row of grExmPess for columns 0 to 21. sMostraGrid fills the same
	''' positions, and the click handlers read column 0 (code), 1 (name), 2 (exam-type text), 3
	''' (date), 4 (due date) and 5 (occupational type), so any column moved here must be moved in
	''' all of them.
	''' </summary>
	Private Sub sMontaCabec()
		With grExmPess
			.Row = 0
			.Col = 0
			.Text = "Código"
			.Col = 1
			.Text = "Denominação"
            .Col = 2
            .Text = "Tipo Exame"
			.Col = 3
			.Text = "Data Exame"
			.Col = 4
			.Text = "Vecto.Exame"
            .Col = 5
            .Text = "Exame Ocupac."
            .Col = 6
            .Text = "Parecer"
            .Col = 7
            .Text = "Denominação Parecer"
			.Col = 8
			.Text = "Interpretação"
			.Col = 9
			.Text = "Custo"
			.Col = 10
			.Text = "Empresa"
            .Col = 11
            .Text = "Filial"
            .Col = 12
            .Text = "Lotação"
            .Col = 13
            .Text = "Matrícula"
            .Col = 14
            .Text = "Nro. Registro"
            .Col = 15
            .Text = "Risco"
			.Col = 16
			.Text = "Ref./Seq."
			.Col = 17
			.Text = "Nor./Alt."
            .Col = 18
            .Text = "Est./Agrav."
			.Col = 19
			.Text = "Ocupacional"
			.Col = 20
			.Text = "Análise"
			.Col = 21
			.Text = "Material Biológico"
		End With
	End Sub
	
    ''' <summary>
    ''' Clear wipes every cell, including earlier map rows, before the four headers are written.
    ''' IncrementaGrid fills columns 0 to 3 in this same order.
    ''' </summary>
    Private Sub sMontaCabecExmMap()
        With grExmMap
            .Clear()
            .Row = 0
            .Col = 0
            .Text = "Código"
            .Col = 1
            .Text = "Denominação"
            .Col = 2
            .Text = "Tipo Exame"
            .Col = 3
            .Text = "Situação"
        End With
    End Sub
	
	''' <summary>
	''' Opens the document screen modally for the chosen person and exam. Person data comes from the
	''' CRMATR1 selection, and exam code and date come from the P_exp values set by the last
	''' grExmPess_Click. A flag of 1 in the selector is turned into True for the two Boolean
	''' properties.
	''' </summary>
	Private Sub cmdDocumentos_Click() Handles cmdDocumentos.Click
		Dim objForm As New f77CadDocumentoNew
        If CRMATR1.CR_oTpPessoaCadastro = 1 Then
            objForm.CR_CadastroNormal = True
        Else
            objForm.CR_CadastroNormal = False
        End If
        If CRMATR1.CR_oTpPessoaFisica = 1 Then
            objForm.CR_PessoaFisica = True
        Else
            objForm.CR_PessoaFisica = False
        End If
		objForm.CR_CodPessoa = P_expCodPessoa
        objForm.CR_TipoPessoa = CRMATR1.CR_oTpPessoaCodigo
        objForm.CR_NomePessoa = CRMATR1.CR_oNomePessoa
        objForm.CR_Matricula = CRMATR1.CR_oMatricula
        objForm.CR_NroFilial = CRMATR1.CR_oNroFilial
        objForm.CR_CodAgrupMatr = CRMATR1.CR_oCodAgrupMatr
        objForm.CR_CodExame = P_expCodExame
        ' The exam date is passed without separators, for example "05/03/2024" becomes "05032024".
        objForm.CR_DataExame = Replace(P_expData, "/", "")
        objForm.CR_TipoDocumento = 2
        objForm.Show(1, Nothing)
	End Sub
    ''' <summary>
    ''' Opens the ASO screen without blocking (Show 0), and only when the current grExmPess row has
    ''' a code in column 0. Setting Col keeps the current Row, so the check is on the row last
    ''' clicked.
    ''' </summary>
    Private Sub cmdEmissaoAso_Click() Handles cmdEmissaoAso.Click
        Dim oFormu As New f76ExColAtestSauOcupNew
        With Me.grExmPess
            .Col = 0
            ' A blank code means the header or the spare empty row is current, so nothing opens.
            If Trim(.Text) <> "" Then
                Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass
                oFormu.Show(0, Nothing)
                VB6Methods.DoEvents6()
                Me.Refresh()
                Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
            End If
        End With
    End Sub

    ''' <summary>
    ''' Before opening the audiometric screen, the toolbar goes back to its person-level state: only
    ''' Incluir, plus Imprimir for doctors. The screen itself opens modeless.
    ''' </summary>
    Private Sub cmdExmAudiometrico_Click() Handles cmdExmAudiometrico.Click
        Dim oFormu As New f76ExameAudiometricoIndividual
        Me.CRTBAR1.CR_SetBotao(crEnumTBBotoes.CR_TBExclui, crEnumTBBotaoStatus.CR_TBBotaoOculto)
        Me.CRTBAR1.CR_SetBotao(crEnumTBBotoes.CR_TBCancela, crEnumTBBotaoStatus.CR_TBBotaoOculto)
        Me.CRTBAR1.CR_SetBotao(crEnumTBBotoes.CR_TBEdita, crEnumTBBotaoStatus.CR_TBBotaoOculto)
        Me.CRTBAR1.CR_SetBotao(crEnumTBBotoes.CR_TBInclui, crEnumTBBotaoStatus.CR_TBBotaoHabilitado)
        If O_UsuarioMedico = True Then
            Me.CRTBAR1.CR_SetBotao(crEnumTBBotoes.CR_TBImprime, crEnumTBBotaoStatus.CR_TBBotaoHabilitado)
        Else
            Me.CRTBAR1.CR_SetBotao(crEnumTBBotoes.CR_TBImprime, crEnumTBBotaoStatus.CR_TBBotaoOculto)
        End If
        ' Both exam buttons stay off until the next grExmPess_Click on a row whose type enables
        ' them again.
        Me.cmdParExmOcup.Enabled = False
        Me.cmdExmAudiometrico.Enabled = False
        With Me.grExmPess
            .Col = 0
            If Trim(.Text) <> "" Then
                Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass
                oFormu.Show(0, Nothing)
                VB6Methods.DoEvents6()
                Me.Refresh()
                Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
            End If
        End With
    End Sub

    ''' <summary>
    ''' Same toolbar reset as the audiometric button, but the clinical evaluation screen opens
    ''' modally, so the cursor is restored only after it closes.
    ''' </summary>
    Private Sub cmdParExmOcup_Click() Handles cmdParExmOcup.Click
        Dim objForm As New f76AvalClinica
        Me.CRTBAR1.CR_SetBotao(crEnumTBBotoes.CR_TBExclui, crEnumTBBotaoStatus.CR_TBBotaoOculto)
        Me.CRTBAR1.CR_SetBotao(crEnumTBBotoes.CR_TBCancela, crEnumTBBotaoStatus.CR_TBBotaoOculto)
        Me.CRTBAR1.CR_SetBotao(crEnumTBBotoes.CR_TBEdita, crEnumTBBotaoStatus.CR_TBBotaoOculto)
        Me.CRTBAR1.CR_SetBotao(crEnumTBBotoes.CR_TBInclui, crEnumTBBotaoStatus.CR_TBBotaoHabilitado)
        If O_UsuarioMedico = True Then
            Me.CRTBAR1.CR_SetBotao(crEnumTBBotoes.CR_TBImprime, crEnumTBBotaoStatus.CR_TBBotaoHabilitado)
        Else
            Me.CRTBAR1.CR_SetBotao(crEnumTBBotoes.CR_TBImprime, crEnumTBBotaoStatus.CR_TBBotaoOculto)
        End If
        Me.cmdParExmOcup.Enabled = False
        Me.cmdExmAudiometrico.Enabled = False
        With Me.grExmPess
            .Col = 0
            If Trim(.Text) <> "" Then
                Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass
                ' The screen opens only when the database has the savObservacao1 column in
                ' SAU_AVALIACAO. Otherwise the user is told which update service to run.
                If f77ExisteColunaTabela("SAU_AVALIACAO", "savObservacao1") = True Then
                    objForm.Show(1, Nothing)
                Else
                    VB6Methods.MsgBox6("Execute o Serviço de Atualização nº 783!", MsgBoxStyle.Exclamation, Nothing)
                End If
                VB6Methods.DoEvents6()
                Me.Refresh()
                Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
            End If
        End With
    End Sub

    ''' <summary>
    ''' Handler for the cmdPLst control array; Index selects the picklist case and is stored in
    ''' PL1.Indice, so PL1_Change gets the same number back. Choosing a filter first clears the exam
    ''' grid and resets the person selector, so a person must be picked again afterwards.
    ''' </summary>
    Private Sub cmdPLst_Click(ByRef Index As Short)
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
        Me.CRTBAR1.CR_SetBotao(crEnumTBBotoes.CR_TBExclui, crEnumTBBotaoStatus.CR_TBBotaoOculto)
        Me.CRTBAR1.CR_SetBotao(crEnumTBBotoes.CR_TBCancela, crEnumTBBotaoStatus.CR_TBBotaoOculto)
        Me.CRTBAR1.CR_SetBotao(crEnumTBBotoes.CR_TBEdita, crEnumTBBotaoStatus.CR_TBBotaoOculto)
        Me.CRTBAR1.CR_SetBotao(crEnumTBBotoes.CR_TBInclui, crEnumTBBotaoStatus.CR_TBBotaoOculto)
        Me.grExmPess.Clear()
        Call sMontaCabec()
        Me.CRMATR1.CR_Reset()
        ' Configura Picklist
        Me.PL1.DBClasse = CR77LibLogin.HSIS.BDClasse
        Me.PL1.DBConexao = CR77LibLogin.HSIS.BDConexao
        Me.PL1.Indice = Index
        Select Case Index
            Case 0 ' Exame Médico
                Me.PL1.Tipo = CRPLst80.crEnumTipoPickList.CR_PLTab
                Me.PL1.Titulo = "Exames Médicos"
                Me.PL1.Campo1 = "exmCodExameMedico"
                Me.PL1.Campo2 = "exmDenominacao"
                ' From pack 24 on, only exams whose exmHabilitado is 0 or null are offered; older
                ' packs list every exam of the exam company.
                If oModObj.fGetNroPackAtual() >= 24 Then
                    ' Single quotes in the company code are doubled before the code is placed in
                    ' the SQL text, so a code with one apostrophe reaches the query with two.
                    Me.PL1.Sql = "EXAME_MEDICO WHERE exmCodEmpresa='" & Replace(CR77Lib.P_EmpExMed, "'", "''") & "' AND (exmHabilitado = 0 OR exmHabilitado Is Null)"
                Else
                    Me.PL1.Sql = "EXAME_MEDICO WHERE exmCodEmpresa='" & Replace(CR77Lib.P_EmpExMed, "'", "''") & "'"
                End If
                Me.PL1.SqlOrdCod = "ORDER BY exmCodExameMedico ASC"
        End Select
        ' Exibe o Picklist
        Me.PL1.Ativa()
    End Sub

    ''' <summary>
    ''' Passes selector errors to the shared error display with the fixed title "Seleção de
    ''' Matrícula"; the user's reply is not used.
    ''' </summary>
    Private Sub CRMATR1_Erro(ByVal CodErro As Integer, ByVal Descricao As String, ByVal Onde As String, ByVal Tipo As Short) Handles CRMATR1.Erro
        Dim Resp As Short
        Resp = oErr.CR_ExibeErros(CodErro, Descricao, 16, "Seleção de Matrícula", Tipo)
    End Sub
    ''' <summary>
    ''' Raised when the person selector finishes. On success it copies the chosen person into the
    ''' P_exp values, enables Incluir, loads both grids and the photo. On failure it clears the
    ''' person state and the grid. DoEvents runs first so pending paint messages are handled before
    ''' the grids are rebuilt.
    ''' </summary>
    Private Sub CRMATR1_Resposta(ByVal Status As Boolean) Handles CRMATR1.Resposta
        VB6Methods.DoEvents6()
        If Status = True Then
            P_expCodPessoa = CRMATR1.CR_oCodPessoa
            P_expNroFilial = CRMATR1.CR_oNroFilial
            P_expMatricula = CRMATR1.CR_oMatricula
            P_expNomePessoa = CRMATR1.CR_oNomePessoa
            P_expLotacao = CRMATR1.CR_oCodLotacao
            Me.CRTBAR1.CR_SetBotao(crEnumTBBotoes.CR_TBInclui, crEnumTBBotaoStatus.CR_TBBotaoHabilitado)
            Call sMostraGrid()
            Me.grExmPess.Enabled = True
            With Me.CRFoto1
                .CR_iCodPessoa = P_expCodPessoa
                .CR_BuscaFoto()
            End With
        Else
            ' -1 marks that no person is chosen; PL1_Change sets 0 instead when a new filter is
            ' picked.
            P_expCodPessoa = -1
            P_expNroFilial = 0
            P_expNomePessoa = ""
            P_expLotacao = ""
            Me.CRFoto1.CR_LimpaFoto()
            ' Clicking Cancelar through the toolbar runs the CANCELA branch, which hides edit
            ' buttons and disables the exam buttons.
            Me.CRTBAR1.CR_ClicaBotao(crEnumTBBotoes.CR_TBCancela)
            Me.grExmPess.Clear()
            Me.grExmPess.Enabled = False
            Call sMontaCabec()
        End If
    End Sub
    ''' <summary>
    ''' Dispatches on the toolbar button Key. Every branch that changes data first checks the
    ''' ExMedIndiv privilege and leaves quietly when it is denied. Any run-time error goes to
    ''' CRTBAR1_ClicadoErr, which shows it and resumes at Sair to restore the cursor.
    ''' </summary>
    Private Sub CRTBAR1_Clicado(ByVal Button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        On Error GoTo CRTBAR1_ClicadoErr
        Select Case Button.Key
            Case "SAI"
                VB6Methods.Unload6(Me)
                Exit Sub
            Case "INCLUI"
                If CR_f76ChecaUsrPriv(O_Priv.ExMedIndiv, crEnumPrivilegios.CR_Alteracao, 0) = False Then
                    Exit Sub
                End If
                ' Mode 0 opens the edit screen for a new exam. When the modal screen closes,
                ' sMostraGrid reloads both grids so new records and new due states show up.
                P_expModoAbre = 0
                Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass
                My.Forms.f76ExamePorColabEditaNew.Show(1, Nothing)
                VB6Methods.DoEvents6()
                Me.Refresh()
                Call sMostraGrid()
            Case "EDITA"
                With Me.grExmPess
                    .Col = 0
                    ' A blank code cell means no exam row is chosen, so editing stops before any
                    ' privilege check or toolbar change.
                    If Trim(.Text) = "" Then Exit Sub
                    If CR_f76ChecaUsrPriv(O_Priv.ExMedIndiv, crEnumPrivilegios.CR_Alteracao, 0) = False Then Exit Sub
                    Me.CRTBAR1.CR_SetBotao(crEnumTBBotoes.CR_TBExclui, crEnumTBBotaoStatus.CR_TBBotaoOculto)
                    Me.CRTBAR1.CR_SetBotao(crEnumTBBotoes.CR_TBCancela, crEnumTBBotaoStatus.CR_TBBotaoOculto)
                    Me.CRTBAR1.CR_SetBotao(crEnumTBBotoes.CR_TBEdita, crEnumTBBotaoStatus.CR_TBBotaoOculto)
                    Me.CRTBAR1.CR_SetBotao(crEnumTBBotoes.CR_TBInclui, crEnumTBBotaoStatus.CR_TBBotaoHabilitado)
                    Me.cmdEmissaoAso.Enabled = False
                    Me.cmdDocumentos.Enabled = False
                    P_expCodExame = .Text
                    P_expCodStr1 = .Text
                    .Col = 3
                    P_expData = .Text
                    ' Mode 1 means editing the existing exam whose code and date (column 3) were
                    ' just copied into P_expCodExame, P_expCodStr1 and P_expData.
                    P_expModoAbre = 1
                    Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass
                    My.Forms.f76ExamePorColabEditaNew.Show(1, Nothing)
                    VB6Methods.DoEvents6()
                    Me.Refresh()
                    Call sMostraGrid()
                End With
            Case "EXCLUI"
                ' Deletion needs the separate CR_Exclusao privilege. The toolbar is reset to
                ' person level before the question, so a No answer also leaves the row unselected.
                If CR_f76ChecaUsrPriv(O_Priv.ExMedIndiv, crEnumPrivilegios.CR_Exclusao, 0) = False Then Exit Sub
                Me.CRTBAR1.CR_SetBotao(crEnumTBBotoes.CR_TBExclui, crEnumTBBotaoStatus.CR_TBBotaoOculto)
                Me.CRTBAR1.CR_SetBotao(crEnumTBBotoes.CR_TBEdita, crEnumTBBotaoStatus.CR_TBBotaoOculto)
                Me.CRTBAR1.CR_SetBotao(crEnumTBBotoes.CR_TBCancela, crEnumTBBotaoStatus.CR_TBBotaoOculto)
                Me.CRTBAR1.CR_SetBotao(crEnumTBBotoes.CR_TBInclui, crEnumTBBotaoStatus.CR_TBBotaoHabilitado)
                Me.cmdEmissaoAso.Enabled = False
                Me.cmdDocumentos.Enabled = False
                ' Only a Yes in the confirmation dialog goes on; any other answer ends the branch
                ' with no change.
                If oErr.CR_Msg(12, 292, "Exclusão") = System.Windows.Forms.DialogResult.Yes Then
                    Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass
                    With Me.grExmPess
                        .Col = 0
                        P_expCodStr1 = .Text
                        .Col = 3
                        P_expData = .Text
                    End With
                    ' The record is found by person, exam date and exam code; the code and date
                    ' come from columns 0 and 3 of the current row.
                    With oExMdPes
                        .CodPessoa = P_expCodPessoa
                        .DataExame = P_expData
                        .CodExameMedico = P_expCodStr1
                        .Exclui()
                        ' The matching cost record is deleted only after the exam itself was
                        ' removed (Retorno 0), and only when the cost table has the P_EmpExMed
                        ' column. The audit entry and the grid reload also happen only on success.
                        If .Retorno = 0 Then
                            If f77ExisteColunaTabela("SAU_EXAME_MEDICO_CUSTO_PESSOA", "P_EmpExMed") = True Then
                                Dim oExMdCstPe As New o77CadCustoExamePessoa
                                With oExMdCstPe
                                    .BDClasse = CR77LibLogin.HSIS.BDClasse
                                    .BDConexao = CR77LibLogin.HSIS.BDConexao
                                    .P_EmpExMed = CR77Lib.P_EmpExMed
                                    .CodExameMedico = P_expCodStr1
                                    .CodPessoa = P_expCodPessoa
                                    .DataExame = P_expData
                                    .Exclui(0)
                                End With
                            End If
                            'Loga o Evento de Exclusão
                            oAudit.CR_Registra("Exame Médicos por Colab./Candidato/Exclui/Matr./Data/Exame: " & P_expMatricula & "/" & P_expData & "/" & P_expCodStr1)
                            ' Reloading after the audit line drops the deleted row and may turn
                            ' its map entry into Ausente or Vencido.
                            Call sMostraGrid()
                        End If
                    End With
                    Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
                End If
            ' Returns to the person-level state: edit buttons hidden, Incluir shown, and the four
            ' row-level buttons disabled until another row is clicked.
            Case "CANCELA"
                Me.CRTBAR1.CR_SetBotao(crEnumTBBotoes.CR_TBExclui, crEnumTBBotaoStatus.CR_TBBotaoOculto)
                Me.CRTBAR1.CR_SetBotao(crEnumTBBotoes.CR_TBCancela, crEnumTBBotaoStatus.CR_TBBotaoOculto)
                Me.CRTBAR1.CR_SetBotao(crEnumTBBotoes.CR_TBEdita, crEnumTBBotaoStatus.CR_TBBotaoOculto)
                Me.CRTBAR1.CR_SetBotao(crEnumTBBotoes.CR_TBInclui, crEnumTBBotaoStatus.CR_TBBotaoHabilitado)
                Me.cmdEmissaoAso.Enabled = False
                Me.cmdDocumentos.Enabled = False
                Me.cmdParExmOcup.Enabled = False
                Me.cmdExmAudiometrico.Enabled = False
            ' Printing needs the CR_Impressao privilege; the print screen opens modeless.
            Case "IMPRIME"
                If CR_f76ChecaUsrPriv(O_Priv.ExMedIndiv, crEnumPrivilegios.CR_Impressao, 0) = False Then Exit Sub
                Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass
                My.Forms.f76ExamePorColaboradorImprime.Show(0, Nothing)
                VB6Methods.DoEvents6()
                Me.Refresh()
                Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
        End Select
' Common exit: SAI has already unloaded and left, and every other path, including the error path,
' restores the default cursor here.
Sair:
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub
' Shows the error with the fixed title "Operação", then goes on at Sair whatever the user answers.
CRTBAR1_ClicadoErr:
        Dim Resp As Short
        Resp = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
        Resume Sair
    End Sub

    ''' <summary>
    ''' Runs each time the form is activated. It sets the selector filters again, warns if the
    ''' database lacks the expESCodCNES column, reads the candidate option and restarts the
    ''' selector, so returning from another screen brings back the same selector setup.
    ''' </summary>
    Private Sub Form_Activate() Handles MyBase.Activate
        With CRLibMatric.MATRIC
            .Cadastro = CRSelMat80.crEnumTipoCadastro.CR_TipoCadastro
            .Pessoa = CRSelMat80.crEnumTipoPessoa.CR_TipoPessoa
            .Situacao = CRSelMat80.crEnumUltimaSituacao.CR_SituacaoAtual
            .PermiteSelecao = True
        End With

        If oModObj.CR_f77ExisteColunaTabela("EXAME_MEDICO_PESSOA", "expESCodCNES") = False Then
            VB6Methods.MsgBox6("Por favor, execute o serviço de atualização 675", MsgBoxStyle.Critical, "Crítica")
        End If

        Me.cmdDocumentos.Visible = True

        ' Option 0 selects people with Candidato 0; the other option selects candidates (1). The
        ' same value goes into P_expCandidato for the rest of the form.
        If Me.opCand(0).Value = True Then
            P_expCandidato = 0
            CRLibMatric.MATRIC.Candidato = 0
        Else
            P_expCandidato = 1
            CRLibMatric.MATRIC.Candidato = 1
        End If

        ' Starts the selector with these filters; its outcome arrives in CRMATR1_Resposta or
        ' CRMATR1_Erro.
        Call CRLibMatric.CR_fStartMATRIC(CRMATR1)
    End Sub

    ' Joined to MyBase.Load by the constructor.
    Private Sub Form_Load()
        ' Runs before On Error Resume Next, so a failure here is not skipped.
        Call setaHelpContextID(Me)
        ' Setup errors are skipped and the following lines still run.
        On Error Resume Next

        Me.Icon = FMDI.Icon
        Call CR_s76CenterForm(Me)

        CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
        ' Incluir appears when a person is picked, Editar/Excluir/Cancelar when an exam row is;
        ' printing is for doctors, as the other buttons of this screen set it.
        CRTBAR1.CR_SetBarra("0000001")
        ' Only users flagged as doctors keep the Imprimir button at load time.
        If O_UsuarioMedico = False Then
            Me.CRTBAR1.CR_SetBotao(crEnumTBBotoes.CR_TBImprime, crEnumTBBotaoStatus.CR_TBBotaoOculto)
        End If

        ' oExMdPes takes the session connection, database class and CustomID once here; every
        ' later use in the form relies on this.
        With oExMdPes
            .BD = HSIS.BDConexao
            .TipoBanco = HSIS.BDClasse
            .CodCustom = HSIS.CustomID
        End With

        ' The map of exams due is checked against this reference date.
        Me.txeDtVerif.Text = VB6Methods.Format6(Today, "dd/mm/yyyy", 0, 0)

        ' sMontaCabec names 22 columns (0 to 21).
        Me.grExmPess.Cols = 22
        ' The map header is written as well, so both grids show their titles before any person is
        ' chosen.
        Call sMontaCabec()
        Call sMontaCabecExmMap()
        ' The exam grid stays disabled until CRMATR1_Resposta enables it for a chosen person.
        Me.grExmPess.Enabled = False
        Me.txObserv.Text = ""
    End Sub

    ''' <summary>
    ''' Only moves the cursor to hourglass and back; errors are ignored, so unloading is never
    ''' cancelled here.
    ''' </summary>
    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        On Error Resume Next
        Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
    End Sub

    ''' <summary>
    ''' Double-clicking a map row opens the edit screen in mode 2 for that exam code. The code and
    ''' name come from the map row and no date is set, so P_expData keeps whatever it held before.
    ''' </summary>
    Private Sub grExmMap_DblClick() Handles grExmMap.DblClick
        On Error GoTo grExmMap_DblClickErr
        With Me.grExmMap
            .Col = 0
            ' The map grid also has blank rows (header or unused), and these do nothing.
            If Trim(.Text) = "" Then Exit Sub
            If CR_f76ChecaUsrPriv(O_Priv.ExMedIndiv, crEnumPrivilegios.CR_Alteracao, 0) = False Then Exit Sub
            Me.CRTBAR1.CR_SetBotao(crEnumTBBotoes.CR_TBExclui, crEnumTBBotaoStatus.CR_TBBotaoOculto)
            Me.CRTBAR1.CR_SetBotao(crEnumTBBotoes.CR_TBCancela, crEnumTBBotaoStatus.CR_TBBotaoOculto)
            Me.CRTBAR1.CR_SetBotao(crEnumTBBotoes.CR_TBEdita, crEnumTBBotaoStatus.CR_TBBotaoOculto)
            Me.CRTBAR1.CR_SetBotao(crEnumTBBotoes.CR_TBInclui, crEnumTBBotaoStatus.CR_TBBotaoHabilitado)
            Me.cmdEmissaoAso.Enabled = False
            Me.cmdDocumentos.Enabled = False
            P_expCodExame = .Text
            P_expCodStr1 = .Text
            .Col = 1
            P_expDenominacao = .Text
            P_expModoAbre = 2
            Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass
            My.Forms.f76ExamePorColabEditaNew.Show(1, Nothing)
            VB6Methods.DoEvents6()
            Me.Refresh()
            Call sMostraGrid()
        End With
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub
grExmMap_DblClickErr:
        Call oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Inclusão de Exame")
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
    End Sub

    ''' <summary>
    ''' Clicking an exam row turns on Editar, Excluir and Cancelar and hides Incluir. It copies the
    ''' row's key fields into the P_exp values and loads that exam's observation. A blank code, as
    ''' in the spare row sMostraGrid leaves at the end, acts like Cancelar.
    ''' </summary>
    Private Sub grExmPess_Click() Handles grExmPess.Click
        With Me.grExmPess
            .Col = 0
            If Trim(.Text) = "" Then
                Me.CRTBAR1.CR_ClicaBotao(crEnumTBBotoes.CR_TBCancela)
            Else
                Me.CRTBAR1.CR_SetBotao(crEnumTBBotoes.CR_TBExclui, crEnumTBBotaoStatus.CR_TBBotaoHabilitado)
                Me.CRTBAR1.CR_SetBotao(crEnumTBBotoes.CR_TBCancela, crEnumTBBotaoStatus.CR_TBBotaoHabilitado)
                Me.CRTBAR1.CR_SetBotao(crEnumTBBotoes.CR_TBEdita, crEnumTBBotaoStatus.CR_TBBotaoHabilitado)
                Me.CRTBAR1.CR_SetBotao(crEnumTBBotoes.CR_TBInclui, crEnumTBBotaoStatus.CR_TBBotaoOculto)
                ' ASO and Documentos are enabled only for users with the EmisASO inclusion
                ' privilege; without it they keep their earlier state.
                If CR_f76ChecaUsrPriv(O_Priv.EmisASO, crEnumPrivilegios.CR_Inclusao, 1) = True Then
                    Me.cmdEmissaoAso.Enabled = True
                    Me.cmdDocumentos.Enabled = True
                End If
                P_expCodExame = .Text
                P_expCodStr1 = .Text
                .Col = 1
                P_expDenominacao = .Text
                .Col = 2
                ' Column 2 holds the text from O_SAU.T_fTipoExame, so these string tests depend on
                ' that function returning exactly "Ocupacional" or "Audiométrico".
                If .Text = "Ocupacional" Then
                    If O_UsuarioMedico = True Then
                        Me.cmdParExmOcup.Enabled = True
                    End If
                Else
                    Me.cmdParExmOcup.Enabled = False
                End If
                ' An audiometric row gives doctors both buttons, evaluation and audiometry, and
                ' gives anyone else neither.
                If .Text = "Audiométrico" Then
                    If O_UsuarioMedico = True Then
                        Me.cmdExmAudiometrico.Enabled = True
                        Me.cmdParExmOcup.Enabled = True
                    Else
                        Me.cmdExmAudiometrico.Enabled = False
                        Me.cmdParExmOcup.Enabled = False
                    End If
                Else
                    Me.cmdExmAudiometrico.Enabled = False
                End If
                .Col = 3
                P_expData = .Text
                .Col = 4
                P_expDataVecto = .Text
                .Col = 5
                P_expTpExmOcup = .Text
                ' GetObserv is read by person, date and code, the same key used for deletion.
                With oExMdPes
                    .CodPessoa = P_expCodPessoa
                    .DataExame = P_expData
                    .CodExameMedico = P_expCodStr1
                    Me.txObserv.Text = .GetObserv()
                End With
                ' Stretching the selection to the last column highlights the whole row.
                .ColSel = .Cols - 1
            End If
        End With
    End Sub

    ''' <summary>
    ''' Double-clicking an exam row does the same as the Editar toolbar button: mode 1, same
    ''' privilege, same fields, then a reload.
    ''' </summary>
    Private Sub grExmPess_DblClick() Handles grExmPess.DblClick
        On Error GoTo grExmPess_DblClickErr
        With Me.grExmPess
            .Col = 0
            If Trim(.Text) = "" Then Exit Sub
            If CR_f76ChecaUsrPriv(O_Priv.ExMedIndiv, crEnumPrivilegios.CR_Alteracao, 0) = False Then Exit Sub
            Me.CRTBAR1.CR_SetBotao(crEnumTBBotoes.CR_TBExclui, crEnumTBBotaoStatus.CR_TBBotaoOculto)
            Me.CRTBAR1.CR_SetBotao(crEnumTBBotoes.CR_TBCancela, crEnumTBBotaoStatus.CR_TBBotaoOculto)
            Me.CRTBAR1.CR_SetBotao(crEnumTBBotoes.CR_TBEdita, crEnumTBBotaoStatus.CR_TBBotaoOculto)
            Me.CRTBAR1.CR_SetBotao(crEnumTBBotoes.CR_TBInclui, crEnumTBBotaoStatus.CR_TBBotaoHabilitado)
            Me.cmdEmissaoAso.Enabled = False
            Me.cmdDocumentos.Enabled = False
            P_expCodExame = .Text
            P_expCodStr1 = .Text
            .Col = 3
            P_expData = .Text
            P_expModoAbre = 1
            Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass
            My.Forms.f76ExamePorColabEditaNew.Show(1, Nothing)
            VB6Methods.DoEvents6()
            Me.Refresh()
            Call sMostraGrid()
        End With
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub
grExmPess_DblClickErr:
        Call oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Atualização")
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
    End Sub

    ''' <summary>
    ''' Rebuilds both grids for P_expCodPessoa: the due-exam map first, then one grExmPess row per
    ''' record that oExMdPes.MontaSet returns for the exam company and the sCodExameMedico filter.
    ''' Redraw is off while the cells are written and is turned back on on every exit path.
    ''' </summary>
    Private Sub sMostraGrid()
        Dim iRow As Short
        Dim CustoExm As String = ""
        On Error GoTo Erro
        Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass
        'Exibe o Grid de Exames Médicos Mapeados'
        Call sMostragridExmMap()
        'Exibe o Grid de Exames Médicos Individuais numa Matrícula'
        Me.grExmPess.Redraw = False
        Me.grExmPess.Clear()
        Call sMontaCabec()
        Me.txObserv.Text = ""
        With oExMdPes
            .CodPessoa = P_expCodPessoa
            ' The record set is walked with LeProximo until Retorno is not 0. A non-zero Retorno
            ' straight after MontaSet means nothing matched, and the grid is left with only its
            ' header.
            .MontaSet(CR77Lib.P_EmpExMed, sCodExameMedico, 0, 0)
            If .Retorno <> 0 Then
                Me.grExmPess.Redraw = True
                Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
                Exit Sub
            End If
            ' Row 0 is the header, so data starts on row 1.
            iRow = 1
            Do While .Retorno = 0
                Me.grExmPess.Row = iRow
                Me.grExmPess.Col = 0
                Me.grExmPess.CellAlignment = 2
                Me.grExmPess.Text = .CodExameMedico
                Me.grExmPess.Col = 1
                Me.grExmPess.CellAlignment = 2
                Me.grExmPess.Text = .Denominacao
                Me.grExmPess.Col = 2
                Me.grExmPess.CellAlignment = 5
                ' The type text written here is what grExmPess_Click compares with "Ocupacional"
                ' and "Audiométrico".
                Me.grExmPess.Text = O_SAU.T_fTipoExame(.TipoExame)
                Me.grExmPess.Col = 3
                Me.grExmPess.CellAlignment = 5
                Me.grExmPess.Text = VB6Methods.Format6(.DataExame, "dd/mm/yyyy", 0, 0)
                Me.grExmPess.Col = 4
                Me.grExmPess.CellAlignment = 5
                Me.grExmPess.Text = VB6Methods.Format6(.DataVecto, "dd/mm/yyyy", 0, 0)
                Me.grExmPess.Col = 5
                Me.grExmPess.CellAlignment = 5
                ' CustoExm only holds the occupational-type text for a moment; an empty text is
                ' shown as a line of dashes.
                CustoExm = O_SAU.T_fTipoExameOcup(.TipoExameOcup)
                If CustoExm = "" Then
                    Me.grExmPess.Text = "-----------"
                Else
                    Me.grExmPess.Text = CustoExm
                End If
                Me.grExmPess.Col = 6
                Me.grExmPess.CellAlignment = 5
                Me.grExmPess.Text = .Parecer
                Me.grExmPess.Col = 7
                Me.grExmPess.CellAlignment = 2
                ' Column 6 keeps the raw Parecer code, and column 7 shows its description from the
                ' PARECMED characteristic table.
                Me.grExmPess.Text = oModObj.CR_fGetDescrCarac("PARECMED", .Parecer)
                Me.grExmPess.Col = 8
                Me.grExmPess.CellAlignment = 5
                ' InterCpl 1 and 2 have short labels; any other value, zero included, shows
                ' dashes.
                If .InterCpl = 1 Then
                    Me.grExmPess.Text = "E.E."
                ElseIf .InterCpl = 2 Then
                    Me.grExmPess.Text = "S.C."
                Else
                    Me.grExmPess.Text = "-----------"
                End If
                Me.grExmPess.Col = 9
                Me.grExmPess.CellAlignment = 8
                ' The cost is shown with grouping and two decimals, for example 1234.5 becomes
                ' 1,234.50 (the separators follow the regional settings).
                Me.grExmPess.Text = VB6Methods.Format6(.CustoExame, "#,###,##0.00", 0, 0)
                Me.grExmPess.Col = 10
                Me.grExmPess.CellAlignment = 5
                Me.grExmPess.Text = .CodEmpresa
                Me.grExmPess.Col = 11
                Me.grExmPess.CellAlignment = 5
                Me.grExmPess.Text = .NroFilial
                Me.grExmPess.Col = 12
                Me.grExmPess.CellAlignment = 5
                Me.grExmPess.Text = .CodLotacao
                Me.grExmPess.Col = 13
                Me.grExmPess.CellAlignment = 5
                Me.grExmPess.Text = .NroMatrExterno
                Me.grExmPess.Col = 14
                Me.grExmPess.CellAlignment = 5
                Me.grExmPess.Text = .NroRegistro
                Me.grExmPess.Col = 15
                Me.grExmPess.CellAlignment = 5
                ' Any non-zero IdRelRisco shows "Sim".
                If .IdRelRisco = 0 Then
                    Me.grExmPess.Text = "Não"
                Else
                    Me.grExmPess.Text = "Sim"
                End If
                ' txObserv is overwritten on each row, so after the loop it holds the observation
                ' of the last exam listed until a row is clicked.
                txObserv.Text = .Observacao
                Me.grExmPess.Col = 16
                Me.grExmPess.CellAlignment = 5
                ' The coded result columns 16 to 19 map 1 and 2 to short labels; other values show
                ' "NA" for Ref./Seq. and an empty cell for the others.
                If .ExameRefSeq = 1 Then
                    Me.grExmPess.Text = "Ref"
                Else
                    If .ExameRefSeq = 2 Then
                        Me.grExmPess.Text = "Seq"
                    Else
                        Me.grExmPess.Text = "NA"
                    End If
                End If
                Me.grExmPess.Col = 17
                Me.grExmPess.CellAlignment = 5
                If .ResNorAlt = 1 Then
                    Me.grExmPess.Text = "Nor"
                Else
                    If .ResNorAlt = 2 Then
                        Me.grExmPess.Text = "Alt"
                    Else
                        Me.grExmPess.Text = ""
                    End If
                End If
                Me.grExmPess.Col = 18
                Me.grExmPess.CellAlignment = 5
                If .ResEstAgr = 1 Then
                    Me.grExmPess.Text = "Est"
                Else
                    If .ResEstAgr = 2 Then
                        Me.grExmPess.Text = "Agrav"
                    Else
                        Me.grExmPess.Text = ""
                    End If
                End If
                Me.grExmPess.Col = 19
                Me.grExmPess.CellAlignment = 5
                If .ResOcupNaoOcup = 1 Then
                    Me.grExmPess.Text = "Sim"
                Else
                    If .ResOcupNaoOcup = 2 Then
                        Me.grExmPess.Text = "Não"
                    Else
                        Me.grExmPess.Text = ""
                    End If
                End If
                Me.grExmPess.Col = 20
                Me.grExmPess.CellAlignment = 2
                Me.grExmPess.Text = .Analise
                Me.grExmPess.Col = 21
                Me.grExmPess.CellAlignment = 2
                Me.grExmPess.Text = .MatBiologico
                iRow = iRow + 1
                ' The grid grows one row at a time and keeps a blank row after the last record.
                ' Example: with 2 rows, writing row 1 makes iRow 2, 2 > 1, so Rows becomes 3 and
                ' row 2 stays empty.
                If iRow > Me.grExmPess.Rows - 1 Then
                    Me.grExmPess.Rows = iRow + 1
                End If
                .LeProximo()
            Loop
        End With
        Me.grExmPess.Redraw = True
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub
' CR_TrataErros returning 5 resumes at the statement after the failing one, so the rest of the
' grid is still filled. Any other answer stops filling and restores redraw and the cursor.
Erro:
        Dim Resp As Short
        Resp = oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Exibição da Tela")
        If Resp = 5 Then
            Resume Next
        End If
        Me.grExmPess.Redraw = True
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
    End Sub
	
    ''' <summary>
    ''' Builds the due-exam map in two passes: first the exams tied to the person in oSauExmIndiv,
    ''' then the company map by branch, lotação prefix and cargo. Each exam code shows once, in the
    ''' first pass and combination that yields it. Each row is rated Ausente when no matching exam
    ''' is on record, or Vencido or OK when the due date is compared with txeDtVerif.
    ''' </summary>
    Private Sub sMostragridExmMap()
        Dim i, j, k, l, iNroQuebras As Short
        Dim iNroPosicoes() As Short
        Dim sDataUltExOcup As String = ""
        Dim iPeriodEx As Short
        Dim sCodPescEx As String = ""
        Dim iNroVencAusen As Short
        Dim iTipoExame As Short

        Dim sCodEx As String = ""
        Dim sDenomEx As String = ""
        Dim sTextoEx As String = ""
        Dim stMapaExameEmpresa() As String
        Dim sCargoPessoa As String = ""
        Dim sLotacao As String = ""
        Dim sDtAdmissao As String = ""
        Dim sDtNascimento As String = ""
        Dim iSexo As Short
        Dim iFilial As Short
        Dim iQtdReg As Short = 0
        Dim bClienteEspecifico As Boolean
        Dim sAuxCampoUsuario As String = ""
        Dim iRetorno As Short
        'Controle de Erros
        On Error GoTo Erro
        ' stMapaExameEmpresa lists the exam codes already handled. Slot 0 is never used, so UBound
        ' equals the number of codes stored.
        ReDim stMapaExameEmpresa(0)
        Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass
        Me.grExmMap.Redraw = False
        With Me.grExmMap
            .Clear()
        End With
        Call sMontaCabecExmMap()
        With oModObj
            iNroQuebras = .CR_f76LotacaoNroQuebras()
        End With
        ' Nro. de Quebras da Lotação Nro. de posições
        If iNroQuebras = 0 Then
            ' With no lotação breaks set up, a message is shown and the map stays empty apart from
            ' its header.
            iRetorno = oErr.CR_Msg(606, 16, "Crítica")
        Else
            ' Break positions are stored in reverse order. With 3 breaks, iNroPosicoes(1) holds
            ' the positions of break 3, (2) of break 2 and (3) of break 1, and the second pass
            ' tries lotação prefixes in that order.
            ReDim iNroPosicoes(iNroQuebras)
            For k = 1 To iNroQuebras
                iNroPosicoes(k) = oModObj.CR_f76LotacaoNroPosicoes(iNroQuebras - k + 1)
            Next k
            'Carrega o Cargo Ocupado pela PESSOA'
            sCargoPessoa = oModObj.CR_f76GetCodCargoPessoa(P_expCodPessoa)
            ' Admission, birth date, branch, lotação and sex are read once for the person and used
            ' by every rating below.
            sDtAdmissao = oModObj.CR_fGetDtAdm(P_expCodPessoa)
            sDtNascimento = oModObj.CR_fGetDtNascim(P_expCodPessoa)
            iFilial = oModObj.CR_fGetFilialPessoa(P_expCodPessoa)
            sLotacao = oModObj.CR_fGetCodLotPessoa(P_expCodPessoa)
            iSexo = oModObj.CR_fGetSexo(P_expCodPessoa)

            ' Only for one CustomID value, and only when the person's user field 37 holds a number
            ' above 0, the company-map pass replaces the configured intervals with 12 months; the
            ' individual pass ignores the flag.
            If CR77LibLogin.HSIS.CustomID = "CST0068" Then
                iRetorno = oModObj.CR_fGetCampoUsuario(P_expCodPessoa, 37, sAuxCampoUsuario)
                If Val(sAuxCampoUsuario) > 0 Then
                    bClienteEspecifico = True
                Else
                    bClienteEspecifico = False
                End If
            Else
                bClienteEspecifico = False
            End If
            ' Counts the map rows written; IncrementaGrid increments it by reference, so the first
            ' row goes to row 1.
            iNroVencAusen = 0
            oSauMpExInd = New oSauExmIndiv
            'Carrega a Matriz com os Exames Médicos Individuais da Pessoa'
            With oSauMpExInd
                .BD = CR77LibLogin.HSIS.BDConexao
                .TipoBanco = CR77LibLogin.HSIS.BDClasse
                .CodPessoa = P_expCodPessoa
                ' TotalSet True and MontaSet with the exam company and the person bring back that
                ' person's individual exam map, which is walked until Retorno is not 0.
                .TotalSet = True
                .MontaSet(CR77Lib.P_EmpExMed, P_expCodPessoa)
                Do While .Retorno = 0
                    'Verifica o Nr. de Exame Médicos da Matriz'
                    For i = 1 To VB6ArrayMethods.UBound6(stMapaExameEmpresa, 1)
                        ' A code already in the list skips to the next record, so the same exam
                        ' listed twice shows once.
                        If stMapaExameEmpresa(i) = oSauMpExInd.CodExameMedico Then
                            GoTo LeExmMpInd
                        End If
                    Next i
                    ' When iSexo is 0, exams flagged Sexo 1 are skipped; for any other iSexo,
                    ' exams flagged Sexo 2 are skipped. Exams with another Sexo value apply to
                    ' everyone.
                    If iSexo = 0 Then
                        '=1 ->M=2 ->F
                        If .Sexo = 1 Then
                            GoTo LeExmMpInd
                        End If
                    Else
                        If .Sexo = 2 Then
                            GoTo LeExmMpInd
                        End If
                    End If
                    ' When no match is found, the For loop leaves i at UBound + 1, which becomes
                    ' the new slot. Example: an empty list has UBound 0, the loop does not run, i
                    ' is 1, and the code is stored in slot 1.
                    ReDim Preserve stMapaExameEmpresa(i)
                    stMapaExameEmpresa(i) = oSauMpExInd.CodExameMedico
                    sDataUltExOcup = ""
                    ' Looks through this person's records of the exam for the first one whose
                    ' Parecer is "1". Its date becomes sDataUltExOcup, and oExMdPes stays on that
                    ' record, so the DataVecto read below belongs to it.
                    With oExMdPes
                        .CodPessoa = P_expCodPessoa
                        .TotalSet = True
                        .MontaSet(CR77Lib.P_EmpExMed, oSauMpExInd.CodExameMedico, 0, 0)
                        Do While .Retorno = 0
                            If Trim(.Parecer) = "1" Then
                                Exit Do
                            Else
                                .LeProximo()
                            End If
                        Loop
                        ' Retorno 0 here means the loop stopped on a Parecer "1" record; when none
                        ' was found, the date stays empty and the exam is rated Ausente below.
                        If .Retorno = 0 Then
                            sDataUltExOcup = .DataExame
                        End If
                    End With
                    ' For one CustomID value, when RetornoExm is above 1 and both dates are valid,
                    ' the stored due date of the found record is used directly instead of being
                    ' computed.
                    If CR77LibLogin.HSIS.CustomID = "CST0080" And oExMdPes.RetornoExm > 1 And VB6Methods.IsDate6(oExMdPes.DataVecto) = True And VB6Methods.IsDate6(sDataUltExOcup) = True Then
                        ' The dates are compared as yyyy/mm/dd strings. A stored due date earlier
                        ' than the check date is Vencido, and the same day or later is OK.
                        If VB6Methods.Format6(oExMdPes.DataVecto, "yyyy/mm/dd", 0, 0) < VB6Methods.Format6(txeDtVerif.FormattedText, "yyyy/mm/dd", 0, 0) Then
                            sCodEx = oSauMpExInd.CodExameMedico
                            iTipoExame = oSauMpExInd.TipoExame
                            sDenomEx = oSauMpExInd.DenomExame
                            sTextoEx = "Vencido"
                            Call IncrementaGrid(iNroVencAusen, sCodEx, sDenomEx, iTipoExame, sTextoEx)
                        Else
                            sCodEx = oSauMpExInd.CodExameMedico
                            iTipoExame = oSauMpExInd.TipoExame
                            sDenomEx = oSauMpExInd.DenomExame
                            sTextoEx = "OK"
                            Call IncrementaGrid(iNroVencAusen, sCodEx, sDenomEx, iTipoExame, sTextoEx)
                        End If
                    Else
                        'Verifica Exame Obrigat/Individual'
                        If .TipoExame = 1 Then
                            ' For an exam with TipoExame 1 the intervals come from the person's
                            ' periodic record for that exam. If no such record exists, the exam
                            ' gets no map row at all.
                            oSauMpExPInd = New oSauExmPerIndiv
                            With oSauMpExPInd
                                .BD = CR77LibLogin.HSIS.BDConexao
                                .TipoBanco = CR77LibLogin.HSIS.BDClasse
                                .CodPessoa = P_expCodPessoa
                                .CodExameMedico = oSauMpExInd.CodExameMedico
                                .TotalSet = False
                                .MontaSet()
                                If .Retorno = 0 Then
                                    ' A periodic exam with no record having Parecer "1" is shown
                                    ' as Ausente.
                                    If sDataUltExOcup = "" Then
                                        sCodEx = oSauMpExInd.CodExameMedico
                                        iTipoExame = oSauMpExInd.TipoExame
                                        sDenomEx = oSauMpExInd.DenomExame
                                        sTextoEx = "Ausente"
                                        Call IncrementaGrid(iNroVencAusen, sCodEx, sDenomEx, iTipoExame, sTextoEx)
                                    Else
                                        ' Age in completed years on the check date. The age bands are
                                        ' under 18, 18 to 45, and 46 and over.
                                        iPeriodEx = fIdadeAnos(CDate(sDtNascimento), txeDtVerif.FormattedText)
                                        ' Picks the months for the age band and adds them to the
                                        ' last exam date. Example: age 30 uses ExmMedPer18a45, so
                                        ' with 12 months a last exam on 10/02/2023 is due on
                                        ' 10/02/2024.
                                        If iPeriodEx < 18 Then
                                            sCodPescEx = VB6VariantMethods.DateAdd6("m", .ExmMedPerMenor18, CDate(sDataUltExOcup))
                                        Else
                                            If iPeriodEx < 46 Then
                                                '>17<46
                                                sCodPescEx = VB6VariantMethods.DateAdd6("m", .ExmMedPer18a45, CDate(sDataUltExOcup))
                                            Else
                                                '>45
                                                sCodPescEx = VB6VariantMethods.DateAdd6("m", .ExmMedPerMaior45, CDate(sDataUltExOcup))
                                            End If
                                        End If
                                        ' DateDiff from the due date to the check date is positive
                                        ' only when the check date is later. Example: due
                                        ' 10/02/2024 and check 11/02/2024 give 1, so Vencido; on
                                        ' the due date itself the result is 0 and the exam is OK.
                                        If VB6VariantMethods.DateDiff6("d", CDate(sCodPescEx), txeDtVerif.FormattedText, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1) > 0 Then
                                            sCodEx = oSauMpExInd.CodExameMedico
                                            iTipoExame = oSauMpExInd.TipoExame
                                            sDenomEx = oSauMpExInd.DenomExame
                                            sTextoEx = "Vencido"
                                            Call IncrementaGrid(iNroVencAusen, sCodEx, sDenomEx, iTipoExame, sTextoEx)
                                        Else
                                            sCodEx = oSauMpExInd.CodExameMedico
                                            iTipoExame = oSauMpExInd.TipoExame
                                            sDenomEx = oSauMpExInd.DenomExame
                                            sTextoEx = "OK"
                                            Call IncrementaGrid(iNroVencAusen, sCodEx, sDenomEx, iTipoExame, sTextoEx)
                                        End If
                                    End If
                                Else
                                    ' Executa 1 Exame Medico Periodico Obrigat.NÃO CONTROLAMOS O INDIV., QUANDO NÃO HÁ CONTROLE POR PERÍODICO!
                                    oSauMpExPInd = Nothing
                                End If
                            End With
                        Else
                            ' A non-periodic exam uses the interval on its own map record; with no
                            ' record having Parecer "1" it is Ausente.
                            If sDataUltExOcup = "" Then
                                sCodEx = oSauMpExInd.CodExameMedico
                                iTipoExame = oSauMpExInd.TipoExame
                                sDenomEx = oSauMpExInd.DenomExame
                                sTextoEx = "Ausente"
                                Call IncrementaGrid(iNroVencAusen, sCodEx, sDenomEx, iTipoExame, sTextoEx)
                            Else
                                ' Every periodicity code except 10 goes through fVerifVenc. Code
                                ' 10 uses the age-band month counts on the exam record instead.
                                If .PeriodExCompl <> 10 Then
                                    ' fVerifVenc returns 1 for past due and 0 for still valid; its
                                    ' due date lands in sCodPescEx.
                                    iPeriodEx = fVerifVenc(sDataUltExOcup, .PeriodExCompl, sDtAdmissao, sCodPescEx)
                                    If iPeriodEx = 1 Then
                                        sCodEx = oSauMpExInd.CodExameMedico
                                        iTipoExame = oSauMpExInd.TipoExame
                                        sDenomEx = oSauMpExInd.DenomExame
                                        sTextoEx = "Vencido"
                                        Call IncrementaGrid(iNroVencAusen, sCodEx, sDenomEx, iTipoExame, sTextoEx)
                                    Else
                                        sCodEx = oSauMpExInd.CodExameMedico
                                        iTipoExame = oSauMpExInd.TipoExame
                                        sDenomEx = oSauMpExInd.DenomExame
                                        sTextoEx = "OK"
                                        Call IncrementaGrid(iNroVencAusen, sCodEx, sDenomEx, iTipoExame, sTextoEx)
                                    End If
                                Else
                                    ' With code 10, an age band whose month count is 0 leaves the
                                    ' exam out of the map entirely. The bands checked are under
                                    ' 18, 18 to 45, and over 45.
                                    iPeriodEx = fIdadeAnos(CDate(sDtNascimento), txeDtVerif.FormattedText)
                                    If iPeriodEx < 18 And oSauMpExInd.ExmMedCplMenor18 = 0 Then
                                        GoTo LeExmMpInd
                                    End If
                                    If iPeriodEx > 17 And iPeriodEx < 46 And oSauMpExInd.ExmMedCpl18a45 = 0 Then
                                        GoTo LeExmMpInd
                                    End If
                                    If iPeriodEx > 45 And oSauMpExInd.ExmMedCplMaior45 = 0 Then
                                        GoTo LeExmMpInd
                                    End If
                                    ' Same due-date rule as the periodic branch: last exam plus
                                    ' the band's months, and Vencido once the check date is later.
                                    If iPeriodEx < 18 Then
                                        sCodPescEx = VB6VariantMethods.DateAdd6("m", oSauMpExInd.ExmMedCplMenor18, CDate(sDataUltExOcup))
                                    Else
                                        If iPeriodEx < 46 Then
                                            sCodPescEx = VB6VariantMethods.DateAdd6("m", oSauMpExInd.ExmMedCpl18a45, CDate(sDataUltExOcup))
                                        Else
                                            sCodPescEx = VB6VariantMethods.DateAdd6("m", oSauMpExInd.ExmMedCplMaior45, CDate(sDataUltExOcup))
                                        End If
                                    End If
                                    If VB6VariantMethods.DateDiff6("d", CDate(sCodPescEx), txeDtVerif.FormattedText, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1) > 0 Then
                                        sCodEx = oSauMpExInd.CodExameMedico
                                        iTipoExame = oSauMpExInd.TipoExame
                                        sDenomEx = oSauMpExInd.DenomExame
                                        sTextoEx = "Vencido"
                                        Call IncrementaGrid(iNroVencAusen, sCodEx, sDenomEx, iTipoExame, sTextoEx)
                                    Else
                                        sCodEx = oSauMpExInd.CodExameMedico
                                        iTipoExame = oSauMpExInd.TipoExame
                                        sDenomEx = oSauMpExInd.DenomExame
                                        sTextoEx = "OK"
                                        Call IncrementaGrid(iNroVencAusen, sCodEx, sDenomEx, iTipoExame, sTextoEx)
                                    End If
                                End If
                            End If
                        End If
                    End If
' Every skip and every rated exam of the first pass comes here to move to the next individual map
' record.
LeExmMpInd:
                    oSauMpExInd.LeProximo()
                Loop
            End With
            ' The company map pass starts with stMapaExameEmpresa kept, so exams already shown
            ' from the individual map are not repeated.
            oSauMpExInd = Nothing
            oSauMpExm = New o76SauLotCrgExm
            With oSauMpExm
                .BD = CR77LibLogin.HSIS.BDConexao
                .TipoBanco = CR77LibLogin.HSIS.BDClasse
                .CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
                'Verificar se existe 1 Mapa Genérico da Filial
                If .BuscaMapaFilialGenerica() = False Then
                    ' iRetorno, already used for earlier results, now holds how many branch values
                    ' to try: 1 for the person's branch only, 2 when a generic branch map also
                    ' exists (branch 0).
                    iRetorno = 1
                Else
                    iRetorno = 2
                End If
                'Verificar se existe 1 Mapa Genérico do Cargo
                If .BuscaMapaCargoGenerico() = False Then
                    ' iQtdReg works the same way for cargo: the person's cargo, plus cargo "0"
                    ' when a generic cargo map exists.
                    iQtdReg = 1
                Else
                    iQtdReg = 2
                End If
                ' The nesting makes at most 2 × breaks × 2 queries. Branch comes first, then the
                ' lotação prefix, then cargo, so the person's own branch and cargo are tried
                ' before the generic ones for each prefix.
                For j = 1 To iRetorno
                    If j = 1 Then
                        .NroFilial = iFilial
                    Else
                        .NroFilial = 0
                    End If
                    For l = 1 To iNroQuebras
                        ' Each query uses the leading part of the person's lotação code, cut to
                        ' the length stored for that break.
                        .CodLotacao = VB.Left(sLotacao, iNroPosicoes(l))
                        For k = 1 To iQtdReg
                            If k = 1 Then
                                .CodCargo = sCargoPessoa
                            Else
                                .CodCargo = "0"
                            End If
                            .TotalSet = False
                            .ExclExMed = 1
                            ' ExclExMed 1 and TotalSet False are set again before each query
                            ' because the same object is reused in every loop.
                            .MontaSet(CR77Lib.P_EmpLotac, CR77Lib.P_EmpExMed)
                            Do While .Retorno = 0
                                'Verifica o Nr. de Exame Médicos da Matriz'
                                For i = 1 To VB6ArrayMethods.UBound6(stMapaExameEmpresa, 1)
                                    ' This check runs across both passes and across all branch,
                                    ' prefix and cargo combinations, so the first combination that
                                    ' returns an exam decides how it is rated.
                                    If stMapaExameEmpresa(i) = oSauMpExm.CodExameMedico Then
                                        GoTo LeExmLotaCrg
                                    End If
                                Next i
                                If iSexo = 0 Then
                                    '=1 ->M=2 ->F
                                    If .Sexo = 1 Then
                                        GoTo LeExmLotaCrg
                                    End If
                                Else
                                    If .Sexo = 2 Then
                                        GoTo LeExmLotaCrg
                                    End If
                                End If
                                ' Same append rule as in the first pass: i ends at UBound + 1
                                ' after an unmatched search.
                                ReDim Preserve stMapaExameEmpresa(i)
                                stMapaExameEmpresa(i) = oSauMpExm.CodExameMedico
                                sDataUltExOcup = ""
                                With oExMdPes
                                    .CodPessoa = P_expCodPessoa
                                    .TotalSet = True
                                    .MontaSet(CR77Lib.P_EmpExMed, oSauMpExm.CodExameMedico, 0, 0)
                                    Do While .Retorno = 0
                                        If Trim(.Parecer) = "1" Then
                                            Exit Do
                                        Else
                                            .LeProximo()
                                        End If
                                    Loop
                                    If .Retorno = 0 Then
                                        sDataUltExOcup = .DataExame
                                    End If
                                End With
                                ' Same stored-due-date shortcut as the first pass, for the same
                                ' CustomID value.
                                If CR77LibLogin.HSIS.CustomID = "CST0080" And oExMdPes.RetornoExm > 1 And VB6Methods.IsDate6(oExMdPes.DataVecto) = True And VB6Methods.IsDate6(sDataUltExOcup) = True Then
                                    If VB6Methods.Format6(oExMdPes.DataVecto, "yyyy/mm/dd", 0, 0) < VB6Methods.Format6(txeDtVerif.FormattedText, "yyyy/mm/dd", 0, 0) Then
                                        sCodEx = oSauMpExm.CodExameMedico
                                        iTipoExame = oSauMpExm.TipoExame
                                        sDenomEx = oSauMpExm.DenomExame
                                        sTextoEx = "Vencido"
                                        Call IncrementaGrid(iNroVencAusen, sCodEx, sDenomEx, iTipoExame, sTextoEx)
                                    Else
                                        sCodEx = oSauMpExm.CodExameMedico
                                        iTipoExame = oSauMpExm.TipoExame
                                        sDenomEx = oSauMpExm.DenomExame
                                        sTextoEx = "OK"
                                        Call IncrementaGrid(iNroVencAusen, sCodEx, sDenomEx, iTipoExame, sTextoEx)
                                    End If
                                Else
                                    'Verifica Exame Obrigat/Individual'
                                    If .TipoExame = 1 Then
                                        ' The periodic record is looked up with the branch,
                                        ' lotação and cargo of the map row just read, not with the
                                        ' person's own values.
                                        oSauMpExP = New o76SauLotCrgExmPer
                                        With oSauMpExP
                                            .BD = CR77LibLogin.HSIS.BDConexao
                                            .TipoBanco = CR77LibLogin.HSIS.BDClasse
                                            .CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
                                            .NroFilial = oSauMpExm.NroFilial
                                            .CodLotacao = oSauMpExm.CodLotacao
                                            .CodCargo = oSauMpExm.CodCargo
                                            .CodExameMedico = oSauMpExm.CodExameMedico
                                            .TotalSet = False
                                            .MontaSet()
                                            If .Retorno = 0 Then
                                                If sDataUltExOcup = "" Then
                                                    sCodEx = oSauMpExm.CodExameMedico
                                                    iTipoExame = oSauMpExm.TipoExame
                                                    sDenomEx = oSauMpExm.DenomExame
                                                    sTextoEx = "Ausente"
                                                    Call IncrementaGrid(iNroVencAusen, sCodEx, sDenomEx, iTipoExame, sTextoEx)
                                                Else
                                                    iPeriodEx = fIdadeAnos(CDate(sDtNascimento), txeDtVerif.FormattedText)
                                                    If iPeriodEx < 18 Then
                                                        ' With bClienteEspecifico set, every age band uses
                                                        ' 12 months instead of the configured month counts.
                                                        If bClienteEspecifico = True Then
                                                            sCodPescEx = VB6VariantMethods.DateAdd6("m", 12, CDate(sDataUltExOcup))
                                                        Else
                                                            sCodPescEx = VB6VariantMethods.DateAdd6("m", .ExmMedPerMenor18, CDate(sDataUltExOcup))
                                                        End If
                                                    Else
                                                        If iPeriodEx < 46 Then
                                                            '>17<46
                                                            If bClienteEspecifico = True Then
                                                                sCodPescEx = VB6VariantMethods.DateAdd6("m", 12, CDate(sDataUltExOcup))
                                                            Else
                                                                sCodPescEx = VB6VariantMethods.DateAdd6("m", .ExmMedPer18a45, CDate(sDataUltExOcup))
                                                            End If
                                                        Else
                                                            '>45
                                                            If bClienteEspecifico = True Then
                                                                sCodPescEx = VB6VariantMethods.DateAdd6("m", 12, CDate(sDataUltExOcup))
                                                            Else
                                                                sCodPescEx = VB6VariantMethods.DateAdd6("m", .ExmMedPerMaior45, CDate(sDataUltExOcup))
                                                            End If
                                                        End If
                                                    End If
                                                    ' Positive difference means the check date is past
                                                    ' the due date, so Vencido; zero or negative means
                                                    ' OK.
                                                    If VB6VariantMethods.DateDiff6("d", CDate(sCodPescEx), txeDtVerif.FormattedText, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1) > 0 Then
                                                        sCodEx = oSauMpExm.CodExameMedico
                                                        iTipoExame = oSauMpExm.TipoExame
                                                        sDenomEx = oSauMpExm.DenomExame
                                                        sTextoEx = "Vencido"
                                                        Call IncrementaGrid(iNroVencAusen, sCodEx, sDenomEx, iTipoExame, sTextoEx)
                                                    Else
                                                        sCodEx = oSauMpExm.CodExameMedico
                                                        iTipoExame = oSauMpExm.TipoExame
                                                        sDenomEx = oSauMpExm.DenomExame
                                                        sTextoEx = "OK"
                                                        Call IncrementaGrid(iNroVencAusen, sCodEx, sDenomEx, iTipoExame, sTextoEx)
                                                    End If
                                                End If
                                            Else
                                                ' Executa 1 Exame Medico Periodico Obrigat.NÃO CONTROLAMOS O INDIV., QUANDO NÃO HÁ CONTROLE POR PERÍODICO!
                                                oSauMpExP = Nothing
                                            End If
                                        End With
                                    Else
                                        If sDataUltExOcup = "" Then
                                            sCodEx = oSauMpExm.CodExameMedico
                                            iTipoExame = oSauMpExm.TipoExame
                                            sDenomEx = oSauMpExm.DenomExame
                                            sTextoEx = "Ausente"
                                            Call IncrementaGrid(iNroVencAusen, sCodEx, sDenomEx, iTipoExame, sTextoEx)
                                        Else
                                            If .PeriodExCompl <> 10 Then
                                                ' Code 5 is the 12-month case in fVerifVenc, so the
                                                ' flagged person always gets 12 months here too.
                                                If bClienteEspecifico = True Then
                                                    iPeriodEx = fVerifVenc(sDataUltExOcup, 5, sDtAdmissao, sCodPescEx)
                                                Else
                                                    iPeriodEx = fVerifVenc(sDataUltExOcup, .PeriodExCompl, sDtAdmissao, sCodPescEx)
                                                End If
                                                If iPeriodEx = 1 Then
                                                    sCodEx = oSauMpExm.CodExameMedico
                                                    iTipoExame = oSauMpExm.TipoExame
                                                    sDenomEx = oSauMpExm.DenomExame
                                                    sTextoEx = "Vencido"
                                                    Call IncrementaGrid(iNroVencAusen, sCodEx, sDenomEx, iTipoExame, sTextoEx)
                                                Else
                                                    sCodEx = oSauMpExm.CodExameMedico
                                                    iTipoExame = oSauMpExm.TipoExame
                                                    sDenomEx = oSauMpExm.DenomExame
                                                    sTextoEx = "OK"
                                                    Call IncrementaGrid(iNroVencAusen, sCodEx, sDenomEx, iTipoExame, sTextoEx)
                                                End If
                                            Else
                                                iPeriodEx = fIdadeAnos(CDate(sDtNascimento), txeDtVerif.FormattedText)
                                                ' As in the first pass, a band with 0 months leaves
                                                ' the exam out of the map before the flag is looked
                                                ' at, even though the flag would set 12 months.
                                                If iPeriodEx < 18 And oSauMpExm.ExmMedCplMenor18 = 0 Then
                                                    GoTo LeExmLotaCrg
                                                End If
                                                If iPeriodEx > 17 And iPeriodEx < 46 And oSauMpExm.ExmMedCpl18a45 = 0 Then
                                                    GoTo LeExmLotaCrg
                                                End If
                                                If iPeriodEx > 45 And oSauMpExm.ExmMedCplMaior45 = 0 Then
                                                    GoTo LeExmLotaCrg
                                                End If
                                                If iPeriodEx < 18 Then
                                                    If bClienteEspecifico = True Then
                                                        sCodPescEx = VB6VariantMethods.DateAdd6("m", 12, CDate(sDataUltExOcup))
                                                    Else
                                                        sCodPescEx = VB6VariantMethods.DateAdd6("m", oSauMpExm.ExmMedCplMenor18, CDate(sDataUltExOcup))
                                                    End If
                                                Else
                                                    If iPeriodEx < 46 Then
                                                        If bClienteEspecifico = True Then
                                                            sCodPescEx = VB6VariantMethods.DateAdd6("m", 12, CDate(sDataUltExOcup))
                                                        Else
                                                            sCodPescEx = VB6VariantMethods.DateAdd6("m", oSauMpExm.ExmMedCpl18a45, CDate(sDataUltExOcup))
                                                        End If
                                                    Else
                                                        If bClienteEspecifico = True Then
                                                            sCodPescEx = VB6VariantMethods.DateAdd6("m", 12, CDate(sDataUltExOcup))
                                                        Else
                                                            sCodPescEx = VB6VariantMethods.DateAdd6("m", oSauMpExm.ExmMedCplMaior45, CDate(sDataUltExOcup))
                                                        End If
                                                    End If
                                                End If
                                                ' Same rule as before: the due date is last exam
                                                ' plus the chosen months, and a later check date
                                                ' means Vencido.
                                                If VB6VariantMethods.DateDiff6("d", sCodPescEx, txeDtVerif.FormattedText, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1) > 0 Then
                                                    sCodEx = oSauMpExm.CodExameMedico
                                                    iTipoExame = oSauMpExm.TipoExame
                                                    sDenomEx = oSauMpExm.DenomExame
                                                    sTextoEx = "Vencido"
                                                    Call IncrementaGrid(iNroVencAusen, sCodEx, sDenomEx, iTipoExame, sTextoEx)
                                                Else
                                                    sCodEx = oSauMpExm.CodExameMedico
                                                    iTipoExame = oSauMpExm.TipoExame
                                                    sDenomEx = oSauMpExm.DenomExame
                                                    sTextoEx = "OK"
                                                    Call IncrementaGrid(iNroVencAusen, sCodEx, sDenomEx, iTipoExame, sTextoEx)
                                                End If
                                            End If
                                        End If
                                    End If
                                End If
' Every skip and every rated exam of the company pass comes here to read the next map record of
' the current query.
LeExmLotaCrg:
                                .LeProximo()
                            Loop
                        Next k
                    Next l
                Next j
            End With
            ' The map cursor is released; the periodic cursors are not reused across calls because
            ' each use creates a new one.
            oSauMpExm = Nothing
        End If
        Me.grExmMap.Redraw = True
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub
' As in sMostraGrid, an answer of 5 goes on with the next statement. Any other answer ends the map
' with the rows written so far and restores redraw and the cursor.
Erro:
        iRetorno = oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Exibição Exames Mapeados")
        If iRetorno = 5 Then
            Resume Next
        End If
        Me.grExmMap.Redraw = True
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub
        Resume
    End Sub

    ''' <summary>
    ''' Appends one row to grExmMap. The counter is passed by reference, so both passes of
    ''' sMostragridExmMap share the same row number. Columns 0 to 3 get code, name, type text and
    ''' Ausente, Vencido or OK.
    ''' </summary>
    Private Sub IncrementaGrid(ByRef iNrLinGrid As Short, ByVal sCodExame As String, ByVal sDenom As String, ByVal iTipoExame As Short, ByVal sTexto As String)
        With Me.grExmMap
            iNrLinGrid = iNrLinGrid + 1
            ' Rows grow only when the next row does not fit. Example: with 2 rows, row 1 fits; the
            ' second call gets 2 > 1 and sets Rows to 3.
            If iNrLinGrid > .Rows - 1 Then
                .Rows = iNrLinGrid + 1
            End If
            .Row = iNrLinGrid
            .Col = 0
            .CellAlignment = 5
            .Text = sCodExame
            .Col = 1
            .CellAlignment = 2
            .Text = sDenom
            .Col = 2
            .CellAlignment = 5
            .Text = O_SAU.T_fTipoExame(iTipoExame)
            .Col = 3
            .CellAlignment = 5
            .Text = sTexto
        End With
    End Sub

    ''' <summary>
    ''' Handler for the opCand control array. Switching between the two options resets the selector,
    ''' applies the same filters as Form_Activate with the new candidate value, restarts selection,
    ''' and clears the exam grid until a person is chosen again.
    ''' </summary>
    Private Sub opCand_Click(ByRef Index As Short)
        CRMATR1.CR_Reset()
        With CRLibMatric.MATRIC
            .Cadastro = CRSelMat80.crEnumTipoCadastro.CR_TipoCadastro
            .Pessoa = CRSelMat80.crEnumTipoPessoa.CR_TipoPessoa
            .Situacao = CRSelMat80.crEnumUltimaSituacao.CR_SituacaoAtual
            .PermiteSelecao = True
        End With
        If Me.opCand(0).Value = True Then
            P_expCandidato = 0
            CRLibMatric.MATRIC.Candidato = 0
        Else
            P_expCandidato = 1
            CRLibMatric.MATRIC.Candidato = 1
        End If
        ' The selector is restarted before the toolbar and grid are reset, so its answer arrives
        ' through CRMATR1_Resposta as usual.
        Call CRLibMatric.CR_fStartMATRIC(CRMATR1)
        Me.CRTBAR1.CR_SetBotao(crEnumTBBotoes.CR_TBExclui, crEnumTBBotaoStatus.CR_TBBotaoOculto)
        Me.CRTBAR1.CR_SetBotao(crEnumTBBotoes.CR_TBCancela, crEnumTBBotaoStatus.CR_TBBotaoOculto)
        Me.CRTBAR1.CR_SetBotao(crEnumTBBotoes.CR_TBEdita, crEnumTBBotaoStatus.CR_TBBotaoOculto)
        Me.CRTBAR1.CR_SetBotao(crEnumTBBotoes.CR_TBInclui, crEnumTBBotaoStatus.CR_TBBotaoOculto)
        ' The map grid is not cleared here; it keeps the last person's rows until sMostraGrid runs
        ' again.
        Me.grExmPess.Clear()
        Call sMontaCabec()
        Me.grExmPess.Enabled = False
    End Sub

    ''' <summary>
    ''' Takes the picklist answer. A failure clears the exam filter; a success stores the chosen
    ''' code in sCodExameMedico and shows it with its name. Either way the cursor is restored.
    ''' </summary>
    Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change
        If Status = False Then
            ' Erro
            Select Case Indice
                Case 0 ' Exame Médico
                    ' Clearing the text also runs txCodExameMedico_Change, which resets and
                    ' unlocks the person selector.
                    Me.txCodExameMedico.Text = ""
                    Me.sCodExameMedico = ""
            End Select
            Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
            Exit Sub
        Else
            Select Case Indice
                Case 0 ' Exame Médico
                    ' Displays code and name, for example a code 015 with its name shown as "015
                    ' -" followed by the name. Setting the text can run txCodExameMedico_Change,
                    ' which locks the selector.
                    Me.txCodExameMedico.Text = Me.PL1.Retorno1 & " -" & Me.PL1.Retorno2
                    Me.sCodExameMedico = Me.PL1.Retorno1
                    ' Runs after the text assignment, so the selector ends unlocked even if the
                    ' Change handler locked it.
                    Me.CRMATR1.CR_iBloqueado = False
                    ' 0 marks that a filter was just chosen and no person has been picked for it
                    ' yet.
                    P_expCodPessoa = 0
            End Select
        End If
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
    End Sub

    ''' <summary>
    ''' Picklist errors go to CR_TrataErros with the fixed title "Picklist", and the cursor is
    ''' restored; the answer is not used.
    ''' </summary>
    Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError
        Dim Resp As Short
        Resp = oErr.CR_TrataErros(CodErro, Descricao, 16, "Picklist")
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
    End Sub

    ''' <summary>
    ''' An empty filter box resets the person selector and unlocks it. Any text in the box locks the
    ''' selector, which PL1_Change undoes right after setting a chosen code.
    ''' </summary>
    Private Sub txCodExameMedico_Change() Handles txCodExameMedico.Change
        If Me.txCodExameMedico.Text = "" Then
            Me.CRMATR1.CR_Reset()
            Me.CRMATR1.CR_iBloqueado = False
        Else
            Me.CRMATR1.CR_iBloqueado = True
        End If
    End Sub
End Class
