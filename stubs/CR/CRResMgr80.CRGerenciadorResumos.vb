' Stand-in for CRResMgr80.CRGerenciadorResumos (maker's summary manager): CR_GravaTexto appends a
' line to a summary text file in CR_DirTemp (the system's temporary folder when empty), which
' the first line of the object starts afresh; CR_ExibeResumo(True) shows it in a modeless window
' titled CR_Titulo (CRStubs.ReportViewer). File name: CR_Formato 0 gives <CR_NomeArquivo>_<station>.txt;
' crRESAcr4_Seq_Programa gives <first 4 letters of the name>_<sequence>_<program>.txt.
Imports System.IO
Imports System.Text

Namespace CRResMgr80

    Public Class CRGerenciadorResumos

        Private mArquivo As String = ""

        Public Property CR_DirTemp As String = ""
        Public Property CR_Formato As Integer
        Public Property CR_NomeArquivo As String = ""
        Public Property CR_NroEstacao As String = ""
        Public Property CR_Titulo As String = ""

        Public Sub CR_GravaTexto(Texto As String)
            If mArquivo = "" Then
                Dim sPasta As String = If(Trim(CR_DirTemp) = "", Path.GetTempPath(), CR_DirTemp)
                Directory.CreateDirectory(sPasta)
                If CR_Formato = crEnumRESNomeArquivo.crRESAcr4_Seq_Programa Then
                    Dim sPrograma As String = Path.GetFileNameWithoutExtension(AppDomain.CurrentDomain.FriendlyName)
                    Dim sAcr As String = Left(CR_NomeArquivo, 4)
                    Dim iSeq As Integer = 0
                    Do
                        iSeq += 1
                        mArquivo = Path.Combine(sPasta, sAcr & "_" & iSeq.ToString("000") & "_" & sPrograma & ".txt")
                    Loop While File.Exists(mArquivo)
                Else
                    mArquivo = Path.Combine(sPasta, CR_NomeArquivo & "_" & CR_NroEstacao & ".txt")
                End If
                File.WriteAllText(mArquivo, "", New UTF8Encoding(False))
            End If
            File.AppendAllText(mArquivo, If(Texto, "") & vbCrLf, New UTF8Encoding(False))
        End Sub

        Public Sub CR_ExibeResumo(Exibe As Boolean)
            If Exibe AndAlso mArquivo <> "" Then CRStubs.ReportViewer.Mostra(If(CR_Titulo <> "", CR_Titulo, CR_NomeArquivo), mArquivo)
        End Sub

    End Class

End Namespace
