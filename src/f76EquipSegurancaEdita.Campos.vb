Imports VBLibrary

Partial Class f76EquipSegurancaEdita
    Inherits VBLibrary.VB6Form

    Private oEquip As New oEquipSeg
    Private oSauFabEqEq As New oSauFabrEqEq

    'Exigido pelo Windows Form Designer


    Private Sub txLO_Change(ByRef Index As Short)

        ' The flags are Short, so any nonzero value in either one skips the handler. Text set by
        ' code while loading would otherwise enable save and cancel as if the user had edited.
        If Me.lfLoading Or Me.lfTbVz Then
            '16/02/2005 - Se Loading deu um change, tudo bem
            'Ta carregando o form então não avalia change
            Exit Sub
        End If

        ' Mode 1 is left as it is, and the buttons are not touched in that mode. Any other mode
        ' becomes 2.
        If Me.lfModoEdicao = 1 Then
            Exit Sub
        Else
            ' Mode 2 is set before the buttons, and Save and Cancel are always enabled together,
            ' never one alone.
            Me.lfModoEdicao = 2
            ' Abilita botao de savar
            Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBSave, CRToolBar80.crEnumTBBotaoStatus.crTBBotaoHabilitado)
            Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBCancel, CRToolBar80.crEnumTBBotaoStatus.crTBBotaoHabilitado)
        End If
    End Sub

    ''' <summary>
    ''' Same guard and mode 2 step as txLO_Change. The handlers below repeat it word for word, so a
    ''' change to this rule has to be made in each one.
    ''' </summary>
    Private Sub txMangueira_Change() Handles txMangueira.Change

        If Me.lfLoading Or Me.lfTbVz Then
            '16/02/2005 - Se Loading deu um change, tudo bem
            'Ta carregando o form então não avalia change
            Exit Sub
        End If

        If Me.lfModoEdicao = 1 Then
            Exit Sub
        Else
            Me.lfModoEdicao = 2
            ' Abilita botao de savar
            Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBSave, CRToolBar80.crEnumTBBotaoStatus.crTBBotaoHabilitado)
            Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBCancel, CRToolBar80.crEnumTBBotaoStatus.crTBBotaoHabilitado)
        End If
    End Sub

    Private Sub txMangValidadeInspecao_Change() Handles txMangValidadeInspecao.Change

        If Me.lfLoading Or Me.lfTbVz Then
            '16/02/2005 - Se Loading deu um change, tudo bem
            'Ta carregando o form então não avalia change
            Exit Sub
        End If

        If Me.lfModoEdicao = 1 Then
            Exit Sub
        Else
            Me.lfModoEdicao = 2
            ' Abilita botao de savar
            Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBSave, CRToolBar80.crEnumTBBotaoStatus.crTBBotaoHabilitado)
            Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBCancel, CRToolBar80.crEnumTBBotaoStatus.crTBBotaoHabilitado)
        End If
    End Sub

    Private Sub txMangValidadeTH_Change() Handles txMangValidadeTH.Change

        If Me.lfLoading Or Me.lfTbVz Then
            '16/02/2005 - Se Loading deu um change, tudo bem
            'Ta carregando o form então não avalia change
            Exit Sub
        End If

        If Me.lfModoEdicao = 1 Then
            Exit Sub
        Else
            Me.lfModoEdicao = 2
            ' Abilita botao de savar
            Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBSave, CRToolBar80.crEnumTBBotaoStatus.crTBBotaoHabilitado)
            Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBCancel, CRToolBar80.crEnumTBBotaoStatus.crTBBotaoHabilitado)
        End If
    End Sub

    Private Sub txNroCA_Change() Handles txNroCA.Change

        If Me.lfLoading Or Me.lfTbVz Then
            '16/02/2005 - Se Loading deu um change, tudo bem
            'Ta carregando o form então não avalia change
            Exit Sub
        End If

        If Me.lfModoEdicao = 1 Then
            Exit Sub
        Else
            Me.lfModoEdicao = 2
            ' Abilita botao de savar
            Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBSave, CRToolBar80.crEnumTBBotaoStatus.crTBBotaoHabilitado)
            Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBCancel, CRToolBar80.crEnumTBBotaoStatus.crTBBotaoHabilitado)
        End If
    End Sub

    Private Sub txNroCilindro_Change() Handles txNroCilindro.Change

        If Me.lfLoading Or Me.lfTbVz Then
            '16/02/2005 - Se Loading deu um change, tudo bem
            'Ta carregando o form então não avalia change
            Exit Sub
        End If

        If Me.lfModoEdicao = 1 Then
            Exit Sub
        Else
            Me.lfModoEdicao = 2
            ' Abilita botao de savar
            Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBSave, CRToolBar80.crEnumTBBotaoStatus.crTBBotaoHabilitado)
            Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBCancel, CRToolBar80.crEnumTBBotaoStatus.crTBBotaoHabilitado)
        End If
    End Sub

    Private Sub txNroCRF_Change() Handles txNroCRF.Change

        If Me.lfLoading Or Me.lfTbVz Then
            '16/02/2005 - Se Loading deu um change, tudo bem
            'Ta carregando o form então não avalia change
            Exit Sub
        End If

        If Me.lfModoEdicao = 1 Then
            Exit Sub
        Else
            Me.lfModoEdicao = 2
            ' Abilita botao de savar
            Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBSave, CRToolBar80.crEnumTBBotaoStatus.crTBBotaoHabilitado)
            Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBCancel, CRToolBar80.crEnumTBBotaoStatus.crTBBotaoHabilitado)
        End If
    End Sub

    Private Sub txNroCRI_Change() Handles txNroCRI.Change

        If Me.lfLoading Or Me.lfTbVz Then
            '16/02/2005 - Se Loading deu um change, tudo bem
            'Ta carregando o form então não avalia change
            Exit Sub
        End If

        If Me.lfModoEdicao = 1 Then
            Exit Sub
        Else
            Me.lfModoEdicao = 2
            ' Abilita botao de savar
            Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBSave, CRToolBar80.crEnumTBBotaoStatus.crTBBotaoHabilitado)
            Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBCancel, CRToolBar80.crEnumTBBotaoStatus.crTBBotaoHabilitado)
        End If
    End Sub

    Private Sub txObservacao_Change() Handles txObservacao.Change

        If Me.lfLoading Or Me.lfTbVz Then
            '16/02/2005 - Se Loading deu um change, tudo bem
            'Ta carregando o form então não avalia change
            Exit Sub
        End If

        If Me.lfModoEdicao = 1 Then
            Exit Sub
        Else
            Me.lfModoEdicao = 2
            ' Abilita botao de savar
            Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBSave, CRToolBar80.crEnumTBBotaoStatus.crTBBotaoHabilitado)
            Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBCancel, CRToolBar80.crEnumTBBotaoStatus.crTBBotaoHabilitado)
        End If
    End Sub

    Private Sub txTipEquip_Change() Handles txTipEquip.Change

        '' Ajusta campos de acordo com o valor inserido no textbox txTipEquip

        If Me.lfLoading Or Me.lfTbVz Then
            ' While loading, nothing below runs, so values read into the extinguisher, hose and
            ' calibration fields are not cleared, and the frames are not shown or hidden by this
            ' handler.
            Exit Sub
        End If

        ' Unlike the other Change handlers, this one does not return in mode 1. Only the save and
        ' cancel step is skipped there; the clearing and layout below run in every mode except
        ' while loading.
        If Me.lfModoEdicao <> 1 Then
            Me.lfModoEdicao = 2
            Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBSave, CRToolBar80.crEnumTBBotaoStatus.crTBBotaoHabilitado)
            Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBCancel, CRToolBar80.crEnumTBBotaoStatus.crTBBotaoHabilitado)
        End If

        ''' Limpa campos para evitar confusao (diferente de nadinha nao pode ser preenchido)
        Me.txExtValidadeCil.Text = ""
        Me.txExtValidadeTH.Text = ""
        Me.txExtValidadeInspecao.Text = ""
        ' This and the other cleared fields that have a Change handler here raise it again. That
        ' handler repeats the mode 2 and button step, or returns while in mode 1 or loading.
        Me.txMangValidadeTH.Text = ""
        Me.txMangValidadeInspecao.Text = ""
        Me.txNroCilindro.Text = ""
        Me.txCapacidade.Text = ""
        Me.txeFabricacao.Text = ""
        Me.txTipoAgente.Text = ""
        Me.txClasseUso.Text = ""
        Me.txMangueira.Text = ""
        Me.lblUltAfericao.Visible = False
        Me.txeUltAfericao.Visible = False

        ' CA, CRF and CRI are re-enabled before the branches. Without this, a type chosen after
        ' EXT or MANG under CST0065 would keep them disabled.
        Me.txNroCA.Enabled = True
        Me.txeValidadeCA.Enabled = True
        Me.txNroCRF.Enabled = True
        Me.txeValidadeCRF.Enabled = True
        Me.txNroCRI.Enabled = True
        Me.txeValidadeCRI.Enabled = True

        ' The match ignores case and surrounding spaces, so " ext " also picks the extinguisher
        ' layout.
        If UCase$(Trim$(Me.txTipEquip.Text)) = "EXT" Then
            Me.frExtintor.Visible = True
            Me.frMangueira.Visible = False
            ' The description box is shortened to 915 to leave room for the type's frame. Types
            ' without a frame use 3000.
            Me.txDescrEquip.Height = 915
            Me.lblValidade.Caption = "Val. Carga"

            ' Only for this CustomID, EXT records take no CA, CRF or CRI data. The values are
            ' blanked as well as disabled, so no text stays in a field the user cannot edit.
            If CR77LibLogin.HSIS.CustomID = "CST0065" Then
                Me.txNroCA.Text = ""
                Me.txeValidadeCA.Text = ""
                Me.txNroCRF.Text = ""
                Me.txeValidadeCRF.Text = ""
                Me.txNroCRI.Text = ""
                Me.txeValidadeCRI.Text = ""
                Me.txNroCA.Enabled = False
                Me.txeValidadeCA.Enabled = False
                Me.txNroCRF.Enabled = False
                Me.txeValidadeCRF.Enabled = False
                Me.txNroCRI.Enabled = False
                Me.txeValidadeCRI.Enabled = False
            End If
        ElseIf UCase$(Trim$(Me.txTipEquip.Text)) = "MANG" Then
            Me.frExtintor.Visible = False
            Me.frMangueira.Visible = True
            Me.txDescrEquip.Height = 915
            Me.lblValidade.Caption = "Val. Empatação"

            ' Same CA, CRF and CRI rule as the EXT branch, for hoses under this CustomID.
            If CR77LibLogin.HSIS.CustomID = "CST0065" Then
                Me.txNroCA.Text = ""
                Me.txeValidadeCA.Text = ""
                Me.txNroCRF.Text = ""
                Me.txeValidadeCRF.Text = ""
                Me.txNroCRI.Text = ""
                Me.txeValidadeCRI.Text = ""
                Me.txNroCA.Enabled = False
                Me.txeValidadeCA.Enabled = False
                Me.txNroCRF.Enabled = False
                Me.txeValidadeCRF.Enabled = False
                Me.txNroCRI.Enabled = False
                Me.txeValidadeCRI.Enabled = False
            End If
        ElseIf UCase$(Trim$(Me.txTipEquip.Text)) = "AUDIOM" Then
            Me.frExtintor.Visible = False
            Me.frMangueira.Visible = False
            Me.txDescrEquip.Height = 3000
            Me.lblValidade.Caption = "Validade"
            ' Only AUDIOM shows the UltAfericao label and box; they were hidden above for every
            ' other type.
            Me.lblUltAfericao.Visible = True
            Me.txeUltAfericao.Visible = True
            ' Tab 1 is enabled only here. EXT and MANG leave its enabled state as it was.
            Me.SSTab1.TabEnabled(1) = True
        Else
            ' Any other text, including an empty box, hides both frames and gives the description
            ' the full height.
            Me.frExtintor.Visible = False
            Me.frMangueira.Visible = False
            Me.txDescrEquip.Height = 3000
            Me.lblValidade.Caption = "Validade"
            Me.SSTab1.TabEnabled(1) = False
            ' The selection goes back to tab 0, so the current tab is never the one just disabled.
            Me.SSTab1.Tab = 0
        End If
    End Sub

    Private Sub txTipoAgente_Change() Handles txTipoAgente.Change

        If Me.lfLoading Or Me.lfTbVz Then
            '16/02/2005 - Se Loading deu um change, tudo bem
            'Ta carregando o form então não avalia change
            Exit Sub
        End If

        If Me.lfModoEdicao = 1 Then
            Exit Sub
        Else
            Me.lfModoEdicao = 2
            ' Abilita botao de savar
            Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBSave, CRToolBar80.crEnumTBBotaoStatus.crTBBotaoHabilitado)
            Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBCancel, CRToolBar80.crEnumTBBotaoStatus.crTBBotaoHabilitado)
        End If
    End Sub

    Private Sub txTipoQuantidade_Change() Handles txTipoQuantidade.Change

        If Me.lfLoading Or Me.lfTbVz Then
            '16/02/2005 - Se Loading deu um change, tudo bem
            'Ta carregando o form então não avalia change
            Exit Sub
        End If

        If Me.lfModoEdicao = 1 Then
            Exit Sub
        Else
            Me.lfModoEdicao = 2
            ' Abilita botao de savar
            Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBSave, CRToolBar80.crEnumTBBotaoStatus.crTBBotaoHabilitado)
            Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBCancel, CRToolBar80.crEnumTBBotaoStatus.crTBBotaoHabilitado)
        End If
    End Sub

    Private Sub txValidade_Change() Handles txValidade.Change

        If Me.lfLoading Or Me.lfTbVz Then
            '16/02/2005 - Se Loading deu um change, tudo bem
            'Ta carregando o form então não avalia change
            Exit Sub
        End If

        If Me.lfModoEdicao = 1 Then
            Exit Sub
        Else
            Me.lfModoEdicao = 2
            ' Abilita botao de savar
            Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBSave, CRToolBar80.crEnumTBBotaoStatus.crTBBotaoHabilitado)
            Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBCancel, CRToolBar80.crEnumTBBotaoStatus.crTBBotaoHabilitado)
        End If
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        MyBase.ObjectIsInitializing = True
        InitializeComponent()
        opTpEquip = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {opTpEquip_002, opTpEquip_001, opTpEquip_000})
        txLO = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6TextBox)(New VBLibrary.VB6TextBox() {txLO_009, txLO_008, txLO_000, txLO_001, txLO_002, txLO_003, txLO_004, txLO_005, txLO_006, txLO_007})
        txLA = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6TextBox)(New VBLibrary.VB6TextBox() {txLA_009, txLA_008, txLA_000, txLA_001, txLA_002, txLA_003, txLA_004, txLA_005, txLA_006, txLA_007})
        opMangTpValidadeTH = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {opMangTpValidadeTH_001, opMangTpValidadeTH_000})
        opMangTpValidadeInspecao = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {opMangTpValidadeInspecao_000, opMangTpValidadeInspecao_001})
        cmdPlst = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)(New VBLibrary.VB6CommandButton() {cmdPlst_003, cmdPlst_004, cmdPlst_002, cmdPlst_001, cmdPlst_000})
        opExtTpValidadeCil = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {opExtTpValidadeCil_001, opExtTpValidadeCil_000})
        opExtTpValidadeTH = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {opExtTpValidadeTH_000, opExtTpValidadeTH_001})
        opExtTpValidadeInspecao = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {opExtTpValidadeInspecao_001, opExtTpValidadeInspecao_000})
        opTpValidade = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {opTpValidade_001, opTpValidade_000})
        MyBase.ObjectIsInitializing = False
    End Sub

    'Descartar substituições de formulário para limpar a lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base Dispose run even if disposing the components throws.
        Try
            ' Components are disposed only on an explicit Dispose call, and only when the designer
            ' created a container.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
