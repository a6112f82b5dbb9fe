' Declares a form, built on VBLibrary.VB6Form, that holds flags typed as Short, a local type code,
' an o77SAU_POS_ACIDENTE_TRAB instance and two public control arrays.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Friend Class f76HistoricoAfastComplemento
	Inherits VBLibrary.VB6Form
#Region "Declarations"
    Dim o77SAU_POS_ACIDENTE_TRAB As o77SAU_POS_ACIDENTE_TRAB

    Dim lfCancela As Short

    Dim lfModoEdicao As Short
    Dim lfTbVz As Short

    Dim lfLoading As Short

    Dim iTpLocal As Short

#End Region
#Region "Form Controls"
    ''' <summary>
    ''' The option buttons and command buttons are each kept in one typed control array rather than
    ''' as separate fields.
    ''' </summary>
    Public optCond As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    Public cmdPlist As VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)
#End Region
#Region "Windows Form Designer generated code "
#End Region
End Class
