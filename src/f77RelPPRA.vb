' Prints the P.P.R.A. report, filtered by a company, branch and year that the caller supplies
' through the write-only properties. Form_Load uses which of those values are present to enable
' and preselect the option buttons. When the print button is clicked, the selected option decides
' how many filters go into the report's selection formula. The report is then sent to its
' destination, and any failure is shown to the user.
Imports System.Math
Friend Class f77RelPPRA
  Inherits VBLibrary.VB6Form

  Dim Report1 As New CRRelMgr80.CRGerenciadorRelatorios

  Dim sCodEmpresa As String = ""
  Dim iNroFilial As Short
  Dim lAnoCompetencia As Integer

  Private Sub CRTBAR1_Clicado(ByVal Button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
    On Error GoTo Erro_Impressao

    Dim F As Short
    Dim sSelecao As String = ""

    Select Case Button.Key
      Case "SAI"
        VBLibrary.VB6Methods.Unload6(Me)
      Case "IMPRIME"
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        '------------------------------------------------------------------------------
        '- inicializa parâmetros do relatorio
        Report1.LogOnServer(CR_oRegConexao.FonteDados, CR_oRegConexao.UserID, CR_oRegConexao.UserPWD)

        ' Single quotes are doubled so that a quote inside the company code cannot end the
        ' formula's string literal.
        sSelecao = "{SAU_PPRA.CodEmpresa} = '" & Replace(sCodEmpresa, "'", "''") & "'"

        ' F ends as the index of the first selected option, or as the option count if no option is
        ' selected.
        For F = 0 To Me.optOpc.Count - 1
          If Me.optOpc(F).Value Then Exit For
        Next
        ' Example: with option 2 selected, company A and branch 3, the formula becomes
        ' "{SAU_PPRA.CodEmpresa} = 'A' AND {SAU_PPRA.NroFilial} = 3", and then the year clause is
        ' added.
        If F > 0 Then
          sSelecao = sSelecao & " AND {SAU_PPRA.NroFilial} = " & iNroFilial
        End If

        If F = 2 Then
          sSelecao = sSelecao & " AND {SAU_PPRA.AnoCompetencia} = " & lAnoCompetencia
        End If

        Report1.SelectionFormula = sSelecao
        Report1.ReportFileName = CR_f76MontaNomeExterno("roppra", False, 0)

        If Not Report1.Action(CRACMD.CRDESTINO) Then
          F = oErr.CR_ExibeErros(Report1.CodErro, Report1.MsgErro, 16, "Impressão", 0)
        End If

    End Select
Fim:
    Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
    Exit Sub

Erro_Impressao:
    ' Erl adds the line number of the failing statement to the message.
    F = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "CRTBAR1_Clicado - Botão: " & Button.Key & " - Linha: " & Erl, 0)
    Resume Fim
  End Sub

  ' ================================================================================
  Private Sub Form_Load() Handles MyBase.Load
    setaHelpContextID(Me)
    Me.Icon = FMDI.Icon

    For X As Short = 0 To Me.optOpc.Count - 1
      Me.optOpc(X).Enabled = False
    Next

    ' Each later check overrides the earlier preselection, so the most specific supplied filter
    ' ends up selected.
    If Trim(Me.sCodEmpresa) <> "" Then
      Me.optOpc(0).Value = True
      Me.optOpc(0).Enabled = True
    End If

    ' iNroFilial starts at 0, so this option is enabled unless the caller passes a negative
    ' branch.
    If Me.iNroFilial > -1 Then
      Me.optOpc(1).Value = True
      Me.optOpc(1).Enabled = True
    End If

    If Me.lAnoCompetencia > 0 Then
      Me.optOpc(2).Value = True
      Me.optOpc(2).Enabled = True
    End If

    CR_s76CenterForm(Me)

    CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
    CRTBAR1.CR_SetBarra("000000100")

    Report1 = New CRRelMgr80.CRGerenciadorRelatorios

    CR_s77SetRPreviewDim(Report1, "P.P.R.A.")
  End Sub

  Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
  End Sub

  ''' <summary>
  ''' These properties must be set before the form loads, because Form_Load reads the values they
  ''' store.
  ''' </summary>
  Public WriteOnly Property CodEmpresa() As String
    Set(ByVal value As String)
      sCodEmpresa = value
    End Set
  End Property

  Public WriteOnly Property NroFilial() As Short
    Set(ByVal value As Short)
      iNroFilial = value
    End Set
  End Property

  Public WriteOnly Property AnoCompetencia() As Integer
    Set(ByVal value As Integer)
      lAnoCompetencia = value
    End Set
  End Property
End Class
