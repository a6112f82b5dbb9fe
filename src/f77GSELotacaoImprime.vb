' Prints a report over the LOTACAO table, with the rows chosen by three option buttons. The
' toolbar's IMPRIME button calls sImprime, which turns the company edit format into a display
' mask, sets the selection formula, the numbered formulas and the report file, then runs the
' report. Form_Load creates Report1 and prepares its preview before any print.
Option Strict Off
Option Explicit On

Imports VBLibrary

Friend Class f77GSELotacaoImprime
	Inherits VBLibrary.VB6Form

    ''' <summary>
    ''' Lotacformat is passed to the mask lookup in sImprime and then scanned to build the report
    ''' mask.
    ''' </summary>
    Dim Lotacformat As String = ""
    Dim Lotacmask As String = ""
    Dim Report1 As New CRRelMgr80.CRGerenciadorRelatorios

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        MyBase.ObjectIsInitializing = True
        InitializeComponent()
        optOpc = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {optOpc_002, optOpc_000, optOpc_001})
        MyBase.ObjectIsInitializing = False
    End Sub

    Private Sub sImprime()

        On Error GoTo ErroImp

        Dim i As Short
        Dim sCodigo, sFormula As String
        sCodigo = ""
        sFormula = ""
        Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass

        'LÊ MÁSCARA DA EMPRESA
        If CR77Lib.oModObj.CR_fGetMascEdicao(9, "global", Lotacmask, Lotacformat) > 0 Then
            ' A return above zero stops printing: message 33 is shown, the pointer is restored and
            ' the form is unloaded.
            Dim arg1 As Short = 33
            Dim arg2 As Short = MsgBoxStyle.Information
            Dim arg3 As String = "Crítica"
            CR77Lib.oErr.CR_Msg(arg1, arg2, arg3)
            Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
            VB6Methods.Unload6(Me)
            Exit Sub
        End If

        'MONTA MÁSCARA DA EMPRESA
        For i = 1 To 30
            ' A space ends the scan of up to 30 characters; each @ becomes X, a backslash is
            ' dropped and any other character is kept, so "@@.@@@" gives "XX.XXX".
            Select Case Mid(Lotacformat, i, 1)
                Case " " 'Cai fora
                    Exit For
                Case "@" 'Número
                    sCodigo = sCodigo & "X"
                Case "\"
                Case Else 'Outro símbolo
                    sCodigo = sCodigo & Mid(Lotacformat, i, 1)
            End Select
        Next i


        'PREPARA RELATÓRIO
        CR77LibRelats.CR_s77SetRPreviewDim(Report1, Me.Caption)

        Report1.LogOnServer(CR77Lib.CR_oRegConexao.FonteDados, CR77Lib.CR_oRegConexao.UserID, CR77Lib.CR_oRegConexao.UserPWD)
        ' Option 1 keeps rows whose lotCodEmpresa is null, empty or P_EmpLotac, and adds the same
        ' test on the cargo company when TipoGHE is 2; option 2 keeps only rows with no company;
        ' option 0 applies no filter.
        If Me.optOpc(1).Value = True Then
            sFormula = "IsNull({LOTACAO.lotCodEmpresa}) OR {LOTACAO.lotCodEmpresa} in ['" & CR77Lib.P_EmpLotac & "','']"
            If O_SAU.O_Opcoes.TipoGHE = 2 Then
                sFormula = "(" & sFormula & ") and (IsNull({CES_CARGO.CodEmpresa}) OR {CES_CARGO.CodEmpresa} in ['" & CR77Lib.P_EmpCargo & "',''])"
            End If
            Report1.SelectionFormula = sFormula
        ElseIf Me.optOpc(2).Value = True Then
            Report1.SelectionFormula = "IsNull({LOTACAO.lotCodEmpresa}) OR {LOTACAO.lotCodEmpresa} in ['']"
        Else
            Report1.SelectionFormula = ""
        End If
        ' Single quotes in the company name are doubled so the formula's quoted literal stays
        ' intact.
        Report1.SetFormula("NomEmpr= '" & Replace(CR77LibLogin.HSIS.NomeEmpresa, "'", "''") & "'", 0)
        Report1.SetFormula("P_EmpLotac= '" & CR77Lib.P_EmpLotac & "'", 1)
        ' Option 0 uses rogsel and blanks formula slot 2; the other options put the mask in slot
        ' 2, and rovcgh, used unless TipoGHE is 1, also gets P_EmpCargo in slot 3.
        If Me.optOpc(0).Value = True Then
            Report1.ReportFileName = CR77Lib.CR_f76MontaNomeExterno("rogsel", False, 0)
            Report1.SetFormula("", 2)
        Else
            Report1.SetFormula("maskImpLot= '" & sCodigo & "'", 2)
            If O_SAU.O_Opcoes.TipoGHE = 1 Then
                Report1.ReportFileName = CR77Lib.CR_f76MontaNomeExterno("rovcgl", False, 0)
            Else
                Report1.SetFormula("P_EmpCargo= '" & CR77Lib.P_EmpCargo & "'", 3)
                Report1.ReportFileName = CR77Lib.CR_f76MontaNomeExterno("rovcgh", False, 0)
            End If
        End If
        ' On failure the report manager's own error code and message are shown.
        If Not (Report1.Action(1)) Then
            Dim arg14 As Short = CR77Lib.oErr.CR_ExibeErros(Report1.CodErro, Report1.MsgErro, 16, "Impressão", 0)
        End If

ExitSub:
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub
' Runtime errors are shown and resumed at ExitSub so the hourglass is cleared.
ErroImp:
        Dim arg15 As Short = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Impressão", 0)
        Resume ExitSub
    End Sub

    Private Sub CRTBAR1_Clicado(ByVal Button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        On Error GoTo ErroToolBar
        ' SAI unloads the form; IMPRIME runs sImprime, which handles its own errors.
        Select Case Button.Key
            Case "SAI"
                VB6Methods.Unload6(Me)
                Exit Sub
            Case "IMPRIME"
                Call sImprime()
        End Select
ExitSub:
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub
ErroToolBar:
        Dim arg9 As Short = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
        Resume ExitSub
    End Sub

    Private Sub Form_Load() Handles MyBase.Load
        Call CR77Lib.setaHelpContextID(Me)
        Call CR77LibView.CR_s76CenterForm(Me)
        ' Replaces the field's initial instance before the preview is set up with the form
        ' caption.
        Report1 = New CRRelMgr80.CRGerenciadorRelatorios
        Call CR77LibRelats.CR_s77SetRPreviewDim(Report1, Me.Caption)
        Dim arg3 As Boolean = CR77LibLogin.HSIS.MostraTituloTBar
        CRTBAR1.CR_MostraTitulo(arg3)
        Dim arg2 As String = "0000001"
        CRTBAR1.CR_SetBarra(arg2)
        ' With TipoGHE 2 the no-company option cannot be chosen.
        If O_SAU.O_Opcoes.TipoGHE = 2 Then
            Me.optOpc(2).Enabled = False
        End If
    End Sub

    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload

    End Sub
End Class
