' Stand-in for VBLibrary.VB6MainMenu (VB6 migration runtime): a VB6 form's menu bar, as a MenuStrip.
Namespace VBLibrary

    Public Class VB6MainMenu
        Inherits MenuStrip
    End Class

End Namespace
