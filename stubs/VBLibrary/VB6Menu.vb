' Stand-in for VBLibrary.VB6Menu (VB6 migration runtime): a VB6 menu item (Caption, Checked, Enabled, Visible, Click) as a ToolStripMenuItem.
Namespace VBLibrary

    Public Class VB6Menu
        Inherits ToolStripMenuItem

        Public Property Caption As String
            Get
                Return Text
            End Get
            Set(value As String)
                Text = value
            End Set
        End Property

        ' VB6 Visible is the item's own setting, whether or not its menu is open.
        Public Shadows Property Visible As Boolean
            Get
                Return Available
            End Get
            Set(value As Boolean)
                Available = value
            End Set
        End Property

        Public Property HelpContextID As Integer

    End Class

End Namespace
