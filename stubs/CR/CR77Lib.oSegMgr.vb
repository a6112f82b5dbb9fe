' Stand-in for CR77Lib.oSegMgr (maker's common library, data restriction of the user): level 0
' and users without branch or lotação limits see the whole company (0); profiles with lotações
' (SIS_PERFIL_LOTACAO) restrict to them (2), profiles with branches (SIS_PERFIL_FILIAL) to those (1).
Imports BD = CRStubs.BD

Namespace CR77Lib

    Public Module oSegMgrGlobal

        Public ReadOnly oSegMgr As New oSegMgrClasse

    End Module

    Public Class oSegMgrClasse

        Private mRestricao As Integer

        ' The restriction type of the last CR_TipoRestricao.
        Public ReadOnly Property CR_Restricao As Integer
            Get
                Return mRestricao
            End Get
        End Property

        Public Function CR_TipoRestricao(CodEmpresa As String) As Integer
            mRestricao = 0
            If CR77LibLogin.HSIS.UsrNivel <> 0 AndAlso BD.Conectado Then
                Dim sUsr As String = UCase(CR77LibLogin.HSIS.UsrNome)
                If BD.Existe("SELECT 1 FROM SIS_PERFIL_LOTACAO L, SIS_USUARIO_PERFIL U WHERE U.CodUsuario = ? AND L.CodPerfil = U.CodPerfil AND L.CodEmpresa = ?",
                             sUsr, CodEmpresa) Then
                    mRestricao = 2
                ElseIf BD.Existe("SELECT 1 FROM SIS_PERFIL_FILIAL F, SIS_USUARIO_PERFIL U WHERE U.CodUsuario = ? AND F.CodPerfil = U.CodPerfil AND F.CodEmpresa = ?",
                                 sUsr, CodEmpresa) Then
                    mRestricao = 1
                End If
            End If
            Return mRestricao
        End Function

    End Class

End Namespace
