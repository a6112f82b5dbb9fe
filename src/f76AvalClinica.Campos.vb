' Partial form class that reacts to field input on a clinical evaluation screen. Change handlers
' on the vital-sign, age, doctor and note boxes set lfModoEdicao to 2 and enable the Incluir and
' Excluir toolbar buttons. They do nothing while a load is running, while lfTbVz is set, or when
' lfModoEdicao is already 1. KeyPress handlers on the answer boxes send Enter straight to
' cmdSalvaAvl_Click, and LostFocus handlers reformat numeric text to two decimals. The constructor
' wraps designer setup and builds the cmdPLst control array.
Partial Friend Class f76AvalClinica
    Inherits VBLibrary.VB6Form

    Private lfloadingMsk(0) As Short

    ''' <summary>
    ''' Each form instance creates its own copy of these objects when it is constructed, so separate
    ''' forms never share them.
    ''' </summary>
    Dim oSauAvl As New o76SauAvaliacao
    Dim oSauAvlQs As New oSauAvalQues
    Dim oSauAvlQsC As New oSauAvalQuesCom
    Dim oSauEFA As New oSauEstrFAval
    Dim oTit As New oSauTitColuna

    Dim sCodQuesito As String = ""
    Dim sCodAvaliacao As String = ""

    Private Sub txCodMedico_Change() Handles txCodMedico.Change
        ' The bitwise Or is zero only when lfLoading and lfTbVz are both zero. Changes made by
        ' code while a record loads therefore do not count as user edits. For example, lfLoading
        ' 0, lfTbVz 0 and mode 0 give mode 2, but lfLoading 1 leaves everything as it is. Mode 1
        ' is never overwritten here.
        If (Me.lfLoading Or Me.lfTbVz) = 0 AndAlso Me.lfModoEdicao <> 1 Then
            Me.lfModoEdicao = 2
            Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.tbbtIncluir, CRToolBar80.crEnumTBBotaoStatus.tbbtsHabil)
            Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.tbbtExcluir, CRToolBar80.crEnumTBBotaoStatus.tbbtsHabil)
        End If
    End Sub

    Private Sub txeRespData_GotFocus() Handles txeRespData.GotFocus
        ' The date mask is applied only when the box gains focus, so the box shows no mask until
        ' the user enters it.
        Me.txeRespData.Mask = "##/##/####"
    End Sub

    Private Sub txeRespData_KeyPress(ByRef KeyAscii As Short) Handles txeRespData.KeyPress
        ' KeyAscii 13 is Enter, so pressing Enter saves the answer without clicking the button.
        If KeyAscii = 13 Then Call Me.cmdSalvaAvl_Click()
    End Sub

    Private Sub txIdade_Change() Handles txIdade.Change
        If (Me.lfLoading Or Me.lfTbVz) = 0 AndAlso Me.lfModoEdicao <> 1 Then
            Me.lfModoEdicao = 2
            Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.tbbtIncluir, CRToolBar80.crEnumTBBotaoStatus.tbbtsHabil)
            Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.tbbtExcluir, CRToolBar80.crEnumTBBotaoStatus.tbbtsHabil)
        End If
    End Sub

    Private Sub txObservacao_Change() Handles txObservacao.Change
        If (Me.lfLoading Or Me.lfTbVz) = 0 AndAlso Me.lfModoEdicao <> 1 Then
            Me.lfModoEdicao = 2
            Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.tbbtIncluir, CRToolBar80.crEnumTBBotaoStatus.tbbtsHabil)
            Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.tbbtExcluir, CRToolBar80.crEnumTBBotaoStatus.tbbtsHabil)
        End If
    End Sub

    Private Sub txPeso_Change() Handles txPeso.Change
        If (Me.lfLoading Or Me.lfTbVz) = 0 AndAlso Me.lfModoEdicao <> 1 Then
            Me.lfModoEdicao = 2
            Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.tbbtIncluir, CRToolBar80.crEnumTBBotaoStatus.tbbtsHabil)
            Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.tbbtExcluir, CRToolBar80.crEnumTBBotaoStatus.tbbtsHabil)
        End If
    End Sub

    Private Sub txPeso_LostFocus() Handles txPeso.LostFocus
        ' The pattern groups digits and always shows exactly two decimal places. Rewriting Text
        ' here fires txPeso_Change, which marks the form as edited if the guard conditions hold.
        Me.txPeso.Text = VBLibrary.VB6Methods.Format6(Me.txPeso.Text, "#,##0.00", 0, 0)
    End Sub

    Private Sub txPulso_Change() Handles txPulso.Change
        If (Me.lfLoading Or Me.lfTbVz) = 0 AndAlso Me.lfModoEdicao <> 1 Then
            Me.lfModoEdicao = 2
            Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.tbbtIncluir, CRToolBar80.crEnumTBBotaoStatus.tbbtsHabil)
            Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.tbbtExcluir, CRToolBar80.crEnumTBBotaoStatus.tbbtsHabil)
        End If
    End Sub

    Private Sub txRespDecimal_KeyPress(ByRef KeyAscii As Short) Handles txRespDecimal.KeyPress
        ' ASCII 46 is the period. It is replaced with a comma before the Enter check, so a typed
        ' period arrives in the box as a comma.
        If KeyAscii = 46 Then KeyAscii = Asc(",")
        If KeyAscii = 13 Then Call Me.cmdSalvaAvl_Click()
    End Sub

    Private Sub txRespDecimal_LostFocus() Handles txRespDecimal.LostFocus
        Me.txRespDecimal.Text = VBLibrary.VB6Methods.Format6(Me.txRespDecimal.Text, "#,##0.00", 0, 0)
    End Sub

    Private Sub txRespInteiro_KeyPress(ByRef KeyAscii As Short) Handles txRespInteiro.KeyPress
        If KeyAscii = 13 Then Call Me.cmdSalvaAvl_Click()
    End Sub

    Private Sub txRespTextoCurta_KeyPress(ByRef KeyAscii As Short) Handles txRespTextoCurta.KeyPress
        If KeyAscii = 13 Then Call Me.cmdSalvaAvl_Click()
    End Sub

    Private Sub txRespTextoLongo_KeyPress(ByRef KeyAscii As Short) Handles txRespTextoLongo.KeyPress
        If KeyAscii = 13 Then Call Me.cmdSalvaAvl_Click()
    End Sub

    Private Sub txTArtA_Change() Handles txTArtA.Change
        If (Me.lfLoading Or Me.lfTbVz) = 0 AndAlso Me.lfModoEdicao <> 1 Then
            Me.lfModoEdicao = 2
            Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.tbbtIncluir, CRToolBar80.crEnumTBBotaoStatus.tbbtsHabil)
            Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.tbbtExcluir, CRToolBar80.crEnumTBBotaoStatus.tbbtsHabil)
        End If
    End Sub

    Private Sub txTArtB_Change() Handles txTArtB.Change
        If (Me.lfLoading Or Me.lfTbVz) = 0 AndAlso Me.lfModoEdicao <> 1 Then
            Me.lfModoEdicao = 2
            Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.tbbtIncluir, CRToolBar80.crEnumTBBotaoStatus.tbbtsHabil)
            Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.tbbtExcluir, CRToolBar80.crEnumTBBotaoStatus.tbbtsHabil)
        End If
    End Sub

    Private Sub txTemperatura_Change() Handles txTemperatura.Change
        If (Me.lfLoading Or Me.lfTbVz) = 0 AndAlso Me.lfModoEdicao <> 1 Then
            Me.lfModoEdicao = 2
            Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.tbbtIncluir, CRToolBar80.crEnumTBBotaoStatus.tbbtsHabil)
            Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.tbbtExcluir, CRToolBar80.crEnumTBBotaoStatus.tbbtsHabil)
        End If
    End Sub

    Private Sub txTemperatura_LostFocus() Handles txTemperatura.LostFocus
        Me.txTemperatura.Text = VBLibrary.VB6Methods.Format6(Me.txTemperatura.Text, "#,##0.00", 0, 0)
    End Sub

    ''' <summary>
    ''' InitializeComponents sets ObjectIsInitializing only while designer setup runs. It then
    ''' orders the cmdPLst array as 004, 003, 002, 001, 000, 005, so index 0 refers to cmdPLst_004
    ''' rather than cmdPLst_000.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Public Sub New()
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub InitializeComponents()
        MyBase.ObjectIsInitializing = True
        InitializeComponent()
        cmdPLst = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)(New VBLibrary.VB6CommandButton() {cmdPLst_004, cmdPLst_003, cmdPLst_002, cmdPLst_001, cmdPLst_000, cmdPLst_005})
        MyBase.ObjectIsInitializing = False
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure base disposal runs even if disposing the component
        ' container throws.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
