' Stand-in for VBLibrary.IVB6ComponentContainer (VB6 migration runtime): marks the form that owns windowless VB6 components (timers, lines, image lists).
Namespace VBLibrary

    Public Interface IVB6ComponentContainer
    End Interface

End Namespace
