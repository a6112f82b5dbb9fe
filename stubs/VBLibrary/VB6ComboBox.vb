' Stand-in for VBLibrary.VB6ComboBox (VB6 migration runtime): a ComboBox with VB6's list members (AddItem, RemoveItem, Clear, ListIndex, ItemData, List, NewIndex, ListCount, Style, Locked) and the VB6 events; choosing an entry (even the current one) or setting ListIndex to another entry raises Click.
Namespace VBLibrary

    Public Class VB6ComboBox
        Inherits ComboBox

        Private mNewIndex As Integer = -1
        Private mStyle As VBRUN.ComboBoxConstants = VBRUN.ComboBoxConstants.vbComboDropdown
        Private mLocked As Boolean
        Private mLastIndex As Integer = -1
        Private mByCode As Boolean
        Private mReverting As Boolean
        Private mDropDownIndex As Integer = -1

        Public Shadows Event Click()
        Public Event Change()
        Public Shadows Event GotFocus()
        Public Shadows Event LostFocus()

        Public Sub AddItem(item As String, Optional index As Integer = -1)
            Dim entry As New VB6ListExtensions.VB6ListEntry(item)
            If index < 0 Then Items.Add(entry) Else Items.Insert(index, entry)
            mNewIndex = Items.IndexOf(entry)
        End Sub

        Public Sub RemoveItem(index As Integer)
            mByCode = True
            Try
                Items.RemoveAt(index)
            Finally
                mByCode = False
            End Try
        End Sub

        Public Sub Clear()
            mByCode = True
            Try
                Items.Clear()
            Finally
                mByCode = False
            End Try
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

        ' Setting ListIndex to another entry raises Click; setting the current one raises nothing
        ' (MDISaude's cbEmpresa_Click sets it to the current entry from inside Click).
        Public Property ListIndex As Integer
            Get
                Return SelectedIndex
            End Get
            Set(value As Integer)
                mByCode = True
                Try
                    If value <> SelectedIndex Then SelectedIndex = value
                Finally
                    mByCode = False
                End Try
            End Set
        End Property

        Public Property Style As VBRUN.ComboBoxConstants
            Get
                Return mStyle
            End Get
            Set(value As VBRUN.ComboBoxConstants)
                mStyle = value
                Select Case value
                    Case VBRUN.ComboBoxConstants.vbComboDropdownList : DropDownStyle = ComboBoxStyle.DropDownList
                    Case VBRUN.ComboBoxConstants.vbComboSimple : DropDownStyle = ComboBoxStyle.Simple
                    Case Else : DropDownStyle = ComboBoxStyle.DropDown
                End Select
            End Set
        End Property

        ' A locked box keeps its entry against the user; code still sets it.
        Public Property Locked6 As Boolean
            Get
                Return mLocked
            End Get
            Set(value As Boolean)
                mLocked = value
                mLastIndex = SelectedIndex
            End Set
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
            If mReverting Then Return
            If mLocked AndAlso Not mByCode AndAlso SelectedIndex <> mLastIndex Then
                mReverting = True
                Try
                    SelectedIndex = mLastIndex
                Finally
                    mReverting = False
                End Try
                Return
            End If
            Dim bMudou As Boolean = SelectedIndex <> mLastIndex
            mLastIndex = SelectedIndex
            MyBase.OnSelectedIndexChanged(e)
            If bMudou AndAlso SelectedIndex >= 0 AndAlso VB6Control.EventsOn(Me) Then RaiseEvent Click()
        End Sub

        Protected Overrides Sub OnDropDown(e As EventArgs)
            mDropDownIndex = SelectedIndex
            MyBase.OnDropDown(e)
        End Sub

        ' A user's pick from the list raises Click even when it is the entry already chosen (a
        ' change of entry raised it above).
        Protected Overrides Sub OnSelectionChangeCommitted(e As EventArgs)
            MyBase.OnSelectionChangeCommitted(e)
            If SelectedIndex >= 0 AndAlso SelectedIndex = mDropDownIndex AndAlso VB6Control.EventsOn(Me) Then RaiseEvent Click()
            mDropDownIndex = -1
        End Sub

        ' VB6 raises Change only for typing into an editable box, never in a drop-down list.
        Protected Overrides Sub OnTextChanged(e As EventArgs)
            MyBase.OnTextChanged(e)
            If DropDownStyle <> ComboBoxStyle.DropDownList AndAlso VB6Control.EventsOn(Me) Then RaiseEvent Change()
        End Sub

        Protected Overrides Sub OnEnter(e As EventArgs)
            MyBase.OnEnter(e)
            VB6Control.RaiseFocusEvent(Sub() RaiseEvent GotFocus())
        End Sub

        Protected Overrides Sub OnLeave(e As EventArgs)
            MyBase.OnLeave(e)
            VB6Control.RaiseFocusEvent(Sub() RaiseEvent LostFocus())
        End Sub

    End Class

End Namespace
