Imports System.IO
Imports CR77LibLogin
Imports Xunit

Partial Public Class GheCipaTests

    <Fact>
    Public Sub CipaAntigaIncluiMembroEImprime()
        CRStubs.DialogAnswers.Shown.Clear()
        Dim m = Sessao.MDI()
        m.mnuCadOpc(11).PerformClick()
        Dim f = Saude.My.MyProject.Forms.f77CIPA_Cadastro
        f.CRTBAR1.CR_ClicaBotao(3)
        f.txCodCIPA.Text = "16A"
        f.txDescricao.Text = "CIPA 16"
        f.cbFilial.ListIndex = 0
        f.txeDataInicio.Text = "01012024"
        f.txeDataFim.Text = "31132024"
        f.CRTBAR1.CR_ClicaBotao(6)
        Assert.Equal(1, CRStubs.DialogAnswers.Shown.Count)
        f.txeDataFim.Text = "31122024"
        f.CRTBAR1.CR_ClicaBotao(6)
        Assert.Equal(1, CRStubs.DialogAnswers.Shown.Count)
        Assert.Equal("CIPA 16", Sessao.Valor("SELECT cipDenominacao FROM SAU_CIPA WHERE cipCodCIPA='16A'"))

        ClicaLinha(f.grCIPA, "16A")
        Assert.Equal("CIPA 16", f.txDescricao.Text)
        Sessao.AoAbrir(Of Saude.f77CIPA_Membros)(
            Sub(mb)
                mb.CRTBAR1.CR_ClicaBotao(3)
                mb.CRMATR1.CR_SetPessoa(1)
                CRPLst80.PL.AutoEscolha = Function(t) 0
                mb.cmdPlist.PerformClick()
                CRPLst80.PL.AutoEscolha = Nothing
                mb.txeDataFimMandato.Text = "31122024"
                mb.txeDataFimEstabil.Text = "31122025"
                mb.opTipoRepr(0).Value = True
                mb.opESTipoMembro(0).Value = True
                mb.CRTBAR1.CR_ClicaBotao(6)
                mb.CRTBAR1.CR_ClicaBotao(1)
            End Sub)
        f.cmdMembros.PerformClick()
        Assert.Equal("1", Sessao.Valor("SELECT cipCodCargoCIPA FROM SAU_CIPA_MEMBRO WHERE cipCodCIPA='16A' AND cipCodPessoa=1"))

        f.CRTBAR1.CR_ClicaBotao(9)
        Dim p = Saude.My.MyProject.Forms.f77CIPA_Imprime
        p.optOpc(1).Value = True
        p.CRTBAR1.CR_ClicaBotao(9)
        Dim sRel = File.ReadAllText(CRRelMgr80.CRGerenciadorRelatorios.UltimoArquivo)
        Assert.Contains("rocipa", sRel)
        Assert.Contains("{SAU_CIPA.cipCodCipa} = '16A'", sRel)
        VBLibrary.VB6Methods.Unload6(p)
        VBLibrary.VB6Methods.Unload6(f)
        Assert.Equal("", String.Join(" | ", CRStubs.DialogAnswers.Shown.Skip(1)))
    End Sub
End Class

