' Stand-in for VBLibrary.VB6Shape (VB6 migration runtime): VB6's rectangle Shape, drawn on its container; position and size in twips as the designer gives them.
Imports System.ComponentModel

Namespace VBLibrary

    Public Class VB6Shape
        Inherits Component
        Implements ISupportInitialize

        Private mContainer As Control

        Public Property Name As String
        Public Property Name6 As String
        Public Property ParentForm As Object
        Public Property Left As Single
        Public Property Top As Single
        Public Property Width As Single
        Public Property Height As Single
        Public Property BorderColor As Color = Color.Black

        Public Shadows Property Container As Control
            Get
                Return mContainer
            End Get
            Set(value As Control)
                If mContainer IsNot Nothing Then RemoveHandler mContainer.Paint, AddressOf PaintOn
                mContainer = value
                If mContainer IsNot Nothing Then AddHandler mContainer.Paint, AddressOf PaintOn
                Redraw()
            End Set
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            Redraw()
        End Sub

        Private Sub Redraw()
            If mContainer IsNot Nothing Then mContainer.Invalidate()
        End Sub

        Private Sub PaintOn(sender As Object, e As PaintEventArgs)
            Using pen As New Pen(BorderColor)
                e.Graphics.DrawRectangle(pen, Left / VB6Form.TwipsPerPixel, Top / VB6Form.TwipsPerPixel, Math.Max(Width / VB6Form.TwipsPerPixel - 1, 0), Math.Max(Height / VB6Form.TwipsPerPixel - 1, 0))
            End Using
        End Sub

    End Class

End Namespace
