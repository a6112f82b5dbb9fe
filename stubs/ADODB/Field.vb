' Stand-in for ADODB.Field (ADO): one column of a Recordset; Value is the current row's (DBNull for NULL).
Namespace ADODB

    Public Class Field

        Private ReadOnly mRecordset As Recordset
        Private ReadOnly mIndex As Integer

        Friend Sub New(Owner As Recordset, Index As Integer)
            mRecordset = Owner
            mIndex = Index
        End Sub

        Public ReadOnly Property Name As String
            Get
                Return mRecordset.Names(mIndex)
            End Get
        End Property

        ''' <summary>
        ''' Read-only in this stub, unlike ADO, where Field.Value can also be set to change the
        ''' current row.
        ''' </summary>
        Public ReadOnly Property Value As Object
            Get
                Return mRecordset.CurrentValue(mIndex)
            End Get
        End Property

        Public ReadOnly Property Type As DataTypeEnum
            Get
                Return mRecordset.Types(mIndex)
            End Get
        End Property

        Public ReadOnly Property DefinedSize As Integer
            Get
                Return mRecordset.Sizes(mIndex)
            End Get
        End Property

        Public ReadOnly Property ActualSize As Integer
            Get
                Dim Current = Value
                If IsDBNull(Current) Then Return 0
                If TypeOf Current Is String Then Return CStr(Current).Length
                If TypeOf Current Is Byte() Then Return CType(Current, Byte()).Length
                Return DefinedSize
            End Get
        End Property

    End Class

End Namespace
