' Prints the annual plan report using filters read from the open f76PCMSOPlanoAnual form.
' Form_Load prepares the toolbar and the report manager, and disables optOpc(2) when that form's
' year box is blank. The IMPRIME toolbar button calls sImprime, which logs on, builds the
' selection formula from the chosen option and runs the report. Errors are shown through
' CR77Lib.oErr, and the form stays open.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Friend Class f76PCMSOPlanoAnualImp
    Inherits VBLibrary.VB6Form

    Private Report1 As New CRRelMgr80.CRGerenciadorRelatorios

    Private Sub sImprime()
        Dim sWhere As String
        Dim w As Short
        On Error GoTo Erro

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        Report1.LogOnServer(CR77Lib.CR_oRegConexao.FonteDados, CR77Lib.CR_oRegConexao.UserID, CR77Lib.CR_oRegConexao.UserPWD)

        ' The company filter is always applied. Doubling single quotes stops an apostrophe in the
        ' code from ending the literal early. With optOpc(0) selected, no other filter is added.
        sWhere = "{SAU_PLANO_ANUAL.splCodEmpresa} = '" & Replace(CR77LibLogin.HSIS.CodEmpresa, "'", "''") & "'"
        If optOpc(1).Value = True Then
            If f76PCMSOPlanoAnual.cbFilial.Text = "TODAS" Then
                sWhere = sWhere & " AND {SAU_PLANO_ANUAL.splNroFilial} = 0"
            Else
                ' Val reads only the leading number, so "12 - X" gives 12, and text without
                ' leading digits gives 0, the same as TODAS.
                sWhere = sWhere & " AND {SAU_PLANO_ANUAL.splNroFilial} = " & Val(f76PCMSOPlanoAnual.cbFilial.Text)
            End If
        End If
        If optOpc(2).Value = True Then
            If f76PCMSOPlanoAnual.cbFilial.Text = "TODAS" Then
                sWhere = sWhere & " AND {SAU_PLANO_ANUAL.splNroFilial} = 0"
            Else
                sWhere = sWhere & " AND {SAU_PLANO_ANUAL.splNroFilial} = " & Val(f76PCMSOPlanoAnual.cbFilial.Text)
            End If
            ' Option 2 adds the year to the branch filter. A blank year box would give year 0,
            ' which is why Form_Load disables this option.
            sWhere = sWhere & " AND {SAU_PLANO_ANUAL.splAnoCompet} = " & Val(f76PCMSOPlanoAnual.txAnoCompet.Text)
        End If
        Report1.SelectionFormula = sWhere

        Report1.SetFormula("NomEmpr= '" & Replace(CR77LibLogin.HSIS.NomeEmpresa, "'", "''") & "'", 0)
        Report1.ReportFileName = CR77Lib.CR_f76MontaNomeExterno("roplan", False, 0)
        If Not Report1.Action(1) Then w = CR77Lib.oErr.CR_ExibeErros(Report1.CodErro, Report1.MsgErro, 16, "Impressão", 0)
LbSai:
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
Exit Sub

Erro:
        w = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Impressão", 0)
        ' Resuming at LbSai restores the normal pointer after any error.
        Resume LbSai
    End Sub
    Private Sub CRTBAR1_Clicado(ByVal Button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        Dim w As Short
        On Error GoTo Erro
        Select Case Button.Key
            Case "SAI"
                VBLibrary.VB6Methods.Unload6(Me)

            Case "IMPRIME"
                sImprime()
        End Select
Exit Sub

Erro:
        w = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
    End Sub

    Private Sub Form_Load() Handles MyBase.Load
        CR77Lib.setaHelpContextID(Me)

        Me.Icon = CR77LibView.FMDI.Icon

        If Trim(f76PCMSOPlanoAnual.txAnoCompet.Text) = "" Then optOpc(2).Enabled = False

        CR77LibView.CR_s76CenterForm(Me)

        CRTBAR1.CR_MostraTitulo(CR77LibLogin.HSIS.MostraTituloTBar)
        CRTBAR1.CR_SetBarra("0000001")

        ' Replaces the field's instance, then applies the preview settings to it.
        Report1 = New CRRelMgr80.CRGerenciadorRelatorios
        CR77LibRelats.CR_s77SetRPreviewDim(Report1, "Plano Anual")
    End Sub
    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Sub New()
        MyBase.New()
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub InitializeComponents()
        Me.ObjectIsInitializing = True
        InitializeComponent()
        optOpc = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {optOpc_000, optOpc_001, optOpc_002})
        Me.ObjectIsInitializing = False
    End Sub
End Class
