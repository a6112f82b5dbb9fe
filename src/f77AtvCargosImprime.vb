' Prints the SauVincAtvCargos report for the current company, optionally narrowed by branch,
' lotação or cargo depending on the chosen option, with each value read from the open form
' f77AtvCargosPeInAp. Form_Load disables any option whose source field on that form is blank and
' prepares Report1. The toolbar's IMPRIME key then runs sImprime, which logs the report manager
' on, builds the selection formula and the company-name formula, and runs the report.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports VBLibrary
Imports CR77Lib

Imports ADODB
Imports CR77LibView
Imports CR77LibRelats
Imports CR77LibLogin
Partial Friend Class f77AtvCargosImprime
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
    MyBase.ObjectIsInitializing = True
    InitializeComponent()
    optOpc = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {optOpc_003, optOpc_000, optOpc_001, optOpc_002})
    MyBase.ObjectIsInitializing = False
  End Sub

  Private Sub sImprime()

    Dim vSelectionFormula As String = ""
    Dim Ret As Short
    On Error GoTo Trata_Err0
    Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass

    'Verifica se Conexao ainda esta ativa. Senao tenta reconectar.
    Report1.LogOnServer(CR_oRegConexao.FonteDados, CR_oRegConexao.UserID, CR_oRegConexao.UserPWD)

    ' Every run is limited to the current company. Single quotes are doubled, so a code such as
    ' O'B becomes 'O''B' inside the formula.
    vSelectionFormula = "{CES_CARGO_ATV_PEINAP.CodEmpresa} = '" & Replace(HSIS.CodEmpresa, "'", "''") & "'"


    'Demonstrativo por Filial Selecionada
    If optOpc(1).Value Then
      ' Val turns the combo text into a number, and blank text would give 0. Form_Load prevents
      ' that case by disabling this option when the combo is empty.
      vSelectionFormula = vSelectionFormula & " AND {CES_CARGO_ATV_PEINAP.NroFilial} = " & Val(f77AtvCargosPeInAp.cbFilial.Text)
    End If

    'Demonstrativo por Lotação Selecionada
    If optOpc(2).Value Then
      ' Options 2 and 3 repeat the broader filters, so each option includes every condition of the
      ' one before it. When none of options 1 to 3 is set, only the company filter applies.
      vSelectionFormula = vSelectionFormula & " AND {CES_CARGO_ATV_PEINAP.NroFilial} = " & Val(f77AtvCargosPeInAp.cbFilial.Text)
      vSelectionFormula = vSelectionFormula & " AND {CES_CARGO_ATV_PEINAP.CodLotacao} = '" & Replace(f77AtvCargosPeInAp.txCodLotacao.Text, "'", "''") & "'"
    End If

    'Demonstrativo por Cargo
    If optOpc(3).Value Then
      vSelectionFormula = vSelectionFormula & " AND {CES_CARGO_ATV_PEINAP.NroFilial} = " & Val(f77AtvCargosPeInAp.cbFilial.Text)
      vSelectionFormula = vSelectionFormula & " AND {CES_CARGO_ATV_PEINAP.CodLotacao} = '" & Replace(f77AtvCargosPeInAp.txCodLotacao.Text, "'", "''") & "'"
      vSelectionFormula = vSelectionFormula & " AND {CES_CARGO_ATV_PEINAP.CodCargo} = '" & Replace(f77AtvCargosPeInAp.txCodCargo.Text, "'", "''") & "'"
    End If

    Report1.SelectionFormula = vSelectionFormula
    Report1.SetFormula("NomEmpr= '" & Replace(HSIS.NomeEmpresa, "'", "''") & "'")
    Report1.ReportFileName = CR_f76MontaNomeExterno("SauVincAtvCargos", False)

    ' When Action(1) returns False, the message shown comes from the manager's own CodErro and
    ' MsgErro rather than from Err.
    If Not Report1.Action(1) Then
      Ret = oErr.CR_ExibeErros(Report1.CodErro, Report1.MsgErro, 16, "Impressão")
    End If

' Reached both after a normal run and through Resume from the handler, so the hourglass cursor is
' restored either way.
Trata_Erro:
    Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
    Exit Sub

Trata_Err0:
    Ret = oErr.CR_ExibeErros(Err.Number, Err.Description, vbCritical, "Impressão")
    Resume Trata_Erro

  End Sub
  Private Sub CRTBAR1_Clicado(ByVal Button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
    Dim Ret As Short
    On Error GoTo Trata_Err0
    Select Case Button.Key
      ' Keys other than SAI and IMPRIME fall through the Select and do nothing.
      Case "SAI" : VB6Methods.Unload6(Me)
      Case "IMPRIME" : Call sImprime()
    End Select
    Exit Sub
Trata_Err0:
    Ret = oErr.CR_ExibeErros(Err.Number, Err.Description, vbCritical, "Operação")
  End Sub
  Private Sub Form_Load() Handles MyBase.Load
    Call setaHelpContextID(Me)

    If f77AtvCargosPeInAp.cbFilial.Text = "" Then
      optOpc(1).Enabled = False
    End If

    If f77AtvCargosPeInAp.txCodLotacao.Text = "" Then
      optOpc(2).Enabled = False
    End If

    If f77AtvCargosPeInAp.txCodCargo.Text = "" Then
      optOpc(3).Enabled = False
    End If

    CR_s76CenterForm(Me)
    CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
    CRTBAR1.CR_SetBarra("0000001")
    ' Replaces the instance created at the field declaration, so the preview sizing below is
    ' applied to a fresh manager on each load.
    Report1 = New CRRelMgr80.CRGerenciadorRelatorios
    CR_s77SetRPreviewDim(Report1, "Atividades Cargos")
  End Sub

  Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
  End Sub

End Class
