' Stand-in for CRLibFAD80.crEnumFAD_TipoGEF (maker's parameter library): the parameter level given
' to CR77Lib.oFAD.CR_fGetParametrosSistema; the health module's parameters are kept per branch,
' the level the callers also pass as 2.
Namespace CRLibFAD80

    Public Enum crEnumFAD_TipoGEF
        SAU = 2
    End Enum

End Namespace
