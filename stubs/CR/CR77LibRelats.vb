' Stand-in for CR77LibRelats (maker's report helpers): prepares the report manager's preview
' window (its title) before a report runs.
Namespace CR77LibRelats

    Public Module CR77LibRelatsGlobal

        Public Sub CR_s77SetRPreviewDim(Relatorio As Object, Titulo As String)
            Relatorio.WindowTitle = Titulo
        End Sub

    End Module

End Namespace
