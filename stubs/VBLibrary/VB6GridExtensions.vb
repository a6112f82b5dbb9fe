' Stand-in for VBLibrary's accessor-named calls on the grid and tab controls (VB6 migration runtime): get_TextMatrix, set_ColWidth, set_ColAlignment, set_FixedAlignment, set_TabEnabled, set_TabVisible, which a class cannot declare beside the property of the same name.
Imports System.Runtime.CompilerServices

Namespace VBLibrary

    Public Module VB6GridExtensions

        <Extension>
        Public Function get_TextMatrix(grid As VB6MSFlexGrid, row As Integer, col As Integer) As String
            Return grid.TextMatrix(row, col)
        End Function

        <Extension>
        Public Sub set_ColWidth(grid As VB6MSFlexGrid, col As Integer, value As Integer)
            grid.ColWidth(col) = value
        End Sub

        <Extension>
        Public Sub set_ColAlignment(grid As VB6MSFlexGrid, col As Integer, value As Integer)
            grid.ColAlignment(col) = value
        End Sub

        <Extension>
        Public Sub set_FixedAlignment(grid As VB6MSFlexGrid, col As Integer, value As Integer)
            grid.FixedAlignment(col) = value
        End Sub

        <Extension>
        Public Sub set_TabEnabled(tab As VB6SSTab, index As Integer, value As Boolean)
            tab.TabEnabled(index) = value
        End Sub

        <Extension>
        Public Sub set_TabVisible(tab As VB6SSTab, index As Integer, value As Boolean)
            tab.TabVisible(index) = value
        End Sub

    End Module

End Namespace
