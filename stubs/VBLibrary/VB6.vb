' Stand-in for VBLibrary.VB6 (VB6 migration runtime): the VB6.MsgBox6 spelling used where a file lacks the `Imports VB6 = ...` alias.
Namespace VBLibrary

    Public NotInheritable Class VB6

        Private Sub New()
        End Sub

        Public Shared Function MsgBox6(ByVal Prompt As Object, Optional ByVal Buttons As MsgBoxStyle = MsgBoxStyle.OkOnly, Optional ByVal Title As Object = Nothing) As MsgBoxResult
            Return VB6Methods.MsgBox6(Prompt, Buttons, Title)
        End Function

    End Class

End Namespace
