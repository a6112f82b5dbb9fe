' Stand-in for CR77Lib.CR_oRegConexao (maker's common library, connection record): the data
' source, user and password of the settings file, handed to the report stand-in's LogOnServer.
Namespace CR77Lib

    Public Module CR_oRegConexaoGlobal

        Public ReadOnly CR_oRegConexao As New CR_oRegConexaoClasse

    End Module

    Public Class CR_oRegConexaoClasse

        Public ReadOnly Property FonteDados As String
            Get
                Return CRStubs.StubSettings.Servidor & ":" & CRStubs.StubSettings.Porta & "/" & CRStubs.StubSettings.BancoDados
            End Get
        End Property

        Public ReadOnly Property UserID As String
            Get
                Return CRStubs.StubSettings.Usuario
            End Get
        End Property

        Public ReadOnly Property UserPWD As String
            Get
                Return CRStubs.StubSettings.Senha
            End Get
        End Property

    End Class

End Namespace
