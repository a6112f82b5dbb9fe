' Edits one record of supplementary exam data, keyed by company and medical exam code, through an
' oSauExmQuadroI object bound to the application database. Form_Load looks the key up and then
' either opens a blank form for a new record or fills the controls through sMostraTela. Control
' Change handlers put the form into edit mode and enable Save and Cancel, except while lfLoading
' is set during a fill. The toolbar handler copies the controls back into the object, saves
' according to the current mode and reloads. Picklist PL1 fills the two code fields with a code
' and its description.
Imports VBLibrary
Imports CRToolBar80
Imports CRPLst80

Partial Friend Class f76ExameMedInfQI
    Inherits VBLibrary.VB6Form

    ''' <summary>
    ''' lfModoEdicao is 0 while displaying, 1 while entering a new record and 2 while editing a
    ''' loaded one, and it is passed to Salva unchanged. lfLoading is nonzero while sMostraTela
    ''' writes into controls, so their Change events are not counted as user edits. lfTbVz must also
    ''' be zero for those events to count.
    ''' </summary>
    Dim lfCancela, lfModoEdicao, lfTbVz, lfLoading As Short

    ''' <summary>
    ''' Shared by Form_Load, sMostraTela and the Save branch, each of which sets CodEmpresa and
    ''' CodExameMedico before using it.
    ''' </summary>
    Dim oSauExmQI As New oSauExmQuadroI


    ''' <summary>
    ''' Edit detection used by every Change handler below. A new record keeps mode 1 so its save
    ''' still goes out as an insert, while any other state becomes mode 2 with Save and Cancel
    ''' enabled.
    ''' </summary>
    Private Sub cbMatBiologico_Click() Handles cbMatBiologico.Click
        If lfLoading = 0 And lfTbVz = 0 Then
            If lfModoEdicao <> 1 Then
                lfModoEdicao = 2
                CRTBAR1.CR_SetBotao(crEnumTBBotoes.CR_TB_SALVA, crEnumTBBotaoStatus.CR_TB_LIBERADO)
                CRTBAR1.CR_SetBotao(crEnumTBBotoes.CR_TB_CANCELA, crEnumTBBotaoStatus.CR_TB_LIBERADO)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Index is stored in PL1.Indice so PL1_Change knows which code and label pair to fill. Only 0
    ''' and 1 get a title and query. The hourglass set here is cleared in PL1_Change or
    ''' PL1_TrapError.
    ''' </summary>
    Private Sub cmdPLst_Click(ByRef Index As Short)
        Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass
        PL1.DBClasse = HSIS.BDClasse
        PL1.DBConexao = HSIS.BDConexao
        PL1.Indice = Index

        Select Case Index
            Case 0
                PL1.Tipo = crEnumTipoPickList.CR_PL_RESTRITIVO
                PL1.Titulo = "Monit. Biológica (Agente/Mat.Biológico/Análise)"
                PL1.Sql = "MONITBIO"
            Case 1
                PL1.Tipo = crEnumTipoPickList.CR_PL_RESTRITIVO
                PL1.Titulo = "Tabela Procedimentos Diagnósticos"
                PL1.Sql = "PROCDIAG"
        End Select
        PL1.Ativa()
    End Sub

    ''' <summary>
    ''' INCLUI and EXCLUI do nothing here. Any runtime error jumps to L4, which shows it and resumes
    ''' at L3 to restore the pointer.
    ''' </summary>
    Private Sub CRTBAR1_Clicado(ByVal Button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        Dim lRetorno As Short

        On Error GoTo L4
        Select Case Button.Key
            Case "SAI"
                VB6Methods.Unload6(Me)
                Exit Sub

            Case "INCLUI"

            Case "SALVA" 'Se Salvando ==========================================================================
                ' There is nothing to save unless a Change handler or sMostraTela(1) has set the
                ' mode.
                If lfModoEdicao = 0 Then
                    Exit Sub
                End If

                Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass

                With oSauExmQI
                    .CodEmpresa = P_EmpExMed
                    .CodExameMedico = P_exmCodExMed
                    .CodProcedimento = txCodProcedimento.Text
                    .AgenteQuimico = txAgQuimico.Text
                    ' The combo index starts at 0 while the stored value starts at 1, so "Escarro"
                    ' at index 2 is saved as 3. sMostraTela subtracts 1 again.
                    .MatBiologico = CShort(cbMatBiologico.ListIndex + 1)
                    .Analise = txAnalise.Text
                    .VR = txVR.Text
                    .IBMP = txIBMP.Text
                    .MetAnalitico = txMetodoAnalitico.Text
                    .Amostragem = txAmostragem.Text
                    .Interpretacao = txInterpretacao.Text
                    .Vigencia = txVigencia.Text
                    .Observacao = txObservacao.Text
                    .CodMonitBiologica = txCodMonitBiologica.Text


                    .BuscaChave()
                    .Salva(lfModoEdicao)

                    ' Retorno above 2 is reported as an error and 1 or 2 is not reported. Both
                    ' click Cancel, which clears or reloads the controls. Only 0 is success: the
                    ' audit line records Inclui or Edita from the mode, and sMostraTela(3)
                    ' disables the buttons, resets the mode and reloads the saved record.
                    If .Retorno > 2 Then
                        oErr.CR_Msg(.Retorno, 16, "Salva")
                        CRTBAR1.CR_ClicaBotao(crEnumTBBotoes.CR_TB_CANCELA)
                        Exit Sub
                    Else
                        If .Retorno = 0 Then
                            oAudit.CR_Registra("Exam. Méd/Inf. Compl. Quadro I/" & If(lfModoEdicao = 1, "Inclui", "Edita") & "/Exam.: " & P_exmCodExMed)
                            sMostraTela(3)
                        Else
                            CRTBAR1.CR_ClicaBotao(crEnumTBBotoes.CR_TB_CANCELA)
                            Exit Sub
                        End If
                    End If
                End With

            Case "EXCLUI"

            Case "CANCELA"
                ' While inserting, Cancel just clears the controls again and stays in insert mode.
                ' Otherwise the record is reloaded first and the mode reset afterwards, because
                ' sMostraTela(0) leaves lfModoEdicao untouched.
                If lfModoEdicao = 1 Then
                    sMostraTela(1)
                Else
                    sMostraTela(0)
                    CRTBAR1.CR_SetBotao(crEnumTBBotoes.CR_TB_SALVA, crEnumTBBotaoStatus.CR_TB_DESABILITADO)
                    CRTBAR1.CR_SetBotao(crEnumTBBotoes.CR_TB_CANCELA, crEnumTBBotaoStatus.CR_TB_DESABILITADO)
                    lfModoEdicao = 0
                End If
        End Select

L3:
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault

        Exit Sub


L4:
        lRetorno = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
        Resume L3
        Resume
    End Sub


    Private Sub Form_Load() Handles MyBase.Load
        Call setaHelpContextID(Me)
        Me.Icon = FMDI.Icon

        CR_s76CenterForm(Me)

        'Amarra Tela com o ToolBar
        CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
        CRTBAR1.CR_SetBarra("0002200")

        ' Item order maps to stored values 1 to 6, so Sangue is 1 and Saliva is 6. Reordering
        ' these would change what existing records display.
        cbMatBiologico.AddItem("Sangue", -1)
        cbMatBiologico.AddItem("Urina", -1)
        cbMatBiologico.AddItem("Escarro", -1)
        cbMatBiologico.AddItem("Fezes", -1)
        cbMatBiologico.AddItem("Secreção", -1)
        cbMatBiologico.AddItem("Saliva", -1)

        oSauExmQI.BD = HSIS.BDConexao
        oSauExmQI.TipoBanco = HSIS.BDClasse
        lbDenominacao.Caption = P_exmCodExMed & "  -  " & P_exmDenominacao

        If P_exmTipoExame = 4 Then
            Label9.Caption = "Informações Complementares"
            Label10.Caption = "Informações complementares do exame."
        End If

        With oSauExmQI
            .CodEmpresa = P_EmpExMed
            .CodExameMedico = P_exmCodExMed

            ' If no record exists for the key, an empty form opens in insert mode. An existing
            ' record is shown with Save and Cancel disabled until a control changes.
            If .BuscaChave = False Then
                sMostraTela(1)
            Else
                sMostraTela(0)
            End If
        End With
    End Sub


    ''' <summary>
    ''' With pending changes (mode 1 or 2), answering Yes triggers a save and cancels the close,
    ''' leaving the form open. Answering No closes without saving.
    ''' </summary>
    Private Sub Form_QueryUnload(ByRef Cancel As Short, ByRef UnloadMode As Short) Handles MyBase.QueryUnload
        If lfModoEdicao Then
            If VB6Methods.MsgBox6("Salva os dados?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "Aviso") = MsgBoxResult.Yes Then
                CRTBAR1.CR_ClicaBotao(crEnumTBBotoes.CR_TB_SALVA)
                Cancel = True
            End If
        End If
    End Sub

    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        On Error Resume Next
    End Sub


    ''' <summary>
    ''' pOper 1 clears the controls for a new record and returns without reading the database. pOper
    ''' 3 disables Save and Cancel and resets the mode before loading. pOper 0 only loads, keeping
    ''' the mode and buttons.
    ''' </summary>
    Private Sub sMostraTela(ByVal pOper As Short)
        Dim i As Short

        On Error GoTo L0
        MousePointer = VBRUN.MousePointerConstants.vbHourglass

        Select Case pOper
            Case 1
                CRTBAR1.CR_SetBotao(crEnumTBBotoes.CR_TB_SALVA, crEnumTBBotaoStatus.CR_TB_LIBERADO)
                CRTBAR1.CR_SetBotao(crEnumTBBotoes.CR_TB_CANCELA, crEnumTBBotaoStatus.CR_TB_LIBERADO)
                lfModoEdicao = 1

                txCodProcedimento.Text = ""
                lblCodProcedimento.Caption = ""
                txAgQuimico.Text = ""
                cbMatBiologico.ListIndex = 0
                txAnalise.Text = ""
                txVR.Text = ""
                txIBMP.Text = ""
                txMetodoAnalitico.Text = ""
                txAmostragem.Text = ""
                txInterpretacao.Text = ""
                txVigencia.Text = ""
                txObservacao.Text = ""
                txCodMonitBiologica.Text = ""
                lblCodMonitBiologica.Caption = ""

                txAgQuimico.SetFocus()

                MousePointer = VBRUN.MousePointerConstants.vbDefault
                Exit Sub

            Case 3
                lfTbVz = 0
                CRTBAR1.CR_SetBotao(crEnumTBBotoes.CR_TB_SALVA, crEnumTBBotaoStatus.CR_TB_DESABILITADO)
                CRTBAR1.CR_SetBotao(crEnumTBBotoes.CR_TB_CANCELA, crEnumTBBotaoStatus.CR_TB_DESABILITADO)
                lfModoEdicao = 0

        End Select

        ' This is set before any control is written so the Change handlers ignore the refresh. The
        ' exit paths below clear it again.
        lfLoading = CShort(True)

        With oSauExmQI
            .CodEmpresa = P_EmpExMed
            .CodExameMedico = P_exmCodExMed

            .TotalSet = False
            .MontaSet()

            ' A nonzero Retorno from MontaSet means the record could not be read. Message 45 is
            ' shown and the controls keep their previous values.
            If .Retorno Then
                i = oErr.CR_Msg(45, 16, "Exibição da Tela")
                lfLoading = CShort(False)

                MousePointer = VBRUN.MousePointerConstants.vbDefault
                Exit Sub
            End If

            txAgQuimico.Text = .AgenteQuimico
            ' A stored 1 selects index 0, the first item.
            cbMatBiologico.ListIndex = .MatBiologico - 1
            txAnalise.Text = .Analise
            txVR.Text = .VR
            txIBMP.Text = .IBMP
            txMetodoAnalitico.Text = .MetAnalitico
            txAmostragem.Text = .Amostragem
            txInterpretacao.Text = .Interpretacao
            txVigencia.Text = .Vigencia
            txObservacao.Text = .Observacao

            txCodMonitBiologica.Text = .CodMonitBiologica
            ' The labels show descriptions looked up from the codes just loaded: the monitoring
            ' description from MONITBIO and the procedure description through GetDescTuss.
            lblCodMonitBiologica.Caption = oModObj.CR_fGetDescrCarac("MONITBIO", txCodMonitBiologica.Text)
            txCodProcedimento.Text = .CodProcedimento
            lblCodProcedimento.Caption = .GetDescTuss(txCodProcedimento.Text)

        End With

        lfLoading = CShort(False)

        MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub

L0:
        i = oErr.CR_TrataErros(Err.Number, ErrorToString, 0, "Exibição da Tela")
        ' A handler result of 5 resumes after the failing statement, so the fill continues. Any
        ' other result abandons the fill and clears the loading flag.
        If i = 5 Then Resume Next
        lfLoading = CShort(False)

        MousePointer = VBRUN.MousePointerConstants.vbDefault
    End Sub


    ''' <summary>
    ''' Status True copies the chosen code and description into the text box and label of the
    ''' picklist that was opened, and False empties them. Either way, writing the text box raises
    ''' its Change event, which can mark the form as edited.
    ''' </summary>
    Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change
        If Status Then
            Select Case Indice
                Case 0
                    txCodMonitBiologica.Text = CStr(PL1.Retorno1)
                    lblCodMonitBiologica.Caption = CStr(PL1.Retorno2)
                Case 1
                    txCodProcedimento.Text = CStr(PL1.Retorno1)
                    lblCodProcedimento.Caption = CStr(PL1.Retorno2)

            End Select
        Else
            Select Case Indice
                Case 0
                    txCodMonitBiologica.Text = ""
                    lblCodMonitBiologica.Caption = ""
                Case 1
                    txCodProcedimento.Text = ""
                    lblCodProcedimento.Caption = ""
            End Select
        End If
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
    End Sub

    ''' <summary>
    ''' Reports picklist errors and restores the pointer that cmdPLst_Click left as an hourglass.
    ''' </summary>
    Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError
        Dim Retorno As Short
        Retorno = oErr.CR_TrataErros(CodErro, Descricao, 16, "Picklist")
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
    End Sub

    Private Sub txAmostragem_Change() Handles txAmostragem.Change
        If lfLoading = 0 And lfTbVz = 0 Then
            If lfModoEdicao <> 1 Then
                lfModoEdicao = 2
                CRTBAR1.CR_SetBotao(crEnumTBBotoes.CR_TB_SALVA, crEnumTBBotaoStatus.CR_TB_LIBERADO)
                CRTBAR1.CR_SetBotao(crEnumTBBotoes.CR_TB_CANCELA, crEnumTBBotaoStatus.CR_TB_LIBERADO)
            End If
        End If
    End Sub

    Private Sub txCodMonitBiologica_Change() Handles txCodMonitBiologica.Change
        If lfLoading = 0 And lfTbVz = 0 Then
            If lfModoEdicao <> 1 Then
                lfModoEdicao = 2
                CRTBAR1.CR_SetBotao(crEnumTBBotoes.CR_TB_SALVA, crEnumTBBotaoStatus.CR_TB_LIBERADO)
                CRTBAR1.CR_SetBotao(crEnumTBBotoes.CR_TB_CANCELA, crEnumTBBotaoStatus.CR_TB_LIBERADO)
            End If
        End If
    End Sub

    ''' <summary>
    ''' This also fires when PL1_Change writes a chosen procedure code, so picking a code counts as
    ''' an edit.
    ''' </summary>
    Private Sub txCodProcedimento_Change() Handles txCodProcedimento.Change
        If lfLoading = 0 And lfTbVz = 0 Then
            If lfModoEdicao <> 1 Then
                lfModoEdicao = 2
                CRTBAR1.CR_SetBotao(crEnumTBBotoes.CR_TB_SALVA, crEnumTBBotaoStatus.CR_TB_LIBERADO)
                CRTBAR1.CR_SetBotao(crEnumTBBotoes.CR_TB_CANCELA, crEnumTBBotaoStatus.CR_TB_LIBERADO)
            End If
        End If
    End Sub

    Private Sub txIBMP_Change() Handles txIBMP.Change
        If lfLoading = 0 And lfTbVz = 0 Then
            If lfModoEdicao <> 1 Then
                lfModoEdicao = 2
                CRTBAR1.CR_SetBotao(crEnumTBBotoes.CR_TB_SALVA, crEnumTBBotaoStatus.CR_TB_LIBERADO)
                CRTBAR1.CR_SetBotao(crEnumTBBotoes.CR_TB_CANCELA, crEnumTBBotaoStatus.CR_TB_LIBERADO)
            End If
        End If
    End Sub

    Private Sub txObservacao_Change() Handles txObservacao.Change
        If lfLoading = 0 And lfTbVz = 0 Then
            If lfModoEdicao <> 1 Then
                lfModoEdicao = 2
                CRTBAR1.CR_SetBotao(crEnumTBBotoes.CR_TB_SALVA, crEnumTBBotaoStatus.CR_TB_LIBERADO)
                CRTBAR1.CR_SetBotao(crEnumTBBotoes.CR_TB_CANCELA, crEnumTBBotaoStatus.CR_TB_LIBERADO)
            End If
        End If
    End Sub


    Private Sub txInterpretacao_Change() Handles txInterpretacao.Change
        If lfLoading = 0 And lfTbVz = 0 Then
            If lfModoEdicao <> 1 Then
                lfModoEdicao = 2
                CRTBAR1.CR_SetBotao(crEnumTBBotoes.CR_TB_SALVA, crEnumTBBotaoStatus.CR_TB_LIBERADO)
                CRTBAR1.CR_SetBotao(crEnumTBBotoes.CR_TB_CANCELA, crEnumTBBotaoStatus.CR_TB_LIBERADO)
            End If
        End If
    End Sub

    Private Sub txMetodoAnalitico_Change() Handles txMetodoAnalitico.Change
        If lfLoading = 0 And lfTbVz = 0 Then
            If lfModoEdicao <> 1 Then
                lfModoEdicao = 2
                CRTBAR1.CR_SetBotao(crEnumTBBotoes.CR_TB_SALVA, crEnumTBBotaoStatus.CR_TB_LIBERADO)
                CRTBAR1.CR_SetBotao(crEnumTBBotoes.CR_TB_CANCELA, crEnumTBBotaoStatus.CR_TB_LIBERADO)
            End If
        End If
    End Sub

    Private Sub txAgQuimico_Change() Handles txAgQuimico.Change
        If lfLoading = 0 And lfTbVz = 0 Then
            If lfModoEdicao <> 1 Then
                lfModoEdicao = 2
                CRTBAR1.CR_SetBotao(crEnumTBBotoes.CR_TB_SALVA, crEnumTBBotaoStatus.CR_TB_LIBERADO)
                CRTBAR1.CR_SetBotao(crEnumTBBotoes.CR_TB_CANCELA, crEnumTBBotaoStatus.CR_TB_LIBERADO)
            End If
        End If
    End Sub

    Private Sub txAnalise_Change() Handles txAnalise.Change
        If lfLoading = 0 And lfTbVz = 0 Then
            If lfModoEdicao <> 1 Then
                lfModoEdicao = 2
                CRTBAR1.CR_SetBotao(crEnumTBBotoes.CR_TB_SALVA, crEnumTBBotaoStatus.CR_TB_LIBERADO)
                CRTBAR1.CR_SetBotao(crEnumTBBotoes.CR_TB_CANCELA, crEnumTBBotaoStatus.CR_TB_LIBERADO)
            End If
        End If
    End Sub

    Private Sub txVigencia_Change() Handles txVigencia.Change
        If lfLoading = 0 And lfTbVz = 0 Then
            If lfModoEdicao <> 1 Then
                lfModoEdicao = 2
                CRTBAR1.CR_SetBotao(crEnumTBBotoes.CR_TB_SALVA, crEnumTBBotaoStatus.CR_TB_LIBERADO)
                CRTBAR1.CR_SetBotao(crEnumTBBotoes.CR_TB_CANCELA, crEnumTBBotaoStatus.CR_TB_LIBERADO)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Uses the same guard. The text typed here is saved as it stands by the Save branch.
    ''' </summary>
    Private Sub txVR_Change() Handles txVR.Change
        If lfLoading = 0 And lfTbVz = 0 Then
            If lfModoEdicao <> 1 Then
                lfModoEdicao = 2
                CRTBAR1.CR_SetBotao(crEnumTBBotoes.CR_TB_SALVA, crEnumTBBotaoStatus.CR_TB_LIBERADO)
                CRTBAR1.CR_SetBotao(crEnumTBBotoes.CR_TB_CANCELA, crEnumTBBotaoStatus.CR_TB_LIBERADO)
            End If
        End If
    End Sub
End Class
