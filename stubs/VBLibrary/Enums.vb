' Stand-in for the VB6 migration runtime VBLibrary: the VB6 constant enums the program and the
' other stand-ins use (VBRUN, MSFlexGridLib, MSMask, MSComctlLib), with the VB6 numeric values.
' Names that differ only in spelling are aliases of one value.

Namespace VBLibrary

    Public Enum VB6BackStyleConstants
        vbTransparent = 0
        Transparent = 0
        _VB6BackStyleTransparent = 0
        VB6Transparent = 0
        vbOpaque = 1
    End Enum

    ' Label/PictureBox border: 1 is the single solid line (same value as WinForms BorderStyle.FixedSingle).
    Public Enum VB6BorderStyleConstants
        vbBSNone = 0
        vbFixedSingle = 1
        FixedSingle = 1
        VB6FixedSingle = 1
        _VB6BorderStyleFixedSingle = 1
        vbBSSolid = 1
        vbBSSingle = 1
        _VB6BorderStyleSolid = 1
    End Enum

    Public Enum VB6AppearanceConstants
        vbFlat = 0
        vb3D = 1
    End Enum

End Namespace

Namespace VBLibrary.VBRUN

    Public Enum MousePointerConstants
        vbDefault = 0
        vbArrow = 1
        vbIbeam = 3
        vbHourglass = 11
    End Enum

    Public Enum AlignConstants
        vbAlignNone = 0
        vbAlignTop = 1
        Top = 1
        vbAlignBottom = 2
        vbAlignLeft = 3
        vbAlignRight = 4
    End Enum

    Public Enum FormBorderStyleConstants
        vbBSNone = 0
        vbFixedSingle = 1
        FixedSingle = 1
        Fixed_Single = 1
        vbSizable = 2
        vbFixedDouble = 3
        vbFixedToolWindow = 4
        vbSizableToolWindow = 5
    End Enum

    ' Same values as WinForms ScrollBars (None, Horizontal, Vertical, Both).
    Public Enum ScrollBarConstants
        vbSBNone = 0
        vbHorizontal = 1
        vbVertical = 2
        Vertical = 2
        VbVerticalBar = 2
        vbBoth = 3
    End Enum

    Public Enum ComboBoxConstants
        vbComboDropdown = 0
        vbComboSimple = 1
        vbComboDropdownList = 2
    End Enum

    Public Enum CheckBoxConstants
        vbUnchecked = 0
        vbChecked = 1
        vbGrayed = 2
    End Enum

    Public Enum ScaleModeConstants
        vbUser = 0
        vbTwips = 1
        vbPoints = 2
        vbPixels = 3
    End Enum

    Public Enum ButtonConstants
        vbButtonStandard = 0
        vbButtonGraphical = 1
    End Enum

    ' Same values as Microsoft.VisualBasic.AppWinStyle, so Shell() takes them.
    Public Enum AppWinStyle
        vbHide = 0
        vbNormalFocus = 1
        vbMinimizedFocus = 2
        vbMaximizedFocus = 3
        vbNormalNoFocus = 4
        vbMinimizedNoFocus = 6
    End Enum

End Namespace

Namespace VBLibrary.MSFlexGridLib

    Public Enum AlignmentSettings
        flexAlignLeftTop = 0
        flexAlignLeftCenter = 1
        flexAlignLeftBottom = 2
        flexAlignCenterTop = 3
        flexAlignCenterCenter = 4
        flexAlignCenterBottom = 5
        flexAlignRightTop = 6
        flexAlignRightCenter = 7
        flexAlignRightBottom = 8
        flexAlignGeneral = 9
    End Enum

    Public Enum GridLineSettings
        flexGridNone = 0
        flexGridFlat = 1
        flexGridInset = 2
        flexGridRaised = 3
    End Enum

    Public Enum HighLightSettings
        flexHighlightNever = 0
        flexHighlightAlways = 1
        flexHighlightWithFocus = 2
    End Enum

    Public Enum FocusRectSettings
        flexFocusNone = 0
        flexFocusLight = 1
        flexFocusHeavy = 2
    End Enum

    Public Enum BorderStyleSettings
        flexBorderNone = 0
        flexBorderSingle = 1
    End Enum

    Public Enum AppearanceSettings
        flexFlat = 0
        flex3D = 1
    End Enum

    Public Enum SelectionModeSettings
        flexSelectionFree = 0
        flexSelectionByRow = 1
        flexSelectionByColumn = 2
    End Enum

    Public Enum AllowUserResizeSettings
        flexResizeNone = 0
        flexResizeColumns = 1
        flexResizeRows = 2
        flexResizeBoth = 3
    End Enum

    Public Enum ScrollBarsSettings
        flexScrollBarNone = 0
        flexScrollBarHorizontal = 1
        flexScrollBarVertical = 2
        flexScrollBarBoth = 3
    End Enum

End Namespace

Namespace VBLibrary.MSMask

    ' What Text/ClipText give back: with literals (0) or without them (1).
    Public Enum ClipModeConstants
        mskIncludeLiterals = 0
        mskExcludeLiterals = 1
        VB6ClipASCII = 1
    End Enum

End Namespace

Namespace VBLibrary.MSComctlLib

    ' tvwAutomatic lets the user edit node labels; tvwManual does not.
    Public Enum LabelEditConstants
        tvwAutomatic = 0
        tvwManual = 1
    End Enum

    Public Enum TreeStyleConstants
        tvwTextOnly = 0
        tvwPictureText = 1
        tvwPlusMinusText = 2
        tvwPlusPictureText = 3
        tvwTreelinesText = 4
        tvwTreelinesPictureText = 5
        tvwTreelinesPlusMinusText = 6
        tvwTreelinesPlusMinusPictureText = 7
    End Enum

End Namespace
