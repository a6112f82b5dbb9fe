' Builds and runs a Crystal Reports listing of protective equipment handed to people, filtered by
' company, branch, person type, cost-centre lotação or one chosen person, and by delivery period.
' Form_Load fills the branch and person-type lists, sets the default period and prepares Report1
' once the registration selector starts. The pick list and the registration selector report back
' through PL1_Change and CRMATR1_Resposta; they store the lotação or person code and switch the
' optOpc filter option. The IMPRIME toolbar button calls sImprime, which validates the inputs,
' composes the selection formula and report formulas, then runs Report1.
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports VBLibrary
Imports CR77LibRelats
Imports CRRelMgr80

Friend Class f76EntregaEpiImprime
    Inherits VBLibrary.VB6Form
    ''' <summary>
    ''' Person code from the registration selector; it is -1 after an unsuccessful selection and is
    ''' used only by filter option 2.
    ''' </summary>
    Dim lCodPessoa As Int32
    Dim sCodAgrupMatr As String = ""
    Dim sTipoPessoa As String = ""
    ''' <summary>
    ''' Replaced by a fresh instance in Form_Load once the registration selector starts, and then
    ''' given its preview size.
    ''' </summary>
    Dim Report1 As New CRGerenciadorRelatorios

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        MyBase.ObjectIsInitializing = True
        InitializeComponent()
        cmdPLst = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)(New VBLibrary.VB6CommandButton() {cmdPLst_000})
        optOpc = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {optOpc_003, optOpc_002, optOpc_001, optOpc_000})
        MyBase.ObjectIsInitializing = False
    End Sub

    ''' <summary>
    ''' Validates the fields, builds the selection formula from the chosen optOpc filter and runs
    ''' the report. Any runtime error jumps to TrataErro, which reports it and restores the pointer.
    ''' </summary>
    Private Sub sImprime()
        Dim iIndice As Short
        Dim sFilial As String = ""
        Dim sTipoPesDescr As String = ""
        Dim iPosSeparador As Short
        Dim sTipoPessoa As String = ""
        On Error GoTo TrataErro

        ' Filtering by lotação (option 1) needs a code, normally filled by the pick list.
        If optOpc(1).Value = True Then
            If Trim(txLotac.Text) = "" Then
                oErr.CR_Msg(450, vbInformation, "Crítica")
                cmdPLst(0).SetFocus()
                Exit Sub
            End If
        End If
        ' The period is all or nothing: either both dates are valid or neither is, and focus goes
        ' to the missing one.
        If VB6Methods.IsDate6(txeDataInicio.FormattedText) = False And VB6Methods.IsDate6(txeDataFinal.FormattedText) = True Then
            oErr.CR_Msg(22, vbInformation, "Crítica")
            txeDataInicio.SetFocus()
            Exit Sub
        End If
        If VB6Methods.IsDate6(txeDataInicio.FormattedText) = True And VB6Methods.IsDate6(txeDataFinal.FormattedText) = False Then
            oErr.CR_Msg(22, vbInformation, "Crítica")
            txeDataFinal.SetFocus()
            Exit Sub
        End If
        ' A negative day difference means the start date is after the end date.
        If VB6Methods.IsDate6(txeDataInicio.FormattedText) AndAlso _
           VB6VariantMethods.DateDiff6("d", txeDataInicio.FormattedText, txeDataFinal.FormattedText, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1) < 0 Then
            oErr.CR_Msg(238, vbCritical, "Crítica")
            Me.txeDataInicio.SetFocus()
            Exit Sub
        End If

        If VB6Methods.IsDate6(txeData.FormattedText) = False Then
            oErr.CR_Msg(22, vbCritical, "Crítica")
            txeData.SetFocus()
            Exit Sub
        End If

        'tipo de pessoa 
        sTipoPessoa = ""
        ' When nothing is selected, SelCount is 0 and every type is included. Each entry must hold
        ' its code before a "-". If no "-" is found, InStr gives 0, and Left with a length of -1
        ' raises an error.
        For iIndice = 0 To (Me.lstTpPes.ListCount - 1)
            If Me.lstTpPes.get_Selected(iIndice) Or Me.lstTpPes.SelCount = 0 Then
                sTipoPesDescr = Me.lstTpPes.get_List(iIndice)
                iPosSeparador = InStr(sTipoPesDescr, "-")
                sTipoPesDescr = VB.Left(sTipoPesDescr, iPosSeparador - 1)
                ' Each code is followed by the four characters quote, comma, space, quote. Codes E
                ' and A give E', 'A', ' and trimming four characters leaves E', 'A, which becomes
                ' ['E', 'A'] in the formula.
                sTipoPessoa += sTipoPesDescr + "', '"
            End If
        Next iIndice
        sTipoPessoa = VB.Left(sTipoPessoa, VB6Methods.Len6(sTipoPessoa) - 4)

        Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass

        Report1.LogOnServer(CR_oRegConexao.FonteDados, CR_oRegConexao.UserID,
                            CR_oRegConexao.UserPWD)

        ' Every option keeps the company match and excludes candidates. Option 3 adds no further
        ' filter.
        sFilial = "{MATRICULA_EXTERNA.mteCodEmpresa} = '" & HSIS.CodEmpresa & "'"
        sFilial += " And {MATRICULA_EXTERNA.mteCandidato} = 0"
        If optOpc(0).Value = True Then
            sFilial += " AND {PESSOA_PESS.pesTipoPessoa} in ['" & sTipoPessoa & "']"
            sFilial += "And {MATRICULA_EXTERNA.mteNroFilial} = " & Val(Me.cbFilial.Text)
        ElseIf optOpc(1).Value = True Then
            sFilial += " AND {PESSOA_PESS.pesTipoPessoa} in ['" & sTipoPessoa & "']"
            sFilial += " AND {MATRICULA_EXTERNA.mteNroFilial} = " & Val(Me.cbFilial.Text)
            sFilial += " AND {PESSOA_FUNC.pfuCodLotacao} = '" & Me.txLotac.Text & "'"
        ElseIf optOpc(2).Value = True Then
            ' Option 2 uses the person stored by CRMATR1_Resposta.
            sFilial += "And {MATRICULA_EXTERNA.mteCodPessoa} = " & lCodPessoa
        End If
        'Período Aquisitivo
        If VB6Methods.IsDate6(txeDataInicio.FormattedText) Then
            ' The dd/mm/yyyy text is split into the Crystal Date(year,month,day) form, giving an
            ' inclusive "in Date(...) to Date(...)" range on the delivery date.
            sFilial +=
                " AND {EQUIPAMENTO_PESSOA.eqpDataEntrega} in Date(" & Year(CDate(txeDataInicio.FormattedText)) &
                "," _
                & Month(CDate(txeDataInicio.FormattedText)) & "," & VB.Day(CDate(txeDataInicio.FormattedText)) & ")"
            sFilial += " to  Date(" & Year(CDate(txeDataFinal.FormattedText)) & "," _
                       & Month(CDate(txeDataFinal.FormattedText)) & "," & VB.Day(CDate(txeDataFinal.FormattedText)) & ")"
        End If


        Report1.SelectionFormula = sFilial
        ' Single quotes in the company name are doubled so the formula string literal stays
        ' intact. The second argument is the formula slot, 0 to 3.
        Report1.SetFormula("NomEmpr= '" & Replace(HSIS.NomeEmpresa, "'", "''") & "'", 0)
        Report1.SetFormula("DataEmissao= '" & txeData.FormattedText & "'", 1)
        Report1.SetFormula("PeriodoInic= '" & txeDataInicio.FormattedText & "'", 2)
        Report1.SetFormula("PeriodoFim= '" & txeDataFinal.FormattedText & "'", 3)

        ' The report file is resolved from the base name "roeneq".
        Report1.ReportFileName = CR_f76MontaNomeExterno("roeneq", False, 0)

        ' Action(1) returns False on failure, and the report manager's error code and message are
        ' then shown.
        If Not Report1.Action(1) Then
            Dim retorno1 As Short = oErr.CR_ExibeErros(Report1.CodErro, Report1.MsgErro, MsgBoxStyle.Critical, "Impressão", 0)
        End If

        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault

        Exit Sub


