''' <summary>
''' Checks the settings file round trip. A ProgramSettings built on a missing file writes one
''' holding its defaults. Values that are set and saved load back equal into a new object. A file
''' whose table is not ProgramSettings is rewritten with the defaults instead of being read.
''' </summary>
Public Class ProgramSettingsTests

    <Fact>
    Public Sub FirstStartWritesDefaultsAndSavedValuesLoadAgain()
        Dim _file As String = NewDataPath() & "ProgramSettings.xml"

        Dim _settings As New ProgramSettings(_file)
        Assert.True(File.Exists(_file))
        ' CreateSettings' own defaults, not the getters' fallbacks.
        Assert.Equal(Arrangement.Vertical, _settings.ClockArrangement)
        Assert.True(_settings.LargePrimaryClock)
        Assert.Equal(TimeSpan.Zero, _settings.TimerWarnTime)

        _settings.ClockArrangement = Arrangement.Horizontal
        ' Days, hours, minutes and seconds all set, so each part must survive the file.
        _settings.TimerLength = New TimeSpan(1, 2, 3, 4)
        _settings.FederalHolidayBackColor = Color.Gold
        _settings.UTCBackColor = Color.FromArgb(255, 51, 102, 153)
        Assert.True(_settings.Save(_file))

        Dim _loaded As New ProgramSettings(_file)
        Assert.Equal(Arrangement.Horizontal, _loaded.ClockArrangement)
        Assert.Equal(New TimeSpan(1, 2, 3, 4), _loaded.TimerLength)
        Assert.Equal(Color.Gold, _loaded.FederalHolidayBackColor)
        ' A colour with no name comes back as the same colour.
        Assert.Equal(Color.FromArgb(255, 51, 102, 153).ToArgb(), _loaded.UTCBackColor.ToArgb())
    End Sub

    <Fact>
    Public Sub FileOfAnotherTableIsReplacedByDefaults()
        Dim _file As String = NewDataPath() & "ProgramSettings.xml"
        ' The table is named Other, so it is not read as settings.
        File.WriteAllText(_file, "<Root><Other><ParameterName>ClockArrangement</ParameterName><ParameterValue>Horizontal</ParameterValue></Other></Root>")

        Dim _settings As New ProgramSettings(_file)

        Assert.Equal(Arrangement.Vertical, _settings.ClockArrangement)
        Assert.Contains("<ProgramSettings>", File.ReadAllText(_file))
    End Sub

End Class
