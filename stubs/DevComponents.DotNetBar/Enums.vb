' Stand-in for the enumerations of the DevComponents.DotNetBar control suite: only the values
' BrameTro's designers and code name (the first of each is the default).

Public Enum eDotNetBarStyle
    VS2005
    Office2007
    Office2000
    OfficeXP
End Enum

Public Enum eBorderType
    None
    SingleLine
End Enum

<Flags()> _
Public Enum eBorderSide
    None = 0
    Left = 1
    Right = 2
    Top = 4
    Bottom = 8
End Enum

Public Enum eColorSchemePart
    None
    PanelBorder
    PanelText
    PanelBackground
    PanelBackground2
    ItemText
End Enum

Public Enum eStyleBorderType
    None
    Solid
End Enum

Public Enum eStyleTextAlignment
    Near
    Center
End Enum

Public Enum eCornerType
    Square
    Rounded
End Enum

Public Enum eTooltipColor
    Gray
    Lemon
End Enum

Public Enum eCheckBoxPosition
    Left
    Right
End Enum

Public Enum eCheckBoxStyle
    CheckBox
    RadioButton
End Enum

Public Enum eButtonColor
    Office2007WithBackground
    OrangeWithBackground
    Flat
End Enum

Public Enum eHotTrackingStyle
    [Default]
    Image
End Enum

Public Enum eImagePosition
    Left
    Top
    Bottom
End Enum

Public Enum eButtonStyle
    [Default]
    ImageAndText
End Enum

Public Enum eTabItemColor
    [Default]
    Orange
    Yellow
    Green
End Enum

Public Enum eTabStripStyle
    Office2007Document
End Enum

Public Enum eTabLayoutType
    FixedWithNavigationBox
End Enum
