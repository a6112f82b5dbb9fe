' Stand-in for CRACMD (maker's report command constants): the default destination of
' CRGerenciadorRelatorios.Action, the screen.
Namespace CRACMD

    Public Module Constantes

        Public Const CRDESTINO As Integer = CRRelMgr80.RptDestinoTipo.rptJanela

    End Module

End Namespace
