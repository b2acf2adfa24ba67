' Stand-in for DevComponents.DotNetBar, written from this program's calls.
' The enumerations hold the members that the program's files name.
Namespace DevComponents.DotNetBar

    Public Enum eButtonStyle
        ImageAndText
    End Enum

    Public Enum eImagePosition
        Top
    End Enum

    Public Enum eSymbolSet
        Material
    End Enum

    Public Enum eDotNetBarStyle
        Metro
    End Enum

    Public Enum eCornerType
        Square
    End Enum

    Public Enum eOrientation
        Vertical
    End Enum

    Public Enum eItemAlignment
        Center
    End Enum

    Public Enum eMenuVisibility
        VisibleAlways
    End Enum

    Public Enum eColorSchemePart
        BarBackground
        ItemPressedBackground
        ItemPressedBackground2
        ItemText
        PanelBackground
        PanelBorder
    End Enum

    Public Enum eSplitterStyle
        Office2007
    End Enum

    Public Enum eToastPosition
        MiddleCenter
    End Enum

End Namespace
