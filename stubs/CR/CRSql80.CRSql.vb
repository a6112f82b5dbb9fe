' Stand-in for CRSql80.CRSql (maker's SQL translator class): the callers only get instances from
' CR77Lib.oSQL (which converts to this type) and use the same contract: CR_Traduz translates the
' marked SQL through CR77Lib.oSQL, and this object keeps that call's CR_SQLGerado and CR_MsgErro.
Namespace CRSql80

    Public Class CRSql

        Private mSQLGerado As String = ""
        Private mMsgErro As String = ""

        Public ReadOnly Property CR_SQLGerado As String
            Get
                Return mSQLGerado
            End Get
        End Property

        Public ReadOnly Property CR_MsgErro As String
            Get
                Return mMsgErro
            End Get
        End Property

        Public Function CR_Traduz(SQL As String, Optional Nativo As Boolean = False) As Boolean
            Dim b As Boolean = CR77Lib.oSQL.CR_Traduz(SQL, Nativo)
            mSQLGerado = CR77Lib.oSQL.CR_SQLGerado
            mMsgErro = CR77Lib.oSQL.CR_MsgErro
            Return b
        End Function

    End Class

End Namespace
