' Stand-in for CRRelMgr80.CRSubRelatorio (maker's report manager): a subreport given to
' CRGerenciadorRelatorios.AddSubRelatorio with its formulas (a Collection of CRObjeto) and its
' selection formula.
Namespace CRRelMgr80

    Public Class CRSubRelatorio

        Public Property Nome As String = ""
        Public Property Formulas As Collection
        Public Property SeletionFormula As String = ""

    End Class

End Namespace
