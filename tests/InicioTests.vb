Imports CR77LibLogin
Imports Xunit

Public Class InicioTests
    <Fact>
    Public Sub ChainLogsTheSeededUserInAndTheLicenceRefuses()
        ' After Sessao.Abre, the user name is compared case-blind through UCase. The licence check
        ' must return False and show a dialog starting with "Licença".
        Sessao.Abre()
        Assert.Equal("SAUDE", UCase(HSIS.UsrNome))
        Assert.Equal(3, CInt(HSIS.BDClasse))
        Assert.NotEqual("", HSIS.CodEmpresa)
        Assert.NotEqual("", HSIS.NomeEmpresa)
        CRStubs.DialogAnswers.Shown.Clear()
        Assert.False(CR_f77VerificaLicenca(0, 0))
        Assert.Contains(CRStubs.DialogAnswers.Shown, Function(s) s.StartsWith("Licença"))
    End Sub
End Class
