' Stand-in for CRRegMgr80.crEnumTipoHKEY (maker's registry manager): the registry root of
' CRRegistry.CR_HKEY (the callers also pass 1 for the current user).
Namespace CRRegMgr80

    Public Enum crEnumTipoHKEY
        crHKEY_CURRENT_USER = 1
        HKEY_CURRENT_USER = 1
        crHKEY_LOCAL_MACHINE = 2
        HKEY_LOCAL_MACHINE = 2
    End Enum

End Namespace
