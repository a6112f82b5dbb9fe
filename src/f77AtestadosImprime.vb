' Prints a report of consultation records for the person held in O_SAU, optionally narrowed to
' that consultation's date and time. Form_Load reads iNrSP and prepares Report1. The toolbar's
' IMPRIME button then calls sImprime, which builds the selection formula, logs the main report and
' each subreport onto the server, and runs it.
Imports VBLibrary
Imports VBLibrary.VBRUN

Partial Friend Class f77AtestadosImprime
    Inherits VB6Form

    Dim Lotacformat As String = ""
    Dim LotacMask As String = ""
    Private Report1 As New CRRelMgr80.CRGerenciadorRelatorios

    ''' <summary>
    ''' Set in Form_Load; a value of 24 or more adds the cslAtestado=1 condition to the filter.
    ''' </summary>
    Dim iNrSP As Short

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        MyBase.ObjectIsInitializing = True
        InitializeComponent()
        optOpc = New VB6ControlArray(Of VB6OptionButton)(New VB6OptionButton() {optOpc_001, optOpc_000})
        MyBase.ObjectIsInitializing = False
    End Sub

    Private Sub sImprime()
        Dim sFilter As String = ""
        Dim sSubReportName As String = ""

        On Error GoTo Err_sImprime

        MousePointer = MousePointerConstants.vbHourglass
        ' Clears the subreport target so the following LogOnServer applies to the main report.
        Report1.SubreportToChange = ""


        Report1.LogOnServer(CR77Lib.CR_oRegConexao.FonteDados, CR77Lib.CR_oRegConexao.UserID, CR77Lib.CR_oRegConexao.UserPWD)

        sFilter = "{SAU_CONSULTA.cslCodPessoa} = " & O_SAU.P_cslCodPessoa

        If optOpc(1).Value = True Then
            ' The date is written as Date(year,month,day) from its parts, and the time is compared
            ' as quoted text.
            sFilter = sFilter & " AND {SAU_CONSULTA.cslDataConsulta} = Date(" & Year(O_SAU.P_cslDataConsulta) & "," & Month(O_SAU.P_cslDataConsulta) & "," & VB.Day(O_SAU.P_cslDataConsulta) & ")"
            sFilter = sFilter & " AND {SAU_CONSULTA.cslHoraConsulta} = '" & O_SAU.P_cslHoraConsulta & "'"
        End If

        If iNrSP >= 24 Then
            sFilter = sFilter & " AND {SAU_CONSULTA.cslAtestado}=1"
        End If

        Report1.SelectionFormula = sFilter
        ' Single quotes in the company name are doubled so the formula's string literal stays
        ' closed.
        Report1.SetFormula("NomEmpr= '" & Replace(HSIS.NomeEmpresa, "'", "''") & "'", 0)
        Report1.ReportFileName = CR77Lib.CR_f76MontaNomeExterno("rocoat", False, 0)

        ' Each subreport needs its own logon; SubreportToChange selects which one LogOnServer
        ' applies to.
        For i As Short = 0 To Report1.GetNSubreports() - 1
            sSubReportName = Report1.GetNthSubreportName(i)
            Report1.SubreportToChange = sSubReportName
            Report1.LogOnServer(CR77Lib.CR_oRegConexao.FonteDados, CR77Lib.CR_oRegConexao.UserID, CR77Lib.CR_oRegConexao.UserPWD)
        Next

        ' A false result is shown using the report manager's own error code and message.
        If Not Report1.Action(1) Then
            Dim RetS As Short = CR77Lib.oErr.CR_ExibeErros(Report1.CodErro, Report1.MsgErro, 16, "Impressão", 0)
        End If

Fim_sImprime:

        MousePointer = 0

        Exit Sub

Err_sImprime:
        ' Any runtime error is shown, then Resume jumps to Fim_sImprime so the mouse pointer is
        ' still restored.
        Dim Resp As Short = CR77Lib.oErr.CR_ExibeErros(Err().Number, Err().Description, 16, "Impressão", 0)
        Resume Fim_sImprime

    End Sub

    Private Sub CRTBAR1_Clicado(ByVal Button As VB6Button) Handles CRTBAR1.Clicado

        On Error GoTo Err_CRTBAR1_Clicado

        Select Case Button.Key
            Case "SAI"
                VB6Methods.Unload6(Me)
            Case "IMPRIME"
                sImprime()
        End Select

        Exit Sub

Err_CRTBAR1_Clicado:
        Dim RetS As Short = CR77Lib.oErr.CR_ExibeErros(Err().Number, Err().Description, 16, "Operação", 0)
    End Sub

    Private Sub Form_Load() Handles MyBase.Load

        setaHelpContextID(Me)

        CR77LibView.CR_s76CenterForm(Me)

        Me.CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
        Me.CRTBAR1.CR_SetBarra("0000001")

        iNrSP = oModObj.fGetNroPackAtual()

        Report1 = New CRRelMgr80.CRGerenciadorRelatorios()
        CR77LibRelats.CR_s77SetRPreviewDim(Report1, "Atestados")

    End Sub

    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload

    End Sub

End Class
