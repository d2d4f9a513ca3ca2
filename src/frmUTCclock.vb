''' <summary>
''' The main window: the clock panel laid out by FormatDisplay, the toolstrip above it and the
''' context menu that shows or hides that toolstrip.
''' </summary>
Public Class frmUTCclock

    Friend WithEvents Settings As ProgramSettings

    Private Sub frmUTCclock_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The first start writes the default settings file.
        Settings = New ProgramSettings(SettingsFile)
        FormatMain()
        ShowTime(Date.UtcNow)
        tmrClock.Start()
    End Sub

    ''' <summary>
    ''' Lays the window out from the settings.
    ''' </summary>
    Friend Sub FormatMain()
        TopMost = Settings.AlwaysOnTop
        FormatDisplay(Settings, False, False, "", mnuShowToolStrip.Checked, pnlClock)
    End Sub

    Private Sub Settings_SettingsChanged(sender As Object, ByRef e As EventArgs) Handles Settings.SettingsChanged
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

    Private Sub tmrClock_Tick(sender As Object, e As EventArgs) Handles tmrClock.Tick
        ShowTime(Date.UtcNow)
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

End Class
