' Stand-in for the module-level members of CR77LibLogin (maker's login library): the login data
' given on the command line (HConexLoginAtivo), the connection hand-over (SetaConexao), the
' session's inactivity lock settings and the database-class constants the screens compare with
' HSIS.BDClasse. In every family of constants the member whose branch is standard SQL has the
' value 3, the class this stand-in reports for MariaDB.
Namespace CR77LibLogin

    Public Class ConexLoginAtivo
        Public FonteDados As String = ""
        Public NroEstacao As Short
        Public UserID As String = ""
        Public UsrNivel As Short
        Public CodEmpresa As String = ""
    End Class

    Public Enum crEnumClasseBanco
        crVB6ADO_Access = 0
        crVB6ADO_Oracle = 1
        crVB6ADO_SQLSVR2000 = 2
        crVB6ADO_SQLSVR2005 = 3
        crVB6ADO_SQLSVR2008 = 4
        crVB6ADO_SQLSRV2012 = 5
    End Enum

    Public Enum enumTipoClasseADO
        clsADOAccess = 0
        clsADOOracle = 1
        clsADOSQLServer = 3
    End Enum

    Public Module CR77LibLoginGlobal

        ' Filled by O_Main from the command line (\source\station\user\level) before the login.
        Public ReadOnly HConexLoginAtivo As New ConexLoginAtivo

        Public Const crBDClasseAccess As Short = 0
        Public Const crBDClasseOracle As Short = 1
        Public Const crBDClasseSQLServer As Short = 2
        Public Const crBDClasseInformix As Short = 3
        Public Const crBDClasseSybase As Short = 4

        Public Const crAccess As Short = 0
        Public Const crOracle As Short = 1
        Public Const crSQLServer As Short = 2
        Public Const crPostgres As Short = 3
        Public Const crInformix As Short = 4

        ' Inactivity lock of the main window: minutes without input before the lock (0: never),
        ' restricted hours in force (1), lock state and the idle seconds when it was set.
        Public I_TempoMaxInatividade As Integer
        Public I_RestricaoHorario As Integer
        Public I_ModBloqInatRestAcesso As Boolean
        Public I_TempoAnterior As Integer

        ' Version of the licence in use, as the licence check reports it (the stand-in refuses
        ' every licence, so it stays empty).
        Public gVersaoLicenca As String = ""

        ' Hands the session connection to an object of the caller.
        Public Sub SetaConexao(ByRef Conexao As ADODB.Connection)
            Conexao = HSIS.BDConexao
        End Sub

    End Module

End Namespace
