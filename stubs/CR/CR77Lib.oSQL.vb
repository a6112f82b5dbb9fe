' Stand-in for CR77Lib.oSQL (maker's common library, SQL translator): CR_Traduz turns SQL written
' with value markers into the SQL of the open database class (class 3, MariaDB) and keeps it in
' CR_SQLGerado; on a marker it cannot read it returns False and says why in CR_MsgErro.
' Markers (outside quoted literals):
'   $[text]  text value → 'text' with single quotes doubled; the value ends at the first "]"
'            followed by the end, a blank, "," , ")" or ";".
'   %number  whole number (sign allowed, "." decimals kept); nothing after % gives NULL.
'   @date    dd/mm/yyyy [hh:mm[:ss]] in the current culture, or yyyy-mm-dd → 'yyyy-mm-dd[ hh:mm:ss]';
'            a blank date (nothing, or a blank mask "  /  /    ") gives NULL.
'   #decimal "12,5", "0,25", "1.234,56" or "12.5" → 12.5; nothing after # gives NULL.
' A NULL right after a column ("ON A.x = B.y NULL)") marks the outer side of a join, which the
' LEFT/RIGHT JOIN already says in MariaDB: it is dropped. "IN LIST (…)" is "IN (…)".
'   col@     an "@" right after a column name and before a delimiter marks that side of a join
'            as the outer one; MariaDB's LEFT/RIGHT JOIN already says so, so it is dropped.
' CR77Lib.oSQL also converts to CRSql80.CRSql, since callers assign it to variables of that type.
Imports System.Globalization
Imports System.Text
Imports System.Text.RegularExpressions

