' Builds a report selection formula from the form's date range, option buttons and checkboxes,
' then runs the report through Report1. Form_Load recreates Report1 and sets its preview. The
' toolbar's IMPRIME key calls sImprime. cmdPLst opens the PL1 picklist, and PL1_Change stores the
' chosen location in sLotac and txNomeLotacao. sImprime reads sLotac when option item 3 is
' selected, so a location should be picked before printing with that option, or the formula
' compares against an empty code.
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Friend Class f76EquipSegPessoaImprime
	Inherits VBLibrary.VB6Form
    ''' <summary>
    ''' Location code chosen in PL1; cleared again whenever the picklist reports no selection.
    ''' </summary>
    Private sLotac As String = ""
    ''' <summary>
    ''' Form_Load replaces this instance with a new one, so the report actually used is the one
    ''' created there.
    ''' </summary>
    Dim Report1 As CRRelMgr80.CRGerenciadorRelatorios = New CRRelMgr80.CRGerenciadorRelatorios
    Public optOpc As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        Me.ObjectIsInitializing = True
        InitializeComponent()
        optOpc = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {optOpc_003, optOpc_002, optOpc_001, optOpc_000})
        Me.ObjectIsInitializing = False
    End Sub

    ''' <summary>
    ''' Validates the dates, builds the selection formula, and runs the report. Any runtime error
    ''' jumps to TrataErro, which shows it and resumes at TerminaFuncao so the mouse pointer is
    ''' always restored.
    ''' </summary>
    Private Sub sImprime()
        Dim sFormula As String = ""
        Dim MinDatEntEq, MaxDatEntEq
        MinDatEntEq = Nothing
        MaxDatEntEq = Nothing

        On Error GoTo TrataErro

        ' Both dates must be filled or both empty. For example, an empty start with a valid end
        ' shows message 22 and moves focus to the start field.
        If VBLibrary.VB6Methods.IsDate6(Me.txeDataInicio.FormattedText) = False And VBLibrary.VB6Methods.IsDate6(Me.txeDataFinal.FormattedText) = True Then
            oErr.CR_Msg(22, vbInformation, "Crítica")
            Me.txeDataInicio.SetFocus()
            Exit Sub

        ElseIf VBLibrary.VB6Methods.IsDate6(Me.txeDataInicio.FormattedText) = True And VBLibrary.VB6Methods.IsDate6(Me.txeDataFinal.FormattedText) = False Then
            oErr.CR_Msg(22, vbInformation, "Crítica")
            Me.txeDataFinal.SetFocus()
            Exit Sub

        ElseIf VBLibrary.VB6Methods.IsDate6(Me.txeDataInicio.FormattedText) = True Then
            ' Day difference from start to end. If the end falls five days before the start, the
            ' result is -5, which shows message 238.
            If VBLibrary.VB6VariantMethods.DateDiff6("d", Me.txeDataInicio.FormattedText, Me.txeDataFinal.FormattedText, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1) < 0 Then
                oErr.CR_Msg(238, vbCritical, "Crítica")
                Me.txeDataInicio.SetFocus()
                Exit Sub
            End If
        End If

        MinDatEntEq = Me.txeDataInicio.FormattedText
        MaxDatEntEq = Me.txeDataFinal.FormattedText
        ' Hourglass pointer while the report runs; TerminaFuncao sets it back to 0.
        MousePointer = 11
        Report1.LogOnServer(CR_oRegConexao.FonteDados, CR_oRegConexao.UserID, CR_oRegConexao.UserPWD)

        sFormula = "{MATRICULA_EXTERNA.mteCodEmpresa} = '" & HSIS.CodEmpresa & "'"

        'Agrupamento de matricula
        If O_SAU.P_eqpCodAgrupMatr <> "" Then
            sFormula = sFormula & " And {MATRICULA_EXTERNA.mteCodAgrupMatr} = '" & O_SAU.P_eqpCodAgrupMatr & "'"
        End If

        sFormula = sFormula & " And {MATRICULA_EXTERNA.mteCandidato} = 0"
        ' Equipment rows belonging to P_EmpEquip, or with an empty company code, both pass.
        sFormula = sFormula & " And {EQUIPAMENTO.eqiCodEmpresa} in ['" & P_EmpEquip & "', '']"

        ' Only the first selected option among items 1 to 3 adds a filter. With none of them
        ' selected, no branch or location filter is added.
        If Me.optOpc.Item(1).Value = True Then
            sFormula = sFormula & "And {MATRICULA_EXTERNA.mteNroFilial} = " & O_SAU.P_eqpNrofilial
        ElseIf Me.optOpc.Item(2).Value = True Then
            sFormula = sFormula & "And {MATRICULA_EXTERNA.mteCodPessoa} = " & O_SAU.P_eqvCodPessoa
        ElseIf Me.optOpc.Item(3).Value = True Then
            sFormula = sFormula & " and {MATRICULA_EXTERNA.mteNroFilial} = " & O_SAU.P_eqpNrofilial
            sFormula = sFormula & " and {PESSOA_FUNC.pfuCodLotacao} = '" & sLotac & "'"
        End If

        ' Unless the person filter (item 2) is chosen, records whose last situation is '3' are
        ' excluded when chkInclRes is unchecked.
        If Me.optOpc.Item(2).Value = False Then
            If Me.chkInclRes.Value = VBLibrary.VBRUN.CheckBoxConstants.vbUnchecked Then
                sFormula = sFormula & " AND {MATRICULA_EXTERNA.mteUltSituacao} <> '3'"
            End If
        End If

        ' The range applies only when the start date has text. The earlier checks ensure the end
        ' date is then valid too, and Date(y,m,d) To Date(y,m,d) makes both ends inclusive.
        If CRLib80.CRBiblioteca.GetTextBoxValue(Me.txeDataInicio) <> "" Then
            sFormula = sFormula & " AND {EQUIPAMENTO_PESSOA.eqpDataEntrega} In Date(" & DateAndTime.Year(MinDatEntEq) & "," & VB.DateAndTime.Month(MinDatEntEq) & "," & DateAndTime.Day(MinDatEntEq) & ")"
            sFormula = sFormula & " To Date(" & DateAndTime.Year(MaxDatEntEq) & "," & VB.DateAndTime.Month(MaxDatEntEq) & "," & DateAndTime.Day(MaxDatEntEq) & ")"
        End If

        Report1.SelectionFormula = sFormula
        ' Single quotes are doubled so a company name containing an apostrophe stays inside the
        ' formula's string literal.
        Report1.SetFormula("NomEmpr= '" & Replace(HSIS.NomeEmpresa, "'", "''") & "'", 1)
        Report1.SetFormula("QbrLot= " & chkQbrLot.Value, 2)

        Report1.ReportFileName = CR_f76MontaNomeExterno("roeqcl", False, 0)

        ' A False result means the report failed; its error code and message are read back from
        ' Report1.
        If Report1.Action(1) = False Then
            oErr.CR_ExibeErros(Report1.CodErro, Report1.MsgErro, vbCritical + vbOKOnly, "Impressão", 0)
        End If

