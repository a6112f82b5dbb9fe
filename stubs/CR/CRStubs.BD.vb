' Stand-in helper of the maker's common library data access: the library's own queries, run on
' the session connection (HSIS.BDConexao) through ADODB.Command with "?" parameters.
Namespace CRStubs

    Friend Module BD

        Friend ReadOnly Property Conectado As Boolean
            Get
                Dim cn As ADODB.Connection = CR77LibLogin.HSIS.BDConexao
                Return cn IsNot Nothing AndAlso cn.State = ADODB.ObjectStateEnum.adStateOpen
            End Get
        End Property

        Private Function Comando(sSQL As String, vValores() As Object) As ADODB.Command
            Dim cmd As New ADODB.Command
            cmd.ActiveConnection = CR77LibLogin.HSIS.BDConexao
            cmd.CommandType = ADODB.CommandTypeEnum.adCmdText
            cmd.CommandText = sSQL
            For i As Integer = 0 To vValores.Length - 1
                Dim v As Object = vValores(i)
                Dim p As ADODB.Parameter
                If v Is Nothing OrElse TypeOf v Is DBNull Then
                    p = cmd.CreateParameter("p" & i, ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 1, DBNull.Value)
                ElseIf TypeOf v Is Integer OrElse TypeOf v Is Short OrElse TypeOf v Is Long OrElse TypeOf v Is Byte OrElse TypeOf v Is Boolean Then
                    p = cmd.CreateParameter("p" & i, ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, 4, CInt(v))
                ElseIf TypeOf v Is Double OrElse TypeOf v Is Single OrElse TypeOf v Is Decimal Then
                    p = cmd.CreateParameter("p" & i, ADODB.DataTypeEnum.adDouble, ADODB.ParameterDirectionEnum.adParamInput, 8, CDbl(v))
                ElseIf TypeOf v Is Date Then
                    p = cmd.CreateParameter("p" & i, ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 19,
                                            CDate(v).ToString("yyyy-MM-dd HH:mm:ss", Globalization.CultureInfo.InvariantCulture))
                Else
                    Dim s As String = CStr(v)
                    p = cmd.CreateParameter("p" & i, ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, Math.Max(1, s.Length), s)
                End If
                cmd.Parameters.Append(p)
            Next
            Return cmd
        End Function

        ' A SELECT with "?" placeholders, one value per placeholder in order.
        Friend Function Consulta(sSQL As String, ParamArray vValores() As Object) As ADODB.Recordset
            Return Comando(sSQL, vValores).Execute()
        End Function

        Friend Sub Executa(sSQL As String, ParamArray vValores() As Object)
            Comando(sSQL, vValores).Execute()
        End Sub

        ' First column of the first row, or Nothing when there is no row, the value is NULL or
        ' the session has no open connection.
        Friend Function Escalar(sSQL As String, ParamArray vValores() As Object) As Object
            If Not Conectado Then Return Nothing
            Dim rs As ADODB.Recordset = Comando(sSQL, vValores).Execute()
            Dim v As Object = Nothing
            If Not rs.EOF Then v = rs.Fields(0).Value
            rs.Close()
            If TypeOf v Is DBNull Then Return Nothing
            Return v
        End Function

        ' Text of a lookup: "" for no row or NULL.
        Friend Function Texto(sSQL As String, ParamArray vValores() As Object) As String
            Dim v As Object = Escalar(sSQL, vValores)
            If v Is Nothing Then Return ""
            Return CStr(v)
        End Function

        Friend Function Existe(sSQL As String, ParamArray vValores() As Object) As Boolean
            If Not Conectado Then Return False
            Dim rs As ADODB.Recordset = Comando(sSQL, vValores).Execute()
            Dim b As Boolean = Not rs.EOF
            rs.Close()
            Return b
        End Function

        ' A recordset value as text ("" for NULL).
        Friend Function Campo(rs As ADODB.Recordset, sNome As String) As String
            Dim v As Object = rs.Fields(sNome).Value
            If v Is Nothing OrElse TypeOf v Is DBNull Then Return ""
            Return CStr(v)
        End Function

    End Module

End Namespace
