' Declares fields for part of an MDI form's menus: ToolStripSeparator dividers, VB6Menu items and
' one VB6ControlArray of VB6Menu, merged into the rest of MDISaude because the class is Partial.
Partial Class MDISaude
    Inherits VBLibrary.VB6MdiForm
    ''' <summary>
    ''' WithEvents lets methods of the class handle these fields' events through Handles clauses,
    ''' and re-binds them when a field is reassigned.
    ''' </summary>
    Public WithEvents mnuCadOpcCipa_001 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuCadOpcCipa_003 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuCadOpc_018 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuCadOpc_020 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuCadOpcAtvPeInAp_000 As VBLibrary.VB6Menu
    Public WithEvents mnuCadOpcAtvPeInAp_001 As VBLibrary.VB6Menu
    ''' <summary>
    ''' Unlike its neighbours, this field has no WithEvents, so no Handles clause can name it.
    ''' </summary>
    Public mnuCadOpcAtvPeInAp As VBLibrary.VB6ControlArray(Of VBLibrary.VB6Menu)
    Public WithEvents mnuExmOpc_001 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuExmOpc_007 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuExmOpc_011 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuPPRA As VBLibrary.VB6Menu
    Public WithEvents mnuEquipOpc_003 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuOpcoes As VBLibrary.VB6Menu
    Public WithEvents mnuRelOpc_003 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuRelOpc_005 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuRelOpc_007 As System.Windows.Forms.ToolStripSeparator
End Class
