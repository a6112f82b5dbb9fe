' Stand-in for VBLibrary.VB6MaskEdBox (VB6 migration runtime): VB6's Masked Edit box on a MaskedTextBox: Text follows TextMaskFormat (as the designer files set it), FormattedText is the text with literals and prompts ("__/__/____" when a date box is blank), ClipText the bare input; Mask = "" keeps what was typed; VB6 events.
Namespace VBLibrary

    Public Class VB6MaskEdBox
        Inherits MaskedTextBox

        Private mFormat As String = ""
        Private mMasking As Boolean

        Public Event Change()
        Public Shadows Event GotFocus()
        Public Shadows Event LostFocus()
        Public Shadows Event KeyPress(ByRef KeyAscii As Short)
        Public Shadows Event KeyDown(ByRef KeyCode As Short, ByRef Shift As Short)

        Public Shadows Property Mask As String
            Get
                Return MyBase.Mask
            End Get
            Set(value As String)
                value = If(value, "")
                If value = MyBase.Mask Then Return
                Dim before As String = ClipText
                Dim kept As String = Shown()
                Dim fmt As MaskFormat = TextMaskFormat
                mMasking = True
                Try
                    MyBase.Mask = value
                    TextMaskFormat = fmt  ' Mono resets it with an empty mask
                    MyBase.Text = kept
                Finally
                    mMasking = False
                End Try
                If ClipText <> before AndAlso VB6Control.EventsOn(Me) Then RaiseEvent Change()
            End Set
        End Property

        ' The text as TextMaskFormat asks (the WinForms meaning, which Mono does not keep).
        Public Shadows Property Text As String
            Get
                Dim p As System.ComponentModel.MaskedTextProvider = Provider()
                If p Is Nothing Then Return MyBase.Text
                Return p.ToString(TextMaskFormat = MaskFormat.IncludePrompt OrElse TextMaskFormat = MaskFormat.IncludePromptAndLiterals,
                                  TextMaskFormat = MaskFormat.IncludeLiterals OrElse TextMaskFormat = MaskFormat.IncludePromptAndLiterals)
            End Get
            Set(value As String)
                MyBase.Text = If(value, "")
            End Set
        End Property

        Public ReadOnly Property FormattedText As String
            Get
                Dim p As System.ComponentModel.MaskedTextProvider = Provider()
                If p IsNot Nothing Then Return p.ToString(True, True)
                Dim t As String = MyBase.Text
                If mFormat = "" OrElse t = "" Then Return t
                If IsNumeric(t) Then Return Strings.Format(CDbl(t), mFormat)
                If IsDate(t) Then Return Strings.Format(CDate(t), mFormat)
                Return t
            End Get
        End Property

        Public ReadOnly Property ClipText As String
            Get
                Dim p As System.ComponentModel.MaskedTextProvider = Provider()
                If p Is Nothing Then Return MyBase.Text
                Return p.ToString(False, False)
            End Get
        End Property

        ' VB6 display format, applied to FormattedText of an unmasked box.
        Public Property Format As String
            Get
                Return mFormat
            End Get
            Set(value As String)
                mFormat = If(value, "")
            End Set
        End Property

        Public Property ClipMode As MSMask.ClipModeConstants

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

        Public Sub SetFocus()
            VB6Control.SetFocusOf(Me)
        End Sub

        Private Function Provider() As System.ComponentModel.MaskedTextProvider
            If MyBase.Mask = "" Then Return Nothing
            Return MaskedTextProvider
        End Function

        ' What the box shows, literals kept and blanks dropped: "" when nothing was typed.
        Private Function Shown() As String
            Dim p As System.ComponentModel.MaskedTextProvider = Provider()
            If p Is Nothing Then Return MyBase.Text
            If p.AssignedEditPositionCount = 0 Then Return ""
            Return p.ToString(False, True).TrimEnd()
        End Function

        Protected Overrides Sub OnTextChanged(e As EventArgs)
            MyBase.OnTextChanged(e)
            If Not mMasking AndAlso VB6Control.EventsOn(Me) Then RaiseEvent Change()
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

        ' A swallowed key must not reach the base class: Mono's MaskedTextBox places the
        ' character even when the key is marked handled.
        Protected Overrides Sub OnKeyPress(e As KeyPressEventArgs)
            Dim k As Short = VB6Control.KeyAsciiOf(e)
            RaiseEvent KeyPress(k)
            If VB6Control.ApplyKeyAscii(e, k) Then MyBase.OnKeyPress(e)
        End Sub

    End Class

End Namespace
