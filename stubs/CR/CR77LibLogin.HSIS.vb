' Stand-in for CR77LibLogin.HSIS (maker's login library, session state): the open connection, the
' database class, the user, the company and the folders of the session, filled by the start chain
' (CR_f77BuscaConfiguracao … CR_f77BootUp) and the company choice.
Namespace CR77LibLogin

    Public Module HSIS

        ' The one ADODB connection of the program (CR_f77AbreConexao).
        Public Property BDConexao As ADODB.Connection
        ' Database class: 3, the standard-SQL class (MariaDB).
        Public Property BDClasse As Short
            Get
                Return mBDClasse
            End Get
            Friend Set(value As Short)
                mBDClasse = value
            End Set
        End Property
        Private mBDClasse As Short = -1
        Public ReadOnly Property BDCnxString As String
            Get
                Return CRStubs.StubSettings.ConnectionString
            End Get
        End Property

        Public Property CodEmpresa As String = ""
        Public Property NomeEmpresa As String = ""
        Public Property UsrNome As String = ""
        Public Property UsrNivel As Short
        Public Property UsrPrivilegioNivel As String = "0000"
        Public WriteOnly Property UsrNomeNivel As String
            Set(value As String)
                mUsrNomeNivel = value
            End Set
        End Property
        Friend mUsrNomeNivel As String = ""

        Public Property NroModulo As Integer
        Public Property VERSAO As String = ""
        Public WriteOnly Property NroChaveModKey As Integer
            Set(value As Integer)
                mNroChaveModKey = value
            End Set
        End Property
        Friend mNroChaveModKey As Integer
        Public Property MostraTituloTBar As Boolean = True

        ' Customer id of the installation (settings file), e.g. "CST0068"; "0" for none.
        Public ReadOnly Property CustomID As String
            Get
                Return mCustomID
            End Get
        End Property
        Friend mCustomID As String = "0"

        Public ReadOnly Property NroEstacao As Short
            Get
                Return HConexLoginAtivo.NroEstacao
            End Get
        End Property
        Public ReadOnly Property NomeEstacao As String
            Get
                Return Environment.MachineName
            End Get
        End Property

        ' Folder for the program's temporary and exported files, with no trailing separator.
        Public ReadOnly Property DiretorioTemp As String
            Get
                Dim s As String = IO.Path.Combine(IO.Path.GetTempPath(), "saude")
                IO.Directory.CreateDirectory(s)
                Return s
            End Get
        End Property
        ' No drive letters here: ChDrive("") leaves the current folder as it is.
        Public ReadOnly Property Drive As String
            Get
                Return ""
            End Get
        End Property

        ' The session keeps an audit trail (SIS_AUDITORIA).
        Public ReadOnly Property GeraTrilha As Boolean
            Get
                Return mGeraTrilha
            End Get
        End Property
        Friend mGeraTrilha As Boolean = True

        ' The session is a candidate's (recruitment) rather than a user's: never in this module.
        Public ReadOnly Property IndCandidato As Boolean
            Get
                Return False
            End Get
        End Property

    End Module

End Namespace
