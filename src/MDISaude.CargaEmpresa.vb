' Drives the main window of the health module: the load sequence, choosing the working company,
' locking and unlocking the module, and the File, Help and exposure-group menus. The load runs in
' a fixed order: start the session, check for updates, load the user's companies, set up the
' options manager, read options, then adjust menus by customer code, database service pack and
' existing tables. Selecting a company sets the shared HSIS session values, which are then copied
' into oModObj and oAudit and saved to the registry. The flags lfLoading, fErroCargaMDI and
' fModuloBloqueado link the load, the company choice and closing the window.
Option Strict Off
Option Explicit On

Imports System.ComponentModel
Imports VBLibrary.VB6Methods

Partial Friend Class MDISaude
    Inherits VBLibrary.VB6MdiForm

    ''' <summary>
    ''' Menu entries and separators that the load hides or shows: the CIPA separator depends on two
    ''' tables existing, the 021 to 024 entries are always hidden, and mnuRelOpc_009 only appears
    ''' for one customer code.
    ''' </summary>
    Public WithEvents mnuCadOpcCipa_005 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuCadOpc_021 As VBLibrary.VB6Menu
    Public WithEvents mnuCadOpc_022 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuCadOpc_023 As VBLibrary.VB6Menu
    Public WithEvents mnuCadOpc_024 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuRelOpc_009 As System.Windows.Forms.ToolStripSeparator

    Public Event ExibeResumoVcto As ExibeResumoVctoEventHandler


    Private Sub cbEmpresa_Click() Handles cbEmpresa.Click

        ' The company panel is blanked first so that it stays empty if starting the company fails
        ' below.
        StBar.Panels(2).Text = ""  ' Deixa área de empresa no rodapé em branco
        cbEmpresa.ListIndex = cbEmpresa.SelectedIndex

        ' The combo entry is expected to look like "code - name" and is split at the first hyphen,
        ' so "01 - Matriz" gives code "01" and name "Matriz". Any later hyphens stay in the name.
        HSIS.CodEmpresa = Trim(Strings.Left(cbEmpresa.Text, InStr(cbEmpresa.Text, "-") - 1))
        HSIS.NomeEmpresa = Trim(Mid(cbEmpresa.Text, InStr(cbEmpresa.Text, "-") + 1))

        If Not CR_f77IniciaEmpresa() Then Exit Sub
        StBar.Panels(2).Text = HSIS.CodEmpresa & "-" & HSIS.NomeEmpresa
        ' Saves the chosen company code under "UltimaSelecao" beneath HKEY_LOCAL_MACHINE\SOFTWARE,
        ' in a subkey for the current HSIS.VERSAO.
        Dim oRegAtualSel As CRRegMgr80.CRRegistry
        oRegAtualSel = oRegistry
        With oRegAtualSel
            .CR_HKEY = CRRegMgr80.crEnumTipoHKEY.crHKEY_LOCAL_MACHINE
            .CR_PermanentKey = "SOFTWARE"
            .CR_SubKey = "Mitadex\" & HSIS.VERSAO
            Dim fErroRegistroAtual As Boolean = .CR_GravaValor("UltimaSelecao", "Empresa", HSIS.CodEmpresa)
        End With

        ' Data and audit objects take the new company, station and restriction type before the
        ' access check, so the following calls work on the chosen company.
        With oModObj
            .CR_NroWSAtual = HSIS.NroEstacao
            .CR_CodEmpresa = HSIS.CodEmpresa
            .CR_TipoRestricao = oSegMgr.CR_TipoRestricao(HSIS.CodEmpresa)
        End With

        oAudit.CR_aCodEmpresa = HSIS.CodEmpresa
        ' Status -1 is tried first and falls back to 0 when the access check fails. Unlocking the
        ' module uses the same pair.
        sSetStatus(-1)

        If Not O_fVerificaAcesso() Then sSetStatus(0)

        CR77Lib.fVerificaChaveCripto()

        picSelEmp.Visible = False

        ' Skipped during the form load. A running background worker, the one that checks EPIs
        ' nearing expiry, is cancelled. The loop pumps messages until it stops, then restarts it
        ' so it works on the new company. A worker that is idle is not started here.
        If Not lfLoading Then
            DoEvents6()
            If BackgroundWorker1.IsBusy Then
                If BackgroundWorker1.WorkerSupportsCancellation Then
                    BackgroundWorker1.CancelAsync()
                    Do Until Not BackgroundWorker1.IsBusy()
                        DoEvents6()
                    Loop
                    DoEvents6()
                    BackgroundWorker1.RunWorkerAsync()
                End If
            End If
        End If
    End Sub

    Private Sub cmdFecha_Click() Handles cmdFecha.Click

        picSelEmp.Visible = False
        ' Reopens the toolbar route to the company picker after the panel is closed without
        ' choosing.
        Toolbar.Buttons("EMPRESA").Enabled = True

    End Sub

    Private Sub MDIForm_Load() Handles MyBase.Load
        Dim Cancel As Short
        Dim sEMailResp As String = ""
        Dim pFinalStr As Short
        Dim pFinalVersao As Short
        Dim pDBVersao As String = ""

        On Error GoTo TrataErro

        ' Stays True until the end of a successful load, so a company selection made during the
        ' load does not restart the background worker.
        lfLoading = True

        CR_s76SetMDI(Me)

        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized

        fErroCargaMDI = False

        mnuArqOpc(4).Checked = HSIS.MostraTituloTBar

        Call sSetStatus(0)

        gsCommand = ""

        ' Cancel is reused to hold each step's status code. Here it carries the previous-instance
        ' flag into session start.
        Cancel = VisualBasic6_Support.App6.PrevInstance
        If Not CR_f77Inicializa(Cancel, Command(), HSIS.NroModulo) Then GoTo Erro_Inicia

        Cancel = CR_f77VerificaAtualizacao()
        ' The update check must return 0 or 1. Any other value ends the load.
        If Cancel < 0 Or Cancel > 1 Then
            GoTo Erro_Inicia
        ElseIf Not CR_f76CarregaEmpresasUsuario() Then
            GoTo Erro_Inicia
        End If

        fBuscaChaveClienteNaMitadex()

        ' Shows the licence version in the status bar, with "777" replaced by "800".
        StBar.Panels(4).Text = "Versão: " & gVersaoLicenca.Replace("777", "800")

        Cancel = CR_f77CarregaCustomizacoes()

        VisualBasic6_Support.App6.HelpFile = CR_f76SetCaminhoAjuda("CRSau77.chm")

        Call setaHelpContextID(Me)

        ' The options manager takes connection, module and user details from the session before
        ' CR_Inicializa. If that fails, the load stops.
        With oOpcMgr
            .CR_Conexao = HSIS.BDConexao
            .CR_NroModulo = HSIS.NroModulo
            .CR_NomeModulo = CR_vModulo(HSIS.NroModulo).Nome
            .CR_ClasseBD = HSIS.BDClasse
            .CR_UserNivel = HSIS.UsrNivel
            .CR_NomeComputador = HSIS.NomeEstacao
            .CR_UserID = UCase(HSIS.UsrNome)
            .CR_AuditAtiva = HSIS.GeraTrilha
            If Not .CR_Inicializa() Then GoTo Erro_Inicia
        End With

        O_sCarregaOpcoes()

        ' The company-level eSocial parameter, converted with Val, becomes the second argument of
        ' the branch-level lookup. Val turns a non-numeric result into 0.
        gTipoAmbAtualeSocial = Val(oModObj.CR_f77GetParamFilialESocial(HSIS.CodEmpresa, Val(oModObj.CR_f77GetParamEmpESocial(HSIS.CodEmpresa, 1)), 630))

        fModuloBloqueado = False

        StBar.Panels(3).Text = "ATIVO"
        ' Tag "D" marks the unlocked state that mnuArqOpc_click tests before locking.
        mnuArqOpc(3).Tag = "D"
        mnuExmOpcConv(3).Visible = False
        mnuRelOpc(8).Visible = False
        mnuRelOpc_009.Visible = False

        Select Case HSIS.CustomID

            Case "CST0068"

                mnuExmOpcConv(1).Caption = "Exames Pendentes"

            Case "DMS0000",
                 "CST0080",
                 "CST0092"

                mnuExmOpcConv(3).Visible = True

                oFAD.CR_fGetParamGEF(1, HSIS.CodEmpresa, 0, 3000, sEMailResp)
                ' The empty check runs first, so the comparison with the number 1 never sees an
                ' empty string. Under Option Strict Off, "1" matches.
                If sEMailResp <> "" Then
                    If sEMailResp = 1 Then
                        sEnviaEmail()
                    End If
                End If

            Case "CST0152"

                mnuRelOpc(8).Visible = True
                mnuRelOpc_009.Visible = True

        End Select

        ' Missing columns only show a warning naming the update service to run. The load carries
        ' on.
        If Not oModObj.CR_f77ExisteColunaTabela("EXAME_MEDICO", "exmExmMedCplMenor18") Then
            MsgBox6("Por favor, execute o serviço de atualização 638", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Crítica")
        End If

        If Not oModObj.CR_f77ExisteColunaTabela("EXAME_MEDICO_PESSOA", "expESCodCNES") Then
            MsgBox6("Por favor, execute o serviço de atualização 675", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Crítica")
        End If

        If Not oModObj.CR_f77ExisteColunaTabela("EXAME_MEDICO_PESSOA", "expESTipoProcRealizado") Then
            MsgBox6("Por favor, execute o serviço de atualização 699", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Crítica")
        End If


        Dim sValorPortal As String
        sValorPortal = ""
        oFAD.CR_fGetOpcaoModulo(9, 26, sValorPortal)
        ' Module option 9/26 equal to "1" hides toolbar button 99.
        If sValorPortal.Trim = "1" Then
            Me.Toolbar_Button99.Visible = False
        End If

        'Para sabeer qual a versão do banco de dados
        'Espera-se algo como "sysMitadexCRM77SP22(8.0.5823)", algo parecido deve 
        'estar no banco que será atualizado
        pDBVersao = oModObj.CR_f76GetDBVersao
        'Agora, pega as informações que queremos e as coloca em variáveis
        pFinalStr = InStr(pDBVersao, "SP", CompareMethod.Binary)
        ' With the comment's example, "SP" is found and ")" is searched from there. Mid takes
        ' "22(8.0.5823", and Val stops at "(", giving 22. With no "SP", pSP stays 0.
        Dim pSP As Short
        If pFinalStr > 0 Then
            pFinalVersao = InStr(CInt(pFinalStr), pDBVersao, ")", CompareMethod.Binary)
            pSP = Val(Mid(pDBVersao, pFinalStr + 2, pFinalVersao - (pFinalStr + 2)))
        End If

        ' Customer DMS0000 or service pack 20 and above shows menu entry 17 instead of 11.
        If HSIS.CustomID = "DMS0000" Or pSP >= 20 Then
            mnuCadOpc(17).Visible = True
            mnuCadOpc(11).Visible = False
        Else
            mnuCadOpc(17).Visible = False
            mnuCadOpc(11).Visible = True
        End If

        ' The CIPA entries are shown only when both SAU_CIPA_DIMEN and SAU_CIPA_GRUPO exist.
        If fSeJaExisteTabela("SAU_CIPA_DIMEN") = False Or fSeJaExisteTabela("SAU_CIPA_GRUPO") = False Then
            Me.mnuCadOpcCipa_005.Visible = False
            Me.mnuCadOpcCipa(6).Visible = False
            Me.mnuCadOpcCipa(7).Visible = False
        Else
            Me.mnuCadOpcCipa_005.Visible = True
            Me.mnuCadOpcCipa(6).Visible = True
            Me.mnuCadOpcCipa(7).Visible = True
        End If

        ' Exam menu entry 10 needs service pack 24 or later.
        If pSP >= 24 Then
            mnuExmOpc(10).Visible = True
        Else
            mnuExmOpc(10).Visible = False
        End If


        Select Case HSIS.CustomID
            Case "CST0027", "CST0059", "CST0255", "CST0226", "CST0258", "CST0260", "CST0248", "CST0264", "CST0261"
                O_Opcoes.TipoGHE = 2 ' Indica que é GSE
        End Select

        ' Verifica o vencimento dos CAs

        Cancel = oModObj.CR_fVerifVctoCA(1, O_Opcoes.DiasVctoCA)


        ' A result of 1 from mode 1 means CAs expire within DiasVctoCA days. This is audited, then
        ' the user is asked, with No as default, and Yes runs mode 2.
        If Cancel = 1 Then
            oAudit.CR_Registra("Aviso - Vencimento de CA próximo")

            If MsgBox6("Há vencimento de Certificado de Aprovação nos próximos " & O_Opcoes.DiasVctoCA & " dias! " & "Você deseja verificar a lista agora?", _
            MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "Aviso") = MsgBoxResult.Yes Then
                Cancel = oModObj.CR_fVerifVctoCA(2, O_Opcoes.DiasVctoCA)
            End If
        End If

        'Oculta essas opções, pois estão em andamento
        mnuCadOpc_021.Visible = False
        mnuCadOpc_022.Visible = False
        mnuCadOpc_023.Visible = False
        mnuCadOpc_024.Visible = False

        lfLoading = False

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

        Me.Show(0, Nothing)

        ' Leaving here keeps the success path out of the error labels below.
        Exit Sub

TrataErro:

        ' After showing the error, control falls through into Erro_Inicia.
        Cancel = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Carga da MDI", 0)

Erro_Inicia:

        ' Setting this makes QueryUnload skip the closing confirmation, so the Unload6 below
        ' closes without a prompt.
        fErroCargaMDI = True
        VisualBasic6_Support.Screen6.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

        Unload6(Me)

    End Sub

    Private Sub MDIForm_QueryUnload(ByRef Cancel As Short, ByRef UnloadMode As Short) Handles Me.QueryUnload

        ' A locked module refuses to close, whatever the unload mode.
        If fModuloBloqueado Then
            MsgBox6("Desbloqueie o Módulo para encerrar!", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Aviso")
            Cancel = -1
            Exit Sub
        End If

        If fErroCargaMDI Then
        Else
            ' Outside a failed load, the user's answer to the confirmation sets Cancel.
            Cancel = CR_f76ConfirmaEncerramento()
        End If

    End Sub

    Private Sub MDIForm_Unload(ByRef Cancel As Short) Handles Me.Unload

        ' Errors are ignored so that closing the customisations and the connection still runs.
        On Error Resume Next

        If BackgroundWorker1.IsBusy Then
            If BackgroundWorker1.WorkerSupportsCancellation Then
                ' If the user declines, Cancel = 1 keeps the form and the connection open. If the
                ' user agrees, the worker is cancelled and awaited before the connection closes.
                If MessageBox.Show("O sistema está verificando os EPIs próximos ao vencimento. Deseja realmente encerrar o módulo?", "Aviso", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then
                    BackgroundWorker1.CancelAsync()
                    Do Until Not BackgroundWorker1.IsBusy()
                        DoEvents6()
                    Loop
                    DoEvents6()
                Else
                    Cancel = 1
                    Exit Sub
                End If
            End If
        End If

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        CR_s77FechaCustomizacoes()
        HSIS.BDConexao.Close()
        HSIS.BDConexao = Nothing

    End Sub

    ''' <summary>
    ''' The customer key of the installation, which the load's customer switches (and
    ''' CR_f77CarregaCustomizacoes) go by. It is the CustomID of the settings file, already read
    ''' into HSIS.CustomID by CR_f77BuscaConfiguracao, so there is nothing further to fetch; "0"
    ''' means no customer-specific behaviour.
    ''' </summary>
    Private Function fBuscaChaveClienteNaMitadex() As String
        ' The call in the load discards this value.
        fBuscaChaveClienteNaMitadex = Trim(HSIS.CustomID)
    End Function

    Private Sub mnuAjuOpc_click(ByRef Index As Short)

        On Error Resume Next

        Select Case Index

            Case 0 : CR_s77ObtemAjuda(VisualBasic6_Support.App6.HelpFile)

            ' Hides the company panel before opening session info as a modal dialog.
            Case 2 : picSelEmp.Visible = False : f77InfoSessao.Show(1, Nothing)

        End Select

    End Sub

    Private Sub mnuArqOpc_click(ByRef Index As Short)

        Select Case Index

            Case 0 'Mudar Empresa

                ' A company change needs every child form closed, because they work on the current
                ' company.
                If Not Me.ActiveForm Is Nothing Then
                    MsgBox6("Feche todas as telas para selecionar Empresa!", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Seleção")
                    Exit Sub
                End If

                picSelEmp.Visible = True
                ' Status 0 holds until a company is chosen in cbEmpresa_Click.
                sSetStatus(0)

            Case 2 'Troca de Senha

                If Not oLogin.CR_TrocaSenha(HSIS.UsrNome) Then Exit Sub
                oAudit.CR_Registra("Troca de Senha")

            Case 3 'Bloqueia/Desbloqueia Modulo

                ' "D" means unlocked, so this branch locks. It disables changing company, changing
                ' the password and the title option, and leaves only this entry to unlock.
                If CObj(FMDI).mnuArqOpc(3).Tag = "D" Then
                    If Not FMDI.ActiveForm Is Nothing Then
                        MsgBox6("Feche todas as telas para bloquear o Módulo!", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Seleção")
                        Exit Sub
                    End If
                    sSetStatus(0)

                    With CObj(FMDI)
                        .mnuArqOpc(0).Enabled = False
                        .mnuArqOpc(3).Enabled = True
                        .mnuArqOpc(2).Enabled = False
                        .mnuArqOpc(4).Enabled = False
                        .mnuArqOpc(3).Caption = "&Desbloqueia Módulo..."
                        .mnuArqOpc(3).Tag = "B"
                    End With

                    picSelEmp.Visible = False

                    Toolbar.Buttons("EMPRESA").Enabled = False
                    StBar.Panels(3).Text = "BLOQUEADO"
                    fModuloBloqueado = True
                Else
                    Dim oLoginSenha As CRLgnMgr80.CRPerfil
                    ' Unlocking needs an internal login. No profile or an empty user ID leaves the
                    ' module locked.
                    oLoginSenha = oLogin.CR_LoginInterno(HSIS.UsrNome)
                    If oLoginSenha Is Nothing Then Exit Sub
                    If oLoginSenha.CR_UserID = "" Then Exit Sub
                    sSetStatus(-1)
                    If Not O_fVerificaAcesso() Then sSetStatus(0)
                    With CObj(FMDI)
                        .mnuArqOpc(3).Caption = "&Bloqueia Módulo..."
                        .mnuArqOpc(3).Tag = "D"
                        .mnuArqOpc(0).Enabled = True
                        .mnuArqOpc(3).Enabled = True
                        .mnuArqOpc(2).Enabled = True
                        .mnuArqOpc(4).Enabled = True
                        fModuloBloqueado = False
                    End With

                    StBar.Panels(3).Text = "ATIVO"

                End If

            ' Toggles the menu check and keeps HSIS.MostraTituloTBar in step with it. The load
            ' reads it back at startup.
            Case 4 : mnuArqOpc(4).Checked = Not mnuArqOpc(4).Checked : HSIS.MostraTituloTBar = mnuArqOpc(4).Checked

            Case 6 : Unload6(Me)

            Case 1 'Mudar Módulo

            Case 5 'Escolha de Impressora

        End Select

    End Sub

    Private Sub mnuCadGSEOpc_Click(ByRef Index As Short)

        On Error GoTo trataerro
        ' The hourglass is reset on both the normal path and the error path.
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        Select Case Index

            ' Both screens open non-modal, so this handler returns right away.
            Case 0 : f77GSELotacao.Show(0, Nothing)

            Case 1 : f77GSECargo.Show(0, Nothing)

        End Select

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

        Exit Sub
trataerro:
        oErr.CR_TrataErros(Err.Number, ErrorToString, 0, "Grupos Semelhantes de Exposição")
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

    End Sub

End Class
