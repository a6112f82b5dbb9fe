' Stand-in for VBLibrary.VB6UserControl (VB6 migration runtime): base class of hosted user controls, with the VB6 designer properties.
Namespace VBLibrary

    Public Class VB6UserControl
        Inherits UserControl

        Private _align As VBRUN.AlignConstants
        Private _invisible As Boolean

        ' VB6 Align docks the control to an edge of its form.
        Public Property Align As VBRUN.AlignConstants
            Get
                Return _align
            End Get
            Set(value As VBRUN.AlignConstants)
                _align = value
                Select Case value
                    Case VBRUN.AlignConstants.vbAlignTop : Dock = DockStyle.Top
                    Case VBRUN.AlignConstants.vbAlignBottom : Dock = DockStyle.Bottom
                    Case VBRUN.AlignConstants.vbAlignLeft : Dock = DockStyle.Left
                    Case VBRUN.AlignConstants.vbAlignRight : Dock = DockStyle.Right
                    Case Else : Dock = DockStyle.None
                End Select
            End Set
        End Property

        Public Property AutoRedraw As Boolean

        Public Property KeyPreview As Boolean

        ' A control that is invisible at run time never shows on its form.
        Public Property InvisibleAtRuntime As Boolean
            Get
                Return _invisible
            End Get
            Set(value As Boolean)
                _invisible = value
                If value Then Visible = False
            End Set
        End Property

    End Class

End Namespace
