' Stand-in for the enums of DevComponents DotNetBar and its editors: only the values 002 names.
Namespace DotNetBar
    Public Enum eCornerType
        Square
        Rounded
    End Enum

    Public Enum eDotNetBarStyle
        Office2007
        Metro
        StyleManagerControlled
    End Enum

    Public Enum eStyle
        Metro = 13
    End Enum

    Public Enum eStyleBorderType
        None
        Solid
    End Enum

    Public Enum eStyleTextAlignment
        Near
        Center
    End Enum

    Public Enum eBorderType
        SingleLine = 1
    End Enum

    <Flags>
    Public Enum eBorderSide
        Left = 1
        Right = 2
        Bottom = 4
    End Enum

    Public Enum eButtonColor
        Flat
        OrangeWithBackground
        Office2007WithBackground
    End Enum

    Public Enum eColorSchemePart
        PanelBackground = 1
        PanelBackground2
        PanelBorder
        PanelText
        BarBackground
        BarBackground2
        BarDockedBorder
    End Enum

    Public Enum eItemAlignment
        Far = 1
    End Enum

    Public Enum eImagePosition
        Top = 1
    End Enum

    Public Enum eOrientation
        Vertical = 1
    End Enum

    Public Enum eDesignMarkerOrientation
        Vertical = 1
    End Enum

    Public Enum eShortcut
        AltDown = 1
    End Enum

    Public Enum eTabStripStyle
        Metro = 11
    End Enum

    Public Enum eTabLayoutType
        FixedWithNavigationBox = 1
    End Enum

    Public Enum eAlertPosition
        TopLeft
        TopRight
        BottomLeft
        BottomRight
    End Enum

    ' The names are the colours the alert window is painted in.
    Public Enum eDesktopAlertColor
        DarkRed = 1
    End Enum
End Namespace

Namespace DotNetBar.Metro
    ' The names are the colours a tile is painted in.
    Public Enum eMetroTileColor
        Orange = 1
        Red = 2
        SteelBlue = 4
        Green = 8
        Gray = 17
    End Enum
End Namespace

Namespace Editors
    Public Enum eHorizontalAlignment
        Center = 1
        Right
    End Enum

    Public Enum eDateTimePickerFormat
        Time = 1
    End Enum
End Namespace

Namespace Editors.DateTimeAdv
    Public Enum eTimeSelectorFormat
        Time24H = 1
    End Enum

    Public Enum eTimeSelectorType
        MonthCalendarStyle = 1
        TouchStyle
    End Enum
End Namespace
