' Stand-in for ADODB.Parameters (ADO): the parameters of a Command, in the order of its ? placeholders.
Namespace ADODB

    ''' <summary>
    ''' Keeps its parameters in Append order and offers only Append, Count, Item and enumeration;
    ''' ADO's Parameters also has Delete and Refresh, which this stub lacks.
    ''' </summary>
    Public Class Parameters
        Implements IEnumerable

        Private ReadOnly mList As New List(Of Parameter)

        Public Sub Append(Item As Parameter)
            mList.Add(Item)
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return mList.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(Index As Object) As Parameter
            Get
                If TypeOf Index Is String Then
                    Dim Found = mList.Find(Function(P) String.Equals(P.Name, CStr(Index), StringComparison.OrdinalIgnoreCase))
                    If Found Is Nothing Then Throw AdoError.Raise(3265)
                    Return Found
                End If
                Dim I = CInt(Index)
                If I < 0 OrElse I >= mList.Count Then Throw AdoError.Raise(3265)
                Return mList(I)
            End Get
        End Property

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return mList.GetEnumerator()
        End Function

    End Class

End Namespace
