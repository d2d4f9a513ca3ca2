''' <summary>
''' The setup dialog: a control for each setting and a preview of the clock panel. OK saves the
''' settings file and the main window takes it; Cancel leaves both as they were.
''' </summary>
Public Class frmSetup

    ''' <summary>
    ''' A working copy of the settings, separate from the main window's, which btnOK_Click saves;
    ''' WithEvents lets EditSettings_SettingsChanged redraw the preview.
    ''' </summary>
    Private WithEvents EditSettings As ProgramSettings
    ''' <summary>
    ''' Never shown: its designer builds the clock panel that the preview lays out.
    ''' </summary>
    Private ReadOnly PreviewForm As New frmUTCclock
    ''' <summary>
    ''' The clock panel taken from PreviewForm; once it is in pnlPreview, ShowPreview lays it out
    ''' from EditSettings.
    ''' </summary>
    Private PreviewPanel As Panel
    ''' <summary>
    ''' True while the controls are filled from the settings or the settings from the controls.
    ''' </summary>
    Private Updating As Boolean

    ''' <summary>
    ''' The lists are filled before SettingsToControls, since it selects items by their text, and
    ''' the preview is attached only after the controls hold the settings.
    ''' </summary>
    Private Sub frmSetup_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        EditSettings = New ProgramSettings(SettingsFile)
        ' The settings keep Color.Name: a known colour's name, or ARGB hex text for any other.
        For Each _combo As ComboBox In {cboUTCBackColor, cboUTCTextColor, cboLocalBackColor, cboLocalTextColor, cboFederalHolidayBackColor, cboFederalHolidayTextColor}
            _combo.Items.AddRange([Enum].GetNames(GetType(KnownColor)))
        Next
        ' Items are the enum names, because SettingControl_Changed turns the chosen text back into
        ' a value with Enum.Parse.
        cboClockArrangement.Items.AddRange([Enum].GetNames(GetType(Arrangement)))
        cboPrimaryClockTimeZone.Items.AddRange([Enum].GetNames(GetType(TimeZoneType)))
        cboUTCDisplayType.Items.AddRange([Enum].GetNames(GetType(ClockFormat)))
        cboLocalDisplayType.Items.AddRange([Enum].GetNames(GetType(ClockFormat)))
        SettingsToControls()

        ' Adding the panel to pnlPreview below takes it out of PreviewForm's controls, since a
        ' control has one parent.
        PreviewPanel = PreviewForm.pnlClock
        ' The menu belongs to the hidden PreviewForm, so it is removed to keep its commands from
        ' being run from the preview.
        PreviewPanel.ContextMenuStrip = Nothing
        pnlPreview.Controls.Add(PreviewPanel)
        ShowPreview()
    End Sub

    Private Sub frmSetup_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' PreviewForm is never shown, so nothing else closes it; it is disposed with the dialog.
        PreviewForm.Dispose()
    End Sub

    ''' <summary>
    ''' Updating makes SettingControl_Changed return at once for each control event raised here.
    ''' Without it, the first assignment would write every still-unfilled control back and overwrite
    ''' the settings not yet shown.
    ''' </summary>
    Private Sub SettingsToControls()
        Updating = True
        With EditSettings
            chkAlwaysOnTop.Checked = .AlwaysOnTop
            chkAudibleAlarm.Checked = .AudibleAlarm
            cboClockArrangement.SelectedItem = .ClockArrangement.ToString
            cboPrimaryClockTimeZone.SelectedItem = .PrimaryClockTimeZone.ToString
            chkLargePrimaryClock.Checked = .LargePrimaryClock
            chkLargeSecondaryClock.Checked = .LargeSecondaryClock
            chkDisplaySecondaryClock.Checked = .DisplaySecondaryClock
            cboUTCDisplayType.SelectedItem = .UTCDisplayType.ToString
            cboLocalDisplayType.SelectedItem = .LocalDisplayType.ToString
            cboUTCBackColor.Text = .UTCBackColor.Name
            cboUTCTextColor.Text = .UTCTextColor.Name
            cboLocalBackColor.Text = .LocalBackColor.Name
            cboLocalTextColor.Text = .LocalTextColor.Name
            cboFederalHolidayBackColor.Text = .FederalHolidayBackColor.Name
            cboFederalHolidayTextColor.Text = .FederalHolidayTextColor.Name
            chkHolidaysEnabled.Checked = .HolidaysEnabled
            chkFederalHolidaysEnabled.Checked = .FederalHolidaysEnabled
            chkCustomHolidaysEnabled.Checked = .CustomHolidaysEnabled
            chkTimerEnabled.Checked = .TimerEnabled
            ' The invariant "c" format is what TryParse reads back in SettingControl_Changed; one
            ' day, 2 h, 3 min and 4 s shows as "1.02:03:04".
            txtTimerLength.Text = .TimerLength.ToString("c")
            txtTimerWarnTime.Text = .TimerWarnTime.ToString("c")
            txtTimerMessage.Text = .TimerMessage
        End With
        Updating = False
    End Sub

    ''' <summary>
    ''' Writes every control back to the settings, then raises SettingsChanged once, since some
    ''' setters (the Large clock flags among them) do not raise it.
    ''' </summary>
    Private Sub SettingControl_Changed(sender As Object, e As EventArgs) Handles _
            chkAlwaysOnTop.CheckedChanged, chkAudibleAlarm.CheckedChanged, cboClockArrangement.SelectedIndexChanged, cboPrimaryClockTimeZone.SelectedIndexChanged, _
            chkLargePrimaryClock.CheckedChanged, chkLargeSecondaryClock.CheckedChanged, chkDisplaySecondaryClock.CheckedChanged, cboUTCDisplayType.SelectedIndexChanged, _
            cboLocalDisplayType.SelectedIndexChanged, cboUTCBackColor.TextChanged, cboUTCTextColor.TextChanged, cboLocalBackColor.TextChanged, _
            cboLocalTextColor.TextChanged, cboFederalHolidayBackColor.TextChanged, cboFederalHolidayTextColor.TextChanged, chkHolidaysEnabled.CheckedChanged, _
            chkFederalHolidaysEnabled.CheckedChanged, chkCustomHolidaysEnabled.CheckedChanged, chkTimerEnabled.CheckedChanged, txtTimerLength.TextChanged, _
            txtTimerWarnTime.TextChanged, txtTimerMessage.TextChanged
        ' Skips the events raised while SettingsToControls fills the controls. Setting Updating
        ' here also makes setters that raise SettingsChanged skip the preview, so it is not
        ' redrawn once per setter.
        If Updating Then Exit Sub
        Updating = True
        Dim _time As TimeSpan
        With EditSettings
            .AlwaysOnTop = chkAlwaysOnTop.Checked
            .AudibleAlarm = chkAudibleAlarm.Checked
            ' Enum.Parse returns an Object, which is converted to the property's enum on
            ' assignment.
            .ClockArrangement = [Enum].Parse(GetType(Arrangement), cboClockArrangement.Text)
            .PrimaryClockTimeZone = [Enum].Parse(GetType(TimeZoneType), cboPrimaryClockTimeZone.Text)
            .LargePrimaryClock = chkLargePrimaryClock.Checked
            .LargeSecondaryClock = chkLargeSecondaryClock.Checked
            .DisplaySecondaryClock = chkDisplaySecondaryClock.Checked
            .UTCDisplayType = [Enum].Parse(GetType(ClockFormat), cboUTCDisplayType.Text)
            .LocalDisplayType = [Enum].Parse(GetType(ClockFormat), cboLocalDisplayType.Text)
            .UTCBackColor = Color.FromName(cboUTCBackColor.Text)
            .UTCTextColor = Color.FromName(cboUTCTextColor.Text)
            .LocalBackColor = Color.FromName(cboLocalBackColor.Text)
            .LocalTextColor = Color.FromName(cboLocalTextColor.Text)
            .FederalHolidayBackColor = Color.FromName(cboFederalHolidayBackColor.Text)
            .FederalHolidayTextColor = Color.FromName(cboFederalHolidayTextColor.Text)
            .HolidaysEnabled = chkHolidaysEnabled.Checked
            .FederalHolidaysEnabled = chkFederalHolidaysEnabled.Checked
            .CustomHolidaysEnabled = chkCustomHolidaysEnabled.Checked
            .TimerEnabled = chkTimerEnabled.Checked
            ' A time still being typed keeps the last one that parsed.
            If TimeSpan.TryParse(txtTimerLength.Text, culture, _time) Then .TimerLength = _time
            ' Both times are read with the invariant culture, matching the "c" text
            ' SettingsToControls writes.
            If TimeSpan.TryParse(txtTimerWarnTime.Text, culture, _time) Then .TimerWarnTime = _time
            .TimerMessage = txtTimerMessage.Text
        End With
        ' Cleared before the event below, otherwise EditSettings_SettingsChanged would skip the
        ' preview.
        Updating = False
        EditSettings.OnSettingsChanged()
    End Sub

    Private Sub EditSettings_SettingsChanged(sender As Object, ByRef e As EventArgs) Handles EditSettings.SettingsChanged
        If Not Updating Then ShowPreview()
    End Sub

    Private Sub ShowPreview()
        ' The call FormatMain makes for the main window, but with the second argument True, no
        ' holiday, an empty name and the toolstrip flag False.
        FormatDisplay(EditSettings, True, False, "", False, PreviewPanel)
    End Sub

    ''' <summary>
    ''' Saves before touching the main window; on failure the dialog stays open with the edits, so
    ''' the user can try again or cancel.
    ''' </summary>
    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        Dim _err As String = ""
        If Not EditSettings.Save(SettingsFile, _err) Then
            MsgBox("Error saving settings!" & vbNewLine & vbNewLine & _err, MsgBoxStyle.Exclamation, "ERROR SAVING SETTINGS!")
            Exit Sub
        End If
        ' The main window takes the saved file and lays itself out again.
        frmUTCclock.Settings = New ProgramSettings(SettingsFile)
        ' Settings is WithEvents, so the new object is already wired; raising its event runs
        ' Settings_SettingsChanged, which rechecks the holiday and calls FormatMain.
        frmUTCclock.Settings.OnSettingsChanged()
        DialogResult = DialogResult.OK
        ' Setting DialogResult closes a dialog shown with ShowDialog; Close also ends one opened
        ' with Show, and FormClosed then disposes PreviewForm.
        Close()
    End Sub

End Class
