Module modCustomHolidays

    ''' <summary>
    ''' One line of CustomHolidays.txt. A Structure, so GetCustomHolidays can reuse one item for
    ''' every line: each Add stores a copy.
    ''' </summary>
    Friend Structure CustomHolidayData
        Friend DateType As CustomHolidays.DateTypes
        Friend FloatingDay As Integer
        Friend FloatingWeek As Integer
        Friend FloatingMonth As Integer
        Friend Name As String
        Friend BackColor As Color
        Friend TextColor As Color

        Friend Sub Clear()
            DateType = CustomHolidays.DateTypes.Fixed
            FloatingDay = 0
            FloatingWeek = 0
            FloatingMonth = 0
            Name = ""
            BackColor = Color.Empty
            TextColor = Color.Empty
        End Sub
    End Structure

    ''' <summary>
    ''' The custom holidays of the year loaded last, by date.
    ''' </summary>
    Friend CustomHolidayList As New Dictionary(Of DateTime, CustomHolidayData)

    ''' <summary>
    ''' True with the holiday's name when _date is a US federal holiday. A fixed holiday that falls
    ''' on a weekend also counts on the weekday it is observed on.
    ''' </summary>
    Friend Function IsFederalHoliday(ByVal _date As DateTime, ByRef _name As String) As Boolean
        Dim _year As Integer = _date.Year
        ' New Year's Day on a Saturday is observed on the Friday before, in December.
        Dim _newYear As Integer = If(_date.Month = 12, _year + 1, _year)
        Dim _holidays As New Dictionary(Of String, DateTime) From {
            {"New Year's Day", DateSerial(_newYear, 1, 1)},
            {"Martin Luther King Jr. Day", CustomHolidays.GetNthDayOfNthWeek(DateSerial(_year, 1, 1), 2, 3)},
            {"Washington's Birthday", CustomHolidays.GetNthDayOfNthWeek(DateSerial(_year, 2, 1), 2, 3)},
            {"Memorial Day", CustomHolidays.GetNthDayOfNthWeek(DateSerial(_year, 5, 1), 2, 5)},
            {"Juneteenth", DateSerial(_year, 6, 19)},
            {"Independence Day", DateSerial(_year, 7, 4)},
            {"Labor Day", CustomHolidays.GetNthDayOfNthWeek(DateSerial(_year, 9, 1), 2, 1)},
            {"Columbus Day", CustomHolidays.GetNthDayOfNthWeek(DateSerial(_year, 10, 1), 2, 2)},
            {"Veterans Day", DateSerial(_year, 11, 11)},
            {"Thanksgiving Day", CustomHolidays.GetNthDayOfNthWeek(DateSerial(_year, 11, 1), 5, 4)},
            {"Christmas Day", DateSerial(_year, 12, 25)}}

        For Each _holiday As KeyValuePair(Of String, DateTime) In _holidays
            ' The floating holidays fall on Mondays and Thursdays, which AdjustForWeekend leaves as they are.
            If _date = _holiday.Value OrElse _date = CustomHolidays.AdjustForWeekend(_holiday.Value) Then
                _name = _holiday.Key
                Return True
            End If
        Next
        _name = ""
        Return False
    End Function

End Module
