'-------------------------------------------------------------------------
' Função : Programa PCMSO - Acompanhamento do Programa - Manutenção -
'-------------------------------------------------------------------------
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports VBLibrary
Imports VBLibrary.VB6Methods

Partial Friend Class f76PCMSOProgAcompEdita
    Inherits VBLibrary.VB6Form
    ''' <summary>
    ''' Record object shared by the read in sMostraTela and the save in CRTBAR1_Clicado; Form_Load
    ''' gives it its connection and database type before the first read, so sMostraTela must not run
    ''' earlier.
    ''' </summary>
    Dim oSauCrAtAc As oSauCrngAtvAcp = New oSauCrngAtvAcp

    ''' <summary>
    ''' Edit state read by the save, cancel and unload logic: 0 means nothing pending, 1 means a new
    ''' record is being entered, and 2 means an existing record was changed. The value is passed
    ''' straight to Salva.
    ''' </summary>
    Private lfModoEdicao As Short
    ''' <summary>
    ''' While True, the change and click handlers ignore control events, so fields cleared by
    ''' sMostraTela(2) do not switch the form into edit mode; sMostraTela(3) resets it.
    ''' </summary>
    Private lfTbVz As Short
    ''' <summary>
    ''' Set to True around every programmatic fill of the controls so their Change and Click
    ''' handlers do not treat the fill as a user edit.
    ''' </summary>
    Private lfLoading As Short
    Private lfloadingMsk(1) As Short

    Private iNroFilial As Short

    ''' <summary>
    ''' Resets the controls for the requested mode and, except for modes 1 and 2, reloads the record
    ''' keyed by the O_SAU fields. Modes 0, 3 and 4 all fall through to the read; 0 matches no Case
    ''' at all.
    ''' </summary>
    Private Sub sMostraTela(ByVal pOper As Short)

        On Error GoTo Trata_Erro

        Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass

        Select Case pOper
            ' Inclusion returns before the read and leaves lfLoading True; Form_Load's Sai label
            ' is what clears it afterwards.
            Case 1 ' inclusão
                Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBBTNSALVA, CRToolBar80.crEnumTBBotaoStatus.crTBStatusHabilitado)
                Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBBTNCANCELA, CRToolBar80.crEnumTBBotaoStatus.crTBStatusHabilitado)

                Me.lfModoEdicao = 1
                Me.lfLoading = True
                Me.lfloadingMsk(0) = True
                Me.lfloadingMsk(1) = True

                txeDataRegistro.Text = ""
                txValorGasto.Text = ""
                txPercRealizado.Text = ""
                ' Index 0 is the first item added in Form_Load, so a new record starts with
                ' situation code 1.
                cbSituacao.ListIndex = 0
                txObservacao.Text = ""

                txeDataRegistro.Enabled = True

                Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
                Exit Sub
            Case 2 ' mudando mascara
                Me.lfTbVz = True
                Me.lfLoading = True
                Me.lfloadingMsk(0) = True
                Me.lfloadingMsk(1) = True

                txeDataRegistro.Text = ""
                txValorGasto.Text = ""
                txPercRealizado.Text = ""
                cbSituacao.ListIndex = 0
                txObservacao.Text = ""

                txeDataRegistro.Enabled = False

                Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBBTNSALVA, CRToolBar80.crEnumTBBotaoStatus.crTBStatusHabilitado)
                Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBBTNCANCELA, CRToolBar80.crEnumTBBotaoStatus.crTBStatusHabilitado)

                Me.lfModoEdicao = False
                ' Skips the read, so the cleared fields stay empty and the date stays locked.
                GoTo Continua
            Case 4
                Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBBTNSALVA, CRToolBar80.crEnumTBBotaoStatus.crTBStatusDesabilitado)
                Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBBTNCANCELA, CRToolBar80.crEnumTBBotaoStatus.crTBStatusDesabilitado)
                Me.lfModoEdicao = False
            Case 3
                Me.lfTbVz = False
                Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBBTNSALVA, CRToolBar80.crEnumTBBotaoStatus.crTBStatusDesabilitado)
                Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBBTNCANCELA, CRToolBar80.crEnumTBBotaoStatus.crTBStatusDesabilitado)
                Me.lfModoEdicao = False
        End Select

        Me.lfLoading = True
        Me.lfloadingMsk(0) = True
        Me.lfloadingMsk(1) = True

        'Lê o registro
        With Me.oSauCrAtAc
            .CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
            .NroFilial = O_SAU.P_scaNroFilial
            .CodPrograma = O_SAU.P_scaCodPrograma
            .DataRegistro = O_SAU.P_saaDataRegistro
            .TotalSet = False
            .MontaSet()

            ' Any nonzero Retorno from MontaSet skips the fill, so the fields keep whatever they
            ' held before.
            If .Retorno Then GoTo Continua

            txeDataRegistro.Text = .DataRegistro
            txValorGasto.Text = Format6(.ValorGasto, "#,##0.00", 0, 0)
            txPercRealizado.Text = .PercRealizado
            ProgressBar1.Value = .PercRealizado
            ' Situacao is stored 1 to 4 and the list is 0 based in the order added in Form_Load,
            ' so a stored 3 selects the third item.
            cbSituacao.ListIndex = .Situacao - 1
            ' The note is stored in two columns; joining them here undoes the 250 character split
            ' made when saving.
            txObservacao.Text = .Observacao1 & .Observacao2

        End With

        ' The date is part of the record key, so it can be typed only while including.
        txeDataRegistro.Enabled = False

        '-------------------------------------------------------------------
Continua:
        lfLoading = False
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub
Trata_Erro:
        ' A return of 5 resumes at the statement after the one that failed; any other result
        ' leaves the screen as it is.
        Select Case CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString, 0, "Exibição da Tela")
            Case 5
                Resume Next
            Case Else
                Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
                Exit Sub
        End Select

    End Sub

    Private Sub cbSituacao_Click() Handles cbSituacao.Click
        If Me.lfLoading = True Or Me.lfTbVz = True Then Exit Sub
        ' In inclusion mode the state must stay 1 so Salva inserts instead of updating.
        If Me.lfModoEdicao = 1 Then Exit Sub
        Me.lfModoEdicao = 2

        Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBBTNSALVA, CRToolBar80.crEnumTBBotaoStatus.crTBStatusHabilitado)
        Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBBTNCANCELA, CRToolBar80.crEnumTBBotaoStatus.crTBStatusHabilitado)

    End Sub

    Private Sub CRTBAR1_Clicado(ByVal Button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        On Error GoTo Trata_Erro
        Select Case Button.Key
            Case "SAI"
                Unload6(Me)
            Case "INCLUI", "EDITA", "EXCLUI"
            Case "SALVA"
                ' Nothing pending, so there is nothing to validate or save.
                If Me.lfModoEdicao = 0 Then Exit Sub

                If Not IsDate6(Trim(txeDataRegistro.FormattedText)) Then
                    oErr.CR_Msg(22, vbInformation, "Crítica")
                    txeDataRegistro.SetFocus()
                    Exit Sub
                End If

                ' A blank amount is saved as zero instead of failing the numeric check below.
                If Len6(txValorGasto.Text) = 0 Then
                    txValorGasto.Text = 0
                End If

                If Not IsNumeric6((txValorGasto.Text)) Then
                    oErr.CR_Msg(24, vbCritical, "Crítica")
                    txValorGasto.SetFocus()
                    Exit Sub
                End If

                ' Val parses the text, so a percentage such as 100,5 or -1 is rejected along with
                ' non-numeric text.
                If Not IsNumeric6((txPercRealizado.Text)) Or Val(txPercRealizado.Text) < 0 Or Val(txPercRealizado.Text) > 100 Then
                    oErr.CR_Msg(24, vbCritical, "Crítica")
                    txPercRealizado.SetFocus()
                    Exit Sub
                End If

                Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass

                With Me.oSauCrAtAc
                    .CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
                    .NroFilial = O_SAU.P_scaNroFilial
                    .CodPrograma = O_SAU.P_scaCodPrograma
                    .DataRegistro = txeDataRegistro.FormattedText
                    ' Keeps the shared key in step with the typed date so sMostraTela(3) rereads
                    ' the record just saved.
                    O_SAU.P_saaDataRegistro = txeDataRegistro.FormattedText
                    .ValorGasto = txValorGasto.Text
                    .PercRealizado = txPercRealizado.Text
                    .Situacao = cbSituacao.ListIndex + 1
                    ' Splits the note across the two columns: a 300 character text gives 250
                    ' characters in Observacao1 and the remaining 50 in Observacao2.
                    .Observacao1 = VB.Left(txObservacao.Text, 250)
                    .Observacao2 = Mid(txObservacao.Text, 251)
                    ' BuscaChave runs before Salva, so the key fields above must already be set.
                    .BuscaChave()
                    .Salva(Me.lfModoEdicao)

                    ' Codes above 2 are shown as messages; with 1 or 2 no message is shown, and
                    ' the form stays in edit mode with the typed values.
                    If .Retorno > 2 Then
                        oErr.CR_Msg(.Retorno, vbCritical, "Salva")
                    End If

                    If .Retorno = 0 Then
                        oAudit.CR_Registra("PCMSO Acomp. Programa/Manutenção/Cód.: " & O_SAU.P_scaCodPrograma)
                        ' Mode 3 disables the buttons, resets the edit state to 0 and redisplays
                        ' the stored record.
                        sMostraTela(3)
                    End If

                End With
                Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
            Case "CANCELA"
                ' The state is cleared before unloading so Form_QueryUnload does not offer to save
                ' the abandoned new record.
                If Me.lfModoEdicao = 1 Then
                    Me.lfModoEdicao = 0
                    Unload6(Me)
                    Exit Sub
                End If

                Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBBTNSALVA, CRToolBar80.crEnumTBBotaoStatus.crTBStatusDesabilitado)
                Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBBTNCANCELA, CRToolBar80.crEnumTBBotaoStatus.crTBStatusDesabilitado)

                ' Rereads the stored record, discarding the user's changes.
                sMostraTela(0)
                Me.lfModoEdicao = 0
            Case Else
        End Select

Sai:
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub
Trata_Erro:
        Dim wRet As Short
        ' After the message, Resume Sai restores the mouse pointer.
        wRet = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
        '-------------------------------------------------------------------
        Resume Sai
    End Sub


    ''' <summary>
    ''' Focus is set here because the controls can take focus only once the form is shown.
    ''' </summary>
    Private Sub Form_Activate() Handles MyBase.Activate

        '-------------------------------------------------------------------------------
        'Foco
        If O_SAU.P_saaModoAbre = 0 Then 'Inclusão
            txeDataRegistro.SetFocus()
        End If

    End Sub



    Private Sub Form_Load() Handles MyBase.Load

        CR77Lib.setaHelpContextID(Me)
        Me.Icon = CR77LibView.FMDI.Icon


        '-------------------------------------------------------------------------------

        On Error GoTo Trata_Erro

        CR77LibView.CR_s76CenterForm(Me)

        '-------------------------------------------------------------------------------
        'Inicialização
        Me.CRTBAR1.CR_MostraTitulo(CR77LibLogin.HSIS.MostraTituloTBar)
        ' Configures the toolbar from the given layout string before any button state is set.
        Me.CRTBAR1.CR_SetBarra("0002200")

        'Base
        With oSauCrAtAc
            .BD = CR77LibLogin.HSIS.BDConexao
            .TipoBanco = CR77LibLogin.HSIS.BDClasse
        End With

        ' Suppresses the change handlers while the header fields and list are filled.
        Me.lfLoading = True
        Me.lfloadingMsk(0) = True
        Me.lfloadingMsk(1) = True

        ' A branch number of 0 means the program covers every branch and is shown as "TODAS".
        If O_SAU.P_scaNroFilial = 0 Then
            Me.txNroFilial.Text = "TODAS"
            Me.txDenominacao.Text = O_SAU.P_scaCodPrograma & " - " & O_SAU.P_saaDenomPrograma
        Else
            Me.txNroFilial.Text = O_SAU.P_scaNroFilial
            Me.txDenominacao.Text = O_SAU.P_scaCodPrograma & " - " & O_SAU.P_saaDenomPrograma
        End If

        ' The order of these items defines the stored situation codes 1 to 4 used when loading and
        ' saving.
        cbSituacao.AddItem("Andamento", -1)
        cbSituacao.AddItem("Cancelado", -1)
        cbSituacao.AddItem("Concluído", -1)
        cbSituacao.AddItem("Suspenso", -1)

        ' P_saaModoAbre set by the caller chooses between a blank entry screen and loading the
        ' existing record.
        If O_SAU.P_saaModoAbre = 0 Then 'Inclusão
            sMostraTela(1)
        Else
            sMostraTela(0)
        End If

