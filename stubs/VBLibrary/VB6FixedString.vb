' Stand-in for VBLibrary.VB6FixedString (VB6 migration runtime): VB6's String * n, always n characters (cut or padded with spaces).
Namespace VBLibrary

    Public Class VB6FixedString

        Private ReadOnly _length As Integer
        Private _value As String

        Public Sub New(ByVal Length As Integer)
            _length = Length
            _value = New String(" "c, Length)
        End Sub

        Public Property Value As String
            Get
                Return _value
            End Get
            Set(v As String)
                If v Is Nothing Then v = ""
                _value = If(v.Length >= _length, v.Substring(0, _length), v.PadRight(_length))
            End Set
        End Property

    End Class

End Namespace
