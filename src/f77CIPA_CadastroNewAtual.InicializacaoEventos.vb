' Code-behind for a CIPA registration form. InitializeComponents sets ObjectIsInitializing while
' it groups the numbered option and command buttons into indexed control arrays. The
' opProcEleitoral option handler shows one input frame per election-process choice. PL1's Change
' event copies picked values into the lotação, previous-CIPA or meeting-date fields. The
' text-change handlers update the toolbar through CRTBAR1 only when lfLoading is False.
' fSeJaExisteTabela checks whether a table exists by querying it.
Partial Friend Class f77CIPA_CadastroNewAtual
  Inherits VBLibrary.VB6Form
#Region "Windows Form Designer generated code "
  <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
    MyBase.New()
    'This call is required by the Windows Form Designer.
    Call InitializeComponents()
  End Sub

  <System.Diagnostics.DebuggerNonUserCode()> Protected Overrides Sub InitializeComponents()
    MyBase.ObjectIsInitializing = True
    InitializeComponent()
    opProcEleitoral = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {opProcEleitoral_001, opProcEleitoral_002, opProcEleitoral_003, opProcEleitoral_004, opProcEleitoral_005, opProcEleitoral_006, opProcEleitoral_007, opProcEleitoral_008, opProcEleitoral_009, opProcEleitoral_010})
    cmdPlst = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)(New VBLibrary.VB6CommandButton() {cmdPlst_002, cmdPlst_001, cmdPlst_000})
    opGestaoCipa = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {opGestaoCipa_003, opGestaoCipa_004, opGestaoCipa_005, opGestaoCipa_006, opGestaoCipa_000, opGestaoCipa_001, opGestaoCipa_002})
    MyBase.ObjectIsInitializing = False
  End Sub

  'Form overrides dispose to clean up the component list.
  'Required by the Windows Form Designer
  <System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
    ' The Finally block makes the base Dispose run even if disposing the component list throws.
    Try
      If disposing AndAlso components IsNot Nothing Then
        components.Dispose()
      End If
    Finally
      MyBase.Dispose(disposing)
    End Try
  End Sub

  'SS080107-SS080228
#End Region
#Region "Código para Listar"

  Private lsUsrPrivInd As String = "" '311101

#Region "Declaração de Variáveis de Relatório"
  Dim Report1 As New CRRelMgr80.CRGerenciadorRelatorios
  ' SS 211006 faz form performático
  Dim LotacMask As String = ""
  Dim Lotacformat As String = ""
#End Region

  ''' <summary>
  ''' Clears the report screen with vMantemCam True, then gives each frame its own If/Else, so only
  ''' the frame matching Index stays visible and gets focus. An Index with no branch, such as 5,
  ''' hides every frame.
  ''' </summary>
  Private Sub opProcEleitoral_Click(ByRef Index As Short)
    Dim vMantemCam As Boolean
    'SS080107
    vMantemCam = True
    Call sLimpaTelaRel(vMantemCam)

    ' For example, Index 3 hides frm1, frm2, frm3, frm4 and frm5, then shows frm6 and focuses
    ' txtEleicao.
    If Index = 1 Then frm1.Visible = True : txtDataEditalComissao.SetFocus() Else frm1.Visible = False
    If Index = 2 Then frm2.Visible = True : txtDataConvocacao.SetFocus() Else frm2.Visible = False
    If Index = 3 Then frm6.Visible = True : txtEleicao.SetFocus() Else frm6.Visible = False
    If Index = 4 Then frm3.Visible = True : txtdataFicha.SetFocus() Else frm3.Visible = False
    If Index = 7 Then frm4.Visible = True : txtHrIni.SetFocus() Else frm4.Visible = False
    If Index = 9 Then frm5.Visible = True : txtDataAta.SetFocus() Else frm5.Visible = False

  End Sub

  ''' <summary>
  ''' When Status is False, Indice 0 and 1 clear their code and description. Indice 2 has no
  ''' clearing branch, so txtDataReuOrd keeps its value. When Status is True, Retorno1 fills the
  ''' code field and Retorno2 the caption.
  ''' </summary>
  Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change
    If Not Status Then
      Select Case Indice
        Case 0
          txCodLotac.Text = ""
          lblLotacao.Caption = ""
        Case 1
          txCodAnteriorCIPA.Text = ""
          lblNomAnteriorCIPA.Caption = ""
      End Select
      MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
    Else
      Select Case Indice
        Case 0
          txCodLotac.Text = PL1.Retorno1
          lblLotacao.Caption = PL1.Retorno2
        Case 1
          txCodAnteriorCIPA.Text = PL1.Retorno1
          lblNomAnteriorCIPA.Caption = PL1.Retorno2
        Case 2
          txtDataReuOrd.Text = PL1.Retorno1
      End Select
      MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
    End If
  End Sub

  ''' <summary>
  ''' While lfLoading is True the toolbar is left alone, so filling fields at that time does not
  ''' call CR_SetBarra. The same guard repeats in each Change handler below.
  ''' </summary>
  Private Sub txCodAnteriorCIPA_Change() Handles txCodAnteriorCIPA.Change
    If Not lfLoading Then
      CRTBAR1.CR_SetBarra("2021102") 'SS080107
    End If
  End Sub

  Private Sub txCodLotac_Change() Handles txCodLotac.Change
    If Not lfLoading Then
      CRTBAR1.CR_SetBarra("2021102") 'SS080107
    End If
  End Sub

  Private Sub txDescricao_Change() Handles txDescricao.Change
    If Not lfLoading Then
      CRTBAR1.CR_SetBarra("2021102") 'SS080107
    End If
  End Sub

  Private Sub txeDataFim_Change() Handles txeDataFim.Change
    If Not lfLoading Then
      CRTBAR1.CR_SetBarra("2021102") 'SS080107
    End If
  End Sub

  Private Sub txeDataInicio_Change() Handles txeDataInicio.Change
    If Not lfLoading Then
      CRTBAR1.CR_SetBarra("2021102") 'SS080107
    End If
  End Sub

  Private Sub txtDataVotacao_Change() Handles txtDataVotacao.Change
    If Not lfLoading Then
      CRTBAR1.CR_SetBarra("2021102") 'SS080107
    End If
  End Sub

  ''' <summary>
  ''' Any non-numeric text, empty included, becomes "0" once the field loses focus.
  ''' </summary>
  Private Sub txtPresenca_LostFocus() Handles txtPresenca.LostFocus
    If Not VBLibrary.VB6Methods.IsNumeric6(txtPresenca.Text) Then
      txtPresenca.Text = 0
    End If
  End Sub

  Private Sub txVotosBrancos_Change() Handles txVotosBrancos.Change
    If Not lfLoading Then
      CRTBAR1.CR_SetBarra("2021102") 'SS080107
    End If
  End Sub

  Private Sub txVotosNulos_Change() Handles txVotosNulos.Change
    If Not lfLoading Then
      CRTBAR1.CR_SetBarra("2021102") 'SS080107
    End If
  End Sub

  ''' <summary>
  ''' Runs SELECT * against the table. If it succeeds the result is True. Any error jumps to L1 and
  ''' gives False, and Resume L0 clears the error before the function exits.
  ''' </summary>
  Function fSeJaExisteTabela(pTabela As String) As Boolean '091213
    On Error GoTo L1
    HSIS.BDConexao.Execute("SELECT * FROM " & pTabela)
    fSeJaExisteTabela = True
L0:
    Exit Function
L1:
    fSeJaExisteTabela = False
    Resume L0
  End Function

#End Region
End Class
