' Stand-in for VBLibrary.VB6Toolbar (VB6 migration runtime): VB6's Toolbar as the migration placed it, a small placeholder bound to the form's ToolStrip; Buttons(key or 1-based index) and ButtonClick(Button).
Imports System.ComponentModel

Namespace VBLibrary

    Public Class VB6Toolbar
        Inherits Control
        Implements ISupportInitialize

        Public Class ButtonCollection
            Private ReadOnly mBar As VB6Toolbar

            Friend Sub New(bar As VB6Toolbar)
                mBar = bar
            End Sub

            Public ReadOnly Property Count As Integer
                Get
                    Return If(mBar.ToolStrip Is Nothing, 0, mBar.ToolStrip.Items.Count)
                End Get
            End Property

            ' By key (a string) or by 1-based index; separators count, as in VB6.
            Default Public ReadOnly Property Item(index As Object) As VB6Button
                Get
                    If TypeOf index Is String Then
                        For i As Integer = 0 To Count - 1
                            Dim b As VB6Button = mBar.ButtonOf(mBar.ToolStrip.Items(i))
                            If b.Key = CStr(index) Then Return b
                        Next
                        Err.Raise(35601, "Buttons", "Element not found")
                    End If
                    Dim n As Integer = CInt(index)
                    If n < 1 OrElse n > Count Then Err.Raise(35600, "Buttons", "Index out of bounds")
                    Return mBar.ButtonOf(mBar.ToolStrip.Items(n - 1))
                End Get
            End Property
        End Class

        Private ReadOnly mButtons As ButtonCollection
        Private ReadOnly mMap As New Dictionary(Of ToolStripItem, VB6Button)
        Private ReadOnly mHooked As New HashSet(Of ToolStripItem)
        Private mStrip As ToolStrip

        Public Event ButtonClick(Button As VB6Button)

        Public Sub New()
            mButtons = New ButtonCollection(Me)
        End Sub

        ''' <summary>
        ''' ButtonHeight and ButtonWidth are only stored in this stub and never resize the strip's
        ''' items, unlike VB6's Toolbar, where they set the size of its buttons.
        ''' </summary>
        Public Property ButtonHeight As Single
        Public Property ButtonWidth As Single

        Public Property ToolStrip As ToolStrip
            Get
                Return mStrip
            End Get
            Set(value As ToolStrip)
                If mStrip IsNot Nothing Then RemoveHandler mStrip.ItemAdded, AddressOf StripItemAdded
                mStrip = value
                If mStrip IsNot Nothing Then
                    AddHandler mStrip.ItemAdded, AddressOf StripItemAdded
                    HookItems()
                End If
            End Set
        End Property

        Public ReadOnly Property Buttons As ButtonCollection
            Get
                Return mButtons
            End Get
        End Property

        Private Function ButtonOf(item As ToolStripItem) As VB6Button
            Dim b As VB6Button = TryCast(item, VB6Button)
            If b IsNot Nothing Then Return b
            If Not mMap.TryGetValue(item, b) Then
                b = New VB6Button(item)
                mMap.Add(item, b)
            End If
            Return b
        End Function

        ' Each item's own Click (a user's click or PerformClick) raises ButtonClick.
        Private Sub HookItems()
            For Each item As ToolStripItem In mStrip.Items
                If mHooked.Add(item) Then AddHandler item.Click, AddressOf ItemClick
            Next
        End Sub

        Private Sub StripItemAdded(sender As Object, e As ToolStripItemEventArgs)
            If mHooked.Add(e.Item) Then AddHandler e.Item.Click, AddressOf ItemClick
        End Sub

        Private Sub ItemClick(sender As Object, e As EventArgs)
            Dim item As ToolStripItem = DirectCast(sender, ToolStripItem)
            If TypeOf item Is ToolStripSeparator OrElse Not item.Enabled OrElse item.Owner IsNot mStrip Then Return
            If VB6Control.EventsOn(Me) Then RaiseEvent ButtonClick(ButtonOf(item))
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            If mStrip IsNot Nothing Then HookItems()
        End Sub

    End Class

End Namespace
