' Drives a form for creating and editing a medical professional's record, moving data between the
' screen controls and the oMed object, which loads, numbers and saves the record. Form_Load and
' the toolbar handler call sMostraTela, which clears the screen for a new record or fills it from
' the database. lfModoEdicao is shared by every handler: 0 means only viewing, 1 means a new
' record and 2 means an existing record was changed. While controls are filled in code, lfLoading
' and lfTbVz keep the option-button handlers from treating the changes as user edits.
Option Strict Off
Option Explicit On
Partial Friend Class f76MedicosEdita
	Inherits VBLibrary.VB6Form
    ''' <summary>
    ''' Dispatches toolbar buttons by key. SALVA runs the checks in a fixed order and stops at the
    ''' first failure, focusing the field and switching SSTab1 to its tab. Only after every check
    ''' passes does it copy the controls into oMed and save.
    ''' </summary>
    Private Sub CRTBAR1_Clicado(ByVal Button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        On Error GoTo LocalErr
        Dim SenhaNaoCript As String = ""
        Select Case Button.Key
            Case "SAI"
                VBLibrary.VB6Methods.Unload6(Me)
                Exit Sub
            Case "SALVA"
                ' With mode 0 nothing has been changed or created, so there is nothing to save.
                If lfModoEdicao = 0 Then Exit Sub
                ' Without change privilege on the doctor register, the EXCLUI button is clicked in
                ' code and the save is abandoned.
                If Not CR77Lib.CR_f76ChecaUsrPriv(O_SAU.O_Priv.CadMedico, CRSegMgr80.crEnumPrivilegios.CR_Alteracao, 0) Then
                    Call CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.CR_TB_EXCLUI)
                    Exit Sub
                End If
                ' And does not short-circuit, but Val returns 0 for non-numeric text, so both
                ' tests hold only for a positive number. "0" and "abc" fail, while "1.5" passes
                ' and CInt later rounds it.
                If Not (VBLibrary.VB6Methods.IsNumeric6(txCodMedico.Text) And Val(txCodMedico.Text) > 0) Then
                    CR77Lib.oErr.CR_Msg(13, 16, "Crítica")
                    txCodMedico.SetFocus()
                    Exit Sub
                End If
                If Trim(txNome.Text) = "" Then
                    CR77Lib.oErr.CR_Msg(14, 16, "Crítica")
                    txNome.SetFocus()
                    Exit Sub
                End If
                '
                'Criticas adicionadas.
                '
                If CRLib80.CRBiblioteca.GetTextBoxValue(txeDtNascimento) <> "" Then
                    If Not VBLibrary.VB6Methods.IsDate6(txeDtNascimento.Text) Then
                        CR77Lib.oErr.CR_Msg(22, 16, "Crítica")
                        SSTab1.Tab = 0
                        txeDtNascimento.SetFocus()
                        Exit Sub
                    End If
                Else
                    txeDtNascimento.Mask = ""
                    txeDtNascimento.Text = ""
                End If


                ' A nationality that was typed in must exist in the "NACIONAL" lookup. A blank
                ' value is allowed.
                If Not (Trim(txNacionalidade.Text) = "") Then
                    If CR77Lib.oModObj.CR_fGetDescrCarac("NACIONAL", txNacionalidade.Text) = "" Then
                        CR77Lib.oErr.CR_Msg(24, 16, "Crítica")
                        SSTab1.Tab = 0
                        txNacionalidade.SetFocus()
                        Exit Sub
                    End If
                End If

                If CRLib80.CRBiblioteca.GetTextBoxValue(txeDIDtEmissao) <> "" Then
                    If Not VBLibrary.VB6Methods.IsDate6(txeDIDtEmissao.Text) Then
                        CR77Lib.oErr.CR_Msg(22, 16, "Crítica")
                        SSTab1.Tab = 0
                        txeDIDtEmissao.SetFocus()
                        Exit Sub
                    End If
                Else
                    txeDIDtEmissao.Mask = ""
                    txeDIDtEmissao.Text = ""
                End If

                If Not (Trim(txDIEstado.Text) = "") Then
                    If CR77Lib.oModObj.CR_fGetDescrCarac("ESTADO", txDIEstado.Text) = "" Then
                        CR77Lib.oErr.CR_Msg(24, 16, "Crítica")
                        SSTab1.Tab = 0
                        txDIEstado.SetFocus()
                        Exit Sub
                    End If
                End If

                ' SenhaNaoCript is reused here to hold the CPF value without mask literals, and
                ' later the NIS value.
                SenhaNaoCript = CRLib80.CRBiblioteca.GetTextBoxValue(txeCPFNumeroDigito)
                ' An 11-character value is checked with the CPF digit routine. Any other length,
                ' including empty, goes straight to the confirmation. In both cases the user can
                ' answer Yes and save anyway.
                If VBLibrary.VB6Methods.Len6(SenhaNaoCript) = 11 Then
                    If Not CR77Lib.oLib.CR_fCalcDgCPF(SenhaNaoCript) Then
                        If CR77Lib.oErr.CR_Msg(276, 292, "Confirmação") <> MsgBoxResult.Yes Then
                            SSTab1.Tab = 0
                            txeCPFNumeroDigito.SetFocus()
                            Exit Sub
                        End If
                    End If
                Else
                    If CR77Lib.oErr.CR_Msg(276, 292, "Confirmação") <> MsgBoxResult.Yes Then
                        SSTab1.Tab = 0
                        txeCPFNumeroDigito.SetFocus()
                        Exit Sub
                    End If
                End If

                If Not (Trim(txUFCRM.Text) = "") Then
                    If CR77Lib.oModObj.CR_fGetDescrCarac("ESTADO", txUFCRM.Text) = "" Then
                        CR77Lib.oErr.CR_Msg(24, 16, "Crítica")
                        SSTab1.Tab = 0
                        txUFCRM.SetFocus()
                        Exit Sub
                    End If
                End If
                ' The address state lives on the second tab, so only this check switches SSTab1 to
                ' tab 1.
                If Not (Trim(txUF.Text) = "") Then
                    If CR77Lib.oModObj.CR_fGetDescrCarac("ESTADO", txUF.Text) = "" Then
                        CR77Lib.oErr.CR_Msg(24, 16, "Crítica")
                        SSTab1.Tab = 1
                        txUF.SetFocus()
                        Exit Sub
                    End If
                End If

                ' crítcas.
                SenhaNaoCript = CRLib80.CRBiblioteca.GetTextBoxValue(txeNIS)
                ' Same rule as the CPF check, using the PIS digit routine. This field gets no tab
                ' switch.
                If VBLibrary.VB6Methods.Len6(SenhaNaoCript) = 11 Then
                    If Not CR77Lib.oLib.CR_fCalcDgPIS(SenhaNaoCript) Then
                        If CR77Lib.oErr.CR_Msg(278, 292, "Confirmação") <> MsgBoxResult.Yes Then
                            txeNIS.SetFocus()
                            Exit Sub
                        End If
                    End If
                Else
                    If CR77Lib.oErr.CR_Msg(278, 292, "Confirmação") <> MsgBoxResult.Yes Then
                        txeNIS.SetFocus()
                        Exit Sub
                    End If
                End If

                ' A password is optional. When present, its trimmed length must be 6 to 10, so
                ' "abc12" (5) is rejected. It must also pass CR_ValidaSenha, and is then stored
                ' only in its encrypted form.
                If (Trim(txSenha.Text) <> "") Then
                    If (VBLibrary.VB6Methods.Len6(Trim(txSenha.Text)) < 6) Or (VBLibrary.VB6Methods.Len6(Trim(txSenha.Text)) > 10) Then
                        CR77Lib.oErr.CR_Msg(520, 16, "Validação da Senha")
                        txSenha.SetFocus()
                        Exit Sub
                    End If
                    If (Trim(txSenha.Text) <> "") Then
                        If Not CR77LibLogin.oLogin.CR_ValidaSenha(txSenha.Text) Then
                            CR77Lib.oErr.CR_Msg(1021, 16, "Crítica")
                            txSenha.SetFocus()
                            Exit Sub
                        End If
                        sSenha = CR77LibLogin.oLogin.CR_EncriptaSenha(txSenha.Text)
                    End If
                    ' An empty result from encryption is treated as a failure rather than saved as
                    ' a blank password.
                    If sSenha = "" Then
                        CR77Lib.oErr.CR_Msg(518, 16, "Crítica")
                        txSenha.SetFocus()
                        Exit Sub
                    End If
                End If
                ' The hourglass is set only after validation, so the early Exit Subs above never
                ' leave it on. CRLabelFim restores the normal pointer.
                Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
                '
                With oMed
                    .CodEmpresa = CR77Lib.P_EmpExMed
                    .CodMedico = CInt(txCodMedico.Text)
                    .NomeMedico = txNome.Text
                    ' The first sex option is stored as "1" and any other choice as "0".
                    ' sMostraTela maps 0 back to the second option.
                    If opSexoMedico(0).Value = True Then
                        .SexoMedico = "1"
                    Else
                        .SexoMedico = "0"
                    End If
                    ' Options 0 to 3 become TpProfis 1 to 4. If none is selected, TpProfis keeps
                    ' its previous value.
                    If opTpProfis(0).Value = True Then
                        .TpProfis = 1
                    ElseIf opTpProfis(1).Value = True Then
                        .TpProfis = 2
                    ElseIf opTpProfis(2).Value = True Then
                        .TpProfis = 3
                    ElseIf opTpProfis(3).Value = True Then
                        .TpProfis = 4
                    End If
                    .DtNascimento = txeDtNascimento.Text
                    ' Each masked field is read first and then has its mask removed.
                    ' aplicarMascara puts the masks back only after a successful save.
                    txeDtNascimento.Mask = ""
                    .Nacionalidade = txNacionalidade.Text
                    ' GetTextBoxValue is used for the masked fields, so the document number, CPF,
                    ' NIS and CEP are taken from it rather than from raw Text.
                    .DINumero = CRLib80.CRBiblioteca.GetTextBoxValue(txeDINumero)

                    txeDINumero.Mask = ""
                    .DIDtEmissao = txeDIDtEmissao.Text
                    txeDIDtEmissao.Mask = ""
                    .DIOrgaoEmissor = txDIOrgaoEmissor.Text
                    .DIEstado = txDIEstado.Text
                    .CPFNumeroDigito = CRLib80.CRBiblioteca.GetTextBoxValue(txeCPFNumeroDigito)
                    txeCPFNumeroDigito.Mask = ""
                    ' Once the CPF and NIS masks are cleared, their boxes are given the display
                    ' formats that Form_Load obtained from CR_fGetMascEdicao.
                    txeCPFNumeroDigito.Format = CPFFormat
                    .NIS = CRLib80.CRBiblioteca.GetTextBoxValue(txeNIS)
                    txeNIS.Mask = ""
                    txeNIS.Format = NroPisFormat
                    '
                    .MatricMT = txMatricMT.Text
                    .NroCRM = txNroCRM.Text
                    .UFCRM = txUFCRM.Text
                    .Observacao = txObservacao.Text
                    .EndRua = txRua.Text
                    .EndNumero = txNro.Text
                    .EndComplem = txCompl.Text
                    .EndBairro = txBairro.Text
                    .EndCidade = txMunic.Text
                    .EndEstado = txUF.Text
                    .EndCEP = CRLib80.CRBiblioteca.GetTextBoxValue(txeCEP)
                    txeCEP.Mask = ""
                    .Telefone = txTel.Text
                    .Fax = txFax.Text
                    .Email = txEMail.Text
                    .Internet = txInternet.Text
                    ' The record is stamped with the trimmed name of the logged-in user.
                    .CodigoUsr = CR77LibLogin.HSIS.UsrNome.Trim()
                    .SenhaUsr = sSenha
                    .EspMedico = txEspecMedica.Text
                    .BuscaChave()
                    .Salva(lfModoEdicao)

                    ' A Retorno above 2 is used as a message number and shown. 0 means success: an
                    ' audit entry is written (Inclui for mode 1, Edita otherwise) and the record
                    ' is reloaded with sMostraTela(3). A Retorno of 1 or 2 clicks EXCLUI in code.
                    If .Retorno > 2 Then
                        CR77Lib.oErr.CR_Msg(.Retorno, 16, "Salva")
                    ElseIf .Retorno = 0 Then
                        CR77Lib.oAudit.CR_Registra("Cadastro de Médicos/" & If(lfModoEdicao = 1, "Inclui", "Edita") & "/Cód.: " & Me.txCodMedico.Text)
                        sMostraTela(3)
                        aplicarMascara()
                    Else
                        Call CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.CR_TB_EXCLUI)
                    End If
                End With
            Case "INCLUI"
            Case "EXCLUI"
            Case "CANCELA"
                ' Cancelling a new record closes the form. For an existing record, the buttons are
                ' disabled and sMostraTela(0) reloads the stored data over the edits.
                If lfModoEdicao = 1 Then
                    lfModoEdicao = 0
                    VBLibrary.VB6Methods.Unload6(Me)
                    Exit Sub
                Else
                    CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.CR_TB_SALVA, CRToolBar80.crEnumTBBotaoStatus.CR_TB_DISABLE)
                    Call CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.CR_TB_EXCLUI, CRToolBar80.crEnumTBBotaoStatus.CR_TB_DISABLE)
                    sMostraTela(0)
                    lfModoEdicao = 0
                End If
            Case "IMPRIME"
            Case Else
        End Select
        '
CRLabelFim:
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub
        '
LocalErr:
        ' Any runtime error in the handler is shown and then resumed at CRLabelFim, so the mouse
        ' pointer is always reset.
        Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
        Resume CRLabelFim
    End Sub

    ''' <summary>
    ''' Prepares the form before first display. It wires oMed to the session's database connection
    ''' and class, raises the loading flags, and loads the CPF, PIS and identity-document masks and
    ''' formats.
    ''' </summary>
    Private Sub Form_Load() Handles MyBase.Load
        Call CR77Lib.setaHelpContextID(Me)
        Me.Icon = CR77LibView.FMDI.Icon
        CR77LibView.CR_s76CenterForm((Me))
        CRTBAR1.CR_MostraTitulo(CR77LibLogin.HSIS.MostraTituloTBar)
        CRTBAR1.CR_SetBarra("0002200")
        '
        With oMed
            .BD = CR77LibLogin.HSIS.BDConexao
            .TipoBanco = CR77LibLogin.HSIS.BDClasse
        End With
        '
        lfLoading = True
        lfloadingMsk(0) = True : lfloadingMsk(1) = True : lfloadingMsk(2) = True : lfloadingMsk(3) = True : lfloadingMsk(4) = True : lfloadingMsk(5) = True
        '
        lblNacion.Caption = ""
        '
        If CR77Lib.oModObj.CR_fGetMascEdicao(14, "global", NroPismask, NroPisFormat) > 0 Then Call CR77Lib.oErr.CR_Msg(34, 16, "Crítica")
        txeNIS.Format = NroPisFormat
        If CR77Lib.oModObj.CR_fGetMascEdicao(6, "global", CPFmask, CPFFormat) > 0 Then Call CR77Lib.oErr.CR_Msg(32, 16, "Crítica")
        If CR77Lib.oModObj.CR_fGetMascEdicao(13, "global", DocIdentmask, DocIdentFormat) > 0 Then Call CR77Lib.oErr.CR_Msg(34, 16, "Crítica")
        txeDINumero.Format = DocIdentFormat

        ' Only warns when the ESPMEDIC table lacks the cadCodDetAssunto column. The form still
        ' opens.
        If Not CR77Lib.oModObj.CR_f77ExisteColunaTabela("ESPMEDIC", "cadCodDetAssunto") Then
            VBLibrary.VB6Methods.MsgBox6("Por favor, execute o serviço de atualização 759", MsgBoxStyle.Critical, "Crítica")
        End If

        ' O_smdModoAbre 0 opens a blank new record. Any other value loads the doctor whose code is
        ' in O_smdCodMedico.
        If O_SAU.O_smdModoAbre = 0 Then
            sMostraTela(1)
        Else
            txCodMedico.Text = O_SAU.O_smdCodMedico
            sMostraTela(0)
        End If
    End Sub

    ''' <summary>
    ''' While a record is new or changed, closing the form asks whether to save. On Yes, SALVA is
    ''' clicked and Cancel is set nonzero, so the form stays open and shows any validation failure.
    ''' On No, it closes without saving.
    ''' </summary>
    Private Sub Form_QueryUnload(ByRef Cancel As Short, ByRef UnloadMode As Short) Handles Me.QueryUnload
        If lfModoEdicao Then
            If VBLibrary.VB6Methods.MsgBox6("Salva os dados?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "Aviso") = MsgBoxResult.Yes Then
                CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.CR_TB_SALVA)
                Cancel = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Restores the display masks after data has been loaded or saved. CEP and the two dates use
    ''' fixed patterns, and CPF and the identity document use the masks read in Form_Load. NIS gets
    ''' only its Format, set elsewhere.
    ''' </summary>
    Private Sub aplicarMascara()
        txeCEP.Mask = "#####-###"
        txeCPFNumeroDigito.Mask = CPFmask
        txeDIDtEmissao.Mask = "##/##/####"
        txeDINumero.Mask = DocIdentmask
        txeDtNascimento.Mask = "##/##/####"
    End Sub

    Private Sub Form_Unload(ByRef Cancel As Short) Handles Me.Unload
        On Error Resume Next
    End Sub
    ''' <summary>
    ''' pOper chooses the action. 1 clears the form for a new record and suggests the next code. 2
    ''' empties and locks the form. 3 and 4 end editing and then fall through to reload. Any other
    ''' value, such as 0, reloads the record without touching the buttons.
    ''' </summary>
    Private Sub sMostraTela(ByRef pOper As Short)
        Dim Ret As Short
        On Error GoTo LocalErr
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        '
        Select Case pOper
            Case 1
                CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.CR_TB_SALVA, CRToolBar80.crEnumTBBotaoStatus.CR_TB_ENABLE)
                Call CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.CR_TB_EXCLUI, CRToolBar80.crEnumTBBotaoStatus.CR_TB_ENABLE)

                ' Mode 1 makes the option handlers ignore clicks and makes Save log the audit
                ' entry as Inclui.
                lfModoEdicao = 1
                ' lfLoading and all six lfloadingMsk flags are raised before the controls are
                ' cleared, so the changes made in code do not count as user edits.
                lfLoading = True
                lfloadingMsk(0) = True : lfloadingMsk(1) = True : lfloadingMsk(2) = True : lfloadingMsk(3) = True : lfloadingMsk(4) = True : lfloadingMsk(5) = True
                txCodMedico.Text = ""
                txNome.Text = ""
                txeDtNascimento.Mask = ""
                txeDtNascimento.Text = ""
                txNacionalidade.Text = ""
                lblNacion.Caption = ""
                '
                opSexoMedico(0).Value = True
                opTpProfis(0).Value = True
                txeDINumero.Mask = ""
                txeDINumero.Text = ""
                txeDIDtEmissao.Mask = ""
                txeDIDtEmissao.Text = ""
                txDIOrgaoEmissor.Text = ""
                txDIEstado.Text = ""
                txeCPFNumeroDigito.Mask = ""
                txeCPFNumeroDigito.Text = ""
                txeNIS.Mask = ""
                txeNIS.Format = NroPisFormat
                txeNIS.Text = ""
                '
                txMatricMT.Text = ""
                txNroCRM.Text = ""
                txUFCRM.Text = ""
                txObservacao.Text = ""
                txRua.Text = ""
                txNro.Text = ""
                txCompl.Text = ""
                txBairro.Text = ""
                txMunic.Text = ""
                txUF.Text = ""
                txeCEP.Mask = ""
                txeCEP.Text = ""
                txTel.Text = ""
                txFax.Text = ""
                txEMail.Text = ""
                txInternet.Text = ""
                txSenha.Text = ""
                txEspecMedica.Text = ""
                txSenha.Enabled = False
                txCodMedico.Enabled = True
                '
                With oMed
                    ' CodEmpresa must be set before ProximoRegistro so the suggested code comes
                    ' from the current company's sequence.
                    .CodEmpresa = CR77Lib.P_EmpExMed
                    txCodMedico.Text = CStr(.ProximoRegistro())
                End With
                txCodMedico.SetFocus()
                Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
                Exit Sub
            Case 2
                ' lfTbVz stays True until a record is loaded through case 3, so clicks on the
                ' cleared option buttons cannot start an edit.
                lfTbVz = True
                lfLoading = True
                lfloadingMsk(0) = True : lfloadingMsk(1) = True : lfloadingMsk(2) = True : lfloadingMsk(3) = True : lfloadingMsk(4) = True : lfloadingMsk(5) = True
                txCodMedico.Enabled = False
                txCodMedico.Text = ""
                txNome.Text = ""
                txeDtNascimento.Mask = ""
                txeDtNascimento.Text = ""
                txNacionalidade.Text = ""
                lblNacion.Caption = ""
                opSexoMedico(0).Value = True
                opTpProfis(0).Value = True
                txeDINumero.Mask = ""
                txeDINumero.Text = ""
                txeDIDtEmissao.Mask = ""
                txeDIDtEmissao.Text = ""
                txDIOrgaoEmissor.Text = ""
                txDIEstado.Text = ""
                txeCPFNumeroDigito.Mask = ""
                txeCPFNumeroDigito.Text = ""
                txeNIS.Mask = ""
                txeNIS.Format = NroPisFormat
                txeNIS.Text = ""
                txMatricMT.Text = ""
                txNroCRM.Text = ""
                txUFCRM.Text = ""
                txObservacao.Text = ""
                txRua.Text = ""
                txNro.Text = ""
                txCompl.Text = ""
                txBairro.Text = ""
                txMunic.Text = ""
                txUF.Text = ""
                txeCEP.Mask = ""
                txeCEP.Text = ""
                txTel.Text = ""
                txFax.Text = ""
                txEMail.Text = ""
                txInternet.Text = ""
                txEspecMedica.Text = ""
                txSenha.Text = ""
                txSenha.Enabled = False
                CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.CR_TB_SALVA, CRToolBar80.crEnumTBBotaoStatus.CR_TB_DISABLE)
                Call CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.CR_TB_EXCLUI, CRToolBar80.crEnumTBBotaoStatus.CR_TB_DISABLE)
                lfModoEdicao = 0
                lfLoading = False
                Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
                Exit Sub
            Case 4
                CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.CR_TB_SALVA, CRToolBar80.crEnumTBBotaoStatus.CR_TB_DISABLE)
                Call CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.CR_TB_EXCLUI, CRToolBar80.crEnumTBBotaoStatus.CR_TB_DISABLE)
                ' Besides ending edit mode, case 4 hides the second cmdPlist button before
                ' reloading.
                cmdPlist(1).Visible = False
                lfModoEdicao = 0
            Case 3
                lfTbVz = False
                CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.CR_TB_SALVA, CRToolBar80.crEnumTBBotaoStatus.CR_TB_DISABLE)
                Call CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.CR_TB_EXCLUI, CRToolBar80.crEnumTBBotaoStatus.CR_TB_DISABLE)
                lfModoEdicao = 0
        End Select
        '
        lfLoading = True
        lfloadingMsk(0) = True : lfloadingMsk(1) = True : lfloadingMsk(2) = True : lfloadingMsk(3) = True : lfloadingMsk(4) = True : lfloadingMsk(5) = True
        '
        O_SAU.O_smdCodMedico = txCodMedico.Text
        With oMed
            .CodEmpresa = CR77Lib.P_EmpExMed
            .CodMedico = O_SAU.O_smdCodMedico
            .TotalSet = False
            .MontaSet()
            ' A nonzero Retorno from MontaSet ends the routine before any control is filled, so
            ' the screen keeps its previous contents.
            If .Retorno Then Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault : Exit Sub

            txCodMedico.Text = CStr(.CodMedico)
            txNome.Text = .NomeMedico
            txeDtNascimento.Text = .DtNascimento
            txNacionalidade.Text = .Nacionalidade
            '
            lblNacion.Caption = CR77Lib.oModObj.CR_fGetDescrCarac("NACIONAL", VBLibrary.VB6SpecialMethods.ByVal6(Of String)(.Nacionalidade))
            If .SexoMedico = 0 Then
                opSexoMedico(1).Value = True
            Else
                opSexoMedico(0).Value = True
            End If
            If .TpProfis = 1 Then
                opTpProfis(0).Value = True
            ElseIf .TpProfis = 2 Then
                opTpProfis(1).Value = True
            ElseIf .TpProfis = 3 Then
                opTpProfis(2).Value = True
            ElseIf .TpProfis = 4 Then
                opTpProfis(3).Value = True
            End If
            txeDINumero.Text = .DINumero
            txeDIDtEmissao.Text = .DIDtEmissao
            txDIOrgaoEmissor.Text = .DIOrgaoEmissor
            txDIEstado.Text = .DIEstado
            txeCPFNumeroDigito.Text = .CPFNumeroDigito
            txeNIS.Text = .NIS

            txMatricMT.Text = .MatricMT
            txNroCRM.Text = .NroCRM
            txUFCRM.Text = .UFCRM
            txObservacao.Text = .Observacao
            txRua.Text = .EndRua
            txNro.Text = .EndNumero
            txCompl.Text = .EndComplem
            txBairro.Text = .EndBairro
            txMunic.Text = .EndCidade
            txUF.Text = .EndEstado
            txeCEP.Text = .EndCEP
            txTel.Text = .Telefone
            txFax.Text = .Fax
            txEMail.Text = .Email
            txInternet.Text = .Internet
            txSenha.Text = ""
            txSenha.Enabled = False
            txEspecMedica.Text = .EspMedico
            lbEspecMedica.Caption = CR77Lib.oModObj.CR_fGetDescrCarac("ESPMEDIC", VBLibrary.VB6SpecialMethods.ByVal6(Of String)(.EspMedico))
        End With
        ' An existing record's code is locked. Only case 1 enables the code field for a new
        ' record.
        txCodMedico.Enabled = False
        aplicarMascara()
        ' lfLoading is lowered only after every control is filled, so later option clicks can
        ' switch the form to edit mode.
        lfLoading = False
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        '
        Exit Sub
LocalErr:
        Ret = CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Exibição da Tela")
        ' CR_TrataErros returning 5 skips the failing statement and continues loading. Any other
        ' result abandons the load.
        If Ret = 5 Then Resume Next
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub
    End Sub

    ''' <summary>
    ''' A user click on an existing record switches to mode 2 and enables Save and Exclui. Clicks
    ''' are ignored during loading, while the form is empty, and in new-record mode, which is
    ''' already editable.
    ''' </summary>
    Private Sub opSexoMedico_Click(ByRef Index As Short)
        If lfLoading Or lfTbVz Then Exit Sub
        If lfModoEdicao = 1 Then Exit Sub
        lfModoEdicao = 2
        CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.CR_TB_SALVA, CRToolBar80.crEnumTBBotaoStatus.CR_TB_ENABLE)
        Call CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.CR_TB_EXCLUI, CRToolBar80.crEnumTBBotaoStatus.CR_TB_ENABLE)
    End Sub

    ''' <summary>
    ''' Follows the same rules as opSexoMedico_Click, for the professional-type options.
    ''' </summary>
    Private Sub opTpProfis_Click(ByRef Index As Short)
        If lfLoading Or lfTbVz Then Exit Sub
        If lfModoEdicao = 1 Then Exit Sub
        lfModoEdicao = 2
        CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.CR_TB_SALVA, CRToolBar80.crEnumTBBotaoStatus.CR_TB_ENABLE)
        Call CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.CR_TB_EXCLUI, CRToolBar80.crEnumTBBotaoStatus.CR_TB_ENABLE)
    End Sub

End Class
