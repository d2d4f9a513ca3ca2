Public Class FederalHolidayTests

    <Theory>
    <InlineData("2026-11-26", "Thanksgiving Day")>
    <InlineData("2026-05-25", "Memorial Day")>
    <InlineData("2026-07-03", "Independence Day")>
    <InlineData("2021-12-31", "New Year's Day")>
    Public Sub FloatingAndObservedDatesAreHolidays(ByVal _date As String, ByVal _expected As String)
        ' Thanksgiving: the 4th Thursday. Memorial Day: the last Monday, in a month with four.
        ' July 4th 2026 is a Saturday, kept on Friday the 3rd. 1 Jan 2022 is a Saturday, kept on
        ' the Friday before, in the old year.
        Dim _name As String = ""
        Assert.True(IsFederalHoliday(Date.Parse(_date), _name))
        Assert.Equal(_expected, _name)
    End Sub

    <Fact>
    Public Sub PlainDayIsNoHoliday()
        Dim _name As String = "unchanged"
        Assert.False(IsFederalHoliday(#12/15/2026#, _name))
        Assert.Equal("", _name)
    End Sub

End Class
