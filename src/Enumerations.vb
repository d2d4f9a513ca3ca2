''' <summary>
''' How the clock panels are arranged: side by side or stacked.
''' </summary>
Friend Enum Arrangement
    Horizontal = 0
    Vertical = 1
End Enum

Friend Enum ClockFormat
    Standard12H = 0
    Military24H = 1
End Enum

Friend Enum TimeZoneType
    UTC = 0
    Local = 1
End Enum
