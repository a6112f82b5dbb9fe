' Supports a form for booking consultations by reacting to picklist selections and to edits in its
' text fields. Each picklist choice fills a code box and its label, saves a provision, sets the
' pharmacy branch, builds a reason text or looks up a CNES code. The choice depends on the
' picklist index. The change handlers share the class's lfLoading and lfModoEdicao state: while
' loading is zero, they switch the mode to 2 and turn on the edit buttons. The constructor builds
' the designer controls and the cmdPlst and opTpAtend control arrays while the base object is
' flagged as initializing.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Partial Friend Class f76ConsultaAgenda
	Inherits VBLibrary.VB6Form
	
	'---------------------------------------------------------------------------------------
	' Módulo     : f76ConsultaAgenda
	' Descrição  : Formulário para marcar consultas.
	'---------------------------------------------------------------------------------------
	
	Private oSauCslt As New oSauConsulta
	
	''' <summary>
	''' Case 3 of the picklist handler uses this object to save a provision whose key is the person,
	''' the consultation date, the hour and the chosen provision code.
	''' </summary>
	Private oSauCsltPr As New oSauConsProv
	Private oSauCsltMd As New o77SauConsMedicam
	Private oSauMdMv As New oSauMedMovim
	
	Private oSauMF As New oSauMedFarm
    ''' <summary>
    ''' Passed as part of the provision key in picklist case 3; it stays empty until something else
    ''' in the class assigns it.
    ''' </summary>
    Private sHoraConsulta As String = ""
	Private sCodProvid As String = ""
    Dim Report1 As CRRelMgr80.CRGerenciadorRelatorios = New CRRelMgr80.CRGerenciadorRelatorios
	Private oCadCNES As New o77CadCNES

    ''' <summary>
    ''' Indice says which picklist raised the event. When Status is False, only indices 0 to 2 clear
    ''' their code box and label; every other index leaves its fields as they were. The mouse
    ''' pointer is reset on both paths.
    ''' </summary>
    Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change
        If Not Status Then
            Select Case Indice
                Case 0
                    txCodEncam.Text = ""
                    lblEncaminhamento.Caption = ""
                Case 1
                    txCodMedico.Text = ""
                    lblNomeMedico.Caption = ""
                Case 2
                    txTipoAfastamento.Text = ""
                    lblTpAfast.Caption = ""
            End Select
            MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
            Exit Sub
        End If
        ' For indices 0 to 2, Retorno1 becomes the code and Retorno2 the visible description.
        Select Case Indice
            Case 0
                txCodEncam.Text = PL1.Retorno1
                lblEncaminhamento.Caption = PL1.Retorno2
            Case 1
                txCodMedico.Text = PL1.Retorno1
                lblNomeMedico.Caption = PL1.Retorno2
            Case 2
                txTipoAfastamento.Text = PL1.Retorno1
                lblTpAfast.Caption = PL1.Retorno2
            Case 3
                ' The key fields are set before BuscaChave so that the lookup runs on the chosen
                ' provision, and Salva(1) then saves it.
                With oSauCsltPr
                    .CodPessoa = lCodPessoa
                    .DataConsulta = vDataConsulta
                    .HoraConsulta = sHoraConsulta
                    .CodProvidencia = PL1.Retorno1
                    .BuscaChave()
                    .Salva(1)
                    ' A return code above 2 is shown as an error. A code of 0 disables the exclude
                    ' button and redisplays the provisions through sExibeProv. Codes 1 and 2
                    ' produce no action here.
                    If .Retorno > 2 Then
                        CR77Lib.oErr.CR_Msg(.Retorno, 16, "Salva")
                    ElseIf .Retorno = 0 Then
                        cmdExcProvid.Enabled = False
                        sExibeProv()
                    End If
                End With
            Case 4
                ' With Retorno1 "3", Retorno2 "10" and Retorno3 "X", the box shows "X  (Filial: 3
                ' -  Lotação: 10)". The same branch and lotação values are also stored on O_SAU.
                txFarmacia.Text = PL1.Retorno3 & "  (Filial: " & PL1.Retorno1 & "  -  Lotação: " & PL1.Retorno2 & ")"
                O_SAU.P_scmNroFilial = PL1.Retorno1
                O_SAU.P_scmCodLotacao = PL1.Retorno2
            Case 5
                ' Retorno1 "5" and Retorno2 "Dor" produce "5-Dor".
                txMotivo.Text = PL1.Retorno1 & "-" & PL1.Retorno2
            Case 6
                ' The selected value is not read here; sBuscaCNES does the lookup, and any other
                ' index falls through with no effect.
                Call sBuscaCNES()
            Case Else
        End Select
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
    End Sub

    ''' <summary>
    ''' Picklist failures go to the shared error handler, tagged "Picklist", and the pointer is
    ''' reset so the form does not stay in a busy state.
    ''' </summary>
    Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError
        CR77Lib.oErr.CR_TrataErros(CodErro, Descricao, 16, "Picklist")
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
    End Sub
    ''' <summary>
    ''' Every text-change handler below follows this pattern. While lfLoading is nonzero they do
    ''' nothing, so fields filled by code do not mark the form as edited; a mode of 1 is kept, and
    ''' any other mode becomes 2.
    ''' </summary>
    Private Sub txDescComplLesao_Change() Handles txDescComplLesao.Change
        If lfLoading = 0 Then
            If lfModoEdicao <> 1 Then lfModoEdicao = 2
            Call sSetBotoesEdit(True)
        End If
    End Sub
    Private Sub txDiagnostico_Change() Handles txDiagnostico.Change
        If lfLoading = 0 Then
            If lfModoEdicao <> 1 Then lfModoEdicao = 2
            Call sSetBotoesEdit(True)
        End If
    End Sub
    Private Sub txCodEncam_Change() Handles txCodEncam.Change
        If lfLoading = 0 Then
            If lfModoEdicao <> 1 Then lfModoEdicao = 2
            Call sSetBotoesEdit(True)
        End If
    End Sub
    Private Sub txCodMedico_Change() Handles txCodMedico.Change
        If lfLoading = 0 Then
            If lfModoEdicao <> 1 Then lfModoEdicao = 2
            Call sSetBotoesEdit(True)
        End If
    End Sub
    Private Sub txeDataAfast_Change() Handles txeDataAfast.Change
        If lfLoading = 0 Then
            If lfModoEdicao <> 1 Then lfModoEdicao = 2
            Call sSetBotoesEdit(True)
        End If
    End Sub
    Private Sub txEMail_Change() Handles txEMail.Change
        If lfLoading = 0 Then
            If lfModoEdicao <> 1 Then lfModoEdicao = 2
            Call sSetBotoesEdit(True)
        End If
    End Sub
    Private Sub txESCodCNES_Change() Handles txESCodCNES.Change
        If lfLoading = 0 Then
            If lfModoEdicao <> 1 Then lfModoEdicao = 2
            Call sSetBotoesEdit(True)
        End If
    End Sub
    Private Sub txMotivo_Change() Handles txMotivo.Change
        If lfLoading = 0 Then
            If lfModoEdicao <> 1 Then lfModoEdicao = 2
            Call sSetBotoesEdit(True)
        End If
    End Sub
    Private Sub txNroDiasAfast_Change() Handles txNroDiasAfast.Change
        If lfLoading = 0 Then
            If lfModoEdicao <> 1 Then lfModoEdicao = 2
            Call sSetBotoesEdit(True)
        End If
    End Sub
    Private Sub txObservacao_Change() Handles txObservacao.Change
        If lfLoading = 0 Then
            If lfModoEdicao <> 1 Then lfModoEdicao = 2
            Call sSetBotoesEdit(True)
        End If
    End Sub
    Private Sub txProcClinicos_Change() Handles txProcClinicos.Change
        If lfLoading = 0 Then
            If lfModoEdicao <> 1 Then lfModoEdicao = 2
            Call sSetBotoesEdit(True)
        End If
    End Sub
    Private Sub txRestrRet_Change() Handles txRestrRet.Change
        If lfLoading = 0 Then
            If lfModoEdicao <> 1 Then lfModoEdicao = 2
            Call sSetBotoesEdit(True)
        End If
    End Sub
    Private Sub txTel_Change() Handles txTel.Change
        If lfLoading = 0 Then
            If lfModoEdicao <> 1 Then lfModoEdicao = 2
            Call sSetBotoesEdit(True)
        End If
    End Sub
    Private Sub txTipoAfastamento_Change() Handles txTipoAfastamento.Change
        If lfLoading = 0 Then
            If lfModoEdicao <> 1 Then lfModoEdicao = 2
            Call sSetBotoesEdit(True)
        End If
    End Sub
    Private Sub txUnidAtendMedico_Change() Handles txUnidAtendMedico.Change
        If lfLoading = 0 Then
            If lfModoEdicao <> 1 Then lfModoEdicao = 2
            Call sSetBotoesEdit(True)
        End If
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Sub New()
        ' The base form is constructed first; InitializeComponents then creates the designer
        ' controls and wraps the numbered buttons and option buttons in control arrays.
        MyBase.New()
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub InitializeComponents()
        MyBase.ObjectIsInitializing = True
        InitializeComponent()
        cmdPlst = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)(New VBLibrary.VB6CommandButton() {cmdPlst_006, cmdPlst_005, cmdPlst_004, cmdPlst_002, cmdPlst_001, cmdPlst_000})
        opTpAtend = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {opTpAtend_001, opTpAtend_000})
        MyBase.ObjectIsInitializing = False
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Child components are released only on an explicit dispose; on a finalizer call
            ' (disposing False) only the base class is told.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' In the Finally block, so the base Dispose runs even if releasing components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
