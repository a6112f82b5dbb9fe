' Stand-in for VBLibrary.VB6SpecialMethods (VB6 migration runtime): ByVal6 passes a copy of a value where VB6 wrote (expr) or ByVal, so a ByRef parameter cannot write back.
Namespace VBLibrary

    Public Module VB6SpecialMethods

        Public Function ByVal6(Of T)(ByVal Value As T) As T
            Return Value
        End Function

    End Module

End Namespace
