' Prints the job functions report, filtered by values read from the open f76FuncoesCadastro form.
' On load, the branch and lotação options are disabled when that form's matching fields are empty,
' and a fresh report manager is created with its preview set. The toolbar's IMPRIME button runs
' sImprime. sImprime logs on, builds the selection filter and formulas, picks the report file and
' runs the report. All errors are shown through CR_ExibeErros.
Option Strict Off
Option Explicit On
Friend Class f76FuncoesImprime
    Inherits VBLibrary.VB6Form
    Dim Lotacformat As String = ""
    Dim LotacMask As String = ""
    ''' <summary>
    ''' Form_Load replaces this instance before any printing.
    ''' </summary>
    Dim Report1 As New CRRelMgr80.CRGerenciadorRelatorios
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
        optOpc = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {optOpc_000, optOpc_001, optOpc_002})
        Me.ObjectIsInitializing = False
    End Sub

    Private Sub sImprime()
        Dim cFilt As String = ""
        Dim iErro As Short

        ' Any error is shown and resumes at Sair, so the hourglass cursor is always restored.
        On Error GoTo TrataErro

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        Report1.LogOnServer(CR77Lib.CR_oRegConexao.FonteDados, CR77Lib.CR_oRegConexao.UserID, CR77Lib.CR_oRegConexao.UserPWD)

        ' Every filter is limited to the logged-in company, and the options only append AND
        ' clauses.
        cFilt = "{SAU_LOTACAO_CARGO.slcCodEmpresa} = '" & CR77LibLogin.HSIS.CodEmpresa & "'"

        'todas as filiais

        If optOpc(1).Value Then
            ' "TODAS" becomes branch 0 rather than dropping the branch clause, so only rows stored
            ' with branch 0 match.
            If My.Forms.f76FuncoesCadastro.cbFilial.Text = "TODAS" Then
                cFilt = cFilt & " AND {SAU_LOTACAO_CARGO.slcNroFilial} = 0"
            Else
                ' Val reads the leading number of the combo text: "12 - Centro" gives 12, and text
                ' with no leading digits gives 0.
                cFilt = cFilt & " AND {SAU_LOTACAO_CARGO.slcNroFilial} = " & Val(My.Forms.f76FuncoesCadastro.cbFilial.Text)
            End If
        End If

        '    FILIAL  LOTACAO

        If optOpc(2).Value Then
            If My.Forms.f76FuncoesCadastro.cbFilial.Text = "TODAS" Then
                cFilt = cFilt & " AND {SAU_LOTACAO_CARGO.slcNroFilial} = 0"
            Else
                cFilt = cFilt & " AND {SAU_LOTACAO_CARGO.slcNroFilial} = " & Val(My.Forms.f76FuncoesCadastro.cbFilial.Text)
            End If

            ' With branch 3 and lotação A1, this yields "... AND {SAU_LOTACAO_CARGO.slcNroFilial}
            ' = 3 AND {SAU_LOTACAO_CARGO.slcCodLotacao} = 'A1'".
            cFilt = cFilt & " AND {SAU_LOTACAO_CARGO.slcCodLotacao} = '" & My.Forms.f76FuncoesCadastro.txCodLotacao.Text & "'"
        End If

        Report1.SelectionFormula = cFilt

        ' Doubling single quotes keeps the company name a valid quoted string literal.
        Report1.SetFormula("NomEmpr= '" & Replace(CR77LibLogin.HSIS.NomeEmpresa, "'", "''") & "'", 0)
        Report1.SetFormula("Sintetico= " & CInt(chkSintetico.Value), 1)

        Report1.ReportFileName = CR77Lib.CR_f76MontaNomeExterno("rocdfn", False, 0)

        ' A False result means the run failed, and the manager supplies the error code and
        ' message.
        If Not Report1.Action(1) Then
            iErro = CR77Lib.oErr.CR_ExibeErros(Report1.CodErro, Report1.MsgErro, 16, "Impressão", 0)
        End If
Sair:
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub

TrataErro:
        iErro = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Impressão", 0)
        Resume Sair

    End Sub
    Private Sub CRTBAR1_Clicado(ByVal Button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        Dim iErro As Short

        On Error GoTo TrataErro

        Select Case Button.Key
            Case "SAI"
                VBLibrary.VB6Methods.Unload6(Me)
            Case "IMPRIME" : sImprime()
        End Select

        Exit Sub

TrataErro:
        iErro = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
    End Sub
    Private Sub Form_Load() Handles MyBase.Load

        CR77Lib.setaHelpContextID(Me)

        ' These options cannot be chosen unless the cadastro form supplies the value they filter
        ' on.
        If My.Forms.f76FuncoesCadastro.cbFilial.Text = "" Then
            optOpc(1).Enabled = False
        End If

        If My.Forms.f76FuncoesCadastro.txCodLotacao.Text = "" Then
            optOpc(2).Enabled = False
        End If

        CR77LibView.CR_s76CenterForm(Me)
        CRTBAR1.CR_MostraTitulo(CR77LibLogin.HSIS.MostraTituloTBar)
        Call CRTBAR1.CR_SetBarra("0000001")
        Report1 = New CRRelMgr80.CRGerenciadorRelatorios
        CR77LibRelats.CR_s77SetRPreviewDim(Report1, "Cadastro de Funções")

    End Sub
    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload


    End Sub
End Class
