Option Strict Off
Option Explicit On

Imports VBLibrary

Partial Friend Class F77CUP_Cadastro
	Inherits VBLibrary.VB6Form

    ''' <summary>
    ''' Exports the selected attachment's stored bytes to a file the user picks. The row is found by
    ''' the sequence in the list entry, the company, the record code and the control number. The
    ''' attachment and file tables are joined on ChavePrincipal, and nothing is written when no row
    ''' matches.
    ''' </summary>
    Private Sub Command1_Click() Handles Command1.Click
        Dim sArquivo As String = ""
        Dim iArq As Short
        Dim bConteudo() As Byte
        Dim sChavePrinc As String = ""
        Dim sNomeArquivo As String
        Dim sExtensao As String

        On Error GoTo Err_command1_click

        Dim rs As ADODB.Recordset

        If lstReuAnexos.ListCount > 0 Then
            With CommonDialog1
                .CancelError = True
                .DialogTitle = "Selecione o arquivo de origem"
                .Filter = "(*.bmp;*.gif;*.jpg;*.jpeg)|*.bmp;*.gif;*.jpg;*.jpeg"
                ' The suggested file name is the list entry from its fourth character on, which
                ' skips the two-digit sequence and the separator; "03 foto.jpg" suggests
                ' "foto.jpg".
                .FileName = Mid(lstReuAnexos.Text, 4, 200)
                ' Action 1 shows the Open dialog. With CancelError set, pressing Cancel raises an
                ' error, so control jumps to Err_command1_click and the sub ends without writing
                ' anything.
                .Action = 1
                sArquivo = LCase(.FileName)
                sNomeArquivo = LCase(Strings.Left(.FileTitle, InStr(.FileTitle & ".", ".") - 1))
                sExtensao = LCase(Mid(sArquivo, InStr(sArquivo, ".") + 1))
            End With
        End If

        ' The file number is taken before the query so the error handler always has a number to
        ' close, even when the failure happens before the file is opened.
        iArq = VB6FileMethods.FreeFile6(0)
        sChavePrinc = ""
        sChavePrinc = sChavePrinc & " SELECT ARQ.arquivo FROM sau_cup_anexo ANEXO "
        sChavePrinc = sChavePrinc & " INNER JOIN SAU_cup_ARQUIVO ARQ ON ARQ.ChavePrincipal = ANEXO.ChavePrincipal"
        ' Val reads only the leading digits of the first two characters, so "03 foto" gives 3 and
        ' "7 foto" gives 7.
        sChavePrinc = sChavePrinc & " WHERE ANEXO.sequencial = " & Val(Strings.Left(lstReuAnexos.Text, 2))
        sChavePrinc = sChavePrinc & " AND ANEXO.CodEmpresa = '" & HSIS.CodEmpresa & "'"
        ' CInt raises an error on a blank or non-numeric code, which sends control to the handler.
        sChavePrinc = sChavePrinc & " AND ANEXO.Codcup = " & CInt(txCodCUP.Text)
        sChavePrinc = sChavePrinc & " AND ANEXO.NroControle = " & Val(txNroControle.Text)

        rs = HSIS.BDConexao.Execute(sChavePrinc, , ADODB.CommandTypeEnum.adCmdText)

        If Not rs.EOF Then
            ' Field 0 is ARQ.arquivo, the only selected column, and its value is copied into a
            ' byte array for writing.
            bConteudo = VB6Support.CloneArray6(rs.Fields(0).Value)

            ' The existing file is deleted first because writing in binary mode over a longer file
            ' would leave its old trailing bytes after the new content.
            System.IO.File.Delete(sArquivo)
            VB6FileMethods.FileOpen6(iArq, sArquivo, OpenMode.Binary, OpenAccess.Default, OpenShare.Default, -1)
            VB6FileMethods.FilePut6(iArq, bConteudo, -1, False, False)
            VB6FileMethods.FileClose6(iArq)

            ' The success message appears only on this path, after the file is closed.
            VB6Methods.MsgBox6("Arquivo (" & sArquivo & ") criado com sucesso!", MsgBoxStyle.Information, "Controle Único de Pendências")
        End If

