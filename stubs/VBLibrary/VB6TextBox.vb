' Stand-in for VBLibrary.VB6TextBox (VB6 migration runtime): a TextBox with VB6's SelStart/SelLength/Locked/ToolTipText/SetFocus and the VB6 events (Change on every text change, KeyPress/KeyDown with ByRef key codes).
Namespace VBLibrary

    Public Class VB6TextBox
        Inherits TextBox

        Private Const TwipsPerPixel As Integer = 15

        Private Shared ReadOnly mTips As New ToolTip()
        Private mToolTipText As String = ""

        Public Event Change()
        Public Shadows Event Click()
        Public Shadows Event GotFocus()
        Public Shadows Event LostFocus()
        Public Shadows Event KeyPress(ByRef KeyAscii As Short)
        Public Shadows Event KeyDown(ByRef KeyCode As Short, ByRef Shift As Short)

        Public Property SelStart As Integer
            Get
                Return SelectionStart
            End Get
            Set(value As Integer)
                SelectionStart = value
            End Set
        End Property

        Public Property SelLength As Integer
            Get
                Return SelectionLength
            End Get
            Set(value As Integer)
                SelectionLength = value
            End Set
        End Property

        Public Property Locked As Boolean
            Get
                Return [ReadOnly]
            End Get
            Set(value As Boolean)
                [ReadOnly] = value
            End Set
        End Property

        Public Property PasswordChar_ As Char
            Get
                Return PasswordChar
            End Get
            Set(value As Char)
                PasswordChar = value
            End Set
        End Property

        Public Property ToolTipText As String
            Get
                Return mToolTipText
            End Get
            Set(value As String)
                mToolTipText = If(value, "")
                mTips.SetToolTip(Me, mToolTipText)
            End Set
        End Property

        ' The code places and sizes its controls in twips (txDescrEquip.Height = 915); the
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

        ''' <summary>
        ''' HelpContextID and DragMode are only stored in this stub, so F1 opens no help topic and
        ''' an automatic DragMode starts no drag, unlike VB6, where both take effect.
        ''' </summary>
        Public Property HelpContextID As Integer
        Public Property DragMode As VBRUN.DragModeConstants

        Public Sub SetFocus()
            VB6Control.SetFocusOf(Me)
        End Sub

        Protected Overrides Sub OnTextChanged(e As EventArgs)
            MyBase.OnTextChanged(e)
            If VB6Control.EventsOn(Me) Then RaiseEvent Change()
        End Sub

        Protected Overrides Sub OnClick(e As EventArgs)
            MyBase.OnClick(e)
            If VB6Control.EventsOn(Me) Then RaiseEvent Click()
        End Sub

        Protected Overrides Sub OnEnter(e As EventArgs)
            MyBase.OnEnter(e)
            VB6Control.RaiseFocusEvent(Sub() RaiseEvent GotFocus())
        End Sub

        Protected Overrides Sub OnLeave(e As EventArgs)
            MyBase.OnLeave(e)
            VB6Control.RaiseFocusEvent(Sub() RaiseEvent LostFocus())
        End Sub

        Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
            Dim code As Short = CShort(e.KeyCode)
            Dim shift As Short = VB6Control.ShiftOf(e)
            RaiseEvent KeyDown(code, shift)
            If code = 0 Then e.Handled = True
            MyBase.OnKeyDown(e)
        End Sub

        Protected Overrides Sub OnKeyPress(e As KeyPressEventArgs)
            Dim k As Short = VB6Control.KeyAsciiOf(e)
            RaiseEvent KeyPress(k)
            If VB6Control.ApplyKeyAscii(e, k) Then MyBase.OnKeyPress(e)
        End Sub

    End Class

End Namespace
