' Stand-in for CRRelMgr80.oCRUsrRestrictAcesso (maker's report manager, the user's access
' restriction for special reports): CR_Inicializa succeeds when it has an open connection and a
' user code, which is what the dialog needs before it hands the connection on.
Namespace CRRelMgr80

    Public Class oCRUsrRestrictAcesso

        Public Property BD As ADODB.Connection
        Public Property CR_iUsrCodigo As String = ""
        Public Property CR_iUsrNivel As Integer

        Public Function CR_Inicializa() As Boolean
            Return BD IsNot Nothing AndAlso BD.State = ADODB.ObjectStateEnum.adStateOpen AndAlso Trim(CR_iUsrCodigo) <> ""
        End Function

    End Class

End Namespace