Fim_command1_click:
        Exit Sub
Err_command1_click:
        ' Closing here covers a failure that occurs while the file is open. The handler then
        ' resumes at the exit label.
        VB6FileMethods.FileClose6(iArq)
        Resume Fim_command1_click

    End Sub

    ''' <summary>
    ''' Shows matricula-selector errors through oErr with style 16 and a fixed title. The returned
    ''' value is not used.
    ''' </summary>
    Private Sub CRMATR1_Erro(ByVal CodErro As Integer, ByVal Descricao As String, ByVal Onde As String, ByVal Tipo As Short) Handles CRMATR1.Erro
        Dim i As Short
        i = oErr.CR_ExibeErros(CodErro, Descricao, 16, "Seleção de Matrícula", Tipo)
    End Sub

    ''' <summary>
    ''' Stores the person chosen in the first selector as the issuer. A False status stores -1,
    ''' which SALVA treats as "issuer not informed".
    ''' </summary>
    Private Sub CRMATR1_Resposta(ByVal Status As Boolean) Handles CRMATR1.Resposta
        ' Pending UI messages are processed before the selector's result is read.
        VB6Methods.DoEvents6()
        If Status = True Then
            P_CodPessoaEmit = CRMATR1.CR_oCodPessoa

        Else
            P_CodPessoaEmit = -1
        End If
    End Sub

    Private Sub CRMATR2_Erro(ByVal CodErro As Integer, ByVal Descricao As String, ByVal Onde As String, ByVal Tipo As Short) Handles CRMATR2.Erro
        Dim i As Short
        i = oErr.CR_ExibeErros(CodErro, Descricao, 16, "Seleção de Matrícula", Tipo)
    End Sub

    ''' <summary>
    ''' Stores the person chosen in the second selector as the one responsible for the action plan.
    ''' -1 marks no choice and blocks SALVA.
    ''' </summary>
    Private Sub CRMATR2_Resposta(ByVal Status As Boolean) Handles CRMATR2.Resposta
        VB6Methods.DoEvents6()
        If Status = True Then
            P_CodPessoaRespCad = CRMATR2.CR_oCodPessoa

        Else
            P_CodPessoaRespCad = -1
        End If
    End Sub

    ''' <summary>
    ''' Dispatches on the toolbar button key. Any runtime error is shown through oErr and then
    ''' resumes at Fim_CRTBAR1_Clicado, which also restores the mouse pointer.
    ''' </summary>
    Private Sub CRTBAR1_Clicado(ByVal Button As VBLibrary.[VB6Button]) Handles CRTBAR1.Clicado
        On Error GoTo Err_CRTBAR1_Clicado

        Dim sComando As String = ""
        Dim i As Short
        Dim k As Short
        Dim rs As ADODB.Recordset

        Select Case Button.Key
            Case "SAI"
                ' Unloading ends the handler directly, without passing through the pointer reset.
                VB6Methods.Unload6(Me)
                Exit Sub
            ' INCLUI prepares an empty form for a new record after the include-privilege check.
            Case "INCLUI"
                'Verificar o Cod. da User Privilege (Menu Segurança->Controle de acesso->Cadastros (FileName + ChamadaMenu)
                If Not CR_f76ChecaUsrPriv((lsUsrPrivInd), CRSegMgr80.crEnumPrivilegios.crePrivInclui, 0) Then Exit Sub

                SSTab2.Enabled = True
                Call sLimpaTela2()
                ' liModoEdicao is the mode handed to Salva: 1 inserts, 2 edits, and CANCELA resets
                ' it to 0.
                liModoEdicao = 1
                txCodCUP.Enabled = True
                txCodCUP.Text = ""
                ' The code box is cleared and locked so the user cannot type a code. SALVA assigns
                ' the next free code when the box is empty.
                txCodCUP.Locked = True
                cbFilial.Enabled = True
                CRTBAR1.CR_SetBarra("2022102")
                Call sLimpaTela()
                txNomeCUP.SetFocus()
                lfLoading = False

            ' EXCLUI needs a loaded code. With no control number it removes the whole record:
            ' header, actions, details and every attachment of the code. With a control number it
            ' removes only that control's action, detail and attachments.
            Case "EXCLUI"
                If Not CR_f76ChecaUsrPriv((lsUsrPrivInd), CRSegMgr80.crEnumPrivilegios.crPrivExclui, 0) Then Exit Sub
                If txCodCUP.Text = "" Then
                    VB6Methods.MsgBox6("Nenhum controle único de pendências selecionado para exclusão", MsgBoxStyle.Information, "AVISO")
                    Exit Sub
                End If

                If txNroControle.Text = "" Then
                    If VB6Methods.MsgBox6("Deseja excluir todo o cadastro do controle único de pendências " & txCodCUP.Text & " e suas subdivisões?", vbQuestion + vbYesNo, "Exclusão") = vbYes Then

                        ' The header is removed first, then actions and details with control
                        ' number 0, then attachments.
                        oCadastro.CodEmpresa = HSIS.CodEmpresa
                        oCadastro.CodCUP = CInt(txCodCUP.Text)
                        oCadastro.Exclui()

                        oCUPAcao.CodEmpresa = HSIS.CodEmpresa
                        oCUPAcao.CodCUP = CInt(txCodCUP.Text)
                        oCUPAcao.NroControle = 0
                        oCUPAcao.Exclui()

                        oCUPDet.CodEmpresa = HSIS.CodEmpresa
                        oCUPDet.CodCUP = CInt(txCodCUP.Text)
                        oCUPDet.NroControle = 0
                        oCUPDet.Exclui()

                        'exclui anexos'''
                        sComando = "SELECT ChavePrincipal FROM SAU_cup_ANEXO "
                        sComando = sComando & " WHERE CodEmpresa = '" & HSIS.CodEmpresa & "'"
                        sComando = sComando & " AND Codcup = " & CInt(txCodCUP.Text)

                        ' Every attachment key of the code is read, and both the file row and the
                        ' attachment row are deleted by that key.
                        rs = HSIS.BDConexao.Execute(sComando, , 0)

                        If Not rs.EOF Then
                            While Not rs.EOF
                                ' Appending "" turns a Null key into an empty string, and Replace
                                ' doubles any single quote so the key stays inside the quoted
                                ' literal.
                                sComando = "delete from SAU_cup_ARQUIVO where ChavePrincipal = '" & Replace(rs.Fields("ChavePrincipal").Value & "", "'", "''") & "'"
                                Call HSIS.BDConexao.Execute(sComando)

                                sComando = "delete from SAU_cup_ANEXO where ChavePrincipal = '" & Replace(rs.Fields("ChavePrincipal").Value & "", "'", "''") & "'"
                                Call HSIS.BDConexao.Execute(sComando)
                                rs.MoveNext()
                            End While
                        End If

                    End If
                Else
                    ' This branch deletes only the control number shown in txNroControle.
                    If VB6Methods.MsgBox6("Deseja excluir o cadastro do controle único de pendências " & txCodCUP.Text & " Sequencial " & txNroControle.Text & "?", vbQuestion + vbYesNo, "Exclusão") = vbYes Then

                        oCUPAcao.CodEmpresa = HSIS.CodEmpresa
                        oCUPAcao.CodCUP = CInt(txCodCUP.Text)
                        oCUPAcao.NroControle = CInt(txNroControle.Text)
                        oCUPAcao.Exclui()

                        oCUPDet.CodEmpresa = HSIS.CodEmpresa
                        oCUPDet.CodCUP = CInt(txCodCUP.Text)
                        oCUPDet.NroControle = CInt(txNroControle.Text)
                        oCUPDet.Exclui()

                        'exclui anexos'''
                        sComando = "SELECT ChavePrincipal FROM SAU_cup_ANEXO "
                        sComando = sComando & " WHERE CodEmpresa = '" & HSIS.CodEmpresa & "'"
                        sComando = sComando & " AND Codcup = " & CInt(txCodCUP.Text)
                        ' Limiting by NroControle keeps attachments of the code's other control
                        ' numbers.
                        sComando = sComando & " AND NroControle = " & Val(txNroControle.Text)

                        rs = HSIS.BDConexao.Execute(sComando, , 0)

                        If Not rs.EOF Then
                            While Not rs.EOF
                                sComando = "delete from SAU_cup_ARQUIVO where ChavePrincipal = '" & Replace(rs.Fields("ChavePrincipal").Value & "", "'", "''") & "'"
                                Call HSIS.BDConexao.Execute(sComando)

                                sComando = "delete from SAU_cup_ANEXO where ChavePrincipal = '" & Replace(rs.Fields("ChavePrincipal").Value & "", "'", "''") & "'"
                                Call HSIS.BDConexao.Execute(sComando)

                                rs.MoveNext()
                            End While
                        End If

                    End If
                End If
                ' Both branches end by pressing New Search to reset the form, including when the
                ' user answered No.
                CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crebNovaBusca)

            ' SALVA validates the fields in a fixed order, and each failure exits before anything
            ' is written. It then fills missing codes and saves the header, the detail and the
            ' action in that order, and finally refreshes the grids and clears the screens.
            Case "SALVA"
                If Not CR_f76ChecaUsrPriv((lsUsrPrivInd), CRSegMgr80.crEnumPrivilegios.crePrivInclui, 0) Then Exit Sub

                If Trim(txAcao.Text) = "" Then
                    Call oErr.CR_Msg(152, 16, "Crítica")
                    txAcao.SetFocus()
                    Exit Sub
                End If

                If Not oLib.CR_fIsDate(mskData.FormattedText) Then
                    Call oErr.CR_Msg(22, 16, "Crítica")
                    mskData.SetFocus()
                    Exit Sub
                End If

                If Not oLib.CR_fIsDate(mskPrazo.FormattedText) Then
                    Call oErr.CR_Msg(22, 16, "Crítica")
                    mskPrazo.SetFocus()
                    Exit Sub
                End If

                ' -1 is set at load and by the selectors when no person was chosen.
                If P_CodPessoaRespCad = -1 Then
                    VB6Methods.MsgBox6("Responsável pelo plano de ação não informado.", MsgBoxStyle.Information, "AVISO")
                    CRMATR2.SetFocus()
                    Exit Sub
                End If

                If P_CodPessoaEmit = -1 Then
                    VB6Methods.MsgBox6("Emitente não informado.", MsgBoxStyle.Information, "AVISO")
                    CRMATR1.SetFocus()
                    Exit Sub
                End If

                'obrigatorio informar obs em caso de cancelamento '
                If cbStatus1.ListIndex = 3 Then
                    If txJustificativa.Text = "" Then
                        VB6Methods.MsgBox6("Informe uma justificativa para o cancelamento.", MsgBoxStyle.Information, "AVISO")
                        Exit Sub
                    End If
                End If

                ' A ListIndex of -1 means nothing is selected. These three combos are checked
                ' because their ItemData is read by index when the detail is saved.
                If cbTipoPlano.ListIndex = -1 Or cbOrigem.ListIndex = -1 Or cbResp.ListIndex = -1 Then
                    VB6Methods.MsgBox6("Tipo de plano, origem ou responsável não informado.", MsgBoxStyle.Information, "AVISO")
                    Exit Sub
                End If
                ' The code box is unlocked only long enough to write a generated code, then locked
                ' again.
                txCodCUP.Locked = False

                If txCodCUP.Text = "" Then
                    ' The new code is the company's highest CodCUP plus one; a highest code of 41
                    ' gives 42.
                    txCodCUP.Text = CStr(fProxNroControleCUP())
                End If

                txCodCUP.Locked = True

                If txNroControle.Text = "" Then
                    ' The control number is generated after the code because fProxNroControle
                    ' reads txCodCUP; a code whose highest control number is 4 gets 5.
                    txNroControle.Text = CStr(fProxNroControle())
                End If

                ' The hourglass is reset at Fim_CRTBAR1_Clicado on every path that reaches it.
                Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass

                With oCadastro

                    .CodEmpresa = HSIS.CodEmpresa
                    .CodCUP = CInt(txCodCUP.Text)

                    .Nome = txNomeCUP.Text
                    .NroFilial = iNroFilial
                    .CodTime = txCodTime.Text
                    .CodLotacao = txCodLotac.Text
                    ' BuscaChave reports whether the header already exists. In edit mode the user
                    ' must confirm overwriting it, and answering No skips the detail and action
                    ' saves entirely. A missing header forces insert mode.
                    If .BuscaChave Then
                        If liModoEdicao = 2 Then
                            If VB6Methods.MsgBox6("Deseja alterar o Cadastro Único de Pendências " & txCodCUP.Text & " já existente?", vbQuestion + vbYesNo, "AVISO") = vbNo Then
                                CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crebNovaBusca)
                                GoTo Fim_CRTBAR1_Clicado
                            End If
                        End If
                    Else
                        liModoEdicao = 1
                    End If

                    .Salva(liModoEdicao)

                    k = .Retorno

                End With

                ' The detail's mode comes from its own key lookup, so a new control number under
                ' an existing header is inserted while the header is edited.
                With oCUPDet

                    .CodEmpresa = HSIS.CodEmpresa
                    .CodCUP = CInt(txCodCUP.Text)
                    .NroControle = CInt(txNroControle.Text)
                    .CodPesEmitente = P_CodPessoaEmit
                    .CodTipoPlano = cbTipoPlano.get_ItemData(cbTipoPlano.ListIndex)
                    .CodOrigem = cbOrigem.get_ItemData(cbOrigem.ListIndex)
                    .CodResp = cbResp.get_ItemData(cbResp.ListIndex)
                    .Data = mskData.FormattedText
                    .PrazoExec = mskPrazo.FormattedText
                    .CodPesResponsavel = P_CodPessoaRespCad
                    ' The action text is split into two 250-character parts. For a 600-character
                    ' text, characters 1–250 and 251–500 are stored, and the last 100 are not.
                    .AcaoRealizar1 = Mid(txAcao.Text, 1, 250)
                    .AcaoRealizar2 = Mid(txAcao.Text, 251, 250)
                    .justificativa = txJustificativa.Text

                    If .BuscaChave Then
                        liModoEdicao = 2
                    Else
                        liModoEdicao = 1
                    End If

                    .Salva(liModoEdicao)

                    ' The audit entry is written only when the detail save returns 0, and it is
                    ' labelled by the detail's mode.
                    If .Retorno = 0 Then
                        oAudit.CR_Registra("Controle Único de Pendências/" & If(liModoEdicao = 1, "Inclui", "Edita") & "/Cód.: " & txCodCUP.Text)
                    End If

                End With

                With oCUPAcao

                    .CodEmpresa = HSIS.CodEmpresa
                    .CodCUP = CInt(txCodCUP.Text)
                    .NroControle = CInt(txNroControle.Text)
                    ' An empty mask stores an empty conclusion; otherwise the formatted date text
                    ' is stored.
                    If mskConclusao.Text <> "" Then
                        .Conclusao = mskConclusao.FormattedText
                    Else
                        .Conclusao = ""
                    End If

                    ' cbStatus1 starts at index 0 from Form_Load, so a selection exists unless it
                    ' was cleared elsewhere.
                    .Status = cbStatus1.get_ItemData(cbStatus1.ListIndex)

                    ' The description is split into two 250-character parts in the same way as the
                    ' action text.
                    .Obs1 = Mid(txDescricao.Text, 1, 250)
                    .Obs2 = Mid(txDescricao.Text, 251, 250)

                    If .BuscaChave Then
                        liModoEdicao = 2
                    Else
                        liModoEdicao = 1
                    End If

                    .Salva(liModoEdicao)

                    k = .Retorno

                End With

                ' Tab 2, disabled at load, becomes available once a save has gone through.
                SSTab2.set_TabEnabled(2, True)

                ' lfLoading stays True while the grids are reloaded and the screens are cleared,
                ' and is set back to False afterwards.
                lfLoading = True
                SSTab2.Enabled = True
                CRTBAR1.CR_SetBarra("1022201")
                sCodCUP = 0
                Call sMostraGridCUP()
                Call sLimpaTela()
                Call sLimpaTela2()

                Call sMostraGridSeq()
                Call sLimpaTelaCadAux()
                lfLoading = False

            ' CANCELA discards the edit by resetting the mode to 0 and rebuilding the grids and
            ' screens without saving.
            Case "CANCELA"
                lfLoading = True
                SSTab2.Enabled = True
                CRTBAR1.CR_SetBarra("1022201")
                sCodCUP = False
                liModoEdicao = 0
                Call sMostraGridCUP()
                Call sLimpaTela()
                Call sLimpaTela2()

                Call sMostraGridSeq()
                Call sLimpaTelaCadAux()

                lfLoading = False

            Case "IMPRIME"
                ' Printing checks the execute privilege, not the include privilege.
                If Not CR_f76ChecaUsrPriv((lsUsrPrivInd), CRSegMgr80.crEnumPrivilegios.crePrivExecuta, 0) Then Exit Sub
                f77CUP_Imprime.Show(0, Nothing)

        End Select

