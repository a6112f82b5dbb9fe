' Stand-in for VBLibrary.MSMask (VB6 migration runtime): the Masked Edit control's ClipModeConstants, under the names the designer files use.
Namespace VBLibrary.MSMask

    Public Enum ClipModeConstants
        mskIncludeLiterals = 0
        mskExcludeLiterals = 1
        ClipLiterals = 1
        VB6_ClipLiterals = 1
        mskExcludePrompt = 1
    End Enum

End Namespace
