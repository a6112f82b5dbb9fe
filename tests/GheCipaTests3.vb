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
