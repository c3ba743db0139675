' Stand-in for CorelDRAW's automation library (CorelDRAW is a host program these machines lack).
' The enums the program names; their values are the program's own constants (Module1).
Namespace CorelDRAW
    Public Enum cdrLinearDimensionType
        cdrDimensionHorizontal = 0
        cdrDimensionVertical = 1
    End Enum

    Public Enum cdrDimensionStyle
        cdrDimensionStyleDecimal = 0
    End Enum

    Public Enum cdrDimensionLinearUnits
        cdrDimensionUnitCentimeters = 14
    End Enum
End Namespace
