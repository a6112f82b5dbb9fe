' Stand-in for VBLibrary.VB6ListBox (VB6 migration runtime): a ListBox with VB6's list members (AddItem, RemoveItem, Clear, ListIndex, ItemData, List, Selected, SelCount, NewIndex, ListCount) and the Click/DblClick events; a selection change, by the user or by code, raises Click.
Namespace VBLibrary

    Public Class VB6ListBox
        Inherits ListBox

        Private mNewIndex As Integer = -1

        Public Shadows Event Click()
        Public Event DblClick()

        ' A design-time list that only shows the control's own name is VB6's empty list.
        Public Shadows Property Name As String
            Get
                Return MyBase.Name
            End Get
            Set(value As String)
                MyBase.Name = value
                If Items.Count = 1 AndAlso Items(0).ToString() = value Then Items.Clear()
            End Set
        End Property

        Public Sub AddItem(item As String, Optional index As Integer = -1)
            Dim entry As New VB6ListExtensions.VB6ListEntry(item)
            If index < 0 Then Items.Add(entry) Else Items.Insert(index, entry)
            mNewIndex = Items.IndexOf(entry)
        End Sub

        Public Sub RemoveItem(index As Integer)
            Items.RemoveAt(index)
        End Sub

        Public Sub Clear()
            Items.Clear()
            mNewIndex = -1
        End Sub

        Public ReadOnly Property ListCount As Integer
            Get
                Return Items.Count
            End Get
        End Property

        Public ReadOnly Property NewIndex As Integer
            Get
                Return mNewIndex
            End Get
        End Property

        Public ReadOnly Property List(index As Integer) As String
            Get
                Return VB6ListExtensions.EntryText(Items, index)
            End Get
        End Property

        Public Property ItemData(index As Integer) As Integer
            Get
                Return DirectCast(Items(index), VB6ListExtensions.VB6ListEntry).Data
            End Get
            Set(value As Integer)
                DirectCast(Items(index), VB6ListExtensions.VB6ListEntry).Data = value
            End Set
        End Property

        Public Property ListIndex As Integer
            Get
                Return SelectedIndex
            End Get
            Set(value As Integer)
                If value <> SelectedIndex Then SelectedIndex = value
            End Set
        End Property

        Public Property Selected(index As Integer) As Boolean
            Get
                Return GetSelected(index)
            End Get
            Set(value As Boolean)
                SetSelected(index, value)
            End Set
        End Property

        Public ReadOnly Property SelCount As Integer
            Get
                Return SelectedIndices.Count
            End Get
        End Property

        ' The designer's design-time list (see VB6ListExtensions.ParseItemDataValues).
        Public WriteOnly Property ItemDataValues As String
            Set(value As String)
                For Each entry In VB6ListExtensions.ParseItemDataValues(value)
                    Items.Add(entry)
                Next
            End Set
        End Property

        Public Sub SetFocus()
            VB6Control.SetFocusOf(Me)
        End Sub

        Protected Overrides Sub OnSelectedIndexChanged(e As EventArgs)
            MyBase.OnSelectedIndexChanged(e)
            If (SelectedIndex >= 0 OrElse SelectionMode <> SelectionMode.One) AndAlso VB6Control.EventsOn(Me) Then RaiseEvent Click()
        End Sub

        Protected Overrides Sub OnDoubleClick(e As EventArgs)
            MyBase.OnDoubleClick(e)
            If VB6Control.EventsOn(Me) Then RaiseEvent DblClick()
        End Sub

    End Class

End Namespace