TerminaFuncao:
        MousePointer = 0
        Exit Sub

TrataErro:
        oErr.CR_ExibeErros(Err.Number, Err.Description, vbCritical + vbOKOnly, "Impressão", 0)
        Resume TerminaFuncao
    End Sub

    ''' <summary>
    ''' Sets up PL1 to list enabled locations of P_EmpLotac by code and name. The choice comes back
    ''' through PL1_Change, not from this call.
    ''' </summary>
    Private Sub cmdPLst_Click() Handles cmdPLst.Click
        '###################################################
        '#  Montagem do Chamamento da Class Picklist       #
        '###################################################

        PL1.DBClasse = HSIS.BDClasse
        PL1.DBConexao = HSIS.BDConexao

        PL1.Tipo = 0
        PL1.Titulo = "Lotação"
        PL1.Sql = "LOTACAO WHERE lotCodEmpresa='" & Replace(P_EmpLotac, "'", "''") & "' AND lotHabilitado=0"
        PL1.Campo1 = "lotCodLotacao"
        PL1.Campo2 = "lotDenominacao"

        PL1.SqlOrdCod = "ORDER BY lotCodLotacao ASC"
        PL1.SqlOrdAlfa = "ORDER BY lotDenominacao ASC"

        PL1.Ativa()

    End Sub

    Private Sub CRTBAR1_Clicado(ByVal Button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        On Error GoTo TrataErro

        ' Keys other than SAI and IMPRIME are ignored.
        Select Case Button.Key
            Case "SAI"
                VBLibrary.VB6Methods.Unload6(Me)
            Case "IMPRIME"
                Call sImprime()
        End Select

        Exit Sub

TrataErro:
        oErr.CR_ExibeErros(Err.Number, Err.Description, vbCritical + vbOKOnly, "Operação", 0)
    End Sub

    Private Sub Form_Load() Handles MyBase.Load
        setaHelpContextID(Me)
        Call CR_s76CenterForm(Me)
        Me.CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
        Me.CRTBAR1.CR_SetBarra("0000001")

        Report1 = New CRRelMgr80.CRGerenciadorRelatorios
        Call CR_s77SetRPreviewDim(Report1, "Equipamentos por Colaborador")

    End Sub

    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
    End Sub

    ''' <summary>
    ''' A cancelled or empty pick clears both the code and the displayed name, so a stale location
    ''' is never printed.
    ''' </summary>
    Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change
        If Status = False Then
            Me.txNomeLotacao.Text = ""
            sLotac = ""
        Else
            sLotac = PL1.Retorno1
            Me.txNomeLotacao.Text = PL1.Retorno2
        End If
    End Sub

    Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError
        ' Routes picklist failures to the shared error handler with a critical OK-only box.
        oErr.CR_TrataErros(CodErro, Descricao, vbCritical + vbOKOnly, "Picklist")
    End Sub

End Class
