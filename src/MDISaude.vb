' Declares the fields of the MDISaude MDI form, which inherits VBLibrary.VB6MdiForm: three Boolean
' flags, a designer component container, fifteen public arrays of menu items and a background
' worker.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports ADODB
Imports VBLibrary

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Friend Class MDISaude
    Inherits VBLibrary.VB6MdiForm

    ''' <summary>
    ''' As Boolean fields, this flag and the two below start as False when the form is created.
    ''' </summary>
    Dim fModuloBloqueado As Boolean
    Dim fErroCargaMDI As Boolean

    Dim lfLoading As Boolean

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' Each public VB6ControlArray groups VB6Menu items, so a menu entry is reached through its
    ''' array, and code outside the form can read it.
    ''' </summary>
    Public mnuArqOpc As VBLibrary.VB6ControlArray(Of VBLibrary.VB6Menu)
    Public mnuCadOpc As VBLibrary.VB6ControlArray(Of VBLibrary.VB6Menu)
    Public mnuCadOpcFA As VBLibrary.VB6ControlArray(Of VBLibrary.VB6Menu)
    Public mnuCadGSEOpc As VBLibrary.VB6ControlArray(Of VBLibrary.VB6Menu)
    Public mnuCadOpcCipa As VBLibrary.VB6ControlArray(Of VBLibrary.VB6Menu)
    Public mnuExmOpc As VBLibrary.VB6ControlArray(Of VBLibrary.VB6Menu)
    Public mnuExmOpcConv As VBLibrary.VB6ControlArray(Of VBLibrary.VB6Menu)
    Public mnuPCMOpc As VBLibrary.VB6ControlArray(Of VBLibrary.VB6Menu)
    Public mnuPPROpc As VBLibrary.VB6ControlArray(Of VBLibrary.VB6Menu)
    Public mnuEquipOpc As VBLibrary.VB6ControlArray(Of VBLibrary.VB6Menu)
    Public mnuPrimSocOpc As VBLibrary.VB6ControlArray(Of VBLibrary.VB6Menu)
    Public mnuPPPOpc As VBLibrary.VB6ControlArray(Of VBLibrary.VB6Menu)
    Public mnuRelOpc As VBLibrary.VB6ControlArray(Of VBLibrary.VB6Menu)
    Public mnuCustomOpc As VBLibrary.VB6ControlArray(Of VBLibrary.VB6Menu)
    Public mnuAjuOpc As VBLibrary.VB6ControlArray(Of VBLibrary.VB6Menu)
    ''' <summary>
    ''' WithEvents lets methods handle this worker's events through Handles clauses.
    ''' </summary>
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker

End Class
