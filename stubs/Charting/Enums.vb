' Stand-in for the enums of System.Windows.Forms.DataVisualization.Charting (the MS Chart control; Mono ships only an
' empty shell of it). Only the members the program's designers and code name, plus the defaults the stand-in needs.

Namespace Global.System.Windows.Forms.DataVisualization.Charting

    Public Enum SeriesChartType
        Point
        Line
        Column
    End Enum

    Public Enum MarkerStyle
        None
        Square
        Circle
        Triangle
    End Enum

    Public Enum ChartDashStyle
        NotSet
        DashDot
        Dot
        Solid
    End Enum

    Public Enum DateTimeIntervalType
        Auto
        Number
        Days
        Hours
    End Enum

    Public Enum IntervalAutoMode
        FixedCount
        VariableCount
    End Enum

    <Flags>
    Public Enum LabelAlignmentStyles
        Top = 1
        Bottom = 2
        TopRight = 4
        BottomRight = 8
    End Enum

    Public Enum Docking
        Right
        Bottom
    End Enum

    Public Enum ChartImageAlignmentStyle
        TopLeft
        Center
    End Enum

    Public Enum ChartImageWrapMode
        Tile
        Scaled
    End Enum

    ' Jpeg first: a format variable left unset (file name neither *bmp nor *jpg) saves as JPEG.
    Public Enum ChartImageFormat
        Jpeg
        Png
        Bmp
    End Enum

    Public Enum ChartElementType
        [Nothing]
        PlottingArea
        DataPoint
    End Enum

End Namespace
