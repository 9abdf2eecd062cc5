' Stand-in for the DevComponents control suite (DotNetBar, Editors, SuperGrid, AdvTree: third-party, not served by
' any registry): the enumerations the module's files name. Values are stored by the stand-in controls; most only
' choose a look and are otherwise ignored.

Namespace DevComponents.DotNetBar
    <Flags>
    Public Enum eBorderSide
        None = 0
        Left = 1
        Right = 2
        Top = 4
        Bottom = 8
        All = 15
    End Enum

    Public Enum eBorderType
        None
        SingleLine
    End Enum

    Public Enum eButtonColor
        Flat
        BlueOrb
        BlueWithBackground
        Orange
        OrangeWithBackground
        VistaToolbar
    End Enum

    Public Enum eButtonStyle
        [Default]
        ImageAndText
    End Enum

    Public Enum eColorSchemePart
        None
        BarBackground
        BarBackground2
        BarDockedBorder
        ItemCheckedBackground
        ItemPressedBackground2
        ItemText
        PanelBackground
        PanelBackground2
        PanelBorder
        PanelText
    End Enum

    Public Enum eCornerType
        Square
        Rounded
    End Enum

    Public Enum eDockSide
        None
        Document
    End Enum

    Public Enum eDotNetBarStyle
        StyleManagerControlled
        Office2007
        Office2010
        VS2005
        VisualStudio2012Light
    End Enum

    Public Enum eGradientType
        Linear
        Radial
    End Enum

    Public Enum eHorizontalItemsAlignment
        Left
        Right
    End Enum

    Public Enum eImagePosition
        Left
        Right
        Top
    End Enum

    Public Enum eItemAlignment
        Near
        Far
    End Enum

    Public Enum eMenuVisibility
        VisibleAlways
    End Enum

    Public Enum eShortcut
        None
        AltDown
        AltDownArrow
        CtrlI
        CtrlU
        F2
    End Enum

    Public Enum eSplitterStyle
        Office2007
    End Enum

    Public Enum eStyle
        Office2010Blue
    End Enum

    Public Enum eStyleBorderType
        None
        Solid
    End Enum

    Public Enum eStyleTextAlignment
        Near
        Center
    End Enum

    Public Enum eSuperTabLayoutType
        SingleLine
    End Enum

    Public Enum eSuperTabStyle
        Flat
        WinMediaPlayer12
    End Enum

    Public Enum eTabLayoutType
        FixedWithNavigationBox
        Multiline
    End Enum

    Public Enum eTabStripAlignment
        Top
        Left
    End Enum

    Public Enum eTabStripStyle
        VS2005
        Office2007Dock
        Office2007Document
        Office2010
    End Enum

    Public Enum eTooltipColor
        System
    End Enum
End Namespace

Namespace DevComponents.DotNetBar.Controls
    Public Enum eSlideSide
        Left
        Right
    End Enum

    Public Enum eFlyoutDisplayMode
        Manual
        LeftMouseButtonClick
    End Enum

    Public Enum ePointerSide
        Top
    End Enum
End Namespace

Namespace DevComponents.Editors
    Public Enum eDateTimePickerFormat
        [Short]
        [Long]
        Custom
    End Enum

    Public Enum eHorizontalAlignment
        Left
        Center
    End Enum

    Public Enum eTextAlignment
        Left
        Center
    End Enum
End Namespace

Namespace DevComponents.DotNetBar.SuperGrid
    Public Enum SelectionGranularity
        Cell
        Row
    End Enum

    Public Enum MouseEditMode
        DoubleClick
        SingleClick
    End Enum

    Public Enum RelativeSelection
        None
    End Enum
End Namespace

Namespace DevComponents.DotNetBar.SuperGrid.Style
    Public Enum Alignment
        NotSet
        MiddleLeft
        MiddleCenter
    End Enum
End Namespace