TrataErro:
        oErr.CR_TrataErros(Err.Number, ErrorToString, MsgBoxStyle.OkOnly, "Impressão")

        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault

    End Sub

    ''' <summary>
    ''' Configures the shared PL1 pick list for the clicked button and opens it. The hourglass set
    ''' here is reset in PL1_Change or PL1_TrapError.
    ''' </summary>
    Private Sub cmdPLst_Click(ByRef Index As Short)
        Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass

        PL1.DBClasse = HSIS.BDClasse
        PL1.DBConexao = HSIS.BDConexao


        ' identifica qual a Picklist (usar o indice)
        PL1.Indice = Index

        Select Case Index
            Case 0
                PL1.Tipo = CRPLst80.crEnumTipoPickList.crPLPadrao
                PL1.Titulo = "Lotação"
                PL1.Campo1 = "lotCodLotacao"
                PL1.Campo2 = "lotDenominacao"
                ' Only lotações of P_EmpLotac with lotHabilitado=0 are listed, and quotes in the
                ' company code are doubled for the SQL literal.
                PL1.Sql = "LOTACAO WHERE lotCodEmpresa='" & Replace(P_EmpLotac, "'", "''") & "' AND lotHabilitado=0"
                PL1.SqlOrdCod = "ORDER BY lotCodLotacao ASC"
                PL1.SqlOrdAlfa = "ORDER BY lotDenominacao ASC"
            Case Else
                Dim retorno As Short = oErr.CR_ExibeErros(0,
                                                          "index PickList inválido",
                                                          MsgBoxStyle.Critical,
                                                          "PickList", 0)
        End Select

        PL1.Ativa()

    End Sub

    Private Sub cmdTelaOK_Click()
        VB6Methods.Unload6(Me)
    End Sub

    Private Sub CRMATR1_Erro(ByVal CodErro As Integer, ByVal Descricao As String, ByVal Onde As String,
                             ByVal Tipo As Short) Handles CRMATR1.Erro
        Dim retorno As Short = oErr.CR_ExibeErros(CodErro, Descricao, MsgBoxStyle.Critical, "Seleção de Matrícula", Tipo)

    End Sub

    ''' <summary>
    ''' DoEvents lets pending UI messages run before the option buttons are changed.
    ''' </summary>
    Private Sub CRMATR1_Resposta(ByVal Status As Boolean) Handles CRMATR1.Resposta
        VBLibrary.VB6Methods.DoEvents6()

        ' A successful selection enables option 2 and selects it.
        If Status = True Then
            lCodPessoa = CRMATR1.CR_oCodPessoa
            Me.optOpc(2).Enabled = True
            optOpc(2).Value = True
        Else
            ' On failure, the person code is cleared, and if option 2 was active the filter falls
            ' back to option 0 before option 2 is disabled.
            lCodPessoa = -1
            If optOpc(2).Value = True Then
                optOpc(0).Value = True
            End If
            Me.optOpc(2).Enabled = False
        End If
    End Sub

    Private Sub CRTBAR1_Clicado(ByVal Button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        On Error GoTo TrataErro
        Dim retorno As Short

        ' Errors raised outside sImprime's own handler are shown under "Operação".
        Select Case Button.Key
            Case "SAI"
                VB6Methods.Unload6(Me)
            Case "IMPRIME"
                sImprime()
        End Select

        Exit Sub


TrataErro:

        retorno = oErr.CR_ExibeErros(Err.Number, Err.Description, MsgBoxStyle.Critical, "Operação", 0)

    End Sub

    Private Sub Form_Load() Handles MyBase.Load
        'Coloca o centro do MDIForm

        Dim oThis As VBLibrary.VB6Form
        ' set Help context ID do app para o formulário
        oThis = Me
        setaHelpContextID(oThis)
        CR_s76CenterForm(Me)

        ' The last argument to these loaders is passed as given (0 and 4).
        oModObj.CR_sCarregaFiliais(Me.cbFilial, 0)
        oModObj.CR_sCarregaTpPessLstBox(Me.lstTpPes, 4)

        CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)

        ' Setar configuração da Barra de Botões
        CRTBAR1.CR_SetBarra("0000001")


        ' considerados do objeto seleção de matrícula
        With CRLibMatric.MATRIC
            .Cadastro = CRSelMat80.crEnumTipoCadastro.crTodasMat
            .Pessoa = CRSelMat80.crEnumTipoPessoa.crTodasPessoas
            .Candidato = CRSelMat80.crEnumCandidatos.crTodosTipos
            .Situacao = CRSelMat80.crEnumUltimaSituacao.crAtual
            .PermiteSelecao = True
        End With
        ' Início do objeto seleção de matrícula
        If CRLibMatric.CR_fStartMATRIC(Me.CRMATR1) Then

            ' The default period starts on the first day of the previous month. Month and year
            ' both come from the same shifted date, so in January the start falls in December of
            ' the prior year.
            Me.txeDataInicio.Text =
                VB6Methods.Format6(
                    "01/" & Month(VB6VariantMethods.DateAdd6("m", -1, Today)) &
                    "/" & Year(VB6VariantMethods.DateAdd6("m", -1, Today)), "dd/mm/yyyy", 0, 0)
            Me.txeDataFinal.Text = CStr(Today)

            Report1 = New CRGerenciadorRelatorios
            CR_s77SetRPreviewDim(Report1, Me.Caption)
        End If
    End Sub
    
    Private Sub cmdDesmTodos_Click() Handles cmdDesmTodos.Click
        Dim iPosSeparador As Short
        For iPosSeparador = 0 To (Me.lstTpPes.ListCount - 1)
            Me.lstTpPes.set_Selected(iPosSeparador, False)
        Next iPosSeparador
    End Sub

    Private Sub cmdSelTodos_Click() Handles cmdSelTodos.Click
        Dim iPosSeparador As Short
        For iPosSeparador = 0 To (Me.lstTpPes.ListCount - 1)
            Me.lstTpPes.set_Selected(iPosSeparador, True)
        Next iPosSeparador
    End Sub

    ''' <summary>
    ''' Clearing the default instance makes the next use of this form create a new one.
    ''' </summary>
    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        On Error Resume Next ' desliga erros
        'Retira o objeto da memória
        My.Forms.f76EntregaEpiImprime = Nothing
    End Sub

    ''' <summary>
    ''' Enables or disables the person-type and branch controls to match the selected filter option.
    ''' The stack always receives exactly one value before RetornaOpcao, so the Count check is not
    ''' reached on these paths.
    ''' </summary>
    Private Sub optOpc_Click(ByRef Index As Short)

        Dim PilhaOpcoesNavegacao As New Stack(Of Int32)

        If optOpc(0).Value = True Then
            P_eqpNrofilial = 0
            PilhaOpcoesNavegacao.Push(1)
            GoTo habilitaControles
        ElseIf optOpc(1).Value = True Then
            P_eqpNrofilial = Val(Me.cbFilial.Text)
            Me.Label7.Enabled = True
            Me.cbFilial.Enabled = True
            PilhaOpcoesNavegacao.Push(2)
            GoTo habilitaControles
        ElseIf optOpc(3).Value = True Then
            Me.Label7.Enabled = False
            Me.cbFilial.Enabled = False
            PilhaOpcoesNavegacao.Push(3)
            GoTo habilitaControles
        Else
            ' Reached for option 2 (single person) or when no option is set; the type list is
            ' cleared and locked because a single person needs no type filter.
            Dim iPosSeparador As Short
            For iPosSeparador = 0 To (Me.lstTpPes.ListCount - 1)
                Me.lstTpPes.set_Selected(iPosSeparador, False)
            Next iPosSeparador
            PilhaOpcoesNavegacao.Push(4)
            GoTo DesabilitaControles
        End If

habilitaControles:
        Me.Frame1.Enabled = True
        Me.cmdDesmTodos.Enabled = True
        Me.lstTpPes.Enabled = True
        Me.cmdSelTodos.Enabled = True
        GoTo RetornaOpcao

DesabilitaControles:
        Me.cmdDesmTodos.Enabled = False
        Me.cmdSelTodos.Enabled = False
        Me.lstTpPes.Enabled = False
        Me.Frame1.Enabled = False

RetornaOpcao:
        If PilhaOpcoesNavegacao.Count = 0 Then
            Err.Raise(3)
        End If

        ' Value 1 (option 0) enables the branch combo and value 4 disables it. Values 2 and 3 keep
        ' the state set above.
        Select Case PilhaOpcoesNavegacao.Pop()
            Case 1
                Me.Label7.Enabled = True
                Me.cbFilial.Enabled = True
            Case 4
                Me.Label7.Enabled = False
                Me.cbFilial.Enabled = False
        End Select


    End Sub

    ''' <summary>
    ''' Only pick list 0 (lotação) fills fields; it copies the code and name and selects filter
    ''' option 1.
    ''' </summary>
    Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change
        If Status = True Then
            Select Case Indice
                Case 0
                    Me.txLotac.Text = CStr(PL1.Retorno1)
                    Me.txNomeLotacao.Text = CStr(PL1.Retorno2)
                    Me.optOpc(1).Value = True
                Case 1
            End Select
        End If

        ' Resets the hourglass set in cmdPLst_Click whether or not a row was chosen.
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
    End Sub

    Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String,
                              ByVal OndeOcorreu As String) Handles PL1.TrapError
        oErr.CR_TrataErros(CodErro, Descricao, MsgBoxStyle.Critical, "Picklist")
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
    End Sub

    ''' <summary>
    ''' The date mask is applied when the field gains focus.
    ''' </summary>
    Private Sub txeDataFinal_GotFocus() Handles txeDataFinal.GotFocus
        With Me.txeDataFinal
            .Mask = "##/##/####"
        End With

    End Sub

    Private Sub txeDataInicio_GotFocus() Handles txeDataInicio.GotFocus
        With Me.txeDataInicio
            .Mask = "##/##/####"
        End With

    End Sub
End Class
