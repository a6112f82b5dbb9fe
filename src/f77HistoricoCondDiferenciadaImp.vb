' Prints a report of records filtered by enrollment, branch, location, status and date, using a
' report manager that receives a selection formula built from the form's state. The caller sets
' the write-only properties before the form loads, because Form_Load reads those fields to decide
' which scope options are enabled and selected. A toolbar click then calls sImprime, which checks
' the date pair, builds the formula, logs on, and runs the report.
Imports VBLibrary.VB6Methods
Imports VBLibrary.VB6VariantMethods
Imports CRLib80.CRBiblioteca

Partial Friend Class f77HistoricoCondDiferenciadaImp
    Inherits VBLibrary.VB6Form

    ''' <summary>
    ''' Form_Load replaces this instance, so report settings must be applied after that replacement.
    ''' </summary>
    Private Report1 As New CRRelMgr80.CRGerenciadorRelatorios
    Private mNroFilial As Short
    Private mCodPessoa As Integer
    ''' <summary>
    ''' A value of -1 disables the single-record option (index 2) at load.
    ''' </summary>
    Private mNroMatrExterno As Integer
    Private mCodAgrupMatr As String = ""

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        MyBase.ObjectIsInitializing = True
        InitializeComponent()
        optOpc = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {optOpc_002, optOpc_001, optOpc_000, optOpc_003})
        MyBase.ObjectIsInitializing = False
    End Sub

    ''' <summary>
    ''' These setters only store values. Set them before Load for the option rules to apply; after
    ''' Load they only change the printed formula.
    ''' </summary>
    Public WriteOnly Property CR_NroFilial() As Short
        Set(ByVal Value As Short)
            mNroFilial = Value
        End Set
    End Property
    Public WriteOnly Property CR_CodAgrupMatr() As String
        Set(ByVal Value As String)
            mCodAgrupMatr = Value
        End Set
    End Property
    Public WriteOnly Property CR_NroMatrExterno() As Integer
        Set(ByVal Value As Integer)
            mNroMatrExterno = Value
        End Set
    End Property
    Public WriteOnly Property CR_CodPessoa() As Integer
        Set(ByVal Value As Integer)
            mCodPessoa = Value
        End Set
    End Property

    Private Sub sImprime()
        On Error GoTo L1

        Dim sFORMULA As String = ""
        Dim sMENSAGENS, sSQLStaRestricao As String

        Dim dDataInicio, dDataFinal As Object

        ' Both dates must be valid or both empty. If only one is valid, message 22 is shown and
        ' focus moves to the missing one. If both are empty, printing goes on with no date filter.
        If Not IsDate6(txeDataInicio.FormattedText) And IsDate6(txeDataFinal.FormattedText) Then
            oErr.CR_Msg(22, 64, "Crítica")
            txeDataInicio.SetFocus()
            Exit Sub
        ElseIf IsDate6(txeDataInicio.FormattedText) And Not IsDate6(txeDataFinal.FormattedText) Then
            oErr.CR_Msg(22, 64, "Crítica")
            txeDataFinal.SetFocus()
            Exit Sub
        ElseIf IsDate6(txeDataInicio.FormattedText) Then
            ' A negative day count means the start is after the end. For example, the 10th to the
            ' 1st of the same month gives -9, which is rejected.
            If DateDiff6("d", txeDataInicio.FormattedText, txeDataFinal.FormattedText, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1) < 0 Then
                oErr.CR_Msg(238, 16, "Crítica")
                txeDataInicio.SetFocus()
                Exit Sub
            End If
        End If

        dDataInicio = txeDataInicio.FormattedText
        dDataFinal = txeDataFinal.FormattedText

        ' 11 is the hourglass cursor. Both the normal path and the error path restore it at L0.
        MousePointer = 11

        'ESTABELECE CONEXÃO
        Report1.LogOnServer(CR_oRegConexao.FonteDados, CR_oRegConexao.UserID, CR_oRegConexao.UserPWD)

        'MONTA SQLStaRestricao
        If optOpc(3).Value = False Then sFORMULA = "{MATRICULA_EXTERNA.mteCodEmpresa} = '" & HSIS.CodEmpresa & "' AND "
        ' Option 0 filters by grouping, option 1 adds the branch, and option 2 adds the single
        ' enrollment. Option 3 adds nothing here and, unlike the others, gets no company filter.
        If optOpc(0).Value = True Then
            sFORMULA += "{MATRICULA_EXTERNA.mteCodAgrupMatr} = '" & mCodAgrupMatr & "' and {MATRICULA_EXTERNA.mteCandidato} = 0"
        ElseIf optOpc(1).Value Then
            sFORMULA += "{MATRICULA_EXTERNA.mteNroFilial} = " & mNroFilial & " and {MATRICULA_EXTERNA.mteCodAgrupMatr} = '" & mCodAgrupMatr & "' and {MATRICULA_EXTERNA.mteCandidato} = 0"
        ElseIf optOpc(2).Value Then
            sFORMULA += "{MATRICULA_EXTERNA.mteNroFilial} = " & mNroFilial & " and {MATRICULA_EXTERNA.mteCodAgrupMatr} = '" & mCodAgrupMatr & "' and {MATRICULA_EXTERNA.mteCandidato} = 0  and {MATRICULA_EXTERNA.mteNroMatrExterno} = " & mNroMatrExterno
        End If

        ' This check keeps the formula from starting with a connector when option 3 left it empty.
        If Trim(sFORMULA) <> "" Then sFORMULA += " AND "
        ' Rows without a location record are kept, as are those whose location company matches
        ' P_EmpLotac.
        sFORMULA += "(IsNull({LOTACAO.lotCodEmpresa}) OR {LOTACAO.lotCodEmpresa}='" & P_EmpLotac & "')"

        ' Status '3' rows are excluded unless the box is checked, except in single-record mode,
        ' where they are never filtered.
        If optOpc(2).Value = False Then
            If chkInclRes.Value = VBLibrary.VBRUN.CheckBoxConstants.vbUnchecked Then
                sFORMULA += " AND {MATRICULA_EXTERNA.mteUltSituacao} <> '3'"
            End If
        End If

        ' Only the start field is tested. The earlier validation guarantees the end is valid
        ' whenever the start is filled.
        If GetTextBoxValue(txeDataInicio) <> "" Then
            sFORMULA += " AND {HIST_COND_DIFER.hcdDataInicio} In Date(" & Year(dDataInicio) & "," & Month(dDataInicio) & "," & VB.Day(dDataInicio) & ")"
            sFORMULA += " To Date(" & Year(dDataFinal) & "," & Month(dDataFinal) & "," & VB.Day(dDataFinal) & ")"
        End If

        'Restrição de Acesso Geral
        sSQLStaRestricao = CR_GetSqlRelRestricao(HSIS.CodEmpresa, _
                              "{MATRICULA_EXTERNA.mteNroFilial}", _
                              "{PESSOA_FUNC.pfuCodLotacao}", _
                              oModObj.CR_TipoRestricao)

        ' The restriction text is appended as returned, so it must supply its own leading
        ' connector when it is not empty.
        sFORMULA += sSQLStaRestricao

        Report1.SelectionFormula = sFORMULA
        Report1.ReportFileName = CR_f76MontaNomeExterno("rohscd", False, 0)

        ' A False result shows the manager's own error code and message. Runtime errors jump to L1
        ' instead.
        If Not Report1.Action(1) Then
            oErr.CR_ExibeErros(Report1.CodErro, Report1.MsgErro, _
                           16, "Impressão", 0)
        End If

