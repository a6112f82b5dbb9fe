' Stand-in for VBLibrary.VB6Button (VB6 migration runtime): a VB6 toolbar Button (Key, Enabled) on a ToolStripButton; for the form's toolbar it stands for the designer's own ToolStrip item.
Namespace VBLibrary

    Public Class VB6Button
        Inherits ToolStripButton

        ' The designer's item this button stands for, if any.
        Private ReadOnly mItem As ToolStripItem

        Public Property Key As String = ""

        Public Sub New()
        End Sub

        Friend Sub New(item As ToolStripItem)
            mItem = item
            Key = TagValue(item.Tag, "Key")
        End Sub

        Public Overrides Property Enabled As Boolean
            Get
                Return If(mItem Is Nothing, MyBase.Enabled, mItem.Enabled)
            End Get
            Set(value As Boolean)
                If mItem Is Nothing Then MyBase.Enabled = value Else mItem.Enabled = value
            End Set
        End Property

        ' A click on this button is a click on the designer's item, which raises the toolbar's ButtonClick.
        Public Shadows Sub PerformClick()
            If mItem Is Nothing Then MyBase.PerformClick() Else mItem.PerformClick()
        End Sub

        ' The migration keeps VB6 settings in a Tag as lines "Name" CR "Value" LF.
        Friend Shared Function TagValue(tag As Object, name As String) As String
            Dim s As String = TryCast(tag, String)
            If s Is Nothing Then Return ""
            For Each line As String In s.Split(ControlChars.Lf)
                Dim p As Integer = line.IndexOf(ControlChars.Cr)
                If p > 0 AndAlso String.Equals(line.Substring(0, p), name, StringComparison.OrdinalIgnoreCase) Then
                    Return line.Substring(p + 1)
                End If
            Next
            Return ""
        End Function

    End Class

End Namespace
