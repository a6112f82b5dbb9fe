Imports Xunit
Imports Saude.Tests.Cad

''' <summary>
''' Jobs of the Cadastros menu (issue 15), second part: CNES, activities of the cargos and
''' employees, instructors.
''' </summary>
Public Class Cadastros2Tests

    <Fact>
    Public Sub CNESIncluiEditaEExclui()
        Dim m = Sessao.MDI()
        m.mnuCadOpc(19).PerformClick()
        Dim f = Application.OpenForms.OfType(Of Saude.f77CNES)().First()
        CRStubs.DialogAnswers.Shown.Clear()
        f.CRTBAR1.CR_ClicaBotao(INCLUI)
        f.txCodCNES.Text = "1515151"
        f.CRTBAR1.CR_ClicaBotao(SALVA)
        Assert.Equal("Crítica: Campo obrigatório não informado ou com valor inválido!", Cad.Vistos())
        f.txNomeCNES.Text = "UBS 15"
        Cad.EscolheNaLista("AV", Sub() f.cmdPList(4).PerformClick())
        f.txEndRua.Text = "Paulista"
        f.CRTBAR1.CR_ClicaBotao(SALVA)
        Assert.Equal("UBS 15 AV Avenida Paulista", Sessao.Valor("SELECT CONCAT_WS(' ', NomeUnidade, CodTipoLogradouro, TipoLogradouro, EndRua) FROM CAD_CNES WHERE codCNES = '1515151'"))

        f.grCNES.ClickCell(Cad.Linha(f.grCNES, 0, "1515151"), 0, True)
        f.txTelefone.Text = "1133334444"
        f.CRTBAR1.CR_ClicaBotao(SALVA)
        Assert.Equal("1133334444", Sessao.Valor("SELECT Telefone FROM CAD_CNES WHERE codCNES = '1515151'"))

        CRStubs.DialogAnswers.Queue.Enqueue(6)
        f.CRTBAR1.CR_ClicaBotao(EXCLUI)
        Assert.Equal(0L, CLng(Sessao.Valor("SELECT COUNT(*) FROM CAD_CNES WHERE codCNES = '1515151'")))
        VBLibrary.VB6Methods.Unload6(f)
    End Sub

End Class
