' Stand-in for ADO's value handling: column types as DataTypeEnum, values read back as ADO gives them, comparisons for Filter and Sort.
Imports System.Globalization

Namespace ADODB

    Friend Module AdoValues

        Private ReadOnly Brasil As New CultureInfo("pt-BR")

        ' TEXT and BLOB columns (65535 bytes or more) are the Long types.
        Friend Function AdoType(NetType As Type, DbName As String, Size As Integer) As DataTypeEnum
            Select Case NetType
                Case GetType(String) : Return If(Size >= 65535, DataTypeEnum.adLongVarChar, DataTypeEnum.adVarChar)
                Case GetType(Byte()) : Return If(Size >= 65535, DataTypeEnum.adLongVarBinary, DataTypeEnum.adVarBinary)
                Case GetType(Short) : Return DataTypeEnum.adSmallInt
                Case GetType(Integer) : Return DataTypeEnum.adInteger
                Case GetType(Long) : Return DataTypeEnum.adBigInt
                Case GetType(SByte) : Return DataTypeEnum.adTinyInt
                Case GetType(Byte) : Return DataTypeEnum.adUnsignedTinyInt
                Case GetType(UShort) : Return DataTypeEnum.adUnsignedSmallInt
                Case GetType(UInteger) : Return DataTypeEnum.adUnsignedInt
                Case GetType(ULong) : Return DataTypeEnum.adUnsignedBigInt
                Case GetType(Single) : Return DataTypeEnum.adSingle
                Case GetType(Double) : Return DataTypeEnum.adDouble
                Case GetType(Decimal) : Return DataTypeEnum.adNumeric
                Case GetType(Boolean) : Return DataTypeEnum.adBoolean
                Case GetType(TimeSpan) : Return DataTypeEnum.adDBTime
                Case GetType(Date) : Return If(UCase(DbName) = "DATE", DataTypeEnum.adDBDate, DataTypeEnum.adDBTimeStamp)
                Case Else : Return DataTypeEnum.adVariant
            End Select
        End Function

        ' A zero date is NULL; a TIME of day is a Date holding only the time, as ADO gives it.
        Friend Function FromDb(Value As Object) As Object
            If TypeOf Value Is Date AndAlso CDate(Value) = Date.MinValue Then Return DBNull.Value
            If TypeOf Value Is TimeSpan Then
                Dim Time = CType(Value, TimeSpan)
                If Time >= TimeSpan.Zero AndAlso Time < TimeSpan.FromDays(1) Then Return Date.MinValue.Add(Time)
            End If
            Return Value
        End Function

        ' Text dates are read the program's way (dd/mm/yyyy); ISO dates pass too.
        Friend Function ToDate(Value As Object) As Date
            If TypeOf Value Is String Then Return Date.Parse(CStr(Value), Brasil)
            Return CDate(Value)
        End Function

        Friend Function IsNumber(Value As Object) As Boolean
            Select Case Type.GetTypeCode(Value.GetType())
                Case TypeCode.Byte, TypeCode.SByte, TypeCode.Int16, TypeCode.UInt16, TypeCode.Int32, TypeCode.UInt32,
                     TypeCode.Int64, TypeCode.UInt64, TypeCode.Single, TypeCode.Double, TypeCode.Decimal
                    Return True
            End Select
            Return False
        End Function

        ' NULL sorts first; numbers and dates by value, text without regard to case.
        Friend Function Compare(A As Object, B As Object) As Integer
            Dim NullA = A Is Nothing OrElse IsDBNull(A), NullB = B Is Nothing OrElse IsDBNull(B)
            If NullA OrElse NullB Then Return If(NullA, If(NullB, 0, -1), 1)
            If IsNumber(A) AndAlso (IsNumber(B) OrElse IsNumeric(B)) Then Return CDbl(A).CompareTo(CDbl(B))
            If TypeOf A Is Date Then Return CDate(A).CompareTo(ToDate(B))
            Return String.Compare(CStr(A), CStr(B), StringComparison.CurrentCultureIgnoreCase)
        End Function

    End Module

End Namespace
