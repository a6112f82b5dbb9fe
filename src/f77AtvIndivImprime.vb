' Prints the activities linked to collaborators' registrations through a report manager, filtered
' by company and optionally by branch, lotação or a single registration. Pick lists on PL1 fill
' the lotação, structure and registration fields, and PL1_Change routes each result by the index
' set in cmdPLst_Click. The person-type combo stores the registration grouping in sCodAgrupMatr,
' which the registration pick list and every registration lookup then use. sImprime validates the
' input, resolves lCodPessoa when needed, builds the selection formula and runs the report.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports VBLibrary
Imports CR77Lib
Imports CR77LibLogin
Imports CR77LibView

Friend Class f77AtvIndivImprime
	Inherits VB6Form

    ' Names this screen uses unqualified: pick list kinds (both list the rows of Sql).
    Private Const crLongPickList As CRPLst80.crEnumTipoPickList = CRPLst80.crEnumTipoPickList.crPListSQL
    Private Const crShortPickList As CRPLst80.crEnumTipoPickList = CRPLst80.crEnumTipoPickList.crPListSQL
    Private lsUsrPrivInd As String = ""
	''' <summary>
	''' Receives Retorno1 of pick list 2 and is passed to CR_f76LotacaoNroPosicoes when a lotação
	''' code is typed.
	''' </summary>
	Private iNroPrm As Short
    Private sCodAgrupMatr As String = ""
    ''' <summary>
    ''' Person code resolved from the typed or picked registration; a negative value is treated as
    ''' not found.
    ''' </summary>
    Private lCodPessoa As Integer

    ''' <summary>
    ''' Replaced by a new instance in Form_Load.
    ''' </summary>
    Private Report1 As New CRRelMgr80.CRGerenciadorRelatorios

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        MyBase.ObjectIsInitializing = True
        InitializeComponent()
        cmdPLst = New VB6ControlArray(Of VB6CommandButton)(New VB6CommandButton() {cmdPLst_000, cmdPLst_004})
        optOpc = New VB6ControlArray(Of VB6OptionButton)(New VB6OptionButton() {optOpc_002, optOpc_003, optOpc_001, optOpc_000})
        MyBase.ObjectIsInitializing = False
    End Sub

	Private Sub cbTpPess_Click() Handles cbTpPess.Click
        ' ------------------------------------------------------------------------------------------
        ' cbTpPess CLICK
        ' Identifica o agrupamento de matrícula, para a filtragem das matrículas com agrupamento
        ' algo especificado. Se "TODOS" foi selecionado, apaga codAgrupMatr. Para todas as
        ' Matrículas independente do conteúdo do agrupamento
        ' ------------------------------------------------------------------------------------------

        Dim iPos As Short
        Dim iLinhas As Short
        Dim sCodPessoa As String = ""

        On Error GoTo Trata_Erro
        MousePointer = vbHourglass

        ' For a combo text such as "12-Name", iPos is 3 and the code before the dash is "12".
        iPos = InStr(cbTpPess.Text, "-")
        If iPos > 0 Then
            sCodPessoa = VB.Left(cbTpPess.Text, iPos - 1)
            ' The code before the dash is passed with sCodAgrupMatr to the grouping lookup; the
            ' return value is kept only in iLinhas.
            iLinhas = oFAD.CR_fGetAgrupMatricula(sCodPessoa, sCodAgrupMatr)
        Else
            sCodAgrupMatr = ""
        End If

        MousePointer = vbDefault
        Exit Sub

Trata_Erro:
        ' Any error is reported under the "Busca" title and the pointer is restored, so
        ' sCodAgrupMatr may keep its previous value.
        iLinhas = oErr.CR_TrataErros(Err.Number, ErrorToString, 0, "Busca")
        MousePointer = vbDefault
	End Sub

	Private Sub cmdPLst_Click(ByRef Index As Short)
		' ---------------------------------------------------------
		' Ativacao de Picklist
		' ---------------------------------------------------------
        Dim sSql As String = ""

        MousePointer = vbHourglass

		' The pick list reads from the session's database class and connection, and Indice tells
		' PL1_Change which field the result belongs to.
		PL1.DBClasse = HSIS.BDClasse
		PL1.DBConexao = HSIS.BDConexao
		PL1.Indice = Index

        Select Case Index
            Case 0
                ' ::::::::::::::::::::::
                ' Lotacao
                ' ::::::::::::::::::::::
                PL1.Tipo = crLongPickList
                PL1.Titulo = "Lotação"
                PL1.Campo1 = "lotCodLotacao"
                PL1.Campo2 = "lotDenominacao"
                ' Restricts the list to the lotação company P_EmpLotac and to rows with
                ' lotHabilitado = 0.
                sSql = "LOTACAO WHERE lotCodEmpresa='" & P_EmpLotac & "' AND lotHabilitado=0"
                PL1.Sql = sSql
                PL1.SqlOrdCod = "ORDER BY lotCodLotacao ASC"
                PL1.SqlOrdAlfa = "ORDER BY lotDenominacao ASC"
                PL1.Ativa()

            Case 2
                ' ::::::::::::::::::::::
                ' Estrutura Lotacao
                ' ::::::::::::::::::::::
                PL1.Tipo = crLongPickList
                PL1.Titulo = "Estrutura Lotação"
                PL1.Campo1 = "eslLotacaoNroSeql"
                PL1.Campo2 = "eslLotacaoDenominacao"
                PL1.Sql = "ESTRUTURA_LOTACAO"
                PL1.SqlOrdCod = "ORDER BY eslLotacaoNroSeql ASC"
                PL1.SqlOrdAlfa = "ORDER BY eslLotacaoDenominacao ASC"
                PL1.Ativa()

            Case 3
                ' ::::::::::::::::::::::
                ' Cargos
                ' ::::::::::::::::::::::
                PL1.Tipo = crLongPickList
                PL1.Titulo = "Cargos"
                PL1.Campo1 = "CodCargo"
                PL1.Campo2 = "Denominacao"
                PL1.Sql = "CES_CARGO WHERE CodEmpresa='" & P_EmpCargo & "' AND Habilitado=0"
                ' With numeric cargo codes, sorting by code casts to a number in each database's
                ' own syntax, so "10" comes after "9" rather than before "2".
                If oModObj.CR_f76CodCargoNumerico() = True Then
                    If HSIS.BDClasse = crAccess Then
                        PL1.SqlOrdCod = "ORDER BY Val(Codcargo) ASC"

                    ElseIf HSIS.BDClasse = crOracle Then
                        PL1.SqlOrdCod = "ORDER BY TO_NUMBER(Codcargo) ASC"

                    ElseIf HSIS.BDClasse = crSQLServer Or HSIS.BDClasse = crInformix Or HSIS.BDClasse = crPostgres Then
                        PL1.SqlOrdCod = "ORDER BY Cast(Codcargo as int) ASC"

                    Else
                        ' Database classes not named above get the Oracle form.
                        PL1.SqlOrdCod = "ORDER BY TO_NUMBER(Codcargo) ASC"
                    End If
                Else
                    PL1.SqlOrdCod = "ORDER BY Codcargo ASC"
                End If
                PL1.SqlOrdAlfa = "ORDER BY Denominacao ASC"
                PL1.Ativa()

            Case 4
                ' ::::::::::::::::::::::
                ' Matrículas Externas
                ' ::::::::::::::::::::::
                If (P_InsNumMatr <> 1) And (cbFilial.Text = "TODAS") Then
                    oErr.CR_Msg(134, 64, "Crítica")
                    MousePointer = vbDefault
                    cbFilial.SetFocus()
                    Exit Sub
                Else
                    If cbTpPess.Text = "TODOS" Then
                        oErr.CR_Msg(264, 64, "Crítica")
                        MousePointer = vbDefault
                        cbTpPess.SetFocus()
                        Exit Sub
                    End If
                End If

                PL1.Tipo = crShortPickList
                PL1.Titulo = "Matrículas"
                ' Limits matrículas to the session company, the selected grouping and rows with
                ' mteCandidato = 0.
                sSql = "MATRICULA_EXTERNA WHERE mteCodEmpresa = '" & HSIS.CodEmpresa & "' " & _
                       "and mteCodAgrupMatr = '" & sCodAgrupMatr & "' " & _
                       "and mteCandidato =0"

                If cbFilial.Text <> "TODAS" Then
                    ' The branch text is appended unquoted, as a number.
                    sSql = sSql & " and mteNroFilial = " & cbFilial.Text
                End If

                PL1.Sql = sSql
                PL1.SqlOrdCod = "ORDER BY mteNroMatrExterno ASC"
                PL1.SqlOrdAlfa = "ORDER BY mteNomeExtenso ASC"
                PL1.Ativa()
        End Select
	End Sub

    Private Sub sImprime()
        ' -----------------------------------------------------------------------------
        ' Impressão das Atividades de um Colaborador
        '
        ' Obs.: Adaptação do relatório Lista de Atividades para a classe VincAtividade
        '       Atribuidas para uma Matrícula
        '          i77CadVincAtividadesMat.
        '       Utilizando o mesmo Report da Opção original, passando a formula de seleção
        '       { .codColaborador} = Retorno1.
        ' Obs.: Social79 e Saude77.
        ' -----------------------------------------------------------------------------
        Dim sForSel As String = ""
        Dim iResult As Short

        On Error GoTo Trata_Erro

        ' The registration is checked when one was typed or when a single registration is to be
        ' printed. Otherwise the Colaborador filter does not use lCodPessoa.
        If Trim(txNroMatric.Text) <> "" Or optOpc(3).Value = True Then
            If (P_InsNumMatr <> 1) And (cbFilial.Text = "TODAS") Then
                oErr.CR_Msg(134, 64, "Crítica")
                lblExibeNome.Caption = ""
                cbFilial.SetFocus()
                Exit Sub
            Else
                If cbTpPess.Text = "TODOS" Then
                    oErr.CR_Msg(264, 64, "Crítica")
                    lblExibeNome.Caption = ""
                    cbTpPess.SetFocus()
                    Exit Sub
                End If
            End If

            If Not VB6Methods.IsNumeric6(Trim(txNroMatric.Text)) Then
                oErr.CR_Msg(24, 64, "Crítica")
                lblExibeNome.Caption = ""
                txNroMatric.SetFocus()
                Exit Sub
            Else
                ' Passes the company, the branch (0 when P_InsNumMatr is 1, else the branch number
                ' from the combo), the grouping and the registration number as a Long.
                lCodPessoa = oModObj.CR_fGetMatrOuPessoa(HSIS.CodEmpresa, If(P_InsNumMatr = 1, 0, Val(cbFilial.Text)), sCodAgrupMatr, 0, CLng(txNroMatric.Text), 3, 2)
                If lCodPessoa < 0 Then
                    oErr.CR_Msg(128, 16, "Matrícula")
                    lblExibeNome.Caption = ""
                    txNroMatric.SetFocus()
                    Exit Sub
                Else
                    lblExibeNome.Caption = oModObj.CR_fGetNomePessoa(lCodPessoa)
                End If
            End If
        End If

        If Trim(txCodLotacao.Text) <> "" Then
            ' Runs only when a lotação code has been typed; iNroPrm is passed in.
            Call oModObj.CR_f76LotacaoNroPosicoes(iNroPrm)
        End If

        ' Set after validation, so the early exits above leave the pointer unchanged.
        MousePointer = vbHourglass

        ' Inicia as Propriedades do Objeto
        ' -------------------------------------------------------------------------------------
        Report1.LogOnServer(CR_oRegConexao.FonteDados, CR_oRegConexao.UserID, CR_oRegConexao.UserPWD)


        ' Every selection starts with the session company and mteCandidato = 0; with no matching
        ' option below, the whole company is printed.
        sForSel = "{MATRICULA_EXTERNA.mteCodEmpresa} = '" & HSIS.CodEmpresa & "' and {MATRICULA_EXTERNA.mteCandidato} = 0"

        ' Options 1 and 2 filter by branch, option 2 also by lotação, and option 3 by the resolved
        ' person. For company "01", branch 3 and lotação "A10" under option 2, the formula ends
        ' with "... = 0 AND {MATRICULA_EXTERNA.mteNroFilial} = 3 AND {PESSOA_FUNC.pfuCodLotacao} =
        ' 'A10'".
        If optOpc(1).Value = True Then
            sForSel = sForSel & " AND {MATRICULA_EXTERNA.mteNroFilial} = " & Val(cbFilial.Text)

        ElseIf optOpc(2).Value = True Then
            'Filtrando uma lotação especifica
            sForSel = sForSel & " AND {MATRICULA_EXTERNA.mteNroFilial} = " & Val(cbFilial.Text)
            sForSel = sForSel & " AND {PESSOA_FUNC.pfuCodLotacao} = '" & txCodLotacao.Text & "'"

        ElseIf optOpc(3).Value = True Then
            'Filtrando uma matrícula especifica
            sForSel = sForSel & " AND {MATRICULA_EXTERNA.mteCodPessoa} = " & lCodPessoa
        End If

        Report1.SelectionFormula = sForSel
        ' Apostrophes in the company name are doubled so the quoted formula value stays intact.
        Report1.SetFormula("NomEmpr= '" & Replace(HSIS.NomeEmpresa, "'", "''") & "'", 0)
        ' The report file is located from its base name through CR_f76MontaNomeExterno.
        Report1.ReportFileName = CR_f76MontaNomeExterno("SauVincAtvIndiv", False, 0)

        ' A False result is shown with the manager's own error code and message.
        If Report1.Action(1) = False Then
            iResult = oErr.CR_ExibeErros(Report1.CodErro, Report1.MsgErro, 16, "Impressão", 0)
        End If

Fecha:
        MousePointer = vbDefault
        Exit Sub

Trata_Erro:
        iResult = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Impressão", 0)
        ' Resuming at Fecha restores the default pointer after any runtime error.
        Resume Fecha

	End Sub

	Private Sub CRTBAR1_Clicado(ByVal Button As VB6Button) Handles CRTBAR1.Clicado
		' ------------------------------------------------------------
		' Clique nas opcoes da barra
		' ------------------------------------------------------------
		On Error GoTo Trata_Erro

		' "SAI" unloads the form and "IMPRIME" runs the print; other keys are ignored.
		Select Case Button.Key
			Case "SAI"
                VB6Methods.Unload6(Me)
			Case "IMPRIME"
                Call sImprime()
		End Select

		Exit Sub
Trata_Erro: 
        Dim iResult As Short = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
	End Sub

	Private Sub Form_Load() Handles MyBase.Load
		Call setaHelpContextID(Me)

        lblExibeNome.Caption = ""
        lblNomeLotacao.Caption = ""

        ' -------------------------------------------------------------------------------------
        ' Barra de Botoes
        ' -------------------------------------------------------------------------------------
        CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
        CRTBAR1.CR_SetBarra("0000001")

        ' Loads the branch combo used by the branch filters and the registration lookups.
        Call oModObj.CR_sCarregaFiliais(cbFilial, 0)

        ' -------------------------------------------------------------------------------------
        ' Tipos de Pessoas
        ' -------------------------------------------------------------------------------------
        Call oModObj.CR_sCarregaTpPess(cbTpPess, 4)
        ' Selects the first person type so the combo starts with a defined entry.
        cbTpPess.ListIndex = 0

        ' Centraliza o form
        Call CR_s76CenterForm(Me)

        ' Each load gets a fresh report manager instead of the one created with the field.
        Report1 = New CRRelMgr80.CRGerenciadorRelatorios

    End Sub

    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        ' --------------------------------------------------------------------------
        ' libera os objetos usados
        ' --------------------------------------------------------------------------
        On Error Resume Next
        MousePointer = vbHourglass

        MousePointer = vbDefault
	End Sub

    Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change
        ' A False Status empties the fields tied to lists 0 and 4; iNroPrm keeps its previous
        ' value for list 2.
        Select Case Status
            Case False
                Select Case Indice
                    Case 0
                        txCodLotacao.Text = ""
                        lblNomeLotacao.Caption = ""
                    Case 4
                        txNroMatric.Text = ""
                        lblExibeNome.Caption = ""
                End Select

            Case Else

                Select Case Indice
                    Case 0
                        ' Retorno1 is the chosen code and Retorno2 its description, shown beside
                        ' it.
                        txCodLotacao.Text = PL1.Retorno1
                        lblNomeLotacao.Caption = PL1.Retorno2
                    Case 2
                        ' Option Strict Off lets the returned value convert implicitly to Short.
                        iNroPrm = PL1.Retorno1
                    Case 4
                        txNroMatric.Text = PL1.Retorno1
                        lblExibeNome.Caption = PL1.Retorno2

                        ' The person is resolved at once from the picked registration, with the
                        ' same arguments as the typed-registration lookups; no negative check is
                        ' made here.
                        lCodPessoa = oModObj.CR_fGetMatrOuPessoa(HSIS.CodEmpresa, If(P_InsNumMatr = 1, 0, Val(cbFilial.Text)), sCodAgrupMatr, 0, CLng(txNroMatric.Text), 3, 2)
                End Select
        End Select

        ' Restores the pointer that cmdPLst_Click left as an hourglass while the list was open.
        MousePointer = vbDefault
    End Sub

    Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError
        ' Pick list errors are shown under the "Picklist" title, and the hourglass set before the
        ' list opened is cleared.
        oErr.CR_TrataErros(CodErro, Descricao, 16, "Picklist")
        MousePointer = vbDefault
    End Sub

    Private Sub txNroMatric_KeyPress(ByRef KeyAscii As Short) Handles txNroMatric.KeyPress

        ' Enter (13) checks the branch and registration and shows the person's name; unlike
        ' sImprime, it does not check the person type.
        If KeyAscii = 13 Then
            If (P_InsNumMatr <> 1) And (cbFilial.Text = "TODAS") Then
                oErr.CR_Msg(134, 64, "Crítica")
                lblExibeNome.Caption = ""
                cbFilial.SetFocus()
                Exit Sub
            Else
                If Not VB6Methods.IsNumeric6(Trim(txNroMatric.Text)) Then
                    oErr.CR_Msg(24, 64, "Crítica")
                    lblExibeNome.Caption = ""
                    txNroMatric.SetFocus()
                    Exit Sub
                Else
                    ' The lookup uses whatever grouping cbTpPess last stored in sCodAgrupMatr.
                    lCodPessoa = oModObj.CR_fGetMatrOuPessoa(HSIS.CodEmpresa, If(P_InsNumMatr = 1, 0, Val(cbFilial.Text)), sCodAgrupMatr, 0, CLng(txNroMatric.Text), 3, 2)
                    If lCodPessoa < 0 Then
                        oErr.CR_Msg(128, 16, "Matrícula")
                        lblExibeNome.Caption = ""
                        txNroMatric.SetFocus()
                        Exit Sub
                    Else
                        lblExibeNome.Caption = oModObj.CR_fGetNomePessoa(lCodPessoa)
                    End If
                End If
            End If
        End If

    End Sub
End Class
