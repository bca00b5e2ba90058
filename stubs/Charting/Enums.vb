' Stand-in for the enumerations of System.Windows.Forms.DataVisualization.Charting (Microsoft's chart
' control). Only the members VC1xxCDB names are here, with the real numbers, because the program also
' assigns plain integers to MarkerStyle.

Namespace Global.System.Windows.Forms.DataVisualization.Charting

    Public Enum SeriesChartType
        Line = 3
        Range = 21
    End Enum

    Public Enum MarkerStyle
        None = 0
        Square = 1
        Circle = 2
        Diamond = 3
        Triangle = 4
        Cross = 5
        Star4 = 6
        Star6 = 8
    End Enum

    Public Enum AxisEnabled
        [True] = 1
        [False] = 2
    End Enum

    Public Enum ChartDashStyle
        Dash = 1
        Dot = 4
    End Enum

    Public Enum Docking
        Top = 0
    End Enum

    ' Table is the real default, which the trend chart's legend keeps.
    Public Enum LegendStyle
        Column = 0
        Row = 1
        Table = 2
    End Enum

    Public Enum IntervalAutoMode
        VariableCount = 1
    End Enum

    Public Enum TextOrientation
        Horizontal = 1
    End Enum

    Public Enum DateTimeIntervalType
        Auto = 0
    End Enum

    Public Enum ChartColorPalette
        Bright = 1
    End Enum

    Public Enum ChartElementType
        DataPoint = 16
    End Enum

End Namespace
