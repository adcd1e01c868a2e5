' Stands in for DevComponents DotNetBar (a commercial Windows Forms control library): the style
' enumerations that the designers set. They are kept and do not change how the controls look.
Namespace DevComponents.DotNetBar

    Public Enum eShortcut
        F2
        AltDown
    End Enum

    Public Enum eCornerType
        Rounded
    End Enum

    Public Enum eStyleBorderType
        Solid
    End Enum

    Public Enum eBorderType
        Etched
    End Enum

    Public Enum eBorderSide
        None
    End Enum

    Public Enum eButtonColor
        OrangeWithBackground
        Office2007WithBackground
        BlueWithBackground
    End Enum

    Public Enum eButtonStyle
        ImageAndText
    End Enum

    Public Enum eButtonTextAlignment
        Left
    End Enum

    Public Enum eHotTrackingStyle
        Color
    End Enum

    Public Enum eColorSchemePart
        BarBackground
        BarBackground2
        BarDockedBorder
        PanelBackground
        PanelBackground2
    End Enum

    Public Enum eStyleTextAlignment
        Near
        Center
    End Enum

    Public Enum eExplorerBarStockStyle
        ListView
    End Enum

    Public Enum eDotNetBarStyle
        Office2007
        Office2010
        StyleManagerControlled
    End Enum

    Public Enum eCheckBoxPosition
        Right
    End Enum

    Public Enum eTitleImagePosition
        Right
    End Enum

    Public Enum eImagePosition
        Top
    End Enum

End Namespace
