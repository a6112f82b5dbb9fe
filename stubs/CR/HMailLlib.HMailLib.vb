' Stand-in for HMailLlib.HMailLib (mail queue library): AdicionarNaFilaEnvio "queues" a message;
' with no mail server it goes straight to the outbox folder as a file (CRStubs.Outbox), sent in
' the company's name, with the company, station and notice code as X- headers.
Namespace HMailLlib

    Public Class HMailLib

        ' The connection would hold the send queue; the outbox folder takes its place.
        Public Sub New(Conexao As Object)
        End Sub

        Public Sub AdicionarNaFilaEnvio(CodEmpresa As Object, NroEstacao As Object, NomeEmpresa As Object, Destinatarios As String,
                                        Assunto As String, Texto As String, CodAviso As Short, Html As Boolean)
            CRStubs.Outbox.Write(CStr(NomeEmpresa), Destinatarios, "", Assunto, Texto, Nothing, Html,
                                 {"X-Empresa: " & CStr(CodEmpresa), "X-Estacao: " & CStr(NroEstacao), "X-Aviso: " & CodAviso})
        End Sub

    End Class

End Namespace