L0:
        MousePointer = 0
        Exit Sub
' Resume L0 clears the error and still runs the cursor reset.
L1:
        oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Impressão", 0)
        Resume L0
    End Sub

    ''' <summary>
    ''' Errors raised while printing are caught inside sImprime, so this handler mainly covers
    ''' unloading.
    ''' </summary>
    Private Sub CRTBAR1_Clicado(ByVal Button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        On Error GoTo L1
        Select Case Button.Key
            Case "IMPRIME"
                sImprime()
            Case "SAI"
                Unload6(Me)
        End Select
        Exit Sub

L1:
        oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
    End Sub

    Private Sub Form_Load() Handles MyBase.Load
        setaHelpContextID(Me)
        CR_s76CenterForm(Me)

        CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
        CRTBAR1.CR_SetBarra("0000001")
        'Instantiate CR obects
        Report1 = New CRRelMgr80.CRGerenciadorRelatorios

        'Set's Report control properties
        CR_s77SetRPreviewDim(Report1, "Histórico de Cond. Diferenciadas de Trabalho")
        'Setando parametro referente aconteceu quando a função chama a tela de imp Geral
        'Não sera possivel selecionar colaborador corrente pois não há ocorrencia que puxa matricula "0"
        If mNroMatrExterno = -1 Then
            optOpc(2).Enabled = False
        End If

        ' A branch of 0 forces company-wide scope and blocks the branch-only option.
        If mNroFilial = 0 Then
            'MAtricula presidente
            optOpc(0).Value = True
            optOpc(1).Enabled = False
            optOpc(3).Value = True
        End If
        ' Users with a restriction cannot use option 3, so the selection falls back to option 0.
        If oSegMgr.CR_Restricao = 0 Then
            optOpc(3).Enabled = True
        Else
            optOpc(3).Enabled = False
            If optOpc(3).Value Then
                optOpc(0).Value = True
                optOpc(3).Value = False
            End If
        End If

    End Sub

    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
    End Sub
End Class
