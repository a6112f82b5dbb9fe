' Stand-in helper for the maker's mail sending: no mail server can be had, so each message is
' written as one .eml-like text file (From, To, Cc, Subject, Date, attachment names, body) to the
' outbox folder of the settings (StubSettings.PastaEmail), named <yyyyMMdd_HHmmss_fff>_<n>.eml.
' Write returns the full name of the file. Recipients may be separated by ";" or ",".
Imports System.IO
Imports System.Text

Namespace CRStubs

    Friend Module Outbox

        Private mSequencia As Integer

        Friend Function Write(De As String, Para As String, Cc As String, Assunto As String, Corpo As String,
                              Optional Anexos As IEnumerable(Of String) = Nothing, Optional Html As Boolean = False,
                              Optional Cabecalhos As IEnumerable(Of String) = Nothing) As String
            Dim sb As New StringBuilder()
            sb.Append("From: ").Append(If(De, "")).Append(vbCrLf)
            sb.Append("To: ").Append(Lista(Para)).Append(vbCrLf)
            If Lista(Cc) <> "" Then sb.Append("Cc: ").Append(Lista(Cc)).Append(vbCrLf)
            sb.Append("Subject: ").Append(If(Assunto, "")).Append(vbCrLf)
            sb.Append("Date: ").Append(DateTimeOffset.Now.ToString("ddd, dd MMM yyyy HH:mm:ss zzz", Globalization.CultureInfo.InvariantCulture).Remove(29, 1)).Append(vbCrLf)
            If Cabecalhos IsNot Nothing Then
                For Each s As String In Cabecalhos
                    sb.Append(s).Append(vbCrLf)
                Next
            End If
            If Anexos IsNot Nothing Then
                For Each s As String In Anexos
                    If Trim(s) <> "" Then sb.Append("X-Attachment: ").Append(Path.GetFileName(Trim(s))).Append(vbCrLf)
                Next
            End If
            sb.Append("Content-Type: ").Append(If(Html, "text/html", "text/plain")).Append("; charset=utf-8").Append(vbCrLf)
            sb.Append(vbCrLf)
            sb.Append(If(Corpo, ""))
            Dim sPasta As String = StubSettings.PastaEmail
            Dim sArquivo As String
            Do
                mSequencia += 1
                sArquivo = Path.Combine(sPasta, Now.ToString("yyyyMMdd_HHmmss_fff") & "_" & mSequencia & ".eml")
            Loop While File.Exists(sArquivo)
            File.WriteAllText(sArquivo, sb.ToString(), New UTF8Encoding(False))
            Return sArquivo
        End Function

        Private Function Lista(s As String) As String
            Dim v = If(s, "").Split(";"c, ","c).Select(Function(x) x.Trim()).Where(Function(x) x <> "")
            Return String.Join(", ", v)
        End Function

    End Module

End Namespace
