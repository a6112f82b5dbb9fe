' Stand-in for VBLibrary.VB6CheckedListBox (VB6 migration runtime): VB6's check-box style ListBox on a CheckedListBox: Selected(i)/SelCount are the check marks, plus AddItem, Clear, ListIndex, ItemData, List, NewIndex, ListCount; checking or unchecking an entry raises Click, during which Selected already shows the new mark.
Namespace VBLibrary

    Public Class VB6CheckedListBox
        Inherits CheckedListBox

        Private Const TwipsPerPixel As Integer = 15

        Private mNewIndex As Integer = -1
        Private mCheck As ItemCheckEventArgs

        Public Shadows Event Click()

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
                SelectedIndex = value
            End Set
        End Property

        Public Property Selected(index As Integer) As Boolean
            Get
                If mCheck IsNot Nothing AndAlso mCheck.Index = index Then Return mCheck.NewValue = CheckState.Checked
                Return GetItemChecked(index)
            End Get
            Set(value As Boolean)
                If mCheck IsNot Nothing AndAlso mCheck.Index = index Then
                    mCheck.NewValue = If(value, CheckState.Checked, CheckState.Unchecked)
                Else
                    SetItemChecked(index, value)
                End If
            End Set
        End Property

        Public ReadOnly Property SelCount As Integer
            Get
                Dim n As Integer = CheckedIndices.Count
                If mCheck IsNot Nothing AndAlso (mCheck.CurrentValue = CheckState.Checked) <> (mCheck.NewValue = CheckState.Checked) Then
                    n += If(mCheck.NewValue = CheckState.Checked, 1, -1)
                End If
                Return n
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

        ' The code places and sizes its controls in twips (LstTpPes.Height = 3660); the
        ' designer code keeps pixels through Location and Size.
        Public Shadows Property Left As Integer
            Get
                Return MyBase.Left * TwipsPerPixel
            End Get
            Set(value As Integer)
                MyBase.Left = value \ TwipsPerPixel
            End Set
        End Property

        Public Shadows Property Top As Integer
            Get
                Return MyBase.Top * TwipsPerPixel
            End Get
            Set(value As Integer)
                MyBase.Top = value \ TwipsPerPixel
            End Set
        End Property

        Public Shadows Property Width As Integer
            Get
                Return MyBase.Width * TwipsPerPixel
            End Get
            Set(value As Integer)
                MyBase.Width = value \ TwipsPerPixel
            End Set
        End Property

        Public Shadows Property Height As Integer
            Get
                Return MyBase.Height * TwipsPerPixel
            End Get
            Set(value As Integer)
                MyBase.Height = value \ TwipsPerPixel
            End Set
        End Property

        Public Sub SetFocus()
            VB6Control.SetFocusOf(Me)
        End Sub

        ' The new mark is stored only after ItemCheck; while Click runs, Selected and SelCount
        ' answer with it, and a handler that sets Selected of this entry decides the mark.
        Protected Overrides Sub OnItemCheck(ice As ItemCheckEventArgs)
            MyBase.OnItemCheck(ice)
            If Not VB6Control.EventsOn(Me) Then Return
            Dim outer As ItemCheckEventArgs = mCheck
            mCheck = ice
            Try
                RaiseEvent Click()
            Finally
                mCheck = outer
            End Try
        End Sub

    End Class

End Namespace
