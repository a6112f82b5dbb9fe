' Declares the designer-generated part of a form class: three private Short flags and public
' control arrays that group its option buttons, text boxes and command buttons.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class f76EquipSegurancaEdita
	Inherits VBLibrary.VB6Form

    ''' <summary>
    ''' These three flags are private Short fields, so only code inside the class can read or change
    ''' them.
    ''' </summary>
    Private lfModoEdicao As Short
    Private lfTbVz As Short
    Private lfLoading As Short

    'Exigido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' These arrays are public, so other code can reach any grouped control by its index. The
    ''' option buttons are split into several arrays, one for each group.
    ''' </summary>
    Public opTpEquip As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    Public txLO As VBLibrary.VB6ControlArray(Of VBLibrary.VB6TextBox)
    Public txLA As VBLibrary.VB6ControlArray(Of VBLibrary.VB6TextBox)
    Public opMangTpValidadeTH As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    Public opMangTpValidadeInspecao As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    Public cmdPlst As VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)
    Public opExtTpValidadeCil As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    Public opExtTpValidadeTH As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    Public opExtTpValidadeInspecao As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    Public opTpValidade As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)

End Class
