Imports System.IO
Imports Xunit

' Jobs of CIPA: the older CIPA screen, Gestão CIPA and its screens, the catalogues.
Partial Public Class GheCipaTests

    <Fact>
    Public Sub CipaAntigaIncluiMembroEImprime()
        CRStubs.DialogAnswers.Shown.Clear()
        Dim m = Sessao.MDI()
        ' The menu entry opens the older CIPA screen, and its default form instance is then driven
        ' directly. The dialog log was cleared first, so every count below only covers this test.
        m.mnuCadOpc(11).PerformClick()
        Dim f = Saude.My.MyProject.Forms.f77CIPA_Cadastro
        f.CRTBAR1.CR_ClicaBotao(INCLUI)
        f.txCodCIPA.Text = "16A"
        f.txDescricao.Text = "CIPA 16"
        f.cbFilial.ListIndex = 0
        f.txeDataInicio.Text = "01012024"
        ' Month 13 makes the end date invalid, so this save is refused with exactly one dialog and
        ' no row is written.
        f.txeDataFim.Text = "31132024"
        f.CRTBAR1.CR_ClicaBotao(SALVA)
        Assert.Equal(1, CRStubs.DialogAnswers.Shown.Count)
        ' Once the date is corrected, the second save adds no dialog, so the count stays at one.
        f.txeDataFim.Text = "31122024"
        f.CRTBAR1.CR_ClicaBotao(SALVA)
        Assert.Equal(1, CRStubs.DialogAnswers.Shown.Count)
        Assert.Equal("CIPA 16", Sessao.Valor("SELECT cipDenominacao FROM SAU_CIPA WHERE cipCodCIPA='16A'"))

        ' Selecting the saved row must load it back into the fields, which proves the record
        ' round-trips through the grid.
        ClicaLinha(f.grCIPA, "16A")
        Assert.Equal("CIPA 16", f.txDescricao.Text)
        ' Carla, elected with 37 votes, is listed; Bruno, appointed by the employer, is added after her.
        Executa("INSERT INTO SAU_CIPA_MEMBRO (cipCodEmpresa, cipCodCIPA, cipCodPessoa, cipCodCargoCIPA, cipDataFimMandato, cipESTipoMembro, cipNroSeq, cipSituacao, cipVotos, cipESDataIniEstabilidade) " &
                "VALUES ('001', '16A', 3, '4', '2024-12-31', 1, 1, 0, 37, '2025-03-01')")
        ' AoAbrir registers the steps to run once the members screen opens. It has to be set up
        ' before cmdMembros is clicked, because that click is what opens the screen.
        Sessao.AoAbrir(Of Saude.f77CIPA_Membros)(
            Sub(mb)
                mb.grid.ClickCell(1, 0)
                mb.CRTBAR1.CR_ClicaBotao(INCLUI)
                mb.CRMATR1.CR_SetPessoa(2)
                ' Answering 0 picks the first entry of the pick list that cmdPlist opens.
                ' Resetting it to Nothing straight after keeps later pick lists from being
                ' answered automatically.
                CRPLst80.PL.AutoEscolha = Function(t) 0
                mb.cmdPlist.PerformClick()
                CRPLst80.PL.AutoEscolha = Nothing
                mb.txeDataFimMandato.Text = "31122024"
                mb.opTipoRepr(1).Value = True
                mb.opESTipoMembro(0).Value = True
                mb.CRTBAR1.CR_ClicaBotao(SALVA)
                mb.CRTBAR1.CR_ClicaBotao(SAI)
            End Sub)
        f.cmdMembros.PerformClick()
        ' The expected string joins cargo, member type, votes, situação and stability date. The
        ' date is absent, and COALESCE turns it into an empty last field, so the string ends in a
        ' pipe. opTipoRepr(1) with opESTipoMembro(0) is stored here as type 3.
        Assert.Equal("1|3|0|0|", Sessao.Valor("SELECT CONCAT_WS('|', cipCodCargoCIPA, cipESTipoMembro, cipVotos, cipSituacao, COALESCE(cipESDataIniEstabilidade, '')) FROM SAU_CIPA_MEMBRO WHERE cipCodCIPA='16A' AND cipCodPessoa=2"))

        f.CRTBAR1.CR_ClicaBotao(IMPRIME)
        Dim p = Saude.My.MyProject.Forms.f77CIPA_Imprime
        p.optOpc(1).Value = True
        p.CRTBAR1.CR_ClicaBotao(IMPRIME)
        Dim sRel = File.ReadAllText(CRRelMgr80.CRGerenciadorRelatorios.UltimoArquivo)
        Assert.Contains("rocipa", sRel)
        ' The report file must select the new CIPA through its Crystal-style record selection
        ' formula.
        Assert.Contains("{SAU_CIPA.cipCodCipa} = '16A'", sRel)
        VBLibrary.VB6Methods.Unload6(p)
        VBLibrary.VB6Methods.Unload6(f)
        Assert.Equal("", String.Join(" | ", CRStubs.DialogAnswers.Shown.Skip(1)))
    End Sub

    <Fact>
    Public Sub CipaGrupoDimensaoEGestaoDimensiona()
        CRStubs.DialogAnswers.Shown.Clear()
        Dim m = Sessao.MDI()
        ' CNAE of filial 1 (seed: 8610101) into group C16.
        m.mnuCadOpcCipa(6).PerformClick()
        Dim g = Saude.My.MyProject.Forms.f77CIPA_Grupo
        g.CRTBAR1.CR_ClicaBotao(INCLUI)
        g.TXTCNAE.Text = "8610101"
        g.txtDesc.Text = "Hospitais"
        g.CRTBAR1.CR_ClicaBotao(SALVA)
        ' The first save, made before a group code is typed, is refused with one dialog.
        Assert.Equal(1, CRStubs.DialogAnswers.Shown.Count)
        g.txtGrupo.Text = "C16"
        g.CRTBAR1.CR_ClicaBotao(SALVA)
        Assert.Equal("C16", Sessao.Valor("SELECT grpCodGrupo FROM SAU_CIPA_GRUPO WHERE grpCodCNAE='8610101'"))
        VBLibrary.VB6Methods.Unload6(g)

        ' Band 0-100 employees of C16: 2 titulares, 1 suplente.
        m.mnuCadOpcCipa(7).PerformClick()
        Dim d = Saude.My.MyProject.Forms.f77CIPA_Dimen
        d.CRTBAR1.CR_ClicaBotao(INCLUI)
        d.cboGrupo.ListIndex = 0
        d.txtNroFaixa.Text = "1"
        d.txtFaixaIni.Text = "100"
        ' The start (100) is greater than the end (50), so the band is refused with a message
        ' naming the final limit.
        d.txtFaixaFim.Text = "50"
        d.txtNroEfetivos.Text = "2"
        d.txtNroSuplentes.Text = "1"
        d.CRTBAR1.CR_ClicaBotao(SALVA)
        Assert.Contains("faixa final", CRStubs.DialogAnswers.Shown.Last())
        d.txtFaixaIni.Text = "0"
        d.txtFaixaFim.Text = "100"
        d.CRTBAR1.CR_ClicaBotao(SALVA)
        ' Only the band 0 to 100 is stored, with 2 titulares read back.
        Assert.Equal(2, CInt(Sessao.Valor("SELECT dimNroEfetivo FROM SAU_CIPA_DIMEN WHERE dimCodGrupo='C16'")))
        VBLibrary.VB6Methods.Unload6(d)
        ' Two dialogs in total: the group refused without its code, and the inverted band.
        Assert.Equal(2, CRStubs.DialogAnswers.Shown.Count)

        ' The mandate: no filial is refused; then saved, read back with its dimensioning.
        m.mnuCadOpcCipa(0).PerformClick()
        Dim f = Saude.My.MyProject.Forms.f77CIPA_CadastroNewAtual
        f.CRTBAR1.CR_ClicaBotao(INCLUI)
        f.txCodCIPA.Text = "16G"
        f.txDescricao.Text = "CIPA Gestão 16"
        f.txeDataInicio.Text = "01012024"
        f.txeDataFim.Text = "31122024"
        f.txtDataVotacao.Text = "15122023"
        f.CRTBAR1.CR_ClicaBotao(SALVA)
        Assert.EndsWith("Informe a Filial!", CRStubs.DialogAnswers.Shown.Last())
        f.cbFilial.ListIndex = 0
        f.CRTBAR1.CR_ClicaBotao(SALVA)
        Assert.Equal("CIPA Gestão 16", Sessao.Valor("SELECT cipDenominacao FROM SAU_CIPA WHERE cipCodCIPA='16G'"))
        ' The log is cleared here so the joins below only see dialogs raised when the row is
        ' loaded.
        CRStubs.DialogAnswers.Shown.Clear()
        ClicaLinha(f.grCIPA, "16G")
        ' The number of employees, group, titulares and suplentes are filled in when the row is
        ' selected. The last two come from the C16 band saved above.
        Assert.Equal("3", f.txtNroColaboradores.Text)
        Assert.Equal("C16", f.TxtGrupoCipa.Text)
        Assert.Equal("2", f.txtNroTitulares.Text)
        Assert.Equal("1", f.txtNroSuplentes.Text)
        ' The voting date has passed and no member is registered yet.
        Assert.Contains("defasagem de 1 Suplente", String.Join(" | ", CRStubs.DialogAnswers.Shown))
        Assert.Contains("defasagem de 2 Titular", String.Join(" | ", CRStubs.DialogAnswers.Shown))
        VBLibrary.VB6Methods.Unload6(f)
    End Sub

    <Fact>
    Public Sub CipaGestaoImprimeEleicaoEGestao()
        Dim f = AbreGestao("16E")
        ' Person 2 is on leave on the voting day: not a voter.
        Executa("INSERT INTO HIST_AFASTAMENTO (hafCodEmpresa, hafCodPessoa, hafDataInicioAfast, hafDataRetorno) VALUES ('001', 2, '2023-12-01', '2023-12-31')")
        CRStubs.DialogAnswers.Shown.Clear()

        ' A document whose date is missing is not printed.
        CRRelMgr80.CRGerenciadorRelatorios.UltimoArquivo = ""
        f.opProcEleitoral(1).Value = True
        f.CRTBAR1.CR_ClicaBotao(IMPRIME)
        Assert.Contains("edital de constituição", CRStubs.DialogAnswers.Shown.Last())
        Assert.Equal("", CRRelMgr80.CRGerenciadorRelatorios.UltimoArquivo)

        ' Index 0 is empty so that vEleicao(i) lines up with opProcEleitoral(i), which the loop
        ' walks from 1 to 10.
        Dim vEleicao() As String = {"", "cipa_Edital_Comissao", "cipa_Edital_Candidatura", "cipa_Edital_Eleicao", "cipa_Ficha_candidato", "cipa_Lista_Eleitores",
                                    "Cipa_Cedula_Eleicao", "cipa_Edital_Ata_Eleicao", "cipa_Edital_Divulgacao", "cipa_Ata_treinamento", "cipa_Ata_instalacao"}
        For i As Integer = 1 To 10
            f.opProcEleitoral(i).Value = True
            ' Every date, time and place any election document might ask for is refilled before
            ' each print. This way no document is refused for a missing value, and the loop only
            ' checks which report is chosen.
            f.txtDataEditalComissao.Text = "01112023"
            f.txtDataConvocacao.Text = "01112023"
            f.txtDataInsc.Text = "10112023"
            f.txtLocalEleicao.Text = "Refeitório"
            f.txtHrconvocacao.Text = "0800"
            f.txtEleicao.Text = "Portaria"
            f.txtdataFicha.Text = "01112023"
            f.txtIniFicha.Text = "01112023"
            f.txtFimFicha.Text = "10112023"
            f.txtHrIni.Text = "0800"
            f.txtHrFim.Text = "1700"
            f.txtPresenca.Text = "2"
            f.txtDataAta.Text = "20122023"
            f.txtTreinamento.Text = "20 horas"
            f.CRTBAR1.CR_ClicaBotao(IMPRIME)
            Dim sRel = Relatorio()
            Assert.Contains(vEleicao(i), sRel)
            Assert.Contains("{SAU_CIPA.cipCodCipa} = '16E'", sRel)
        Next
        ' Persons 1 to 3 are probed one by one. Only 1 and 3 were registered as collaborators for
        ' the election, because person 2's leave covers the voting day.
        Assert.Equal("1,3", String.Join(",", Enumerable.Range(1, 3).Where(Function(p) Sessao.Valor("SELECT cclCodPessoa FROM SAU_CIPA_COLABORADORES WHERE cclCodCIPA='16E' AND cclCodPessoa=" & p) IsNot Nothing)))

        Dim vGestao() As String = {"cipa_Cronograma", "cipa_Reunioes", "cipa_Recibo_DRT", "cipa_Edital_Convocacao", "cipa_Ata_Ordinaria", "cipa_Ata_Extraordinaria", "cipa_Controle_Reuniao"}
        ' opGestaoCipa indices 0 to 6 map in order onto the report names in vGestao.
        For i As Integer = 0 To 6
            f.opGestaoCipa(i).Value = True
            f.txtDataReuOrd.Text = "10012024"
            f.CRTBAR1.CR_ClicaBotao(IMPRIME)
            Assert.Contains(vGestao(i), Relatorio())
        Next
        ' The meeting date typed as 10012024 reaches the last report as a Date(2024,01,10)
        ' formula.
        Assert.Contains("Date(2024,01,10)", Relatorio())
        Assert.Equal("", String.Join(" | ", CRStubs.DialogAnswers.Shown.Skip(1)))
        VBLibrary.VB6Methods.Unload6(f)
    End Sub

    <Fact>
    Public Sub CipaGestaoComissaoCandidatosEMembros()
        Dim f = AbreGestao("16M")
        CRStubs.DialogAnswers.Shown.Clear()

        ' Comissão Eleitoral: person 2 as Presidente.
        Sessao.AoAbrir(Of Saude.f77CIPA_ComiEle)(
            Sub(c)
                c.CRTBAR1.CR_ClicaBotao(INCLUI)
                c.CRMATR1.CR_SetPessoa(2)
                ' The first save is made before a cargo is chosen; the second save, after
                ' ListIndex 2, is what stores cargo 2.
                c.CRTBAR1.CR_ClicaBotao(SALVA)
                c.cboCargoComiEle.ListIndex = 2
                c.CRTBAR1.CR_ClicaBotao(SALVA)
            End Sub)
        f.cmdComiEle.PerformClick()
        Assert.Equal(2, CInt(Sessao.Valor("SELECT cceCodCargoComissao FROM SAU_CIPA_COMIS_ELEIT WHERE cceCodCIPA='16M' AND cceCodPessoa=2")))
        ' The member's name is copied into the comissão row when the person is set.
        Assert.Equal("Bruno Lima", Sessao.Valor("SELECT cceNomeIntegrante FROM SAU_CIPA_COMIS_ELEIT WHERE cceCodCIPA='16M'"))

        ' Candidatos: person 3 registered, with the receipt printed; an elected candidate needs votes.
        f.cmdCandidatos.PerformClick()
        Dim k = Saude.My.MyProject.Forms.f77CIPA_Candidatos
        k.CRTBAR1.CR_ClicaBotao(INCLUI)
        k.CRMATR1.CR_SetPessoa(3)
        k.optEleito.Value = True
        ' An elected candidate with 0 votes is refused.
        k.txtVotos.Text = "0"
        k.CRTBAR1.CR_ClicaBotao(SALVA)
        Assert.Contains("votos inválido", CRStubs.DialogAnswers.Shown.Last())
        k.optInscrito.Value = True
        ' 6 is the Yes answer queued for the question asked after saving an inscribed candidate,
        ' which leads to the receipt being printed.
        CRStubs.DialogAnswers.Queue.Enqueue(6)
        k.CRTBAR1.CR_ClicaBotao(SALVA)
        ' An inscribed candidate is stored in SAU_CIPA_MEMBRO with situação 1.
        Assert.Equal(1, CInt(Sessao.Valor("SELECT cipSituacao FROM SAU_CIPA_MEMBRO WHERE cipCodCIPA='16M' AND cipCodPessoa=3")))
        Dim sRel = Relatorio()
        Assert.Contains("cipa_Recibo_Candidato", sRel)
        ' The receipt selects the candidate by its sequence number, 1 for the first member of this
        ' CIPA.
        Assert.Contains("{SAU_CIPA_MEMBRO.cipNroSeq} = 1", sRel)
        VBLibrary.VB6Methods.Unload6(k)

        ' Membros: person 1, titular for the employees.
        Sessao.AoAbrir(Of Saude.f77CIPA_Membros)(
            Sub(mb)
                mb.CRTBAR1.CR_ClicaBotao(INCLUI)
                mb.CRMATR1.CR_SetPessoa(1)
                mb.txCodCargoCIPA.Text = "1"
                mb.txeDataFimMandato.Text = "31122024"
                mb.txeDataFimEstabil.Text = "31122025"
                mb.opTipoRepr(0).Value = True
                mb.opESTipoMembro(0).Value = True
                mb.CRTBAR1.CR_ClicaBotao(SALVA)
            End Sub)
        f.cmdMembros.PerformClick()
        ' With opTipoRepr(0), the same opESTipoMembro(0) is stored as type 1. In the first test,
        ' opTipoRepr(1) gave 3.
        Assert.Equal(1, CInt(Sessao.Valor("SELECT cipESTipoMembro FROM SAU_CIPA_MEMBRO WHERE cipCodCIPA='16M' AND cipCodPessoa=1")))
        ' The three dialogs raised by the steps above are allowed; nothing beyond them may appear.
        Assert.Equal("", String.Join(" | ", CRStubs.DialogAnswers.Shown.Skip(3)))
        VBLibrary.VB6Methods.Unload6(f)
    End Sub

    <Fact>
    Public Sub CipaGestaoReuniaoPresencaEAtas()
        Dim f = AbreGestao("16R")
        ' Member 3, with 9 votes, and member 1, with 0, are seeded directly so that presence can
        ' be recorded for both.
        Executa("INSERT INTO SAU_CIPA_MEMBRO (cipCodEmpresa, cipCodCIPA, cipCodPessoa, cipCodCargoCIPA, cipDataFimMandato, cipESTipoMembro, cipNroSeq, cipSituacao, cipVotos) " &
                "VALUES ('001', '16R', 1, '1', '2024-12-31', 1, 1, 0, 0), ('001', '16R', 3, '1', '2024-12-31', 1, 2, 0, 9)")
        CRStubs.DialogAnswers.Shown.Clear()

        ' Calendário: a meeting held on 10/01/2024; the place is required.
        Sessao.AoAbrir(Of Saude.f77CIPA_ReuOrd)(
            Sub(r)
                r.CRTBAR1.CR_ClicaBotao(INCLUI)
                r.txtDescricao.Text = "Primeira reunião"
                r.txtDtPrevReu.Text = "10012024"
                r.txtHrPrevReu.Text = "0900"
                ' This first save has no place and is refused. After txtLocal is set, the second
                ' save stores the meeting.
                r.CRTBAR1.CR_ClicaBotao(SALVA)
                r.txtLocal.Text = "Sala 1"
                r.optRealizadaSim.Value = True
                r.txtDtReuRealizada.Text = "10012024"
                r.txtObserv.Text = "Pauta"
                r.CRTBAR1.CR_ClicaBotao(SALVA)
            End Sub)
        f.cmdReuOrd.PerformClick()
        Assert.Contains("Local", CRStubs.DialogAnswers.Shown.Last())
        Assert.Equal("Sala 1", Sessao.Valor("SELECT croLocal FROM SAU_CIPA_REUNIAO_ORD WHERE croCodCIPA='16R'"))

        ' Presença: member 3, listed first, marked present by a double click and then saved as
        ' absent; member 1 present.
        Sessao.AoAbrir(Of Saude.f77CIPA_Presenca)(
            Sub(p)
                p.grid.ClickCell(1, 0)
                ' The third argument makes this a double click, which marks the member present
                ' before the options below change it to absent.
                p.grdMembros.ClickCell(1, 0, True)
                p.optPresenteNao.Value = True
                p.optJustificaNao.Value = True
                p.CRTBAR1.CR_ClicaBotao(SALVA)
                ' Row 2 of the members grid is member 1.
                p.grdMembros.ClickCell(2, 0)
                p.optPresenteSim.Value = True
                p.optJustificaNao.Value = True
                p.CRTBAR1.CR_ClicaBotao(SALVA)
            End Sub)
        f.cmdPresenca.PerformClick()
        Assert.Equal(1, CInt(Sessao.Valor("SELECT crcPresenca FROM SAU_CIPA_REUNIAO_CONVOC WHERE crcCodCIPA='16R' AND crcCodPessoa=1")))
        Assert.Equal(0, CInt(Sessao.Valor("SELECT crcPresenca FROM SAU_CIPA_REUNIAO_CONVOC WHERE crcCodCIPA='16R' AND crcCodPessoa=3")))

        ' Ata ordinária of that meeting, longer than a stored piece of 250 characters; the 250th
        ' character is a space.
        Dim sAta = String.Join(" ", Enumerable.Repeat("Revisada a linha 2 hoje.", 12))
        Sessao.AoAbrir(Of Saude.f77CIPA_AtaOrd)(
            Sub(a)
                a.grid.ClickCell(1, 0)
                a.txObserv.Text = sAta
                a.CRTBAR1.CR_ClicaBotao(SALVA)
            End Sub)
        f.cmdAtaOrd.PerformClick()

        ' Ata extraordinária: a bad date is refused.
        Sessao.AoAbrir(Of Saude.f77CIPA_AtaExtraOrd)(
            Sub(a)
                a.CRTBAR1.CR_ClicaBotao(INCLUI)
                ' Day 32 makes the date invalid, so this save is refused. The next save, with
                ' 20012024, stores the ata.
                a.txtDataReuniao.Text = "32012024"
                a.txObserv.Text = sAta.Replace("Revisada", "Reparada")
                a.CRTBAR1.CR_ClicaBotao(SALVA)
                a.txtDataReuniao.Text = "20012024"
                a.CRTBAR1.CR_ClicaBotao(SALVA)
            End Sub)
        f.cmdAtaExtraOrd.PerformClick()
        Assert.Contains("Extraordinária inválida", CRStubs.DialogAnswers.Shown.Last())

        ' The minutes print with the attendance and texts.
        f.opGestaoCipa(4).Value = True
        f.txtDataReuOrd.Text = "10012024"
        f.CRTBAR1.CR_ClicaBotao(IMPRIME)
        Dim sRel = Relatorio()
        ' Only member 1 was saved as present, so the attendance list names only her.
        Assert.Contains("Presenca= 'Ana Souza'", sRel)
        ' The whole 299-character text has to come back intact, which proves the pieces are joined
        ' without losing or trimming the space at the split.
        Assert.Contains("TextoAux= '" & sAta & "'", sRel)
        f.opGestaoCipa(5).Value = True
        f.txtDataReuOrd.Text = "20012024"
        f.CRTBAR1.CR_ClicaBotao(IMPRIME)
        Assert.Contains("TextoAux= '" & sAta.Replace("Revisada", "Reparada") & "'", Relatorio())
        Assert.Equal(2, CRStubs.DialogAnswers.Shown.Count)
        VBLibrary.VB6Methods.Unload6(f)
    End Sub

    <Fact>
    Public Sub CipaCatalogosAtividadesSipatECronograma()
        Dim m = Sessao.MDI()
        m.mnuCadOpcCipa(4).PerformClick()
        Dim h = Saude.My.MyProject.Forms.f77CIPA_CadastroHeader
        ' Each call adds one activity to a different catalogue, picked by the index. The asserts
        ' below find all three stored under code 16.
        IncluiAtividade(h, 1, "Edital de convocação")
        IncluiAtividade(h, 2, "Inspeção da fábrica")
        IncluiAtividade(h, 3, "Palestra de abertura")
        VBLibrary.VB6Methods.Unload6(h)
        Assert.Equal("Edital de convocação", Sessao.Valor("SELECT sceNomeAtividade FROM SAU_CAD_ATIV_ELEIT WHERE sceCodAtividade=16"))
        Assert.Equal("Inspeção da fábrica", Sessao.Valor("SELECT sccNomeAtividade FROM SAU_CAD_ATIV_CIPA WHERE sccCodAtividade=16"))
        Assert.Equal("Palestra de abertura", Sessao.Valor("SELECT sasNomeAtividade FROM SAU_CAD_ATIV_SIPAT WHERE sasCodAtividade=16"))

        Dim f = AbreGestao("16T")
        Executa("INSERT INTO SAU_CIPA_MEMBRO (cipCodEmpresa, cipCodCIPA, cipCodPessoa, cipCodCargoCIPA, cipDataFimMandato, cipESTipoMembro, cipNroSeq, cipSituacao) " &
                "VALUES ('001', '16T', 3, '1', '2024-12-31', 1, 1, 0)")
        CRStubs.DialogAnswers.Shown.Clear()
        CRPLst80.PL.AutoEscolha = Function(t) 0

        ' Cronograma of the election.
        Sessao.AoAbrir(Of Saude.f77CIPA_Cronograma)(
            Sub(c)
                c.CRTBAR1.CR_ClicaBotao(INCLUI)
                c.cmdPlist.PerformClick()
                c.txtDataInicio.Text = "01112023"
                c.txtDataFim.Text = "10112023"
                ' ListIndex 1 is stored as caeAtivRealizada 1.
                c.cboRealizado.ListIndex = 1
                c.CRTBAR1.CR_ClicaBotao(SALVA)
            End Sub)
        f.cmdCronograma.PerformClick()
        Assert.Equal(1, CInt(Sessao.Valor("SELECT caeAtivRealizada FROM SAU_CIPA_ATIV_PROC_ELEIT WHERE caeCodCIPA='16T' AND caeCodAtividade=16")))

        ' Atividades: the place is required; the owner is a member.
        Sessao.AoAbrir(Of Saude.f77CIPA_Atividades)(
            Sub(a)
                a.CRTBAR1.CR_ClicaBotao(INCLUI)
                a.cmdPlist.PerformClick()
                a.txtDtPrevIni.Text = "15022024"
                a.txtHrPrevIni.Text = "1000"
                a.optPautaSim.Value = True
                a.optConcluidoNao.Value = True
                a.cboResponsavel.ListIndex = Enumerable.Range(0, a.cboResponsavel.ListCount).First(Function(i) a.cboResponsavel.List(i).StartsWith("Carla Mendes"))
                ' Saving without a place is refused; the save after txtLocal is set stores the
                ' activity.
                a.CRTBAR1.CR_ClicaBotao(SALVA)
                a.txtLocal.Text = "Galpão"
                a.CRTBAR1.CR_ClicaBotao(SALVA)
            End Sub)
        f.cmdAtividades.PerformClick()
        Assert.Contains("Local", CRStubs.DialogAnswers.Shown.Last())
        Assert.Equal(3, CInt(Sessao.Valor("SELECT csaCodPessoa FROM SAU_CIPA_ATIVIDADES WHERE csaCodCIPA='16T' AND csaCodAtividade=16")))

        ' SIPAT, and its print.
        f.cmdSipat.PerformClick()
        Dim s = Saude.My.MyProject.Forms.f77CIPA_Sipat
        s.CRTBAR1.CR_ClicaBotao(INCLUI)
        s.cmdPlist.PerformClick()
        s.txtDtPrevIni.Text = "04032024"
        s.txtHrPrevIni.Text = "0900"
        s.txtLocal.Text = "Auditório"
        s.txtCusto.Text = "150"
        s.CRTBAR1.CR_ClicaBotao(SALVA)
        CRPLst80.PL.AutoEscolha = Nothing
        Assert.Equal(150.0, CDbl(Sessao.Valor("SELECT csiCustoAtividade FROM SAU_CIPA_SIPAT WHERE csiCodCIPA='16T' AND csiCodAtividade=16")))
        ' The cost is shown with a comma as decimal separator and two decimals.
        Assert.Contains("150,00", s.lblValor.Caption)
        s.CRTBAR1.CR_ClicaBotao(IMPRIME)
        Dim sRel = Relatorio()
        Assert.Contains("cipa_Sipat", sRel)
        Assert.Contains("{SAU_CIPA.cipCodCipa} = '16T'", sRel)
        VBLibrary.VB6Methods.Unload6(s)
        ' The only dialog is the missing-place refusal from Atividades.
        Assert.Equal(1, CRStubs.DialogAnswers.Shown.Count)
        VBLibrary.VB6Methods.Unload6(f)
    End Sub

    <Fact>
    Public Sub CipaResponsavelEmpregadorIncluiEVaiAoEdital()
        CRStubs.DialogAnswers.Shown.Clear()
        Dim m = Sessao.MDI()
        m.mnuCadOpcCipa(2).PerformClick()
        Dim r = Saude.My.MyProject.Forms.f77CIPA_CadResp
        r.CRTBAR1.CR_ClicaBotao(INCLUI)
        r.cbFilial.ListIndex = 1
        r.CRMATR1.CR_SetPessoa(1)
        Assert.Equal("Ana Souza", r.txNomeResp.Text)
        r.txCargoResp.Text = "Gerente"
        ' Saving without a start date is refused with one dialog; the save after the date is
        ' filled stores the row.
        r.CRTBAR1.CR_ClicaBotao(SALVA)
        Assert.Equal(1, CRStubs.DialogAnswers.Shown.Count)
        r.txeDataInicio.Text = "01012024"
        r.CRTBAR1.CR_ClicaBotao(SALVA)
        Assert.Equal("Gerente", Sessao.Valor("SELECT crpCargoResp FROM SAU_CIPA_EMPREGADOR_RESP WHERE crpNroFilial=1 AND crpCodPessoaResp=1"))
        Assert.Equal(3, r.TWResp.Nodes.Count)
        ' Opened again from the tree, only the role is changed: filial and person stay.
        r.TWResp.ClickNode(Enumerable.Range(1, r.TWResp.Nodes.Count).Select(Function(i) r.TWResp.Nodes(i)).First(Function(n) Convert.ToString(n.Tag).StartsWith("%")))
        Assert.Equal("1", r.cbFilial.Text)
        r.txCargoResp.Text = "Diretor"
        r.CRTBAR1.CR_ClicaBotao(SALVA)
        ' The same filial-1 row now holds Diretor with person 1 unchanged, so the save updated the
        ' row rather than adding one.
        Assert.Equal("Diretor|1", Sessao.Valor("SELECT CONCAT_WS('|', crpCargoResp, crpCodPessoaResp) FROM SAU_CIPA_EMPREGADOR_RESP WHERE crpNroFilial=1"))
        VBLibrary.VB6Methods.Unload6(r)

        ' The election notices name the employer's representative of the filial.
        Dim f = AbreGestao("16P")
        CRStubs.DialogAnswers.Shown.Clear()
        ' Option 10 prints cipa_Ata_instalacao, which carries the responsável of the filial.
        f.opProcEleitoral(10).Value = True
        f.CRTBAR1.CR_ClicaBotao(IMPRIME)
        Assert.Contains("Responsavel= 'Ana Souza'", Relatorio())
        VBLibrary.VB6Methods.Unload6(f)
        Assert.Empty(CRStubs.DialogAnswers.Shown)
    End Sub
End Class
