' Stand-in for ADODB.ConnectionClass (the interop's creatable class behind ADODB.Connection).
Namespace ADODB

    Public Class ConnectionClass
        Inherits Connection
    End Class

End Namespace