Partial Public Class GheCipaTests

    <Fact>
    Public Sub CipaGrupoDimensaoEGestaoDimensiona()
        CRStubs.DialogAnswers.Shown.Clear()
        Dim m = Sessao.MDI()
        ' CNAE of filial 1 (seed: 8610101) into group C16.
        m.mnuCadOpcCipa(6).PerformClick()
        Dim g = Saude.My.MyProject.Forms.f77CIPA_Grupo
        g.CRTBAR1.CR_ClicaBotao(3)
        g.TXTCNAE.Text = "8610101"
        g.txtDesc.Text = "Hospitais"
        g.CRTBAR1.CR_ClicaBotao(6)
        Assert.Equal(1, CRStubs.DialogAnswers.Shown.Count)
        g.txtGrupo.Text = "C16"
        g.CRTBAR1.CR_ClicaBotao(6)
        Assert.Equal("C16", Sessao.Valor("SELECT grpCodGrupo FROM SAU_CIPA_GRUPO WHERE grpCodCNAE='8610101'"))
        VBLibrary.VB6Methods.Unload6(g)

        ' Band 0-100 employees of C16: 2 titulares, 1 suplente.
        m.mnuCadOpcCipa(7).PerformClick()
        Dim d = Saude.My.MyProject.Forms.f77CIPA_Dimen
        d.CRTBAR1.CR_ClicaBotao(3)
        d.cboGrupo.ListIndex = 0
        d.txtNroFaixa.Text = "1"
        d.txtFaixaIni.Text = "100"
        d.txtFaixaFim.Text = "50"
        d.txtNroEfetivos.Text = "2"
        d.txtNroSuplentes.Text = "1"
        d.CRTBAR1.CR_ClicaBotao(6)
        Assert.Contains("faixa final", CRStubs.DialogAnswers.Shown.Last())
        d.txtFaixaIni.Text = "0"
        d.txtFaixaFim.Text = "100"
        d.CRTBAR1.CR_ClicaBotao(6)
        Assert.Equal(2, CInt(Sessao.Valor("SELECT dimNroEfetivo FROM SAU_CIPA_DIMEN WHERE dimCodGrupo='C16'")))
        VBLibrary.VB6Methods.Unload6(d)
        Assert.Equal(2, CRStubs.DialogAnswers.Shown.Count)

        ' The mandate: no filial is refused; then saved, read back with its dimensioning.
        m.mnuCadOpcCipa(0).PerformClick()
        Dim f = Saude.My.MyProject.Forms.f77CIPA_CadastroNewAtual
        f.CRTBAR1.CR_ClicaBotao(3)
        f.txCodCIPA.Text = "16G"
        f.txDescricao.Text = "CIPA Gestão 16"
        f.txeDataInicio.Text = "01012024"
        f.txeDataFim.Text = "31122024"
        f.txtDataVotacao.Text = "15122023"
        f.CRTBAR1.CR_ClicaBotao(6)
        Assert.EndsWith("Informe a Filial!", CRStubs.DialogAnswers.Shown.Last())
        f.cbFilial.ListIndex = 0
        f.CRTBAR1.CR_ClicaBotao(6)
        Assert.Equal("CIPA Gestão 16", Sessao.Valor("SELECT cipDenominacao FROM SAU_CIPA WHERE cipCodCIPA='16G'"))
        CRStubs.DialogAnswers.Shown.Clear()
        ClicaLinha(f.grCIPA, "16G")
        Assert.Equal("3", f.txtNroColaboradores.Text)
        Assert.Equal("C16", f.TxtGrupoCipa.Text)
        Assert.Equal("2", f.txtNroTitulares.Text)
        Assert.Equal("1", f.txtNroSuplentes.Text)
        ' The voting date has passed and no member is registered yet.
        Assert.Contains("defasagem de 1 Suplente", String.Join(" | ", CRStubs.DialogAnswers.Shown))
        Assert.Contains("defasagem de 2 Titular", String.Join(" | ", CRStubs.DialogAnswers.Shown))
        VBLibrary.VB6Methods.Unload6(f)
    End Sub
End Class

