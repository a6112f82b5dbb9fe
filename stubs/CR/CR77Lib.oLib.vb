' Stand-in for CR77Lib.oLib (maker's common library, formatting helpers): SQL literals for text,
' dates and numbers as the open database class takes them (class 3, MariaDB: 'yyyy-mm-dd', a
' blank or invalid date gives NULL, "." decimals), Brazilian display numbers, date and document
' checks. Dates arrive as text in the current culture (dd/mm/yyyy under pt-BR) or as Date.
Imports System.Globalization

Namespace CR77Lib

    Public Module oLib

        Private ReadOnly mObjetos As New Dictionary(Of Integer, Object)

        ' Doubles the single quotes, so the text stays one SQL string literal.
        Public Function CR_fCheckTexto(Texto As Object) As String
            If Texto Is Nothing OrElse TypeOf Texto Is DBNull Then Return ""
            Return CStr(Texto).Replace("'", "''")
        End Function

        ' A date value (Date or text) read leniently: Nothing when blank or not a date.
        Friend Function LeData(Valor As Object) As Date?
            If Valor Is Nothing OrElse TypeOf Valor Is DBNull Then Return Nothing
            If TypeOf Valor Is Date Then Return CDate(Valor)
            Dim s As String = CStr(Valor).Trim()
            If s.Replace("/", "").Replace("_", "").Replace("-", "").Replace(":", "").Trim() = "" Then Return Nothing
            Dim d As Date
            If Date.TryParse(s, CultureInfo.CurrentCulture, DateTimeStyles.None, d) Then Return d
            If Date.TryParse(s, CultureInfo.GetCultureInfo("pt-BR"), DateTimeStyles.None, d) Then Return d
            If Date.TryParseExact(s, {"yyyy-MM-dd", "yyyy-MM-dd HH:mm:ss", "yyyyMMdd"}, CultureInfo.InvariantCulture, DateTimeStyles.None, d) Then Return d
            Return Nothing
        End Function

        ' The date literal of the class: for 3 (and the other ANSI classes) 'yyyy-mm-dd', with the
        ' time when the value carries one; NULL, unquoted, when there is no valid date.
        Friend Function LiteralData(Valor As Object, TipoBanco As Integer) As String
            Dim d As Date? = LeData(Valor)
            If Not d.HasValue Then Return "NULL"
            Dim bHora As Boolean = d.Value.TimeOfDay <> TimeSpan.Zero
            Select Case TipoBanco
                Case 0
                    Return "#" & d.Value.ToString(If(bHora, "MM/dd/yyyy HH:mm:ss", "MM/dd/yyyy"), CultureInfo.InvariantCulture) & "#"
                Case 1
                    Return "TO_DATE('" & d.Value.ToString(If(bHora, "dd/MM/yyyy HH:mm:ss", "dd/MM/yyyy"), CultureInfo.InvariantCulture) &
                           "','" & If(bHora, "dd/mm/yyyy hh24:mi:ss", "dd/mm/yyyy") & "')"
                Case Else
                    Return "'" & d.Value.ToString(If(bHora, "yyyy-MM-dd HH:mm:ss", "yyyy-MM-dd"), CultureInfo.InvariantCulture) & "'"
            End Select
        End Function

        Public Function CR_FormatData(Data As Object, TipoBanco As Integer) As String
            Return LiteralData(Data, TipoBanco)
        End Function

        Public Function CR_fFormatData(Data As Object, TipoBanco As Integer) As String
            Return LiteralData(Data, TipoBanco)
        End Function

        ' The same literal for INSERT/UPDATE values; a blank date is written as NULL.
        Public Function CR_FormatDataEdit(Data As Object, TipoBanco As Integer, Optional Formato As String = "") As String
            Return LiteralData(Data, TipoBanco)
        End Function

        Public Function CR_fIsDate(Data As Object) As Boolean
            Return LeData(Data).HasValue
        End Function

        ' A number in any of the forms the screens hold ("1.234,56", "12,5", "12.5", Double).
        Friend Function LeNumero(Valor As Object) As Double
            If Valor Is Nothing OrElse TypeOf Valor Is DBNull Then Return 0
            If TypeOf Valor Is Double OrElse TypeOf Valor Is Single OrElse TypeOf Valor Is Decimal OrElse
               TypeOf Valor Is Integer OrElse TypeOf Valor Is Short OrElse TypeOf Valor Is Long Then Return CDbl(Valor)
            Dim s As String = CStr(Valor).Trim().Replace(" ", "")
            If s = "" Then Return 0
            Dim iVirg As Integer = s.LastIndexOf(","c)
            Dim iPonto As Integer = s.LastIndexOf("."c)
            If iVirg >= 0 AndAlso iPonto >= 0 Then
                If iVirg > iPonto Then s = s.Replace(".", "").Replace(",", ".") Else s = s.Replace(",", "")
            ElseIf iVirg >= 0 Then
                s = s.Replace(",", ".")
            End If
            Dim d As Double
            If Double.TryParse(s, NumberStyles.Float, CultureInfo.InvariantCulture, d) Then Return d
            Return Val(s)
        End Function

        ' Display number → SQL numeric literal: "1.234,56" gives 1234.56.
        Public Function CR_DesformatVlr(Valor As Object) As String
            Return LeNumero(Valor).ToString("0.##########", CultureInfo.InvariantCulture)
        End Function

        ' Number → display text in the current culture, no thousands separator, so CDbl reads it
        ' back ("1,75" under pt-BR); "" for NULL or blank.
        Public Function CR_fFormataValor(Valor As Object) As String
            If Valor Is Nothing OrElse TypeOf Valor Is DBNull Then Return ""
            If TypeOf Valor Is String AndAlso CStr(Valor).Trim() = "" Then Return ""
            Return LeNumero(Valor).ToString("0.##########", CultureInfo.CurrentCulture)
        End Function

        ' Right-justifies Valor in Tamanho characters, filling with Preenche (a space when "").
        Public Function CR_fAjustaDireita(Valor As Object, Tamanho As Integer, Preenche As String) As String
            Dim s As String = If(Valor Is Nothing OrElse TypeOf Valor Is DBNull, "", CStr(Valor).Trim())
            Dim c As Char = If(String.IsNullOrEmpty(Preenche), " "c, Preenche(0))
            If s.Length >= Tamanho Then Return s
            Return New String(c, Tamanho - s.Length) & s
        End Function

        Public Function CR_fUltimoDiaMes(Mes As Integer, Ano As Integer) As Short
            Return CShort(Date.DaysInMonth(Ano, Mes))
        End Function

        Private Function Digitos(s As String) As String
            Return New String((If(s, "")).Where(Function(c) Char.IsDigit(c)).ToArray())
        End Function

        ' CPF check digits (11 digits, module 11); a number of repeated digits is invalid.
        Public Function CR_fCalcDgCPF(CPF As String) As Boolean
            Dim s As String = Digitos(CPF)
            If s.Length <> 11 OrElse s.Distinct().Count() = 1 Then Return False
            For iDig As Integer = 9 To 10
                Dim iSoma As Integer = 0
                For i As Integer = 0 To iDig - 1
                    iSoma += (AscW(s(i)) - 48) * (iDig + 1 - i)
                Next
                Dim iResto As Integer = (iSoma * 10) Mod 11
                If iResto = 10 Then iResto = 0
                If iResto <> AscW(s(iDig)) - 48 Then Return False
            Next
            Return True
        End Function

        ' PIS/PASEP/NIS check digit (11 digits, weights 3 2 9 8 7 6 5 4 3 2).
        Public Function CR_fCalcDgPIS(PIS As String) As Boolean
            Dim s As String = Digitos(PIS)
            If s.Length <> 11 OrElse s.Distinct().Count() = 1 Then Return False
            Dim vPesos() As Integer = {3, 2, 9, 8, 7, 6, 5, 4, 3, 2}
            Dim iSoma As Integer = 0
            For i As Integer = 0 To 9
                iSoma += (AscW(s(i)) - 48) * vPesos(i)
            Next
            Dim iDv As Integer = 11 - (iSoma Mod 11)
            If iDv >= 10 Then iDv = 0
            Return iDv = AscW(s(10)) - 48
        End Function

        ' A competence "yyyy/mm" (the mask "####/##"): valid or invalid (CRLib80.crEnumValCompetencia).
        Public Function CR_fValidaCompetencia(Competencia As Object) As Integer
            Dim s As String = Digitos(If(Competencia Is Nothing, "", CStr(Competencia)))
            If s.Length <> 6 Then Return CRLib80.crEnumValCompetencia.crCompetenciaInvalida
            Dim iAno As Integer = CInt(s.Substring(0, 4))
            Dim iMes As Integer = CInt(s.Substring(4, 2))
            If iAno < 1900 OrElse iMes < 1 OrElse iMes > 12 Then Return CRLib80.crEnumValCompetencia.crCompetenciaInvalida
            Return CRLib80.crEnumValCompetencia.crCompetenciaValida
        End Function

        ' Keeps a reference to an object of the caller under a slot number.
        Public Sub CR_SetaPontObj(Indice As Integer, Objeto As Object)
            mObjetos(Indice) = Objeto
        End Sub

    End Module

End Namespace
