Imports Xunit

Partial Public Class GheCipaTests

    ' Adds activity 16 to catalogue pLinha of Cadastro de Atividades (1 election, 2 CIPA, 3 SIPAT).
    ' The detail form shows itself in its Load, so it stays modeless (its modal Show fails, and the
    ' header's error handler lets that pass, as VB6 did).
    Private Shared Sub IncluiAtividade(ByVal pCab As Saude.f77CIPA_CadastroHeader, ByVal pLinha As Integer, ByVal pNome As String)
        pCab.grCot.ClickCell(pLinha, 0)
        pCab.cmdCaract.PerformClick()
        Dim d = Saude.My.MyProject.Forms.f77CIPA_CadastroDetalhe
        d.CRTBAR1.CR_ClicaBotao(3)
        d.txCodigo.Text = "16"
        d.txDenom.Text = pNome
        d.CRTBAR1.CR_ClicaBotao(6)
        Assert.Equal("16", d.grCot.TextMatrix(1, 0))
        VBLibrary.VB6Methods.Unload6(d)
    End Sub

    <Fact>
    Public Sub CipaCatalogosAtividadesSipatECronograma()
        Dim m = Sessao.MDI()
        m.mnuCadOpcCipa(4).PerformClick()
        Dim h = Saude.My.MyProject.Forms.f77CIPA_CadastroHeader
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
                c.CRTBAR1.CR_ClicaBotao(3)
                c.cmdPlist.PerformClick()
                c.txtDataInicio.Text = "01112023"
                c.txtDataFim.Text = "10112023"
                c.cboRealizado.ListIndex = 1
                c.CRTBAR1.CR_ClicaBotao(6)
            End Sub)
        f.cmdCronograma.PerformClick()
        Assert.Equal(1, CInt(Sessao.Valor("SELECT caeAtivRealizada FROM SAU_CIPA_ATIV_PROC_ELEIT WHERE caeCodCIPA='16T' AND caeCodAtividade=16")))

        ' Atividades: the place is required; the owner is a member.
        Sessao.AoAbrir(Of Saude.f77CIPA_Atividades)(
            Sub(a)
                a.CRTBAR1.CR_ClicaBotao(3)
                a.cmdPlist.PerformClick()
                a.txtDtPrevIni.Text = "15022024"
                a.txtHrPrevIni.Text = "1000"
                a.optPautaSim.Value = True
                a.optConcluidoNao.Value = True
                a.cboResponsavel.ListIndex = Enumerable.Range(0, a.cboResponsavel.ListCount).First(Function(i) a.cboResponsavel.List(i).StartsWith("Carla Mendes"))
                a.CRTBAR1.CR_ClicaBotao(6)
                a.txtLocal.Text = "Galpão"
                a.CRTBAR1.CR_ClicaBotao(6)
            End Sub)
        f.cmdAtividades.PerformClick()
        Assert.Contains("Local", CRStubs.DialogAnswers.Shown.Last())
        Assert.Equal(3, CInt(Sessao.Valor("SELECT csaCodPessoa FROM SAU_CIPA_ATIVIDADES WHERE csaCodCIPA='16T' AND csaCodAtividade=16")))

        ' SIPAT, and its print.
        f.cmdSipat.PerformClick()
        Dim s = Saude.My.MyProject.Forms.f77CIPA_Sipat
        s.CRTBAR1.CR_ClicaBotao(3)
        s.cmdPlist.PerformClick()
        s.txtDtPrevIni.Text = "04032024"
        s.txtHrPrevIni.Text = "0900"
        s.txtLocal.Text = "Auditório"
        s.txtCusto.Text = "150"
        s.CRTBAR1.CR_ClicaBotao(6)
        CRPLst80.PL.AutoEscolha = Nothing
        Assert.Equal(150.0, CDbl(Sessao.Valor("SELECT csiCustoAtividade FROM SAU_CIPA_SIPAT WHERE csiCodCIPA='16T' AND csiCodAtividade=16")))
        Assert.Contains("150,00", s.lblValor.Caption)
        s.CRTBAR1.CR_ClicaBotao(9)
        Dim sRel = Relatorio()
        Assert.Contains("cipa_Sipat", sRel)
        Assert.Contains("{SAU_CIPA.cipCodCipa} = '16T'", sRel)
        VBLibrary.VB6Methods.Unload6(s)
        Assert.Equal(1, CRStubs.DialogAnswers.Shown.Count)
        VBLibrary.VB6Methods.Unload6(f)
    End Sub
End Class

Partial Public Class GheCipaTests

    <Fact>
    Public Sub CipaResponsavelEmpregadorIncluiEVaiAoEdital()
        CRStubs.DialogAnswers.Shown.Clear()
        Dim m = Sessao.MDI()
        m.mnuCadOpcCipa(2).PerformClick()
        Dim r = Saude.My.MyProject.Forms.f77CIPA_CadResp
        r.CRTBAR1.CR_ClicaBotao(3)
        r.cbFilial.ListIndex = 1
        r.CRMATR1.CR_SetPessoa(1)
        Assert.Equal("Ana Souza", r.txNomeResp.Text)
        r.txCargoResp.Text = "Gerente"
        r.CRTBAR1.CR_ClicaBotao(6)
        Assert.Equal(1, CRStubs.DialogAnswers.Shown.Count)
        r.txeDataInicio.Text = "01012024"
        r.CRTBAR1.CR_ClicaBotao(6)
        Assert.Equal("Gerente", Sessao.Valor("SELECT crpCargoResp FROM SAU_CIPA_EMPREGADOR_RESP WHERE crpNroFilial=1 AND crpCodPessoaResp=1"))
        Assert.Equal(3, r.TWResp.Nodes.Count)
        VBLibrary.VB6Methods.Unload6(r)

        ' The election notices name the employer's representative of the filial.
        Dim f = AbreGestao("16P")
        CRStubs.DialogAnswers.Shown.Clear()
        f.opProcEleitoral(10).Value = True
        f.CRTBAR1.CR_ClicaBotao(9)
        Assert.Contains("Responsavel= 'Ana Souza'", Relatorio())
        VBLibrary.VB6Methods.Unload6(f)
        Assert.Empty(CRStubs.DialogAnswers.Shown)
    End Sub
End Class
