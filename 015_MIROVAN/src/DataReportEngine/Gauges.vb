Namespace DataReportEngine

''' <summary>
''' The gauge drawn for a ReportGaugeBase item. Its needle colours are the choices of the
''' item's NeedleColor1.
''' </summary>
Public Class Gauges

    Public Enum NeedleColorEnum
        Gray = 0
        Red = 1
        Green = 2
        Blue = 3
        Yellow = 4
        Violet = 5
        Magenta = 6
    End Enum

End Class

End Namespace
