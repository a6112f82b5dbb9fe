' Stand-in for VBLibrary.VB6ProgressBar (VB6 migration runtime): a ProgressBar with VB6's Align (docking).
Namespace VBLibrary

    Public Class VB6ProgressBar
        Inherits ProgressBar

        Private mAlign As VBRUN.AlignConstants

        Public Property Align As VBRUN.AlignConstants
            Get
                Return mAlign
            End Get
            Set(value As VBRUN.AlignConstants)
                mAlign = value
                Select Case value
                    Case VBRUN.AlignConstants.vbAlignTop : Dock = DockStyle.Top
                    Case VBRUN.AlignConstants.vbAlignBottom : Dock = DockStyle.Bottom
                    Case VBRUN.AlignConstants.vbAlignLeft : Dock = DockStyle.Left
                    Case VBRUN.AlignConstants.vbAlignRight : Dock = DockStyle.Right
                    Case Else : Dock = DockStyle.None
                End Select
            End Set
        End Property

    End Class

End Namespace
