' Stand-in for VBLibrary.VB6Support (VB6 migration runtime): OLE colour conversion and copies of Variant arrays.
Namespace VBLibrary

    Public Module VB6Support

        Public Function FromOleColor6(ByVal OleColor As Integer) As Color
            Return ColorTranslator.FromOle(OleColor)
        End Function

        ' VB6 assigns arrays by copy: a field's byte array is copied, anything else passes through.
        Public Function CloneArray6(ByVal Source As Object) As Object
            Dim arr = TryCast(Source, Array)
            If arr Is Nothing Then Return Source
            Return arr.Clone()
        End Function

    End Module

End Namespace
