' Enumerations that give chart line, bar, chart and value types fixed numbers.
Namespace Base

    Public Enum b_LineTypes

        Horizontal = 1

        Vertical = 2
    End Enum

    Public Enum b_BarTypes
        HorizontalLeft = 0
        HorizontalRight = 1
        VerticalTop = 2
        VerticalBottom = 3
    End Enum


    Public Enum b_ChartType
        Pie
        Bar
        Line
    End Enum

    Public Enum b_ChartValueType
        ValuePercent = 1
        ValueTotal = 2
    End Enum
End Namespace
