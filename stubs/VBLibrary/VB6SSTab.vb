' Stand-in for VBLibrary.VB6SSTab (VB6 migration runtime): VB6's tabbed dialog on a TabControl; Tab is the current tab (setting it switches and raises Click(PreviousTab)), and tabs keep their VB6 index while hidden.
Imports System.ComponentModel

Namespace VBLibrary

    Public Class VB6SSTab
        Inherits TabControl
        Implements ISupportInitialize

        ' Every page in VB6 order, shown or hidden: a hidden tab is out of TabPages.
        Private ReadOnly mPages As New List(Of TabPage)
        Private mTab As Integer
        Private mSwitching As Boolean
        Private mInit As Integer

        Public Shadows Event Click(ByRef PreviousTab As Short)

        Public Property TabCaptionAlignment As StringAlignment = StringAlignment.Center
        ''' <summary>
        ''' TabMaxWidth is only stored in this stub and never changes how wide the tabs are drawn,
        ''' unlike VB6's SSTab, where it caps the width of each tab.
        ''' </summary>
        Public Property TabMaxWidth As Single

        Public Property Tab As Short
            Get
                Return CShort(mTab)
            End Get
            Set(value As Short)
                If value < 0 OrElse value >= mPages.Count Then Err.Raise(380, "SSTab", "Invalid property value")
                Dim page As TabPage = mPages(value)
                If TabPages.Contains(page) AndAlso SelectedTab IsNot page Then
                    mSwitching = True
                    Try
                        SelectedTab = page
                    Finally
                        mSwitching = False
                    End Try
                End If
                ChangeTab(value)
            End Set
        End Property

        Public ReadOnly Property Tabs As Short
            Get
                Return CShort(mPages.Count)
            End Get
        End Property

        Public Property TabCaption(index As Integer) As String
            Get
                Return PageAt(index).Text
            End Get
            Set(value As String)
                PageAt(index).Text = value
            End Set
        End Property

        ' A disabled tab cannot be picked by the user; its controls are disabled.
        Public Property TabEnabled(index As Integer) As Boolean
            Get
                Return PageAt(index).Enabled
            End Get
            Set(value As Boolean)
                PageAt(index).Enabled = value
            End Set
        End Property

        Public Property TabVisible(index As Integer) As Boolean
            Get
                Return TabPages.Contains(PageAt(index))
            End Get
            Set(value As Boolean)
                Dim page As TabPage = PageAt(index)
                If value = TabPages.Contains(page) Then Return
                If value Then
                    Dim pos As Integer = 0
                    For i As Integer = 0 To index - 1
                        If TabPages.Contains(mPages(i)) Then pos += 1
                    Next
                    TabPages.Insert(pos, page)
                Else
                    TabPages.Remove(page)
                End If
            End Set
        End Property

        Private Function PageAt(index As Integer) As TabPage
            If index < 0 OrElse index >= mPages.Count Then Err.Raise(380, "SSTab", "Invalid property value")
            Return mPages(index)
        End Function

        ' VB6 raises Click when the current tab changes, not while the form is being built.
        Private Sub ChangeTab(newTab As Integer)
            Dim previous As Short = CShort(mTab)
            mTab = newTab
            If newTab <> previous AndAlso mInit = 0 AndAlso VB6Control.EventsOn(Me) Then RaiseEvent Click(previous)
        End Sub

        Protected Overrides Sub OnControlAdded(e As ControlEventArgs)
            MyBase.OnControlAdded(e)
            Dim page As TabPage = TryCast(e.Control, TabPage)
            If page IsNot Nothing AndAlso Not mPages.Contains(page) Then mPages.Add(page)
        End Sub

        Protected Overrides Sub OnSelecting(e As TabControlCancelEventArgs)
            If Not mSwitching AndAlso e.TabPage IsNot Nothing AndAlso Not e.TabPage.Enabled Then
                e.Cancel = True
                Return
            End If
            MyBase.OnSelecting(e)
        End Sub

        Protected Overrides Sub OnSelectedIndexChanged(e As EventArgs)
            MyBase.OnSelectedIndexChanged(e)
            If mSwitching Then Return
            Dim i As Integer = mPages.IndexOf(SelectedTab)
            If i >= 0 Then ChangeTab(i)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            mInit += 1
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            mInit = Math.Max(0, mInit - 1)
        End Sub

    End Class

End Namespace
