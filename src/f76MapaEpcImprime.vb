' Shows a form that prints a report filtered on SAU_LOT_EPC rows. On load it sets up the toolbar
' and prepares the report manager. The toolbar's IMPRIME button calls sImprime, which logs on,
' builds the selection formula from the option buttons and picks the report file from the history
' checkbox. SAI unloads the form.
Option Strict Off
Option Explicit On

Imports VBLibrary
Imports CRRelMgr80

Friend Class f76MapaEpcImprime
    Inherits VBLibrary.VB6Form
    '[]-----------------------------------------------------------------
    'Objetivo   Imprimir o mapa de EPC
    '[]-----------------------------------------------------------------

    Private Report1 As New CRGerenciadorRelatorios

    ''' <summary>
    ''' Index 0 keeps only the company filter, 1 adds the branch, and 2 adds the branch and lotação
    ''' code.
    ''' </summary>
    Public optOpc As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        Me.ObjectIsInitializing = True
        InitializeComponent()
        optOpc = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {optOpc_000, optOpc_001, optOpc_002})
        Me.ObjectIsInitializing = False
    End Sub

    Private Sub sImprime()

        Dim sFormula As String

        On Error GoTo L1

        Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass

        Report1.LogOnServer((CR_oRegConexao.FonteDados), (CR_oRegConexao.UserID), (CR_oRegConexao.UserPWD))
        ' Doubling single quotes keeps a quote in the company code inside the formula's string
        ' literal.
        sFormula = "{SAU_LOT_EPC.lcpCodEmpresa} = '" & Replace(HSIS.CodEmpresa, "'", "''") & "'"
        If optOpc(1).Value Then
            ' The branch number goes in unquoted, so it is compared as a number. Option 2 yields
            ' "… = 'X' AND {…lcpNroFilial} = n AND {…lcpCodLotacao} = 'Y'".
            sFormula = sFormula + " AND {SAU_LOT_EPC.lcpNroFilial} = " & S_lcpNroFilial
        End If
        If optOpc(2).Value Then
            sFormula = sFormula + " AND {SAU_LOT_EPC.lcpNroFilial} = " & S_lcpNroFilial
            sFormula = sFormula + " AND {SAU_LOT_EPC.lcpCodLotacao} = '" & Replace(S_lcpCodLotacao, "'", "''") & "'"
        End If
        Report1.SelectionFormula = sFormula

        Report1.SetFormula("NomEmpr= '" & Replace(HSIS.NomeEmpresa, "'", "''") & "'")
        ' Checked or grayed selects "roreph"; only unchecked selects "rorepc".
        If chkHist.Value <> VBLibrary.VBRUN.CheckBoxConstants.vbUnchecked Then
            Report1.ReportFileName = CR_f76MontaNomeExterno("roreph", False)
        Else
            Report1.ReportFileName = CR_f76MontaNomeExterno("rorepc", False)
        End If

        ' On failure, the report manager's own code and message are shown, then the cursor is
        ' restored.
        If Report1.Action = False Then
            Dim intdummy = oErr.CR_ExibeErros(Report1.CodErro, Report1.MsgErro, vbCritical, "Impressão")
        End If
L0:
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault

        Exit Sub
L1:
        Dim intdummy2 = oErr.CR_ExibeErros(Err.Number, Err.Description, vbCritical, "Impressão")
        ' Resuming at L0 makes sure the hourglass cursor is reset after an error.
        Resume L0

    End Sub
    Private Sub CRTBAR1_Clicado(ByVal Button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado

        On Error GoTo L1

        Select Case Button.Key

            Case "SAI"
                VBLibrary.VB6Methods.Unload6(Me)

            Case "IMPRIME"
                sImprime()

        End Select
        Exit Sub
L1:
        Dim intDummy = oErr.CR_ExibeErros(Err.Number, Err.Description, vbCritical, "Operação")
    End Sub

    Private Sub Form_Load() Handles MyBase.Load
        setaHelpContextID(Me)

        CR_s76CenterForm(Me)

        CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
        CRTBAR1.CR_SetBarra("0000001")

        ' Replaces the instance from the field initializer before the preview is set up.
        Report1 = New CRGerenciadorRelatorios
        CR_s77SetRPreviewDim(Report1, "Mapa de EPC")

    End Sub

    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
    End Sub
End Class
