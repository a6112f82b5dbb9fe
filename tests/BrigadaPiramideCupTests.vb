Imports Xunit

''' <summary>
''' Fire brigade (f77BRGDI_Cadastro, f77BRGDI_Ata, f77BRGDI_Simulado) from Cadastros › Gestão da
''' Brigada de Incêndio; the safety pyramid and the pending items are in the other parts of this
''' class. Test rows use codes starting with 17.
''' </summary>
Partial Public Class BrigadaPiramideCupTests
    Implements IDisposable
    ''' <summary>
    ''' xUnit builds a new instance of the class for each test, so this runs before every test, just
    ''' as Dispose runs after every one.
    ''' </summary>
    Public Sub New()
        Sessao.BaseDaClasse(Me)
    End Sub


    ''' <summary>
    ''' After each test: no pick-list or dialog answer left pending, no screen of these tests open.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        ' A pick-list answer set by Escolhe stays in force until it is cleared, so without this it
        ' would answer pick lists in the next test.
        CRPLst80.PL.AutoEscolha = Nothing
        ' Answers queued but never consumed would otherwise be taken by the first dialog of the
        ' next test.
        CRStubs.DialogAnswers.Queue.Clear()
        ' Screens from the pyramid and pending-items parts of this class are closed here as well,
        ' because this Dispose is shared by all of them. ToList takes a snapshot first, because
        ' unloading a form removes it from Application.OpenForms while the loop is still running.
        For Each f As Form In Application.OpenForms.Cast(Of Form)().Where(Function(x) TypeOf x Is Saude.f77BRGDI_Cadastro OrElse TypeOf x Is Saude.F77Piram_Cadastro OrElse
                                                                             TypeOf x Is Saude.f77Piram_Imprime OrElse TypeOf x Is Saude.F77CUP_Cadastro OrElse
                                                                             TypeOf x Is Saude.f77CUP_Imprime).ToList()
            VBLibrary.VB6Methods.Unload6(f)
        Next
    End Sub

    <Fact>
    Public Sub BrigadaIsSavedFromItsScreen()
        ' AbreBrigada opens the screen with no brigade chosen, so INCLUI starts a fresh record.
        Dim f As Saude.f77BRGDI_Cadastro = Bpc.AbreBrigada()
        ' Cleared before the add so that the later empty-join check sees only messages from this
        ' add and save.
        CRStubs.DialogAnswers.Shown.Clear()
        f.CRTBAR1.CR_ClicaBotao(INCLUI)
        f.txCodBrigada.Text = "17A"
        f.txDescricao.Text = "Brigada 17"
        ' Dates are typed day first; the query reads them back as ISO dates, so 31/12/2024 becomes
        ' 2024-12-31.
        f.txeDataInicio.Text = "01/01/2024"
        f.txeDataFim.Text = "31/12/2024"
        f.txtDataFormacao.Text = "15/12/2023"
        f.cbFilial.ListIndex = 0
        ' The answer must be set before cmdPlst(0) opens its pick list. The row whose first column
        ' is "02" ends up in CodLotacao.
        Bpc.Escolhe("02")
        f.cmdPlst(0).PerformClick()
        f.CRTBAR1.CR_ClicaBotao(SALVA)
        ' Joining the messages makes a failed check print every message that was shown, not just a
        ' count.
        Assert.Equal("", String.Join(" | ", CRStubs.DialogAnswers.Shown))
        ' cbFilial item 0 is stored as NroFilial 1.
        Assert.Equal("Brigada 17|1|02|2024-12-31", Sessao.Valor("SELECT CONCAT(DescBrigada, '|', NroFilial, '|', CodLotacao, '|', DATE(dtVigFim)) FROM SAU_BRGDI_CADASTRO WHERE CodBrigada = '17A'"))
        ' Edited right after the add, in the same screen.
        f.grdBrigada.ClickCell(Linha(f.grdBrigada, 0, "17A"), 0)
        ' Clicking the grid row loads the saved brigade, so this SALVA changes the same code 17A
        ' instead of adding another.
        f.txDescricao.Text = "Brigada 17 editada"
        f.CRTBAR1.CR_ClicaBotao(SALVA)
        Assert.Equal("", String.Join(" | ", CRStubs.DialogAnswers.Shown))
        Assert.Equal("Brigada 17 editada", Sessao.Valor("SELECT DescBrigada FROM SAU_BRGDI_CADASTRO WHERE CodBrigada = '17A'"))
    End Sub

    <Fact>
    Public Sub BrigadaSaveRefusesMissingCodeAndBadDate()
        Dim f As Saude.f77BRGDI_Cadastro = Bpc.AbreBrigada()
        ' Only the description is filled in, so the code is still empty when SALVA runs.
        f.CRTBAR1.CR_ClicaBotao(INCLUI)
        f.txDescricao.Text = "Brigada sem código"
        ' Cleared after INCLUI so that only messages raised by the save are counted.
        CRStubs.DialogAnswers.Shown.Clear()
        f.CRTBAR1.CR_ClicaBotao(SALVA)
        ' Exactly one message is shown for the missing code, and the record is not written.
        Assert.Single(CRStubs.DialogAnswers.Shown)
        f.txCodBrigada.Text = "17X"
        ' February has no 31st day, so this start date is rejected even though the code is now
        ' filled in.
        f.txeDataInicio.Text = "31/02/2024"
        CRStubs.DialogAnswers.Shown.Clear()
        f.CRTBAR1.CR_ClicaBotao(SALVA)
        Assert.Single(CRStubs.DialogAnswers.Shown)
        ' Neither refused save left a row behind.
        Assert.Null(Sessao.Valor("SELECT CodBrigada FROM SAU_BRGDI_CADASTRO WHERE CodBrigada = '17X'"))
    End Sub

    <Fact>
    Public Sub CadastroAuxiliarIsAddedAndRemoved()
        Dim f As Saude.f77BRGDI_Cadastro = Bpc.Abre("17C")
        ' Tab 6 holds the auxiliary lists. Choosing item 1 of lstTpCad fills txtCodDescAux with a
        ' generated code whose prefix is MDS, and that code is saved under TipoCad "Motivo da
        ' Saída".
        f.SSTab2.Tab = 6
        f.lstTpCad.ListIndex = 1
        ' The generated code is kept so its grid row can be found again after the save.
        Dim sCod As String = f.txtCodDescAux.Text
        Assert.StartsWith("MDS", sCod)
        f.txtDescAux.Text = "Transferência 17"
        f.CRTBAR1.CR_ClicaBotao(SALVA)
        Assert.Equal("Motivo da Saída", Sessao.Valor("SELECT TipoCad FROM SAU_BRGDI_CADAUX WHERE DescCadAux = 'Transferência 17'"))
        f.grdCadAux.ClickCell(Linha(f.grdCadAux, 0, sCod), 0)
        ' 6 is the value of vbYes, so the delete confirmation is answered Yes.
        CRStubs.DialogAnswers.Queue.Enqueue(6)
        f.CRTBAR1.CR_ClicaBotao(EXCLUI)
        Assert.Null(Sessao.Valor("SELECT TipoCad FROM SAU_BRGDI_CADAUX WHERE DescCadAux = 'Transferência 17'"))
    End Sub

    <Fact>
    Public Sub MembroIsSavedAndAnAwayEmployeeIsRefused()
        ' The pick list opened by cmdPlst(2) returns this function code.
        Executa("INSERT INTO SAU_BRGDI_CADAUX (TipoCad, CodDesc, Sequencial, DescCadAux) VALUES ('Função/Cargo do Brigadista', 'FCB1701', 1701, 'Líder 17')")
        ' Person 1701 has a situation row with no end date (sitDataFim NULL). The later assertion
        ' shows that this open situation makes the screen refuse the member.
        Executa("INSERT INTO MATRICULA_EXTERNA (mteCodPessoa, mteCodEmpresa, mteNroFilial, mteNroMatrExterno, mteNomeExtenso, mteCodAgrupMatr, mteCandidato, mteUltSituacao) VALUES (1701, '001', 1, 1701, 'Pessoa Afastada 17', 'EMP', 0, '2')")
        Executa("INSERT INTO SITUACAO_PESSOA (sitCodPessoa, sitDataInicio, sitDataFim, sitCodSituacao) VALUES (1701, '2020-01-01', NULL, '2')")
        Dim f As Saude.f77BRGDI_Cadastro = Bpc.Abre("17M")
        ' Person 2 has no such open situation, so this member is saved without any message.
        f.CRMATR1.CR_SetPessoa(2)
        Bpc.Escolhe("FCB1701")
        f.cmdPlst(2).PerformClick()
        f.mskEngaj.Text = "01/02/2024"
        CRStubs.DialogAnswers.Shown.Clear()
        f.CRTBAR1.CR_ClicaBotao(SALVA)
        Assert.Equal("", String.Join(" | ", CRStubs.DialogAnswers.Shown))
        Assert.Equal("FCB1701", Sessao.Valor("SELECT CodFuncao FROM SAU_BRGDI_MEMBRO WHERE CodBrigada = '17M' AND CodPessoa = 2"))

        ' Escolhe is not called again, because the answer "FCB1701" set earlier is still in force
        ' for this pick list.
        f.CRMATR1.CR_SetPessoa(1701)
        f.cmdPlst(2).PerformClick()
        f.mskEngaj.Text = "01/02/2024"
        ' Shown was not cleared since the first save. That save showed nothing, so whatever Shown
        ' now holds comes from this refused save.
        f.CRTBAR1.CR_ClicaBotao(SALVA)
        Assert.Contains("afastamento de (Afastado)", String.Join(" | ", CRStubs.DialogAnswers.Shown))
        Assert.Null(Sessao.Valor("SELECT CodFuncao FROM SAU_BRGDI_MEMBRO WHERE CodBrigada = '17M' AND CodPessoa = 1701"))

        ' The grid row is located by the value "102" in column 0. After the confirmed EXCLUI,
        ' person 2's member row is gone.
        f.grdMembros.ClickCell(Linha(f.grdMembros, 0, "102"), 0)
        CRStubs.DialogAnswers.Queue.Enqueue(6)
        f.CRTBAR1.CR_ClicaBotao(EXCLUI)
        Assert.Null(Sessao.Valor("SELECT CodFuncao FROM SAU_BRGDI_MEMBRO WHERE CodBrigada = '17M' AND CodPessoa = 2"))
    End Sub

    <Fact>
    Public Sub AtividadeIsSavedWithItsResponsibleMember()
        Executa("INSERT INTO SAU_BRGDI_CADAUX (TipoCad, CodDesc, Sequencial, DescCadAux) VALUES ('Descrição da Atividade', 'DDA1701', 1701, 'Inspeção de extintores 17')")
        ' Person 3 is made a member beforehand, so cboRespAtividade has an entry. Item 0 is then
        ' stored as CodPessoaResp 3.
        Bpc.Membro("17T", 3)
        Dim f As Saude.f77BRGDI_Cadastro = Bpc.Abre("17T")
        f.SSTab2.Tab = 1
        ' The activity description code comes from the pick list behind cmdPlst(4), answered by
        ' the row inserted above.
        Bpc.Escolhe("DDA1701")
        f.cmdPlst(4).PerformClick()
        f.txtLocAtividade.Text = "Galpão"
        f.cboRespAtividade.ListIndex = 0
        f.mskDtRegistroAtiv.Text = "05/03/2024"
        f.mskDtPrivIni.Text = "10/03/2024"
        ' Option 1 of optAtivconcluida is stored as AtivConcluida 0.
        f.optAtivconcluida(1).Value = True
        CRStubs.DialogAnswers.Shown.Clear()
        f.CRTBAR1.CR_ClicaBotao(SALVA)
        Assert.Equal("", String.Join(" | ", CRStubs.DialogAnswers.Shown))
        ' dtInicio is taken from mskDtPrivIni (10/03/2024), not from the registration date.
        Assert.Equal("3|Galpão|0|2024-03-10", Sessao.Valor("SELECT CONCAT(CodPessoaResp, '|', Local, '|', AtivConcluida, '|', DATE(dtInicio)) FROM SAU_BRGDI_ATIVIDADE WHERE CodBrigada = '17T' AND CodAtividade = 'DDA1701'"))
    End Sub

    <Fact>
    Public Sub CalendarioIsSavedAndAHeldMeetingNeedsItsDate()
        Dim f As Saude.f77BRGDI_Cadastro = Bpc.Abre("17K")
        f.SSTab2.Tab = 2
        f.txtDescricao.Text = "Reunião de março"
        f.txtLocal.Text = "Refeitório"
        f.txtObserv.Text = "Rotas de fuga"
        f.txtDtPrevReu.Text = "12/03/2024"
        ' The meeting is marked as held while no date of realization has been given yet.
        f.optRealizadaSim.Value = True
        CRStubs.DialogAnswers.Shown.Clear()
        f.CRTBAR1.CR_ClicaBotao(SALVA)
        ' That save is refused with a message about the date of realization, and nothing is
        ' written to SAU_BRGDI_CALENDARIO.
        Assert.Contains("data de Realização", String.Join(" | ", CRStubs.DialogAnswers.Shown))
        Assert.Null(Sessao.Valor("SELECT Descricao FROM SAU_BRGDI_CALENDARIO WHERE CodBrigada = '17K'"))
        f.txtDtReuRealizada.Text = "13/03/2024"
        f.CRTBAR1.CR_ClicaBotao(SALVA)
        ' Once the date is filled, the same save succeeds. As the first calendar entry of 17K it
        ' gets NroReuniao 1, with ReuniaoRealizada 1 and 13/03/2024 as DataReuniaoEfetiva.
        Assert.Equal("Reunião de março|1|1|2024-03-13", Sessao.Valor("SELECT CONCAT(Descricao, '|', NroReuniao, '|', ReuniaoRealizada, '|', DATE(DataReuniaoEfetiva)) FROM SAU_BRGDI_CALENDARIO WHERE CodBrigada = '17K'"))
    End Sub

    <Fact>
    Public Sub ReunioesOrdinariaAndExtraordinariaAreRecorded()
        ' Calendar meeting 1 of 17R exists before the screen opens, so the pick list behind
        ' cmdPlst(6) can offer it.
        Bpc.Calendario("17R", 1, "2024-03-10")
        Dim f As Saude.f77BRGDI_Cadastro = Bpc.Abre("17R")
        f.SSTab2.Tab = 3
        Bpc.Escolhe("1")
        f.cmdPlst(6).PerformClick()
        ' Choosing meeting 1 copies its calendar date into mskDtReuOrd; the date is shown day
        ' first.
        Assert.Equal("10/03/2024", f.mskDtReuOrd.FormattedText)
        f.CRTBAR1.CR_ClicaBotao(SALVA)
        ' The ordinary meeting keeps the calendar number 1 and is stored with TipoReuniao 0.
        Assert.Equal("1|0", Sessao.Valor("SELECT CONCAT(NroReuniao, '|', TipoReuniao) FROM SAU_BRGDI_REUNIAO WHERE CodBrigada = '17R' AND DataReuniao = '2024-03-10'"))
        f.optTpReu(1).Value = True
        f.mskDtReuOrd.Text = "20/03/2024"
        f.CRTBAR1.CR_ClicaBotao(SALVA)
        ' With optTpReu(1) chosen and a new date, the second save stores another meeting with
        ' TipoReuniao 1 and the next number, 2.
        Assert.Equal("2|1", Sessao.Valor("SELECT CONCAT(NroReuniao, '|', TipoReuniao) FROM SAU_BRGDI_REUNIAO WHERE CodBrigada = '17R' AND DataReuniao = '2024-03-20'"))
    End Sub

    <Fact>
    Public Sub ReuniaoAnexoIsAddedShownExportedAndRemoved()
        Bpc.Calendario("17N", 1, "2024-03-10")
        Executa("INSERT INTO SAU_BRGDI_REUNIAO (CodEmpresa, NroFilial, CodBrigada, DataReuniao, NroReuniao, TipoReuniao) VALUES ('001', 1, '17N', '2024-03-10', 1, 0)")
        Dim f As Saude.f77BRGDI_Cadastro = Bpc.Abre("17N")
        f.SSTab2.Tab = 3
        ' Clicking the meeting row selects it, so the attachment buttons act on meeting 1.
        f.grdReunioes.ClickCell(1, 0)
        Dim sOrigem As String = Bpc.Imagem("ata17.bmp")
        ' The file dialog shown by cmdAdicAnexoReu takes this path as its answer.
        CRStubs.DialogAnswers.Queue.Enqueue(sOrigem)
        f.cmdAdicAnexoReu.PerformClick()
        ' The list entry prefixes the file name with a two-digit sequence, "01-" for the first
        ' attachment.
        Assert.Equal("01-ata17.bmp", f.lstReuAnexos(0).List(0))
        ' One attachment row, with TelaOrigem 'R' and NroReuSimu 1, is joined to exactly one
        ' stored file row.
        Assert.Equal(1L, Sessao.Valor("SELECT COUNT(*) FROM SAU_BRGDI_ANEXO A JOIN SAU_BRGDI_ARQUIVO Q ON Q.ChavePrincipal = A.ChavePrincipal WHERE A.CodBrigada = '17N' AND A.TelaOrigem = 'R' AND A.NroReuSimu = 1"))
        ' Selecting the list entry loads the stored file into picBoxReunioes.
        f.lstReuAnexos(0).ListIndex = 0
        Assert.NotNull(f.picBoxReunioes.Image)
        Dim sDestino As String = IO.Path.Combine(IO.Path.GetTempPath(), "exportada17.bmp")
        ' Exported over a larger file of that name.
        IO.File.WriteAllBytes(sDestino, New Byte(9999) {})
        ' This queued path answers the save dialog that the export opens.
        CRStubs.DialogAnswers.Queue.Enqueue(sDestino)
        ' The timer has to be started before the click, because the export shows a plain message
        ' box that would block the click until it is closed.
        Bpc.FechaCaixaDeMensagem()
        f.Command1.PerformClick()
        ' The target already held 10000 bytes, more than the small picture. Equal contents
        ' therefore prove that the export replaces the old file instead of writing over its start
        ' and leaving the rest.
        Assert.Equal(IO.File.ReadAllBytes(sOrigem), IO.File.ReadAllBytes(sDestino))
        f.cmdRemovAnexoReu.PerformClick()
        Assert.Equal(0, f.lstReuAnexos(0).ListCount)
        ' The LIKE pattern matches file keys that begin with company 001, filial 1 and brigade
        ' 17N, so no stored file of this brigade survives the removal.
        Assert.Equal(0L, Sessao.Valor("SELECT COUNT(*) FROM SAU_BRGDI_ARQUIVO WHERE ChavePrincipal LIKE '001_1_17N_%'"))
    End Sub

    <Fact>
    Public Sub AtaIsWrittenForTheChosenMeeting()
        Bpc.Calendario("17Q", 1, "2024-03-10")
        Executa("INSERT INTO SAU_BRGDI_REUNIAO (CodEmpresa, NroFilial, CodBrigada, DataReuniao, NroReuniao, TipoReuniao) VALUES ('001', 1, '17Q', '2024-03-10', 1, 0)")
        Dim f As Saude.f77BRGDI_Cadastro = Bpc.Abre("17Q")
        f.SSTab2.Tab = 3
        f.grdReunioes.ClickCell(1, 0)
        Dim sTitulo As String = Nothing
        ' The callback runs when the minutes window opens, so the test can fill it in and save it
        ' while cmdAtaReu waits for it.
        Sessao.AoAbrir(Of Saude.f77BRGDI_Ata)(
            Sub(a)
                sTitulo = a.lblTitulo.Caption
                a.txtAta.Text = "Aberta a reunião pelo coordenador."
                a.CRTBAR1.CR_ClicaBotao(SALVA)
            End Sub)
        f.cmdAtaReu.PerformClick()
        ' The title joins the meeting number, the calendar description set by Calendario and the
        ' meeting date.
        Assert.Equal("1 - Reunião 17Q - 10/03/2024", sTitulo)
        Assert.Equal("Aberta a reunião pelo coordenador.", Sessao.Valor("SELECT TextoAta FROM SAU_BRGDI_ATA WHERE CodBrigada = '17Q' AND NroReuniao = 1"))
        ' Minutes longer than one 250-character row keep the space at the row's edge, and read back whole.
        Dim sLonga As String = String.Concat(Enumerable.Repeat("Item verificado na ronda ", 10)) & "Encerrada."
        ' The phrase repeated here is 25 characters long, so ten copies fill exactly 250
        ' characters. The first row therefore ends on a space, and "Encerrada." (10 characters)
        ' goes to a second row.
        Sessao.AoAbrir(Of Saude.f77BRGDI_Ata)(
            Sub(a)
                a.txtAta.Text = sLonga
                a.CRTBAR1.CR_ClicaBotao(SALVA)
            End Sub)
        f.cmdAtaReu.PerformClick()
        Dim sLida As String = Nothing
        ' This third opening only reads the text loaded into the window, so the comparison checks
        ' what was read back from the stored rows.
        Sessao.AoAbrir(Of Saude.f77BRGDI_Ata)(Sub(a) sLida = a.txtAta.Text)
        f.cmdAtaReu.PerformClick()
        Assert.Equal(sLonga, sLida)
    End Sub

    <Fact>
    Public Sub PresencaIsMarkedForEveryMember()
        Bpc.Membro("17P", 1)
        Bpc.Membro("17P", 2)
        Bpc.Calendario("17P", 1, "2024-03-10")
        Executa("INSERT INTO SAU_BRGDI_REUNIAO (CodEmpresa, NroFilial, CodBrigada, DataReuniao, NroReuniao, TipoReuniao) VALUES ('001', 1, '17P', '2024-03-10', 1, 0)")
        Dim f As Saude.f77BRGDI_Cadastro = Bpc.Abre("17P")
        f.SSTab2.Tab = 4
        f.grdPresencaReu.ClickCell(1, 0)
        ' Checking chkMarcaTodos marks every member listed for meeting 1, here persons 1 and 2.
        f.chkMarcaTodos.Value = VBLibrary.VBRUN.CheckBoxConstants.vbChecked
        f.CRTBAR1.CR_ClicaBotao(SALVA)
        Assert.Equal("1:1,2:1", Sessao.Valor("SELECT GROUP_CONCAT(CodPessoa, ':', Presenca ORDER BY CodPessoa) FROM SAU_BRGDI_PRESENCA WHERE CodBrigada = '17P' AND NroReuniao = 1"))
        ' Saved again with the attendance untouched, the stored attendance stays.
        f.CRTBAR1.CR_ClicaBotao(SALVA)
        Assert.Equal("1:1,2:1", Convert.ToString(Sessao.Valor("SELECT GROUP_CONCAT(CodPessoa, ':', Presenca ORDER BY CodPessoa) FROM SAU_BRGDI_PRESENCA WHERE CodBrigada = '17P' AND NroReuniao = 1")))
    End Sub

    <Fact>
    Public Sub SimuladoIsSavedWithParticipantsDescriptionAndAnexo()
        Executa("INSERT INTO SAU_BRGDI_CADAUX (TipoCad, CodDesc, Sequencial, DescCadAux) VALUES ('Descrição do Simulado', 'DDS1701', 1701, 'Abandono 17')")
        Bpc.Membro("17S", 1)
        Bpc.Membro("17S", 2)
        Dim f As Saude.f77BRGDI_Cadastro = Bpc.Abre("17S")
        f.SSTab2.Tab = 5
        Bpc.Escolhe("DDS1701")
        ' The drill code is chosen through the pick list behind cmdPlst(5), answered by the
        ' inserted description row.
        f.cmdPlst(5).PerformClick()
        f.mskDtSimulado.Text = "15/04/2024"
        ' List item 1 is stored as person 2, so the participants are listed with person 1 first.
        f.lstSimuladoPart.Selected(1) = True
        f.CRTBAR1.CR_ClicaBotao(SALVA)
        ' As the first drill of 17S it is stored with SeqSimulado 1.
        Assert.Equal("1|DDS1701|2024-04-15", Sessao.Valor("SELECT CONCAT(SeqSimulado, '|', CodSimulado, '|', DATE(DataRealiz)) FROM SAU_BRGDI_SIMULADO WHERE CodBrigada = '17S'"))
        Assert.Equal("2", Convert.ToString(Sessao.Valor("SELECT GROUP_CONCAT(CodPessoa) FROM SAU_BRGDI_SIMULAPART WHERE CodBrigada = '17S' AND SeqSimulado = 1")))

        f.grdSimulado.ClickCell(1, 0)
        ' Clicking the drill row reloads its stored participants into the list.
        Assert.True(f.lstSimuladoPart.Selected(1))
        Sessao.AoAbrir(Of Saude.f77BRGDI_Simulado)(Sub(d) d.txObserv.Text = "Evacuação em 4 minutos.")
        ' 6 is vbYes, the answer to the dialog that this step shows, and with it the text typed in
        ' the window is saved to Descricao1.
        CRStubs.DialogAnswers.Queue.Enqueue(6)
        f.cmdDescAtaSimulado.PerformClick()
        Assert.Equal("Evacuação em 4 minutos.", Sessao.Valor("SELECT Descricao1 FROM SAU_BRGDI_SIMULADO WHERE CodBrigada = '17S' AND SeqSimulado = 1"))
        ' Cancel in the description window, then closing it, leaves the stored text alone.
        f.grdSimulado.ClickCell(1, 0)
        CRStubs.DialogAnswers.Shown.Clear()
        ' Cancel is clicked inside the window, and the test then checks that no message appeared
        ' and that the stored description did not change.
        Sessao.AoAbrir(Of Saude.f77BRGDI_Simulado)(Sub(d) d.CRTBAR1.CR_ClicaBotao(CANCELA))
        f.cmdDescAtaSimulado.PerformClick()
        Assert.Equal("", String.Join(" | ", CRStubs.DialogAnswers.Shown))
        Assert.Equal("Evacuação em 4 minutos.", Sessao.Valor("SELECT Descricao1 FROM SAU_BRGDI_SIMULADO WHERE CodBrigada = '17S' AND SeqSimulado = 1"))

        f.grdSimulado.ClickCell(1, 0)
        Dim sOrigem As String = Bpc.Imagem("foto17.jpg")
        CRStubs.DialogAnswers.Queue.Enqueue(sOrigem)
        f.cmdAdicAnexoSimu.PerformClick()
        ' The drill's attachment list uses the same "01-" numbering as the meeting attachments.
        Assert.Equal("01-foto17.jpg", f.lstSimuladoAnexos(0).List(0))
        f.lstSimuladoAnexos(0).ListIndex = 0
        Assert.NotNull(f.picBoxSimulado.Image)
        Dim sDestino As String = IO.Path.Combine(IO.Path.GetTempPath(), "simulado17.jpg")
        ' Exported over a larger file of that name.
        IO.File.WriteAllBytes(sDestino, New Byte(9999) {})
        CRStubs.DialogAnswers.Queue.Enqueue(sDestino)
        f.cmdExportaAnexoSimu.PerformClick()
        Assert.Equal(IO.File.ReadAllBytes(sOrigem), IO.File.ReadAllBytes(sDestino))
        f.cmdRemovAnexoSimu.PerformClick()
        ' Removing the attachment leaves no attachment row for 17S.
        Assert.Equal(0L, Sessao.Valor("SELECT COUNT(*) FROM SAU_BRGDI_ANEXO WHERE CodBrigada = '17S'"))
        ' A participant unchecked and saved again leaves the drill.
        f.grdSimulado.ClickCell(1, 0)
        ' Selecting person 1 on top of the restored person 2 and saving stores both participants.
        f.lstSimuladoPart.Selected(0) = True
        f.CRTBAR1.CR_ClicaBotao(SALVA)
        Assert.Equal("1,2", Convert.ToString(Sessao.Valor("SELECT GROUP_CONCAT(CodPessoa ORDER BY CodPessoa) FROM SAU_BRGDI_SIMULAPART WHERE CodBrigada = '17S' AND SeqSimulado = 1")))
        f.grdSimulado.ClickCell(1, 0)
        ' Clearing person 1 and saving again deletes that participant's row, leaving only person
        ' 2.
        f.lstSimuladoPart.Selected(0) = False
        f.CRTBAR1.CR_ClicaBotao(SALVA)
        Assert.Equal("2", Convert.ToString(Sessao.Valor("SELECT GROUP_CONCAT(CodPessoa) FROM SAU_BRGDI_SIMULAPART WHERE CodBrigada = '17S' AND SeqSimulado = 1")))
    End Sub

    <Fact>
    Public Sub RelatoriosAreRequestedForTheChosenMeetingOrDrill()
        Bpc.Membro("17L", 1)
        ' Meeting 3 is created here with Assunto1 set to "Pauta" followed by CR LF; Assunto2 is
        ' filled in the next step.
        Bpc.Calendario("17L", 3, "2024-03-10")
        Executa("UPDATE SAU_BRGDI_CALENDARIO SET Assunto2 = 'Rotas de fuga' WHERE CodBrigada = '17L'")
        Executa("INSERT INTO SAU_BRGDI_REUNIAO (CodEmpresa, NroFilial, CodBrigada, DataReuniao, NroReuniao, TipoReuniao) VALUES ('001', 1, '17L', '2024-03-10', 3, 0)")
        Executa("INSERT INTO SAU_BRGDI_SIMULADO (CodEmpresa, NroFilial, CodBrigada, SeqSimulado, CodSimulado, DataRealiz) VALUES ('001', 1, '17L', 3, 'DDS1799', '2024-04-15')")
        Dim f As Saude.f77BRGDI_Cadastro = Bpc.Abre("17L")
        f.SSTab1.Tab = 1
        ' The report file names follow the order of the optRelatorios options 0 to 3.
        Dim vRelatorios() As String = {"brgdi_conv", "brgdi_freq", "brgdi_ata", "brgdi_sim"}
        For i As Integer = 0 To 3
            f.optRelatorios(i).Value = True
            ' Every source holds number 3 (calendar, meeting and drill alike), so one answer fits
            ' each report's pick list.
            Bpc.Escolhe("3")
            f.cmdPlst(7).PerformClick()
            f.CRTBAR1.CR_ClicaBotao(IMPRIME)
            ' The report request is written to a file, and its text is read back through
            ' UltimoArquivo.
            Dim sPedido As String = IO.File.ReadAllText(CRRelMgr80.CRGerenciadorRelatorios.UltimoArquivo)
            Assert.Contains(vRelatorios(i) & ".rpt", sPedido)
            ' Report 0 filters on the calendar, report 3 on the drill sequence, and reports 1 and
            ' 2 on the meeting number.
            Assert.Contains("{SAU_BRGDI_CADASTRO.CodBrigada} = '17L' AND {SAU_BRGDI_" & If(i = 0, "CALENDARIO.NroReuniao", If(i = 3, "SIMULADO.SeqSimulado", "REUNIAO.NroReuniao")) & "} = 3", sPedido)
            ' The validity is the year of dtVigIni and the year of dtVigFim, both 2024 as inserted
            ' by Abre.
            Assert.Contains("Vigencia= '2024/2024'", sPedido)
            ' The agenda joins Assunto1 "Pauta" and Assunto2 "Rotas de fuga" with "; " after
            ' trimming the CR LF, and ends with a full stop.
            If i = 2 Then Assert.Contains("pauta= 'Pauta; Rotas de fuga.'", sPedido)
        Next
    End Sub

End Class

''' <summary>
''' Test data and steps shared by the brigade, pyramid and pending-items tests.
''' </summary>
Friend Module Bpc

    ''' <summary>
    ''' Answers the next pick lists with the row whose first column is pValor.
    ''' </summary>
    Public Sub Escolhe(ByVal pValor As String)
        ' The pick list passes its rows in, and the index of the first row whose first column,
        ' trimmed, equals pValor is returned; FindIndex gives -1 when no row matches. The function
        ' stays set, so it answers every later pick list until it is cleared.
        CRPLst80.PL.AutoEscolha = Function(t As DataTable) t.Rows.Cast(Of DataRow)().ToList().FindIndex(Function(r) Convert.ToString(r(0)).Trim() = pValor)
    End Sub

    ''' <summary>
    ''' A brigade of filial 1 (inserted here), its screen opened from the menu with the brigade
    ''' chosen in the grid.
    ''' </summary>
    Public Function Abre(ByVal pCodBrigada As String) As Saude.f77BRGDI_Cadastro
        ' The row goes in before the screen opens, so the grid loads it. The code is put straight
        ' into the SQL, so it must not contain a single quote.
        Executa("INSERT INTO SAU_BRGDI_CADASTRO (CodEmpresa, NroFilial, CodBrigada, DescBrigada, dtVigIni, dtVigFim, dtFormacao) VALUES ('001', 1, '" & pCodBrigada & "', 'Brigada " & pCodBrigada & "', '2024-01-01', '2024-12-31', '2023-12-15')")
        Dim f As Saude.f77BRGDI_Cadastro = AbreBrigada()
        ' Clicking the row makes this brigade the current record, so the tabs used by the tests
        ' act on it.
        f.grdBrigada.ClickCell(Linha(f.grdBrigada, 0, pCodBrigada), 0)
        Return f
    End Function

    ''' <summary>
    ''' The brigade screen opened from its menu entry (a screen left open by a failed test is
    ''' closed first); no pick list or dialog answer is pending.
    ''' </summary>
    Public Function AbreBrigada() As Saude.f77BRGDI_Cadastro
        ' Leftover answers are cleared first so that nothing set earlier answers a dialog raised
        ' while the screen is opening.
        CRPLst80.PL.AutoEscolha = Nothing
        CRStubs.DialogAnswers.Queue.Clear()
        Dim m As Saude.MDISaude = Sessao.MDI()
        ' ToList takes a snapshot because each unload removes a form from OpenForms.
        For Each a As Form In Application.OpenForms.OfType(Of Saude.f77BRGDI_Cadastro)().ToList()
            VBLibrary.VB6Methods.Unload6(a)
        Next
        ' Menu entry 25 opens the brigade screen. First throws if the click opened none.
        m.mnuCadOpc(25).PerformClick()
        Return Application.OpenForms.OfType(Of Saude.f77BRGDI_Cadastro)().First()
    End Function

    ''' <summary>
    ''' A member of brigade pCodBrigada (filial 1) with no exit date.
    ''' </summary>
    Public Sub Membro(ByVal pCodBrigada As String, ByVal pCodPessoa As Integer)
        ' dtEngajamento is 2024-01-10, inside the validity of every brigade inserted by Abre.
        Executa("INSERT INTO SAU_BRGDI_MEMBRO (CodEmpresa, NroFilial, CodBrigada, CodPessoa, dtEngajamento, CodFuncao) VALUES ('001', 1, '" & pCodBrigada & "', " & pCodPessoa & ", '2024-01-10', 'FCB1799')")
    End Sub

    ''' <summary>
    ''' A held meeting of the calendar of brigade pCodBrigada, described "Reunião " and the code.
    ''' </summary>
    Public Sub Calendario(ByVal pCodBrigada As String, ByVal pNro As Integer, ByVal pData As String)
        ' CHAR(13, 10) adds a CR LF after "Pauta" in Assunto1. The date must be written as
        ' yyyy-mm-dd.
        Executa("INSERT INTO SAU_BRGDI_CALENDARIO (CodEmpresa, NroFilial, CodBrigada, NroReuniao, DataReuniao, Descricao, Local, Assunto1, ReuniaoRealizada) VALUES ('001', 1, '" & pCodBrigada & "', " & pNro & ", '" & pData & "', 'Reunião " & pCodBrigada & "', 'Sala 1', CONCAT('Pauta', CHAR(13, 10)), 1)")
    End Sub

    ''' <summary>
    ''' A small picture file of that name in the temporary folder (its format from the name).
    ''' </summary>
    Public Function Imagem(ByVal pNome As String) As String
        Dim sArquivo As String = IO.Path.Combine(IO.Path.GetTempPath(), pNome)
        ' The picture is 4 by 3 pixels with one red pixel, so it is not blank. It is saved as JPEG
        ' only when the name ends in ".jpg", otherwise as BMP.
        Using b As New Drawing.Bitmap(4, 3)
            b.SetPixel(1, 1, Drawing.Color.Red)
            b.Save(sArquivo, If(pNome.EndsWith(".jpg"), Drawing.Imaging.ImageFormat.Jpeg, Drawing.Imaging.ImageFormat.Bmp))
        End Using
        ' The file is overwritten on each call, and its full path is returned to be queued as a
        ' dialog answer.
        Return sArquivo
    End Function

    ''' <summary>
    ''' Closes the next plain message box (one the code shows with MsgBox, not through the stand-ins).
    ''' </summary>
    Public Sub FechaCaixaDeMensagem()
        ' This Windows Forms timer ticks on the UI thread, which the modal message box keeps
        ' running. It polls every 50 ms until such a box appears.
        Dim vTimer As New Timer With {.Interval = 50}
        AddHandler vTimer.Tick,
            Sub()
                ' The box is recognised by a type name containing "MessageBox".
                Dim f As Form = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(x) x.GetType().Name.Contains("MessageBox"))
                If f Is Nothing Then Return
                ' The timer is stopped before the box is closed, so a later tick cannot act on
                ' another window.
                vTimer.Stop()
                vTimer.Dispose()
                f.Close()
            End Sub
        vTimer.Start()
    End Sub

    ''' <summary>
    ''' Local, nature and classification 1701 of the pyramid's lists (once a run).
    ''' </summary>
    Public Sub CodigosPiramide()
        ' The guard returns when code 1701 already exists, so the three inserts run once per
        ' database, not once per test.
        If Sessao.Valor("SELECT Codigo FROM SAU_PIRAM_LOCAL WHERE Codigo = 1701") IsNot Nothing Then Return
        Executa("INSERT INTO SAU_PIRAM_LOCAL (Codigo, Descricao, Habilitado) VALUES (1701, 'Galpão 17', 0)")
        Executa("INSERT INTO SAU_PIRAM_NATUREZA (Codigo, Descricao, Habilitado) VALUES (1701, 'Escorregão 17', 0)")
        Executa("INSERT INTO SAU_PIRAM_CLASSIFICACAO (Codigo, Descricao, Habilitado) VALUES (1701, 'Quase acidente 17', 0)")
    End Sub

    ''' <summary>
    ''' A pyramid with one occurrence (pNroControle) of 10/03/2024 and its pending action.
    ''' </summary>
    Public Sub Piramide(ByVal pCodigo As String, ByVal pNroControle As Integer)
        CodigosPiramide()
        Executa("INSERT INTO SAU_PIRAM_CADASTRO (CodEmpresa, CodPiramide, Nome, NroFilial) VALUES ('001', '" & pCodigo & "', 'Pirâmide " & pCodigo & "', 1)")
        ' The occurrence uses the 1701 codes inserted above, with person 1 as emitter and person 2
        ' as responsible.
        Executa("INSERT INTO SAU_PIRAM_DET (CodEmpresa, CodPiramide, NroControle, DataCad, CodLocal, CodNatureza, CodClassificacao, CodPesEmitente, CodPesResponsavel, Descricao1, Turno, Prioridade) VALUES ('001', '" & pCodigo & "', " & pNroControle & ", '2024-03-10', 1701, 1701, 1701, 1, 2, 'Ocorrência', 0, 0)")
        Executa("INSERT INTO SAU_PIRAM_ACAO (CodEmpresa, CodPiramide, NroControle, Status, CodPesResp) VALUES ('001', '" & pCodigo & "', " & pNroControle & ", 0, 2)")
    End Sub

    ''' <summary>
    ''' The pyramid screen opened from its menu entry (a screen left open is closed first).
    ''' </summary>
    Public Function AbrePiramide() As Saude.F77Piram_Cadastro
        CRStubs.DialogAnswers.Queue.Clear()
        Dim m As Saude.MDISaude = Sessao.MDI()
        For Each a As Form In Application.OpenForms.OfType(Of Saude.F77Piram_Cadastro)().ToList()
            VBLibrary.VB6Methods.Unload6(a)
        Next
        ' Menu entry 26 opens the pyramid screen.
        m.mnuCadOpc(26).PerformClick()
        Return Application.OpenForms.OfType(Of Saude.F77Piram_Cadastro)().First()
    End Function

    ''' <summary>
    ''' Chooses the combo item whose ItemData is pCodigo.
    ''' </summary>
    Public Sub Seleciona(ByVal pCombo As VBLibrary.VB6ComboBox, ByVal pCodigo As Integer)
        For i As Integer = 0 To pCombo.ListCount - 1
            ' The search compares ItemData, not the shown text, and picks the first matching item.
            If pCombo.ItemData(i) = pCodigo Then
                pCombo.ListIndex = i
                Return
            End If
        Next
        ' Failing here names the missing code; otherwise the combo would silently keep its
        ' previous selection.
        Throw New Xunit.Sdk.XunitException("no item " & pCodigo)
    End Sub

    ''' <summary>
    ''' The text of the outbox message written since pDesde that mentions pTexto.
    ''' </summary>
    Public Function Mensagem(ByVal pTexto As String, ByVal pDesde As Date) As String
        Dim sPasta As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "saida_email")
        For Each s As String In IO.Directory.GetFiles(sPasta)
            ' Files written before pDesde are skipped, so messages from earlier tests do not
            ' match.
            If IO.File.GetLastWriteTime(s) < pDesde Then Continue For
            Dim sTexto As String = IO.File.ReadAllText(s)
            ' The first matching file in GetFiles order is returned; that order is not guaranteed
            ' to be sorted.
            If sTexto.Contains(pTexto) Then Return sTexto
        Next
        Throw New Xunit.Sdk.XunitException("no message about " & pTexto)
    End Function

    ''' <summary>
    ''' Plan type, origin and responsible type 1701 of the pending-items lists (once a run).
    ''' </summary>
    Public Sub CodigosCup()
        If Sessao.Valor("SELECT Codigo FROM SAU_CUP_TIPOPLANO WHERE Codigo = 1701") IsNot Nothing Then Return
        Executa("INSERT INTO SAU_CUP_TIPOPLANO (Codigo, Descricao, Habilitado) VALUES (1701, 'Corretivo 17', 0)")
        Executa("INSERT INTO SAU_CUP_ORIGEM (Codigo, Descricao, Habilitado) VALUES (1701, 'Inspeção 17', 0)")
        Executa("INSERT INTO SAU_CUP_RESP (Codigo, Descricao, Habilitado) VALUES (1701, 'Manutenção 17', 0)")
    End Sub

    ''' <summary>
    ''' A pending item (next code) with entry 1 of 04/03/2024, in progress; returns its code.
    ''' </summary>
    Public Function Cup(ByVal pNome As String) As Integer
        CodigosCup()
        ' The next code is the company's highest CodCUP plus one, and 1 when there is none; for
        ' example, 5 gives 6. It is read before the insert that uses it.
        Dim iCod As Integer = CInt(Sessao.Valor("SELECT COALESCE(MAX(CodCUP), 0) + 1 FROM SAU_CUP_CADASTRO WHERE CodEmpresa = '001'"))
        Executa("INSERT INTO SAU_CUP_CADASTRO (CodEmpresa, CodCUP, Nome, NroFilial) VALUES ('001', " & iCod & ", '" & pNome & "', 1)")
        ' Entry 1 has PrazoExec 2024-03-29 and person 3 as responsible.
        Executa("INSERT INTO SAU_CUP_DET (CodEmpresa, CodCUP, NroControle, DataCad, PrazoExec, CodTipoPlano, CodOrigem, CodResp, CodPesEmitente, CodPesResponsavel, AcaoRealizar1) VALUES ('001', " & iCod & ", 1, '2024-03-04', '2024-03-29', 1701, 1701, 1701, 1, 3, 'Ação')")
        Executa("INSERT INTO SAU_CUP_ACAO (CodEmpresa, CodCUP, NroControle, Status) VALUES ('001', " & iCod & ", 1, 1)")
        Return iCod
    End Function

    ''' <summary>
    ''' The pending-items screen opened from its menu entry (a screen left open is closed first).
    ''' </summary>
    Public Function AbreCup() As Saude.F77CUP_Cadastro
        CRStubs.DialogAnswers.Queue.Clear()
        Dim m As Saude.MDISaude = Sessao.MDI()
        For Each a As Form In Application.OpenForms.OfType(Of Saude.F77CUP_Cadastro)().ToList()
            VBLibrary.VB6Methods.Unload6(a)
        Next
        ' Menu entry 27 opens the pending-items screen.
        m.mnuCadOpc(27).PerformClick()
        Return Application.OpenForms.OfType(Of Saude.F77CUP_Cadastro)().First()
    End Function

End Module
