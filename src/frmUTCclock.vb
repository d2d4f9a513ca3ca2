''' <summary>
''' The main window: the clock panel laid out by FormatDisplay (the clocks, the countdown timer and
''' the holiday banner), the toolstrip above it and the context menu that shows or hides it.
''' </summary>
Public Class frmUTCclock

    Friend WithEvents Settings As ProgramSettings
    Private TimeLeft As TimeSpan

    Private IsHoliday As Boolean
    Private HolidayName As String = ""
    ''' <summary>
    ''' The local date that IsHoliday and HolidayName were found for.
    ''' </summary>
    Private HolidayDate As DateTime
    Private ReadOnly MyCustomHolidays As New CustomHolidays
    ''' <summary>
    ''' The custom holiday on the banner, whose own colours it takes; unused when ShowsCustomHoliday is False.
    ''' </summary>
    Private CustomHoliday As CustomHolidayData
    Private ShowsCustomHoliday As Boolean
    Private CustomHolidayErrorShown As Boolean

    Private Sub frmUTCclock_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The first start writes the default settings file.
        Settings = New ProgramSettings(SettingsFile)
        ResetTimer()
        CheckHoliday(Now.Date)
        ShowTime(Date.UtcNow)
        tmrClock.Start()
    End Sub

    ''' <summary>
    ''' Lays the window out from the settings.
    ''' </summary>
    Friend Sub FormatMain()
        TopMost = Settings.AlwaysOnTop
        FormatDisplay(Settings, False, IsHoliday, HolidayName, mnuShowToolStrip.Checked, pnlClock)
        If ShowsCustomHoliday Then
            pnlHoliday.BackColor = CustomHoliday.BackColor
            lblHoliday.BackColor = CustomHoliday.BackColor
            lblHoliday.ForeColor = CustomHoliday.TextColor
        End If
    End Sub

    Private Sub Settings_SettingsChanged(sender As Object, ByRef e As EventArgs) Handles Settings.SettingsChanged
        CheckHoliday(Now.Date)
    End Sub

    ''' <summary>
    ''' Finds out whether _today is a federal holiday or else a custom one, loading the custom list
    ''' for its year, then lays the window out again.
    ''' </summary>
    Friend Sub CheckHoliday(ByVal _today As DateTime)
        HolidayDate = _today
        IsHoliday = Settings.FederalHolidaysEnabled AndAlso IsFederalHoliday(_today, HolidayName)
        ShowsCustomHoliday = False
        If Not IsHoliday AndAlso Settings.CustomHolidaysEnabled Then
            Dim _err As String = ""
            ' A failed load leaves the list empty, so no custom holiday is found.
            If Not MyCustomHolidays.GetCustomHolidays(_today.Year, CustomHolidayList, _err) AndAlso Not CustomHolidayErrorShown Then
                CustomHolidayErrorShown = True
                MsgBox("Error loading custom holidays." & vbNewLine & vbNewLine & _err, MsgBoxStyle.Exclamation, "ERROR LOADING CUSTOM HOLIDAYS!")
            End If
            ShowsCustomHoliday = MyCustomHolidays.IsCustomHoliday(_today, CustomHoliday)
            IsHoliday = ShowsCustomHoliday
            HolidayName = CustomHoliday.Name
        End If
        FormatMain()
    End Sub

    ''' <summary>
    ''' Shows or hides tsMain, keeps the clock panel below it and the window sized to both, and
    ''' keeps the context menu's item in step.
    ''' </summary>
    Friend Sub FormatToolstrip(ByVal ShowToolStrip As Boolean)
        tsMain.Visible = ShowToolStrip
        mnuShowToolStrip.Checked = ShowToolStrip
        pnlClock.Top = If(ShowToolStrip, tsMain.Height, 0)
        ClientSize = New Size(pnlClock.Width, pnlClock.Bottom)
    End Sub

    Private Sub mnuShowToolStrip_Click(sender As Object, e As EventArgs) Handles mnuShowToolStrip.Click
        FormatToolstrip(mnuShowToolStrip.Checked)
    End Sub

    Private Sub OpenSetup(sender As Object, e As EventArgs) Handles btnSetup.Click, mnuSetup.Click
        Using _setup As New frmSetup
            _setup.ShowDialog(Me)
        End Using
    End Sub

    Private Sub tmrClock_Tick(sender As Object, e As EventArgs) Handles tmrClock.Tick
        ShowTime(Date.UtcNow)
        If Now.Date <> HolidayDate Then CheckHoliday(Now.Date)
    End Sub

    ''' <summary>
    ''' Shows _utc on the clock of the primary zone and its local time on the other.
    ''' </summary>
    Friend Sub ShowTime(ByVal _utc As DateTime)
        Dim _primary As TimeZoneType = Settings.PrimaryClockTimeZone
        Dim _secondary As TimeZoneType = If(_primary = TimeZoneType.UTC, TimeZoneType.Local, TimeZoneType.UTC)
        ShowClock(_utc, _primary, txtPrimaryHHMM, txtPrimarySS, lblPrimaryAbbr, lblPrimaryDate, lblPrimaryName, lblPrimaryDateTime)
        ShowClock(_utc, _secondary, txtSecondaryHHMM, txtSecondarySS, lblSecondaryAbbr, lblSecondaryDate, lblSecondaryName, lblSecondaryDateTime)
    End Sub

    ''' <summary>
    ''' Fills both forms of one clock, large and small, in the display type of its zone.
    ''' </summary>
    Private Sub ShowClock(ByVal _utc As DateTime, ByVal _zone As TimeZoneType, _hhmm As Control, _ss As Control, _abbr As Control, _date As Control, _name As Control, _dateTime As Control)
        Dim _time As DateTime = If(_zone = TimeZoneType.UTC, _utc, _utc.ToLocalTime)
        Dim _military As Boolean = If(_zone = TimeZoneType.UTC, Settings.UTCDisplayType, Settings.LocalDisplayType) = ClockFormat.Military24H

        _hhmm.Text = _time.ToString(If(_military, "HHmm", "h:mm tt"), culture)
        _ss.Text = _time.ToString("ss", culture)
        _abbr.Text = _zone.ToString
        _date.Text = _time.ToString("ddd dd MMM yyyy", culture)
        _name.Text = _zone.ToString
        _dateTime.Text = _time.ToString(If(_military, "ddd dd MMM HH:mm:ss", "ddd dd MMM h:mm:ss tt"), culture)
    End Sub

    Private Sub btnTimerStart_Click(sender As Object, e As EventArgs) Handles btnTimerStart.Click
        tmrCountdown.Enabled = Not tmrCountdown.Enabled
        btnTimerStart.Text = If(tmrCountdown.Enabled, "Stop", "Start")
    End Sub

    Private Sub btnTimerReset_Click(sender As Object, e As EventArgs) Handles btnTimerReset.Click
        ResetTimer()
    End Sub

    ''' <summary>
    ''' Stops the countdown and sets it back to TimerLength.
    ''' </summary>
    Private Sub ResetTimer()
        tmrCountdown.Stop()
        btnTimerStart.Text = "Start"
        TimeLeft = Settings.TimerLength
        ShowTimeLeft()
    End Sub

    Private Sub tmrCountdown_Tick(sender As Object, e As EventArgs) Handles tmrCountdown.Tick
        CountDown(TimeSpan.FromSeconds(1))
    End Sub

    ''' <summary>
    ''' Takes _elapsed off the time left. At zero the countdown stops and shows TimerMessage,
    ''' with a beep when AudibleAlarm is on.
    ''' </summary>
    Friend Sub CountDown(ByVal _elapsed As TimeSpan)
        TimeLeft -= _elapsed
        If TimeLeft > TimeSpan.Zero Then
            ShowTimeLeft()
        Else
            TimeLeft = TimeSpan.Zero
            tmrCountdown.Stop()
            btnTimerStart.Text = "Start"
            ShowTimeLeft()
            lblTimer.Text = Settings.TimerMessage
            If Settings.AudibleAlarm Then Beep()
        End If
    End Sub

    ''' <summary>
    ''' The time left, in the warning colour once it is at or under TimerWarnTime.
    ''' </summary>
    Private Sub ShowTimeLeft()
        lblTimer.Text = TimeLeft.ToString("c")
        lblTimer.ForeColor = If(TimeLeft <= Settings.TimerWarnTime, Color.Red, SystemColors.ControlText)
    End Sub

End Class
