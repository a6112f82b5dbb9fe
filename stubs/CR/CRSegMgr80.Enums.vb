' Stand-in for the enums of CRSegMgr80 (maker's security library) used with RecursoSistema: the
' kind of search of BuscaRecurso/BuscaProximo and the state of Retorno.
Namespace CRSegMgr80

    Public Enum crEnumModoBusca
        crBuscaTotal = 0
    End Enum

    Public Enum crEnumDBRetorno
        crDBOK = 0
        crDBEOF = 1
        crDBErro = 2
    End Enum

End Namespace
