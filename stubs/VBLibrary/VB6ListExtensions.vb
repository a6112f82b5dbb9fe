' Stand-in for VBLibrary's list accessors (VB6 migration runtime): the accessor-named calls get_ItemData/set_ItemData/get_List/get_Selected/set_Selected on the VB6 combo and list boxes, and the list entry (text + ItemData) the three keep.
Imports System.Runtime.CompilerServices

Namespace VBLibrary

    Public Module VB6ListExtensions

        ' One list entry: the shown text and VB6's ItemData.
        Friend Class VB6ListEntry
            Public ReadOnly Text As String
            Public Data As Integer

            Public Sub New(text As String, Optional data As Integer = 0)
                Me.Text = If(text, "")
                Me.Data = data
            End Sub

            Public Overrides Function ToString() As String
                Return Text
            End Function
        End Class

        ' The designer's ItemDataValues: text and ItemData alternate, separated by "\r";
        ' "\" escapes the next character ("\ " is a space).
        Friend Function ParseItemDataValues(value As String) As List(Of VB6ListEntry)
            Dim parts As New List(Of String)
            Dim cur As New System.Text.StringBuilder()
            Dim i As Integer = 0
            Do While i < value.Length
                Dim c As Char = value(i)
                If c = "\"c AndAlso i + 1 < value.Length Then
                    i += 1
                    If value(i) = "r"c Then
                        parts.Add(cur.ToString())
                        cur.Clear()
                    Else
                        cur.Append(value(i))
                    End If
                Else
                    cur.Append(c)
                End If
                i += 1
            Loop
            parts.Add(cur.ToString())
            Dim entries As New List(Of VB6ListEntry)
            For p As Integer = 0 To parts.Count - 1 Step 2
                Dim data As Integer = 0
                If p + 1 < parts.Count Then Integer.TryParse(parts(p + 1), data)
                entries.Add(New VB6ListEntry(parts(p), data))
            Next
            Return entries
        End Function

        Friend Function EntryText(items As IList, index As Integer) As String
            If index < 0 OrElse index >= items.Count Then Return ""
            Return items(index).ToString()
        End Function

        <Extension>
        Public Function get_ItemData(box As VB6ComboBox, index As Integer) As Integer
            Return box.ItemData(index)
        End Function

        <Extension>
        Public Sub set_ItemData(box As VB6ComboBox, index As Integer, value As Integer)
            box.ItemData(index) = value
        End Sub

        <Extension>
        Public Function get_List(box As VB6ListBox, index As Integer) As String
            Return box.List(index)
        End Function

        <Extension>
        Public Function get_Selected(box As VB6ListBox, index As Integer) As Boolean
            Return box.Selected(index)
        End Function

        <Extension>
        Public Sub set_Selected(box As VB6ListBox, index As Integer, value As Boolean)
            box.Selected(index) = value
        End Sub

        <Extension>
        Public Function get_List(box As VB6CheckedListBox, index As Integer) As String
            Return box.List(index)
        End Function

        <Extension>
        Public Function get_Selected(box As VB6CheckedListBox, index As Integer) As Boolean
            Return box.Selected(index)
        End Function

        <Extension>
        Public Sub set_Selected(box As VB6CheckedListBox, index As Integer, value As Boolean)
            box.Selected(index) = value
        End Sub

    End Module

End Namespace
