' Stand-in for VBLibrary.VB6Frame (VB6 migration runtime): a GroupBox with VB6's Caption, ZOrder and a parameterless Click.
Namespace VBLibrary

    Public Class VB6Frame
        Inherits GroupBox

        Private Const TwipsPerPixel As Integer = 15

        Public Shadows Event Click()

        Public Property Caption As String
            Get
                Return Text
            End Get
            Set(value As String)
                Text = value
            End Set
        End Property

        ' The code places and sizes its controls in twips (frUnidade.Height = 5465); the
        ' designer code keeps pixels through Location and Size.
        Public Shadows Property Left As Integer
            Get
                Return MyBase.Left * TwipsPerPixel
            End Get
            Set(value As Integer)
                MyBase.Left = value \ TwipsPerPixel
            End Set
        End Property

        Public Shadows Property Top As Integer
            Get
                Return MyBase.Top * TwipsPerPixel
            End Get
            Set(value As Integer)
                MyBase.Top = value \ TwipsPerPixel
            End Set
        End Property

        Public Shadows Property Width As Integer
            Get
                Return MyBase.Width * TwipsPerPixel
            End Get
            Set(value As Integer)
                MyBase.Width = value \ TwipsPerPixel
            End Set
        End Property

        Public Shadows Property Height As Integer
            Get
                Return MyBase.Height * TwipsPerPixel
            End Get
            Set(value As Integer)
                MyBase.Height = value \ TwipsPerPixel
            End Set
        End Property

        ' VB6 ZOrder: 0 brings to the front, 1 sends to the back.
        Public Sub ZOrder(Optional position As Integer = 0)
            If position = 0 Then BringToFront() Else SendToBack()
        End Sub

        Protected Overrides Sub OnClick(e As EventArgs)
            MyBase.OnClick(e)
            If VB6Control.EventsOn(Me) Then RaiseEvent Click()
        End Sub

    End Class

End Namespace
