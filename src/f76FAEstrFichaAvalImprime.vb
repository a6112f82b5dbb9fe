' Prints the evaluation form structure report. The toolbar's IMPRIME button calls sImprime, which
' logs Report1 on to the server, filters by the current company and, if the second option is
' chosen, also by the form code typed on f76FAEstrFichaAval, then runs the report. Form_Load turns
' that option off when no code is typed and sets the report preview title.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Friend Class f76FAEstrFichaAvalImprime
	Inherits VBLibrary.VB6Form
	Dim Lotacformat As String = ""
	Dim LotacMask As String = ""
    Dim Report1 As New CRRelMgr80.CRGerenciadorRelatorios

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        Me.ObjectIsInitializing = True
        InitializeComponent()
        optOpc = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {optOpc_001, optOpc_000})
        Me.ObjectIsInitializing = False
    End Sub

    Private Sub sImprime()

        Dim FormulaSelecao As String = ""

        On Error GoTo TrataErro

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        With Report1
            .LogOnServer( _
                    CR77Lib.CR_oRegConexao.FonteDados, _
                    CR77Lib.CR_oRegConexao.UserID, _
                    CR77Lib.CR_oRegConexao.UserPWD)


            FormulaSelecao = "{SAU_ESTRUT_FICHA_AVAL.sfaCodEmpresa} = '" & CR77Lib.P_EmpExMed & "'"

            If optOpc(1).Value = True Then
                ' With company 01 and code A1 the filter becomes "{...sfaCodEmpresa} = '01' AND
                ' {...sfaCodFicha} = 'A1'".
                FormulaSelecao = FormulaSelecao & " AND {SAU_ESTRUT_FICHA_AVAL.sfaCodFicha} = '" & f76FAEstrFichaAval.txCodFicha.Text & "'"
            End If

            .SelectionFormula = FormulaSelecao
            ' Apostrophes are doubled so a company name such as O'Neil stays one quoted value in
            ' the formula.
            .SetFormula("NomEmpr= '" & Replace(CR77LibLogin.HSIS.NomeEmpresa, "'", "''") & "'", 0)

            .ReportFileName = CR77Lib.CR_f76MontaNomeExterno("roestf", False, 0)

            ' A failed run does not raise an error, so the report manager's own code and message
            ' are shown here.
            If Not .Action(1) Then
                Call CR77Lib.oErr.CR_ExibeErros(.CodErro, .MsgErro, 16, "Impressão", 0)
            End If

        End With

TrataSaida:
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub

TrataErro:
        Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Impressão", 0)
        ' Resuming at TrataSaida puts the cursor back to normal after any error.
        Resume TrataSaida

    End Sub
	
	
	Private Sub cmdTelaOK_Click()
		VBLibrary.VB6Methods.Unload6(Me)
	End Sub
	
    Private Sub CRTBAR1_Clicado(ByVal Button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado


        On Error GoTo TrataErro


        Select Case Button.Key

            Case "SAI"
                VBLibrary.VB6Methods.Unload6(Me)

            Case "IMPRIME" : Call sImprime()

        End Select

TrataSaida:
        Exit Sub

TrataErro:
        Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)

    End Sub

    Private Sub Form_Load() Handles MyBase.Load
		Call CR77Lib.setaHelpContextID(Me)
		
        ' With no form code typed there is nothing to filter by code, so only printing every form
        ' stays available.
        If f76FAEstrFichaAval.txCodFicha.Text = "" Then
            optOpc(1).Enabled = False
        End If
		
        With CRTBAR1
            .CR_MostraTitulo(CR77LibLogin.HSIS.MostraTituloTBar)
            .CR_SetBarra("0000001")
        End With
		
		Call CR77LibView.CR_s76CenterForm(Me)

        Report1 = New CRRelMgr80.CRGerenciadorRelatorios
        Call CR77LibRelats.CR_s77SetRPreviewDim(Report1, "Estrutura Ficha de Avaliação")

    End Sub
	
	
	Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
	End Sub
End Class
