' Loads user-defined holidays from a pipe-delimited text file in the program's data folder and
' turns each line into a date for a requested year, keyed to its display data. Fixed lines keep
' their month and day, while floating lines are resolved by GetNthDayOfNthWeek from the
' abbreviations in the three name tables. IsCustomHoliday answers lookups against the shared
' CustomHolidayList, and AdjustForWeekend moves weekend dates onto a weekday.
Imports System.IO
Imports UTCclock.modCustomHolidays

Friend Class CustomHolidays
    ''' <summary>
    ''' Read from a line's first field; any other number makes the loader skip that line.
    ''' </summary>
    Friend Enum DateTypes
        Fixed = 0
        Floating = 1
    End Enum

    ''' <summary>
    ''' Sunday is 1, the numbering GetNthDayOfNthWeek expects.
    ''' </summary>
    Friend DayNr As New Dictionary(Of String, Integer) From {{"Sun", 1}, {"Mon", 2}, {"Tue", 3}, {"Wed", 4}, {"Thu", 5}, {"Fri", 6}, {"Sat", 7}}
    ''' <summary>
    ''' Last is 5, which GetNthDayOfNthWeek turns into the fourth occurrence when a month has no
    ''' fifth.
    ''' </summary>
    Friend WeekNr As New Dictionary(Of String, Integer) From {{"1st", 1}, {"2nd", 2}, {"3rd", 3}, {"4th", 4}, {"Last", 5}}
    Friend MonthNr As New Dictionary(Of String, Integer) From {{"Jan", 1}, {"Feb", 2}, {"Mar", 3}, {"Apr", 4}, {"May", 5}, {"Jun", 6}, {"Jul", 7}, {"Aug", 8}, {"Sep", 9}, {"Oct", 10}, {"Nov", 11}, {"Dec", 12}}
    Friend Property HolidayList As Dictionary(Of DateTime, CustomHolidayData)

    ''' <summary>
    ''' Day, week and month are looked up for every line, fixed ones too, so an unknown
    ''' abbreviation, a short line or a repeated date throws; the catch then empties the list and
    ''' returns False with the exception text in _err.
    ''' </summary>
    Friend Function GetCustomHolidays(_year As Integer, ByRef _list As Dictionary(Of DateTime, CustomHolidayData), Optional ByRef _err As String = "") As Boolean
        Try
            Dim myholidays() As String = Nothing, tmp() As String, newdate As DateTime
            Dim newitem As New CustomHolidayData
            Dim customholidayfile As String = ProgramInformation.MyDataPath & "CustomHolidays.txt"
            If Not File.Exists(customholidayfile) Then Throw New ApplicationException("Custom holiday file not found!")
            myholidays = File.ReadAllLines(customholidayfile)

            _list.Clear()
            For Each line As String In myholidays
                tmp = Split(line, "|")
                newitem.Clear()
                newitem.DateType = CInt(tmp(0))
                newitem.FloatingDay = DayNr(tmp(2))
                newitem.FloatingWeek = WeekNr(tmp(3))
                newitem.FloatingMonth = MonthNr(tmp(4))
                newitem.Name = tmp(5)
                newitem.BackColor = Color.FromName(tmp(6))
                newitem.TextColor = Color.FromName(tmp(7))

                Select Case newitem.DateType
                    Case CustomHolidays.DateTypes.Fixed
                        If IsDate(tmp(1)) Then
                            ' A fixed date falls on its month and day in _year, whatever year it is written with.
                            newdate = DateSerial(_year, CDate(tmp(1)).Month, CDate(tmp(1)).Day)
                        Else
                            Continue For ' Skip this line
                        End If
                    Case CustomHolidays.DateTypes.Floating
                        newdate = GetNthDayOfNthWeek(DateSerial(_year, newitem.FloatingMonth, 1), newitem.FloatingDay, newitem.FloatingWeek)
                    Case Else
                        Continue For
                End Select
                _list.Add(newdate, newitem)
            Next line
            Return True
        Catch ex As Exception
            _err = ex.ToString
            _list.Clear()
            Return False
        End Try
    End Function

    Friend Function IsCustomHoliday(_date As DateTime, ByRef _data As CustomHolidayData) As Boolean
        Dim result As Boolean = False
        ' Keys match exactly, time of day included, so _date must carry no time part.
        If CustomHolidayList.ContainsKey(_date) Then
            _data = CustomHolidayList(_date)
            result = True
        Else
            _data.Clear()
            result = False
        End If
        Return result
    End Function

    ''' <summary>
    ''' Returns the first key holding value, or an empty string when none does.
    ''' </summary>
    Friend Function GetDictionaryKey(_dict As Dictionary(Of String, Integer), value As Integer) As String
        For Each _item As KeyValuePair(Of String, Integer) In _dict
            If _item.Value = value Then Return _item.Key
        Next

        Return ""
    End Function

    ''' <summary>
    ''' Saturday goes back to Friday and Sunday forward to Monday unless the matching Force flag
    ''' flips it; weekdays are returned unchanged.
    ''' </summary>
    Friend Shared Function AdjustForWeekend(_date As DateTime, Optional ForceFriday As Boolean = False, Optional ForceMonday As Boolean = False) As DateTime
        Dim result As DateTime = _date

        If _date.DayOfWeek = DayOfWeek.Saturday Then
            If ForceMonday Then
                result = _date.AddDays(2)
            Else
                result = _date.AddDays(-1)
            End If
        End If

        If _date.DayOfWeek = DayOfWeek.Sunday Then
            If ForceFriday Then
                result = _date.AddDays(-2)
            Else
                result = _date.AddDays(1)
            End If
        End If

        Return result
    End Function

    ''' <summary>
    ''' Stepping back DayofWeek days and taking 6 minus that weekday gives the offset to the first
    ''' match: a month starting on Wednesday with DayofWeek 2 steps back to Monday (1), so 6 - 1 = 5
    ''' lands on the 6th, and week 3 adds 14 for the 20th.
    ''' </summary>
    Friend Shared Function GetNthDayOfNthWeek(dt As DateTime, DayofWeek As Integer, WhichWeek As Integer) As DateTime
        ' Returns the date of the whichweek'th weekday of the month of dt

        Dim monthstart As DateTime = DateSerial(dt.Year, dt.Month, 1)

        ' date of the first weekday of the month
        Dim result As DateTime = monthstart.AddDays(6 - monthstart.AddDays(-DayofWeek).DayOfWeek)

        ' advance to the nth week (1st, 2nd, 3rd etc)
        result = result.AddDays(((WhichWeek - 1) * 7))

        ' handle special case of "last" week ("5")
        ' handles edge case of 5 identical days in the month
        If result >= monthstart.AddMonths(1) Then
            ' For week 5, the 6th plus 28 is the 34th, so it falls back to the 27th; weeks 1 to 4
            ' never get here.
            result = result.AddDays(-7)
        End If

        Return result
    End Function

End Class
