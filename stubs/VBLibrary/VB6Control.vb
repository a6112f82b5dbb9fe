' Stand-in for VBLibrary.VB6Control (VB6 migration runtime): the base the code casts VB6 controls to (Height, Name); it also holds what the VB6 control stand-ins share (event gating, key codes, SetFocus).
Namespace VBLibrary

    Public Class VB6Control
        Inherits Control

        Private Shared mFocusEvents As Integer

        ' VB6 raises no control events while a form's designer code builds it: a control that is
        ' not yet placed on a form raises none.
        Friend Shared Function EventsOn(c As Control) As Boolean
            Return c.FindForm() IsNot Nothing
        End Function

        Friend Shared Function KeyAsciiOf(e As KeyPressEventArgs) As Short
            Return CShort(AscW(e.KeyChar) And &H7FFF)
        End Function

        ' What a KeyPress handler did to KeyAscii: 0 swallows the key (returns False), another
        ' code replaces the typed character.
        Friend Shared Function ApplyKeyAscii(e As KeyPressEventArgs, k As Short) As Boolean
            If k = 0 Then
                e.Handled = True
                Return False
            End If
            e.KeyChar = ChrW(k)
            Return True
        End Function

        ' VB6 Shift argument: 1 Shift, 2 Ctrl, 4 Alt.
        Friend Shared Function ShiftOf(e As KeyEventArgs) As Short
            Return CShort(CInt(e.Modifiers) >> 16)
        End Function

        Friend Shared Sub RaiseFocusEvent(raise As Action)
            mFocusEvents += 1
            Try
                raise()
            Finally
                mFocusEvents -= 1
            End Try
        End Sub

        ' VB6 SetFocus. Inside a GotFocus/LostFocus handler the move waits for the focus change
        ' under way to finish; on a form not shown yet the control gets the focus when it shows.
        Friend Shared Sub SetFocusOf(c As Control)
            If mFocusEvents > 0 AndAlso c.IsHandleCreated Then
                c.BeginInvoke(New MethodInvoker(Sub() c.Focus()))
            ElseIf c.CanFocus Then
                c.Focus()
            Else
                Dim f As Form = c.FindForm()
                If f IsNot Nothing AndAlso Not f.Visible Then f.ActiveControl = c
            End If
        End Sub

    End Class

End Namespace
