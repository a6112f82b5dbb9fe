Imports System.IO
Imports CR77LibLogin
Imports Xunit

''' <summary>
''' The jobs of the main window: Arquivo, Opções, Customização, Ajuda, its toolbar, the menu access
''' and the jobs it runs by itself at load, on show and on its timer.
''' </summary>
Public Class MainWindowTests
    ''' <summary>
    ''' xUnit builds a new instance for each test, so Sessao.BaseDaClasse runs before every test
    ''' here.
    ''' </summary>
    Public Sub New()
        Sessao.BaseDaClasse(Me)
    End Sub


    <Fact>
    Public Sub EmpresaChosenIsSavedAndLoadedAndNeedsTheScreensClosed()
        ' Company 014 is inserted before Reabre, so the reopened window's company list holds it.
        Executa("INSERT INTO EMPRESA (empCodEmpresa, empRazaoSocial) VALUES ('014', 'Empresa Quatorze')")
        Dim m As Saude.MDISaude = Principal.Reabre()
        Try
            CRStubs.DialogAnswers.Shown.Clear()
            ' mnuCadOpc(4) opens f76DoencasCadastro. While that screen is open, Toolbar_Button2
            ' only shows the "Feche todas as telas" message, and the company panel stays hidden.
            m.mnuCadOpc(4).PerformClick()
            m.Toolbar_Button2.PerformClick()
            Assert.Contains("Feche todas as telas para selecionar Empresa!", String.Join(" | ", CRStubs.DialogAnswers.Shown))
            Assert.False(m.picSelEmp.Visible)
            VBLibrary.VB6Methods.Unload6(Saude.My.MyProject.Forms.f76DoencasCadastro)
            ' DoEvents pumps the messages left by the unload before the button is tried again.
            Application.DoEvents()

            ' With no screen open, the company panel shows and mnuCadastros stays disabled until a
            ' choice is made. Setting ListIndex to Item's index for 014 applies the company to
            ' HSIS, status panel 2, CR77Lib.P_EmpExMed and the saved last choice read by
            ' UltimaEmpresa, and it gives the menus back.
            m.Toolbar_Button2.PerformClick()
            Assert.True(m.picSelEmp.Visible)
            Assert.False(m.mnuCadastros.Enabled)
            m.cbEmpresa.ListIndex = Principal.Item(m, "014")
            Assert.Equal("014", HSIS.CodEmpresa)
            Assert.Equal("Empresa Quatorze", HSIS.NomeEmpresa)
            Assert.Equal("014-Empresa Quatorze", m.stBar.Panels(2).Text)
            Assert.Equal("014", CR77Lib.P_EmpExMed)
            Assert.Equal("014", Principal.UltimaEmpresa())
            Assert.False(m.picSelEmp.Visible)
            Assert.True(m.mnuCadastros.Enabled)
            ' Picking the current company again from the list gives the menus back.
            m.Toolbar_Button2.PerformClick()
            Assert.False(m.mnuCadastros.Enabled)
            ' 014 is still the selected item, so the pick is raised directly.
            ' ComboBox.OnSelectionChangeCommitted is protected, so it is reached by reflection
            ' with instance and non-public flags, and the list is dropped down around the call as
            ' it would be during a user's pick.
            m.cbEmpresa.DroppedDown = True
            GetType(ComboBox).GetMethod("OnSelectionChangeCommitted", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(m.cbEmpresa, {EventArgs.Empty})
            m.cbEmpresa.DroppedDown = False
            Assert.False(m.picSelEmp.Visible)
            Assert.True(m.mnuCadastros.Enabled)
            ' The next start takes the company chosen last.
            Assert.True(CR_f77BootUp())
            Assert.Equal("014", HSIS.CodEmpresa)
        Finally
            ' Finally switches back to company 001, which later tests expect; the asserts after
            ' End Try check that the switch took.
            m.Toolbar_Button2.PerformClick()
            m.cbEmpresa.ListIndex = Principal.Item(m, "001")
        End Try
        Assert.Equal("001", HSIS.CodEmpresa)
        Assert.Equal("001", CR77Lib.P_EmpExMed)
    End Sub

    <Fact>
    Public Sub AlteraSenhaChecksTheCurrentOneAndAudits()
        Dim m As Saude.MDISaude = Sessao.MDI()
        ' The stored password is read before any change, so Finally can write back the exact
        ' stored value.
        Dim sSenha As String = CStr(Sessao.Valor("SELECT Senha FROM SIS_USUARIO WHERE CodUsuario = 'SAUDE'"))
        CRStubs.DialogAnswers.Shown.Clear()
        ' Each queued answer is the current and the new password joined by "|". With a wrong
        ' current password, the dialog shows "Senha atual inválida!" and the stored value stays.
        ' With "saude" the password changes, and exactly one 'Troca de Senha' audit row must then
        ' exist, so the table must hold none beforehand.
        CRStubs.DialogAnswers.Queue.Enqueue("errada|nova14x")
        m.mnuArqOpc(2).PerformClick()
        Assert.Contains("Senha atual inválida!", String.Join(" | ", CRStubs.DialogAnswers.Shown))
        Assert.Equal(sSenha, CStr(Sessao.Valor("SELECT Senha FROM SIS_USUARIO WHERE CodUsuario = 'SAUDE'")))
        Try
            CRStubs.DialogAnswers.Queue.Enqueue("saude|nova14x")
            m.mnuArqOpc(2).PerformClick()
            Assert.NotEqual(sSenha, CStr(Sessao.Valor("SELECT Senha FROM SIS_USUARIO WHERE CodUsuario = 'SAUDE'")))
            Assert.Equal(1, CInt(Sessao.Valor("SELECT COUNT(*) FROM SIS_AUDITORIA WHERE Texto = 'Troca de Senha'")))
        Finally
            Executa("UPDATE SIS_USUARIO SET Senha = ? WHERE CodUsuario = 'SAUDE'", sSenha)
        End Try
    End Sub

    <Fact>
    Public Sub BloqueiaModuloLocksUntilTheUserLogsInAgain()
        Dim m As Saude.MDISaude = Sessao.MDI()
        CRStubs.DialogAnswers.Shown.Clear()
        ' mnuArqOpc(3) toggles the lock. The first click locks and renames the item to
        ' "Desbloqueia Módulo..."; while locked, each click takes a "user|password" answer from
        ' the queue.
        m.mnuArqOpc(3).PerformClick()
        Try
            Assert.Equal("BLOQUEADO", m.stBar.Panels(3).Text)
            Assert.Equal("&Desbloqueia Módulo...", m.mnuArqOpc(3).Caption)
            Assert.False(m.mnuArqOpc(0).Enabled)
            Assert.False(m.mnuCadastros.Enabled)
            Assert.False(m.Toolbar_Button2.Enabled)
            ' Sair is refused while locked.
            m.Toolbar_Button1.PerformClick()
            Assert.Contains("Desbloqueie o Módulo para encerrar!", String.Join(" | ", CRStubs.DialogAnswers.Shown))
            Assert.True(m.Visible)
            ' A wrong password leaves it locked.
            CRStubs.DialogAnswers.Queue.Enqueue("SAUDE|errada")
            m.mnuArqOpc(3).PerformClick()
            Assert.Equal("BLOQUEADO", m.stBar.Panels(3).Text)
        Finally
            ' Finally queues SAUDE's correct password and clicks again, so the window ends
            ' unlocked even when an assert inside fails. The checks after End Try confirm that the
            ' caption and menus came back.
            CRStubs.DialogAnswers.Queue.Enqueue("SAUDE|saude")
            m.mnuArqOpc(3).PerformClick()
        End Try
        Assert.Equal("ATIVO", m.stBar.Panels(3).Text)
        Assert.Equal("&Bloqueia Módulo...", m.mnuArqOpc(3).Caption)
        Assert.True(m.mnuArqOpc(0).Enabled)
        Assert.True(m.mnuCadastros.Enabled)
    End Sub

    <Fact>
    Public Sub MostraTitulosToolbarGivesTheScreensTheirCaptions()
        Dim m As Saude.MDISaude = Sessao.MDI()
        ' The setting is saved first because each click on mnuArqOpc(4) flips it. The check mark
        ' follows the setting, and a screen opened afterwards shows "Incluir" on its INCLUI button
        ' when the setting is on and "Inc" when it is off. The click in Finally flips it back to
        ' bAntes.
        Dim bAntes As Boolean = HSIS.MostraTituloTBar
        m.mnuArqOpc(4).PerformClick()
        Try
            Assert.NotEqual(bAntes, HSIS.MostraTituloTBar)
            Assert.Equal(HSIS.MostraTituloTBar, m.mnuArqOpc(4).Checked)
            m.mnuCadOpc(4).PerformClick()
            Dim f As Saude.f76DoencasCadastro = Saude.My.MyProject.Forms.f76DoencasCadastro
            Assert.Equal(If(HSIS.MostraTituloTBar, "Incluir", "Inc"), f.CRTBAR1.Botao("INCLUI").Text)
            VBLibrary.VB6Methods.Unload6(f)
        Finally
            m.mnuArqOpc(4).PerformClick()
        End Try
        Assert.Equal(bAntes, HSIS.MostraTituloTBar)
    End Sub

    <Fact>
    Public Sub SairAsksAndClosesTheModule()
        Dim m As Saude.MDISaude = Sessao.MDI()
        CRStubs.DialogAnswers.Shown.Clear()
        ' 7 is VB's No answer, so the "Deseja encerrar o módulo?" question leaves the window shown
        ' and the connection open. With 6 (Yes), mnuArqOpc(6) disposes the window and
        ' HSIS.BDConexao becomes Nothing; Fecha, called by Reabre, then opens it again through
        ' CR_f77AbreConexao.
        CRStubs.DialogAnswers.Queue.Enqueue(7)
        m.Toolbar_Button1.PerformClick()
        Assert.Contains("Deseja encerrar o módulo?", String.Join(" | ", CRStubs.DialogAnswers.Shown))
        Assert.True(m.Visible)
        Assert.NotNull(HSIS.BDConexao)
        CRStubs.DialogAnswers.Queue.Enqueue(6)
        m.mnuArqOpc(6).PerformClick()
        Assert.True(m.IsDisposed)
        Assert.Null(HSIS.BDConexao)
        ' The next start loads without a word.
        CRStubs.DialogAnswers.Shown.Clear()
        m = Principal.Reabre()
        ' A fresh start shows no dialog and comes up unlocked, with panel 3 reading ATIVO.
        Assert.Equal("", String.Join(" | ", CRStubs.DialogAnswers.Shown))
        Assert.Equal("ATIVO", m.stBar.Panels(3).Text)
    End Sub

    <Fact>
    Public Sub OpcoesAreSavedAndReadBack()
        Dim m As Saude.MDISaude = Sessao.MDI()
        Try
            ' AutoAnswer is cleared only around the menu click, while AoAbrirJanela's timer drives
            ' the "Opções" window. The timer types 45 for option 19 and clicks OK, which stores
            ' the value in SIS_MODULO_OPCAO for module 7 and in O_Opcoes.DiasVctoCA.
            CRStubs.DialogAnswers.AutoAnswer = Nothing
            Principal.AoAbrirJanela("Opções", Sub(f) Principal.Opcao(f, 19, "45", True))
            m.mnuOpcoes.PerformClick()
            CRStubs.DialogAnswers.AutoAnswer = 0
            Assert.Equal("45", CStr(Sessao.Valor("SELECT Valor FROM SIS_MODULO_OPCAO WHERE NroModulo = 7 AND NroOpcao = 19")))
            Assert.Equal(45, CInt(Saude.O_SAU.O_Opcoes.DiasVctoCA))
            ' Cancelled, nothing changes.
            CRStubs.DialogAnswers.AutoAnswer = Nothing
            ' Cancelar discards the typed 60, so the loaded value stays 45.
            Principal.AoAbrirJanela("Opções", Sub(f) Principal.Opcao(f, 19, "60", False))
            m.mnuOpcoes.PerformClick()
            CRStubs.DialogAnswers.AutoAnswer = 0
            Assert.Equal(45, CInt(Saude.O_SAU.O_Opcoes.DiasVctoCA))
        Finally
            ' AutoAnswer is also reset here, in case a click threw while it was cleared. The table
            ' value goes back to '0', and O_sCarregaOpcoes reloads the shared options to match it.
            CRStubs.DialogAnswers.AutoAnswer = 0
            Executa("UPDATE SIS_MODULO_OPCAO SET Valor = '0' WHERE NroModulo = 7 AND NroOpcao = 19")
            Saude.O_SAU.O_sCarregaOpcoes()
        End Try
    End Sub

    <Fact>
    Public Sub CustomizacaoIsListedAndRunAndGravaTelaFollowsTheOption()
        ' The marker path is unique per run through a GUID in "N" form (32 hex digits, no
        ' hyphens). The script only writes "ok" to that path, so the file's existence proves the
        ' menu ran the command. The script relies on /bin/sh and chmod.
        Dim sMarca As String = Path.Combine(Path.GetTempPath(), "custom14_" & Guid.NewGuid().ToString("N"))
        Dim sScript As String = sMarca & ".sh"
        File.WriteAllText(sScript, "#!/bin/sh" & vbLf & "echo ok > '" & sMarca & "'" & vbLf)
        ' WaitForExit makes sure the script is executable before any menu can run it.
        Process.Start("chmod", "+x " & sScript).WaitForExit()
        ' Row 14 of module 7 becomes the command of the first custom menu item, whose text is the
        ' row's Descricao.
        Executa("INSERT INTO SIS_CUSTOMIZACAO (NroModulo, NroOrdem, CustomID, Descricao, Comando) VALUES (7, 14, '', 'Rotina Quatorze', ?)", sScript)
        ' With this option 26 row of module 9 set to '1', the reopened window hides
        ' Toolbar_Button99.
        Executa("INSERT INTO SIS_MODULO_OPCAO (NroModulo, NroOpcao, Descricao, Valor) VALUES (9, 26, 'Portal', '1')")
        Try
            Dim m As Saude.MDISaude = Principal.Reabre()
            Assert.Equal("Rotina Quatorze", m.mnuCustomOpc(0).Text)
            Assert.False(m.Toolbar_Button99.Visible)
            m.mnuCustomOpc(0).PerformClick()
            ' The command runs as its own process, so the test polls for the file with Espera's
            ' default of 10 seconds.
            Assert.True(Principal.Espera(Function() File.Exists(sMarca)))
        Finally
            ' File.Delete does not throw for a missing file, so cleanup works even when the script
            ' never ran. The final Reabre rebuilds the menus without the custom row.
            File.Delete(sScript)
            File.Delete(sMarca)
            Executa("DELETE FROM SIS_CUSTOMIZACAO WHERE NroOrdem = 14")
            Executa("DELETE FROM SIS_MODULO_OPCAO WHERE NroModulo = 9 AND NroOpcao = 26")
            Principal.Reabre()
        End Try
    End Sub

    <Fact>
    Public Sub AjudaAndToolbarUtilities()
        Dim m As Saude.MDISaude = Sessao.MDI()
        CRStubs.DialogAnswers.Shown.Clear()
        ' Toolbar_Button6 shows a message naming the help file CRSau77.chm, which is then found in
        ' Shown.
        m.Toolbar_Button6.PerformClick()
        Assert.Contains("CRSau77.chm", String.Join(" | ", CRStubs.DialogAnswers.Shown))

        Dim sTexto As String = Nothing
        ' The handler joins the Text of every top-level control of f77InfoSessao, so the user name
        ' is found whichever control shows it.
        Sessao.AoAbrir(Of Saude.f77InfoSessao)(Sub(d) sTexto = String.Join(" ", d.Controls.Cast(Of Control)().Select(Function(c) c.Text)))
        m.mnuAjuOpc(2).PerformClick()
        Assert.Contains("SAUDE", sTexto)

        ' The queued date answers the dialog that Toolbar_Button4 opens, and the chosen value
        ' lands in CR77Lib.I_dArgRet.
        CRStubs.DialogAnswers.Queue.Enqueue("15/03/2024")
        m.Toolbar_Button4.PerformClick()
        Assert.Equal("15/03/2024", CStr(CR77Lib.I_dArgRet))

        CRStubs.DialogAnswers.Shown.Clear()
        m.Toolbar_Button99.PerformClick()
        Assert.Contains("gravador de tela", String.Join(" | ", CRStubs.DialogAnswers.Shown))

        ' Calculator ids are taken before the click so that only new ones count. Espera polls
        ' until a new one appears, and each new one is killed so that no calculator outlives the
        ' test.
        Dim vAntes As HashSet(Of Integer) = Principal.Calculadoras()
        m.Toolbar_Button5.PerformClick()
        Dim vNovas As New List(Of Integer)
        Assert.True(Principal.Espera(Function()
                                         vNovas = Principal.Calculadoras().Except(vAntes).ToList()
                                         Return vNovas.Count > 0
                                     End Function))
        For Each iPid As Integer In vNovas
            Process.GetProcessById(iPid).Kill()
        Next
    End Sub

    <Fact>
    Public Sub IdleTimerLocksOutsideHoursAndOnIdleAndTheLoginUnlocksWithItsPrivileges()
        ' U14's hours form a one-hour window about twelve hours from now: 13:00 to 14:00 before
        ' noon and 01:00 to 02:00 otherwise. At 09:30 or at 20:15, for instance, the current time
        ' falls outside the window. The password is stored as a 256-bit SHA2 of "u14senha", the
        ' text typed at the later login.
        Executa("INSERT INTO SIS_USUARIO (CodUsuario, Senha, NomeCompleto, Nivel, NomeNivel, PrivilegioNivel, Bloqueado, HoraInicio, HoraFim) " &
                          "VALUES ('U14', SHA2('u14senha', 256), 'Usuário Quatorze', 1, 'Operador', '0000', 0, ?, ?)",
                          If(Now.Hour < 12, "13:00", "01:00"), If(Now.Hour < 12, "14:00", "02:00"))
        ' Four resources of module 7 get privilege '1111'. The checks after U14's login show which
        ' menus these rows, together with PrivilegioNivel '0000', leave enabled.
        Executa("INSERT INTO SIS_USUARIO_PRIVILEGIO (NroModulo, CodUsuario, CodRecurso, Privilegio) VALUES (7, 'U14', 'CADASTRO', '1111'), (7, 'U14', 'DOENCA', '1111'), (7, 'U14', 'OPCEQUIP', '1111'), (7, 'U14', 'EQPCOLAB', '1111')")
        Dim m As Saude.MDISaude = Sessao.MDI()
        Try
            ' Idle beyond the options' minutes: locked; a cancelled login leaves it locked.
            I_TempoMaxInatividade = 1
            Saude.EntradaUsuario.UltimaEntrada = Environment.TickCount - 61000
            CRStubs.DialogAnswers.Queue.Enqueue(2)
            Assert.True(Principal.Espera(Function() m.stBar.Panels(3).Text = "BLOQUEADO", 5000))
            Assert.False(m.mnuArqOpc(0).Enabled)
            Assert.False(m.Toolbar_Button2.Enabled)
            Assert.Equal(1, CInt(Sessao.Valor("SELECT COUNT(*) FROM SIS_AUDITORIA WHERE Texto = 'Módulo bloqueado por limite do tempo de inatividade'")))
            ' Whoever logs in takes the session, with the menus of his privileges.
            I_TempoMaxInatividade = 0
            CRStubs.DialogAnswers.Queue.Enqueue("U14|u14senha")
            Assert.True(Principal.Espera(Function() m.stBar.Panels(3).Text = "ATIVO", 5000))
            Assert.Equal("U14", HSIS.UsrNome)
            Assert.True(m.mnuCadastros.Enabled)
            Assert.True(m.mnuCadOpc(4).Enabled)
            Assert.False(m.mnuCadOpc(0).Enabled)
            Assert.False(m.Toolbar_Button8.Enabled)
            Assert.False(m.mnuRelat.Enabled)
            Assert.True(m.mnuEquipOpc(0).Enabled)
            Assert.False(m.mnuEquipOpc(1).Enabled)
            ' Outside the user's hours it locks at once.
            I_RestricaoHorario = 1
            CRStubs.DialogAnswers.Queue.Enqueue(2)
            Assert.True(Principal.Espera(Function() m.stBar.Panels(3).Text = "BLOQUEADO", 5000))
            Assert.Equal(1, CInt(Sessao.Valor("SELECT COUNT(*) FROM SIS_AUDITORIA WHERE Texto = 'Módulo bloqueado por entrada em horário restrito'")))
        Finally
            ' Finally clears both limits and any unused answers, then logs SAUDE back in and
            ' resets UltimaEntrada to now before Reabre. The two 'Módulo desbloqueado' rows
            ' counted afterwards are U14's unlock and SAUDE's.
            I_TempoMaxInatividade = 0
            I_RestricaoHorario = 0
            CRStubs.DialogAnswers.Queue.Clear()
            CRStubs.DialogAnswers.Queue.Enqueue("SAUDE|saude")
            Assert.True(Principal.Espera(Function() m.stBar.Panels(3).Text = "ATIVO", 5000))
            Saude.EntradaUsuario.UltimaEntrada = Environment.TickCount
            Principal.Reabre()
        End Try
        Assert.Equal("SAUDE", HSIS.UsrNome)
        Assert.Equal(2, CInt(Sessao.Valor("SELECT COUNT(*) FROM SIS_AUDITORIA WHERE Texto = 'Módulo desbloqueado'")))
    End Sub

    <Fact>
    Public Sub DoctorOnlyMenusFollowTheUsersDoctorRecord()
        ' With no SAU_MEDICO row whose smdCodigoUsr is 'SAUDE', exam items 8 and 12 and
        ' Toolbar_Button18 start disabled, while item 6 does not. Adding the row and restarting
        ' enables them; Finally removes the row and restarts again.
        Dim m As Saude.MDISaude = Principal.Reabre()
        Assert.False(m.mnuExmOpc(8).Enabled)
        Assert.False(m.mnuExmOpc(12).Enabled)
        Assert.False(m.Toolbar_Button18.Enabled)
        Assert.True(m.mnuExmOpc(6).Enabled)
        Executa("INSERT INTO SAU_MEDICO (smdCodEmpresa, smdCodMedico, smdCodigoUsr) VALUES ('001', 1401, 'SAUDE')")
        Try
            m = Principal.Reabre()
            Assert.True(m.mnuExmOpc(8).Enabled)
            Assert.True(m.mnuExmOpc(12).Enabled)
            Assert.True(m.Toolbar_Button18.Enabled)
        Finally
            Executa("DELETE FROM SAU_MEDICO WHERE smdCodMedico = 1401")
            Principal.Reabre()
        End Try
    End Sub

    <Fact>
    Public Sub LoadTakesADatabaseVersionWithoutServicePackAsNone()
        ' The version string here has no SP part, yet the window must still load, with
        ' mnuCadOpc(11) visible and mnuCadOpc(17) hidden. Finally restores the full string and
        ' restarts.
        Executa("UPDATE SIS_VERSAO_BD SET Versao = 'SAUDE77'")
        Try
            Dim m As Saude.MDISaude = Principal.Reabre()
            Assert.False(m.IsDisposed)
            Assert.True(m.mnuCadOpc(11).Visible)
            Assert.False(m.mnuCadOpc(17).Visible)
        Finally
            Executa("UPDATE SIS_VERSAO_BD SET Versao = 'SAUDE77SP24(8.0.6000)'")
            Principal.Reabre()
        End Try
    End Sub

    <Fact>
    Public Sub LoadWarnsOfApprovalCertificatesDueWithinTheOptionsDays()
        ' The CA expires 10 days from today and option 19 is set to 30 days, so the expiry falls
        ' inside the warning period; the message quotes the number of days from the option.
        Executa("INSERT INTO EQUIPAMENTO (eqiCodEmpresa, eqiCodEquipamento, eqiDenominacao, eqiTipoEquipamento, eqiNroCA, eqiValidadeCA) " &
                          "VALUES ('001', '14CA', 'Capacete 14', 'EPI', '14140', ?)", Today.AddDays(10))
        Executa("UPDATE SIS_MODULO_OPCAO SET Valor = '30' WHERE NroModulo = 7 AND NroOpcao = 19")
        Try
            CRStubs.DialogAnswers.Shown.Clear()
            ' Reabre(6) queues one Yes for the dialogs of that start, after Fecha's own Yes has
            ' been used. The listing line has two spaces before "CA", and one audit row records
            ' the warning.
            Principal.Reabre(6)
            Dim sVistos As String = String.Join(" | ", CRStubs.DialogAnswers.Shown)
            Assert.Contains("Há vencimento de Certificado de Aprovação nos próximos 30 dias!", sVistos)
            Assert.Contains("14CA - Capacete 14  CA 14140", sVistos)
            Assert.Equal(1, CInt(Sessao.Valor("SELECT COUNT(*) FROM SIS_AUDITORIA WHERE Texto = 'Aviso - Vencimento de CA próximo'")))
        Finally
            Executa("DELETE FROM EQUIPAMENTO WHERE eqiCodEquipamento = '14CA'")
            ' Option 19 goes back to '0' and the options are reloaded, because the reopened window
            ' read the 30.
            Executa("UPDATE SIS_MODULO_OPCAO SET Valor = '0' WHERE NroModulo = 7 AND NroOpcao = 19")
            Saude.O_SAU.O_sCarregaOpcoes()
        End Try
    End Sub

    <Fact>
    Public Sub ShownChecksTheEpisDueSummarisesAndMailsOnceADay()
        ' Luva 14 has validity 30 with eqiTpValidade 1 and was handed to person 1 (Ana Souza,
        ' matrícula 101 in the summary) 25 days ago. The summary and the mail show its due date as
        ' today plus 4 days.
        Executa("INSERT INTO EQUIPAMENTO (eqiCodEmpresa, eqiCodEquipamento, eqiDenominacao, eqiTipoEquipamento, eqiTpValidade, eqiValidadeEquipamento) " &
                          "VALUES ('001', '14EPI', 'Luva 14', 'EPI', 1, 30)")
        Executa("INSERT INTO EQUIPAMENTO_PESSOA (eqpCodEquipamento, eqpCodPessoa, eqpDataEntrega, eqpQuantidade) VALUES ('14EPI', 1, ?, 1)", Today.AddDays(-25))
        ' Ana also holds two EPIs without validity, one read before Luva 14 and one after it; the
        ' risk map of lotação 02 / cargo 002 asks for Capuz 14, which Bruno holds and Carla doesn't.
        Executa("INSERT INTO EQUIPAMENTO (eqiCodEmpresa, eqiCodEquipamento, eqiDenominacao, eqiTipoEquipamento, eqiTpValidade, eqiValidadeEquipamento) " &
                          "VALUES ('001', '14EP0', 'Oculos 14', 'EPI', 1, 0), ('001', '14EPZ', 'Protetor 14', 'EPI', 1, 0), ('001', '14EPA', 'Capuz 14', 'EPI', 1, 30)")
        Executa("INSERT INTO EQUIPAMENTO_PESSOA (eqpCodEquipamento, eqpCodPessoa, eqpDataEntrega, eqpQuantidade) VALUES ('14EP0', 1, ?, 1), ('14EPZ', 1, ?, 1), ('14EPA', 2, ?, 1)",
                Today.AddDays(-10), Today.AddDays(-40), Today.AddDays(-20))
        Executa("INSERT INTO SAU_LOT_CARGO_RISCO (slrCodEmpresa, slrNroFilial, slrCodLotacao, slrCodCargo, slrCodGrupoRisco, slrCodRisco, slrDataRegistro, slrGerRiscoEliminado) VALUES ('001', 1, '02', '002', 1, 14, '2024-01-01', 0)")
        Executa("INSERT INTO SAU_LOT_CARGO_RISCO_EQUIP (sreCodEmpresa, sreNroFilial, sreCodLotacao, sreCodCargo, sreCodGrupoRisco, sreCodRisco, sreDataRegistro, sreCodEquipamento) VALUES ('001', 1, '02', '002', 1, 14, '2024-01-01', '14EPA')")
        ' Option 21 sets 30 days for the EPI warning. Option 18 of module 9 names SAUDE as the
        ' user of the warnings, and the mail goes to saude@localhost. Type '20' with corporate
        ' list C14 and server S14 on localhost port 25 form the mail setup.
        Executa("UPDATE SIS_MODULO_OPCAO SET Valor = '30' WHERE NroModulo = 7 AND NroOpcao = 21")
        Executa("INSERT INTO SIS_MODULO_OPCAO (NroModulo, NroOpcao, Descricao, Valor) VALUES (9, 18, 'Usuário dos avisos', 'SAUDE')")
        Executa("INSERT INTO EML_CADASTRO_EMAIL (CodTipoEmail, Descricao, CodEmailCorp, Habilitado) VALUES ('20', 'Vencimento de EPI', 'C14', 1)")
        Executa("INSERT INTO EML_SERVIDOR (CodServidor, Descricao, Habilitado, SMTP, Porta) VALUES ('S14', 'Servidor 14', 1, 'localhost', '25')")
        Executa("INSERT INTO EML_EMAIL_CORPOR (CodEmailCorp, Sequencia, Email) VALUES ('C14', 1, 'corp14@localhost')")
        ' The files present before the start are set aside so that only the new files are read.
        ' Single requires exactly one summary whose name starts with "Vcto" and exactly one .eml
        ' file.
        Dim vAntes As List(Of String) = Principal.Arquivos()
        Try
            CRStubs.DialogAnswers.Shown.Clear()
            Principal.Reabre(6)
            Assert.Contains("Há vencimento de EPIS Individuais nos próximos 30 dias!", String.Join(" | ", CRStubs.DialogAnswers.Shown))
            Dim sVcto As String = Today.AddDays(4).ToString("dd/MM/yyyy")
            Dim vNovos As List(Of String) = Principal.Arquivos().Except(vAntes).ToList()
            Dim sResumo As String = vNovos.Where(Function(a) Path.GetFileName(a).StartsWith("Vcto")).Select(Function(a) File.ReadAllText(a)).Single()
            Assert.Contains("Matr.: 101 - Ana Souza - EPI Tipo: EPI / Equip.:14EPI - Luva 14 - Vencto: " & sVcto, sResumo)
            Dim sEmail As String = vNovos.Where(Function(a) a.EndsWith(".eml")).Select(Function(a) File.ReadAllText(a)).Single()
            Assert.Contains("To: saude@localhost", sEmail)
            Assert.Contains("Subject: <Mensagem Automática>: Aviso de vencimento de EPIs", sEmail)
            Assert.Contains("Matr.: 101 - Ana Souza - EPI Tipo: EPI / Equip.:14EPI - Luva 14 - Vencto: " & sVcto, sEmail)
            ' No due date, nothing listed: neither the EPIs without validity nor Carla's absent one.
            For Each sTexto As String In {sResumo, sEmail}
                Assert.DoesNotContain("14EPZ", sTexto)
                Assert.DoesNotContain("Carla Mendes", sTexto)
            Next
            ' Carla (person 3) lacks Capuz 14, so her EQUIP_VENC row reads "Ausente" with no
            ' dates. COALESCE turns the NULL dates into "", which makes the joined text
            ' "Ausente||".
            Assert.Equal("Ausente||", CStr(Sessao.Valor("SELECT CONCAT(eqvDenomSituacao, '|', COALESCE(eqvDataEntrega, ''), '|', COALESCE(eqvDataVcto, '')) FROM EQUIP_VENC WHERE eqvCodPessoa = 3 AND eqvCodEquipamento = '14EPA'")))
            ' One EML_AVISO row with person 0 and code 20 records the day's mail. The next start,
            ' with 7 queued, warns again but adds no .eml file.
            Assert.Equal(1, CInt(Sessao.Valor("SELECT COUNT(*) FROM EML_AVISO WHERE emlCodPessoa = 0 AND emlCodAviso = 20")))
            ' The next start of the day warns again but mails no more.
            vAntes = Principal.Arquivos()
            CRStubs.DialogAnswers.Shown.Clear()
            Principal.Reabre(7)
            Assert.Contains("Há vencimento de EPIS Individuais nos próximos 30 dias!", String.Join(" | ", CRStubs.DialogAnswers.Shown))
            Assert.Empty(Principal.Arquivos().Except(vAntes).Where(Function(a) a.EndsWith(".eml")))
        Finally
            ' Cleanup removes the rows of all four codes from each table and reloads the options,
            ' so option 21 is 0 again.
            Executa("DELETE FROM EQUIPAMENTO WHERE eqiCodEquipamento IN ('14EPI', '14EP0', '14EPZ', '14EPA')")
            Executa("DELETE FROM EQUIPAMENTO_PESSOA WHERE eqpCodEquipamento IN ('14EPI', '14EP0', '14EPZ', '14EPA')")
            Executa("DELETE FROM EQUIP_VENC WHERE eqvCodEquipamento IN ('14EPI', '14EP0', '14EPZ', '14EPA')")
            Executa("DELETE FROM SAU_LOT_CARGO_RISCO WHERE slrCodRisco = 14")
            Executa("DELETE FROM SAU_LOT_CARGO_RISCO_EQUIP WHERE sreCodRisco = 14")
            Executa("UPDATE SIS_MODULO_OPCAO SET Valor = '0' WHERE NroModulo = 7 AND NroOpcao = 21")
            Executa("DELETE FROM SIS_MODULO_OPCAO WHERE NroModulo = 9 AND NroOpcao = 18")
            Executa("DELETE FROM EML_CADASTRO_EMAIL WHERE CodTipoEmail = '20'")
            Executa("DELETE FROM EML_SERVIDOR WHERE CodServidor = 'S14'")
            Executa("DELETE FROM EML_EMAIL_CORPOR WHERE CodEmailCorp = 'C14'")
            Saude.O_SAU.O_sCarregaOpcoes()
        End Try
    End Sub

    <Fact>
    Public Sub LoadMailsTheMissingExamsForTheCustomersThatHaveIt()
        ' Type 7 is removed first, so the first start finds no enabled mail type for exams.
        Executa("DELETE FROM EML_CADASTRO_EMAIL WHERE CodTipoEmail = '7'")
        ' Parameter 3000 set to '1' for company 001, and Cliente "DMS0000" set below, are both in
        ' place for this test and both undone in Finally.
        Executa("INSERT INTO SIS_PARAMETRO (CodEmpresa, NroFilial, CodParametro, Valor) VALUES ('001', 0, '3000', '1')")
        Executa("INSERT INTO EXAME_MEDICO (exmCodEmpresa, exmCodExameMedico, exmDenominacao, exmTipoExame) VALUES ('001', '14EX', 'Audiometria 14', 1)")
        Executa("INSERT INTO SAU_EXAME_INDIV (seiCodExameMedico, seiCodPessoa) VALUES ('14EX', 1)")
        ' Required by Ana's lotação and cargo.
        Executa("INSERT INTO EXAME_MEDICO (exmCodEmpresa, exmCodExameMedico, exmDenominacao, exmTipoExame) VALUES ('001', '14LC', 'Acuidade 14', 1)")
        Executa("INSERT INTO SAU_LOT_CARGO_EXAME (sleCodEmpresa, sleNroFilial, sleCodLotacao, sleCodCargo, sleCodExameMedico) VALUES ('001', 1, '01', '001', '14LC')")
        ' Person 2 is made supervisor of persons 1 and 2 and given superv14@localhost, the address
        ' the not-done mails go to.
        Executa("UPDATE PESSOA_FUNC SET pfuCodPessoaSuperv = 2 WHERE pfuCodPessoa = 1")
        Executa("UPDATE PESSOA_PESS SET pesEmail = 'superv14@localhost' WHERE pesCodPessoa = 2")
        ' Bruno turns 18 tomorrow: his periodic exam, done 11 months and 10 days ago, fell due
        ' after the 6 months of the under-18 band.
        Executa("UPDATE PESSOA_FUNC SET pfuCodPessoaSuperv = 2 WHERE pfuCodPessoa = 2")
        Executa("UPDATE PESSOA_FISICA SET pfiDataNascim = ? WHERE pfiCodPessoa = 2", Today.AddYears(-18).AddDays(1))
        Executa("INSERT INTO EXAME_MEDICO (exmCodEmpresa, exmCodExameMedico, exmDenominacao, exmTipoExame) VALUES ('001', '14PI', 'Periódico 14', 1)")
        Executa("INSERT INTO SAU_EXAME_INDIV (seiCodExameMedico, seiCodPessoa) VALUES ('14PI', 2)")
        Executa("INSERT INTO SAU_EXAME_PER_INDIV (sepCodPessoa, sepCodExameMedico, sepExmMedPerMenor18, sepExmMedPer18a45, sepExmMedPerMaior45) VALUES (2, '14PI', 6, 12, 12)")
        Executa("INSERT INTO EXAME_MEDICO_PESSOA (expCodPessoa, expCodExameMedico, expDataExame, expCodEmpresa, expNroFilial, expParecer) VALUES (2, '14PI', ?, '001', 1, '1')", Today.AddMonths(-12).AddDays(20))
        ' His lotação and cargo ask for an exam due by age (code 10): the under-18 band's 6 months
        ' after the last one, done 6 months less 20 days ago, bring it due in 20 days.
        Executa("INSERT INTO EXAME_MEDICO (exmCodEmpresa, exmCodExameMedico, exmDenominacao, exmTipoExame) VALUES ('001', '14CI', 'Espirometria 14', 2)")
        Executa("INSERT INTO SAU_LOT_CARGO_EXAME (sleCodEmpresa, sleNroFilial, sleCodLotacao, sleCodCargo, sleCodExameMedico, sleComplPartExPer, slePeriodExCompl, sleExmMedCplMenor18, sleExmMedCpl18a45, sleExmMedCplMaior45) VALUES ('001', 1, '02', '002', '14CI', 1, 10, 6, 12, 24)")
        Executa("INSERT INTO EXAME_MEDICO_PESSOA (expCodPessoa, expCodExameMedico, expDataExame, expCodEmpresa, expNroFilial, expParecer) VALUES (2, '14CI', ?, '001', 1, '1')", Today.AddMonths(-6).AddDays(20))
        Try
            Sessao.Cliente("DMS0000")
            ' No e-mail type 7 enabled: the user is told and nothing is sent.
            CRStubs.DialogAnswers.Shown.Clear()
            Dim vAntes As List(Of String) = Principal.Arquivos()
            Principal.Reabre()
            Assert.Contains("Nenhum tipo de e-mail habilitado para o tipo de Email (7 - Vencimento Exame)!", String.Join(" | ", CRStubs.DialogAnswers.Shown))
            ' With the type missing, the start must write no file at all.
            Assert.Empty(Principal.Arquivos().Except(vAntes))

            Executa("INSERT INTO EML_CADASTRO_EMAIL (CodTipoEmail, Descricao, CodEmailCorp, Habilitado) VALUES ('7', 'Vencimento de Exame', 'C14', 1)")
            Principal.Reabre()
            ' The second start sends four mails: 14PI overdue and 14CI due for Bruno, and 14EX and
            ' 14LC not done for Ana. Each mail is found by the exam code it contains and must be
            ' the only mail with that code.
            Dim vEmails As List(Of String) = Principal.Arquivos().Except(vAntes).Select(Function(a) File.ReadAllText(a)).ToList()
            Assert.Equal(4, vEmails.Count)
            Assert.Contains("Assunto: Exame médico vencido - Bruno Lima", vEmails.Single(Function(t) t.Contains("14PI")))
            Assert.Contains("Assunto: Exame médico a vencer - Bruno Lima", vEmails.Single(Function(t) t.Contains("14CI")))
            ' The expected date repeats the seed's AddMonths(-6).AddDays(20) and then adds 6
            ' months, so month-end clamping in AddMonths gives the same day as the seeded exam
            ' date plus 6 months.
            Assert.Contains("Exame: 14CI  vencimento em " & Today.AddMonths(-6).AddDays(20).AddMonths(6).ToString("dd/MM/yyyy"), vEmails.Single(Function(t) t.Contains("14CI")))
            For Each sExame As String In {"14EX", "14LC"}
                Dim sEmail As String = vEmails.Single(Function(t) t.Contains(sExame))
                Assert.Contains("Para: superv14@localhost", sEmail)
                Assert.Contains("Assunto: Exame médico não realizado - Ana Souza", sEmail)
                ' Each not-done mail leaves one SAU_CTL_EML_EXAME row with TipoVcto 0 for Ana.
                Assert.Equal(1, CInt(Sessao.Valor("SELECT COUNT(*) FROM SAU_CTL_EML_EXAME WHERE CodExameMedico = '" & sExame & "' AND CodPessoa = 1 AND TipoVcto = 0")))
            Next
        Finally
            ' Cliente "0" and the seeded birth date, supervisors and e-mail are put back before
            ' the final Reabre.
            Sessao.Cliente("0")
            Executa("DELETE FROM SIS_PARAMETRO WHERE CodParametro = '3000'")
            Executa("DELETE FROM SAU_EXAME_INDIV WHERE seiCodExameMedico = '14EX'")
            Executa("DELETE FROM EXAME_MEDICO WHERE exmCodExameMedico IN ('14EX', '14LC', '14PI', '14CI')")
            Executa("DELETE FROM SAU_EXAME_INDIV WHERE seiCodExameMedico = '14PI'")
            Executa("DELETE FROM SAU_EXAME_PER_INDIV WHERE sepCodExameMedico = '14PI'")
            Executa("DELETE FROM EXAME_MEDICO_PESSOA WHERE expCodExameMedico IN ('14PI', '14CI')")
            Executa("DELETE FROM SAU_CTL_EML_EXAME WHERE CodExameMedico IN ('14PI', '14CI')")
            Executa("UPDATE PESSOA_FISICA SET pfiDataNascim = '1990-07-22' WHERE pfiCodPessoa = 2")
            Executa("DELETE FROM SAU_LOT_CARGO_EXAME WHERE sleCodExameMedico IN ('14LC', '14CI')")
            Executa("DELETE FROM EML_CADASTRO_EMAIL WHERE CodTipoEmail = '7'")
            Executa("UPDATE PESSOA_FUNC SET pfuCodPessoaSuperv = NULL WHERE pfuCodPessoa IN (1, 2)")
            Executa("UPDATE PESSOA_PESS SET pesEmail = NULL WHERE pesCodPessoa = 2")
            Principal.Reabre()
        End Try
    End Sub

    ''' <summary>
    ''' A load whose exam check stops on an error (answered Abort) still mails the notices it has
    ''' recorded before it, as their control records keep later loads from mailing them.
    ''' </summary>
    <Fact>
    Public Sub LoadMailsTheNoticesRecordedBeforeAnError()
        ' Type 7 is enabled with corporate list C15 and parameter 3000 is set, so the exam check
        ' runs at the start under Cliente "DMS0000".
        Executa("DELETE FROM EML_CADASTRO_EMAIL WHERE CodTipoEmail = '7'")
        Executa("INSERT INTO EML_CADASTRO_EMAIL (CodTipoEmail, Descricao, CodEmailCorp, Habilitado) VALUES ('7', 'Vencimento de Exame', 'C15', 1)")
        Executa("INSERT INTO SIS_PARAMETRO (CodEmpresa, NroFilial, CodParametro, Valor) VALUES ('001', 0, '3000', '1')")
        ' Ana never did her exam; Bruno's exam is due by the time since admission (code 9), but he has
        ' no contract start, which stops the check with an error.
        Executa("INSERT INTO EXAME_MEDICO (exmCodEmpresa, exmCodExameMedico, exmDenominacao, exmTipoExame) VALUES ('001', '15EX', 'Audiometria 15', 1), ('001', '15SP', 'Acuidade 15', 2)")
        Executa("INSERT INTO SAU_EXAME_INDIV (seiCodExameMedico, seiCodPessoa, seiComplPartExPer, seiPeriodExCompl) VALUES ('15EX', 1, 0, NULL), ('15SP', 2, 1, 9)")
        Executa("UPDATE PESSOA_FUNC SET pfuDtInicioContrato = NULL WHERE pfuCodPessoa = 2")
        Executa("INSERT INTO EXAME_MEDICO_PESSOA (expCodPessoa, expCodExameMedico, expDataExame, expCodEmpresa, expNroFilial, expParecer) VALUES (2, '15SP', ?, '001', 1, '1')", Today.AddMonths(-6))
        Executa("UPDATE PESSOA_FUNC SET pfuCodPessoaSuperv = 2 WHERE pfuCodPessoa IN (1, 2)")
        Executa("UPDATE PESSOA_PESS SET pesEmail = 'superv15@localhost' WHERE pesCodPessoa = 2")
        Try
            Sessao.Cliente("DMS0000")
            CRStubs.DialogAnswers.Shown.Clear()
            Dim vAntes As List(Of String) = Principal.Arquivos()
            Principal.Reabre()
            Assert.Contains("Erro 13", Sessao.Vistos())
            ' Single requires exactly one new file: Ana's 15EX notice, which was recorded before
            ' Bruno's case stopped the check.
            Dim sEmail As String = Principal.Arquivos().Except(vAntes).Select(Function(a) File.ReadAllText(a)).Single()
            Assert.Contains("Assunto: Exame médico não realizado - Ana Souza", sEmail)
            Assert.Contains("Exame: 15EX", sEmail)
        Finally
            Sessao.Cliente("0")
            Executa("DELETE FROM SIS_PARAMETRO WHERE CodParametro = '3000'")
            Executa("DELETE FROM SAU_EXAME_INDIV WHERE seiCodExameMedico IN ('15EX', '15SP')")
            Executa("DELETE FROM EXAME_MEDICO WHERE exmCodExameMedico IN ('15EX', '15SP')")
            Executa("DELETE FROM EXAME_MEDICO_PESSOA WHERE expCodExameMedico = '15SP'")
            Executa("UPDATE PESSOA_FUNC SET pfuDtInicioContrato = '2018-06-04' WHERE pfuCodPessoa = 2")
            Executa("DELETE FROM EML_CADASTRO_EMAIL WHERE CodTipoEmail = '7'")
            Executa("UPDATE PESSOA_FUNC SET pfuCodPessoaSuperv = NULL WHERE pfuCodPessoa IN (1, 2)")
            Executa("UPDATE PESSOA_PESS SET pesEmail = NULL WHERE pesCodPessoa = 2")
            Principal.Reabre()
        End Try
    End Sub

    <Fact>
    Public Sub EpiCheckRunningMakesSairAskAndACompanyChangeRestartsIt()
        ' Company 140 gets its own equipment through a descriptor pointing to itself. Bota 14,
        ' with 30 days of validity, was handed 25 days ago to the new employee 1401, and option 21
        ' is set to 30 days, so a check run for company 140 has an EPI to warn about.
        Executa("INSERT INTO EMPRESA (empCodEmpresa, empRazaoSocial) VALUES ('140', 'Empresa Cento e Quarenta')")
        Executa("INSERT INTO EMPRESA_DESCRITOR (dcrCodEmpresa, dcrCodEmpEquip) VALUES ('140', '140')")
        Executa("INSERT INTO EQUIPAMENTO (eqiCodEmpresa, eqiCodEquipamento, eqiDenominacao, eqiTipoEquipamento, eqiTpValidade, eqiValidadeEquipamento) " &
                          "VALUES ('140', '14EPJ', 'Bota 14', 'EPI', 1, 30)")
        Executa("INSERT INTO MATRICULA_EXTERNA (mteCodPessoa, mteCodEmpresa, mteNroFilial, mteNroMatrExterno, mteNomeExtenso, mteCodAgrupMatr, mteCandidato, mteUltSituacao) " &
                          "VALUES (1401, '140', 1, 1401, 'Davi Quatorze', 'EMP', 0, '1')")
        Executa("INSERT INTO PESSOA_FUNC (pfuCodPessoa, pfuCodLotacao, pfuDtInicioContrato) VALUES (1401, '01', '2020-01-06')")
        Executa("INSERT INTO EQUIPAMENTO_PESSOA (eqpCodEquipamento, eqpCodPessoa, eqpDataEntrega, eqpQuantidade) VALUES ('14EPJ', 1401, ?, 1)", Today.AddDays(-25))
        Executa("UPDATE SIS_MODULO_OPCAO SET Valor = '30' WHERE NroModulo = 7 AND NroOpcao = 21")
        Saude.O_SAU.O_sCarregaOpcoes()
        ' Fecha closes the window so that the lock below is in place before the next window starts
        ' its check.
        Principal.Fecha()
        ' Another station holds the table the check starts with, so the check keeps running.
        Dim c As New ADODB.Connection
        c.Open(HSIS.BDConexao.ConnectionString)
        c.Execute("LOCK TABLES EQUIP_VENC WRITE")
        Dim m As Saude.MDISaude = Nothing
        Try
            m = Sessao.MDI()
            Assert.True(Principal.Espera(Function() m.BackgroundWorker1.IsBusy, 3000))
            Dim sAviso As String = Nothing
            CRStubs.DialogAnswers.Shown.Clear()
            CRStubs.DialogAnswers.Queue.Enqueue(6)
            ' Sair while the check runs shows a window titled "Aviso". The handler records its
            ' title and closes it with No, so the main window survives and the connection stays
            ' open.
            Principal.AoAbrirJanela("Aviso", Sub(f)
                                                 sAviso = f.Text
                                                 f.DialogResult = DialogResult.No
                                             End Sub)
            m.Toolbar_Button1.PerformClick()
            Assert.Equal("Aviso", sAviso)
            Assert.False(m.IsDisposed)
            Assert.NotNull(HSIS.BDConexao)

            ' The thread lifts the lock 500 ms after the company panel opens, so the check
            ' restarted by choosing company 140 can finish. 7 (No) is queued for the next dialog,
            ' and the EPI warning appears once the worker is idle. Join waits for the thread
            ' before c is used again in Finally.
            m.Toolbar_Button2.PerformClick()
            Dim t As New Threading.Thread(Sub()
                                              Threading.Thread.Sleep(500)
                                              c.Execute("UNLOCK TABLES")
                                          End Sub)
            t.Start()
            CRStubs.DialogAnswers.Queue.Enqueue(7)
            m.cbEmpresa.ListIndex = Principal.Item(m, "140")
            Assert.True(Principal.Espera(Function() Not m.BackgroundWorker1.IsBusy))
            Assert.Contains("Há vencimento de EPIS Individuais nos próximos 30 dias!", String.Join(" | ", CRStubs.DialogAnswers.Shown))
            t.Join()
        Finally
            ' UNLOCK TABLES is issued again in case the thread never ran. When the window still
            ' exists, its worker is awaited before switching back to 001.
            c.Execute("UNLOCK TABLES")
            c.Close()
            If m IsNot Nothing AndAlso Not m.IsDisposed Then
                Principal.Espera(Function() Not m.BackgroundWorker1.IsBusy)
                m.Toolbar_Button2.PerformClick()
                m.cbEmpresa.ListIndex = Principal.Item(m, "001")
            End If
            Executa("UPDATE SIS_MODULO_OPCAO SET Valor = '0' WHERE NroModulo = 7 AND NroOpcao = 21")
            Saude.O_SAU.O_sCarregaOpcoes()
        End Try
        Assert.Equal("001", HSIS.CodEmpresa)
    End Sub

End Class

''' <summary>
''' Helpers of the main window's tests.
''' </summary>
Friend Module Principal

    ''' <summary>
    ''' Pumps messages until pCond holds or pMs milliseconds pass; whether it held.
    ''' </summary>
    Public Function Espera(ByVal pCond As Func(Of Boolean), Optional ByVal pMs As Integer = 10000) As Boolean
        ' DoEvents runs before each check, so timers, BackgroundWorker completions and dialogs on
        ' this thread keep moving. The condition is tested at least once even when pMs is 0, and
        ' then every 20 ms until the time runs out. Espera(Function() False, 300) serves as a
        ' plain 300 ms pump.
        Dim t As Stopwatch = Stopwatch.StartNew()
        Do
            Application.DoEvents()
            If pCond() Then Return True
            Threading.Thread.Sleep(20)
        Loop While t.ElapsedMilliseconds < pMs
        Return False
    End Function

    ''' <summary>
    ''' Closes the main window, if open, as Arquivo › Sair does (answering Yes), and opens the
    ''' connection again for the next start.
    ''' </summary>
    Public Sub Fecha()
        ' Sessao.Abre runs first, and the open window is found through Application.OpenForms. Its
        ' worker is awaited before the unload, because a running check makes closing ask, as the
        ' EPI check test shows; the queued 6 answers the exit question with Yes. After the unload
        ' HSIS.BDConexao can be Nothing, and in that case it is opened again for the next start.
        Sessao.Abre()
        Dim m As Saude.MDISaude = Application.OpenForms.OfType(Of Saude.MDISaude)().FirstOrDefault()
        If m IsNot Nothing Then
            Espera(Function() Not m.BackgroundWorker1.IsBusy)
            CRStubs.DialogAnswers.Queue.Enqueue(6)
            VBLibrary.VB6Methods.Unload6(m)
            Assert.True(m.IsDisposed)
        End If
        If HSIS.BDConexao Is Nothing Then Assert.True(CR_f77AbreConexao(0, False, 0, False, "", ""))
    End Sub

    ''' <summary>
    ''' Closes the main window and starts it again, as the next start of the program would,
    ''' pRespostas answering its dialogs; waits for the check it starts when shown.
    ''' </summary>
    Public Function Reabre(ByVal ParamArray pRespostas() As Object) As Saude.MDISaude
        ' Fecha runs first, so the close uses up its own Yes before pRespostas are queued for the
        ' new start's dialogs. The 300 ms pump gives the window time to start its check before the
        ' wait for the worker to go idle.
        Fecha()
        For Each r As Object In pRespostas
            CRStubs.DialogAnswers.Queue.Enqueue(r)
        Next
        Dim m As Saude.MDISaude = Sessao.MDI()
        Espera(Function() False, 300)
        Espera(Function() Not m.BackgroundWorker1.IsBusy)
        Return m
    End Function

    ''' <summary>
    ''' The index of the company pCodigo in the main window's company list.
    ''' </summary>
    Public Function Item(ByVal m As Saude.MDISaude, ByVal pCodigo As String) As Integer
        ' Matching the code followed by a space keeps "01" from matching an item that starts with
        ' "014 ". A result of -1 means the code is not listed.
        For i As Integer = 0 To m.cbEmpresa.Items.Count - 1
            If m.cbEmpresa.Items(i).ToString().StartsWith(pCodigo & " ") Then Return i
        Next
        Return -1
    End Function

    ''' <summary>
    ''' The company the main window saved as last chosen, under the version's key.
    ''' </summary>
    Public Function UltimaEmpresa() As String
        ' Every subkey of HKCU\SOFTWARE is tried for <subkey>\<HSIS.VERSAO>\UltimaSelecao, and the
        ' first one found supplies its Empresa value. The function returns Nothing when no such
        ' key exists.
        Using k As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("SOFTWARE")
            For Each sNome As String In k.GetSubKeyNames()
                Using s As Microsoft.Win32.RegistryKey = k.OpenSubKey(sNome & "\" & HSIS.VERSAO & "\UltimaSelecao")
                    If s IsNot Nothing Then Return CStr(s.GetValue("Empresa"))
                End Using
            Next
        End Using
        Return Nothing
    End Function

    ''' <summary>
    ''' Runs pAcao on the first visible window whose title starts with pTitulo once it shows (a
    ''' library dialog that has no class of the program).
    ''' </summary>
    Public Sub AoAbrirJanela(ByVal pTitulo As String, ByVal pAcao As Action(Of Form))
        ' A Windows Forms Timer ticks on the UI thread only while messages are pumped, for example
        ' in a modal dialog's loop or in Espera. Every 50 ms it looks for a visible window, other
        ' than the main one, whose title starts with pTitulo. It stops and disposes itself before
        ' calling pAcao, so the action runs once; if no such window ever appears, it keeps
        ' polling.
        Dim vTimer As New Timer With {.Interval = 50}
        AddHandler vTimer.Tick,
            Sub()
                Dim f As Form = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(x) x.Visible AndAlso x.Text.StartsWith(pTitulo) AndAlso Not TypeOf x Is Saude.MDISaude)
                If f Is Nothing Then Return
                vTimer.Stop()
                vTimer.Dispose()
                pAcao(f)
            End Sub
        vTimer.Start()
    End Sub

    ''' <summary>
    ''' In the options dialog, types pValor for option pNro and confirms (or cancels).
    ''' </summary>
    Public Sub Opcao(ByVal f As Form, ByVal pNro As Integer, ByVal pValor As String, ByVal pConfirma As Boolean)
        ' The first DataGridView of the dialog holds the options: column 0 holds the number,
        ' compared through CInt, and column 2 takes the typed value. The button is taken from the
        ' first FlowLayoutPanel by its caption, "OK" or "Cancelar".
        Dim g As DataGridView = f.Controls.OfType(Of DataGridView)().First()
        For Each r As DataGridViewRow In g.Rows
            If CInt(r.Cells(0).Value) = pNro Then r.Cells(2).Value = pValor
        Next
        Dim b As Button = f.Controls.OfType(Of FlowLayoutPanel)().First().Controls.OfType(Of Button)().First(Function(x) x.Text = If(pConfirma, "OK", "Cancelar"))
        b.PerformClick()
    End Sub

    ''' <summary>
    ''' Ids of the running processes started from a file named calc.exe.
    ''' </summary>
    Public Function Calculadoras() As HashSet(Of Integer)
        ' /proc/<pid>/cmdline holds a process's arguments separated by NUL characters, and a
        ' process counts when any argument's file name is calc.exe. Processes that end or cannot
        ' be read during the scan throw IOException or UnauthorizedAccessException and are
        ' skipped.
        Dim v As New HashSet(Of Integer)
        For Each p As Process In Process.GetProcesses()
            Try
                Dim s As String = File.ReadAllText("/proc/" & p.Id & "/cmdline")
                If s.Split(ChrW(0)).Any(Function(x) Path.GetFileName(x) = "calc.exe") Then v.Add(p.Id)
            Catch ex As IOException
            Catch ex As UnauthorizedAccessException
            End Try
        Next
        Return v
    End Function

    ''' <summary>
    ''' The files of the outbox and of the temporary folder (summaries).
    ''' </summary>
    Public Function Arquivos() As List(Of String)
        ' CreateDirectory does nothing when the folder already exists, and it ensures that
        ' GetFiles finds the folder. The outbox files and those of HSIS.DiretorioTemp are listed
        ' together, and the tests compare lists taken before and after a start.
        Dim sSaida As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "saida_email")
        Directory.CreateDirectory(sSaida)
        Return Directory.GetFiles(sSaida).Concat(Directory.GetFiles(HSIS.DiretorioTemp)).ToList()
    End Function

End Module
