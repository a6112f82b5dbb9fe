' Prints the company's unit records from SAU_LOTACAO_LOCAL through a report manager. The user
' picks one of three option buttons and presses the toolbar's print button, which runs sImprime.
' sImprime builds a record-selection formula and reads its branch and code filters from the open
' f76UnidadesCadastro form. Form_Load creates the report object and sets its preview before any
' print can run.
Partial Friend Class f76UnidadesImprime

    ''' <summary>
    ''' Form_Load replaces this instance, so the one created here is used only if printing happens
    ''' before load.
    ''' </summary>
    Dim Report1 As New CRRelMgr80.CRGerenciadorRelatorios

    Dim Lotacformat As String = ""
    Dim LotacMask As String = ""

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        ObjectIsInitializing = True
        InitializeComponent()
        optOpc = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {optOpc_000, optOpc_001, optOpc_002})
        ObjectIsInitializing = False
    End Sub

    Private Sub cmdTelaOK_Click()
        VBLibrary.VB6Methods.Unload6(Me)
    End Sub

    Private Sub CRTBAR1_Clicado(ByVal Button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado


        On Error GoTo TrataErro

        Select Case Button.Key
            Case "SAI"
                VBLibrary.VB6Methods.Unload6(Me)
                Exit Sub
            Case "IMPRIME"
                sImprime()
        End Select
        Exit Sub

TrataErro:
        Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
    End Sub

    Private Sub Form_Load() Handles MyBase.Load
        Call setaHelpContextID(Me)

        Icon = CR77LibView.FMDI.Icon

        ' Option 2 filters on this code, so it is disabled when the field is empty rather than
        ' selecting a blank code.
        If f76UnidadesCadastro.txCodLotacao.Text = "" Then
            optOpc(2).Enabled = False
        End If
        CRTBAR1.CR_MostraTitulo((CR77LibLogin.HSIS.MostraTituloTBar))
        CRTBAR1.CR_SetBarra("0000001")
        Call CR_s76CenterForm(Me)

        Report1 = New CRRelMgr80.CRGerenciadorRelatorios
        Call CR_s77SetRPreviewDim(Report1, "Cadastro de Unidades")

    End Sub

    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
    End Sub

    Private Sub sImprime()

        On Error GoTo TrataErro

        Dim SelecionaFormula As String = ""

        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        Report1.LogOnServer(CR_oRegConexao.FonteDados, CR_oRegConexao.UserID, CR_oRegConexao.UserPWD)

        ' With option 0 selected, only this company filter applies, so every unit of the company
        ' is printed.
        SelecionaFormula = "{SAU_LOTACAO_LOCAL.sllCodEmpresa} = '" & HSIS.CodEmpresa & "'"

        If optOpc(1).Value = True Then
            ' "TODAS" maps to branch 0. Otherwise Val takes the leading number, so "3 - Centro"
            ' gives 3.
            If f76UnidadesCadastro.cbFilial.Text = "TODAS" Then
                SelecionaFormula = SelecionaFormula & " AND {SAU_LOTACAO_LOCAL.sllNroFilial} = 0"
            Else
                SelecionaFormula = SelecionaFormula & " AND {SAU_LOTACAO_LOCAL.sllNroFilial} = " & Val(f76UnidadesCadastro.cbFilial.Text)
            End If
        End If

        If optOpc(2).Value = True Then

            If f76UnidadesCadastro.cbFilial.Text = "TODAS" Then
                SelecionaFormula = SelecionaFormula & " AND {SAU_LOTACAO_LOCAL.sllNroFilial} = 0"
            Else
                SelecionaFormula = SelecionaFormula & " AND {SAU_LOTACAO_LOCAL.sllNroFilial} = " & Val(f76UnidadesCadastro.cbFilial.Text)
            End If

            ' Doubling quotes keeps the code one string literal, so O'K becomes 'O''K'.
            SelecionaFormula = SelecionaFormula & " AND {SAU_LOTACAO_LOCAL.sllCodLotacao} = '" & Replace(f76UnidadesCadastro.txCodLotacao.Text, "'", "''") & "'"
        End If

        Report1.SelectionFormula = SelecionaFormula
        ' Formula slots 0 and 1 pass the company name and CustomID to the report.
        Report1.SetFormula("NomEmpr= '" & Replace(HSIS.NomeEmpresa, "'", "''") & "'", 0)
        Report1.SetFormula("CustomID= '" & HSIS.CustomID & "'", 1)

        Report1.ReportFileName = CR_f76MontaNomeExterno("rocdun", False, 0)
        ' A failed run returns False and is reported with the manager's own code and message.
        If Not Report1.Action(1) Then
            Call oErr.CR_ExibeErros(Report1.CodErro, Report1.MsgErro, 16, "Impressão", 0)
        End If

Saida:
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub

TrataErro:
        Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Impressão", 0)
        ' Resuming at Saida restores the pointer after any error.
        Resume Saida

    End Sub
End Class
