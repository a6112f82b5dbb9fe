' Stand-in for CRRelMgr80.CRObjeto (maker's report manager): one named formula of a subreport,
' held in CRSubRelatorio.Formulas.
Namespace CRRelMgr80

    Public Class CRObjeto

        Public Property Nome As String = ""
        Public Property Valor As Object = ""

    End Class

End Namespace
