' Stand-in for VBLibrary.VB6ImageList (VB6 migration runtime): holds the designer's WinForms ImageList (which cannot be derived from) and passes for it wherever an ImageList is expected.
Imports System.ComponentModel

Namespace VBLibrary

    Public Class VB6ImageList
        Inherits Component
        Implements ISupportInitialize

        Public Property ImageList As ImageList
        Public Property MaskColor As Color
        Public Property Name As String
        Public Property Name6 As String
        Public Property ParentForm As Object

        Public Shared Widening Operator CType(list As VB6ImageList) As ImageList
            Return If(list Is Nothing, Nothing, list.ImageList)
        End Operator

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

    End Class

End Namespace
