' Stand-in for CRConst (maker's shared constants): the "no" value of the 0/1 flag columns.
Namespace CRConst

    Public Module Constantes

        Public Const cBitNao As Short = 0

    End Module

End Namespace
