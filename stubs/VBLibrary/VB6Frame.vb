' Stand-in for VBLibrary.VB6Frame (VB6 migration runtime): a GroupBox with VB6's Caption, ZOrder and a parameterless Click.
Namespace VBLibrary

    Public Class VB6Frame
        Inherits GroupBox

        Public Shadows Event Click()

        Public Property Caption As String
            Get
                Return Text
            End Get
            Set(value As String)
                Text = value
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
