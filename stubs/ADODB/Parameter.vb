' Stand-in for ADODB.Parameter (ADO): a typed input value; AppendChunk adds bytes (or text) to it.
Namespace ADODB

    Public Class Parameter

        Public Property Name As String = ""
        Public Property Type As DataTypeEnum
        ''' <summary>
        ''' Direction is only stored here: Command.Execute sends every parameter as an input and
        ''' never writes a value back, whereas ADO fills Value of output and return-value parameters
        ''' after the call.
        ''' </summary>
        Public Property Direction As ParameterDirectionEnum = ParameterDirectionEnum.adParamInput
        Public Property Size As Integer
        Public Property Value As Object

        Public Sub AppendChunk(Data As Object)
            If Value Is Nothing OrElse IsDBNull(Value) Then
                Value = If(TypeOf Data Is Byte(), CType(Data, Byte()).Clone(), Data)
            ElseIf TypeOf Value Is Byte() Then
                Value = CType(Value, Byte()).Concat(CType(Data, Byte())).ToArray()
            Else
                Value = CStr(Value) & CStr(Data)
            End If
        End Sub

        ' The value converted to the parameter's type, as ADO converts it before sending.
        Friend Function DbValue() As Object
            If Value Is Nothing OrElse IsDBNull(Value) Then Return DBNull.Value
            Select Case Type
                Case DataTypeEnum.adTinyInt, DataTypeEnum.adSmallInt, DataTypeEnum.adInteger, DataTypeEnum.adBigInt,
                     DataTypeEnum.adUnsignedTinyInt, DataTypeEnum.adUnsignedSmallInt, DataTypeEnum.adUnsignedInt, DataTypeEnum.adUnsignedBigInt
                    Return CLng(Value)
                Case DataTypeEnum.adSingle, DataTypeEnum.adDouble
                    Return CDbl(Value)
                Case DataTypeEnum.adCurrency, DataTypeEnum.adDecimal, DataTypeEnum.adNumeric
                    Return CDec(Value)
                Case DataTypeEnum.adBoolean
                    Return CBool(Value)
                Case DataTypeEnum.adDate, DataTypeEnum.adDBDate, DataTypeEnum.adDBTimeStamp
                    Return AdoValues.ToDate(Value)
                Case DataTypeEnum.adChar, DataTypeEnum.adVarChar, DataTypeEnum.adLongVarChar, DataTypeEnum.adWChar,
                     DataTypeEnum.adVarWChar, DataTypeEnum.adLongVarWChar, DataTypeEnum.adBSTR
                    Return CStr(Value)
                Case Else
                    Return Value
            End Select
        End Function

    End Class

End Namespace
