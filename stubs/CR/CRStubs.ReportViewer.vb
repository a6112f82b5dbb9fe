' Stand-in helper of the maker's report preview: a plain read-only text window, modeless so that
' nothing waits on it, used for report requests (CRRelMgr80) and summaries (CRResMgr80).
' Test hook (Public): CRStubs.ReportViewer.Exibir = False writes the files without opening any
' window; CRStubs.ReportViewer.Abertas lists the windows opened and not yet closed.
Imports System.IO

Namespace CRStubs

    Public NotInheritable Class ReportViewer

        Public Shared Property Exibir As Boolean = True
        Public Shared ReadOnly Abertas As New List(Of Form)

        Private Sub New()
        End Sub

        Friend Shared Sub Mostra(sTitulo As String, sArquivo As String)
            If Not Exibir Then Return
            Dim f As New Form With {.Text = sTitulo, .Width = 760, .Height = 560,
                                    .StartPosition = FormStartPosition.CenterScreen, .ShowInTaskbar = True}
            Dim tx As New TextBox With {.Multiline = True, .ReadOnly = True, .ScrollBars = ScrollBars.Both,
                                        .WordWrap = False, .Dock = DockStyle.Fill,
                                        .Font = New Font(FontFamily.GenericMonospace, 9.0F),
                                        .Text = File.ReadAllText(sArquivo).Replace(vbLf, vbCrLf).Replace(vbCr & vbCrLf, vbCrLf)}
            f.Controls.Add(tx)
            AddHandler f.FormClosed, Sub() Abertas.Remove(f)
            Abertas.Add(f)
            f.Show()
        End Sub

    End Class

End Namespace
