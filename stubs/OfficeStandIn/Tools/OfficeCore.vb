' Stands in for the Office shared library (Microsoft.Office.Core, office.dll): the ribbon's
' extensibility interface, the command bar button type and the Office enums the add-in names.
' Enum values are the Office ones.
Namespace Microsoft.Office.Core

    Public Interface IRibbonExtensibility
    End Interface

    Public Interface CommandBarButton
    End Interface

    Public Enum MsoTriState
        msoFalse = 0
    End Enum

    Public Enum MsoAutoShapeType
        msoShapeRectangle = 1
        msoShapeIsoscelesTriangle = 7
        msoShapeOval = 9
    End Enum

    Public Enum MsoLineDashStyle
        msoLineDash = 4
    End Enum

    Public Enum MsoZOrderCmd
        msoBringToFront = 0
    End Enum

    Public Enum MsoFlipCmd
        msoFlipVertical = 1
    End Enum

    Public Enum MsoTextOrientation
        msoTextOrientationHorizontal = 1
    End Enum

    Public Enum MsoPatternType
        msoPatternDarkDownwardDiagonal = 15
    End Enum

End Namespace
