' Stand-in for CRCnxMgr80.crEnumBDClasse (maker's connection manager): the database class kept in
' CR77LibLogin.HSIS.BDClasse, as the code's literal tests use it (0 Access, 1 Oracle, 2 to 4 SQL
' Server; the MariaDB connection reports 3 and takes the standard-SQL branches).
Namespace CRCnxMgr80

    Public Enum crEnumBDClasse
        bdcdAccess97 = 0
        bdcdOracle90 = 1
        bdcdMSSQLServer = 2
        bdcdMSSQLServer7 = 3
        bdcdMSSQLServer2000 = 4
    End Enum

End Namespace
