' Stand-in for the VB6 migration run-time library: the VB6 constant sets (enums) the program uses, with their VB6 values.

Namespace VBLibrary

    Public Enum VB6BackStyleConstants
        vbTransparent = 0
        Transparent = 0
        ccTransparent = 0
        vb6bsTransparent = 0
        vb6Transparent = 0
        vbOpaque = 1
    End Enum

    Public Enum VB6BorderStyleConstants
        vbBSNone = 0
        vbFixedSingle = 1
        FixedSingle = 1
        vb6bsFixedSingle = 1
        vb6FixedSingle = 1
    End Enum

    Public Enum VB6AppearanceConstants
        vbFlat = 0
        ccFlat = 0
        vb6AppFlat = 0
        vb3D = 1
    End Enum

End Namespace

Namespace VBLibrary.VBRUN

    Public Enum AlignConstants
        vbAlignNone = 0
        vbAlignTop = 1
    End Enum

    Public Enum AlignmentConstants
        vbCenter = 2
    End Enum

    Public Enum ButtonConstants
        vbButtonGraphical = 1
    End Enum

    ''' <summary>
    ''' Only vbUnchecked and vbChecked exist here, while VB6's CheckBoxConstants also has vbGrayed
    ''' (2), so a grayed check box has no named value.
    ''' </summary>
    Public Enum CheckBoxConstants
        vbUnchecked = 0
        vbChecked = 1
    End Enum

    Public Enum ComboBoxConstants
        vbComboDropdown = 0
        vbComboDropdownList = 2
    End Enum

    Public Enum FormBorderStyleConstants
        vbFixedSingle = 1
        FixedSingle = 1
        vbSizable = 2
    End Enum

    Public Enum MousePointerConstants
        vbDefault = 0
        vbHourglass = 11
    End Enum

    Public Enum ScaleModeConstants
        vbPixels = 3
    End Enum

    ''' <summary>
    ''' Only vbVertical is named here, while VB6's ScrollBarConstants also has vbSBNone (0),
    ''' vbHorizontal (1) and vbBoth (3).
    ''' </summary>
    Public Enum ScrollBarConstants
        vbVertical = 2
    End Enum

End Namespace

Namespace VBLibrary.MSFlexGridLib

    Public Enum AlignmentSettings
        flexAlignLeftBottom = 2
        flexAlignCenterCenter = 4
        flexAlignCenterBottom = 5
        flexAlignRightCenter = 7
    End Enum

    Public Enum AllowUserResizeSettings
        flexResizeColumns = 1
    End Enum

    Public Enum AppearanceSettings
        flexFlat = 0
    End Enum

    Public Enum BorderStyleSettings
        flexBorderNone = 0
    End Enum

    Public Enum FocusRectSettings
        flexFocusNone = 0
    End Enum

    Public Enum GridLineSettings
        flexGridNone = 0
    End Enum

    Public Enum HighLightSettings
        flexHighlightNever = 0
        flexHighlightAlways = 1
        flexHighlightWithFocus = 2
    End Enum

    Public Enum ScrollBarsSettings
        flexScrollBarVertical = 2
    End Enum

    Public Enum SelectionModeSettings
        flexSelectionByRow = 1
    End Enum

End Namespace

Namespace VBLibrary.MSComctlLib

    Public Enum LabelEditConstants
        tvwAutomatic = 0
    End Enum

End Namespace

Namespace VBLibrary.MSMask

    Public Enum ClipModeConstants
        mskIncludeLiterals = 0
        mskExcludeLiterals = 1
    End Enum

End Namespace