Namespace CR77Lib

    Public Module oSQLGlobal

        Public ReadOnly oSQL As New oSQLClasse

    End Module

    Public Class oSQLClasse

        Private mSQLGerado As String = ""
        Private mMsgErro As String = ""

        Private Const Delimitadores As String = " ,);" & vbTab & vbCr & vbLf
        Private Shared ReadOnly rxData As New Regex("^(\d{1,2}/\d{1,2}/\d{2,4}|\d{4}-\d{1,2}-\d{1,2})( \d{1,2}:\d{2}(:\d{2})?)?")
        Private Shared ReadOnly rxDataVazia As New Regex("^[ _]{0,2}/[ _]{0,2}/[ _]{0,4}")
        Private Shared ReadOnly rxInteiro As New Regex("^[+-]?\d+(\.\d+)?")
        Private Shared ReadOnly rxDecimal As New Regex("^[+-]?\d+([.,]\d+)*([eE][+-]?\d+)?")
        Private Shared ReadOnly rxColunaAntes As New Regex("(?<![\w.])([A-Za-z_][\w]*\.)?[A-Za-z_]\w*\s+$")
        Private Shared ReadOnly PalavrasAntesDeNull As String() = {"IS", "NOT", "SELECT", "THEN", "ELSE", "DEFAULT", "WHEN", "AND", "OR", "BY", "VALUES", "SET", "AS", "RETURN", "IN", "LIKE"}

        Public ReadOnly Property CR_SQLGerado As String
            Get
                Return mSQLGerado
            End Get
        End Property

        Public ReadOnly Property CR_MsgErro As String
            Get
                Return mMsgErro
            End Get
        End Property

        ' Nativo = True: the text is already in the dialect of the database and is kept as it is.
        Public Function CR_Traduz(SQL As String, Optional Nativo As Boolean = False) As Boolean
            Dim sGerado As String = ""
            Dim sErro As String = ""
            Dim bOk As Boolean
            If Nativo Then
                bOk = Not String.IsNullOrEmpty(SQL)
                sGerado = SQL
                If Not bOk Then sErro = "Comando SQL vazio."
            Else
                bOk = Traduzir(SQL, sGerado, sErro)
            End If
            mSQLGerado = If(bOk, sGerado, If(SQL, ""))
            mMsgErro = sErro
            Return bOk
        End Function

        Public Shared Widening Operator CType(o As oSQLClasse) As CRSql80.CRSql
            Return New CRSql80.CRSql
        End Operator

        ' The translation itself, without state: True and the SQL for MariaDB, or False and the
        ' reason.
        Friend Shared Function Traduzir(SQL As String, ByRef SQLGerado As String, ByRef MsgErro As String) As Boolean
            SQLGerado = ""
            MsgErro = ""
            If String.IsNullOrEmpty(SQL) OrElse SQL.Trim() = "" Then
                MsgErro = "Comando SQL vazio."
                Return False
            End If
            Dim sb As New StringBuilder(SQL.Length + 32)
            Dim i As Integer = 0
            Dim n As Integer = SQL.Length
            While i < n
                Dim c As Char = SQL(i)
                If c = "'"c OrElse c = """"c Then
                    Dim j As Integer = FimLiteral(SQL, i)
                    If j < 0 Then
                        MsgErro = "Literal sem fechamento na posição " & (i + 1) & "."
                        Return False
                    End If
                    sb.Append(SQL, i, j - i + 1)
                    i = j + 1
                ElseIf c = "$"c AndAlso i + 1 < n AndAlso SQL(i + 1) = "["c Then
                    Dim j As Integer = FimTexto(SQL, i + 2)
                    If j < 0 Then
                        MsgErro = "Marcador $[ sem ] na posição " & (i + 1) & "."
                        Return False
                    End If
                    sb.Append("'"c).Append(SQL.Substring(i + 2, j - i - 2).Replace("'", "''")).Append("'"c)
                    i = j + 1
                ElseIf c = "%"c Then
                    Dim sResto As String = SQL.Substring(i + 1)
                    Dim m As Match = rxInteiro.Match(sResto)
                    If m.Success Then
                        sb.Append(m.Value.TrimStart("+"c))
                        i += 1 + m.Length
                    ElseIf FimDeValor(sResto) Then
                        sb.Append("NULL")
                        i += 1
                    Else
                        MsgErro = "Valor numérico inválido após % na posição " & (i + 1) & "."
                        Return False
                    End If
                ElseIf c = "#"c Then
                    Dim sResto As String = SQL.Substring(i + 1)
                    Dim m As Match = rxDecimal.Match(sResto)
                    If m.Success Then
                        sb.Append(NumeroDecimal(m.Value))
                        i += 1 + m.Length
                    ElseIf FimDeValor(sResto) Then
                        sb.Append("NULL")
                        i += 1
                    Else
                        MsgErro = "Valor decimal inválido após # na posição " & (i + 1) & "."
                        Return False
                    End If
                ElseIf c = "@"c Then
                    Dim sResto As String = SQL.Substring(i + 1)
                    Dim m As Match = rxData.Match(sResto)
                    If m.Success Then
                        Dim d As Date? = oLib.LeData(m.Value)
                        If Not d.HasValue Then
                            MsgErro = "Data inválida após @ na posição " & (i + 1) & ": " & m.Value
                            Return False
                        End If
                        sb.Append(oLib.LiteralData(d.Value, 3))
                        i += 1 + m.Length
                    ElseIf i > 0 AndAlso (Char.IsLetterOrDigit(SQL(i - 1)) OrElse SQL(i - 1) = "_"c) AndAlso FimDeValor(sResto) Then
                        i += 1
                    Else
                        Dim mv As Match = rxDataVazia.Match(sResto)
                        If mv.Success Then
                            sb.Append("NULL")
                            i += 1 + mv.Length
                        ElseIf FimDeValor(sResto) Then
                            sb.Append("NULL")
                            i += 1
                        Else
                            MsgErro = "Data inválida após @ na posição " & (i + 1) & "."
                            Return False
                        End If
                    End If
                ElseIf (c = "N"c OrElse c = "n"c) AndAlso MarcaJuncao(SQL, i, sb) Then
                    i += 4
                ElseIf (c = "L"c OrElse c = "l"c) AndAlso Palavra(SQL, i, "LIST") AndAlso
                       Regex.IsMatch(sb.ToString(), "(?<![\w.])IN\s+$", RegexOptions.IgnoreCase) Then
                    i += 4
                Else
                    sb.Append(c)
                    i += 1
                End If
            End While
            SQLGerado = sb.ToString()
            Return True
        End Function

        ' The word NULL at i follows a column name (not a keyword such as IS or NOT): an outer-join mark.
        Private Shared Function MarcaJuncao(s As String, i As Integer, sb As StringBuilder) As Boolean
            If Not Palavra(s, i, "NULL") Then Return False
            Dim m As Match = rxColunaAntes.Match(sb.ToString())
            If Not m.Success Then Return False
            Return Not PalavrasAntesDeNull.Contains(m.Value.Trim().ToUpperInvariant())
        End Function

        ' The whole word pPalavra (any case) stands at i.
        Private Shared Function Palavra(s As String, i As Integer, pPalavra As String) As Boolean
            Dim n As Integer = pPalavra.Length
            If i + n > s.Length OrElse String.Compare(s, i, pPalavra, 0, n, True) <> 0 Then Return False
            If i > 0 AndAlso (Char.IsLetterOrDigit(s(i - 1)) OrElse s(i - 1) = "_"c OrElse s(i - 1) = "."c) Then Return False
            Return i + n = s.Length OrElse Not (Char.IsLetterOrDigit(s(i + n)) OrElse s(i + n) = "_"c)
        End Function

        ' Index of the quote closing the literal opened at i ('' and "" inside are kept).
        Private Shared Function FimLiteral(s As String, i As Integer) As Integer
            Dim q As Char = s(i)
            Dim j As Integer = i + 1
            While j < s.Length
                If s(j) = q Then
                    If j + 1 < s.Length AndAlso s(j + 1) = q Then
                        j += 2
                        Continue While
                    End If
                    Return j
                End If
                j += 1
            End While
            Return -1
        End Function

        ' Index of the "]" closing a $[ text: the first one followed by the end or a delimiter,
        ' else the last one.
        Private Shared Function FimTexto(s As String, iInicio As Integer) As Integer
            Dim iUltimo As Integer = -1
            For j As Integer = iInicio To s.Length - 1
                If s(j) = "]"c Then
                    iUltimo = j
                    If j + 1 = s.Length OrElse Delimitadores.Contains(s(j + 1)) Then Return j
                End If
            Next
            Return iUltimo
        End Function

        ' Nothing follows the marker but a delimiter or the end: the value is empty.
        Private Shared Function FimDeValor(sResto As String) As Boolean
            Return sResto = "" OrElse Delimitadores.Contains(sResto(0))
        End Function

        ' "12,5" / "1.234,56" / "12.5" / "1,234.5" → invariant text.
        Private Shared Function NumeroDecimal(s As String) As String
            Dim sMantissa As String = s
            Dim sExpoente As String = ""
            Dim p As Integer = s.IndexOfAny({"e"c, "E"c})
            If p >= 0 Then
                sMantissa = s.Substring(0, p)
                sExpoente = s.Substring(p)
            End If
            Dim iVirg As Integer = sMantissa.LastIndexOf(","c)
            Dim iPonto As Integer = sMantissa.LastIndexOf("."c)
            Dim iSep As Integer = Math.Max(iVirg, iPonto)
            If iSep >= 0 Then
                Dim cSep As Char = sMantissa(iSep)
                Dim iVezes As Integer = sMantissa.Count(Function(x) x = cSep)
                If iVirg >= 0 AndAlso iPonto >= 0 OrElse iVezes = 1 Then
                    sMantissa = sMantissa.Substring(0, iSep).Replace(".", "").Replace(",", "") & "." & sMantissa.Substring(iSep + 1)
                Else
                    sMantissa = sMantissa.Replace(".", "").Replace(",", "")
                End If
            End If
            Return sMantissa.TrimStart("+"c) & sExpoente
        End Function

    End Class

End Namespace
