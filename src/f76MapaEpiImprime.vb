' Prints the EPI map report through a report manager, filtered by the option the user picks. Form
' load sets up the toolbar and a fresh report manager. The toolbar's print button then calls
' sImprime, which logs on, builds the filter and formulas, and runs the report. Errors in either
' handler go to the shared error display, and sImprime restores the mouse pointer on every exit.
Imports System.Data.OleDb
Imports VB = Microsoft.VisualBasic
Imports VBLibrary

Partial Class f76MapaEpiImprime
Inherits VB6Form

    Dim Report1 As New CRRelMgr80.CRGerenciadorRelatorios

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        MyBase.ObjectIsInitializing = True
        InitializeComponent()
        optOpc = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {optOpc_003, optOpc_000, optOpc_001, optOpc_002})
        MyBase.ObjectIsInitializing = False
    End Sub

    Private Sub sImprime()
        On Error GoTo TrataErro
        Dim sSelect As String = ""

        MousePointer = vbHourGlass
        Report1.LogOnServer(CR77Lib.CR_oRegConexao.FonteDados, _
                            CR77Lib.CR_oRegConexao.UserID, _
                            CR77Lib.CR_oRegConexao.UserPWD)


            ' The company filter is always applied, and the conditions add up per option: index 0
            ' keeps only the company, 2 adds branch and lotação, and 3 also adds cargo.
            sSelect = "{SAU_LOT_CARGO_EPI.lciCodEmpresa} = '" & HSIS.CodEmpresa & "'"
            If optOpc(1).Value Then
                sSelect = sSelect & " AND {SAU_LOT_CARGO_EPI.lciNroFilial} = " & S_lciNroFilial
            End If

            If optOpc(2).Value Then
                sSelect = sSelect & " AND {SAU_LOT_CARGO_EPI.lciNroFilial} = " & S_lciNroFilial
                sSelect = sSelect & " AND {SAU_LOT_CARGO_EPI.lciCodLotacao} = '" & S_lciCodLotacao & "'"
            End If

            If optOpc(3).Value Then
                sSelect = sSelect & " AND {SAU_LOT_CARGO_EPI.lciNroFilial} = " & S_lciNroFilial
                sSelect = sSelect & " AND {SAU_LOT_CARGO_EPI.lciCodLotacao} = '" & S_lciCodLotacao & "'"
                sSelect = sSelect & " AND {SAU_LOT_CARGO_EPI.lciCodCargo} = '" & S_lciCodCargo & "'"
            End If


        Report1.SelectionFormula = sSelect
        ' Doubling single quotes keeps the name a valid quoted literal, so A'B becomes 'A''B'.
        Report1.SetFormula("NomEmpr= '" & Replace(HSIS.NomeEmpresa, "'", "''") & "'", 0)
        Report1.SetFormula("OrdemImp= " & S_lciOrdemSet, 1)

        Report1.ReportFileName = CR_f76MontaNomeExterno("rorepi", False, 0)
        ' A False result means the run failed; its code and message are read back from the
        ' manager.
        If Report1.Action(1) = False Then
            Call CR77Lib.oErr.CR_ExibeErros(Report1.CodErro, Report1.MsgErro, vbCritical, "Impressão", 0)
        End If

 TrataFim:
        MousePointer = vbDefault
        Exit Sub

TrataErro:
        Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, vbCritical, "Impressão", 0)
        Resume TrataFim


    End Sub


    Private Sub CRTBAR1_Clicado(ByVal Button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        On Error GoTo TrataErro

        Select Case Button.Key
            Case "SAI"
                Unload6(Me)
            Case "IMPRIME"
                Call sImprime
        End Select

 TrataFim:
        Exit Sub

TrataErro:
        Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, vbCritical, "Operação", 0)
        Resume TrataFim
    End Sub

    Private Sub Form_Load() Handles MyBase.Load
        setaHelpContextID(Me)
        CR_s76CenterForm(Me)
        CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
        CRTBAR1.CR_SetBarra("0000001")
        ' Replaces the manager created at field initialization, before the preview size is set on
        ' it.
        Report1 = New CRRelMgr80.CRGerenciadorRelatorios
        CR_s77SetRPreviewDim(Report1, "Mapa de EPI")
    End Sub

    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
    End Sub

End Class
