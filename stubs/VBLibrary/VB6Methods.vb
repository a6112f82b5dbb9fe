' Stand-in for VBLibrary.VB6Methods (VB6 migration runtime): VB6's runtime functions with VB6 semantics (MsgBox, Format, IsDate, IsNumeric, Len, Split, Load, Unload, DoEvents ...), in Brazilian regional settings.
Imports System.Globalization
Imports System.IO

Namespace VBLibrary

    Public Module VB6Methods

        ' The regional settings the VB6 program ran with: Brazilian (dd/mm/yyyy, decimal comma).
        Friend ReadOnly VB6Culture As CultureInfo = CultureInfo.ReadOnly(New CultureInfo("pt-BR"))

        ' VB6 Load: raises the form's Load event without showing it. When the program's own
        ' start loads a form that its Load showed, this runs the message loop until it closes,
        ' as a VB6 program lives while its forms are loaded.
        Public Sub Load6(ByVal Form As Object)
            Dim f = TryCast(Form, VB6Form)
            If f Is Nothing Then Return
            f.EnsureLoaded()
            If Not f.IsUnloaded AndAlso f.Visible AndAlso Not Application.MessageLoop AndAlso
               Reflection.Assembly.GetEntryAssembly() Is f.GetType().Assembly Then
                Application.Run(f)
            End If
        End Sub

        ' VB6 Unload: QueryUnload and Unload run (either may cancel), then the form closes.
        Public Sub Unload6(ByVal Form As Object)
            Dim f = TryCast(Form, VB6Form)
            If f IsNot Nothing Then
                f.UnloadForm()
            ElseIf TypeOf Form Is Form Then
                DirectCast(Form, Form).Close()
            End If
        End Sub

        Public Sub DoEvents6()
            Application.DoEvents()
        End Sub

        ' VB6 MsgBox: style = buttons + icon + default button; returns vbOK (1) ... vbNo (7).
        Public Function MsgBox6(ByVal Prompt As Object, Optional ByVal Buttons As MsgBoxStyle = MsgBoxStyle.OkOnly, Optional ByVal Title As Object = Nothing) As MsgBoxResult
            Dim caption As String
            If Title Is Nothing OrElse TypeOf Title Is DBNull Then
                Dim entry = Reflection.Assembly.GetEntryAssembly()
                caption = If(entry Is Nothing, "", entry.GetName().Name)
            Else
                caption = CStr(Title)
            End If
            Dim text As String = If(Prompt Is Nothing OrElse TypeOf Prompt Is DBNull, "", CStr(Prompt))
            ' Shown through the stand-ins' one dialog point, which tests can answer.
            Return CRStubs.DialogAnswers.Mostra(text, CInt(Buttons), caption)
        End Function

        ' VB6 Format (the files also reach it as VB6.Format through `Imports VB6 = VBLibrary`).
        Public Function Format(ByVal Expression As Object, Optional ByVal Style As String = "") As String
            Return Format6(Expression, Style)
        End Function

        ' VB6 Format: date patterns (d m y h n s, m after h = minutes, / and : as the Brazilian
        ' separators), number patterns (0 # , . % ; with decimal comma and thousands dot),
        ' string patterns (@ & ! < >) and the named formats.
        Public Function Format6(ByVal Expression As Object, Optional ByVal Style As String = "", Optional ByVal DayOfWeek As FirstDayOfWeek = FirstDayOfWeek.Sunday, Optional ByVal WeekOfYear As FirstWeekOfYear = FirstWeekOfYear.Jan1) As String
            If Expression Is Nothing OrElse TypeOf Expression Is DBNull Then Return ""
            Dim fmt As String = If(Style, "")
            If fmt.Trim() = "" Then Return GeneralText(Expression)

            Dim d As Date, n As Object = Nothing
            Select Case fmt.Trim().ToLowerInvariant()
                Case "general date" : If TryDate(Expression, d) Then Return GeneralText(d)
                Case "long date" : If TryDate(Expression, d) Then Return d.ToString("D", VB6Culture)
                Case "medium date" : If TryDate(Expression, d) Then Return d.ToString("dd-MMM-yy", VB6Culture)
                Case "short date" : If TryDate(Expression, d) Then Return d.ToString("dd/MM/yyyy", VB6Culture)
                Case "long time" : If TryDate(Expression, d) Then Return d.ToString("HH:mm:ss", VB6Culture)
                Case "medium time" : If TryDate(Expression, d) Then Return d.ToString("hh:mm ", VB6Culture) & If(d.Hour < 12, "AM", "PM")
                Case "short time" : If TryDate(Expression, d) Then Return d.ToString("HH:mm", VB6Culture)
                Case "general number" : If TryNumber(Expression, n) Then Return GeneralText(n)
                Case "currency" : If TryNumber(Expression, n) Then Return CType(n, IFormattable).ToString("C", VB6Culture)
                Case "fixed" : If TryNumber(Expression, n) Then Return CType(n, IFormattable).ToString("0.00", VB6Culture)
                Case "standard" : If TryNumber(Expression, n) Then Return CType(n, IFormattable).ToString("#,##0.00", VB6Culture)
                Case "percent" : If TryNumber(Expression, n) Then Return CType(n, IFormattable).ToString("0.00%", VB6Culture)
                Case "scientific" : If TryNumber(Expression, n) Then Return CType(n, IFormattable).ToString("0.00E+00", VB6Culture)
                Case "yes/no" : If TryNumber(Expression, n) Then Return If(CDbl(n) <> 0, "Yes", "No")
                Case "true/false" : If TryNumber(Expression, n) Then Return If(CDbl(n) <> 0, "True", "False")
                Case "on/off" : If TryNumber(Expression, n) Then Return If(CDbl(n) <> 0, "On", "Off")
                Case Else
                    Select Case KindOf(fmt)
                        Case "s"
                            Return FormatString(TextOf(Expression), fmt)
                        Case "d"
                            If TryDate(Expression, d) Then Return FormatDate(d, fmt, DayOfWeek, WeekOfYear)
                        Case Else
                            If TryNumber(Expression, n) Then
                                Dim sections As String() = SplitSections(fmt)
                                ' VB6 number formats allow a fourth section, used for Null. .NET
                                ' custom numeric formats take at most three, so this stub drops
                                ' any section after the third. A Null or DBNull expression never
                                ' reaches this point, because it has already returned "" at the
                                ' top.
                                If sections.Length > 3 Then fmt = String.Join(";", sections, 0, 3)
                                Return CType(n, IFormattable).ToString(fmt, VB6Culture)
                            End If
                    End Select
            End Select
            Return TextOf(Expression)
        End Function

        ' "s" string pattern, "n" number pattern, "d" date pattern.
        Private Function KindOf(ByVal fmt As String) As String
            Dim plain As String = Unquoted(fmt)
            If plain.IndexOfAny("@&".ToCharArray()) >= 0 Then Return "s"
            If plain.IndexOfAny("0#".ToCharArray()) >= 0 Then Return "n"
            If plain.ToLowerInvariant().IndexOfAny("dmyhnswqct".ToCharArray()) >= 0 Then Return "d"
            If plain.IndexOfAny("<>!".ToCharArray()) >= 0 Then Return "s"
            Return "n"
        End Function

        ' The pattern without its quoted and escaped literals.
        Private Function Unquoted(ByVal fmt As String) As String
            Dim sb As New Text.StringBuilder()
            Dim i As Integer = 0
            Do While i < fmt.Length
                Dim c As Char = fmt(i)
                If c = """"c Then
                    Dim j As Integer = fmt.IndexOf(""""c, i + 1)
                    i = If(j < 0, fmt.Length, j + 1)
                ElseIf c = "\"c Then
                    i += 2
                Else
                    sb.Append(c)
                    i += 1
                End If
            Loop
            Return sb.ToString()
        End Function

        Private Function SplitSections(ByVal fmt As String) As String()
            Dim parts As New List(Of String)
            Dim start As Integer = 0, i As Integer = 0, inQuote As Boolean = False
            Do While i < fmt.Length
                Dim c As Char = fmt(i)
                If c = """"c Then
                    inQuote = Not inQuote
                ElseIf c = "\"c AndAlso Not inQuote Then
                    i += 1
                ElseIf c = ";"c AndAlso Not inQuote Then
                    parts.Add(fmt.Substring(start, i - start))
                    start = i + 1
                End If
                i += 1
            Loop
            parts.Add(fmt.Substring(Math.Min(start, fmt.Length)))
            Return parts.ToArray()
        End Function

        Private Function TextOf(ByVal value As Object) As String
            If TypeOf value Is String Then Return DirectCast(value, String)
            Return GeneralText(value)
        End Function

        ' VB6's text of a value with no pattern: Brazilian dates and numbers.
        Friend Function GeneralText(ByVal value As Object) As String
            If value Is Nothing OrElse TypeOf value Is DBNull Then Return ""
            If TypeOf value Is Date Then
                Dim d As Date = CDate(value)
                If d.TimeOfDay = TimeSpan.Zero Then Return d.ToString("dd/MM/yyyy", VB6Culture)
                If d.Date = New Date(1899, 12, 30) Then Return d.ToString("HH:mm:ss", VB6Culture)
                Return d.ToString("dd/MM/yyyy HH:mm:ss", VB6Culture)
            End If
            If TypeOf value Is Boolean Then Return If(CBool(value), "True", "False")
            If TypeOf value Is Double OrElse TypeOf value Is Single Then Return CDbl(value).ToString("G15", VB6Culture)
            Dim f = TryCast(value, IFormattable)
            If f IsNot Nothing Then Return f.ToString(Nothing, VB6Culture)
            Return value.ToString()
        End Function

        Friend Function TryDate(ByVal value As Object, ByRef result As Date) As Boolean
            If value Is Nothing OrElse TypeOf value Is DBNull Then Return False
            If TypeOf value Is Date Then
                result = CDate(value)
                Return True
            End If
            If TypeOf value Is String Then
                Dim s As String = DirectCast(value, String).Trim()
                If s = "" Then Return False
                If ParseDate(s, result) Then Return True
                Dim dbl As Double
                If Double.TryParse(s, NumberStyles.Any, VB6Culture, dbl) Then Return FromSerial(dbl, result)
                Return False
            End If
            If TypeOf value Is Boolean Then Return False
            If TypeOf value Is IConvertible AndAlso IsNumberType(value) Then Return FromSerial(Convert.ToDouble(value), result)
            Return False
        End Function

        Private Function FromSerial(ByVal serial As Double, ByRef result As Date) As Boolean
            If serial < -657434 OrElse serial > 2958465 Then Return False
            result = Date.FromOADate(serial)
            Return True
        End Function

        ' A date written the Brazilian way (dd/mm/yyyy, with or without time; ISO also).
        Friend Function ParseDate(ByVal s As String, ByRef result As Date) As Boolean
            If s.IndexOf("_"c) >= 0 Then Return False
            If Not Date.TryParse(s, VB6Culture, DateTimeStyles.AllowWhiteSpaces Or DateTimeStyles.NoCurrentDateDefault, result) Then Return False
            If result.Year < 100 AndAlso result.Date <> Date.MinValue.Date Then Return False
            ' A time alone is a time of VB6's day zero.
            If result.Date = Date.MinValue.Date Then result = New Date(1899, 12, 30).Add(result.TimeOfDay)
            Return True
        End Function

        Private Function IsNumberType(ByVal value As Object) As Boolean
            Select Case Type.GetTypeCode(value.GetType())
                Case TypeCode.Byte, TypeCode.SByte, TypeCode.Int16, TypeCode.UInt16, TypeCode.Int32, TypeCode.UInt32,
                     TypeCode.Int64, TypeCode.UInt64, TypeCode.Single, TypeCode.Double, TypeCode.Decimal
                    Return True
            End Select
            Return False
        End Function

        ' The number a value stands for (Decimal where it fits, so rounding is VB6's).
        Friend Function TryNumber(ByVal value As Object, ByRef result As Object) As Boolean
            If value Is Nothing OrElse TypeOf value Is DBNull Then Return False
            Dim dbl As Double
            If TypeOf value Is Boolean Then
                dbl = If(CBool(value), -1, 0)
            ElseIf TypeOf value Is Date Then
                dbl = CDate(value).ToOADate()
            ElseIf IsNumberType(value) Then
                If TypeOf value Is Decimal Then
                    result = value
                    Return True
                End If
                dbl = Convert.ToDouble(value)
            ElseIf TypeOf value Is String OrElse TypeOf value Is Char Then
                Dim s As String = value.ToString().Trim()
                Dim dec As Decimal
                If Decimal.TryParse(s, NumberStyles.Any, VB6Culture, dec) Then
                    result = dec
                    Return True
                End If
                Dim d As Date
                If Double.TryParse(s, NumberStyles.Any, VB6Culture, dbl) Then
                ElseIf ParseDate(s, d) Then
                    dbl = d.ToOADate()
                Else
                    Return False
                End If
            Else
                Return False
            End If
            If Not Double.IsNaN(dbl) AndAlso Not Double.IsInfinity(dbl) AndAlso Math.Abs(dbl) < 7.9E+27 Then
                result = CDec(dbl)
            Else
                result = dbl
            End If
            Return True
        End Function

        ' VB6 date pattern tokens, case-insensitive: d dd ddd dddd ddddd dddddd, w ww, m mm mmm
        ' mmmm (minutes after h or before s), q, y yy yyyy, h hh, n nn, s ss, c, ttttt, AM/PM.
        Private Function FormatDate(ByVal d As Date, ByVal fmt As String, ByVal dow As FirstDayOfWeek, ByVal woy As FirstWeekOfYear) As String
            Dim dtf As DateTimeFormatInfo = VB6Culture.DateTimeFormat
            Dim twelve As Boolean = fmt.IndexOf("AM/PM", StringComparison.OrdinalIgnoreCase) >= 0 OrElse
                                    fmt.IndexOf("A/P", StringComparison.OrdinalIgnoreCase) >= 0 OrElse
                                    fmt.IndexOf("AMPM", StringComparison.OrdinalIgnoreCase) >= 0
            ' Tokens first, so "m" can look at its neighbours.
            Dim tokens As New List(Of String)
            Dim i As Integer = 0
            Do While i < fmt.Length
                Dim c As Char = fmt(i)
                If c = """"c Then
                    Dim j As Integer = fmt.IndexOf(""""c, i + 1)
                    If j < 0 Then j = fmt.Length
                    tokens.Add("'" & fmt.Substring(i + 1, j - i - 1))
                    i = j + 1
                ElseIf c = "\"c Then
                    If i + 1 < fmt.Length Then tokens.Add("'" & fmt(i + 1))
                    i += 2
                ElseIf String.Compare(fmt, i, "AM/PM", 0, 5, StringComparison.OrdinalIgnoreCase) = 0 Then
                    tokens.Add("@" & fmt.Substring(i, 5)) : i += 5
                ElseIf String.Compare(fmt, i, "AMPM", 0, 4, StringComparison.OrdinalIgnoreCase) = 0 Then
                    tokens.Add("@AM/PM") : i += 4
                ElseIf String.Compare(fmt, i, "A/P", 0, 3, StringComparison.OrdinalIgnoreCase) = 0 Then
                    tokens.Add("@" & fmt.Substring(i, 3)) : i += 3
                ElseIf "dwmqyhnsct".IndexOf(Char.ToLowerInvariant(c)) >= 0 Then
                    Dim j As Integer = i
                    Do While j < fmt.Length AndAlso Char.ToLowerInvariant(fmt(j)) = Char.ToLowerInvariant(c)
                        j += 1
                    Loop
                    tokens.Add(New String(Char.ToLowerInvariant(c), j - i))
                    i = j
                Else
                    tokens.Add("'" & c)
                    i += 1
                End If
            Loop

            Dim sb As New Text.StringBuilder()
            For k As Integer = 0 To tokens.Count - 1
                Dim t As String = tokens(k)
                If t.StartsWith("'") Then
                    Dim lit As String = t.Substring(1)
                    If lit = "/" Then lit = dtf.DateSeparator
                    If lit = ":" Then lit = dtf.TimeSeparator
                    sb.Append(lit)
                    Continue For
                End If
                If t.StartsWith("@") Then
                    Dim am As Boolean = d.Hour < 12
                    Dim pat As String = t.Substring(1)
                    If pat.Length = 3 Then
                        sb.Append(If(am, pat.Substring(0, 1), pat.Substring(2, 1)))
                    Else
                        sb.Append(If(am, pat.Substring(0, 2), pat.Substring(3, 2)))
                    End If
                    Continue For
                End If
                Select Case t(0)
                    Case "d"c
                        Select Case t.Length
                            Case 1 : sb.Append(d.Day)
                            Case 2 : sb.Append(d.Day.ToString("00"))
                            Case 3 : sb.Append(dtf.GetAbbreviatedDayName(d.DayOfWeek))
                            Case 4 : sb.Append(dtf.GetDayName(d.DayOfWeek))
                            Case 5 : sb.Append(d.ToString("dd/MM/yyyy", VB6Culture))
                            Case Else : sb.Append(d.ToString("D", VB6Culture))
                        End Select
                    Case "w"c
                        If t.Length = 1 Then
                            sb.Append(Weekday(d, dow))
                        Else
                            sb.Append(DatePart(DateInterval.WeekOfYear, d, dow, woy))
                        End If
                    Case "m"c
                        If IsMinuteContext(tokens, k) AndAlso t.Length <= 2 Then
                            sb.Append(If(t.Length = 1, d.Minute.ToString(), d.Minute.ToString("00")))
                        Else
                            Select Case t.Length
                                Case 1 : sb.Append(d.Month)
                                Case 2 : sb.Append(d.Month.ToString("00"))
                                Case 3 : sb.Append(dtf.GetAbbreviatedMonthName(d.Month))
                                Case Else : sb.Append(dtf.GetMonthName(d.Month))
                            End Select
                        End If
                    Case "q"c
                        sb.Append((d.Month - 1) \ 3 + 1)
                    Case "y"c
                        Select Case t.Length
                            Case 1 : sb.Append(d.DayOfYear)
                            Case 2 : sb.Append((d.Year Mod 100).ToString("00"))
                            Case 3 : sb.Append((d.Year Mod 100).ToString("00")).Append(d.DayOfYear)
                            Case Else : sb.Append(d.Year.ToString("0000"))
                        End Select
                    Case "h"c
                        Dim h As Integer = d.Hour
                        If twelve Then h = If(h Mod 12 = 0, 12, h Mod 12)
                        sb.Append(If(t.Length = 1, h.ToString(), h.ToString("00")))
                    Case "n"c
                        sb.Append(If(t.Length = 1, d.Minute.ToString(), d.Minute.ToString("00")))
                    Case "s"c
                        sb.Append(If(t.Length = 1, d.Second.ToString(), d.Second.ToString("00")))
                    Case "c"c
                        sb.Append(GeneralText(d))
                    Case "t"c
                        If t.Length >= 5 Then sb.Append(d.ToString("HH:mm:ss", VB6Culture)) Else sb.Append(t)
                End Select
            Next
            Return sb.ToString()
        End Function

        ' "m" means minutes right after an hour or right before seconds.
        Private Function IsMinuteContext(ByVal tokens As List(Of String), ByVal k As Integer) As Boolean
            For p As Integer = k - 1 To 0 Step -1
                If tokens(p).StartsWith("'") Then Continue For
                If tokens(p)(0) = "h"c Then Return True
                Exit For
            Next
            For p As Integer = k + 1 To tokens.Count - 1
                If tokens(p).StartsWith("'") Then Continue For
                Return tokens(p)(0) = "s"c
            Next
            Return False
        End Function

        ' VB6 string patterns: @ a character or a space, & a character or nothing, filled from
        ' the right (from the left after !); < lower case, > upper case.
        Private Function FormatString(ByVal s As String, ByVal fmt As String) As String
            Dim leftToRight As Boolean = False
            Dim parts As New List(Of String)
            Dim i As Integer = 0
            Do While i < fmt.Length
                Dim c As Char = fmt(i)
                If c = """"c Then
                    Dim j As Integer = fmt.IndexOf(""""c, i + 1)
                    If j < 0 Then j = fmt.Length
                    parts.Add("'" & fmt.Substring(i + 1, j - i - 1))
                    i = j + 1
                    Continue Do
                End If
                If c = "\"c Then
                    If i + 1 < fmt.Length Then parts.Add("'" & fmt(i + 1))
                    i += 2
                    Continue Do
                End If
                Select Case c
                    Case "!"c : leftToRight = True
                    Case "<"c : s = s.ToLower(VB6Culture)
                    Case ">"c : s = s.ToUpper(VB6Culture)
                    Case "@"c, "&"c : parts.Add(c.ToString())
                    Case Else : parts.Add("'" & c)
                End Select
                i += 1
            Loop
            Dim slots As Integer = parts.Where(Function(p) p = "@" OrElse p = "&").Count()
            Dim sb As New Text.StringBuilder()
            Dim slot As Integer = 0
            Dim offset As Integer = If(leftToRight, 0, slots - s.Length)
            If offset < 0 Then sb.Append(s.Substring(0, -offset))
            For Each p As String In parts
                If p.StartsWith("'") Then
                    sb.Append(p.Substring(1))
                    Continue For
                End If
                Dim pos As Integer = slot - offset
                If pos >= 0 AndAlso pos < s.Length Then
                    sb.Append(s(pos))
                ElseIf p = "@" Then
                    sb.Append(" "c)
                End If
                slot += 1
            Next
            If leftToRight AndAlso s.Length > slots Then sb.Append(s.Substring(slots))
            Return sb.ToString()
        End Function

        ' VB6 IsDate: a date, or text that reads as a date in the regional settings.
        Public Function IsDate6(ByVal Expression As Object) As Boolean
            If TypeOf Expression Is Date Then Return True
            If Not TypeOf Expression Is String Then Return False
            Dim s As String = DirectCast(Expression, String).Trim()
            Dim d As Date
            Return s <> "" AndAlso ParseDate(s, d)
        End Function

        ' VB6 CDate: dates, Brazilian date text, or a date serial number.
        Public Function CDate6(ByVal Expression As Object) As Date
            Dim d As Date
            If TryDate(Expression, d) Then Return d
            Throw New InvalidCastException("Type mismatch: '" & If(Expression, "").ToString() & "' is not a date")
        End Function

        ' VB6 IsNumeric: numbers, and text that reads as a number in the regional settings.
        Public Function IsNumeric6(ByVal Expression As Object) As Boolean
            If Expression Is Nothing OrElse TypeOf Expression Is DBNull OrElse TypeOf Expression Is Date Then Return False
            If TypeOf Expression Is Boolean OrElse IsNumberType(Expression) Then Return True
            Dim s As String = Expression.ToString().Trim()
            If s = "" Then Return False
            If s.StartsWith("&H", StringComparison.OrdinalIgnoreCase) OrElse s.StartsWith("&O", StringComparison.OrdinalIgnoreCase) Then
                Try
                    Dim v As Long = CLng(s)
                    Return True
                Catch
                    Return False
                End Try
            End If
            Dim dbl As Double
            Return Double.TryParse(s, NumberStyles.Any, VB6Culture, dbl)
        End Function

        Public Function Len6(ByVal Expression As Object) As Integer
            If Expression Is Nothing OrElse TypeOf Expression Is DBNull Then Return 0
            If TypeOf Expression Is String Then Return DirectCast(Expression, String).Length
            Return GeneralText(Expression).Length
        End Function

        ' VB6 Split: an empty text gives an empty array (UBound -1).
        Public Function Split6(ByVal Expression As Object, Optional ByVal Delimiter As String = " ", Optional ByVal Limit As Integer = -1, Optional ByVal Compare As CompareMethod = CompareMethod.Binary) As String()
            Dim s As String = If(Expression Is Nothing OrElse TypeOf Expression Is DBNull, "", CStr(Expression))
            If s = "" Then Return New String() {}
            If String.IsNullOrEmpty(Delimiter) OrElse Limit = 1 Then Return New String() {s}
            Dim comparison As StringComparison = If(Compare = CompareMethod.Text, StringComparison.OrdinalIgnoreCase, StringComparison.Ordinal)
            Dim result As New List(Of String)
            Dim start As Integer = 0
            Do
                If Limit > 0 AndAlso result.Count = Limit - 1 Then Exit Do
                Dim p As Integer = s.IndexOf(Delimiter, start, comparison)
                If p < 0 Then Exit Do
                result.Add(s.Substring(start, p - start))
                start = p + Delimiter.Length
            Loop
            result.Add(s.Substring(start))
            Return result.ToArray()
        End Function

        ' VB6 StrConv: upper, lower and proper case (a capital after each space).
        Public Function StrConv6(ByVal Str As Object, ByVal Conversion As VBA.VbStrConv, Optional ByVal LocaleID As Integer = 0) As String
            ' The stub ignores LocaleID and handles only upper, lower and proper case. VB6 StrConv
            ' also supports conversions such as vbUnicode, vbFromUnicode, vbWide and vbNarrow.
            ' Here any of those returns the text unchanged.
            Dim s As String = If(Str Is Nothing OrElse TypeOf Str Is DBNull, "", CStr(Str))
            Select Case Conversion
                Case VBA.VbStrConv.vbUpperCase : Return s.ToUpper(VB6Culture)
                Case VBA.VbStrConv.vbLowerCase : Return s.ToLower(VB6Culture)
                Case VBA.VbStrConv.vbProperCase
                    Dim chars As Char() = s.ToLower(VB6Culture).ToCharArray()
                    Dim startOfWord As Boolean = True
                    For i As Integer = 0 To chars.Length - 1
                        If startOfWord Then chars(i) = Char.ToUpper(chars(i), VB6Culture)
                        startOfWord = (" " & vbTab & vbCr & vbLf & vbNullChar & vbVerticalTab & vbFormFeed).IndexOf(chars(i)) >= 0
                    Next
                    Return New String(chars)
                Case Else
                    Return s
            End Select
        End Function

        ' VB6 Str: a leading space for non-negative numbers, always a decimal point.
        Public Function Str6(ByVal Number As Object) As String
            Dim n As Object = Nothing
            If Not TryNumber(Number, n) Then Throw New InvalidCastException("Type mismatch")
            Dim s As String = CType(n, IFormattable).ToString(Nothing, CultureInfo.InvariantCulture)
            Return If(s.StartsWith("-"), s, " " & s)
        End Function

        ' VB6 Timer: seconds since midnight.
        Public Function Timer6() As Single
            Return CSng(Date.Now.TimeOfDay.TotalSeconds)
        End Function

        Private _dirFiles As Queue(Of String)

        ' VB6 Dir: the first file that matches the pattern; Dir6() the next one; "" when done.
        Public Function Dir6(Optional ByVal PathName As String = Nothing, Optional ByVal Attributes As FileAttribute = FileAttribute.Normal) As String
            If PathName IsNot Nothing Then
                _dirFiles = New Queue(Of String)
                Dim p As String = PathName.Replace("\"c, Path.DirectorySeparatorChar)
                Dim folder As String = Path.GetDirectoryName(p)
                Dim pattern As String = Path.GetFileName(p)
                If String.IsNullOrEmpty(folder) Then folder = Directory.GetCurrentDirectory()
                If pattern = "" Then pattern = "*"
                If Directory.Exists(folder) Then
                    Dim names As New List(Of String)
                    ' In VB6, Dir with vbDirectory also lists the "." and ".." entries, which
                    ' Directory.GetDirectories does not return. Directory.GetFiles lists hidden
                    ' and system files whatever Attributes holds, while VB6 Dir lists them only
                    ' when vbHidden or vbSystem is passed.
                    If (Attributes And FileAttribute.Directory) <> 0 Then
                        names.AddRange(Directory.GetDirectories(folder, pattern).Select(Function(f) Path.GetFileName(f)))
                    End If
                    names.AddRange(Directory.GetFiles(folder, pattern).Select(Function(f) Path.GetFileName(f)))
                    names.Sort(StringComparer.OrdinalIgnoreCase)
                    For Each n As String In names
                        _dirFiles.Enqueue(n)
                    Next
                End If
            End If
            ' If Dir6() is called with no pattern before any call that gives one, it returns "" in
            ' this stub. VB6 raises an invalid procedure call error in that case.
            If _dirFiles Is Nothing OrElse _dirFiles.Count = 0 Then Return ""
            Return _dirFiles.Dequeue()
        End Function

    End Module

End Namespace
