' Maintains the disease list for the company in P_EmpExMed: it lists records from oSauDoenca in
' the chosen order, and lets the user include, edit, delete and print them through the CRTBAR1
' toolbar. It can also bulk-import a semicolon-separated file. Clicking a list item fills the edit
' fields by parsing the item text, so the item format built in sCarregaDoencas and the parsing in
' List1_Click must stay in step. lfLoading mutes the Change handlers while fields are filled in
' code, and lfModoEdicao carries the include or edit mode into Salva. After a successful save,
' delete or import, the list is rebuilt and the Cancel button is clicked in code to reset the
' panel.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports VBLibrary
Partial Friend Class f76DoencasCadastro
    Inherits VB6Form

    ' Names this screen uses unqualified: toolbar buttons and states, privileges.
    Private Const crTBBOTAOEXCLUI As Short = CRToolBar80.crEnumTBBotoes.EXCLUI
    Private Const crTBBOTAOSALVA As Short = CRToolBar80.crEnumTBBotoes.CR_TB_SALVA
    Private Const crTBBOTAOCANCELA As Short = CRToolBar80.crEnumTBBotoes.CANCELA
    Private Const CRTBAR_STAT_INVISIVEL As Short = CRToolBar80.crEnumTBBotaoStatus.crTBInvisivel
    Private Const CRTBAR_STAT_DISPONIVEL As Short = CRToolBar80.crEnumTBBotaoStatus.crTBHabilitado
    Private Const priv_Insercao As Integer = CRSegMgr80.crEnumPrivilegios.Incluir
    Private Const priv_Exclusao As Integer = CRSegMgr80.crEnumPrivilegios.Excluir
    Private Const priv_Impressao As Integer = CRSegMgr80.crEnumPrivilegios.Imprimir

    ''' <summary>
    ''' One data object shared by listing, saving, deleting and importing. Each caller sets
    ''' CodEmpresa before use, and Form_Load gives it BD and TipoBanco, so loading must come before
    ''' any data call.
    ''' </summary>
    Private oSauDoenca As New oSauDoenca
    '-- Bloco de declaração
    Dim lfModoEdicao As Short

    Private Report1 As New CRRelMgr80.CRGerenciadorRelatorios

    ''' <summary>
    ''' True while fields are filled in code, so the three Change handlers do not show Save and
    ''' Cancel for changes the user did not make.
    ''' </summary>
    Private lfLoading As Boolean

    '---------------------------------------------------------------------------------------
    ' Procedure : sSetTelaEdit
    ' DateTime  : 29/01/2010 16:06
    ' Purpose   : Coloca tela em modo de edição de Doenças
    '---------------------------------------------------------------------------------------
    '
    Private Sub sSetTelaEdit()
        ' The flag is raised before the fields are cleared, so clearing them does not bring back
        ' the Save and Cancel buttons that Cancela just hid.
        lfLoading = True

        ' Inicializa telas
        txTipo.Text = ""
        txDenom.Text = ""
        txCID.Text = ""

        ' The panel stays disabled until Inclui or a list click enables it again.
        frEdicao.Enabled = False
        frEdicao.Caption = "<<não selecionado>>"

        lfLoading = False
    End Sub

    '---------------------------------------------------------------------------------------
    ' Procedure : sCarregaDoencas
    ' DateTime  : 22/06/2009 13:46
    ' Purpose   : Carrega lista de doenças
    '---------------------------------------------------------------------------------------
    '
    Private Sub sCarregaDoencas()

        On Error GoTo Trata_Erro

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        List1.Clear()

        With Me.oSauDoenca
            .CodEmpresa = P_EmpExMed
            .TotalSet = True
            ' Picks the order from the option buttons: option 0 gives OrdemSet 0, option 1 gives
            ' 1, and neither gives 2.
            If optOrdem(0).Value Then
                .OrdemSet = 0
            ElseIf optOrdem(1).Value Then
                .OrdemSet = 1
            Else
                .OrdemSet = 2
            End If

            .MontaSet()
            ' The list is hidden while it fills and shown again both after the loop and in the
            ' error handler.
            List1.Visible = False

            ' Retorno 0 means a record is current, and the loop stops at the first non-zero value.
            ' An empty set leaves the list empty.
            Do While .Retorno = 0
                ' Item format is "code - denomination - CID" with trimmed text. List1_Click splits
                ' on the first "-" and the last " - ", so a change here must be matched there.
                List1.AddItem(.CodDoenca & " - " & Trim(.DenomDoenca) & " - " & Trim(.CID), -1)
                .LeProximo()
            Loop
            List1.Visible = True
        End With

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

        Exit Sub

        Trata_Erro:

        Dim VbMsgBoxResult As Short
        VbMsgBoxResult = oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Exibição da Tela")
        ' A result of 5 resumes at the statement after the failing one. Any other result restores
        ' the list and the pointer and leaves.
        If VbMsgBoxResult = 5 Then
            Resume Next
        End If
        List1.Visible = True
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

    End Sub


    '---------------------------------------------------------------------------------------
    ' Procedure : CmdBusca_Click
    ' DateTime  : 10/02/2003 14:57
    ' Purpose   : Seleciona arquivo para importar
    '---------------------------------------------------------------------------------------
    '
    Private Sub cmdBusca_Click() Handles CmdBusca.Click

        On Error GoTo Trata_Erro

        Dim Dlg As VB6CommonDialog

        Dlg = oCmdDialog

        With Dlg
            ' With CancelError set, closing the dialog without a choice raises an error instead of
            ' returning an empty name. The handler below catches it.
            .CancelError = True
            .DialogTitle = "Selecione o arquivo de origem"
            .Filter = "*.CSV | *.CSV"
            .InitDir = HSIS.DiretorioTemp
            ' Action 1 shows the Open dialog. The chosen path is uppercased into TxCaminho, which
            ' CmdImporta reads.
            .Action = 1
            TxCaminho.Text = UCase(.FileName)
        End With

        RotExit:

        Exit Sub

        Trata_Erro:
        ' Error 32755 goes straight to the exit without a message. Other errors go to
        ' CR_TrataErros.
        If Err.Number = 32755 Then
            Resume RotExit
        End If

        Dim VbMsgBoxResult As Short
        VbMsgBoxResult = oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Sub: CmdBusca_Click")
        If VbMsgBoxResult = 5 Then
            Resume Next
        Else
            Resume RotExit
        End If

    End Sub


    '---------------------------------------------------------------------------------------
    ' Procedure : CmdImporta_Click
    ' DateTime  : 16/02/2004 10:54
    '---------------------------------------------------------------------------------------
    '
    Private Sub CmdImporta_Click() Handles CmdImporta.Click

        On Error GoTo Trata_Erro

        Dim lcErrMsgBox As Short
        Dim fPox As Short
        Dim Buf As String
        Dim fCID As String
        Dim fLinha As String
        Dim Contador As Integer
        Dim ContLidos As Integer
        Dim ContGrav As Integer
        Dim Tamanho As Single

        ' An empty path stops here, before any file is opened or progress shown.
        If Trim(TxCaminho.Text) = "" Then
            Call oErr.CR_Msg(11, 64, "Crítica")
            TxCaminho.SetFocus()
            Exit Sub
        End If

        Contador = 0
        ContLidos = 0
        ContGrav = 0

        oProgresso.CR_iTituloProcesso = ""

        fPox = VB6FileMethods.FreeFile6(0)
        VB6FileMethods.FileOpen6(fPox, TxCaminho.Text, OpenMode.Input, OpenAccess.Default, OpenShare.Default, -1)

        ' The first pass only counts lines, so the second pass can show real progress.
        Do Until VB6FileMethods.EOF6(fPox)
            Contador = Contador + 1
            ContLidos = ContLidos + 1
            If ContLidos > 100 Then
                ContLidos = 0
            End If
            Buf = VB6FileMethods.FileLineInput6(fPox)

            lcErrMsgBox = oProgresso.CR_SetProgresso("Contagem de Registros", (ContLidos * 1))

        Loop

        VB6FileMethods.FileClose6(fPox)
        Tamanho = 100 / Contador

        ContLidos = 0

        ' The same file number is reopened for the import pass, with ContLidos restarted at 0.
        VB6FileMethods.FileOpen6(fPox, TxCaminho.Text, OpenMode.Input, OpenAccess.Default, OpenShare.Default, -1)

        Do Until VB6FileMethods.EOF6(fPox)
            Buf = VB6FileMethods.FileLineInput6(fPox)

            ContLidos = ContLidos + 1

            oProgresso.CR_iTituloProcesso = "Importando... Registros Lidos " & ContLidos & "/" & Contador & " - Registros Gravados " & ContGrav

            lcErrMsgBox = oProgresso.CR_SetProgresso("", (ContLidos * Tamanho))

            'inserido para não importar linhas de grupamento

            Dim varSplit() As String
            ' Field 0 is taken as the CID and field 4 as the denomination, cut to 250 characters.
            ' A line with fewer than five fields raises an index error, which ends the whole
            ' import through the handler.
            varSplit = VB6Methods.Split6(Buf, ";", -1, CompareMethod.Binary)
            fCID = Trim(varSplit(0))
            fLinha = VB.Left(Trim(varSplit(4)), 250)

            ' Rows whose first field is "SUBCAT", or whose CID or description is empty, are
            ' skipped without being counted as written.
            If fCID <> "SUBCAT" AndAlso (fCID <> "" And fLinha <> "") Then
                With Me.oSauDoenca
                    .CodEmpresa = P_EmpExMed
                    ' A new code from ProximoRegistro is assigned before the check, so each row
                    ' that is written gets the next free code.
                    .CodDoenca = Me.oSauDoenca.ProximoRegistro()
                    .DenomDoenca = fLinha
                    .CID = fCID
                    ' When BuscaChaveCodCID returns True, the row is skipped. Otherwise it is
                    ' saved in mode 1, as Inclui does, and counted in ContGrav.
                    If .BuscaChaveCodCID() Then
                    Else
                        .Salva(1)
                        ContGrav = ContGrav + 1
                    End If
                End With

            End If

        Loop

        ' The audit records the lines read, the total lines and the rows written. For example,
        ' "Registros Lidos 400/400 - Registros Gravados 37".
        Call oAudit.CR_Registra("Importação de arquivo de Doenças/" & _
                                        "Registros Lidos " & ContLidos & "/" & Contador & _
                                        " - Registros Gravados " & ContGrav)

        VB6FileMethods.FileClose6(fPox)

        ' Both the success path and the error path end here: the bar is closed, the list is
        ' reloaded and the edit panel is reset through Cancela.
        RotExit:

        oProgresso.CR_Termina()

        Call sCarregaDoencas()


        '---------------------------------------------------------------------------------------
        ' Força nova montagem da lista
        '---------------------------------------------------------------------------------------

        CRTBAR1.CR_ClicaBotao(crTBBOTAOCANCELA)

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

        Exit Sub

        Trata_Erro:

        Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Importação", 0)

        ' The file is closed before resuming, so a failed import does not leave the file number
        ' open.
        If fPox <> 0 Then VB6FileMethods.FileClose6(fPox)

        Resume RotExit

    End Sub
    '---------------------------------------------------------------------------------------

    Private Sub CRTBAR1_Clicado(ByVal Button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado

        On Error GoTo TrataErro

        Dim Cmd As String, sSql As String
        Dim iretorno As Short

        ' The toolbar button key chooses the action. Unknown keys fall through to the exit, which
        ' resets the pointer.
        Cmd = Button.Key

        Select Case Cmd
            Case "SAI"
                VB6Methods.Unload6(Me)
                Exit Sub

            Case "INCLUI"

                ' Privilege checks use Exit Sub before the hourglass is set, so the pointer needs
                ' no reset.
                If CR_f76ChecaUsrPriv(O_Priv.CadDoenca, priv_Insercao, 0) = False Then
                    Exit Sub
                End If

                '-- Inicialização para incluir um novo
                frEdicao.Enabled = True
                frEdicao.Caption = "Inclusão"

                Me.oSauDoenca.CodEmpresa = P_EmpExMed
                ' Proposes the next free code. txTipo stays enabled, so the user may replace it.
                txTipo.Text = CStr(Me.oSauDoenca.ProximoRegistro())
                txTipo.Enabled = True

                txDenom.Text = ""
                txCID.Text = ""

                txDenom.SetFocus()
                ' Mode 1 tells Salva to insert, and makes the audit text read "Inclui".
                lfModoEdicao = 1

            Case "SALVA"

                ' Saving checks the insert privilege in both include and edit mode.
                If CR_f76ChecaUsrPriv(O_Priv.CadDoenca, priv_Insercao, 0) = False Then
                    Exit Sub
                End If

                ' The code must be numeric, because CInt below would otherwise fail. The
                ' denomination must not be blank. The CID may be empty.
                If VB6Methods.IsNumeric6(txTipo.Text) = False Then
                    Call oErr.CR_Msg(13, 16, "Crítica")
                    txTipo.SetFocus()
                    Exit Sub
                End If

                If Trim(txDenom.Text) = "" Then
                    Call oErr.CR_Msg(14, 16, "Crítica")
                    txDenom.SetFocus()
                    Exit Sub
                End If

                With Me.oSauDoenca
                    .CodEmpresa = P_EmpExMed
                    .CodDoenca = CInt(txTipo.Text)
                    .DenomDoenca = txDenom.Text
                    .CID = txCID.Text

                    ' BuscaChave is called just before Salva with the same key fields set.
                    iretorno = .BuscaChave()
                    .Salva(lfModoEdicao)

                    ' A Retorno above 2 is shown as a message number and keeps the panel as it is.
                    ' A Retorno of 1 or 2 also leaves the screen unchanged, but with no message.
                    If .Retorno > 2 Then
                        Call oErr.CR_Msg(.Retorno, 16, "Salva")
                        Exit Sub
                    End If

                    ' Only Retorno 0 is audited. It then rebuilds the list and clicks Cancela,
                    ' which hides the buttons and resets lfModoEdicao to 0.
                    If .Retorno = 0 Then
                        Call oAudit.CR_Registra("Cadastro de Doenças/" & If(lfModoEdicao = 1, "Inclui", "Edita") & "/Cód.: " & txTipo.Text)
                        '---------------------------------------------------------------------------------------
                        ' Força nova montagem da lista
                        '---------------------------------------------------------------------------------------
                        Call sCarregaDoencas()
                        CRTBAR1.CR_ClicaBotao(crTBBOTAOCANCELA)

                    End If
                End With
            Case "EXCLUI"

                If CR_f76ChecaUsrPriv(O_Priv.CadDoenca, priv_Exclusao, 0) = False Then
                    Exit Sub
                End If


                Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

                '---------------------------------------------------------------------------------------
                ' Pesquisa se pode ser excluido
                '---------------------------------------------------------------------------------------
                sSql = "SELECT sdpCodPessoa FROM SAU_DOENCA_PESSOA"
                ' The code goes through Val and CLng, so only a number reaches the SQL text.
                ' Non-numeric text becomes 0.
                sSql = sSql & " WHERE sdpCodDoenca=" & CLng(Val(txTipo.Text))
                ' Deletion is refused while SAU_DOENCA_PESSOA still has rows for this code.
                If oModObj.CR_fNaoPodeExcluir(sSql, "Cad. de Doenças") Then
                    ' Exit Select, not Exit Sub, so the flow passes RotExit and the hourglass is
                    ' cleared.
                    Exit Select
                End If

                ' Only a reply of 6 continues. Any other reply leaves through Exit Select.
                If oErr.CR_Msg(12, 292, "Confirmação") = 6 Then     'vbYes
                Else
                    Exit Select
                End If

                '---------------------------------------------------------------------------------------
                ' Faz proprio a exclusão
                '---------------------------------------------------------------------------------------
                With Me.oSauDoenca
                    .CodEmpresa = P_EmpExMed
                    .CodDoenca = CInt(txTipo.Text)
                    .Exclui()

                    ' Only a successful delete is audited and followed by the list rebuild and
                    ' panel reset.
                    If .Retorno = 0 Then
                        Call oAudit.CR_Registra("Cadastro de Doenças/Exclui/Cód.: " & txTipo.Text)
                        '---------------------------------------------------------------------------------------
                        ' Força nova montagem da lista
                        '---------------------------------------------------------------------------------------
                        Call sCarregaDoencas()
                        CRTBAR1.CR_ClicaBotao(crTBBOTAOCANCELA)
                    End If
                End With

            ' Cancela hides Cancel, Save and Exclui, clears and disables the panel, and sets the
            ' mode to 0. Other paths click it in code to reset the screen.
            Case "CANCELA"

                With Me.CRTBAR1
                    .CR_SetBotao(crTBBOTAOCANCELA, CRTBAR_STAT_INVISIVEL)
                    .CR_SetBotao(crTBBOTAOSALVA, CRTBAR_STAT_INVISIVEL)
                    .CR_SetBotao(crTBBOTAOEXCLUI, CRTBAR_STAT_INVISIVEL)
                End With
                Call sSetTelaEdit()

                lfModoEdicao = 0

            Case "IMPRIME"

                If CR_f76ChecaUsrPriv(O_Priv.CadDoenca, priv_Impressao, 0) = False Then
                    Exit Sub
                End If
                Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

                Call Report1.LogOnServer(CR_oRegConexao.FonteDados, _
                                            CR_oRegConexao.UserID, CR_oRegConexao.UserPWD)

                ' The report is limited to the current company's rows.
                Report1.SelectionFormula = "{SAU_DOENCA.sdcCodEmpresa} = '" & P_EmpExMed & "'"
                ' Single quotes in the company name are doubled, so the name stays one string
                ' literal inside the formula.
                Report1.SetFormula("NomEmpr= '" & Replace(HSIS.NomeEmpresa, "'", "''") & "'", 1)
                Report1.ReportFileName = CR_f76MontaNomeExterno("rocddo", False, 0)

                ' A result of 0 from Action(1) means the report failed. Its own error code and
                ' text are shown.
                If Report1.Action(1) = 0 Then
                    iretorno = oErr.CR_ExibeErros(Report1.CodErro, Report1.MsgErro, 16, "Impressão", 0)
                End If
                '---------------------------------------------------------------------------------------

        End Select

        RotExit:

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub

        ' Any error in an action is shown once, and then RotExit restores the pointer.
        TrataErro:
        iretorno = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)

        Resume RotExit

    End Sub


    Private Sub Form_Load() Handles MyBase.Load

        'Necessário para tornar opção Menu da principal igual a este Form
        Call setaHelpContextID(Me)

        Me.Icon = FMDI.Icon

        '-- Ajusta a posição do MDIChild
        Me.Top = 45
        Me.Left = 45

        Call CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
        '---------------------------------------------------------------------------------------
        ' Configura Ribbon
        '---------------------------------------------------------------------------------------
        '            Cadastros
        '            Ordem, id doença
        '            Ordem, Denom. Doença
        '            Ordem, CID
        '---------------------------------------------------------------------------------------
        ' Cadastros            1222201         31/03/2010
        '---------------------------------------------------------------------------------------
        Call Me.CRTBAR1.CR_SetBarra("1222201")

        Report1 = New CRRelMgr80.CRGerenciadorRelatorios
        Call CR_s77SetRPreviewDim(Report1, Me.Caption)
        '----------------------------------------------------------

        With Me.oSauDoenca
            ' The connection is handed to oSauDoenca here, before the first list load or any
            ' toolbar action uses it.
            .BD = HSIS.BDConexao
            .TipoBanco = HSIS.BDClasse
        End With

        '---------------------------------------------------------------------------------------
        ' Opção Default dos Botões
        '---------------------------------------------------------------------------------------
        optOrdem(0).Value = True

    End Sub

    Private Sub Form_QueryUnload(ByRef Cancel As Short, ByRef UnloadMode As Short) Handles MyBase.QueryUnload
        '---------------------------------------------------------------------------------------
        ' Botao habilitado?
        '---------------------------------------------------------------------------------------
        If CRTBAR1.CR_BotaoAtivo(crTBBOTAOSALVA) Then
            If VB6Methods.MsgBox6("Salva os dados?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Aviso") = MsgBoxResult.Yes Then
                CRTBAR1.CR_ClicaBotao(crTBBOTAOSALVA)
                Cancel = True
            End If
        End If

    End Sub

    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload

        On Error Resume Next
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

    End Sub

    Private Sub List1_Click() Handles List1.Click

        lfLoading = True

        ' Mode 2 makes Salva update the selected record, and makes the audit text read "Edita".
        lfModoEdicao = 2
        ' Save stays hidden until the user changes a field, because lfLoading blocks the Change
        ' handlers while the fields are filled.
        CRTBAR1.CR_SetBotao(crTBBOTAOSALVA, CRTBAR_STAT_INVISIVEL)

        Dim posicao, posicao2 As Short
        posicao = InStr(List1.Text, "-")

        ' For "12 - Gripe - J11", the first "-" is at 4, so the code is "12". The last " - " is at
        ' 11, so the denomination is Mid(6, 5) = "Gripe" and the CID is Mid(14) = "J11".
        txTipo.Text = Mid(List1.Text, 1, posicao - 2)
        posicao2 = InStrRev(List1.Text, " - ")

        txDenom.Text = Mid(List1.Text, posicao + 2, posicao2 - posicao - 2)
        txCID.Text = Mid(List1.Text, posicao2 + 3)
        '---------------------------------------------------------------------------------------
        ' Prepara tela
        '---------------------------------------------------------------------------------------
        txTipo.Enabled = False
        frEdicao.Enabled = True
        frEdicao.Caption = "Edita"

        Call Me.CRTBAR1.CR_SetBotao(crTBBOTAOEXCLUI, CRTBAR_STAT_DISPONIVEL)
        lfLoading = False

    End Sub

    Private Sub optOrdem_Click(ByRef Index As Short)

        ' Changing the order rebuilds the whole list with the new OrdemSet.
        Call sCarregaDoencas()

    End Sub

    Private Sub txCID_Change() Handles txCID.Change
        '-- Em inicialização, não faz nada
        If lfLoading Then Exit Sub

        ' A user edit shows Save and Cancel. Form_QueryUnload reads Save's state to decide whether
        ' to ask about saving.
        CRTBAR1.CR_SetBotao(crTBBOTAOSALVA, CRTBAR_STAT_DISPONIVEL)
        CRTBAR1.CR_SetBotao(crTBBOTAOCANCELA, CRTBAR_STAT_DISPONIVEL)

    End Sub

    Private Sub txDenom_Change() Handles txDenom.Change
        '-- Em inicialização, não faz nada
        If lfLoading Then Exit Sub

        CRTBAR1.CR_SetBotao(crTBBOTAOSALVA, CRTBAR_STAT_DISPONIVEL)
        CRTBAR1.CR_SetBotao(crTBBOTAOCANCELA, CRTBAR_STAT_DISPONIVEL)

    End Sub

    Private Sub txTipo_Change() Handles txTipo.Change
        '-- Em inicialização, não faz nada
        If lfLoading Then Exit Sub

        CRTBAR1.CR_SetBotao(crTBBOTAOSALVA, CRTBAR_STAT_DISPONIVEL)
        CRTBAR1.CR_SetBotao(crTBBOTAOCANCELA, CRTBAR_STAT_DISPONIVEL)

    End Sub

End Class
