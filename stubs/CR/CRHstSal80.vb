' Stand-in for CRHstSal80.CRHistoricoSalarial (the maker's salary-history library): the screens only hand it the connection and start it.
Namespace CRHstSal80

    Public Class CRHistoricoSalarial

        Public Property CR_iBDClasse As Integer
        Public Property CR_iBDConexao As ADODB.Connection

        ' True when it has an open connection to work on.
        Public Function CR_Inicializa() As Boolean
            Return CR_iBDConexao IsNot Nothing AndAlso CR_iBDConexao.State = ADODB.ObjectStateEnum.adStateOpen
        End Function

    End Class

End Namespace
