' Works out the next meeting number and handles the change events of the f77BRGDI_Cadastro form's
' text fields. pMontaSeqReuniao proposes the next meeting number from two tables and stores it in
' lblReuOrd.Tag. Each change handler records a number in vAbaAtiva. Most handlers also set one of
' the vMudou flags and, when lfLoading is False, reset the toolbar with CR_SetBarra, so edits made
' while lfLoading is True leave the toolbar as it is. A few handlers instead enable or disable
' frames and the presence grid depending on whether their text is blank.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports VBLibrary
Imports CR77Lib

Imports ADODB

Imports CR77LibView
Imports CR77LibRelats
Imports CR77LibLogin

Partial Friend Class f77BRGDI_Cadastro
  Inherits VBLibrary.VB6Form

Private Sub pMontaSeqReuniao()

  Dim sSQL As String = ""
  Dim oRs As Recordset
  Dim iSeqCalendarioAtu As Integer = 0
  Dim iSeqReuniaoAtu As Integer = 0

  vAbaAtiva = 5

  On Error GoTo Trata_Err0
  '-Pega calendário
  sSQL = ""
  ' MAX(...)+1 is NULL when no row matches, and that NULL is mapped to 1 below. Both queries
  ' filter by the same company, iNroFilial and brigade code.
  sSQL = sSQL & " SELECT MAX(NroReuniao) +1 as Seq FROM SAU_BRGDI_CALENDARIO "
  sSQL = sSQL & " WHERE CodEmpresa = '" & Replace(HSIS.CodEmpresa, "'", "''") & "'"
  sSQL = sSQL & " AND NroFilial = " & iNroFilial
  sSQL = sSQL & " AND CodBrigada = '" & Replace(txCodBrigada.Text, "'", "''") & "'"
  oRs = HSIS.BDConexao.Execute(sSQL)
  If Not oRs.EOF Then
    iSeqCalendarioAtu = If(IsDBNull(oRs("Seq").Value), 1, oRs("Seq").Value)
    oRs.Close()
    oRs = Nothing
    '-Pega lançto de reunião
    sSQL = ""
    sSQL = sSQL & " SELECT MAX(NroReuniao) +1 as Seq FROM SAU_BRGDI_REUNIAO "
    sSQL = sSQL & " WHERE CodEmpresa = '" & Replace(HSIS.CodEmpresa, "'", "''") & "'"
    sSQL = sSQL & " AND NroFilial = " & iNroFilial
    sSQL = sSQL & " AND CodBrigada = '" & Replace(txCodBrigada.Text, "'", "''") & "'"
    oRs = HSIS.BDConexao.Execute(sSQL)
    If Not oRs.EOF Then
      iSeqReuniaoAtu = If(IsDBNull(oRs("Seq").Value), 1, oRs("Seq").Value)
    End If
  End If
  ' Closes the second recordset, or the first one if its query returned no row.
  oRs.Close()
  oRs = Nothing

  ' All branches amount to taking the larger of the two numbers. For example, a calendar max of 4
  ' gives 5 and a meeting max of 6 gives 7, so the Tag becomes 7. With no rows in either table,
  ' both numbers are 1.
  If iSeqCalendarioAtu > iSeqReuniaoAtu Then
    lblReuOrd.Tag = iSeqCalendarioAtu
  ElseIf iSeqCalendarioAtu < iSeqReuniaoAtu Then
    lblReuOrd.Tag = iSeqReuniaoAtu
  ElseIf iSeqCalendarioAtu = iSeqReuniaoAtu Then
    lblReuOrd.Tag = iSeqReuniaoAtu
  Else
    lblReuOrd.Tag = iSeqReuniaoAtu
  End If
Trata_Sai:
  Exit Sub
' Any error ends the method silently, leaving lblReuOrd.Tag at its previous value.
Trata_Err0:
  Resume Trata_Sai

