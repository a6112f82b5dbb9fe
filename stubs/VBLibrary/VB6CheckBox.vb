' Stand-in for VBLibrary.VB6CheckBox (VB6 migration runtime): a CheckBox whose Value is VB6's 0/1/2 (unchecked/checked/grayed); any change of it, by the user or by code, raises Click.
Namespace VBLibrary

    Public Class VB6CheckBox
        Inherits CheckBox

        Public Shadows Event Click()

        Public Property Value As Short
            Get
                Return CShort(CheckState)
            End Get
            Set(value As Short)
                CheckState = CType(value, CheckState)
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

        Protected Overrides Sub OnCheckStateChanged(e As EventArgs)
            MyBase.OnCheckStateChanged(e)
            If VB6Control.EventsOn(Me) Then RaiseEvent Click()
        End Sub

    End Class

End Namespace
