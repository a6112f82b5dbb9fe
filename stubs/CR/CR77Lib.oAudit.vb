' Stand-in for CR77Lib.oAudit (maker's common library, audit trail): each CR_Registra writes one
' row to SIS_AUDITORIA (time, user, company, module, station, text) while the session keeps a
' trail (HSIS.GeraTrilha).
Namespace CR77Lib

    Public Module oAuditGlobal

        Public ReadOnly oAudit As New oAuditClasse

    End Module

    Public Class oAuditClasse

        Public WriteOnly Property CR_aCodEmpresa As String
            Set(value As String)
                mCodEmpresa = value
            End Set
        End Property
        Private mCodEmpresa As String

        Public WriteOnly Property CR_aUserID As String
            Set(value As String)
                mUserID = value
            End Set
        End Property
        Private mUserID As String

        Public Sub CR_Registra(Texto As String)
            If Not CR77LibLogin.HSIS.GeraTrilha OrElse Not CRStubs.BD.Conectado Then Exit Sub
            CRStubs.BD.Executa("INSERT INTO SIS_AUDITORIA (DataHora, CodUsuario, CodEmpresa, NroModulo, NomeEstacao, Texto) VALUES (?, ?, ?, ?, ?, ?)",
                               Now, If(mUserID, UCase(CR77LibLogin.HSIS.UsrNome)), If(mCodEmpresa, CR77LibLogin.HSIS.CodEmpresa),
                               CR77LibLogin.HSIS.NroModulo, CR77LibLogin.HSIS.NomeEstacao, Left(Texto, 255))
        End Sub

    End Class

End Namespace