Sai:
        Me.lfLoading = False
        Exit Sub
Trata_Erro:
        ' Any failure while opening reports the error and closes the form.
        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Abertura")
        Unload6(Me)
        GoTo Sai

    End Sub

    Private Sub Form_QueryUnload(ByRef Cancel As Short, ByRef UnloadMode As Short) Handles MyBase.QueryUnload
        ' With nothing pending the form closes without asking.
        If Me.lfModoEdicao = 0 Then Exit Sub
        If MsgBox6("Salva os dados?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Aviso") <> MsgBoxResult.Yes Then Exit Sub

        ' Runs the normal save path with its validation, and cancels the close so the user sees
        ' the result and closes again. Answering No closes without saving.
        Me.CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBBTNSALVA)
        Cancel = True

    End Sub

    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        On Error Resume Next
        '-------------------------------------------------------------------------------
        Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass

        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
    End Sub

    Private Sub txeDataRegistro_Change() Handles txeDataRegistro.Change
        ' Same guard as cbSituacao_Click: ignore programmatic changes and keep inclusion mode at
        ' 1.
        If Me.lfLoading = True Or Me.lfTbVz = True Then Exit Sub
        If Me.lfModoEdicao = 1 Then Exit Sub
        Me.lfModoEdicao = 2

        Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBBTNSALVA, CRToolBar80.crEnumTBBotaoStatus.crTBStatusHabilitado)
        Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBBTNCANCELA, CRToolBar80.crEnumTBBotaoStatus.crTBStatusHabilitado)
    End Sub

    Private Sub txObservacao_Change() Handles txObservacao.Change
        ' Any user edit to the note enables Save and Cancel and marks the record as changed.
        If Me.lfLoading = True Or Me.lfTbVz = True Then Exit Sub
        If Me.lfModoEdicao = 1 Then Exit Sub
        Me.lfModoEdicao = 2

        Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBBTNSALVA, CRToolBar80.crEnumTBBotaoStatus.crTBStatusHabilitado)
        Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBBTNCANCELA, CRToolBar80.crEnumTBBotaoStatus.crTBStatusHabilitado)

    End Sub

    Private Sub txPercRealizado_Change() Handles txPercRealizado.Change
        ' Only marks the form as changed; the range check happens when saving.
        If Me.lfLoading = True Or Me.lfTbVz = True Then Exit Sub
        If Me.lfModoEdicao = 1 Then Exit Sub
        Me.lfModoEdicao = 2

        Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBBTNSALVA, CRToolBar80.crEnumTBBotaoStatus.crTBStatusHabilitado)
        Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBBTNCANCELA, CRToolBar80.crEnumTBBotaoStatus.crTBStatusHabilitado)
    End Sub

    Private Sub txValorGasto_Change() Handles txValorGasto.Change
        ' Marks the form as changed; formatting is applied on Enter or on leaving the field.
        If Me.lfLoading = True Or Me.lfTbVz = True Then Exit Sub
        If Me.lfModoEdicao = 1 Then Exit Sub
        Me.lfModoEdicao = 2

        Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBBTNSALVA, CRToolBar80.crEnumTBBotaoStatus.crTBStatusHabilitado)
        Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBBTNCANCELA, CRToolBar80.crEnumTBBotaoStatus.crTBStatusHabilitado)
    End Sub


    Private Sub txValorGasto_KeyPress(ByRef KeyAscii As Short) Handles txValorGasto.KeyPress

        ' Turns a typed period (code 46) into a comma (code 44) so the numeric keypad key enters
        ' the comma decimal separator.
        If KeyAscii = 46 Then
            KeyAscii = 44
        End If

        ' On Enter, non-numeric text is replaced by zero, and the value is then formatted with
        ' thousands grouping and two decimals.
        If KeyAscii = 13 Then
            If Not IsNumeric6((txValorGasto.Text)) Then
                txValorGasto.Text = 0
            End If
            txValorGasto.Text = Format6(txValorGasto.Text, "#,##0.00", 0, 0)
        End If

    End Sub


    Private Sub txValorGasto_LostFocus() Handles txValorGasto.LostFocus

        ' Reformats on leaving the field, so the shown amount always has two decimal places before
        ' it is validated on save.
        txValorGasto.Text = Format6(txValorGasto.Text, "#,##0.00", 0, 0)

    End Sub
End Class
