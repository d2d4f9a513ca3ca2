''' <summary>
''' Drives a started main window through its own Settings and checks the controls right after each
''' change. The checks cover the clock layout for each arrangement, the clock panel's place under
''' the toolstrip and the window's size, each clock's text in its display type, and the countdown's
''' warning colour and closing message. The holiday banner's text and colours are checked for a
''' federal date, a custom one and a plain day.
''' </summary>
Public Class MainWindowTests

    <Fact>
    Public Sub LayoutFollowsTheArrangementAndKeepsClearOfTheToolstrip()
        Using _main As frmUTCclock = StartMainWindow()
            _main.Settings.ClockArrangement = Arrangement.Horizontal
            ' The horizontal width, compared against the vertical layout below.
            Dim _wide As Integer = _main.pnlClock.Width
            ' Side by side, the large primary and the small secondary clock share a top edge.
            Assert.Equal(_main.pnlPrimaryClock_Large.Top, _main.pnlSecondaryClock_Small.Top)

            _main.Settings.ClockArrangement = Arrangement.Vertical
            Assert.True(_main.pnlClock.Width < _wide)
            ' Stacked, the layout narrows and the secondary clock starts below the primary.
            Assert.True(_main.pnlSecondaryClock_Small.Top > _main.pnlPrimaryClock_Large.Bottom)

            ' The panel sits below the toolstrip and the window holds both, until it is hidden.
            Assert.Equal(_main.tsMain.Height, _main.pnlClock.Top)
            Assert.Equal(_main.pnlClock.Bottom, _main.ClientSize.Height)
            ' mnuShowToolStrip_Click passes the item's new check state to FormatToolstrip, which
            ' moves the panel to the top and sizes the window to the panel alone.
            _main.mnuShowToolStrip.PerformClick()
            Assert.False(_main.tsMain.Visible)
            Assert.Equal(0, _main.pnlClock.Top)
            Assert.Equal(_main.pnlClock.Height, _main.ClientSize.Height)

            ' A lone small clock with the timer beside it: the panel holds the whole timer.
            _main.Settings.ClockArrangement = Arrangement.Horizontal
            _main.Settings.LargePrimaryClock = False
            _main.Settings.DisplaySecondaryClock = False
            _main.Settings.TimerEnabled = True
            ' The panel's client area must reach past the timer's bottom, so no part of the timer
            ' is cut off.
            Assert.True(_main.pnlClock.ClientSize.Height > _main.pnlTimer.Bottom)
        End Using
    End Sub

    <Fact>
    Public Sub ClocksShowTheTimeInTheirDisplayType()
        Using _main As frmUTCclock = StartMainWindow()
            ' Kind Utc: ShowClock uses the value as it is for the UTC clock and converts it with
            ' ToLocalTime for the local one.
            Dim _utc As New DateTime(2026, 12, 15, 14, 5, 9, DateTimeKind.Utc)

            _main.ShowTime(_utc)
            ' In 24-hour format "HHmm" turns 14:05 into "1405", and the invariant "ddd dd MMM
            ' yyyy" gives "Tue 15 Dec 2026".
            Assert.Equal("1405", _main.txtPrimaryHHMM.Text)
            Assert.Equal("09", _main.txtPrimarySS.Text)
            Assert.Equal("UTC", _main.lblPrimaryAbbr.Text)
            Assert.Equal("Tue 15 Dec 2026", _main.lblPrimaryDate.Text)

            _main.Settings.UTCDisplayType = ClockFormat.Standard12H
            _main.ShowTime(_utc)
            ' "h:mm tt" gives "2:05 PM" for 14:05.
            Assert.Equal("2:05 PM", _main.txtPrimaryHHMM.Text)

            ' With local time first, UTC moves to the secondary clock, here the small one.
            _main.Settings.PrimaryClockTimeZone = TimeZoneType.Local
            _main.ShowTime(_utc)
            Assert.Equal("UTC", _main.lblSecondaryName.Text)
            ' The UTC display type is still Standard12H, so "ddd dd MMM h:mm:ss tt" gives "Tue 15
            ' Dec 2:05:09 PM".
            Assert.Equal("Tue 15 Dec 2:05:09 PM", _main.lblSecondaryDateTime.Text)
        End Using
    End Sub

    <Fact>
    Public Sub CountdownWarnsThenEndsWithTheTimerMessage()
        Using _main As frmUTCclock = StartMainWindow()
            _main.Settings.TimerEnabled = True
            _main.Settings.TimerLength = TimeSpan.FromSeconds(5)
            _main.Settings.TimerWarnTime = TimeSpan.FromSeconds(2)
            _main.Settings.TimerMessage = "TIME UP"
            ' The new length counts from the next reset.
            Assert.Equal("00:10:00", _main.lblTimer.Text)
            ' ResetTimer copies the new 5 s into TimeLeft.
            _main.btnTimerReset.PerformClick()
            Assert.Equal("00:00:05", _main.lblTimer.Text)

            _main.btnTimerStart.PerformClick()
            Assert.True(_main.tmrCountdown.Enabled)
            ' CountDown is called directly instead of waiting for ticks: 5 s less 2 s leaves 3 s,
            ' above the 2 s warning, so the normal colour shows.
            _main.CountDown(TimeSpan.FromSeconds(2))
            Assert.Equal("00:00:03", _main.lblTimer.Text)
            Dim _normal As Color = _main.lblTimer.ForeColor

            ' 3 s less 1 s leaves 2 s, at the warning time, so ShowTimeLeft switches to the
            ' warning colour.
            _main.CountDown(TimeSpan.FromSeconds(1))
            Assert.Equal("00:00:02", _main.lblTimer.Text)
            Assert.NotEqual(_normal, _main.lblTimer.ForeColor)

            ' 2 s less 2 s is not above zero, so the countdown stops and the message replaces the
            ' time.
            _main.CountDown(TimeSpan.FromSeconds(2))
            Assert.Equal("TIME UP", _main.lblTimer.Text)
            Assert.False(_main.tmrCountdown.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub BannerShowsTheDaysHolidayInItsColours()
        Using _main As frmUTCclock = StartMainWindow()
            ' CheckHoliday loads this file when no federal holiday is found.
            File.WriteAllText(MyDataPath & "CustomHolidays.txt", "0|2026-12-24|Sun|1st|Jan|Christmas Eve|DarkGreen|White")
            _main.Settings.HolidaysEnabled = True
            _main.Settings.FederalHolidaysEnabled = True
            _main.Settings.FederalHolidayBackColor = Color.Gold
            _main.Settings.CustomHolidaysEnabled = True

            ' 4 July 2026 is a Saturday, so the Friday before is found as Independence Day and
            ' takes the federal back colour.
            _main.CheckHoliday(#7/3/2026#)
            Assert.True(_main.pnlHoliday.Visible)
            Assert.Equal("Independence Day", _main.lblHoliday.Text)
            Assert.Equal(Color.Gold, _main.pnlHoliday.BackColor)

            ' No federal holiday falls on this date, so the custom list for 2026 is loaded and
            ' FormatMain gives the banner the holiday's own colours.
            _main.CheckHoliday(#12/24/2026#)
            Assert.True(_main.pnlHoliday.Visible)
            Assert.Equal("Christmas Eve", _main.lblHoliday.Text)
            Assert.Equal(Color.DarkGreen, _main.pnlHoliday.BackColor)
            Assert.Equal(Color.White, _main.lblHoliday.ForeColor)

            _main.CheckHoliday(#12/15/2026#)
            ' Neither list matches, so IsHoliday is False and the banner is hidden.
            Assert.False(_main.pnlHoliday.Visible)
        End Using
    End Sub

End Class
