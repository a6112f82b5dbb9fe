' Prints the equipment report for the current company through a report manager. Form_Load centres
' the form, sets up the toolbar and creates a fresh manager sized for preview. The toolbar's
' IMPRIME button calls sImprime, which logs on, filters by company (and by one equipment when the
' second option is chosen), sets two formulas and runs the report; SAI unloads the form.
Partial Class f76EquipSegurancaImprime

    Private Lotacformat As String = ""
    Private LotacMask As String = ""
    ''' <summary>
    ''' Form_Load replaces this instance, so printing uses the one configured with preview
    ''' dimensions there.
    ''' </summary>
    Private Report1 As New CRRelMgr80.CRGerenciadorRelatorios

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        MyBase.ObjectIsInitializing = True
        InitializeComponent()
        optOpc = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {optOpc_001, optOpc_000})
        MyBase.ObjectIsInitializing = False
    End Sub

    Private Sub sImprime()
        Dim mSelForm As String = ""

        On Error GoTo erro_impressao
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        Call Report1.LogOnServer(CR77Lib.CR_oRegConexao.FonteDados, CR77Lib.CR_oRegConexao.UserID, CR77Lib.CR_oRegConexao.UserPWD)
        'Selecao do Relatorio
        mSelForm = "{EQUIPAMENTO.eqiCodEmpresa} = '" & P_EmpEquip & "'"
        ' Form_Load disables this option when no equipment code is current.
        If optOpc(1).Value = True Then
            mSelForm = mSelForm & " AND {EQUIPAMENTO.eqiCodEquipamento} = '" & O_SAU.P_eqiCodEquip & "'"
        End If


        Report1.SelectionFormula = mSelForm
        ' Single quotes are doubled so the name stays one formula literal, e.g. a'b becomes
        ' 'a''b'.
        Call Report1.SetFormula("NomEmpr= '" & Replace(CR77LibLogin.HSIS.NomeEmpresa, "'", "''") & "'", 0)
        Call Report1.SetFormula("OrdemImp= " & CStr(O_SAU.P_eqiOrdemSet), 1)
        Report1.ReportFileName = CR77Lib.CR_f76MontaNomeExterno("roequi", False, 0)

        ' A zero result counts as failure and shows the manager's own error code and message.
        If Report1.Action(1) = 0 Then
            Call oErr.CR_ExibeErros(Report1.CodErro, Report1.MsgErro, 16, "Impressão", 0)
        End If

sai:
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub
erro_impressao:
        Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Impressão", 0)
        ' Resume sai clears the error and reaches the shared exit, so the hourglass pointer is
        ' always reset.
        Resume sai
    End Sub

    Private Sub CRTBAR1_Clicado(ByVal Button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        On Error GoTo erro_CRTBAR1_Button
        Select Case Button.Key
            Case "SAI"
                VBLibrary.VB6Methods.Unload6(Me)
            Case "IMPRIME"
                Call sImprime()
        End Select
        Exit Sub
erro_CRTBAR1_Button:
        Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
        Exit Sub
    End Sub

    Private Sub Form_Load() Handles MyBase.Load

        Call CR77Lib.setaHelpContextID(Me)
        If O_SAU.P_eqiCodEquip = "" Then optOpc(1).Enabled = False

        Call CR77LibView.CR_s76CenterForm(Me)


        CRTBAR1.CR_MostraTitulo(CR77LibLogin.HSIS.MostraTituloTBar)

        'Seta tipo de barra que será utilizada no toobar
        Call CRTBAR1.CR_SetBarra("0000001")

        Report1 = New CRRelMgr80.CRGerenciadorRelatorios

        Call CR77LibRelats.CR_s77SetRPreviewDim(Report1, "Equipamentos")

    End Sub

    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload

    End Sub


End Class
