' Stand-in for CRLgnMgr80.CRPerfil (maker's login library): the profile of a user who has just
' logged in, as CR77LibLogin.oLogin's internal logins return it (ID, level, level name, the
' level's 4-character privilege string). The login fills it; the screens read it.
Namespace CRLgnMgr80

    Public Class CRPerfil

        Public Property CR_UserID As String = ""
        Public Property CR_UserNivel As Integer
        Public Property CR_UserNomeNivel As String = ""
        Public Property CR_UserPrivilegioNivel As String = ""

    End Class

End Namespace
