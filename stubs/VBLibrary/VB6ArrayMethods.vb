' Stand-in for VBLibrary.VB6ArrayMethods (VB6 migration runtime): VB6's UBound, LBound, Erase and the clearing of fixed arrays.
Namespace VBLibrary

    Public Module VB6ArrayMethods

        ' VB6 UBound: an unallocated array is "Subscript out of range".
        Public Function UBound6(ByVal Arr As Array, Optional ByVal Dimension As Integer = 1) As Integer
            If Arr Is Nothing Then Throw New IndexOutOfRangeException("Subscript out of range")
            Return Arr.GetUpperBound(Dimension - 1)
        End Function

        Public Function LBound6(ByVal Arr As Array, Optional ByVal Dimension As Integer = 1) As Integer
            If Arr Is Nothing Then Throw New IndexOutOfRangeException("Subscript out of range")
            Return Arr.GetLowerBound(Dimension - 1)
        End Function

        ' VB6 Erase of dynamic arrays: each one becomes unallocated.
        Public Sub Erase6(ByRef A0 As Array, Optional ByRef A1 As Array = Nothing, Optional ByRef A2 As Array = Nothing,
                          Optional ByRef A3 As Array = Nothing, Optional ByRef A4 As Array = Nothing, Optional ByRef A5 As Array = Nothing,
                          Optional ByRef A6 As Array = Nothing, Optional ByRef A7 As Array = Nothing, Optional ByRef A8 As Array = Nothing,
                          Optional ByRef A9 As Array = Nothing)
            A0 = Nothing : A1 = Nothing : A2 = Nothing : A3 = Nothing : A4 = Nothing
            A5 = Nothing : A6 = Nothing : A7 = Nothing : A8 = Nothing : A9 = Nothing
        End Sub

        ' VB6 Erase of a fixed array: the elements go back to their empty values, the size stays.
        Public Sub ClearArray6(ByVal Arr As Array)
            If Arr IsNot Nothing Then Array.Clear(Arr, 0, Arr.Length)
        End Sub

    End Module

End Namespace
