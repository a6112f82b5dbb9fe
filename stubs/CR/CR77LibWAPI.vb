' Stand-in for CR77LibWAPI (maker's Windows API helpers): CR_f76Executando tells whether a program
' whose window title or process name contains the given text is running.
Namespace CR77LibWAPI

    Public Module WAPI

        Public Function CR_f76Executando(Titulo As String) As Boolean
            For Each p As Process In Process.GetProcesses()
                Try
                    If p.ProcessName.IndexOf(Titulo, StringComparison.OrdinalIgnoreCase) >= 0 OrElse
                       p.MainWindowTitle.IndexOf(Titulo, StringComparison.OrdinalIgnoreCase) >= 0 Then Return True
                Catch ex As InvalidOperationException
                    ' the process ended while being looked at
                End Try
            Next
            Return False
        End Function

    End Module

End Namespace
