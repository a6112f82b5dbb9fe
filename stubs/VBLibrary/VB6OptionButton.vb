' Stand-in for VBLibrary.VB6OptionButton (VB6 migration runtime): a RadioButton whose Boolean Value raises Click when it turns True (by the user or by code), plus Caption, SetFocus and DblClick.
Namespace VBLibrary

    Public Class VB6OptionButton
        Inherits RadioButton

        Public Shadows Event Click()
        Public Event DblClick()

        Public Sub New()
            SetStyle(ControlStyles.StandardDoubleClick, True)
        End Sub

        Public Property Value As Boolean
            Get
                Return Checked
            End Get
            Set(value As Boolean)
                Checked = value
            End Set
        End Property

        Public Property Caption As String
            Get
                Return Text
            End Get
            Set(value As String)
                Text = value
            End Set
        End Property

        Public Sub SetFocus()
            VB6Control.SetFocusOf(Me)
        End Sub

        Protected Overrides Sub OnCheckedChanged(e As EventArgs)
            MyBase.OnCheckedChanged(e)
            If Checked AndAlso VB6Control.EventsOn(Me) Then RaiseEvent Click()
        End Sub

        Protected Overrides Sub OnDoubleClick(e As EventArgs)
            MyBase.OnDoubleClick(e)
            If VB6Control.EventsOn(Me) Then RaiseEvent DblClick()
        End Sub

    End Class

End Namespace
