' Stand-in for ADODB.Command (ADO): CommandText with ? placeholders filled by the Parameters in order, run on its ActiveConnection.
Namespace ADODB

    Public Class Command

        Public Property ActiveConnection As Connection
        Public Property CommandText As String = ""
        Public Property CommandType As CommandTypeEnum = CommandTypeEnum.adCmdUnknown
        Public Property Prepared As Boolean
        Public ReadOnly Property Parameters As New Parameters

        ' ADO's Let form: a Connection, or a connection string for a connection of the command's own.
        Public Sub let_ActiveConnection(Value As Object)
            If TypeOf Value Is Connection OrElse Value Is Nothing Then
                ActiveConnection = Value
            Else
                Dim Cnx As New Connection
                Cnx.Open(CStr(Value))
                ActiveConnection = Cnx
            End If
        End Sub

        Public Function CreateParameter(Optional Name As String = "", Optional Type As DataTypeEnum = DataTypeEnum.adEmpty,
                                        Optional Direction As ParameterDirectionEnum = ParameterDirectionEnum.adParamInput,
                                        Optional Size As Integer = 0, Optional Value As Object = Nothing) As Parameter
            Return New Parameter With {.Name = Name, .Type = Type, .Direction = Direction, .Size = Size, .Value = Value}
        End Function

        ' Parameters, when given as an array, replace the values of the appended parameters in order.
        Public Function Execute(Optional ByRef RecordsAffected As Object = Nothing, Optional ByRef Parameters As Object = Nothing,
                                Optional Options As Integer = ExecuteOptionEnum.adOptionUnspecified) As Recordset
            If ActiveConnection Is Nothing Then Throw AdoError.Raise(3709)
            Dim Cmd = ActiveConnection.NewCommand(CommandText)
            Dim Values = TryCast(Parameters, Array)
            For I = 0 To Me.Parameters.Count - 1
                Dim Param = Me.Parameters(I)
                If Values IsNot Nothing AndAlso I < Values.Length Then Param.Value = Values.GetValue(I)
                ' Unnamed parameters take the ? placeholders in order.
                Cmd.Parameters.Add(New MySqlConnector.MySqlParameter With {.Value = Param.DbValue()})
            Next
            Return ActiveConnection.Run(Cmd, RecordsAffected, Options, Nothing, 0)
        End Function

    End Class

End Namespace
