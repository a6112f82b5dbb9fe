' Stand-in for CR77LibLogin.oLogin (maker's login library, users): the users of SIS_USUARIO with
' their SHA-256 password digests, level, level privileges and limits; the internal logins of the
' running program (unlock, doctor's field) and the password change.
Imports System.Security.Cryptography
Imports System.Text
Imports BD = CRStubs.BD

Namespace CR77LibLogin

    Public Module oLoginGlobal

        Public ReadOnly oLogin As New oLoginClasse

    End Module

    ' One user row of SIS_USUARIO.
    Friend Class UsuarioBD
        Friend CodUsuario As String
        Friend NomeCompleto As String
        Friend Nivel As Short
        Friend NomeNivel As String
        Friend PrivilegioNivel As String
        Friend TempoMaxInatividade As Integer
        Friend HoraRestrita As Boolean
    End Class

    Public Class oLoginClasse

        ' The user, when the password matches and the user is not blocked; else Nothing.
        Friend Shared Function Autentica(sUsuario As String, sSenha As String) As UsuarioBD
            Dim rs As ADODB.Recordset = BD.Consulta("SELECT CodUsuario, NomeCompleto, Nivel, NomeNivel, PrivilegioNivel, TempoMaxInatividade, HoraInicio " &
                                                    "FROM SIS_USUARIO WHERE CodUsuario = ? AND Senha = ? AND Bloqueado = 0",
                                                    UCase(Trim(sUsuario)), Digest(sSenha))
            Dim u As UsuarioBD = Nothing
            If Not rs.EOF Then
                u = New UsuarioBD With {
                    .CodUsuario = BD.Campo(rs, "CodUsuario"),
                    .NomeCompleto = BD.Campo(rs, "NomeCompleto"),
                    .Nivel = CShort(Val(BD.Campo(rs, "Nivel"))),
                    .NomeNivel = BD.Campo(rs, "NomeNivel"),
                    .PrivilegioNivel = BD.Campo(rs, "PrivilegioNivel"),
                    .TempoMaxInatividade = CInt(Val(BD.Campo(rs, "TempoMaxInatividade"))),
                    .HoraRestrita = BD.Campo(rs, "HoraInicio") <> ""}
            End If
            rs.Close()
            Return u
        End Function

        Private Shared Function Digest(sSenha As String) As String
            Using sha As SHA256 = SHA256.Create()
                Return String.Concat(sha.ComputeHash(Encoding.UTF8.GetBytes(If(sSenha, ""))).Select(Function(b) b.ToString("x2")))
            End Using
        End Function

        ' The stored form of a password (SHA-256, hexadecimal).
        Public Function CR_EncriptaSenha(Senha As Object) As String
            Return Digest(CStr(If(Senha, "")))
        End Function

        ' Password rule: 6 to 10 characters with letters and digits.
        Public Function CR_ValidaSenha(Senha As Object) As Boolean
            Dim s As String = CStr(If(Senha, ""))
            Return s.Length >= 6 AndAlso s.Length <= 10 AndAlso s.Any(AddressOf Char.IsLetter) AndAlso s.Any(AddressOf Char.IsDigit)
        End Function

        ' Asks the user's password again (unlock): the user's profile, or Nothing.
        Public Function CR_LoginInterno(UsrNome As Object) As CRLgnMgr80.CRPerfil
            Return LoginInterno(CStr(If(UsrNome, "")), True)
        End Function

        ' Asks for a user and password (offering UsrNome): the profile of whoever logged in.
        Public Function CR_LoginInternoFlexivel(UsrNome As Object) As CRLgnMgr80.CRPerfil
            Return LoginInterno(CStr(If(UsrNome, "")), False)
        End Function

        Private Function LoginInterno(sUsuario As String, bUsuarioFixo As Boolean) As CRLgnMgr80.CRPerfil
            Dim v() As String = FormLogin.Pede("Identificação do Usuário", UCase(Trim(sUsuario)), "", False, bUsuarioFixo AndAlso sUsuario <> "")
            If v Is Nothing Then Return Nothing
            Dim u As UsuarioBD = Autentica(v(0), v(1))
            If u Is Nothing Then
                CRStubs.DialogAnswers.Mostra("Usuário ou senha inválidos!", MsgBoxStyle.Critical, "Login")
                Return Nothing
            End If
            Dim p As New CRLgnMgr80.CRPerfil
            p.CR_UserID = u.CodUsuario
            p.CR_UserNivel = u.Nivel
            p.CR_UserNomeNivel = u.NomeNivel
            p.CR_UserPrivilegioNivel = u.PrivilegioNivel
            Return p
        End Function

        ' Changes the user's password after checking the current one.
        Public Function CR_TrocaSenha(UsrNome As Object) As Boolean
            Dim sUsuario As String = UCase(Trim(CStr(If(UsrNome, ""))))
            Dim v() As String = FormLogin.Pede("Troca de Senha", "", "", True, False)
            If v Is Nothing Then Return False
            If Autentica(sUsuario, v(0)) Is Nothing Then
                CRStubs.DialogAnswers.Mostra("Senha atual inválida!", MsgBoxStyle.Critical, "Troca de Senha")
                Return False
            End If
            If Not CR_ValidaSenha(v(1)) Then
                CR77Lib.oErr.CR_Msg(1021, MsgBoxStyle.Critical, "Troca de Senha")
                Return False
            End If
            BD.Executa("UPDATE SIS_USUARIO SET Senha = ? WHERE CodUsuario = ?", Digest(v(1)), sUsuario)
            CRStubs.DialogAnswers.Mostra("Senha alterada.", MsgBoxStyle.Information, "Troca de Senha")
            Return True
        End Function

    End Class

End Namespace
