' Stand-in for CRRelMgr80.CRGerenciadorRelatorios (maker's report manager). The report renderer is
' not rebuilt: Action and Exporta write what the screen asked for (report file, logon, selection
' formula, numbered formulas, subreports, destination) as a plain text file in the report folder
' of the settings (StubSettings.PastaRelatorios), named <report>_<yyyyMMdd_HHmmss>_<n>.txt. Action
' to the screen (1) also shows that file in a modeless window (see CRStubs.ReportViewer); to the
' printer (2) it only writes it. Exporta writes it as well to PrintFileName.
' Without a report name, Action/Exporta return False with CodErro 20504 and MsgErro set.
' Test hook (Public): CRGerenciadorRelatorios.UltimoArquivo is the full name of the last file written.
' Formulas and selections go to the subreport named in SubreportToChange ("" = the main report).
Imports System.IO
Imports System.Text

Namespace CRRelMgr80

    Public Class CRGerenciadorRelatorios

        Private Const ErroSemRelatorio As Integer = 20504
        Private Const ErroSemArquivo As Integer = 20507
        Private Const ErroGravacao As Integer = 20599

        Private Class Alvo
            Public Selecao As String = ""
            Public Servidor As String = ""
            Public Usuario As String = ""
            Public ReadOnly Formulas As New SortedDictionary(Of Integer, String)
        End Class

        Private Shared mSequencia As Integer
        Public Shared Property UltimoArquivo As String = ""

        Private ReadOnly mAlvos As New Dictionary(Of String, Alvo)(StringComparer.OrdinalIgnoreCase)
        Private ReadOnly mNomesSub As New List(Of String)
        Private ReadOnly mSubRelatorios As New List(Of CRSubRelatorio)
        Private mCodErro As Integer
        Private mMsgErro As String = ""

        Public Property ReportFileName As String = ""
        Public Property WindowTitle As String = ""
        Public Property Destination As Integer
        Public Property PrintFormatType As Integer
        Public Property PrintFileName As String = ""

        Private mSubreportToChange As String = ""
        Public Property SubreportToChange As String
            Get
                Return mSubreportToChange
            End Get
            Set(value As String)
                mSubreportToChange = If(value, "")
                If mSubreportToChange <> "" AndAlso Not mNomesSub.Contains(mSubreportToChange, StringComparer.OrdinalIgnoreCase) Then
                    mNomesSub.Add(mSubreportToChange)
                End If
            End Set
        End Property

        Public ReadOnly Property CodErro As Integer
            Get
                Return mCodErro
            End Get
        End Property

        Public ReadOnly Property MsgErro As String
            Get
                Return mMsgErro
            End Get
        End Property

        Private ReadOnly Property Atual As Alvo
            Get
                Dim a As Alvo = Nothing
                If Not mAlvos.TryGetValue(mSubreportToChange, a) Then
                    a = New Alvo
                    mAlvos(mSubreportToChange) = a
                End If
                Return a
            End Get
        End Property

        Public Property SelectionFormula As String
            Get
                Return Atual.Selecao
            End Get
            Set(value As String)
                Atual.Selecao = If(value, "")
            End Set
        End Property

        ' The password is taken and not kept: the request file never holds it.
        Public Sub LogOnServer(FonteDados As Object, Usuario As Object, Senha As Object)
            Atual.Servidor = CStr(If(FonteDados, ""))
            Atual.Usuario = CStr(If(Usuario, ""))
        End Sub

        ' Formula "Name= value" in slot Indice; without a slot it replaces the formula of the same
        ' name or takes the next free slot.
        Public Sub SetFormula(Formula As String, Optional Indice As Integer = -1)
            Dim d As SortedDictionary(Of Integer, String) = Atual.Formulas
            If Indice < 0 Then
                Dim sNome As String = NomeFormula(Formula)
                For Each kv In d
                    If String.Equals(NomeFormula(kv.Value), sNome, StringComparison.OrdinalIgnoreCase) Then Indice = kv.Key
                Next
                If Indice < 0 Then Indice = If(d.Count = 0, 0, d.Keys.Max() + 1)
            End If
            d(Indice) = If(Formula, "")
        End Sub

        Private Shared Function NomeFormula(sFormula As String) As String
            Dim p As Integer = If(sFormula, "").IndexOf("="c)
            Return If(p < 0, If(sFormula, ""), sFormula.Substring(0, p)).Trim()
        End Function

        Public Function GetNSubreports() As Short
            Return CShort(mNomesSub.Count)
        End Function

        Public Function GetNthSubreportName(Indice As Short) As String
            Return mNomesSub(Indice)
        End Function

        Public Sub AddSubRelatorio(SubRelatorio As CRSubRelatorio)
            mSubRelatorios.Add(SubRelatorio)
            If Not mNomesSub.Contains(SubRelatorio.Nome, StringComparer.OrdinalIgnoreCase) Then mNomesSub.Add(SubRelatorio.Nome)
        End Sub

        Public Sub ClearSubRelatorios()
            For Each s As CRSubRelatorio In mSubRelatorios
                If Not mAlvos.ContainsKey(s.Nome) Then mNomesSub.Remove(s.Nome)
            Next
            mSubRelatorios.Clear()
        End Sub

        ' Runs the report to the screen (1) or the printer (2); False with CodErro/MsgErro on failure.
        Public Function Action(Optional Destino As Integer = RptDestinoTipo.rptJanela) As Boolean
            Dim sDestino As String
            Select Case Destino
                Case RptDestinoTipo.rptJanela : sDestino = "tela"
                Case RptDestinoTipo.rptImpressora : sDestino = "impressora"
                Case Else : sDestino = "destino " & Destino
            End Select
            If Not Grava(sDestino, "") Then Return False
            If Destino = RptDestinoTipo.rptJanela Then
                CRStubs.ReportViewer.Mostra(If(WindowTitle <> "", WindowTitle, Path.GetFileName(ReportFileName)), UltimoArquivo)
            End If
            Return True
        End Function

        ' Exports the report to PrintFileName (format PrintFormatType); Pergunta is not used.
        Public Function Exporta(Optional Pergunta As Boolean = False) As Boolean
            If String.IsNullOrEmpty(PrintFileName) Then
                mCodErro = ErroSemArquivo
                mMsgErro = "Arquivo de exportação não informado."
                Return False
            End If
            Return Grava("arquivo (destino " & Destination & ", formato " & PrintFormatType & ")", PrintFileName)
        End Function

        Private Function Grava(sDestino As String, sExporta As String) As Boolean
            mCodErro = 0
            mMsgErro = ""
            If String.IsNullOrEmpty(ReportFileName) Then
                mCodErro = ErroSemRelatorio
                mMsgErro = "Nome do relatório não informado."
                Return False
            End If
            Dim sb As New StringBuilder()
            sb.AppendLine("Relatório: " & ReportFileName)
            If WindowTitle <> "" Then sb.AppendLine("Título: " & WindowTitle)
            sb.AppendLine("Destino: " & sDestino)
            If sExporta <> "" Then sb.AppendLine("Arquivo de exportação: " & sExporta)
            sb.AppendLine("Gerado em: " & Now.ToString("dd/MM/yyyy HH:mm:ss"))
            EscreveAlvo(sb, "", "")
            For Each sNome As String In mNomesSub
                sb.AppendLine()
                sb.AppendLine("Subrelatório: " & sNome)
                EscreveAlvo(sb, sNome, "  ")
                For Each s As CRSubRelatorio In mSubRelatorios
                    If Not String.Equals(s.Nome, sNome, StringComparison.OrdinalIgnoreCase) Then Continue For
                    If s.SeletionFormula <> "" Then sb.AppendLine("  Seleção: " & s.SeletionFormula)
                    If s.Formulas IsNot Nothing Then
                        For Each o As CRObjeto In s.Formulas
                            sb.AppendLine("  Fórmula: " & o.Nome & " = " & CStr(o.Valor))
                        Next
                    End If
                Next
            Next
            Try
                Dim sPasta As String = CRStubs.StubSettings.PastaRelatorios
                Dim sBase As String = Path.GetFileNameWithoutExtension(ReportFileName) & "_" & Now.ToString("yyyyMMdd_HHmmss") & "_"
                Dim sArquivo As String
                Do
                    mSequencia += 1
                    sArquivo = Path.Combine(sPasta, sBase & mSequencia & ".txt")
                Loop While File.Exists(sArquivo)
                File.WriteAllText(sArquivo, sb.ToString(), New UTF8Encoding(False))
                If sExporta <> "" Then File.WriteAllText(sExporta, sb.ToString(), New UTF8Encoding(False))
                UltimoArquivo = sArquivo
            Catch ex As Exception When TypeOf ex Is IOException OrElse TypeOf ex Is UnauthorizedAccessException OrElse TypeOf ex Is ArgumentException
                mCodErro = ErroGravacao
                mMsgErro = ex.Message
                Return False
            End Try
            Return True
        End Function

        Private Sub EscreveAlvo(sb As StringBuilder, sNome As String, sRecuo As String)
            Dim a As Alvo = Nothing
            If Not mAlvos.TryGetValue(sNome, a) Then Return
            If a.Servidor <> "" OrElse a.Usuario <> "" Then sb.AppendLine(sRecuo & "Servidor: " & a.Servidor & " (usuário " & a.Usuario & ")")
            If a.Selecao <> "" Then sb.AppendLine(sRecuo & "Seleção: " & a.Selecao)
            For Each kv In a.Formulas
                sb.AppendLine(sRecuo & "Fórmula " & kv.Key & ": " & kv.Value)
            Next
        End Sub

    End Class

End Namespace
