Imports Xunit

Public Class PcmsoPpraPppTests

    Private Shared Function Relatorio() As String
        Return IO.File.ReadAllText(CRRelMgr80.CRGerenciadorRelatorios.UltimoArquivo)
    End Function

    <Fact>
    Public Sub ObjetivoSavesTheLongTextAndPrintsIt()
        Dim m = Sessao.MDI()
        m.mnuPCMOpc(0).PerformClick()
        Dim f = Saude.My.MyProject.Forms.f76PCMSOObjetivo
        Dim sTexto As String = New String("a"c, 1200) & "fim"
        f.txPrograma.Text = sTexto
        f.CRTBAR1.CR_ClicaBotao(6)
        Assert.Equal(sTexto, CStr(Sessao.Valor("SELECT CONCAT(sbjObjetivo1, sbjObjetivo2, sbjObjetivo3) FROM SAU_OBJETIVO WHERE sbjCodEmpresa = '001' AND sbjNroFilial = 0")))
        f.CRTBAR1.CR_ClicaBotao(9)
        Assert.Contains("roobpc", Relatorio())
        Assert.Contains("{SAU_OBJETIVO.sbjCodEmpresa} = '001'", Relatorio())
        VBLibrary.VB6Methods.Unload6(f)
    End Sub

    <Fact>
    Public Sub PlanoAnualAddsAYearPerFilialAndPrintsIt()
        Dim m = Sessao.MDI()
        m.mnuPCMOpc(1).PerformClick()
        Dim f = Saude.My.MyProject.Forms.f76PCMSOPlanoAnual
        f.CRTBAR1.CR_ClicaBotao(3)
        f.cbFilial.ListIndex = 1
        f.txAnoCompet.Text = "2020"
        f.txObserv.Text = "Plano de 2020"
        f.CRTBAR1.CR_ClicaBotao(6)
        Assert.Equal("Plano de 2020", CStr(Sessao.Valor("SELECT splDescrPlano1 FROM SAU_PLANO_ANUAL WHERE splCodEmpresa = '001' AND splNroFilial = 1 AND splAnoCompet = 2020")))
        f.TWPlAnual.ClickNode(f.TWPlAnual.Nodes("F12020"))
        Assert.Equal("Plano de 2020", f.txObserv.Text)
        f.txObserv.Text = "Plano revisto"
        f.CRTBAR1.CR_ClicaBotao(6)
        Assert.Equal("Plano revisto", CStr(Sessao.Valor("SELECT splDescrPlano1 FROM SAU_PLANO_ANUAL WHERE splCodEmpresa = '001' AND splNroFilial = 1 AND splAnoCompet = 2020")))
        f.CRTBAR1.CR_ClicaBotao(9)
        Dim d = Saude.My.MyProject.Forms.f76PCMSOPlanoAnualImp
        d.optOpc(2).Value = True
        d.CRTBAR1.CR_ClicaBotao(9)
        VBLibrary.VB6Methods.Unload6(d)
        Assert.Contains("roplan", Relatorio())
        Assert.Contains("{SAU_PLANO_ANUAL.splNroFilial} = 1 AND {SAU_PLANO_ANUAL.splAnoCompet} = 2020", Relatorio())
        CRStubs.DialogAnswers.Queue.Enqueue(6)
        f.CRTBAR1.CR_ClicaBotao(5)
        Assert.Null(Sessao.Valor("SELECT splAnoCompet FROM SAU_PLANO_ANUAL WHERE splCodEmpresa = '001' AND splNroFilial = 1 AND splAnoCompet = 2020"))
        VBLibrary.VB6Methods.Unload6(f)
    End Sub
End Class
