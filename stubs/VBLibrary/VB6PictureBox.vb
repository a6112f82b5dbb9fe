' Stand-in for VBLibrary.VB6PictureBox (VB6 migration runtime): a PictureBox used as a container; adds VB6's AutoRedraw (WinForms keeps what is drawn anyway).
Namespace VBLibrary

    Public Class VB6PictureBox
        Inherits PictureBox

        Public Property AutoRedraw As Boolean

    End Class

End Namespace
