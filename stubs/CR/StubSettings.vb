' Stand-in for the maker's configuration store read by CR_f77BuscaConfiguracao: the one settings
' file of the program (Saude.ini beside the program, or the file named by SAUDE_INI), plain
' Key=Value lines, ';' and '[' lines ignored, keys case-insensitive.
Imports System.IO

Namespace CRStubs

    Friend Module StubSettings

        Private mValores As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
        Private mCarregado As Boolean

        Friend ReadOnly Property Arquivo As String
            Get
                Dim sEnv As String = Environment.GetEnvironmentVariable("SAUDE_INI")
                If Not String.IsNullOrEmpty(sEnv) Then Return sEnv
                Return Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Saude.ini")
            End Get
        End Property

        ' Reads the file again; False when it is missing or unreadable.
        Friend Function Load() As Boolean
            mValores.Clear()
            mCarregado = False
            If Not File.Exists(Arquivo) Then Return False
            Try
                For Each sLinha As String In File.ReadAllLines(Arquivo)
                    Dim s As String = sLinha.Trim()
                    If s = "" OrElse s.StartsWith(";") OrElse s.StartsWith("[") Then Continue For
                    Dim p As Integer = s.IndexOf("="c)
                    If p <= 0 Then Continue For
                    mValores(s.Substring(0, p).Trim()) = s.Substring(p + 1).Trim()
                Next
            Catch ex As IOException
                Return False
            Catch ex As UnauthorizedAccessException
                Return False
            End Try
            mCarregado = True
            Return True
        End Function

        Private Function Valor(sChave As String, sPadrao As String) As String
            If Not mCarregado Then Load()
            Dim s As String = Nothing
            If mValores.TryGetValue(sChave, s) AndAlso s <> "" Then Return s
            Return sPadrao
        End Function

        ' A relative folder is taken under the program's folder; the folder is created on demand.
        Private Function Pasta(sChave As String, sPadrao As String) As String
            Dim s As String = Valor(sChave, sPadrao)
            If Not Path.IsPathRooted(s) Then s = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, s)
            Directory.CreateDirectory(s)
            Return s
        End Function

        Friend ReadOnly Property Servidor As String
            Get
                Return Valor("Servidor", "127.0.0.1")
            End Get
        End Property

        Friend ReadOnly Property Porta As Integer
            Get
                Return CInt(Val(Valor("Porta", "3317")))
            End Get
        End Property

        Friend ReadOnly Property BancoDados As String
            Get
                Return Valor("BancoDados", "saude")
            End Get
        End Property

        Friend ReadOnly Property Usuario As String
            Get
                Return Valor("Usuario", "saude")
            End Get
        End Property

        Friend ReadOnly Property Senha As String
            Get
                Return Valor("Senha", "")
            End Get
        End Property

        Friend ReadOnly Property UsuarioLogin As String
            Get
                Return Valor("UsuarioLogin", "")
            End Get
        End Property

        Friend ReadOnly Property SenhaLogin As String
            Get
                Return Valor("SenhaLogin", "")
            End Get
        End Property

        Friend ReadOnly Property PastaRelatorios As String
            Get
                Return Pasta("PastaRelatorios", "relatorios")
            End Get
        End Property

        Friend ReadOnly Property PastaEmail As String
            Get
                Return Pasta("PastaEmail", "saida_email")
            End Get
        End Property

        Friend ReadOnly Property CustomID As String
            Get
                Return Valor("CustomID", "0")
            End Get
        End Property

        Friend ReadOnly Property ConnectionString As String
            Get
                Dim b As New MySqlConnector.MySqlConnectionStringBuilder()
                b.Server = Servidor
                b.Port = CUInt(Porta)
                b.Database = BancoDados
                b.UserID = Usuario
                b.Password = Senha
                Return b.ConnectionString & ";AllowUserVariables=True;ConvertZeroDateTime=True;AllowZeroDateTime=False" &
                       ";SslMode=None;AllowPublicKeyRetrieval=True;CharacterSet=utf8mb4"
            End Get
        End Property

    End Module

End Namespace
