' Stand-in for VBLibrary.VB6Line (VB6 migration runtime): VB6's Line, drawn on its container from (X1, Y1) to (X2, Y2) in twips as the designer gives them.
Imports System.ComponentModel

Namespace VBLibrary

    Public Class VB6Line
        Inherits Component
        Implements ISupportInitialize

        Private mContainer As Control

        Public Property Name As String
        Public Property Name6 As String
        Public Property ParentForm As Object
        Public Property X1 As Single
        Public Property Y1 As Single
        Public Property X2 As Single
        Public Property Y2 As Single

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
            ' This stub always draws a thin black line, whereas a VB6 Line takes its look from
            ' BorderColor, BorderWidth and BorderStyle.
            e.Graphics.DrawLine(Pens.Black, X1 / VB6Form.TwipsPerPixel, Y1 / VB6Form.TwipsPerPixel, X2 / VB6Form.TwipsPerPixel, Y2 / VB6Form.TwipsPerPixel)
        End Sub

    End Class

End Namespace
