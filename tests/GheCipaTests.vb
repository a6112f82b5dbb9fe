Imports System.IO
Imports CR77LibLogin
Imports Xunit

' Jobs of GHE (Lotações, Cargos) and the helpers of the GHE and CIPA tests.
Partial Public Class GheCipaTests
    ''' <summary>
    ''' xUnit builds a new instance of the class for each test, so Sessao.BaseDaClasse runs before
    ''' every test of this class.
    ''' </summary>
    Public Sub New()
        Sessao.BaseDaClasse(Me)
    End Sub


    ' The text of the report request written by the last IMPRIME.
    Private Shared Function Relatorio() As String
        ' UltimoArquivo points at the last request written, so each call must come right after its
        ' own IMPRIME, before the next print replaces it.
        Return File.ReadAllText(CRRelMgr80.CRGerenciadorRelatorios.UltimoArquivo)
    End Function

    ' Clicks column pCol of the grid row whose first column holds pCod.
    Private Shared Sub ClicaLinha(ByVal pGrid As VBLibrary.VB6MSFlexGrid, ByVal pCod As String, Optional ByVal pCol As Integer = 0)
        ' Rows start at 1, so row 0 is never matched, and the first row whose column 0 equals pCod
        ' wins. The colon puts both ClickCell and Return under the If, and a scan that finds no
        ' match ends in Assert.Fail.
        For i As Integer = 1 To pGrid.Rows - 1
            If pGrid.TextMatrix(i, 0) = pCod Then pGrid.ClickCell(i, pCol) : Return
        Next
        Assert.Fail(pCod & " is not in the grid")
    End Sub

    ' A mandate of CIPA pCod, filial 1, voting 15/12/2023, loaded on Gestão CIPA from its grid.
    Private Shared Function AbreGestao(ByVal pCod As String) As Saude.f77CIPA_CadastroNewAtual
        ' pCod is concatenated both into the SQL and into the denomination the form must show, so
        ' it must hold no quote.
        Executa("INSERT INTO SAU_CIPA (cipCodEmpresa, cipCodCIPA, cipDenominacao, cipNroFilial, cipCodLotacao, cipDataInicio, cipDataFim, cipDataVotacao, cipVotosBrancos, cipVotosNulos) " &
                "VALUES ('001', '" & pCod & "', 'CIPA " & pCod & "', 1, '', '2024-01-01', '2024-12-31', '2023-12-15', 2, 1)")
        ' The row is inserted before the menu opens Gestão CIPA, so the form's grid already lists
        ' it when ClicaLinha looks for it.
        Sessao.MDI().mnuCadOpcCipa(0).PerformClick()
        Dim f = Saude.My.MyProject.Forms.f77CIPA_CadastroNewAtual
        ClicaLinha(f.grCIPA, pCod)
        Assert.Equal("CIPA " & pCod, f.txDescricao.Text)
        Return f
    End Function

    ' Adds activity 16 to catalogue pLinha of Cadastro de Atividades (1 election, 2 CIPA, 3 SIPAT).
    ' The detail form shows itself in its Load, so it stays modeless (its modal Show fails, and the
    ' header's error handler lets that pass, as VB6 did).
    Private Shared Sub IncluiAtividade(ByVal pCab As Saude.f77CIPA_CadastroHeader, ByVal pLinha As Integer, ByVal pNome As String)
        ' pLinha picks the catalogue row whose activities cmdCaract opens in the detail form.
        pCab.grCot.ClickCell(pLinha, 0)
        pCab.cmdCaract.PerformClick()
        Dim d = Saude.My.MyProject.Forms.f77CIPA_CadastroDetalhe
        d.CRTBAR1.CR_ClicaBotao(INCLUI)
        Assert.True(d.frEdicao.Visible)
        d.txCodigo.Text = "16"
        d.txDenom.Text = pNome
        d.CRTBAR1.CR_ClicaBotao(SALVA)
        ' Range(1, Rows - 1) yields rows 1 to Rows - 1 (Rows 4 gives 1, 2 and 3), so code 16 is
        ' looked for below row 0. frEdicao must be hidden again after SALVA.
        Assert.Contains("16", Enumerable.Range(1, d.grCot.Rows - 1).Select(Function(i) d.grCot.TextMatrix(i, 0)))
        Assert.False(d.frEdicao.Visible)
        VBLibrary.VB6Methods.Unload6(d)
    End Sub

    <Fact>
    Public Sub GheLotacaoIncluiVinculaEExclusaoRecusada()
        ' Shown logs the text of each dialog. Because it is cleared first, an empty join after
        ' SALVA proves the save showed no message.
        CRStubs.DialogAnswers.Shown.Clear()
        Dim m = Sessao.MDI()
        m.mnuCadGSEOpc(0).PerformClick()
        Dim f = Saude.My.MyProject.Forms.f77GSELotacao
        f.CRTBAR1.CR_ClicaBotao(INCLUI)
        f.txCodArea.Text = "16L1"
        f.txDenomArea.Text = "GHE Teste 16"
        f.CRTBAR1.CR_ClicaBotao(SALVA)
        Assert.Equal("", String.Join(" | ", CRStubs.DialogAnswers.Shown))
        Assert.Equal("GHE Teste 16", Sessao.Valor("SELECT Denominacao FROM GSE_LOTACAO WHERE CodGSE='16L1'"))
        ClicaLinha(f.grArea, "16L1")
        ' The handler is registered before cmdVcLotac is clicked, because the link form opens
        ' during that click. Clicking lotação 02 links it, and SAI closes the form.
        Sessao.AoAbrir(Of Saude.f77GSELotacaoVinc)(
            Sub(v)
                ClicaLinha(v.grCot, "02")
                v.CRTBAR1.CR_ClicaBotao(SAI)
            End Sub)
        f.cmdVcLotac.PerformClick()
        Assert.Equal("02", Sessao.Valor("SELECT CodLotacao FROM GSE_LOTACAO_VINC WHERE CodGSE='16L1'"))
        ClicaLinha(f.grArea, "16L1")
        ' With lotação 02 linked, EXCLUI is refused as "em uso" and the group row stays.
        f.CRTBAR1.CR_ClicaBotao(EXCLUI)
        Assert.Contains("em uso", String.Join(" | ", CRStubs.DialogAnswers.Shown))
        Assert.Equal(1L, CLng(Sessao.Valor("SELECT COUNT(*) FROM GSE_LOTACAO WHERE CodGSE='16L1'")))

        ' Print: groups, links, groups without lotações.
        f.CRTBAR1.CR_ClicaBotao(IMPRIME)
        Dim p = Saude.My.MyProject.Forms.f77GSELotacaoImprime
        Dim sRels As New List(Of String)
        ' Each option's request is read right after its print. Option 0 asks for rogsel; options 1
        ' and 2 both ask for rovcgl and differ only in the company filter: ['001',''] for the
        ' links and [''] alone for groups without lotações.
        For i As Integer = 0 To 2
            p.optOpc(i).Value = True
            p.CRTBAR1.CR_ClicaBotao(IMPRIME)
            sRels.Add(Relatorio())
        Next
        Assert.Contains("rogsel", sRels(0))
        Assert.Contains("rovcgl", sRels(1))
        Assert.Contains("{LOTACAO.lotCodEmpresa} in ['001','']", sRels(1))
        Assert.Contains("rovcgl", sRels(2))
        Assert.Contains("{LOTACAO.lotCodEmpresa} in ['']", sRels(2))
        ' The groups printed again after a filtered print are not filtered.
        p.optOpc(0).Value = True
        p.CRTBAR1.CR_ClicaBotao(IMPRIME)
        Assert.DoesNotContain("lotCodEmpresa", Relatorio())
        VBLibrary.VB6Methods.Unload6(p)
        VBLibrary.VB6Methods.Unload6(f)
    End Sub

    <Fact>
    Public Sub GheCargoIncluiLeVinculaEExclui()
        CRStubs.DialogAnswers.Shown.Clear()
        Dim m = Sessao.MDI()
        m.mnuCadGSEOpc(1).PerformClick()
        Dim f = Saude.My.MyProject.Forms.f77GSECargo
        f.CRTBAR1.CR_ClicaBotao(INCLUI)
        f.txCodArea.Text = "16C1"
        f.txDenomArea.Text = "GHE Cargo 16"
        f.CRTBAR1.CR_ClicaBotao(SALVA)
        Assert.Equal("", String.Join(" | ", CRStubs.DialogAnswers.Shown))
        Assert.Equal("GHE Cargo 16", Sessao.Valor("SELECT Denominacao FROM GSE_CARGO WHERE CodGSE='16C1'"))

        ' Read back: Edita loads the row clicked.
        ClicaLinha(f.grArea, "16C1")
        f.CRTBAR1.CR_ClicaBotao(EDITA)
        Assert.Equal("GHE Cargo 16", f.txDenomArea.Text)
        f.CRTBAR1.CR_ClicaBotao(CANCELA)

        ' Link cargo 002, then unlink it.
        ClicaLinha(f.grArea, "16C1")
        ' Both visits to the link form click cargo 002: the first adds the link, and the second,
        ' after EXCLUI was refused, removes it.
        Sessao.AoAbrir(Of Saude.f77GSECargoVinc)(
            Sub(v)
                ClicaLinha(v.grCot, "002")
                v.CRTBAR1.CR_ClicaBotao(SAI)
            End Sub)
        f.cmdVcLotac.PerformClick()
        Assert.Equal("002", Sessao.Valor("SELECT CodCargo FROM GSE_CARGO_VINC WHERE CodGSE='16C1'"))
        ClicaLinha(f.grArea, "16C1")
        f.CRTBAR1.CR_ClicaBotao(EXCLUI)
        Assert.Contains("em uso", String.Join(" | ", CRStubs.DialogAnswers.Shown))
        Sessao.AoAbrir(Of Saude.f77GSECargoVinc)(
            Sub(v)
                ClicaLinha(v.grCot, "002")
                v.CRTBAR1.CR_ClicaBotao(SAI)
            End Sub)
        ClicaLinha(f.grArea, "16C1")
        f.cmdVcLotac.PerformClick()
        Assert.Null(Sessao.Valor("SELECT CodCargo FROM GSE_CARGO_VINC WHERE CodGSE='16C1'"))

        ' Print the links.
        f.CRTBAR1.CR_ClicaBotao(IMPRIME)
        Dim p = Saude.My.MyProject.Forms.f77GSECargoImprime
        ' Option 1 prints the links (rovcgc). Option 0, printed after it, carries no
        ' CES_CARGO.CodEmpresa filter.
        p.optOpc(1).Value = True
        p.CRTBAR1.CR_ClicaBotao(IMPRIME)
        Assert.Contains("rovcgc", Relatorio())
        p.optOpc(0).Value = True
        p.CRTBAR1.CR_ClicaBotao(IMPRIME)
        Assert.DoesNotContain("CES_CARGO.CodEmpresa", Relatorio())
        VBLibrary.VB6Methods.Unload6(p)

        ' Delete, confirmed.
        CRStubs.DialogAnswers.Queue.Enqueue(6)
        ClicaLinha(f.grArea, "16C1")
        f.CRTBAR1.CR_ClicaBotao(EXCLUI)
        Assert.Null(Sessao.Valor("SELECT CodGSE FROM GSE_CARGO WHERE CodGSE='16C1'"))
        VBLibrary.VB6Methods.Unload6(f)
    End Sub

    ' Under GHE (TipoGHE 2, as some customers have it) a group is one lotação/cargo pair set, and a
    ' pair belongs to one group only.
    <Fact>
    Public Sub GheLotacaoCargoParPertenceAUmSoGrupo()
        CRStubs.DialogAnswers.Shown.Clear()
        Dim m = Sessao.MDI()
        ' TipoGHE is shared, so it is set before the form opens and put back to 1 in Finally,
        ' whatever fails in between.
        Saude.O_SAU.O_Opcoes.TipoGHE = 2
        Try
            m.mnuCadGSEOpc(0).PerformClick()
            Dim f = Saude.My.MyProject.Forms.f77GSELotacao
            For Each sCod As String In {"16H", "16I"}
                f.CRTBAR1.CR_ClicaBotao(INCLUI)
                f.txCodArea.Text = sCod
                f.txDenomArea.Text = "GHE " & sCod
                f.CRTBAR1.CR_ClicaBotao(SALVA)
            Next
            ' Under TipoGHE 2, a save on the lotação form also writes the group to GSE_CARGO.
            Assert.Equal("GHE 16I", Sessao.Valor("SELECT Denominacao FROM GSE_CARGO WHERE CodGSE='16I'"))

            ' For each group, lotação 01 is clicked in column 2 together with cargo 001. 16H takes
            ' the pair; for 16I the link is refused with "outro GHE", which leaves a single
            ' GHE_LOTACAO_CARGO row.
            For Each sCod As String In {"16H", "16I"}
                ClicaLinha(f.grArea, sCod)
                Sessao.AoAbrir(Of Saude.f77GSELotacaoVinc)(
                    Sub(v)
                        ClicaLinha(v.grCot, "01", 2)
                        ClicaLinha(v.grCargo, "001")
                        v.CRTBAR1.CR_ClicaBotao(SAI)
                    End Sub)
                f.cmdVcLotac.PerformClick()
            Next
            Assert.Equal("16H", Sessao.Valor("SELECT CodGHE FROM GHE_LOTACAO_CARGO WHERE CodLotacao='01' AND CodCargo='001'"))
            Assert.Equal(1L, CLng(Sessao.Valor("SELECT COUNT(*) FROM GHE_LOTACAO_CARGO WHERE CodGHE IN ('16H','16I')")))
            Assert.Contains("outro GHE", CRStubs.DialogAnswers.Shown.Last())

            ' 16H holds the pair, so its deletion is refused. 16I holds none, so with Yes queued
            ' it is removed from both GSE_LOTACAO and GSE_CARGO.
            ClicaLinha(f.grArea, "16H")
            f.CRTBAR1.CR_ClicaBotao(EXCLUI)
            Assert.Contains("em uso", CRStubs.DialogAnswers.Shown.Last())
            CRStubs.DialogAnswers.Queue.Enqueue(6)
            ClicaLinha(f.grArea, "16I")
            f.CRTBAR1.CR_ClicaBotao(EXCLUI)
            Assert.Null(Sessao.Valor("SELECT CodGSE FROM GSE_LOTACAO WHERE CodGSE='16I'"))
            Assert.Null(Sessao.Valor("SELECT CodGSE FROM GSE_CARGO WHERE CodGSE='16I'"))
            VBLibrary.VB6Methods.Unload6(f)
        Finally
            Saude.O_SAU.O_Opcoes.TipoGHE = 1
        End Try
    End Sub
End Class
