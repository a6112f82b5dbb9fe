' Stand-in for VBLibrary.VB6VariantMethods (VB6 migration runtime): VB6's date arithmetic (DateAdd, DateDiff) and Null handling on Variant values.
Namespace VBLibrary

    Public Module VB6VariantMethods

        ' VB6 Null.
        Public ReadOnly Property Null6 As Object
            Get
                Return DBNull.Value
            End Get
        End Property

        ' VB6 IsNull: true only for Null (a database null), not for Nothing.
        Public Function IsNull6(ByVal Expression As Object) As Boolean
            Return TypeOf Expression Is DBNull
        End Function

        ' VB6 Chr: character codes 128-255 are the Windows (ANSI) code page's.
        Public Function Chr6(ByVal CharCode As Integer) As String
            If CharCode >= 128 AndAlso CharCode <= 255 Then
                ' Code page 1252 is fixed in this stub; VB6 maps codes 128-255 through the
                ' system's ANSI code page, which is 1252 only on Western locales.
                Return Text.Encoding.GetEncoding(1252).GetString(New Byte() {CByte(CharCode)})
            End If
            Return ChrW(CharCode)
        End Function

        ' VB6 DateAdd(interval, number, date): yyyy q m y d w ww h n s.
        Public Function DateAdd6(ByVal Interval As String, ByVal Number As Double, ByVal DateValue As Object) As Date
            Dim d As Date = VB6Methods.CDate6(DateValue)
            Dim n As Integer = CInt(Fix(Number))
            Select Case LCase(Trim(Interval))
                Case "yyyy" : Return d.AddYears(n)
                Case "q" : Return d.AddMonths(3 * n)
                Case "m" : Return d.AddMonths(n)
                Case "y", "d", "w" : Return d.AddDays(n)
                Case "ww" : Return d.AddDays(7 * n)
                Case "h" : Return d.AddHours(n)
                Case "n" : Return d.AddMinutes(n)
                Case "s" : Return d.AddSeconds(n)
            End Select
            Throw New ArgumentException("Invalid procedure call: DateAdd interval '" & Interval & "'")
        End Function

        ' VB6 DateDiff(interval, date1, date2): how many interval boundaries lie between them.
        Public Function DateDiff6(ByVal Interval As String, ByVal Date1 As Object, ByVal Date2 As Object, Optional ByVal DayOfWeek As FirstDayOfWeek = FirstDayOfWeek.Sunday, Optional ByVal WeekOfYear As FirstWeekOfYear = FirstWeekOfYear.Jan1) As Long
            Dim d1 As Date = VB6Methods.CDate6(Date1)
            Dim d2 As Date = VB6Methods.CDate6(Date2)
            Select Case LCase(Trim(Interval))
                Case "yyyy" : Return d2.Year - d1.Year
                Case "q" : Return (d2.Year * 4L + (d2.Month - 1) \ 3) - (d1.Year * 4L + (d1.Month - 1) \ 3)
                Case "m" : Return (d2.Year * 12L + d2.Month) - (d1.Year * 12L + d1.Month)
                Case "y", "d" : Return CLng((d2.Date - d1.Date).TotalDays)
                Case "w" : Return CLng((d2.Date - d1.Date).TotalDays) \ 7
                Case "ww"
                    ' FirstDayOfWeek.System is taken as Sunday in this stub, while VB6 reads the
                    ' first day of the week from the system's locale settings.
                    Dim first As Integer = If(DayOfWeek = FirstDayOfWeek.System, 0, CInt(DayOfWeek) - 1)
                    Dim s1 As Date = d1.Date.AddDays(-((CInt(d1.DayOfWeek) - first + 7) Mod 7))
                    Dim s2 As Date = d2.Date.AddDays(-((CInt(d2.DayOfWeek) - first + 7) Mod 7))
                    Return CLng((s2 - s1).TotalDays) \ 7
                Case "h" : Return Floor(d2.Ticks, TimeSpan.TicksPerHour) - Floor(d1.Ticks, TimeSpan.TicksPerHour)
                Case "n" : Return Floor(d2.Ticks, TimeSpan.TicksPerMinute) - Floor(d1.Ticks, TimeSpan.TicksPerMinute)
                Case "s" : Return Floor(d2.Ticks, TimeSpan.TicksPerSecond) - Floor(d1.Ticks, TimeSpan.TicksPerSecond)
            End Select
            Throw New ArgumentException("Invalid procedure call: DateDiff interval '" & Interval & "'")
        End Function

        Private Function Floor(ByVal ticks As Long, ByVal unit As Long) As Long
            Return ticks \ unit
        End Function

    End Module

End Namespace
