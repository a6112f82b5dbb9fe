' Stand-in for VBLibrary.VB6Node (VB6 migration runtime): a VB6 TreeView Node on a TreeNode, with Key, Image (1-based ImageList index or key), Expanded, Selected, Children and the 1-based Index of the tree's Nodes collection.
Namespace VBLibrary

    Public Class VB6Node
        Inherits TreeNode

        Friend Owner As VB6TreeView
        Friend mKey As String = ""
        Private mImage As Object
        Private mExpanded As Boolean

        Public ReadOnly Property Key As String
            Get
                Return mKey
            End Get
        End Property

        ' VB6 images are 1-based indexes into the ImageList (0 is none) or its keys.
        Public Property Image As Object
            Get
                Return mImage
            End Get
            Set(value As Object)
                mImage = value
                SetImage(value, True)
            End Set
        End Property

        Friend Sub SetImage(value As Object, alsoSelected As Boolean)
            If value Is Nothing OrElse TypeOf value Is DBNull Then Return
            If TypeOf value Is String AndAlso Not IsNumeric(value) Then
                If alsoSelected Then ImageKey = CStr(value)
                SelectedImageKey = CStr(value)
            ElseIf CInt(value) > 0 Then
                If alsoSelected Then ImageIndex = CInt(value) - 1
                SelectedImageIndex = CInt(value) - 1
            End If
        End Sub

        ' Kept for a node that has no children yet: they show expanded once added.
        Public Property Expanded As Boolean
            Get
                Return IsExpanded OrElse (mExpanded AndAlso Nodes.Count = 0)
            End Get
            Set(value As Boolean)
                mExpanded = value
                If value Then Expand() Else Collapse()
            End Set
        End Property

        Friend ReadOnly Property WantsExpanded As Boolean
            Get
                Return mExpanded
            End Get
        End Property

        Public Shadows ReadOnly Property Parent As VB6Node
            Get
                Return TryCast(MyBase.Parent, VB6Node)
            End Get
        End Property

        ' Selecting a node from code raises no NodeClick, as in VB6.
        Public Property Selected As Boolean
            Get
                Return TreeView IsNot Nothing AndAlso TreeView.SelectedNode Is Me
            End Get
            Set(value As Boolean)
                If TreeView Is Nothing Then Return
                If value Then
                    TreeView.SelectedNode = Me
                ElseIf TreeView.SelectedNode Is Me Then
                    TreeView.SelectedNode = Nothing
                End If
            End Set
        End Property

        ' Position in the tree's Nodes collection (order of addition), from 1.
        Public Shadows ReadOnly Property Index As Integer
            Get
                Return If(Owner Is Nothing, 0, Owner.Nodes.IndexOf(Me) + 1)
            End Get
        End Property

        Public ReadOnly Property Children As Integer
            Get
                Return Nodes.Count
            End Get
        End Property

    End Class

End Namespace