Fim_CRTBAR1_Clicado:
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub
Err_CRTBAR1_Clicado:
        ' The error is shown with the operation title, and resuming at Fim restores the pointer.
        i = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
        Resume Fim_CRTBAR1_Clicado

    End Sub

    ''' <summary>
    ''' Sets up the form: its position, data objects, grids, person selectors and combos, and then
    ''' fills the record grid. After the help call, errors are ignored line by line, so a failing
    ''' step does not stop the steps after it.
    ''' </summary>
    Private Sub Form_Load() Handles MyBase.Load

        Call setaHelpContextID(Me)

        On Error Resume Next

        Me.Icon = FMDI.Icon
        ' Centers the form horizontally in the MDI client area; a client width of 12000 and a form
        ' width of 6000 give Left 3000.
        Me.Left = MDISaude.ScaleWidth / 2 - Me.Width / 2
        Me.Top = 1

        CRTBAR1.CR_SetBarra("1022201")

        ' This privilege index is the value every toolbar privilege check passes.
        lsUsrPrivInd = O_SAU.O_Priv.Brigada

        ' Each data object gets the same connection and database class from HSIS before use.
        oCadastro = New o77CUPCad

        oCadastro.BDConexao = HSIS.BDConexao
        oCadastro.BDClasse = HSIS.BDClasse

        oCUPAcao = New o77CUPAcao

        oCUPAcao.BDConexao = HSIS.BDConexao
        oCUPAcao.BDClasse = HSIS.BDClasse

        oCUPTipoPlano = New o77CUPTipoPlano

        oCUPTipoPlano.BDConexao = HSIS.BDConexao
        oCUPTipoPlano.BDClasse = HSIS.BDClasse

        oCUPDet = New o77CUPDet

        oCUPDet.BDConexao = HSIS.BDConexao
        oCUPDet.BDClasse = HSIS.BDClasse

        oCUPOrigem = New o77CUPOrigem

        oCUPOrigem.BDConexao = HSIS.BDConexao
        oCUPOrigem.BDClasse = HSIS.BDClasse

        oCUPResp = New o77CUPResp

        oCUPResp.BDConexao = HSIS.BDConexao
        oCUPResp.BDClasse = HSIS.BDClasse

        Report1 = New CRRelMgr80.CRGerenciadorRelatorios()


        Call CR_s77SetRPreviewDim(Report1, "Controle Único de Pendências")

        Me.SSTab2.Tab = 0

        lfLoading = True

        With Me.grdCUP

            .Cols = 2
            ' One row per 230 units of grid height, so a height of 2300 gives 10 rows, including
            ' header row 0.
            .Rows = CInt(Me.grdCUP.Height / 230)

            .Row = 0
            .Col = 0
            .set_ColWidth(0, 1000)
            .set_FixedAlignment(0, 4)
            .Text = "Código"
            .Col = 1
            .set_ColWidth(1, 3700)
            .Text = "Descrição"

        End With

        With Me.grdCUPSeq

            .Cols = 2
            .Rows = CInt(Me.grdCUPSeq.Height / 230)

            .Row = 0
            .Col = 0
            .set_ColWidth(0, 1000)
            .set_FixedAlignment(0, 4)
            .Text = "Código"
            .Col = 1
            .set_ColWidth(1, 3700)
            .Text = "Origem"

        End With

        ' Both people start unset, so SALVA is blocked until both selectors answer.
        P_CodPessoaEmit = -1
        P_CodPessoaRespCad = -1

        With MATRIC
            .Cadastro = CRSelMat80.crEnumTipoCadastro.ceTpCadUsuario
            .Pessoa = CRSelMat80.crEnumTipoPessoa.ceTpFisica
            .Situacao = CRSelMat80.crEnumUltimaSituacao.ceTodasSituacoes
        End With

        ' If either selector fails to start, loading stops here, and the combos and grid below are
        ' not filled.
        If Not CR_fStartMATRIC(CRMATR1) Then Exit Sub
        If Not CR_fStartMATRIC(CRMATR2) Then Exit Sub

        Call sPreencheCombos()

        Call oModObj.CR_sCarregaFiliais(cbFilial, 2)

        ' A blank branch entry with ItemData 0 is added. ListIndex -1 then leaves every combo
        ' without a selection.
        Me.cbFilial.AddItem("", -1)
        Me.cbFilial.set_ItemData(Me.cbFilial.NewIndex, 0)
        Me.cbFilial.ListIndex = -1
        Me.cbTipoPlano.ListIndex = -1
        Me.cbResp.ListIndex = -1
        Me.cbOrigem.ListIndex = -1
        Me.cbOrigem1.ListIndex = -1
        ' Both status combos start on their first entry, which SALVA reads through cbStatus1's
        ' ItemData.
        Me.cbStatus.ListIndex = 0
        Me.cbStatus1.ListIndex = 0

        Call sMostraGridCUP()

        ' Tab 2 stays disabled until the first save.
        Me.SSTab2.set_TabEnabled(2, False)


        lfLoading = False

    End Sub

    ''' <summary>
    ''' Returns the next control number for the current code as the highest NroControle plus one.
    ''' The default of 1 is set first. When the code has no details, MAX gives Null and its
    ''' assignment raises an error, which the handler absorbs, so the first control number is 1.
    ''' </summary>
    Private Function fProxNroControle() As Integer

        Dim sComando As String = ""
        Dim rs As ADODB.Recordset

        On Error GoTo Err_fProxNumerocontrole
        fProxNroControle = 1

        sComando = "SELECT MAX(NroControle) + 1 as Seq FROM SAU_CUP_DET "
        sComando = sComando & " WHERE CodEmpresa = '" & HSIS.CodEmpresa & "'"
        ' CInt fails on an empty code, which also leaves the default 1.
        sComando = sComando & " AND CodCUP = " & CInt(txCodCUP.Text)

        rs = HSIS.BDConexao.Execute(sComando, , 0)

        If Not rs.EOF Then

            fProxNroControle = rs.Fields("Seq").Value

        End If

Fim_fProxNumerocontrole:
        Exit Function
Err_fProxNumerocontrole:
        Resume Fim_fProxNumerocontrole

    End Function

    ''' <summary>
    ''' Returns the next record code for the company as the highest CodCUP plus one. As in
    ''' fProxNroControle, a failed query or a Null maximum leaves the default 1, so the company's
    ''' first code is 1.
    ''' </summary>
    Private Function fProxNroControleCUP() As Integer

        Dim sComando As String = ""
        Dim rs As ADODB.Recordset

        On Error GoTo Err_fProxNumerocontrole
        fProxNroControleCUP = 1

        sComando = "SELECT MAX(CodCUP) + 1 as Seq FROM SAU_CUP_CADASTRO "
        sComando = sComando & " WHERE CodEmpresa = '" & HSIS.CodEmpresa & "'"

        rs = HSIS.BDConexao.Execute(sComando, , 0)

        If Not rs.EOF Then

            fProxNroControleCUP = rs.Fields("Seq").Value

        End If

Fim_fProxNumerocontrole:
        Exit Function
Err_fProxNumerocontrole:
        Resume Fim_fProxNumerocontrole

    End Function

End Class
