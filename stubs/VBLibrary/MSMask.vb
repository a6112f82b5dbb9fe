' Stand-in for VBLibrary.MSMask (VB6 migration runtime): the Masked Edit control's ClipModeConstants.
Namespace VBLibrary.MSMask

    Public Enum ClipModeConstants
        mskIncludeLiterals = 0
        mskExcludeLiterals = 1
    End Enum

End Namespace
