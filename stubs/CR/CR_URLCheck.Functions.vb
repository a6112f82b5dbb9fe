' Stand-in for CR_URLCheck.Functions (maker's helper library): the status the data objects'
' Retorno takes when a read found its row.
Namespace CR_URLCheck

    Public Module Functions

        Public Const ES_OK As Integer = 0

    End Module

End Namespace
