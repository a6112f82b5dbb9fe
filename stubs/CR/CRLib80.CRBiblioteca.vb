' Stand-in for CRLib80.CRBiblioteca (maker's general library): GetTextBoxValue gives what was
' typed in an edit box without the mask's literals and prompts, trimmed ("" when nothing was
' typed); for a box without a mask, its trimmed text.
Namespace CRLib80

    Public NotInheritable Class CRBiblioteca

        Private Sub New()
        End Sub

        Public Shared Function GetTextBoxValue(Caixa As Object) As String
            If TypeOf Caixa Is VBLibrary.VB6MaskEdBox Then Return Trim(DirectCast(Caixa, VBLibrary.VB6MaskEdBox).ClipText)
            Return Trim(CStr(If(Caixa.Text, "")))
        End Function

    End Class

End Namespace
