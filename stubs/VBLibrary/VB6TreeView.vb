' Stand-in for VBLibrary.VB6TreeView (VB6 migration runtime): VB6's TreeView on a TreeView; Nodes is VB6's keyed, 1-based collection (Add with relative/relationship/key/text/image, Item, Remove, Clear) and a click on a node raises NodeClick(Node).
Imports System.ComponentModel
Imports VBLibrary.MSComctlLib

Namespace VBLibrary

    Public Class VB6TreeView
        Inherits TreeView
        Implements ISupportInitialize

        ''' <summary>
        ''' Fixed at 15 in this stub; VB6 takes twips per pixel from the screen's DPI, and 15 holds
        ''' only at 96 DPI, so Height converts differently on other settings.
        ''' </summary>
        Private Const TwipsPerPixel As Integer = 15

        ' VB6's Nodes collection: every node of the tree in order of addition, with its key.
        Public Class NodeCollection
            Implements IEnumerable

            Private ReadOnly mTree As VB6TreeView
            Private ReadOnly mList As New List(Of VB6Node)
            Private ReadOnly mKeys As New Dictionary(Of String, VB6Node)(StringComparer.Ordinal)

            Friend Sub New(tree As VB6TreeView)
                mTree = tree
            End Sub

            Public ReadOnly Property Count As Integer
                Get
                    Return mList.Count
                End Get
            End Property

            ' By key (a string), by 1-based index, or the node itself.
            Default Public ReadOnly Property Item(index As Object) As VB6Node
                Get
                    If TypeOf index Is VB6Node Then Return DirectCast(index, VB6Node)
                    If TypeOf index Is String Then
                        Dim n As VB6Node = Nothing
                        If Not mKeys.TryGetValue(CStr(index), n) Then Err.Raise(35601, "Nodes", "Element not found")
                        Return n
                    End If
                    Dim i As Integer = CInt(index)
                    If i < 1 OrElse i > mList.Count Then Err.Raise(35600, "Nodes", "Index out of bounds")
                    Return mList(i - 1)
                End Get
            End Property

            Friend Function IndexOf(n As VB6Node) As Integer
                Return mList.IndexOf(n)
            End Function

            Private Shared Function Given(arg As Object) As Boolean
                Return arg IsNot Nothing AndAlso Not TypeOf arg Is DBNull AndAlso
                    Not (TypeOf arg Is String AndAlso CStr(arg) = "")
            End Function

            ' With no relative the node goes last among the top-level nodes; a duplicate key
            ' raises error 35602, an unknown relative 35601.
            Public Function Add(Optional Relative As Object = Nothing, Optional Relationship As Object = Nothing,
                                Optional Key As Object = Nothing, Optional Text As Object = Nothing,
                                Optional Image As Object = Nothing, Optional SelectedImage As Object = Nothing) As VB6Node
                Dim k As String = If(Given(Key), CStr(Key), "")
                If k <> "" AndAlso mKeys.ContainsKey(k) Then Err.Raise(35602, "Nodes", "Key is not unique in collection")
                Dim how As TreeRelationshipConstants = If(Given(Relationship), CType(CInt(Relationship), TreeRelationshipConstants), TreeRelationshipConstants.tvwNext)

                Dim n As New VB6Node()
                n.Text = If(Given(Text), CStr(Text), "")
                n.mKey = k
                n.Owner = mTree

                Dim target As TreeNodeCollection
                Dim pos As Integer
                If Not Given(Relative) Then
                    target = mTree.BaseNodes
                    pos = If(how = TreeRelationshipConstants.tvwFirst, 0, target.Count)
                Else
                    Dim rel As VB6Node = Item(Relative)
                    If how = TreeRelationshipConstants.tvwChild Then
                        target = rel.Nodes
                        pos = target.Count
                    Else
                        Dim relBase As TreeNode = rel
                        target = If(relBase.Parent Is Nothing, mTree.BaseNodes, relBase.Parent.Nodes)
                        Select Case how
                            Case TreeRelationshipConstants.tvwFirst : pos = 0
                            Case TreeRelationshipConstants.tvwLast : pos = target.Count
                            Case TreeRelationshipConstants.tvwPrevious : pos = relBase.Index
                            Case Else : pos = relBase.Index + 1
                        End Select
                    End If
                End If
                target.Insert(pos, n)
                mList.Add(n)
                If k <> "" Then mKeys.Add(k, n)
                If Given(Image) Then n.Image = Image
                If Given(SelectedImage) Then n.SetImage(SelectedImage, False)
                Dim parent As VB6Node = n.Parent
                If parent IsNot Nothing AndAlso parent.WantsExpanded AndAlso Not parent.IsExpanded Then parent.Expand()
                Return n
            End Function

            ' Removes the node with all its descendants.
            Public Sub Remove(index As Object)
                Dim n As VB6Node = Item(index)
                Forget(n)
                n.Remove()
            End Sub

            Private Sub Forget(n As VB6Node)
                For Each child As TreeNode In n.Nodes
                    Dim c As VB6Node = TryCast(child, VB6Node)
                    If c IsNot Nothing Then Forget(c)
                Next
                mList.Remove(n)
                If n.Key <> "" Then mKeys.Remove(n.Key)
            End Sub

            Public Sub Clear()
                mTree.BaseNodes.Clear()
                mList.Clear()
                mKeys.Clear()
            End Sub

            Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
                Return mList.GetEnumerator()
            End Function
        End Class

        Private ReadOnly mNodes As NodeCollection
        Private mImageList As Object
        Private mStyle As TreeStyleConstants = TreeStyleConstants.tvwTreelinesPlusMinusPictureText
        Private mLabelEdit As LabelEditConstants = LabelEditConstants.tvwAutomatic

        Public Event NodeClick(Node As VB6Node)
        Public Event DblClick()

        Public Sub New()
            mNodes = New NodeCollection(Me)
            MyBase.LabelEdit = True
        End Sub

        Public Shadows ReadOnly Property Nodes As NodeCollection
            Get
                Return mNodes
            End Get
        End Property

        Friend ReadOnly Property BaseNodes As TreeNodeCollection
            Get
                Return MyBase.Nodes
            End Get
        End Property

        Public Property SelectedItem As VB6Node
            Get
                Return TryCast(SelectedNode, VB6Node)
            End Get
            Set(value As VB6Node)
                SelectedNode = value
            End Set
        End Property

        ' A VB6ImageList (its ImageList) or a WinForms ImageList.
        Public Shadows Property ImageList As Object
            Get
                Return mImageList
            End Get
            Set(value As Object)
                mImageList = value
                If value Is Nothing OrElse TypeOf value Is ImageList Then
                    MyBase.ImageList = DirectCast(value, ImageList)
                Else
                    MyBase.ImageList = DirectCast(value.ImageList, ImageList)
                End If
            End Set
        End Property

        ' tvwAutomatic lets the user edit a node's text; tvwManual does not.
        Public Shadows Property LabelEdit As LabelEditConstants
            Get
                Return mLabelEdit
            End Get
            Set(value As LabelEditConstants)
                mLabelEdit = value
                MyBase.LabelEdit = (value = LabelEditConstants.tvwAutomatic)
            End Set
        End Property

        Public Property Style As TreeStyleConstants
            Get
                Return mStyle
            End Get
            Set(value As TreeStyleConstants)
                mStyle = value
                ShowLines = value >= TreeStyleConstants.tvwTreelinesText
                ShowPlusMinus = value = TreeStyleConstants.tvwPlusMinusText OrElse value = TreeStyleConstants.tvwPlusPictureText OrElse
                    value >= TreeStyleConstants.tvwTreelinesPlusMinusText
            End Set
        End Property

        ' Kept only: the designer's Indent (pixels) is what the tree uses.
        Public Property Indentation As Single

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

        ' Does what a user's click on the node does (tests drive the tree with it).
        Public Sub ClickNode(node As VB6Node)
            If SelectedNode IsNot node Then SelectedNode = node
            If VB6Control.EventsOn(Me) Then RaiseEvent NodeClick(node)
        End Sub

        ' VB6 raises NodeClick for a click on a node's text or picture, not on its +/- box.
        Protected Overrides Sub OnNodeMouseClick(e As TreeNodeMouseClickEventArgs)
            MyBase.OnNodeMouseClick(e)
            Dim n As VB6Node = TryCast(e.Node, VB6Node)
            If n Is Nothing OrElse e.Button <> MouseButtons.Left Then Return
            Dim imageWidth As Integer = If(MyBase.ImageList Is Nothing, 0, MyBase.ImageList.ImageSize.Width + 3)
            If e.X >= n.Bounds.Left - imageWidth AndAlso e.X < n.Bounds.Right Then ClickNode(n)
        End Sub

        Protected Overrides Sub OnAfterSelect(e As TreeViewEventArgs)
            MyBase.OnAfterSelect(e)
            Dim n As VB6Node = TryCast(e.Node, VB6Node)
            If n IsNot Nothing AndAlso e.Action = TreeViewAction.ByKeyboard AndAlso VB6Control.EventsOn(Me) Then RaiseEvent NodeClick(n)
        End Sub

        Protected Overrides Sub OnDoubleClick(e As EventArgs)
            MyBase.OnDoubleClick(e)
            If VB6Control.EventsOn(Me) Then RaiseEvent DblClick()
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

    End Class

End Namespace
