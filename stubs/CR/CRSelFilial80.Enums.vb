' Stand-in for CRSelFilial80's enum (the maker's branch selector library): how CR_Carrega loads the branches.
Namespace CRSelFilial80

    Public Enum crEnumFilialModoCarga
        crFILIAL_AcessoUsuario = 1
    End Enum

End Namespace
