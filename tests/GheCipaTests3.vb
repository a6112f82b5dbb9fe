Imports System.IO
Imports Xunit

Partial Public Class GheCipaTests

    <Fact>
    Public Sub CipaGestaoComissaoCandidatosEMembros()
        Dim f = AbreGestao("16M")
        CRStubs.DialogAnswers.Shown.Clear()

        ' Comissão Eleitoral: person 2 as Presidente.
        Sessao.AoAbrir(Of Saude.f77CIPA_ComiEle)(
            Sub(c)
                c.CRTBAR1.CR_ClicaBotao(3)
                c.CRMATR1.CR_SetPessoa(2)
                c.CRTBAR1.CR_ClicaBotao(6)
                c.cboCargoComiEle.ListIndex = 2
                c.CRTBAR1.CR_ClicaBotao(6)
            End Sub)
        f.cmdComiEle.PerformClick()
        Assert.Equal(2, CInt(Sessao.Valor("SELECT cceCodCargoComissao FROM SAU_CIPA_COMIS_ELEIT WHERE cceCodCIPA='16M' AND cceCodPessoa=2")))
        Assert.Equal("Bruno Lima", Sessao.Valor("SELECT cceNomeIntegrante FROM SAU_CIPA_COMIS_ELEIT WHERE cceCodCIPA='16M'"))

        ' Candidatos: person 3 registered, with the receipt printed; an elected candidate needs votes.
        f.cmdCandidatos.PerformClick()
        Dim k = Saude.My.MyProject.Forms.f77CIPA_Candidatos
        k.CRTBAR1.CR_ClicaBotao(3)
        k.CRMATR1.CR_SetPessoa(3)
        k.optEleito.Value = True
        k.txtVotos.Text = "0"
        k.CRTBAR1.CR_ClicaBotao(6)
        Assert.Contains("votos inválido", CRStubs.DialogAnswers.Shown.Last())
        k.optInscrito.Value = True
        CRStubs.DialogAnswers.Queue.Enqueue(6)
        k.CRTBAR1.CR_ClicaBotao(6)
        Assert.Equal(1, CInt(Sessao.Valor("SELECT cipSituacao FROM SAU_CIPA_MEMBRO WHERE cipCodCIPA='16M' AND cipCodPessoa=3")))
        Dim sRel = Relatorio()
        Assert.Contains("cipa_Recibo_Candidato", sRel)
        Assert.Contains("{SAU_CIPA_MEMBRO.cipNroSeq} = 1", sRel)
        VBLibrary.VB6Methods.Unload6(k)

        ' Membros: person 1, titular for the employees.
        Sessao.AoAbrir(Of Saude.f77CIPA_Membros)(
            Sub(mb)
                mb.CRTBAR1.CR_ClicaBotao(3)
                mb.CRMATR1.CR_SetPessoa(1)
                mb.txCodCargoCIPA.Text = "1"
                mb.txeDataFimMandato.Text = "31122024"
                mb.txeDataFimEstabil.Text = "31122025"
                mb.opTipoRepr(0).Value = True
                mb.opESTipoMembro(0).Value = True
                mb.CRTBAR1.CR_ClicaBotao(6)
            End Sub)
        f.cmdMembros.PerformClick()
        Assert.Equal(1, CInt(Sessao.Valor("SELECT cipESTipoMembro FROM SAU_CIPA_MEMBRO WHERE cipCodCIPA='16M' AND cipCodPessoa=1")))
        Assert.Equal("", String.Join(" | ", CRStubs.DialogAnswers.Shown.Skip(3)))
        VBLibrary.VB6Methods.Unload6(f)
    End Sub
End Class

