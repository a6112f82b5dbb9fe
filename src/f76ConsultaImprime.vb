' Prints the consultation report for the person in P_cslCodPessoa from a toolbar button,
' optionally narrowed to a single consultation. Form_Load reads iNrSP and prepares Report1. The
' IMPRIME button runs sImprime, which builds the filter, logs on to the main report and each
' subreport, then runs the report.
Option Explicit On

Imports VBLibrary
Imports CR77Lib
Imports CR77LibLogin
Imports CR77LibView
Imports CR77LibRelats
Imports CRRelMgr80


Partial Friend Class f76ConsultaImprime

    Private Lotacformat As String = ""
    Private LotacMask As String = ""
    Private Report1 As New CRRelMgr80.CRGerenciadorRelatorios
    Private iNrSP As Int16

    Private Sub sImprime()

        Dim sFormula As String = ""
        Dim SubRelName As String = ""

      ' Any error below jumps to L1, which shows it and resumes at L0, so the mouse pointer is
      ' always reset.
      On Error GoTo L1

      MousePointer = 11
      ' An empty name aims the next LogOnServer at the main report.
      Report1.SubreportToChange = ""

      Call Report1.LogOnServer(CR_oRegConexao.FonteDados, _
                              CR_oRegConexao.UserID, _
                              CR_oRegConexao.UserPWD)

      sFormula = "{SAU_CONSULTA.cslCodPessoa} = " & P_cslCodPessoa
      ' With option 1 chosen, one consultation is matched by date and time; the date is split into
      ' year, month and day for the report's Date function.
      If optOpc.Item(1).Value Then   'Selecionado
         sFormula = sFormula & " AND {SAU_CONSULTA.cslDataConsulta} = Date(" & _
                    Year(P_cslDataConsulta) & "," & Month(P_cslDataConsulta) & "," & _
                    VB.Day(P_cslDataConsulta) & ")"
         sFormula = sFormula & " AND {SAU_CONSULTA.cslHoraConsulta} = '" & P_cslHoraConsulta & "'"
      End If
      ' At 24 or more, rows with a nonzero cslAtestado are left out, while null or zero still
      ' print.
      If iNrSP >= 24 Then
         sFormula = sFormula & " AND (IsNull({SAU_CONSULTA.cslAtestado}) or {SAU_CONSULTA.cslAtestado}=0)    "
      End If
      Report1.SelectionFormula = sFormula

      ' Doubling single quotes keeps a name such as A'B inside the quoted literal as A''B.
      Call Report1.SetFormula("NomEmpr= '" & Replace(HSIS.NomeEmpresa, "'", "''") & "'", 0)
      Report1.ReportFileName = CR_f76MontaNomeExterno("rocons", False, 0)

      ' Setting SubreportToChange sends the following logon to that subreport.
      For J As Short = 0 To (Report1.GetNSubreports - 1)
         SubRelName = Report1.GetNthSubreportName(J)
         Report1.SubreportToChange = SubRelName

         Call Report1.LogOnServer(CR_oRegConexao.FonteDados, _
                                 CR_oRegConexao.UserID, _
                                 CR_oRegConexao.UserPWD)
      Next


      ' A False result is shown with the manager's own code and message, not raised as an error.
      If Not Report1.Action(1) Then
         Call oErr.CR_ExibeErros(Report1.CodErro, Report1.MsgErro, vbCritical, "Impressão", 0)
      End If

L0:
      MousePointer = 0
      Exit Sub

L1:
      Call oErr.CR_ExibeErros(Err.Number, Err.Description, vbCritical, "Impressão", 0)
      Resume L0
   End Sub

   Private Sub CRTBAR1_Clicado(ByVal Button As VB6Button) Handles CRTBAR1.Clicado

      On Error GoTo L1

      Select Case Button.Key
			Case "SAI"
            VB6Methods.Unload6(Me)

			Case "IMPRIME"
            Call sImprime()

			Case Else
      End Select

      Exit Sub
L1:
      Call oErr.CR_ExibeErros(Err.Number, Err.Description, vbCritical, "Operação", 0)

	End Sub

 

   Private Sub Form_Load() Handles MyBase.Load

      Call setaHelpContextID(Me)
      Call CR_s76CenterForm(Me)
      CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
      CRTBAR1.CR_SetBarra("0000001")

      ' Read once here, then compared against 24 on every print.
      iNrSP = oModObj.fGetNroPackAtual

      Report1 = New CRRelMgr80.CRGerenciadorRelatorios
      Call CR_s77SetRPreviewDim(Report1, "Consultas")

   End Sub

   Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload

   End Sub

End Class
