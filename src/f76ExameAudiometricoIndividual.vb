' Declares the form's state: private fields plus public arrays of command buttons, option buttons,
' check boxes and text boxes, each array holding controls of one type reached by index. Option
' Strict Off allows late binding and implicit narrowing conversions everywhere in the file.
Option Strict Off
Option Explicit On
Imports ADODB
Imports Microsoft.VisualBasic
<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class f76ExameAudiometricoIndividual
    Inherits VBLibrary.VB6Form

    ' VARIÁVEIS GLOBAIS

    Private lfLoading As Boolean
    ''' <summary>
    ''' Short is a 16-bit signed integer, so any value stored here must lie between -32768 and
    ''' 32767.
    ''' </summary>
    Private liModoEdicao As Short
    Private oExAudio As o76ExameAudiometrico


    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' These arrays are Public, so code outside the form can reach them and their controls
    ''' directly.
    ''' </summary>
    Public cmdPList As VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)
    Public opRefODNA As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    Public opRefOENA As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    Public opSeqODNAEA As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    Public opSeqOENAEA As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    Public ChkLOOEA As VBLibrary.VB6ControlArray(Of VBLibrary.VB6CheckBox)
    Public ChkLOOEM As VBLibrary.VB6ControlArray(Of VBLibrary.VB6CheckBox)
    Public txLOOE As VBLibrary.VB6ControlArray(Of VBLibrary.VB6TextBox)
    Public ChkLOODA As VBLibrary.VB6ControlArray(Of VBLibrary.VB6CheckBox)
    Public ChkLOODM As VBLibrary.VB6ControlArray(Of VBLibrary.VB6CheckBox)
    Public txLOOD As VBLibrary.VB6ControlArray(Of VBLibrary.VB6TextBox)
    Public ChkLAOEA As VBLibrary.VB6ControlArray(Of VBLibrary.VB6CheckBox)
    Public ChkLAOEM As VBLibrary.VB6ControlArray(Of VBLibrary.VB6CheckBox)
    Public ChkLAODA As VBLibrary.VB6ControlArray(Of VBLibrary.VB6CheckBox)
    Public chkLAODM As VBLibrary.VB6ControlArray(Of VBLibrary.VB6CheckBox)
    Public txLAOE As VBLibrary.VB6ControlArray(Of VBLibrary.VB6TextBox)
    Public txLAOD As VBLibrary.VB6ControlArray(Of VBLibrary.VB6TextBox)

End Class
