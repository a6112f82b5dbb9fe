' Stand-in for ADODB.Recordset (ADO): the rows of a query read into memory, with ADO's cursor, Filter, Sort and Clone.
Imports MySqlConnector

Namespace ADODB

    Public Class Recordset

        ' Column layout and rows; a clone shares them.
        Friend Names As String() = {}
        Friend Types As DataTypeEnum() = {}
        Friend Sizes As Integer() = {}
        Friend Rows As New List(Of Object())

        Private mOpen As Boolean
        Private mView As New List(Of Integer)
        Private mPos As Integer
        Private mFields As New Fields(Me)
        Private mFilter As Object = 0
        Private mSort As String = ""

        Public Property MaxRecords As Integer

        Public ReadOnly Property State As Integer
            Get
                Return If(mOpen, ObjectStateEnum.adStateOpen, ObjectStateEnum.adStateClosed)
            End Get
        End Property

        Public ReadOnly Property Fields As Fields
            Get
                Return mFields
            End Get
        End Property

        Default Public ReadOnly Property Item(Index As Object) As Field
            Get
                Return mFields(Index)
            End Get
        End Property

        ''' <summary>
        ''' CursorType, LockType and Options are ignored in this stub: every recordset is read fully
        ''' into memory and can move both ways, whereas ADO restricts a forward-only cursor
        ''' (MovePrevious fails and RecordCount gives -1).
        ''' </summary>
        Public Sub Open(Optional Source As Object = Nothing, Optional ActiveConnection As Object = Nothing,
                        Optional CursorType As CursorTypeEnum = CursorTypeEnum.adOpenUnspecified,
                        Optional LockType As LockTypeEnum = LockTypeEnum.adLockUnspecified, Optional Options As Integer = ExecuteOptionEnum.adOptionUnspecified)
            If mOpen Then Throw AdoError.Raise(3705)
            Dim Cnx = TryCast(ActiveConnection, Connection)
            If Cnx Is Nothing Then
                If ActiveConnection Is Nothing Then Throw AdoError.Raise(3709)
                Cnx = New Connection
                Cnx.Open(CStr(ActiveConnection))
            End If
            Cnx.Run(Cnx.NewCommand(CStr(Source)), Nothing, ExecuteOptionEnum.adOptionUnspecified, Me, MaxRecords)
        End Sub

        Public Sub Close()
            CheckOpen()
            mOpen = False
            Names = {} : Types = {} : Sizes = {}
            Rows = New List(Of Object())
            mView = New List(Of Integer)
            mFields = New Fields(Me)
        End Sub

        Public ReadOnly Property EOF As Boolean
            Get
                CheckOpen()
                Return mPos >= mView.Count
            End Get
        End Property

        Public ReadOnly Property BOF As Boolean
            Get
                CheckOpen()
                Return mPos < 0 OrElse mView.Count = 0
            End Get
        End Property

        Public ReadOnly Property RecordCount As Integer
            Get
                CheckOpen()
                Return mView.Count
            End Get
        End Property

        Public Sub MoveNext()
            If EOF Then Throw AdoError.Raise(3021)
            mPos += 1
        End Sub

        Public Sub MovePrevious()
            If BOF Then Throw AdoError.Raise(3021)
            mPos -= 1
        End Sub

        Public Sub MoveFirst()
            If RecordCount = 0 Then Throw AdoError.Raise(3021)
            mPos = 0
        End Sub

        Public Sub MoveLast()
            If RecordCount = 0 Then Throw AdoError.Raise(3021)
            mPos = mView.Count - 1
        End Sub

        ''' <summary>
        ''' Start is ignored in this stub, so the move always counts from the current row; ADO
        ''' counts from the bookmark that Start names.
        ''' </summary>
        Public Sub Move(NumRecords As Integer, Optional Start As Object = Nothing)
            If (NumRecords > 0 AndAlso EOF) OrElse (NumRecords < 0 AndAlso BOF) Then Throw AdoError.Raise(3021)
            mPos = Math.Max(-1, Math.Min(mView.Count, mPos + NumRecords))
        End Sub

        ' A criteria string ("Col = 'x' AND Num > 3"), or 0 / "" for none.
        Public Property Filter As Object
            Get
                Return mFilter
            End Get
            Set(Value As Object)
                If TypeOf Value Is String AndAlso Trim(CStr(Value)) <> "" Then
                    mFilter = Value
                ElseIf Value Is Nothing OrElse TypeOf Value Is String OrElse CInt(Value) = 0 Then
                    mFilter = 0
                Else
                    ' Any non-zero value that is not a string raises 3001 here, so ADO's
                    ' FilterGroupEnum constants and arrays of bookmarks are not accepted.
                    Throw AdoError.Raise(3001)
                End If
                If mOpen Then Rebuild()
            End Set
        End Property

        ' "Col1 ASC, Col2 DESC".
        Public Property Sort As String
            Get
                Return mSort
            End Get
            Set(Value As String)
                ' Sort works here on any open recordset, while ADO sorts only with a client-side
                ' cursor (CursorLocation adUseClient).
                mSort = If(Value, "")
                If mOpen Then Rebuild()
            End Set
        End Property

        Public Function Clone(Optional LockType As LockTypeEnum = LockTypeEnum.adLockUnspecified) As Recordset
            CheckOpen()
            Dim Copy As New Recordset With {.Names = Names, .Types = Types, .Sizes = Sizes, .Rows = Rows, .MaxRecords = MaxRecords}
            Copy.mOpen = True
            Copy.mFields = New Fields(Copy)
            Copy.Rebuild()
            Return Copy
        End Function

        Friend Sub Fill(Reader As MySqlDataReader, Max As Integer)
            Dim Count = Reader.FieldCount
            Dim Schema = Reader.GetSchemaTable()
            ReDim Names(Count - 1), Types(Count - 1), Sizes(Count - 1)
            For I = 0 To Count - 1
                Names(I) = Reader.GetName(I)
                Dim Size = Schema.Rows(I)("ColumnSize")
                Sizes(I) = If(IsDBNull(Size), 0, CInt(Math.Min(CLng(Size), Integer.MaxValue)))
                Types(I) = AdoValues.AdoType(Reader.GetFieldType(I), Reader.GetDataTypeName(I), Sizes(I))
            Next
            Rows = New List(Of Object())
            Do While (Max <= 0 OrElse Rows.Count < Max) AndAlso Reader.Read()
                Dim Row(Count - 1) As Object
                For I = 0 To Count - 1
                    Row(I) = AdoValues.FromDb(Reader.GetValue(I))
                Next
                Rows.Add(Row)
            Loop
            mOpen = True
            mFields = New Fields(Me)
            Rebuild()
        End Sub

        Friend Function FieldIndex(Name As String) As Integer
            For I = 0 To Names.Length - 1
                If String.Equals(Names(I), Name, StringComparison.OrdinalIgnoreCase) Then Return I
            Next
            Return -1
        End Function

        Friend Function CurrentValue(Index As Integer) As Object
            CheckOpen()
            If mPos < 0 OrElse mPos >= mView.Count Then Throw AdoError.Raise(3021)
            Return Rows(mView(mPos))(Index)
        End Function

        ' The rows the filter lets through, in the sort's order; the cursor goes to the first.
        Private Sub Rebuild()
            Dim Criteria = If(TypeOf mFilter Is String, New RecordsetFilter(CStr(mFilter), Me), Nothing)
            Dim View As IEnumerable(Of Integer) = Enumerable.Range(0, Rows.Count).Where(Function(R) Criteria Is Nothing OrElse Criteria.Matches(Rows(R)))
            Dim Ordered As IOrderedEnumerable(Of Integer) = Nothing
            For Each Key In mSort.Split(","c).Select(Function(S) Trim(S)).Where(Function(S) S <> "")
                Dim Words = Key.Split({" "c}, StringSplitOptions.RemoveEmptyEntries)
                Dim Name = Key
                Dim Descending = False
                If Words.Length > 1 AndAlso (UCase(Words.Last()) = "ASC" OrElse UCase(Words.Last()) = "DESC") Then
                    Descending = UCase(Words.Last()) = "DESC"
                    Name = Trim(Key.Substring(0, Key.Length - Words.Last().Length))
                End If
                Dim Col = FieldIndex(Name.Trim("["c, "]"c))
                If Col < 0 Then Throw AdoError.Raise(3265)
                Dim Order = Comparer(Of Integer).Create(Function(X, Y) AdoValues.Compare(Rows(X)(Col), Rows(Y)(Col)))
                If Ordered Is Nothing Then
                    Ordered = If(Descending, View.OrderByDescending(Function(R) R, Order), View.OrderBy(Function(R) R, Order))
                Else
                    Ordered = If(Descending, Ordered.ThenByDescending(Function(R) R, Order), Ordered.ThenBy(Function(R) R, Order))
                End If
            Next
            mView = If(Ordered, View).ToList()
            mPos = 0
        End Sub

        Private Sub CheckOpen()
            If Not mOpen Then Throw AdoError.Raise(3704)
        End Sub

    End Class

End Namespace
