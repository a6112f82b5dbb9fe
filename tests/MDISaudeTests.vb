Imports Xunit

Public Class MDISaudeTests
    <Fact>
    Public Sub MainWindowLoadsAndAjudaSobreShowsTheSession()
        CRStubs.DialogAnswers.Shown.Clear()
        Dim f As Saude.MDISaude = Sessao.MDI()
        Assert.Equal("", String.Join(" | ", CRStubs.DialogAnswers.Shown))
        Assert.Equal("ATIVO", f.StBar.Panels(3).Text)
        Dim sTexto As String = Nothing
        Sessao.AoAbrir(Of Saude.f77InfoSessao)(Sub(d) sTexto = String.Join(" ", d.Controls.Cast(Of Control)().Select(Function(c) c.Text)))
        f.mnuAjuOpc(2).PerformClick()
        Assert.Contains("SAUDE", sTexto)
    End Sub
End Class
