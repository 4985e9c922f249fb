' Stand-in for the MetroFramework UI library, serving only the members the program uses.
' The enums the program's designer files assign.
Namespace MetroFramework

    Public Enum MetroColorStyle
        [Default]
        White
        Blue
        Purple
        Orange
        Magenta
    End Enum

    Public Enum MetroThemeStyle
        [Default]
        Light
        Dark
    End Enum

    Public Enum MetroButtonSize
        Small
        Medium
        Tall
    End Enum

    Public Enum MetroButtonWeight
        Light
        Regular
        Bold
    End Enum

    Public Enum MetroLabelSize
        Small
        Medium
        Tall
    End Enum

    Public Enum MetroLabelWeight
        Light
        Regular
        Bold
    End Enum

    Public Enum MetroTileTextSize
        Small
        Medium
        Tall
    End Enum

    Public Enum MetroTileTextWeight
        Light
        Regular
        Bold
    End Enum

    Public Enum MetroCheckBoxSize
        Small
        Medium
        Tall
    End Enum

    Public Enum MetroCheckBoxWeight
        Light
        Regular
        Bold
    End Enum

    Public Enum MetroTextBoxSize
        Small
        Medium
        Tall
    End Enum

End Namespace