Partial Public Class GheCipaTests

    ' Clicks column pCol of the grid row whose first column holds pCod.
    Private Shared Sub ClicaLinha(ByVal pGrid As VBLibrary.VB6MSFlexGrid, ByVal pCod As String, Optional ByVal pCol As Integer = 0)
        For i As Integer = 1 To pGrid.Rows - 1
            If pGrid.TextMatrix(i, 0) = pCod Then pGrid.ClickCell(i, pCol) : Return
        Next
        Assert.Fail(pCod & " is not in the grid")
    End Sub

    Private Shared Sub Executa(ByVal pSQL As String)
        Sessao.Abre()
        HSIS.BDConexao.Execute(pSQL)
    End Sub

    ' A mandate of CIPA pCod, filial 1, voting 15/12/2023, loaded on Gestão CIPA from its grid.
    Private Shared Function AbreGestao(ByVal pCod As String) As Saude.f77CIPA_CadastroNewAtual
        Executa("INSERT INTO SAU_CIPA (cipCodEmpresa, cipCodCIPA, cipDenominacao, cipNroFilial, cipCodLotacao, cipDataInicio, cipDataFim, cipDataVotacao, cipVotosBrancos, cipVotosNulos) " &
                "VALUES ('001', '" & pCod & "', 'CIPA " & pCod & "', 1, '', '2024-01-01', '2024-12-31', '2023-12-15', 2, 1)")
        Sessao.MDI().mnuCadOpcCipa(0).PerformClick()
        Dim f = Saude.My.MyProject.Forms.f77CIPA_CadastroNewAtual
        ClicaLinha(f.grCIPA, pCod)
        Assert.Equal("CIPA " & pCod, f.txDescricao.Text)
        Return f
    End Function

    <Fact>
    Public Sub CipaGestaoImprimeEleicaoEGestao()
        Dim f = AbreGestao("16E")
        ' Person 2 is on leave on the voting day: not a voter.
        Executa("INSERT INTO HIST_AFASTAMENTO (hafCodEmpresa, hafCodPessoa, hafDataInicioAfast, hafDataRetorno) VALUES ('001', 2, '2023-12-01', '2023-12-31')")
        CRStubs.DialogAnswers.Shown.Clear()

        ' A document whose date is missing is not printed.
        CRRelMgr80.CRGerenciadorRelatorios.UltimoArquivo = ""
        f.opProcEleitoral(1).Value = True
        f.CRTBAR1.CR_ClicaBotao(9)
        Assert.Contains("edital de constituição", CRStubs.DialogAnswers.Shown.Last())
        Assert.Equal("", CRRelMgr80.CRGerenciadorRelatorios.UltimoArquivo)

        Dim vEleicao() As String = {"", "cipa_Edital_Comissao", "cipa_Edital_Candidatura", "cipa_Edital_Eleicao", "cipa_Ficha_candidato", "cipa_Lista_Eleitores",
                                    "Cipa_Cedula_Eleicao", "cipa_Edital_Ata_Eleicao", "cipa_Edital_Divulgacao", "cipa_Ata_treinamento", "cipa_Ata_instalacao"}
        For i As Integer = 1 To 10
            f.opProcEleitoral(i).Value = True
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
            f.CRTBAR1.CR_ClicaBotao(9)
            Dim sRel = Relatorio()
            Assert.Contains(vEleicao(i), sRel)
            Assert.Contains("{SAU_CIPA.cipCodCipa} = '16E'", sRel)
        Next
        Assert.Equal("1,3", String.Join(",", Enumerable.Range(1, 3).Where(Function(p) Sessao.Valor("SELECT cclCodPessoa FROM SAU_CIPA_COLABORADORES WHERE cclCodCIPA='16E' AND cclCodPessoa=" & p) IsNot Nothing)))

        Dim vGestao() As String = {"cipa_Cronograma", "cipa_Reunioes", "cipa_Recibo_DRT", "cipa_Edital_Convocacao", "cipa_Ata_Ordinaria", "cipa_Ata_Extraordinaria", "cipa_Controle_Reuniao"}
        For i As Integer = 0 To 6
            f.opGestaoCipa(i).Value = True
            f.txtDataReuOrd.Text = "10012024"
            f.CRTBAR1.CR_ClicaBotao(9)
            Assert.Contains(vGestao(i), Relatorio())
        Next
        Assert.Contains("Date(2024,01,10)", Relatorio())
        Assert.Equal("", String.Join(" | ", CRStubs.DialogAnswers.Shown.Skip(1)))
        VBLibrary.VB6Methods.Unload6(f)
    End Sub
End Class
