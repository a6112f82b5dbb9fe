' Holds the state of a form built on VBLibrary.VB6Form: Short-typed mode and flag fields, one
' object each of four types from elsewhere in the program, and groups of command and option
' buttons.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class f76ExamePorColabEditaNew
    Inherits VBLibrary.VB6Form

    'recbe do oExMd o tipo de exame que vai ser visualizado, incluido ou alterado
    Dim lfModoEdicao As Short
    Dim lfTbVz As Short
    Dim lfLoading As Short

    Dim iTipoExameOcup As Short

    Dim oSauMpExInd As oSauExmIndiv

    Dim oSauMpExPInd As oSauExmPerIndiv

    Dim oSauMpExm As o76SauLotCrgExm

    Dim oSauMpExP As o76SauLotCrgExmPer

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each VB6ControlArray groups same-type buttons under one name, so code can reach a button by
    ''' its index rather than by a separate field.
    ''' </summary>
    Public cmdPLst As VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)
    Public opReTesteCompl As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    Public opOcup As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    Public opEst As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    Public opNor As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    Public opRef As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    Public opInterpr As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)

End Class
