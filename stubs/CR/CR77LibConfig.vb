' Stand-in for CR77LibConfig.oCmdDialog (maker's configuration library, the shared file dialog):
' one VBLibrary.VB6CommonDialog for the whole program. Callers also write oCmdDialog without the
' CR77LibConfig qualifier, which the project reaches through its CR77Lib import, so CR77Lib
' carries the same object.
Namespace CR77LibConfig

    Public Module CR77LibConfigGlobal

        Public ReadOnly Property oCmdDialog As VBLibrary.VB6CommonDialog
            Get
                If mDialogo Is Nothing Then mDialogo = New VBLibrary.VB6CommonDialog
                Return mDialogo
            End Get
        End Property
        Private mDialogo As VBLibrary.VB6CommonDialog

    End Module

End Namespace

Namespace CR77Lib

    Public Module CR77LibConfigUnqualified

        Public ReadOnly Property oCmdDialog As VBLibrary.VB6CommonDialog
            Get
                Return CR77LibConfig.oCmdDialog
            End Get
        End Property

    End Module

End Namespace
