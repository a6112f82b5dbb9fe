' Stand-in for VBLibrary.VB6OptionButton (VB6 migration runtime): a RadioButton whose Boolean Value raises Click when it turns True (by the user or by code), plus Caption, SetFocus and DblClick.
Namespace VBLibrary

    Public Class VB6OptionButton
        Inherits RadioButton

        Private Const TwipsPerPixel As Integer = 15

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

        ' The code places and sizes its controls in twips (optRel(2).Top = 360); the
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
