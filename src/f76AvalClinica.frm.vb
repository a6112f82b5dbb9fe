' Records a clinical evaluation for one medical exam: a main sheet of vitals, assignment codes,
' doctor and sheet code, plus separate answers to individual questions. Form_Load binds every data
' object to the shared connection and looks the sheet up by person, exam code and date to choose
' the opening mode. The toolbar save validates and writes the main sheet through oSauAvl.
' cmdSalvaAvl writes the current question's answer through oSauAvlQs, or through oSauAvlQsC for
' long text. Both saves check the write privilege first and add an audit entry only after a write
' that did not fail.
Imports VBLibrary
Imports CR77Glob.CR77LibPublic
Imports CR77Glob.CR77LibLoginPublic

Partial Friend Class f76AvalClinica
    Inherits VBLibrary.VB6Form

    ' Names this screen uses unqualified: toolbar buttons Salva/Cancela, the hidden state, the privilege to save a review (write).
    Private Const crTBSalva As Short = CRToolBar80.crEnumTBBotoes.CR_TB_SALVA
    Private Const crTBCancela As Short = CRToolBar80.crEnumTBBotoes.CANCELA
    Private Const crTBInvisivel As Short = CRToolBar80.crEnumTBBotaoStatus.crTBInvisivel
    Private Const CR_PRIV_REVISAR As Integer = CRSegMgr80.crEnumPrivilegios.Alterar

    ''' <summary>
    ''' Saves one question's answer, choosing the field by iTipoResposta: 0 coded, 1 short text, 2
    ''' long text, 3 integer, 4 decimal, 5 date. Each branch rejects a blank or unparsable entry
    ''' with message 24 and focuses that box before touching any data object.
    ''' </summary>
    Private Sub cmdSalvaAvl_Click() Handles cmdSalvaAvl.Click
        ' A failing lookup or save jumps to L4, which shows the error and skips the audit, the
        ' button disabling and the optional reload.
        On Error GoTo L4

        ' Without the write privilege the handler leaves silently, since any message is up to the
        ' check itself.
        If CR_f76ChecaUsrPriv(O_Priv.ExMedIndiv, CR_PRIV_REVISAR, 0) = False Then
            Exit Sub
        End If

        ' A coded answer is validated through the title box; the code itself comes from
        ' iRespCodigo, set elsewhere.
        If iTipoResposta = 0 Then
            If Trim(txTituloColuna.Text) = "" Then
                Call oErr.CR_Msg(24, 16, "Crítica")
                txTituloColuna.SetFocus()
                Exit Sub
            End If
            MousePointer = vbHourglass

            oSauAvlQs.CodPessoa = P_expCodPessoa
            oSauAvlQs.CodExameMedico = P_expCodStr1
            oSauAvlQs.DataExame = P_expData
            oSauAvlQs.CodGrupoAval = sCodAvaliacao
            oSauAvlQs.CodQuesito = sCodQuesito

            ' Every oSauAvlQs branch zeroes or blanks all the answer fields except its own. The
            ' object is reused across questions, so a value set earlier would otherwise be saved
            ' with this answer.
            oSauAvlQs.RespCodigo = iRespCodigo

            oSauAvlQs.RespTextoCurta = ""
            oSauAvlQs.RespInteiro = 0
            oSauAvlQs.RespDecimal = 0
            oSauAvlQs.RespData = ""
            ' An existing answer for this key is saved with mode 2, and a new one with mode 1.
            ' These are the same numbers the toolbar save passes, where 1 is audited as "Inclui".
            If oSauAvlQs.BuscaChave Then
                oSauAvlQs.Salva(2)
            Else
                oSauAvlQs.Salva(1)
            End If
            MousePointer = vbDefault
        ElseIf iTipoResposta = 1 Then 'TextoCurto
            If Trim(txRespTextoCurta.Text) = "" Then
                Call oErr.CR_Msg(24, 16, "Crítica")
                txRespTextoCurta.SetFocus()
                Exit Sub
            End If
            MousePointer = vbHourglass

            oSauAvlQs.CodPessoa = P_expCodPessoa
            oSauAvlQs.CodExameMedico = P_expCodStr1
            oSauAvlQs.DataExame = P_expData
            oSauAvlQs.CodGrupoAval = sCodAvaliacao
            oSauAvlQs.CodQuesito = sCodQuesito

            oSauAvlQs.RespTextoCurta = txRespTextoCurta.Text
            oSauAvlQs.RespCodigo = 0
            oSauAvlQs.RespInteiro = 0
            oSauAvlQs.RespDecimal = 0
            oSauAvlQs.RespData = ""
            If oSauAvlQs.BuscaChave Then
                oSauAvlQs.Salva(2)
            Else
                oSauAvlQs.Salva(1)
            End If
            MousePointer = vbDefault
        ElseIf iTipoResposta = 2 Then 'TextoLongo
            If Trim(txRespTextoLongo.Text) = "" Then
                Call oErr.CR_Msg(24, 16, "Crítica")
                txRespTextoLongo.SetFocus()
                Exit Sub
            End If
            MousePointer = vbHourglass

            ' Long text uses its own object, oSauAvlQsC, so it has no other answer fields to clear
            ' here.
            oSauAvlQsC.CodPessoa = P_expCodPessoa
            oSauAvlQsC.CodExameMedico = P_expCodStr1
            oSauAvlQsC.DataExame = P_expData
            oSauAvlQsC.CodGrupoAval = sCodAvaliacao
            oSauAvlQsC.CodQuesito = sCodQuesito

            oSauAvlQsC.RespTextoLongo = txRespTextoLongo.Text

            If oSauAvlQsC.BuscaChave Then
                oSauAvlQsC.Salva(2)
            Else
                oSauAvlQsC.Salva(1)
            End If
            MousePointer = vbDefault

        ElseIf iTipoResposta = 3 Then 'Inteiro
            If VB6Methods.IsNumeric6(txRespInteiro.Text) = False Then
                Call oErr.CR_Msg(24, 16, "Crítica")
                txRespInteiro.SetFocus()
                Exit Sub
            End If
            MousePointer = vbHourglass

            oSauAvlQs.CodPessoa = P_expCodPessoa
            oSauAvlQs.CodExameMedico = P_expCodStr1
            oSauAvlQs.DataExame = P_expData
            oSauAvlQs.CodGrupoAval = sCodAvaliacao
            oSauAvlQs.CodQuesito = sCodQuesito

            ' The text is assigned straight to the property, so the numeric check above is its
            ' only guard. A value that passes but the property cannot take raises an error handled
            ' at L4.
            oSauAvlQs.RespInteiro = txRespInteiro.Text
            oSauAvlQs.RespTextoCurta = ""
            oSauAvlQs.RespCodigo = 0
            oSauAvlQs.RespDecimal = 0
            oSauAvlQs.RespData = ""
            If oSauAvlQs.BuscaChave Then
                oSauAvlQs.Salva(2)
            Else
                oSauAvlQs.Salva(1)
            End If
            MousePointer = vbDefault

        ElseIf iTipoResposta = 4 Then 'Decimal
            If VB6Methods.IsNumeric6(txRespDecimal.Text) = False Then
                Call oErr.CR_Msg(24, 16, "Crítica")
                txRespDecimal.SetFocus()
                Exit Sub
            End If
            MousePointer = vbHourglass

            oSauAvlQs.CodPessoa = P_expCodPessoa
            oSauAvlQs.CodExameMedico = P_expCodStr1
            oSauAvlQs.DataExame = P_expData
            oSauAvlQs.CodGrupoAval = sCodAvaliacao
            oSauAvlQs.CodQuesito = sCodQuesito

            oSauAvlQs.RespDecimal = txRespDecimal.Text
            oSauAvlQs.RespInteiro = 0
            oSauAvlQs.RespTextoCurta = ""
            oSauAvlQs.RespCodigo = 0
            oSauAvlQs.RespData = ""
            If oSauAvlQs.BuscaChave Then
                oSauAvlQs.Salva(2)
            Else
                oSauAvlQs.Salva(1)
            End If
            MousePointer = vbDefault
        ElseIf iTipoResposta = 5 Then
            If VB6Methods.IsDate6(txeRespData.Text) = False Then
                Call oErr.CR_Msg(24, 16, "Crítica")
                txeRespData.SetFocus()
                Exit Sub
            End If
            MousePointer = vbHourglass

            oSauAvlQs.CodPessoa = P_expCodPessoa
            oSauAvlQs.CodExameMedico = P_expCodStr1
            oSauAvlQs.DataExame = P_expData
            oSauAvlQs.CodGrupoAval = sCodAvaliacao
            oSauAvlQs.CodQuesito = sCodQuesito

            ' The text is read while the mask is still applied, and only then is the mask cleared.
            oSauAvlQs.RespData = txeRespData.Text
            txeRespData.Mask = ""

            oSauAvlQs.RespDecimal = 0
            oSauAvlQs.RespInteiro = 0
            oSauAvlQs.RespTextoCurta = ""
            oSauAvlQs.RespCodigo = 0
            If oSauAvlQs.BuscaChave Then
                oSauAvlQs.Salva(2)
            Else
                oSauAvlQs.Salva(1)
            End If
            MousePointer = vbDefault
        End If

        ' This audit entry is written after every call that did not fail, whatever branch ran. It
        ' is also written when iTipoResposta is outside 0 to 5.
        oAudit.CR_Registra("Ficha de Aval.Médica/Quesitos/Inclui/Edita/Matr./Data/Exame: " & P_expMatricula & "/" & P_expData & "/" & P_expCodStr1)

        ' Reached only after a save without error, so a second click cannot repeat the same write.
        cmdSalvaAvl.Enabled = False

        ' Reloading the sheet is optional and happens after the audit entry, so the audit is
        ' written even if the reload later fails.
        If chkAtlTela.Value = VBLibrary.VBRUN.CheckBoxConstants.vbChecked Then
            Call sCarregaFicha()
        End If

L3:
        MousePointer = vbDefault
        Exit Sub
L4:
        Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
        Resume L3
    End Sub

    ''' <summary>
    ''' Dispatches on the button's Key rather than its caption. Save and cancel depend on
    ''' lfModoEdicao: 0 means not editing, and 1 is treated as a new sheet.
    ''' </summary>
    Private Sub CRTBAR1_Clicado(ByVal Button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        On Error GoTo L4
        Dim sCaption As String

        sCaption = Button.Key

        Select Case sCaption
            Case "SAI"
                Call VB6Methods.Unload6(Me)
                Exit Sub
            Case "INCLUI", "EDITA", "EXCLUI"
                'Action de Inclusão, exlusão e Edição são feitas nas telas
            Case "SALVA"
                ' Outside edit mode, save does nothing.
                If lfModoEdicao = 0 Then
                    Exit Sub
                End If

                ' A user without the privilege is taken back out of edit mode by simulating a
                ' Cancela click.
                If CR_f76ChecaUsrPriv(O_Priv.ExMedIndiv, CR_PRIV_REVISAR, 0) = False Then
                    CRTBAR1.CR_ClicaBotao(crTBCancela)
                    Exit Sub
                End If

                ' Each failed check switches to the first tab and focuses the control for that
                ' field, such as the picker buttons cmdPLst(0) to (4) for coded fields, so the
                ' user lands on the problem.
                If Trim(txCodLotacao.Text) = "" Then
                    Call oErr.CR_Msg(24, 16, "Crítica")
                    SSTab1.Tab = 0
                    cmdPLst(0).SetFocus()
                    Exit Sub
                ElseIf Trim(txCodCargo.Text) = "" Then
                    Call oErr.CR_Msg(24, 16, "Crítica")
                    SSTab1.Tab = 0
                    cmdPLst(1).SetFocus()
                    Exit Sub
                End If

                ' With this option set to 2 the function code is optional: a blank becomes "0", so
                ' the required-field check below passes.
                If O_Opcoes.CadastroFuncoes = 2 Then
                    If Trim(txCodFuncao.Text) = "" Then
                        txCodFuncao.Text = 0
                    End If
                End If

                If Trim(txCodFuncao.Text) = "" Then
                    Call oErr.CR_Msg(24, 16, "Crítica")
                    SSTab1.Tab = 0
                    cmdPLst(2).SetFocus()
                    Exit Sub
                ElseIf Trim(txAltura.Text) = "" Then
                    txAltura.Text = 0
                End If


                If VB6Methods.IsNumeric6(txAltura.Text) = False Then
                    Call oErr.CR_Msg(24, 16, "Crítica")
                    SSTab1.Tab = 0
                    txAltura.SetFocus()
                    Exit Sub
                ElseIf Trim(txPeso.Text) = "" Then
                    txPeso.Text = 0
                End If

                If VB6Methods.IsNumeric6(txPeso.Text) = False Then
                    Call oErr.CR_Msg(24, 16, "Crítica")
                    SSTab1.Tab = 0
                    txPeso.SetFocus()
                    Exit Sub
                ElseIf Trim(txIdade.Text) = "" Then
                    txIdade.Text = 0
                End If

                If VB6Methods.IsNumeric6(txIdade.Text) = False Then
                    Call oErr.CR_Msg(24, 16, "Crítica")
                    SSTab1.Tab = 0
                    txIdade.SetFocus()
                    Exit Sub
                ElseIf Trim(txTArtA.Text) = "" Then
                    txTArtA.Text = 0
                End If

                If VB6Methods.IsNumeric6(txTArtA.Text) = False Then
                    Call oErr.CR_Msg(24, 16, "Crítica")
                    SSTab1.Tab = 0
                    txTArtA.SetFocus()
                    Exit Sub
                ElseIf Trim(txTArtB.Text) = "" Then
                    txTArtB.Text = 0
                End If

                If VB6Methods.IsNumeric6(txTArtB.Text) = False Then
                    Call oErr.CR_Msg(24, 16, "Crítica")
                    SSTab1.Tab = 0
                    txTArtB.SetFocus()
                    Exit Sub
                ElseIf Trim(txPulso.Text) = "" Then
                    txPulso.Text = 0
                End If

                If VB6Methods.IsNumeric6(txPulso.Text) = False Then
                    Call oErr.CR_Msg(24, 16, "Crítica")
                    SSTab1.Tab = 0
                    txPulso.SetFocus()
                    Exit Sub
                ElseIf Trim(txTemperatura.Text) = "" Then
                    txTemperatura.Text = 0
                End If

                If VB6Methods.IsNumeric6(txTemperatura.Text) = False Then
                    Call oErr.CR_Msg(24, 16, "Crítica")
                    SSTab1.Tab = 0
                    txTemperatura.SetFocus()
                    Exit Sub
                ElseIf Trim(txCodMedico.Text) = "" Then
                    Call oErr.CR_Msg(24, 16, "Crítica")
                    SSTab1.Tab = 0
                    cmdPLst(3).SetFocus()
                    Exit Sub
                ElseIf Trim(txCodFicha.Text) = "" Then
                    Call oErr.CR_Msg(24, 16, "Crítica")
                    SSTab1.Tab = 0
                    cmdPLst(4).SetFocus()
                    Exit Sub
                End If

                MousePointer = vbHourglass

                With oSauAvl
                    .CodPessoa = P_expCodPessoa
                    .CodExameMedico = P_expCodStr1
                    .DataExame = P_expData
                    .TipoExameOcup = iTipoExameOcup
                    .CodLotacao = txCodLotacao.Text
                    .CodCargo = txCodCargo.Text
                    .CodFuncao = txCodFuncao.Text
                    .Altura = txAltura.Text
                    .Peso = txPeso.Text
                    .Idade = txIdade.Text
                    .TArtA = txTArtA.Text
                    .TArtB = txTArtB.Text
                    .Pulso = txPulso.Text
                    .Temperatura = txTemperatura.Text
                    ' CInt on a non-numeric doctor code raises an error, which L4 reports; the
                    ' required check above only rejects blanks.
                    .CodMedico = CInt(txCodMedico.Text)
                    .CodFicha = txCodFicha.Text
                    .Observacao = txObservacao.Text
                    ' The lookup's result is ignored; the save mode comes from lfModoEdicao, not
                    ' from whether the key exists.
                    Call .BuscaChave()
                    Call .Salva(lfModoEdicao)

                    ' Retorno above 2 is shown as a message code. A result of 0 is audited and
                    ' switches the screen to layout 3. A result of 1 or 2 gets no message and acts
                    ' as a Cancela click.
                    If .Retorno > 2 Then
                        Call oErr.CR_Msg(.Retorno, 16, "Salva")
                    ElseIf .Retorno = 0 Then
                        Call oAudit.CR_Registra("Ficha de Aval.Médica/" & If(lfModoEdicao = 1, "Inclui", "Edita") & "/Matr./Data/Exame: " & P_expMatricula & "/" & P_expData & "/" & P_expCodStr1)
                        Call sMostraTela(3)
                    Else
                        CRTBAR1.CR_ClicaBotao(crTBCancela)
                    End If
                End With

                MousePointer = vbDefault

            Case "CANCELA"
                ' Cancelling a new sheet (mode 1) clears the mode before unloading, so
                ' Form_QueryUnload does not offer to save. Cancelling an edit hides Salva and
                ' Cancela and returns to layout 0.
                If lfModoEdicao = 1 Then
                    lfModoEdicao = 0
                    Call VB6Methods.Unload6(Me)
                    Exit Sub
                Else
                    CRTBAR1.CR_SetBotao(crTBSalva, crTBInvisivel)
                    CRTBAR1.CR_SetBotao(crTBCancela, crTBInvisivel)
                    Call sMostraTela(0)
                    lfModoEdicao = 0
                End If

        End Select

L3:
        MousePointer = vbDefault
        Exit Sub
L4:
        Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
        Resume L3
    End Sub

    ''' <summary>
    ''' Sets up the screen from the shared P_exp values, then opens in layout 1 when no sheet exists
    ''' yet. When a sheet exists, it opens in layout 0 and loads the sheet.
    ''' </summary>
    Private Sub Form_Load() Handles MyBase.Load
        Call setaHelpContextID(Me)

        Top = 1000
        Left = 1000

        txExameMedico.Text = P_expCodStr1 + " - " + P_expDenominacao
        txeDataExame.Text = P_expData
        txTpExmOcup.Text = P_expTpExmOcup
        CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
        ' Sets the initial toolbar layout from an encoded state string.
        CRTBAR1.CR_SetBarra("0002200")

        ' Maps the exam-type text to codes 1 to 6 for the save. Text matching none of these leaves
        ' iTipoExameOcup as it was.
        Select Case P_expTpExmOcup
            Case "Admissional"
                iTipoExameOcup = 1
            Case "Demissional"
                iTipoExameOcup = 2
            Case "Periódico"
                iTipoExameOcup = 3
            Case "Retorno ao Trabalho"
                iTipoExameOcup = 4
            Case "Troca Função"
                iTipoExameOcup = 5
            Case "Eventual"
                iTipoExameOcup = 6
        End Select

        ' Each data object must be bound to the connection and database class before any lookup or
        ' save. Form_Load does this before the first lookup below.
        oSauAvl.BD = HSIS.BDConexao
        oSauAvl.TipoBanco = HSIS.BDClasse

        oSauAvlQs.BD = HSIS.BDConexao
        oSauAvlQs.TipoBanco = HSIS.BDClasse

        oSauAvlQsC.BD = HSIS.BDConexao
        oSauAvlQsC.TipoBanco = HSIS.BDClasse

        oSauEFA.BD = HSIS.BDConexao
        oSauEFA.TipoBanco = HSIS.BDClasse


        oTit.BD = HSIS.BDConexao
        oTit.TipoBanco = HSIS.BDClasse

        ' Raised before the controls are filled, so code that checks these flags can tell the
        ' screen is still loading.
        lfLoading = True
        lfloadingMsk(0) = True

        lblNomeLotacao.Caption = ""
        lblNomeCargo.Caption = ""
        lblNomeFuncao.Caption = ""
        lblNomeMedico.Caption = ""
        lblNomeFicha.Caption = ""
        lblTituloColuna.Caption = ""
        ' Of the answer frames, only the long-text frame starts visible; the others stay hidden
        ' until set elsewhere.
        frRespCodigo.Visible = False
        frRespTextoCurta.Visible = False
        frRespTextoLongo.Visible = True
        frRespInteiro.Visible = False
        frRespDecimal.Visible = False
        frRespData.Visible = False
        frRespTextoLongo.Caption = ""

        With oSauAvl
            .CodPessoa = P_expCodPessoa
            .CodExameMedico = P_expCodStr1
            .DataExame = P_expData

            ' The sheet lookup sets the shared P_expModoAbre: 1 when a sheet exists for this
            ' person, exam and date, 0 otherwise. The branch below follows it.
            If .BuscaChave() = True Then
                P_expModoAbre = 1
            Else
                P_expModoAbre = 0
            End If

        End With

        If P_expModoAbre = 0 Then      'controle Inclusão ou Edição

            Call sMostraTela(1)

        Else

            Call sMostraTela(0)

            Call sCarregaFicha()

        End If
    End Sub

    ''' <summary>
    ''' Any nonzero lfModoEdicao counts as editing. Answering Yes clicks Salva and cancels the
    ''' close, so the form stays open with the save result visible. Answering No lets the close go
    ''' ahead without saving.
    ''' </summary>
    Private Sub Form_QueryUnload(ByRef Cancel As Short, ByRef UnloadMode As Short) Handles Me.QueryUnload
        If lfModoEdicao Then
            If VB6Methods.MsgBox6("Salva os dados?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Aviso") = MsgBoxResult.Yes Then
                CRTBAR1.CR_ClicaBotao(crTBSalva)
                Cancel = True
            Else
                Exit Sub
            End If
        End If
    End Sub

    Private Sub Form_Unload(ByRef Cancel As Short) Handles Me.Unload
        On Error Resume Next

    End Sub

End Class
