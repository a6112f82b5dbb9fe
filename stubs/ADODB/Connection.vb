' Stand-in for ADODB.Connection (ADO): opens a MySqlConnector connection to the MariaDB, runs statements, holds the transaction.
Imports MySqlConnector

Namespace ADODB

    Public Class Connection

        Private mCnx As MySqlConnection
        Private mTrans As MySqlTransaction

        Public Property ConnectionString As String = ""

        Public ReadOnly Property State As Integer
            Get
                Return If(mCnx Is Nothing, ObjectStateEnum.adStateClosed, ObjectStateEnum.adStateOpen)
            End Get
        End Property

        Public Sub Open(Optional ConnectionString As String = "", Optional UserID As String = "", Optional Password As String = "", Optional Options As Integer = -1)
            If mCnx IsNot Nothing Then Throw AdoError.Raise(3705)
            If ConnectionString <> "" Then Me.ConnectionString = ConnectionString
            Dim Builder As New MySqlConnectionStringBuilder(Me.ConnectionString)
            If UserID <> "" Then Builder.UserID = UserID
            If Password <> "" Then Builder.Password = Password
            ' Values come back as ADO gives them: TINYINT as a number, CHAR(36) as text, zero dates as NULL.
            Builder.TreatTinyAsBoolean = False
            Builder.GuidFormat = MySqlGuidFormat.None
            Builder.AllowZeroDateTime = False
            Builder.ConvertZeroDateTime = True
            Builder.AllowUserVariables = True
            ' The server runs with NO_BACKSLASH_ESCAPES: parameter text and bytes go without backslash escapes.
            Builder.NoBackslashEscapes = True
            Dim Cnx As New MySqlConnection(Builder.ConnectionString)
            Try
                Cnx.Open()
            Catch Ex As MySqlException
                Throw ProviderError(Ex)
            End Try
            mCnx = Cnx
        End Sub

        Public Sub Close()
            If mCnx Is Nothing Then Throw AdoError.Raise(3704)
            mTrans = Nothing
            mCnx.Dispose()
            mCnx = Nothing
        End Sub

        Public Function Execute(CommandText As String, Optional ByRef RecordsAffected As Object = Nothing, Optional Options As Integer = ExecuteOptionEnum.adOptionUnspecified) As Recordset
            Return Run(NewCommand(CommandText), RecordsAffected, Options, Nothing, 0)
        End Function

        Public Function BeginTrans() As Integer
            If mCnx Is Nothing Then Throw AdoError.Raise(3704)
            If mTrans IsNot Nothing Then Throw AdoError.Raise(3001)
            mTrans = mCnx.BeginTransaction()
            Return 1
        End Function

        Public Sub CommitTrans()
            If mTrans Is Nothing Then Throw AdoError.NoTransaction()
            Dim Trans = mTrans
            mTrans = Nothing
            Trans.Commit()
        End Sub

        Public Sub RollbackTrans()
            If mTrans Is Nothing Then Throw AdoError.NoTransaction()
            Dim Trans = mTrans
            mTrans = Nothing
            Trans.Rollback()
        End Sub

        ' A command on this connection, inside the open transaction if there is one.
        Friend Function NewCommand(Sql As String) As MySqlCommand
            If mCnx Is Nothing Then Throw AdoError.Raise(3709)
            Return New MySqlCommand(Sql, mCnx, mTrans)
        End Function

        ' Runs Cmd; rows go into Target (or a new Recordset), other statements give the count of rows affected.
        ' adExecuteNoRecords gives Nothing, as ADO does. One statement at a time: a connection shared with a
        ' background worker takes the threads' statements in turn, as COM serialises calls to ADO.
        Friend Function Run(Cmd As MySqlCommand, ByRef RecordsAffected As Object, Options As Integer, Target As Recordset, MaxRecords As Integer) As Recordset
            Dim Result = If(Target, New Recordset)
            Try
                SyncLock Me
                    Using Cmd
                        Using Reader = Cmd.ExecuteReader()
                            If Reader.FieldCount > 0 Then Result.Fill(Reader, MaxRecords)
                            Do While Reader.NextResult()
                            Loop
                            RecordsAffected = Reader.RecordsAffected
                        End Using
                    End Using
                End SyncLock
            Catch Ex As MySqlException
                Throw ProviderError(Ex)
            End Try
            If Options <> ExecuteOptionEnum.adOptionUnspecified AndAlso (Options And ExecuteOptionEnum.adExecuteNoRecords) <> 0 Then Return Nothing
            Return Result
        End Function

        ' A server error reaches the caller as ADO reports a provider's error: Err.Number &H80004005, the server's text.
        Private Shared Function ProviderError(Ex As MySqlException) As Exception
            Return New Runtime.InteropServices.COMException(Ex.Message, &H80004005)
        End Function

    End Class

End Namespace
