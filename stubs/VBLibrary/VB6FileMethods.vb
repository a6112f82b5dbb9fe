' Stand-in for VBLibrary.VB6FileMethods (VB6 migration runtime): VB6's numbered files (FreeFile, Open ... For Input/Output/Append/Binary, Print #, Line Input #, Put #, EOF, Close), text in the Windows (ANSI) code page.
Imports System.IO

Namespace VBLibrary

    Public Module VB6FileMethods

        Private NotInheritable Class OpenFile
            Public Reader As StreamReader
            Public Writer As StreamWriter
            Public Stream As FileStream
        End Class

        Private ReadOnly _files As New Dictionary(Of Integer, OpenFile)
        ''' <summary>
        ''' VB6 converts text through the system's ANSI code page; this stub always uses code page
        ''' 1252, whatever the system setting is.
        ''' </summary>
        Private ReadOnly _ansi As Text.Encoding = Text.Encoding.GetEncoding(1252)

        ' VB6 FreeFile: the lowest unused number (1-255, or 256-511 for range 1).
        Public Function FreeFile6(Optional ByVal RangeNumber As Integer = 0) As Integer
            Dim n As Integer = If(RangeNumber = 1, 256, 1)
            ' VB6 FreeFile raises error 67 when the numbers run out; this stub keeps counting past
            ' 255 (or 511) without a limit.
            Do While _files.ContainsKey(n)
                n += 1
            Loop
            Return n
        End Function

        Public Sub FileOpen6(ByVal FileNumber As Integer, ByVal FileName As String, ByVal Mode As OpenMode, Optional ByVal Access As OpenAccess = OpenAccess.Default, Optional ByVal Share As OpenShare = OpenShare.Default, Optional ByVal RecordLength As Integer = -1)
            If _files.ContainsKey(FileNumber) Then Throw New IOException("File already open")
            Dim f As New OpenFile()
            Select Case Mode
                Case OpenMode.Input
                    f.Reader = New StreamReader(FileName, _ansi, False)
                Case OpenMode.Output
                    f.Writer = New StreamWriter(FileName, False, _ansi)
                Case OpenMode.Append
                    f.Writer = New StreamWriter(FileName, True, _ansi)
                ' Random mode lands here too. VB6 reads and writes Random files in records of
                ' RecordLength bytes (128 by default), but this stub ignores RecordLength and
                ' Share and always opens a plain byte stream shared for reading and writing.
                Case Else
                    Dim fa As FileAccess = If(Access = OpenAccess.Read, FileAccess.Read, If(Access = OpenAccess.Write, FileAccess.Write, FileAccess.ReadWrite))
                    f.Stream = New FileStream(FileName, If(fa = FileAccess.Read, FileMode.Open, FileMode.OpenOrCreate), fa, FileShare.ReadWrite)
            End Select
            _files(FileNumber) = f
        End Sub

        Private Function Opened(ByVal FileNumber As Integer) As OpenFile
            Dim f As OpenFile = Nothing
            If Not _files.TryGetValue(FileNumber, f) Then Throw New IOException("Bad file name or number")
            Return f
        End Function

        ' VB6 Close: the given files, or all of them.
        Public Sub FileClose6(ParamArray FileNumbers As Integer())
            Dim numbers As IEnumerable(Of Integer) = If(FileNumbers Is Nothing OrElse FileNumbers.Length = 0, _files.Keys.ToList(), FileNumbers)
            For Each n As Integer In numbers
                Dim f As OpenFile = Nothing
                If Not _files.TryGetValue(n, f) Then Continue For
                _files.Remove(n)
                If f.Reader IsNot Nothing Then f.Reader.Dispose()
                If f.Writer IsNot Nothing Then f.Writer.Dispose()
                If f.Stream IsNot Nothing Then f.Stream.Dispose()
            Next
        End Sub

        ' VB6 Print #n, ...: the values, then a line break (CR LF).
        Public Sub FilePrintLine6(ByVal FileNumber As Integer, ParamArray Output As Object())
            Dim f As OpenFile = Opened(FileNumber)
            If f.Writer Is Nothing Then Throw New IOException("Bad file mode")
            Dim items As New List(Of String)
            If Output IsNot Nothing Then
                For Each o As Object In Output
                    items.Add(If(TypeOf o Is String, CStr(o), VB6Methods.GeneralText(o)))
                Next
            End If
            f.Writer.Write(String.Join(vbTab, items) & vbCrLf)
        End Sub

        ' VB6 Line Input #n: the next line without its line break.
        Public Function FileLineInput6(ByVal FileNumber As Integer) As String
            Dim f As OpenFile = Opened(FileNumber)
            If f.Reader Is Nothing Then Throw New IOException("Bad file mode")
            Dim line As String = f.Reader.ReadLine()
            If line Is Nothing Then Throw New EndOfStreamException("Input past end of file")
            Return line
        End Function

        Public Function EOF6(ByVal FileNumber As Integer) As Boolean
            Dim f As OpenFile = Opened(FileNumber)
            If f.Reader IsNot Nothing Then Return f.Reader.EndOfStream
            If f.Stream IsNot Nothing Then Return f.Stream.Position >= f.Stream.Length
            Return True
        End Function

        ' VB6 Put #n, [pos], value in Binary mode: the bytes as they are, at the current position
        ' (or at byte RecordNumber, counted from 1).
        Public Sub FilePut6(ByVal FileNumber As Integer, ByVal Value As Object, Optional ByVal RecordNumber As Long = -1, Optional ByVal ArrayIsDynamic As Boolean = False, Optional ByVal StringIsFixedLength As Boolean = False)
            Dim f As OpenFile = Opened(FileNumber)
            If f.Stream Is Nothing Then Throw New IOException("Bad file mode")
            If RecordNumber > 0 Then f.Stream.Position = RecordNumber - 1
            Dim bytes As Byte()
            If TypeOf Value Is Byte() Then
                bytes = DirectCast(Value, Byte())
            ElseIf TypeOf Value Is String Then
                bytes = _ansi.GetBytes(DirectCast(Value, String))
            ElseIf Value Is Nothing OrElse TypeOf Value Is DBNull Then
                bytes = New Byte() {}
            Else
                Throw New ArgumentException("FilePut6: unsupported value type " & Value.GetType().Name)
            End If
            f.Stream.Write(bytes, 0, bytes.Length)
            f.Stream.Flush()
        End Sub

    End Module

End Namespace
