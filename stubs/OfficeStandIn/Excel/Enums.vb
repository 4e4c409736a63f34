' Stands in for the enums of Excel's interop assembly (Microsoft.Office.Interop.Excel) that the
' add-in names. The values are Excel's own; no marker style is 0.
Namespace Microsoft.Office.Interop.Excel

    ''' <summary>
    ''' Each enum holds only the members listed, a small share of those in Excel's interop enums, so
    ''' code using any other member name will not compile against this stub.
    ''' </summary>
    Public Enum Constants
        xlBoth = 1
        xlNone = -4142
        xlCenter = -4108
        xlRight = -4152
        xlLeft = -4131
        xlTop = -4160
        xlBottom = -4107
    End Enum

    Public Enum XlBorderWeight
        xlHairline = 1
        xlThin = 2
        xlMedium = -4138
        xlThick = 4
    End Enum

    Public Enum XlColorIndex
        xlColorIndexAutomatic = -4105
        xlColorIndexNone = -4142
    End Enum

    Public Enum XlLineStyle
        xlContinuous = 1
        xlDash = -4115
        xlDot = -4118
        xlLineStyleNone = -4142
    End Enum

    Public Enum XlAxisType
        xlCategory = 1
        xlValue = 2
        xlSeriesAxis = 3
    End Enum

    Public Enum XlAxisGroup
        xlPrimary = 1
        xlSecondary = 2
    End Enum

    Public Enum XlBordersIndex
        xlDiagonalDown = 5
        xlDiagonalUp = 6
        xlEdgeLeft = 7
        xlEdgeTop = 8
        xlEdgeBottom = 9
        xlEdgeRight = 10
        xlInsideVertical = 11
        xlInsideHorizontal = 12
    End Enum

    Public Enum XlSheetVisibility
        xlSheetVisible = -1
        xlSheetHidden = 0
        xlSheetVeryHidden = 2
    End Enum

    Public Enum XlChartType
        xlColumnClustered = 51
        xlLine = 4
        xlXYScatterLines = 74
        xlRadarMarkers = 81
    End Enum

    Public Enum XlRowCol
        xlRows = 1
        xlColumns = 2
    End Enum

    Public Enum XlPasteType
        xlPasteAll = -4104
    End Enum

    Public Enum XlPasteSpecialOperation
        xlPasteSpecialOperationNone = -4142
    End Enum

    Public Enum XlMarkerStyle
        xlMarkerStyleSquare = 1
        xlMarkerStyleDiamond = 2
        xlMarkerStyleTriangle = 3
        xlMarkerStyleCircle = 8
        xlMarkerStyleAutomatic = -4105
        xlMarkerStyleNone = -4142
    End Enum

    Public Enum XlTickLabelOrientation
        xlTickLabelOrientationUpward = -4171
        xlTickLabelOrientationHorizontal = -4128
    End Enum

    Public Enum XlHAlign
        xlHAlignCenter = -4108
        xlHAlignLeft = -4131
        xlHAlignRight = -4152
        xlHAlignGeneral = 1
    End Enum

    Public Enum XlVAlign
        xlVAlignCenter = -4108
    End Enum

    Public Enum XlMousePointer
        xlDefault = -4143
        xlWait = 2
    End Enum

    Public Enum XlAxisCrosses
        xlAxisCrossesAutomatic = -4105
        xlAxisCrossesCustom = -4114
    End Enum

    Public Enum XlChartLocation
        xlLocationAsNewSheet = 1
        xlLocationAsObject = 2
    End Enum

    Public Enum XlThemeColor
        xlThemeColorLight2 = 4
        xlThemeColorAccent3 = 7
        xlThemeColorAccent4 = 8
    End Enum

    Public Enum XlLegendPosition
        xlLegendPositionBottom = -4107
        xlLegendPositionRight = -4152
    End Enum

    Public Enum XlCalculation
        xlCalculationAutomatic = -4105
        xlCalculationManual = -4135
    End Enum

    Public Enum XlCategoryType
        xlCategoryScale = 2
    End Enum

    Public Enum XlDirection
        xlDown = -4121
        xlToRight = -4161
        xlToLeft = -4159
    End Enum

    Public Enum XlPageOrientation
        xlPortrait = 1
        xlLandscape = 2
    End Enum

    Public Enum XlUnderlineStyle
        xlUnderlineStyleNone = -4142
        xlUnderlineStyleSingle = 2
    End Enum

End Namespace
