' Prints the responsible-physician report for the current company through a report manager object.
' Form_Load replaces that manager with a new instance and sets its preview window before any print
' can run. The toolbar click handler sends "IMPRIME" to the print routine and "SAI" to unloading
' the form.
Imports CR77Lib
Imports CR77LibLogin
Imports CR77LibView
Imports CR77LibRelats

Partial Friend Class f76PCMSOMedicoRespImp
	Inherits VBLibrary.VB6Form

   Private Report1 As New CRRelMgr80.CRGerenciadorRelatorios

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

   Private Sub sImprime()
      Dim sSelectionFormula As String = ""

      On Error GoTo TrataErro

      MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
      '
      Report1.LogOnServer(CR_oRegConexao.FonteDados, CR_oRegConexao.UserID, CR_oRegConexao.UserPWD)
      '
      sSelectionFormula = "{SAU_MEDICO_RESP.smrCodEmpresa} = '" & HSIS.CodEmpresa & "'"

      ' Only the second option narrows the report by branch: "TODAS" maps to branch 0, and other
      ' text is read with Val, so "12" gives 12.
      If optOpc(1).Value = True Then
         If f76PCMSOMedicoResp.cbFilial.Text = "TODAS" Then
            sSelectionFormula = sSelectionFormula + " AND {SAU_MEDICO_RESP.smrNroFilial} = 0"
         Else
            sSelectionFormula = sSelectionFormula & " AND {SAU_MEDICO_RESP.smrNroFilial} = " & Val(f76PCMSOMedicoResp.cbFilial.Text)
         End If
      End If
      Report1.SelectionFormula = sSelectionFormula
      ' Single quotes in the company name are doubled so the quoted formula literal stays closed,
      ' e.g. O'Neil becomes 'O''Neil'.
      Report1.SetFormula("NomEmpr= '" & Replace(HSIS.NomeEmpresa, "'", "''") & "'", 0)

      Report1.ReportFileName = CR_f76MontaNomeExterno("romdrp", False, 0)
      '
      If Not Report1.Action(1) Then
         oErr.CR_ExibeErros(Report1.CodErro, Report1.MsgErro, vbCritical, "Impressão", 0)
      End If
      '
Sair:
      ' The normal path and the error handler both end here, so the hourglass is reset either way.
      MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
      Exit Sub
      '
TrataErro:
      oErr.CR_ExibeErros(Err.Number, Err.Description, vbCritical, "Impressão", 0)
      Resume Sair
      '
   End Sub

   Private Sub CRTBAR1_Clicado(ByVal Button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
      On Error GoTo TrataErro
      '
      Select Case Button.Key
         Case "SAI"
            VBLibrary.VB6Methods.Unload6(Me)
         Case "IMPRIME"
            sImprime()
      End Select
      Exit Sub
      '
TrataErro:
      oErr.CR_ExibeErros(Err.Number, Err.Description, vbCritical, "Operação", 0)
      '
   End Sub

   Private Sub Form_Load() Handles MyBase.Load
      setaHelpContextID(Me)
      '
      CR_s76CenterForm(Me)
      '
      '-- Seta opção de exibição de títulos na ToolsBar conforme CfgUsuario:
      CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
      '
      CRTBAR1.CR_SetBarra("0000001")
      '
      '-- Seta dimensões da janela de Preview dos Relatórios
      Report1 = New CRRelMgr80.CRGerenciadorRelatorios
      CR_s77SetRPreviewDim(Report1, "Médico Responsável")
   End Sub
   '
   Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
   End Sub
   '
End Class