Partial Public Class GheCipaTests

    <Fact>
    Public Sub CipaGestaoReuniaoPresencaEAtas()
        Dim f = AbreGestao("16R")
        Executa("INSERT INTO SAU_CIPA_MEMBRO (cipCodEmpresa, cipCodCIPA, cipCodPessoa, cipCodCargoCIPA, cipDataFimMandato, cipESTipoMembro, cipNroSeq, cipSituacao) " &
                "VALUES ('001', '16R', 1, '1', '2024-12-31', 1, 1, 0)")
        CRStubs.DialogAnswers.Shown.Clear()

        ' Calendário: a meeting held on 10/01/2024; the place is required.
        Sessao.AoAbrir(Of Saude.f77CIPA_ReuOrd)(
            Sub(r)
                r.CRTBAR1.CR_ClicaBotao(3)
                r.txtDescricao.Text = "Primeira reunião"
                r.txtDtPrevReu.Text = "10012024"
                r.txtHrPrevReu.Text = "0900"
                r.CRTBAR1.CR_ClicaBotao(6)
                r.txtLocal.Text = "Sala 1"
                r.optRealizadaSim.Value = True
                r.txtDtReuRealizada.Text = "10012024"
                r.txtObserv.Text = "Pauta"
                r.CRTBAR1.CR_ClicaBotao(6)
            End Sub)
        f.cmdReuOrd.PerformClick()
        Assert.Contains("Local", CRStubs.DialogAnswers.Shown.Last())
        Assert.Equal("Sala 1", Sessao.Valor("SELECT croLocal FROM SAU_CIPA_REUNIAO_ORD WHERE croCodCIPA='16R'"))

        ' Presença: member 1 present.
        Sessao.AoAbrir(Of Saude.f77CIPA_Presenca)(
            Sub(p)
                p.grid.ClickCell(1, 0)
                p.grdMembros.ClickCell(1, 0)
                p.optPresenteSim.Value = True
                p.optJustificaNao.Value = True
                p.CRTBAR1.CR_ClicaBotao(6)
            End Sub)
        f.cmdPresenca.PerformClick()
        Assert.Equal(1, CInt(Sessao.Valor("SELECT crcPresenca FROM SAU_CIPA_REUNIAO_CONVOC WHERE crcCodCIPA='16R' AND crcCodPessoa=1")))

        ' Ata ordinária of that meeting.
        Sessao.AoAbrir(Of Saude.f77CIPA_AtaOrd)(
            Sub(a)
                a.grid.ClickCell(1, 0)
                a.txObserv.Text = "Aberta a reunião."
                a.CRTBAR1.CR_ClicaBotao(6)
            End Sub)
        f.cmdAtaOrd.PerformClick()

        ' Ata extraordinária: a bad date is refused.
        Sessao.AoAbrir(Of Saude.f77CIPA_AtaExtraOrd)(
            Sub(a)
                a.CRTBAR1.CR_ClicaBotao(3)
                a.txtDataReuniao.Text = "32012024"
                a.txObserv.Text = "Acidente na linha 2."
                a.CRTBAR1.CR_ClicaBotao(6)
                a.txtDataReuniao.Text = "20012024"
                a.CRTBAR1.CR_ClicaBotao(6)
            End Sub)
        f.cmdAtaExtraOrd.PerformClick()
        Assert.Contains("Extraordinária inválida", CRStubs.DialogAnswers.Shown.Last())

        ' The minutes print with the attendance and texts.
        f.opGestaoCipa(4).Value = True
        f.txtDataReuOrd.Text = "10012024"
        f.CRTBAR1.CR_ClicaBotao(9)
        Dim sRel = Relatorio()
        Assert.Contains("Presenca= 'Ana Souza'", sRel)
        Assert.Contains("TextoAux= 'Aberta a reunião.'", sRel)
        f.opGestaoCipa(5).Value = True
        f.txtDataReuOrd.Text = "20012024"
        f.CRTBAR1.CR_ClicaBotao(9)
        Assert.Contains("TextoAux= 'Acidente na linha 2.'", Relatorio())
        Assert.Equal(2, CRStubs.DialogAnswers.Shown.Count)
        VBLibrary.VB6Methods.Unload6(f)
    End Sub
End Class
