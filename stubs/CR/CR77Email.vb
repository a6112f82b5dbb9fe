' Stand-in for CR77Email (maker's e-mail library): the three notice lists the exam-expiry run
' fills (due within 45 days, overdue 15 days or more, exam missing; index 0 unused) and
' CR_s77EnviaEmail, which sends them (type 7) or a single notice of another type. There is no
' mail server: each message is written as a file to the outbox folder of the settings
' (PastaEmail), "Para/Assunto/Data" lines, a blank line and the text.
Imports System.IO
Imports System.Text
Imports BD = CRStubs.BD

Namespace CR77Email

    ' One notice of the exam-expiry run. DataExame is the due date of the exam (empty when the
    ' exam is missing).
    Public Structure CtlEmailSaude
        Dim P_EmpExMed As String
        Dim CodExameMedico As String
        Dim TipoEmail As Short
        Dim CodPessoaSuperv As Integer
        Dim CodPessoa As Integer
        Dim Matricula As Integer
        Dim Nome As String
        Dim Empresa As String
        Dim Filial As Short
        Dim P_EmpLotac As String
        Dim CodLotacao As String
        Dim DenLotacao As String
        Dim P_EmpCargo As String
        Dim CodCargo As String
        Dim DenCargo As String
        Dim EmailSuperv As String
        Dim EmailSupervAlter As String
        Dim EmailMedico As String
        Dim DataExame As String
        Dim DataProcesso As String
    End Structure

    Public Module CR77EmailGlobal

        Public vEmailaVencer45() As CtlEmailSaude
        Public vEmailVencido15() As CtlEmailSaude
        Public vEmailExameAusente() As CtlEmailSaude

        ' Tipo 7 sends the notices of the three lists and empties them; another type sends one
        ' notice about CodPessoa (Texto1/Texto2 describe it) to that person's e-mail (PESSOA_PESS),
        ' or to the session user when no person is named or the person has none.
        Public Sub CR_s77EnviaEmail(Origem As Object, CodPessoa As Integer, CodAux As Integer, Tipo As Integer, Confirma As Boolean,
                                    Texto1 As String, Texto2 As String)
            If Tipo = 7 Then
                EnviaLista(vEmailaVencer45, "Exame médico a vencer")
                EnviaLista(vEmailVencido15, "Exame médico vencido")
                EnviaLista(vEmailExameAusente, "Exame médico não realizado")
                vEmailaVencer45 = Nothing
                vEmailVencido15 = Nothing
                vEmailExameAusente = Nothing
                Exit Sub
            End If
            Dim sNome As String = If(CodPessoa > 0, CR77Lib.oModObj.CR_fGetNomePessoa(CodPessoa), "")
            Dim sb As New StringBuilder
            sb.AppendLine("Aviso do módulo de saúde ocupacional (tipo " & Tipo & ").")
            sb.AppendLine("Empresa: " & CR77LibLogin.HSIS.CodEmpresa & " - " & CR77LibLogin.HSIS.NomeEmpresa)
            If sNome <> "" Then sb.AppendLine("Colaborador: " & CR77Lib.oModObj.CR_retMatricula & " - " & sNome)
            If Texto1 <> "" Then sb.AppendLine(Texto1)
            If Texto2 <> "" Then sb.AppendLine("Referência: " & Texto2)
            sb.AppendLine("Usuário: " & CR77LibLogin.HSIS.UsrNome)
            Dim sEmail As String = If(CodPessoa > 0, BD.Texto("SELECT pesEmail FROM PESSOA_PESS WHERE pesCodPessoa = ?", CodPessoa), "")
            If sEmail = "" Then sEmail = BD.Texto("SELECT Email FROM SIS_USUARIO WHERE CodUsuario = ?", UCase(CR77LibLogin.HSIS.UsrNome))
            Grava({sEmail}, "Aviso " & Tipo & " - " & CR77LibLogin.HSIS.NomeEmpresa, sb.ToString())
            If Confirma Then CRStubs.DialogAnswers.Mostra("E-mail enviado.", MsgBoxStyle.Information, "E-mail")
        End Sub

        Private Sub EnviaLista(v() As CtlEmailSaude, sAssunto As String)
            If v Is Nothing Then Exit Sub
            For i As Integer = 1 To v.Length - 1
                Dim e As CtlEmailSaude = v(i)
                If e.CodPessoa = 0 Then Continue For
                Dim sb As New StringBuilder
                sb.AppendLine(sAssunto & ".")
                sb.AppendLine("Colaborador: " & e.Matricula & " - " & e.Nome)
                sb.AppendLine("Empresa/Filial: " & e.Empresa & " / " & e.Filial)
                sb.AppendLine("Lotação: " & e.CodLotacao & " - " & e.DenLotacao)
                sb.AppendLine("Cargo: " & e.CodCargo & " - " & e.DenCargo)
                sb.AppendLine("Exame: " & e.CodExameMedico & If(e.DataExame <> "", "  vencimento em " & e.DataExame, ""))
                sb.AppendLine("Processado em: " & e.DataProcesso)
                Grava({e.EmailSuperv, e.EmailSupervAlter, e.EmailMedico}, sAssunto & " - " & e.Nome, sb.ToString())
            Next
        End Sub

        Private mSequencia As Integer

        Private Sub Grava(vPara() As String, sAssunto As String, sTexto As String)
            Dim sPara As String = String.Join("; ", vPara.Where(Function(s) Not String.IsNullOrWhiteSpace(s)).Select(Function(s) s.Trim()))
            mSequencia += 1
            Dim sArq As String = Path.Combine(CRStubs.StubSettings.PastaEmail, Now.ToString("yyyyMMdd_HHmmss_fff") & "_" & mSequencia & ".txt")
            File.WriteAllText(sArq, "Para: " & sPara & vbCrLf & "Assunto: " & sAssunto & vbCrLf & "Data: " & Now.ToString("dd/MM/yyyy HH:mm:ss") &
                                    vbCrLf & vbCrLf & sTexto, Encoding.UTF8)
        End Sub

    End Module

End Namespace
