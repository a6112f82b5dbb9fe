Imports Xunit

Public Class MDISaudeTests
    <Fact>
    Public Sub MainWindowLoadsWithItsMenus()
        CRStubs.DialogAnswers.Shown.Clear()
        Dim f As Saude.MDISaude = Sessao.MDI()
        Assert.Equal("", String.Join(" | ", CRStubs.DialogAnswers.Shown))
        Assert.Equal("ATIVO", f.StBar.Panels(3).Text)
    End Sub
End Class