End Sub
Private Sub txtDescSimulado_Change() Handles txtDescSimulado.Change
  vAbaAtiva = 7
  vMudouSimulado = True
  If Not lfLoading Then
    ' The toolbar is only changed when lfLoading is False, but the vMudou flag above is set in
    ' both cases.
    CRTBAR1.CR_SetBarra("2021102")
  End If
End Sub
Private Sub txtDesSumAux_Change() Handles txtDesSumAux.Change
  vAbaAtiva = 8
  vMudouCadAux = True
  If Not lfLoading Then
    CRTBAR1.CR_SetBarra("2021102")
  End If
End Sub
Private Sub txtDtPrevReu_Change() Handles txtDtPrevReu.Change
  vAbaAtiva = 4
  vMudouCalendario = True
  If Not lfLoading Then
    CRTBAR1.CR_SetBarra("2021102")
  End If
End Sub
Private Sub txtDtReuRealizada_Change() Handles txtDtReuRealizada.Change
  vAbaAtiva = 4
  vMudouCalendario = True
  If Not lfLoading Then
    CRTBAR1.CR_SetBarra("2021102")
  End If
End Sub
''' <summary>
''' The presence fields only record vAbaAtiva. They set no vMudou flag and leave the toolbar
''' untouched.
''' </summary>
Private Sub txtFuncPresenca_Change() Handles txtFuncPresenca.Change
  vAbaAtiva = 6
End Sub
Private Sub txtHrPrevReu_Change() Handles txtHrPrevReu.Change
  vAbaAtiva = 4
  vMudouCalendario = True
  If Not lfLoading Then
    CRTBAR1.CR_SetBarra("2021102")
  End If
End Sub
Private Sub txtLocal_Change() Handles txtLocal.Change
  vAbaAtiva = 4
  vMudouCalendario = True
  If Not lfLoading Then
    CRTBAR1.CR_SetBarra("2021102")
  End If
End Sub
Private Sub txtLocAtividade_Change() Handles txtLocAtividade.Change
  vAbaAtiva = 3
  vMudouAtividade = True
  If Not lfLoading Then
    CRTBAR1.CR_SetBarra("2021102")
  End If
End Sub
Private Sub txtMembroPresenca_Change() Handles txtMembroPresenca.Change
  vAbaAtiva = 6
End Sub
Private Sub txtNro_Change() Handles txtNro.Change
  vAbaAtiva = 4
  vMudouCalendario = True
  If Not lfLoading Then
    CRTBAR1.CR_SetBarra("2021102")
  End If
End Sub
Private Sub txtNroSimulado_Change() Handles txtNroSimulado.Change
  ' Trim makes a field holding only spaces count as blank, which keeps frm(21) disabled.
  If Trim(txtNroSimulado.Text) = "" Then
    frm(21).Enabled = False
  Else
    frm(21).Enabled = True
  End If
End Sub
Private Sub txtNrReuPres_Change() Handles txtNrReuPres.Change
  vAbaAtiva = 6
  ' The member presence grid and frm(15) stay disabled until a non-blank meeting number is
  ' entered.
  If Trim(txtNrReuPres.Text) <> "" Then
    grdPresencaMembro.Enabled = True
    frm(15).Enabled = True
  Else
    grdPresencaMembro.Enabled = False
    frm(15).Enabled = False
  End If
End Sub
Private Sub txtObsAtiv_Change() Handles txtObsAtiv.Change
  vAbaAtiva = 3
  vMudouAtividade = True
  If Not lfLoading Then
    CRTBAR1.CR_SetBarra("2021102")
  End If
End Sub
Private Sub txtObserv_Change() Handles txtObserv.Change
  vAbaAtiva = 4
  vMudouCalendario = True
  If Not lfLoading Then
    CRTBAR1.CR_SetBarra("2021102")
  End If
End Sub
Private Sub txtObsMembro_Change() Handles txtObsMembro.Change
  ' Unlike the other handlers, this one leaves vAbaAtiva unchanged.
  vMudouMembro = True
  If Not lfLoading Then
    CRTBAR1.CR_SetBarra("2021102")
  End If
End Sub


End Class
