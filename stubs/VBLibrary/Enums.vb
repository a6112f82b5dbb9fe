' Stand-in for VBLibrary's shared enums (VB6 migration runtime): VBRUN / VBA constants and the VB6*Constants, with VB6's numeric values.
Namespace VBLibrary.VBRUN

    Public Enum MousePointerConstants
        vbDefault = 0
        vbArrow = 1
        vbCrosshair = 2
        vbIbeam = 3
        vbIconPointer = 4
        vbSizePointer = 5
        vbSizeNESW = 6
        vbSizeNS = 7
        vbSizeNWSE = 8
        vbSizeWE = 9
        vbUpArrow = 10
        vbHourglass = 11
        vbNoDrop = 12
        vbArrowHourglass = 13
        vbArrowQuestion = 14
        vbSizeAll = 15
        vbCustom = 99
    End Enum

    Public Enum CheckBoxConstants
        vbUnchecked = 0
        vbChecked = 1
        vbGrayed = 2
    End Enum

    Public Enum AlignConstants
        vbAlignNone = 0
        vbAlignTop = 1
        vbAlignBottom = 2
        vbAlignLeft = 3
        vbAlignRight = 4
    End Enum

    Public Enum FormBorderStyleConstants
        vbBSNone = 0
        vbFixedSingle = 1
        vbSizable = 2
        vbFixedDouble = 3
        vbFixedToolWindow = 4
        vbSizableToolWindow = 5
    End Enum

    Public Enum ComboBoxConstants
        vbComboDropdown = 0
        vbComboSimple = 1
        vbComboDropdownList = 2
    End Enum

    Public Enum ScrollBarConstants
        vbSBNone = 0
        vbHorizontal = 1
        vbVertical = 2
        vbBoth = 3
    End Enum

    ''' <summary>
    ''' VB6's ScaleModeConstants also has vbHimetric = 8, which this stub lacks.
    ''' </summary>
    Public Enum ScaleModeConstants
        vbUser = 0
        vbTwips = 1
        vbPoints = 2
        vbPixels = 3
        vbCharacters = 4
        vbInches = 5
        vbMillimeters = 6
        vbCentimeters = 7
    End Enum

    Public Enum CONST_BUTTONS
        vbOKOnly = 0
        vbOKCancel = 1
        vbAbortRetryIgnore = 2
        vbYesNoCancel = 3
        vbYesNo = 4
        vbRetryCancel = 5
        vbCritical = 16
        vbQuestion = 32
        vbExclamation = 48
        vbInformation = 64
    End Enum

    Public Enum ButtonConstants
        vbButtonStandard = 0
        vbButtonGraphical = 1
    End Enum

    Public Enum DragModeConstants
        vbManual = 0
        vbAutomatic = 1
    End Enum

    Public Enum FormShowConstants
        vbModeless = 0
        vbModal = 1
    End Enum

    ''' <summary>
    ''' Only vbKeyReturn is declared here. VB6's KeyCodeConstants also names every other key
    ''' (vbKeyTab = 9, vbKeyEscape = 27 and so on), so code that uses any of them will not build
    ''' against this stub.
    ''' </summary>
    Public Enum KeyCodeConstants
        vbKeyReturn = 13
    End Enum

End Namespace

Namespace VBLibrary.VBA

    Public Enum VbStrConv
        vbUpperCase = 1
        vbLowerCase = 2
        vbProperCase = 3
        vbWide = 4
        vbNarrow = 8
        vbKatakana = 16
        vbHiragana = 32
        vbUnicode = 64
        vbFromUnicode = 128
    End Enum

End Namespace

Namespace VBLibrary

    ' VB6 BackStyle: 0 transparent, 1 opaque.
    Public Enum VB6BackStyleConstants
        vbTransparent = 0
        vbOpaque = 1
    End Enum

    ' VB6 Appearance: 0 flat, 1 3D.
    Public Enum VB6AppearanceConstants
        vbFlat = 0
        vb3D = 1
    End Enum

    ' VB6 BorderStyle of controls: 0 none, 1 fixed single (lines and shapes: 1 solid).
    Public Enum VB6BorderStyleConstants
        vbBSNone = 0
        vbFixedSingle = 1
        vbBSDash = 2
        vbBSDot = 3
        vbBSDashDot = 4
        vbBSDashDotDot = 5
        vbBSInvisible = 6
        vbBSInsideSolid = 7
    End Enum

    ' VB6 MsgBox results.
    Public Enum VB6DialogResults
        OK = 1
        Cancel = 2
        Abort = 3
        Retry = 4
        Ignore = 5
        Yes = 6
        No = 7
    End Enum

End Namespace
