' Stand-in for ADODB.Fields (ADO): the columns of a Recordset, by name (without regard to case) or by index.
Namespace ADODB

    ''' <summary>
    ''' Read-only in this stub: ADO's Fields also has Append, Delete and Refresh, which this stub
    ''' lacks.
    ''' </summary>
    Public Class Fields
        Implements IEnumerable

        Private ReadOnly mRecordset As Recordset
        Private ReadOnly mList As New List(Of Field)

        Friend Sub New(Owner As Recordset)
            mRecordset = Owner
            For I = 0 To Owner.Names.Length - 1
                mList.Add(New Field(Owner, I))
            Next
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return mList.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(Index As Object) As Field
            Get
                Dim I As Integer = -1
                If TypeOf Index Is String Then
                    I = mRecordset.FieldIndex(CStr(Index))
                ElseIf Index IsNot Nothing AndAlso AdoValues.IsNumber(Index) Then
                    I = CInt(Index)
                End If
                If I < 0 OrElse I >= mList.Count Then Throw AdoError.Raise(3265)
                Return mList(I)
            End Get
        End Property

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return mList.GetEnumerator()
        End Function

    End Class

End Namespace
