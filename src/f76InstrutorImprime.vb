' Prints the instructor register report for the current company, either for all instructors or
' only for the instructor held in T_itrCodInstrutor. On each print click, four global edit formats
' are fetched and turned into print masks. The report is then logged on, given a selection
' formula, company name and those masks, and run. Form_Load prepares the report manager, and
' unloading releases it.
Option Strict Off
Option Explicit On
Imports System.Windows.Forms

Partial Friend Class f76InstrutorImprime
    Inherits VBLibrary.VB6Form
    ''' <summary>
    ''' This instance is replaced in Form_Load and set to Nothing on unload.
    ''' </summary>
    Private Report1 As New CRRelMgr80.CRGerenciadorRelatorios
    ''' <summary>
    ''' The format strings are filled again by CR_fGetMascEdicao on each print click.
    ''' </summary>
    Private CgcFormat As String = "", CgcMask As String = ""
    Private CPFFormat As String = "", CpfMask As String = ""
    Private InscrEstFormat As String = "", InscrEstmask As String = ""
    Private InscrMunFormat As String = "", InscrMunmask As String = ""

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        Me.ObjectIsInitializing = True
        InitializeComponent()
        optOpc = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {optOpc_000, optOpc_001})
        Me.ObjectIsInitializing = False
    End Sub

    Private Sub cmdImprime_Click() Handles cmdImprime.Click
        On Error GoTo ImpRel_Error

        Dim auxNum As Short
        Dim maskimpcgc As String = ""
        Dim maskimpcpf As String = ""
        Dim maskimpinscrest As String = ""
        Dim maskimpinscrmun As String = ""
        Dim Codigo_Instrutor As String = ""
        Dim cp As String 'CNPJ/CPF
        Dim SQL As String = ""


        ' Any lookup that returns a value above zero shows its message and leaves before the
        ' hourglass is set, so the pointer needs no reset on that path.
        If oModObj.CR_fGetMascEdicao(4, "global", CgcMask, CgcFormat) > 0 Then
            Call oErr.CR_Msg(30, 16, "Crítica")
            Exit Sub
        End If

        If oModObj.CR_fGetMascEdicao(6, "global", CpfMask, CPFFormat) > 0 Then
            Call oErr.CR_Msg(32, 16, "Crítica")
            Exit Sub
        End If

        If oModObj.CR_fGetMascEdicao(7, "global", InscrEstmask, InscrEstFormat) > 0 Then
            Call oErr.CR_Msg(33, 16, "Crítica")
            Exit Sub
        End If

        If oModObj.CR_fGetMascEdicao(8, "global", InscrMunmask, InscrMunFormat) > 0 Then
            Call oErr.CR_Msg(34, 16, "Crítica")
            Exit Sub
        End If

        ' Builds the print mask from at most 30 characters. It stops at the first space, turns "@"
        ' into "X", drops "\" and keeps everything else, so "@@@\-@@ " becomes "XXX-XX".
        For auxNum = 1 To 30
            ' Past the end of the string, Mid returns "", which falls to Case Else and appends
            ' nothing. A format with no space therefore just runs the 30 passes.
            Select Case Mid(CgcFormat, auxNum, 1)
                Case " "
                    Exit For
                Case "@" 'FAZ CAST PARA INTEIRO P/NÃO FORÇAR ERRO EM CAMPOS TIPO C
                    maskimpcgc = maskimpcgc & "X"
                Case "\"

                Case Else
                    maskimpcgc = maskimpcgc & Mid(CgcFormat, auxNum, 1)
            End Select
        Next

        ' Same conversion for the CPF format, read through cp.
        For auxNum = 1 To 30
            'Justificativa - ao usar o valor direto do CPF na formatação, a função UPPER tornava E da inscricao estadual não configurada maiusculo
            cp = Mid(CPFFormat, auxNum, 1)
            Select Case cp
                Case " "
                    Exit For
                Case "@" 'FAZ CAST PARA INTEIRO P/NÃO FORÇAR ERRO EM CAMPOS TIPO C
                    maskimpcpf = maskimpcpf & "X"
                Case "\"

                Case Else
                    maskimpcpf = maskimpcpf & Mid(CPFFormat, auxNum, 1)
            End Select
        Next


        ' Same conversion for the InscrEst format.
        For auxNum = 1 To 30
            Select Case Mid(InscrEstFormat, auxNum, 1)
                Case " "
                    Exit For
                Case "@" 'FAZ CAST PARA INTEIRO P/NÃO FORÇAR ERRO EM CAMPOS TIPO C
                    maskimpinscrest = maskimpinscrest & "X"
                Case "\"

                Case Else
                    maskimpinscrest = maskimpinscrest & Mid(InscrEstFormat, auxNum, 1)
            End Select
        Next


        ' Same conversion for the InscrMun format.
        For auxNum = 1 To 30
            Select Case Mid(InscrMunFormat, auxNum, 1)
                Case " "
                    Exit For
                Case "@" 'FAZ CAST PARA INTEIRO P/NÃO FORÇAR ERRO EM CAMPOS TIPO C
                    maskimpinscrmun = maskimpinscrmun & "X"
                Case "\"

                Case Else
                    maskimpinscrmun = maskimpinscrmun & Mid(InscrMunFormat, auxNum, 1)
            End Select
        Next

        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        Codigo_Instrutor = T_itrCodInstrutor

        Report1.LogOnServer(CR_oRegConexao.FonteDados, CR_oRegConexao.UserID, CR_oRegConexao.UserPWD)

        ' The company filter is always applied. Single quotes are doubled so the value stays
        ' inside the formula's string literal.
        SQL = "{TRN_INSTRUTOR.itrCodEmpresa} = '" & Replace(P_EmpCurso, "'", "''") & "'"

        ' The instructor filter is added only when the second option is chosen. Form_Load disables
        ' that option when no instructor code is set.
        If optOpc(1).Value Then
            SQL = SQL & " AND {TRN_INSTRUTOR.itrCodInstrutor} = '" & Replace(Codigo_Instrutor, "'", "''") & "'"
        End If

        Report1.SelectionFormula = SQL
        ' The second argument numbers the formula slots 0 to 4 in the order the report expects
        ' them.
        Report1.SetFormula("NomEmpr= '" & Replace(HSIS.NomeEmpresa, "'", "''") & "'", 0)
        Report1.SetFormula("maskImpFilial= '" & maskimpcgc & "'", 1)
        Report1.SetFormula("maskImpCPF= '" & maskimpcpf & "'", 2)
        Report1.SetFormula("maskImpInscrEst= '" & maskimpinscrest & "'", 3)
        Report1.SetFormula("maskImpInscrMun= '" & maskimpinscrmun & "'", 4)
        Report1.ReportFileName = CR_f76MontaNomeExterno("rtinst", False, 0)

        ' A False result means the report did not run, and the report manager's own code and
        ' message are shown.
        If Not CBool(Report1.Action(1)) Then
            Call oErr.CR_ExibeErros(Report1.CodErro, Report1.MsgErro, 16, "Impressão", 0)
        End If

ImpRel_Exit:
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub

' Runtime errors are reported and then routed to ImpRel_Exit so the mouse pointer is always
' restored.
ImpRel_Error:
        Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Impressão", 0)
        Resume ImpRel_Exit
    End Sub

    Private Sub cmdTelaOK_Click() Handles cmdTelaOK.Click
        VBLibrary.VB6Methods.Unload6(Me)
    End Sub
    Private Sub Form_Load() Handles MyBase.Load
        setaHelpContextID(Me)
        CR_s76CenterForm(Me)

        ' With an empty instructor code, only the all-instructors option stays usable.
        If T_itrCodInstrutor = "" Then optOpc(1).Enabled = False

        Report1 = New CRRelMgr80.CRGerenciadorRelatorios
        CR_s77SetRPreviewDim(Report1, "Cadastro de Instrutores")


    End Sub
    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        ' Errors are ignored here so the form still unloads.
        On Error Resume Next

        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        Report1 = Nothing

        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

    End Sub
End Class
