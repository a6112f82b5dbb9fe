' Stand-in for VBLibrary.VB6Label (VB6 migration runtime): a Label with VB6's Caption, BackStyle and Appearance and the Click/Change events.
Namespace VBLibrary

    Public Class VB6Label
        Inherits Label

        Private mBackStyle As VB6BackStyleConstants = VB6BackStyleConstants.vbOpaque

        Public Event Change()
        Public Shadows Event Click()

        Public Property Caption As String
            Get
                Return Text
            End Get
            Set(value As String)
                Text = value
            End Set
        End Property

        ' Transparent lets the container show through.
        Public Property BackStyle As VB6BackStyleConstants
            Get
                Return mBackStyle
            End Get
            Set(value As VB6BackStyleConstants)
                mBackStyle = value
                ' Setting vbOpaque again leaves BackColor transparent in this stub, whereas a VB6
                ' label fills with its BackColor again.
                If value = VB6BackStyleConstants.vbTransparent Then BackColor = Color.Transparent
            End Set
        End Property

        Public Property Appearance As VB6AppearanceConstants

        Protected Overrides Sub OnTextChanged(e As EventArgs)
            MyBase.OnTextChanged(e)
            If VB6Control.EventsOn(Me) Then RaiseEvent Change()
        End Sub

        Protected Overrides Sub OnClick(e As EventArgs)
            MyBase.OnClick(e)
            If VB6Control.EventsOn(Me) Then RaiseEvent Click()
        End Sub

    End Class

End Namespace
