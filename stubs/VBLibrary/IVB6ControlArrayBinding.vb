' Part of the VBLibrary stand-in (VB6 migration runtime): lets a VB6Form join the control arrays it holds to its handlers.
Namespace VBLibrary

    Friend Interface IVB6ControlArrayBinding
        Sub BindTo(ByVal owner As Object)
    End Interface

End Namespace
