''' <summary>
''' Checks GetCustomHolidays against CustomHolidays.txt files written into a fresh data folder. A
''' fixed line and a floating line each load under their own date, with their name and colours. One
''' line the loader rejects makes the whole call fail, empties the list, even of an entry it held
''' before, and names the bad field in the error.
''' </summary>
Public Class CustomHolidaysTests

    <Fact>
    Public Sub FixedAndFloatingLinesLoadToTheirDates()
        File.WriteAllLines(NewDataPath() & "CustomHolidays.txt", {
            "0|2026-12-24|Sun|1st|Jan|Christmas Eve|DarkGreen|White",
            "1||Fri|Last|Jul|System Administrator Day|Navy|Yellow"})
        Dim _list As New Dictionary(Of DateTime, CustomHolidayData)

        Assert.True(New CustomHolidays().GetCustomHolidays(2026, _list))

        ' Keys come in the file's order: the fixed date first, then the last Friday of July 2026,
        ' which is the 31st.
        Assert.Equal({#12/24/2026#, #7/31/2026#}, _list.Keys)
        Assert.Equal("Christmas Eve", _list(#12/24/2026#).Name)
        Assert.Equal(Color.Navy, _list(#7/31/2026#).BackColor)
        Assert.Equal(Color.Yellow, _list(#7/31/2026#).TextColor)
    End Sub

    <Fact>
    Public Sub OneBadLineLeavesTheListEmpty()
        File.WriteAllLines(NewDataPath() & "CustomHolidays.txt", {
            "0|2026-12-24|Sun|1st|Jan|Christmas Eve|DarkGreen|White",
            "1||Fri|Fifth|Jul|System Administrator Day|Navy|Yellow"})
        Dim _list As New Dictionary(Of DateTime, CustomHolidayData) From {{#1/1/2026#, Nothing}}
        Dim _err As String = ""

        Assert.False(New CustomHolidays().GetCustomHolidays(2026, _list, _err))

        Assert.Empty(_list)
        Assert.Contains("Fifth", _err)
    End Sub

End Class
